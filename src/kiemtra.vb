' Checks the statistics table named by _bang for errors and lets the user correct its rows. thloi
' empties inloi and refills it with four kinds of error: unit codes not in the shared unit list,
' row numbers outside 1.._slhang, duplicated unit/row pairs, and rows that fail each loaded rule.
' Both check buttons call thloi first. One shows inloi as the inloi.rdlc report and reloads the
' grid; the other writes inloi to a text file opened in Notepad. loadluoi fills the grid from
' _bang, and the save and delete buttons write the current grid row back by matching the id in its
' last column.
Imports System.Data.OleDb
Public Class kiemtra

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        thloi()

        ' Builds the report from inloi as thloi has just left it, sorted by unit and then row so
        ' each unit's errors sit together.
        Dim cn As OleDbConnection = New System.Data.OleDb.OleDbConnection
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        Dim ds As New DataTable
        cn = New OleDbConnection(_fdata)
        cn.Open()
        da = New OleDbDataAdapter("select * from inloi order by dv,dong", cn)
        da.Fill(ds)

        'Bảng biểu Report
        Me.ReportViewer1.Reset()


        Me.ReportViewer1.ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Dim rd As New Microsoft.Reporting.WinForms.ReportDataSource
        Me.ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ds))
        Me.ReportViewer1.LocalReport.DataSources.Add(rd)
        ' _thumuc is joined without a separator here and elsewhere, so it is expected to end with
        ' a backslash; the report file is picked per form number, e.g. _bieu "05" gives
        ' "<folder>\b05\inloi.rdlc".
        Me.ReportViewer1.LocalReport.ReportPath = _thumuc & "\b" & _bieu & "\inloi.rdlc"
        Dim rpts As List(Of Microsoft.Reporting.WinForms.ReportParameter) =
       New List(Of Microsoft.Reporting.WinForms.ReportParameter)()
        Dim rp As Microsoft.Reporting.WinForms.ReportParameter = Nothing
        rp = New Microsoft.Reporting.WinForms.ReportParameter("kythongke", Chinh.Lky.Text)
        rpts.Add(rp)
        rp = New Microsoft.Reporting.WinForms.ReportParameter("bieuso", "Biểu số " & _bieu & "/2019")
        rpts.Add(rp)
        ' Any _bang other than the three known names leaves the level caption empty rather than
        ' failing.
        Dim cb As String = ""
        If _bang = "hdata" Then cb = "Thống kê cấp huyện"
        If _bang = "tdata" Then cb = "Thống kê cấp tỉnh"
        If _bang = "haicap" Then cb = "Thống kê cấp tỉnh + huyện"
        rp = New Microsoft.Reporting.WinForms.ReportParameter("capbaocao", cb)
        rpts.Add(rp)

        ' Parameters must be set after ReportPath is assigned, because they are matched by name
        ' against that report definition.
        Me.ReportViewer1.LocalReport.SetParameters(rpts)
        Me.ReportViewer1.RefreshReport()

        da.Dispose()
        ds.Dispose()
        cn.Close()

        loadluoi()

    End Sub

    Private Sub kiemtra_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Starts with an empty viewer and grid. The rule set for this form number is loaded and
        ' xoay is run on the data table before any check button is used; the "D" rules in thloi
        ' read table xoay.
        ReportViewer1.Reset()
        dluoi.DataSource = Nothing
        Module1.Dsquitac(_fchung, "quitac" & _bieu)
        Module1.xoay(_bang)
    End Sub
    ''' <summary>
    ''' Rebuilds the error list from scratch: the delete comes first so each run shows only current
    ''' errors, never ones already corrected.
    ''' </summary>
    Sub thloi()
        Dim cn As OleDbConnection = New System.Data.OleDb.OleDbConnection
        Dim cmd As OleDbCommand = New OleDbCommand
        cn = New OleDbConnection(_fdata)
        cn.Open()
        Dim sqlS As String = ""
        sqlS = "delete from inloi"
        cmd = New OleDbCommand(sqlS, cn)
        cmd.ExecuteNonQuery()
        'Đưa lỗi mã đơn vị vào
        sqlS = "INSERT INTO inloi(dv,loi) select dv,'Sai mã đơn vị' as loi from [" & _bang & "] where dv not in (select ma from [" & _thumuc & "chung\chung.mdb].[dv])"
        cmd = New OleDbCommand(sqlS, cn)
        cmd.ExecuteNonQuery()
        'Đưa lỗi sai dòng vào
        sqlS = "INSERT INTO inloi(dv,dong,loi) select dv,dong,'Sai dòng' as loi from [" & _bang & "] where dong>" & _slhang.ToString & " or dong<1"
        cmd = New OleDbCommand(sqlS, cn)
        cmd.ExecuteNonQuery()
        ' A unit/row pair stored three times yields a single "Trùng dòng" line, since the rows are
        ' grouped before being counted.
        sqlS = "INSERT INTO inloi(dv,dong,loi) select dv,dong,'Trùng dòng' as loi from [" & _bang & "] group by dv,dong having count(id)>1"
        cmd = New OleDbCommand(sqlS, cn)
        cmd.ExecuteNonQuery()
        'Đưa lỗi theo quy tắc vào
        For i As Integer = 0 To _slqt - 1
            ' A rule whose name starts with "D" is checked per unit on table xoay, whose cot
            ' column is stored as the row number; all other rules run on the data rows of _bang.
            If Mid(_mqt(i), 1, 1) = "D" Then
                'kiểm tra theo đơn vị
                sqlS = "INSERT INTO inloi select dv,cot as dong,'" & _mqt(i) & "' as loi from [xoay] where " & _mqt(i) & " " & _mqtp(i)
            Else
                sqlS = "INSERT INTO inloi select dv,dong,'" & _mqt(i) & "' as loi from [" & _bang & "] where " & _mqt(i) & " " & _mqtp(i)
            End If
            cmd = New OleDbCommand(sqlS, cn)
            Try
                cmd.ExecuteNonQuery()
            Catch
                ' A rule that fails is still raised, with the file closed first.
                cn.Close()
                Throw
            End Try
        Next
        cmd.Dispose()
        cn.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        thloi()

        Dim cmd As OleDbCommand = New OleDbCommand
        Dim dr As OleDbDataReader
        Dim cn As OleDbConnection = New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = _fdata
        cn.Open()

        ' False overwrites test.txt, so each run's file holds only the latest check results.
        Dim strs As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(_thumuc & "test.txt", False)
        strs.WriteLine("KẾT QUẢ KIỂM TRA DỮ LIỆU")
        strs.WriteLine("Biểu số " & _bieu & "; Kỳ " & Chinh.Lky.Text)

        Using cn
            cmd = New OleDbCommand("SELECT * FROM inloi order by dv,dong", cn) ' lay dong du lieu theo mot dieu kien nao do
            dr = cmd.ExecuteReader ' thuc hien voi dieu kien


            Do While dr.Read  ' lam tung dong mot den khi het du lieu
                'kim tra
                strs.WriteLine("Đơn vị: " & dr("dv").ToString & "; Dòng/Cột: " & dr("dong").ToString & " ----   " & dr("loi").ToString)

            Loop
            dr.Close()
        End Using
        cn.Close()
        cmd.Dispose()
        strs.Flush()
        strs.Close()

        Process.Start("notepad.exe", _thumuc & "test.txt")
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim cmd As OleDbCommand = New OleDbCommand
        Dim dr As DataGridViewRow
        ' Before the grid is loaded, or on its new row, no record stands behind the row to save.
        If dluoi.CurrentRow Is Nothing OrElse dluoi.CurrentRow.DataBoundItem Is Nothing Then Exit Sub
        dr = dluoi.Rows(dluoi.CurrentRow.Index)

        Dim cn As OleDbConnection
        cn = New OleDbConnection(_fdata)
        cn.Open()
        Dim sqlS As String = ""
        Dim g As String = ""
        Dim pars As New List(Of Object)
        ' The grid columns are dv, dong, then C3..C(_sltruong+2) at indexes 2.._sltruong+1, then
        ' id. For example, _sltruong = 4 puts id at index 6. An empty id means a row typed into
        ' the grid and not yet stored.
        g = dr.Cells(_sltruong + 2).Value.ToString
        ' VB treats Nothing as an empty string in this comparison, so a blank or DBNull id sends
        ' the row to the insert branch.
        If g <> Nothing Then
            sqlS = "update " & _bang & " set dv=?,dong=?"
            pars.Add(dr.Cells(0).Value.ToString)
            pars.Add(dr.Cells(1).Value)
            ' OleDb binds "?" markers by position only, so values are added in exactly the order
            ' their markers appear in the SQL.
            For i As Integer = 3 To _sltruong + 2
                sqlS = sqlS & ",C" & i.ToString & "=?"
                pars.Add(dr.Cells(i - 1).Value)
            Next
            sqlS = sqlS & " where id = ?"
            pars.Add(dr.Cells(_sltruong + 2).Value)
        Else
            sqlS = "insert into " & _bang & "(dv,dong"
            For i As Integer = 3 To _sltruong + 2
                sqlS = sqlS & ",C" & i.ToString
            Next
            sqlS = sqlS & ") values (?,?"
            pars.Add(dr.Cells(0).Value.ToString)
            pars.Add(dr.Cells(1).Value)
            For i As Integer = 3 To _sltruong + 2
                ' A blank cell is stored as 0 in a new record, while an update keeps whatever
                ' value the cell holds.
                If dr.Cells(i - 1).Value.ToString = Nothing Then
                    pars.Add(0)
                Else
                    pars.Add(dr.Cells(i - 1).Value)
                End If
                sqlS = sqlS & ",?"
            Next
            sqlS = sqlS & ")"
        End If
        Try
            cmd = New OleDbCommand(sqlS, cn)
            For Each p As Object In pars
                cmd.Parameters.AddWithValue("?", p)
            Next
            cmd.ExecuteNonQuery()
            MsgBox("Một bản ghi đã được cập nhật!")
        Catch ex As Exception
            MsgBox("Dữ liệu chưa hợp lệ!")
        End Try
        cn.Close()
        cmd.Dispose()
        loadluoi()
    End Sub
    Sub loadluoi()
        Dim cn As OleDbConnection = New System.Data.OleDb.OleDbConnection
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        cn = New OleDbConnection(_fdata)
        cn.Open()
        Dim ds As New DataSet
        Dim s As String = ""
        s = "select dv,dong"
        ' Reads the same column layout that the save and delete buttons index into, with id placed
        ' last.
        For j As Integer = 3 To _sltruong + 2
            s = s & ",c" & j.ToString & " as c" & j.ToString
        Next
        s = s & ",id from " & _bang
        da = New OleDbDataAdapter(s, cn)
        da.Fill(ds, _bang)
        ' An empty table is shown too, so that a record just deleted does not stay in the grid.
        dluoi.DataSource = ds.Tables(_bang)
        ' The unit and row columns are frozen and shaded only when rows exist, so they stay in
        ' view while scrolling across the C columns.
        If ds.Tables(_bang).Rows.Count > 0 Then
            dluoi.Columns(0).Frozen = True
            dluoi.Columns(1).Frozen = True
            dluoi.Columns(0).DefaultCellStyle.BackColor = Color.AntiqueWhite
            dluoi.Columns(1).DefaultCellStyle.BackColor = Color.AntiqueWhite
            dluoi.ColumnHeadersDefaultCellStyle.BackColor = Color.AntiqueWhite
        End If
        da.Dispose()
        ds.Dispose()
        cn.Close()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim cmd As OleDbCommand = New OleDbCommand
        Dim dr As DataGridViewRow
        If dluoi.CurrentRow Is Nothing OrElse dluoi.CurrentRow.DataBoundItem Is Nothing Then Exit Sub
        dr = dluoi.Rows(dluoi.CurrentRow.Index)
        Dim cn As OleDbConnection
        Dim sqlS As String = ""
        Dim g As String = ""
        g = dr.Cells(_sltruong + 2).Value.ToString
        ' Only a row that already has a stored id can be deleted; an unsaved grid row is left as
        ' is.
        If g <> Nothing Then
            cn = New OleDbConnection(_fdata)
            cn.Open()
            sqlS = "delete from " & _bang & " where id=?"
            Try
                cmd = New OleDbCommand(sqlS, cn)
                cmd.Parameters.AddWithValue("?", dr.Cells(_sltruong + 2).Value)
                cmd.ExecuteNonQuery()
                MsgBox("Một bản ghi đã xóa!")
            Catch ex As Exception
                MsgBox("Dữ liệu chưa hợp lệ!")
            End Try
            cn.Close()
            cmd.Dispose()
            loadluoi()
        End If
    End Sub
End Class
