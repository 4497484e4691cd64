' A data-entry form for the table named by _bang. Each record holds dv, dong, _sltruong numbered
' columns starting at C3, and id. The Load handler builds the select text msql once and fills ds.
' ShowData copies the row at CurrentRow into dv, Tdong, tid and textbox1.. onward. Saves and
' deletes run a parameterised command and then refill ds from msql, either from the form fields or
' from the current row of the grid panel thung. An empty tid means the form holds a record that is
' not saved yet.
Imports System.Data.OleDb
Public Class nhap

    ''' <summary>
    ''' Holds one table named by _bang. Each refill after a write clears and refills it, so
    ''' CurrentRow and grid indices always refer to the latest fill.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Zero-based index into ds.Tables(_bang).Rows of the record on the form, passed to ShowData by
    ''' every handler that moves or reloads.
    ''' </summary>
    Dim CurrentRow As Integer
    ''' <summary>
    ''' Built only in the Load handler and reused by every refill, so the column list stays fixed
    ''' while the form is open.
    ''' </summary>
    Dim msql As String
    Dim bgmoi As Boolean = False
    ''' <summary>
    ''' Opened and closed around each database step rather than held open; Button2 and Button3
    ''' replace it with a new connection on _fdata.
    ''' </summary>
    Dim con As New OleDbConnection

    Private Sub nhap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim da As New OleDbDataAdapter
        Dim i As Integer
        Dim ctl As Control
        ' Mid is 1-based, so this compares the first two characters of _bang; with any other
        ' prefix the designed title stays.
        If Mid(_bang, 1, 2) = "hd" Then Me.Text = "Thống kê cấp huyện"
        If Mid(_bang, 1, 2) = "td" Then Me.Text = "Thống kê cấp tỉnh"
        If Mid(_bang, 1, 2) = "ha" Then Me.Text = "Thống kê cấp tỉnh + huyện"
        dv.Text = ""
        ' Box i maps to column C(i+2): with _sltruong = 4, label1..label4 read C3..C6.
        ' Controls.Item matches keys regardless of case, so "textbox1" finds TextBox1.
        For i = 1 To _sltruong
            Controls.Item("label" & i.ToString).Text = "C" & CStr(i + 2)
            Controls.Item("textbox" & i.ToString).Text = ""
        Next
        ' Only text boxes whose name starts with "TextBox" get the digit filter (Mid comparison is
        ' case-sensitive), so dv, Tdong and tid accept any text.
        For Each ctl In Me.Controls
            If TypeOf ctl Is TextBox Then
                If Mid(ctl.Name, 1, 7) = "TextBox" Then
                    AddHandler ctl.KeyPress, AddressOf txt_KeyPress
                End If
            End If
        Next
        con.ConnectionString = _fdata
        CurrentRow = 0
        con.Open()
        ' With _sltruong = 2 this yields "select dv,dong,c3 as c3,c4 as c4,id from " plus _bang.
        ' The order dv, dong, numbered columns, id is relied on by grid code that reads id at cell
        ' _sltruong+2.
        msql = "select dv,dong"
        For i = 3 To _sltruong + 2
            msql = msql & ",c" & i.ToString & " as c" & i.ToString
        Next
        msql = msql & ",id from " & _bang
        da = New OleDbDataAdapter(msql, con)
        da.Fill(ds, _bang)
        da.Dispose()
        Call ShowData(CurrentRow)
        con.Close()
    End Sub

    ''' <summary>
    ''' Any exception while copying is swallowed, leaving fields already written with the new row
    ''' and the rest with their old text; an empty table clears every field instead.
    ''' </summary>
    Private Sub ShowData(ByVal vitri As Integer)
        Dim i As Integer
        If ds.Tables(_bang).Rows.Count > 0 Then
            Try
                dv.Text = ds.Tables(_bang).Rows(vitri)("dv").ToString
                Tdong.Text = ds.Tables(_bang).Rows(vitri)("dong").ToString
                tid.Text = ds.Tables(_bang).Rows(vitri)("id").ToString
                For i = 1 To _sltruong
                    ' DataTable column lookups ignore case when names are unique, so "C3" finds
                    ' the alias c3.
                    Controls.Item("textbox" & i.ToString).Text = ds.Tables(_bang).Rows(vitri)("C" + (i + 2).ToString).ToString
                Next i
            Catch ex As Exception
            End Try
        Else
            dv.Text = Nothing
            Tdong.Text = Nothing
            tid.Text = Nothing
            For i = 1 To _sltruong
                Controls.Item("textbox" & i.ToString).Text = Nothing
            Next i
        End If
    End Sub

    ''' <summary>
    ''' An unsaved entry (tid empty) is passed to Bghi_Click before the dataset is released.
    ''' </summary>
    Private Sub ExitNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitNow.Click
        If tid.Text = Nothing Then
            Call Bghi_Click(sender, e)
        End If
        ds.Dispose()
        ds.Clear()
        con.Close()
        ' Closed as the dialog it is: under Mono, Close would check every field once more.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub First_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles First.Click
        CurrentRow = 0
        Call ShowData(CurrentRow)
    End Sub

    Private Sub Previous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Previous.Click
        ' Stops at index 0 with a message rather than stepping below the first row.
        If CurrentRow <> 0 Then
            CurrentRow = CurrentRow - 1
            Call ShowData(CurrentRow)
        Else
            MsgBox("Bản ghi đầu!")
        End If
    End Sub

    Private Sub Forward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Forward.Click
        ' On an empty table Count-1 is -1, so this never matches and the index moves on; ShowData
        ' then clears the fields because the table has no rows.
        If CurrentRow = ds.Tables(_bang).Rows.Count - 1 Then
            MsgBox("Bản ghi cuối!")
        Else
            CurrentRow = CurrentRow + 1
            Call ShowData(CurrentRow)
        End If
    End Sub

    Private Sub Last_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last.Click
        ' On an empty table this sets -1, which ShowData tolerates through its Count = 0 branch.
        CurrentRow = ds.Tables(_bang).Rows.Count - 1
        Call ShowData(CurrentRow)
    End Sub

    Private Sub nhap_down(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' KeyData includes modifiers, so Shift+Enter is not caught here. SuppressKeyPress keeps
        ' the original key from reaching the focused control.
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Down Or e.KeyData = Keys.Up Then
            e.SuppressKeyPress = True
            If e.KeyData = Keys.Up Then SendKeys.Send("+{TAB}") Else SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Char.IsNumber also accepts number characters outside ASCII, while minus signs, points and
    ''' spaces are rejected, so typed values are whole and non-negative.
    ''' </summary>
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Backspace stays allowed so digits can be deleted.
        If e.KeyChar <> ChrW(Keys.Back) Then
            If Not System.Char.IsNumber(e.KeyChar) Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while dv is empty. An empty tid leads to INSERT, otherwise UPDATE by id. Empty
    ''' boxes are set to "0" before binding, so the form shows what was stored. OleDb placeholders
    ''' are positional: parameter names are ignored and the Add order must follow the ? order.
    ''' </summary>
    Private Sub Bghi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bghi.Click
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim ttmp As String
        If dv.Text <> Nothing Then
            If tid.Text = Nothing Then
                ' With _sltruong = 2 this builds "insert into T (dv,dong,C3,C4) values(?,?,?,?)",
                ' where T is _bang.
                ttmp = "insert into " & _bang & " (dv,dong"
                For i As Integer = 1 To _sltruong
                    ttmp = ttmp & ",C" & (i + 2).ToString
                Next
                ttmp = ttmp & ") values(?,?"
                For i As Integer = 1 To _sltruong
                    If String.IsNullOrEmpty(Controls.Item("textbox" & i.ToString).Text) Then
                        Controls.Item("textbox" & i.ToString).Text = "0"
                    End If
                    ttmp = ttmp & ",?"
                Next
                ttmp = ttmp + ")"
                con.Open()
                cmd = New OleDbCommand(ttmp, con)
                cmd.Parameters.AddWithValue("dv", dv.Text)
                cmd.Parameters.AddWithValue("dong", Tdong.Text)
                For i As Integer = 1 To _sltruong
                    cmd.Parameters.AddWithValue("C" & (i + 2).ToString, Controls.Item("textbox" & i.ToString).Text)
                Next
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' A save that the file refuses leaves the entry on the form, and the
                    ' connection closed for the next try.
                    con.Close()
                    MsgBox("Dữ liệu chưa hợp lệ!")
                    Exit Sub
                End Try
                ' Refill uses the connection still open from the command, then closes it.
                cmd.Dispose()
                ds.Dispose()
                da.Dispose()
                ds.Clear()
                da = New OleDbDataAdapter(msql, con)
                da.Fill(ds, _bang)
                da.Dispose()
                con.Close()
                ' After an insert, the form displays the last row of the reloaded table.
                CurrentRow = ds.Tables(_bang).Rows().Count - 1
                Call ShowData(CurrentRow)
            Else
                ' With _sltruong = 2: "update T set dv=?,dong=?,C3=?,C4=? where id=?"; id is
                ' therefore added as the last parameter.
                ttmp = "update " & _bang & " set dv=?,dong=?"
                For i As Integer = 1 To _sltruong
                    If String.IsNullOrEmpty(Controls.Item("textbox" & i.ToString).Text) Then
                        Controls.Item("textbox" & i.ToString).Text = "0"
                    End If
                    ttmp = ttmp & ",C" & (i + 2).ToString & "=?"
                Next
                ttmp = ttmp + " where id=?"
                con.Open()
                cmd = New OleDbCommand(ttmp, con)
                cmd.Parameters.AddWithValue("dv", dv.Text)
                cmd.Parameters.AddWithValue("dong", Tdong.Text)
                For i As Integer = 1 To _sltruong
                    cmd.Parameters.AddWithValue("C" & (i + 2).ToString, Controls.Item("textbox" & i.ToString).Text)
                Next
                cmd.Parameters.AddWithValue("id", tid.Text)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    con.Close()
                    MsgBox("Dữ liệu chưa hợp lệ!")
                    Exit Sub
                End Try
                cmd.Dispose()
                ds.Dispose()
                da.Dispose()
                ds.Clear()
                da = New OleDbDataAdapter(msql, con)
                da.Fill(ds, _bang)
                da.Dispose()
                con.Close()
                ' CurrentRow is unchanged, so the form shows whatever record sits at that index in
                ' the refilled table.
                Call ShowData(CurrentRow)
            End If
        End If
    End Sub

    Private Sub dv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dv.TextChanged
        ' Runs on every keystroke; the label shows the trimmed lookup result for the current dv
        ' text.
        Ltendv.Text = htracuu(dv.Text, _fchung, "dv", "1=1").Trim
    End Sub

    Private Sub dv_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dv.Validating
        ' An empty dv opens tracuu and takes its answer from _xgiatri, which is cleared first so a
        ' dialog that sets nothing leaves dv empty. A non-empty dv whose lookup comes back empty
        ' cancels validation, keeping focus in dv.
        If dv.Text.Trim = Nothing Then
            _xgiatri = ""
            tracuu.ShowDialog()
            dv.Text = _xgiatri
        Else
            Ltendv.Text = htracuu(dv.Text, _fchung, "dv", "1=1").Trim
            If Ltendv.Text = Nothing Then
                MsgBox("Nhập không đúng đơn vị!")
                e.Cancel = True
            End If
        End If
    End Sub


    Private Sub Tdong_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tdong.TextChanged
        Dim ic As Integer
        ' Val returns 0 for text that is not a number, so the non-short-circuit Or raises no
        ' error. CInt rounds to even: "2.5" passes the check and reads row 2 of _monhap.
        If Tdong.Text.Trim = Nothing Or Not IsNumeric(Tdong.Text) Or Val(Tdong.Text) < 0 Or Val(Tdong.Text) > _slhang Then Exit Sub
        For ic = 1 To _sltruong
            ' A "*" in _monhap for this row and column clears and disables that box; any other
            ' mark enables it.
            If _monhap(CInt(Tdong.Text), ic) = "*" Then
                Controls.Item("textbox" & ic.ToString).Text = ""
                Controls.Item("textbox" & ic.ToString).Enabled = False
            Else
                Controls.Item("textbox" & ic.ToString).Enabled = True
            End If
            Controls.Item("textbox" & ic.ToString).Refresh()
        Next ic
    End Sub

    ''' <summary>
    ''' Repeats the TextChanged pass after validation succeeds, so the boxes follow the final row
    ''' number.
    ''' </summary>
    Private Sub Tdong_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tdong.Validated
        Dim ic As Integer
        If Tdong.Text.Trim = Nothing Or Not IsNumeric(Tdong.Text) Or Val(Tdong.Text) < 0 Or Val(Tdong.Text) > _slhang Then Exit Sub
        For ic = 1 To _sltruong
            If _monhap(CInt(Tdong.Text), ic) = "*" Then
                Controls.Item("textbox" & ic.ToString).Text = ""
                Controls.Item("textbox" & ic.ToString).Enabled = False
            Else
                Controls.Item("textbox" & ic.ToString).Enabled = True
            End If
            Controls.Item("textbox" & ic.ToString).Refresh()
        Next ic
    End Sub

    Private Sub Tdong_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Tdong.Validating
        Dim i As Integer
        Dim j As Integer
        ' A blank, non-numeric, negative or above-_slhang row cancels validation and keeps focus
        ' in Tdong.
        If Tdong.Text.Trim = Nothing Or Not IsNumeric(Tdong.Text) Or Val(Tdong.Text) < 0 Or Val(Tdong.Text) > _slhang Then
            MsgBox("Nhập không đúng dòng!")
            e.Cancel = True
        Else
            For i = 0 To ds.Tables(_bang).Rows.Count - 1
                ' Trailing spaces are ignored on both sides. A match counts as a duplicate while
                ' entering a new record, or when it is another row than the one shown; it only
                ' warns, and validation is not cancelled.
                If RTrim(ds.Tables(_bang).Rows(i)("dv").ToString) = RTrim(dv.Text) And RTrim(ds.Tables(_bang).Rows(i)("dong").ToString) = RTrim(Tdong.Text) Then
                    If tid.Text = Nothing Or i <> CurrentRow Then
                        MsgBox("Đã nhập dòng này rồi!")
                        Exit For
                    End If
                End If
            Next i
            For j = 1 To _sltruong
                If _monhap(CInt(Tdong.Text), j) = "*" Then
                    Controls.Item("textbox" & j.ToString).Text = ""
                    Controls.Item("textbox" & j.ToString).Enabled = False
                Else
                    Controls.Item("textbox" & j.ToString).Enabled = True
                End If
                Controls.Item("textbox" & j.ToString).Refresh()
            Next j
        End If
    End Sub

    Private Sub Bshowdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bshowdata.Click
        ' The grid opens only when rows exist and a saved record is on the form.
        If ds.Tables(_bang).Rows.Count > 0 And tid.Text <> Nothing Then
            dluoi.DataSource = ds.Tables(_bang)
            ' Cells 0 and 1 hold dv and dong from the select order; freezing them keeps them in
            ' view while the numbered columns scroll.
            dluoi.Columns(0).Frozen = True
            dluoi.Columns(1).Frozen = True
            dluoi.Columns(0).DefaultCellStyle.BackColor = Color.AntiqueWhite
            dluoi.Columns(1).DefaultCellStyle.BackColor = Color.AntiqueWhite
            dluoi.ColumnHeadersDefaultCellStyle.BackColor = Color.AntiqueWhite

            thung.Visible = True
            dluoi.Focus()
        Else
            MsgBox("Không có dữ liệu hoặc chưa ghi lại thông tin")
        End If
    End Sub

    Private Sub bthungt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bthungt.Click
        Dim i As Integer
        Dim row As DataGridViewRow = dluoi.CurrentRow
        ' The grid may be filtered, so its row index can differ from the DataTable index; the
        ' record is found again by id. If no id matches, or no row is chosen (a filter that
        ' matches none), CurrentRow keeps its old value.
        Dim temp = If(row Is Nothing OrElse row.DataBoundItem Is Nothing, "", row.Cells(_sltruong + 2).Value.ToString)
        For i = 0 To ds.Tables(_bang).Rows.Count - 1
            If ds.Tables(_bang).Rows(i)("id").ToString = temp Then
                CurrentRow = i
            End If
        Next i
        Call ShowData(CurrentRow)
        thung.Visible = False
        ' Unbound while hidden, so that Ghi and Xóa refill the table with no grid on it.
        dluoi.DataSource = Nothing
    End Sub

    Private Sub Bthem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bthem.Click
        Dim i As Integer
        ' A pending new entry is saved before the fields are cleared. dv is kept, so further rows
        ' for the same dv can follow from Tdong.
        If tid.Text = Nothing Then
            Call Bghi_Click(sender, e)
        End If
        Tdong.Clear()

        tid.Clear()
        For i = 1 To _sltruong
            Controls.Item("textbox" & i.ToString).Text = ""
        Next i

        If dv.Text <> Nothing Then
            Tdong.Select()
        Else
            dv.Select()
        End If
        tid.Text = Nothing
    End Sub

    Private Sub Bxoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bxoa.Click
        Dim ttmp As String
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        ' Only a saved record (non-empty tid) can be deleted; after the refill the form returns to
        ' the first row.
        If tid.Text <> Nothing Then
            ttmp = "delete from " & _bang & " where id=?"
            con.Open()
            cmd = New OleDbCommand(ttmp, con)
            cmd.Parameters.AddWithValue("id", tid.Text)
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                con.Close()
                MsgBox("Dữ liệu chưa hợp lệ!")
                Exit Sub
            End Try
            cmd.Dispose()
            ds.Dispose()
            da.Dispose()
            ds.Clear()
            MsgBox("Một bản ghi đã bị xoá!")
            da = New OleDbDataAdapter(msql, con)
            da.Fill(ds, _bang)
            da.Dispose()
            con.Close()
            CurrentRow = 0
            Call ShowData(CurrentRow)
        End If
    End Sub

    Private Sub themdv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles themdv.Click
        Dim i As Integer
        ' Like Bthem, but dv is cleared too and focus goes to it to start a new dv.
        If tid.Text = Nothing Then
            Call Bghi_Click(sender, e)
        End If
        dv.Clear()
        Tdong.Clear()
        tid.Clear()
        For i = 1 To _sltruong
            Controls.Item("textbox" & i.ToString).Text = ""
        Next
        dv.Select()
        tid.Text = Nothing
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' " true " leaves every row visible; the dong condition is appended with "and", so it
        ' works with or without a unit filter. A quote in the unit is doubled inside the quoted
        ' value, and the row is read as a number (0 for text that is not one), which Str writes
        ' with a point whatever the culture.
        Dim s As String = " true "
        If ldv.Text <> Nothing Then s = " dv='" + ldv.Text.Replace("'", "''") + "'"
        If ldong.Text <> Nothing Then s = s + " and dong=" + Str(Val(ldong.Text))
        ' The filter applies to DefaultView, which the bound grid shows. ds keeps every row, so
        ' index-based code such as ShowData is unaffected.
        ds.Tables(_bang).DefaultView.RowFilter = s
        dluoi.Refresh()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        ' With no row chosen, or none with a record behind it (the new row), there is nothing to save.
        If dluoi.CurrentRow Is Nothing OrElse dluoi.CurrentRow.DataBoundItem Is Nothing Then Exit Sub
        ' Saves the grid's current row. A non-empty id cell means UPDATE by id, otherwise INSERT
        ' with empty numeric cells stored as "0".
        Dim row As DataGridViewRow = dluoi.Rows(dluoi.CurrentRow.Index)
        con = New OleDbConnection(_fdata)
        con.Open()
        Dim ttmp As String
        ' A DBNull id turns into "" through ToString, and VB treats "" as equal to Nothing, so
        ' such a row takes the insert branch.
        Dim temp = row.Cells(_sltruong + 2).Value.ToString
        Dim slcot As Integer
        Dim sh As Integer
        ' Values are gathered in the order of the ? marks; the p0, p1… names added later are only
        ' labels.
        Dim giatri As New List(Of String)
        If temp <> Nothing Then
            ttmp = "update " & _bang & " set dv=?"
            giatri.Add(row.Cells(0).Value.ToString)
            ttmp = ttmp & ",dong=?"
            giatri.Add(row.Cells(1).Value.ToString)
            slcot = _sltruong + 2
            For sh = 3 To slcot
                ttmp = ttmp & ",C" & sh.ToString & "=?"
                ' Cell sh-1 holds column C(sh): sh = 3 reads cell 2.
                giatri.Add(row.Cells(sh - 1).Value.ToString)
            Next
            ttmp = ttmp & " where id = ?"
            giatri.Add(temp)

        Else
            ttmp = "insert into " & _bang & "(dv,dong"
            slcot = _sltruong + 2
            For sh = 3 To slcot
                ttmp = ttmp & ",C" & sh.ToString
            Next
            ttmp = ttmp & ") values (?"
            giatri.Add(row.Cells(0).Value.ToString)
            ttmp = ttmp & ",?"
            giatri.Add(row.Cells(1).Value.ToString)
            For sh = 3 To slcot
                If row.Cells(sh - 1).Value.ToString = Nothing Then
                    temp = "0"
                Else
                    temp = row.Cells(sh - 1).Value.ToString
                End If

                ttmp = ttmp & ",?"
                giatri.Add(temp)
            Next
            ttmp = ttmp & ")"
        End If
        Try
            cmd = New OleDbCommand(ttmp, con)
            For Each gt As String In giatri
                cmd.Parameters.AddWithValue("p" & cmd.Parameters.Count.ToString, gt)
            Next
            cmd.ExecuteNonQuery()
            MsgBox("Một bản ghi đã được cập nhật!")
        Catch ex As Exception
            MsgBox("Dữ liệu chưa hợp lệ!")
        End Try
        ' Under Mono the grid loses a table that is emptied and filled again while bound to it,
        ' so it is bound afresh.
        dluoi.DataSource = Nothing
        ' Reached after both success and failure, so the grid always shows the table as stored.
        ds.Clear()
        da = New OleDbDataAdapter(msql, con)
        da.Fill(ds, _bang)
        dluoi.DataSource = ds.Tables(_bang)
        con.Close()
        cmd.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If dluoi.CurrentRow Is Nothing OrElse dluoi.CurrentRow.DataBoundItem Is Nothing Then Exit Sub
        Dim row As DataGridViewRow = dluoi.Rows(dluoi.CurrentRow.Index)
        Dim ttmp As String
        ' An empty id cell is a row never saved, so nothing is deleted and the grid is left as it
        ' is.
        Dim temp = row.Cells(_sltruong + 2).Value.ToString
        If temp <> Nothing Then
            Dim cmd As New OleDbCommand
            Dim da As New OleDbDataAdapter
            con = New OleDbConnection(_fdata)
            con.Open()
            ttmp = "delete from " & _bang & " where id=?"
            Try
                cmd = New OleDbCommand(ttmp, con)
                cmd.Parameters.AddWithValue("id", temp)
                cmd.ExecuteNonQuery()
                MsgBox("Một bản ghi đã xóa!")
            Catch ex As Exception
                MsgBox("Dữ liệu chưa hợp lệ!")
            End Try
            ' As in Button2, the grid is unbound, refilled and bound again after the command,
            ' whether it succeeded or not.
            dluoi.DataSource = Nothing
            ds.Clear()
            da = New OleDbDataAdapter(msql, con)
            da.Fill(ds, _bang)
            dluoi.DataSource = ds.Tables(_bang)
            da.Dispose()
            con.Close()
            cmd.Dispose()
        End If
    End Sub

End Class
