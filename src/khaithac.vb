' Builds summary tables from per-month data files. The run handler empties the haicap table and
' copies in rows from each existing period file between the chosen start and end months. It then
' summarises those rows by standard row, by unit, or as a per-unit pivot of one column. Column
' mode fills a grid, and the other two modes feed a local RDLC report with header parameters. The
' export button reuses the select list left in the shared sql field, so a column-mode run has to
' come first.
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms
Public Class khaithac
    ''' <summary>
    ''' Shared by the run handler and the export button. After a column-mode run it holds only the
    ''' select list, and the export appends its own INTO and FROM clauses to it.
    ''' </summary>
    Dim sql As String = ""
    Private Sub Bthoat_Click(sender As Object, e As EventArgs) Handles Bthoat.Click
        Me.Close()
    End Sub

    Private Sub Bthuchien_Click(sender As Object, e As EventArgs) Handles Bthuchien.Click
        Dim tthang, dthang, tnam, dnam, nam As Integer
        Dim loi As String = ""
        nam = 0
        Dim macot1 As String
        Dim macot2 As String
        ' An empty box leaves its variable at 0, which the period check below turns away unless a
        ' year in mnam overrides it.
        If Ttunam.Text <> Nothing Then tnam = CInt(Ttunam.Text)
        If Tdennam.Text <> Nothing Then dnam = CInt(Tdennam.Text)
        If Ttuthang.Text <> Nothing Then tthang = CInt(Ttuthang.Text)
        If Tdenthang.Text <> Nothing Then dthang = CInt(Tdenthang.Text)
        If mnam.Text <> Nothing Then nam = CInt(mnam.Text)
        ' A year in mnam replaces the typed range. Both ends become that year, and the month code
        ' comes from the name of the checked radio button.
        If nam > 0 Then
            tnam = nam
            dnam = nam

            For Each kiemtra As RadioButton In GroupBox1.Controls.OfType(Of RadioButton)
                If kiemtra.Checked Then
                    ' Mid is 1-based, so characters 12 and 13 of "RadioButton13" give 13, while
                    ' "RadioButton1" yields just "1".
                    tthang = CInt(Mid(kiemtra.Name, 12, 2))
                    dthang = tthang
                    Exit For
                End If
            Next
        End If

        ' Month codes may go up to 14 so that codes taken from radio names pass. The start year
        ' must be 2019 or later, and the end year must not come before it.
        If tthang < 1 Or dthang < 1 Or tthang > 14 Or dthang > 14 Or tnam < 2019 Or dnam < tnam Then
            MsgBox("Xem lại kỳ thống kê!- Kết quả sẽ không chính xác")
            Exit Sub
        End If
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        cn = New OleDbConnection(_fdata)
        cn.Open()
        ' Emptying haicap first stops each run's totals from adding onto the previous run's rows.
        sql = "delete from haicap"
        cm = New OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        Dim sokhoang As String
        Dim thang2, thang1 As Integer
        Dim _tfile As String

        ' " True " keeps the WHERE clause valid when no filter is given. The unit filter uses a
        ' positional OleDb placeholder, so the name given to AddWithValue plays no part.
        Dim dkdv As String = " True "
        If Tdonvi.Text <> Nothing Then dkdv = " dv=?"
        If Tdong.Text <> Nothing And ckieuin.Text = "Khai thác theo dòng" Then dkdv = dkdv & " and dong=" & CInt(Tdong.Text).ToString
        _tfile = _thumuc + "data\B" + _bieu
        ' Only the first year starts at tthang and only the last stops at dthang. For example,
        ' 11/2020 to 2/2021 visits months 11 and 12 of 2020, then 1 and 2 of 2021.
        For t As Integer = tnam To dnam
            If t = tnam Then
                thang1 = tthang
            Else
                thang1 = 1
            End If
            If t = dnam Then
                thang2 = dthang
            Else
                thang2 = 12
            End If
            For thang As Integer = thang1 To thang2
                ' The file key is a two-digit month followed by a two-digit year. Month 3 of 2021
                ' gives "0321", and month 11 of 2020 gives "1120".
                sokhoang = thang.ToString + LTrim((t - 2000).ToString)
                If thang < 10 Then sokhoang = "0" + LTrim(thang.ToString) + LTrim((t - 2000).ToString)
                ' A missing period file is skipped with no message, so that month adds no rows.
                If System.IO.File.Exists(_tfile + sokhoang + ".t" + _xdonvi) Then
                    ' The IN 'path' clause reads table tdata directly from the period file. Each
                    ' file gets a new command, so the unit parameter is added again each time.
                    sql = "INSERT INTO haicap select * from [tdata] in '" & _tfile + sokhoang & ".t" & _xdonvi & "' where " & dkdv
                    cm = New OleDbCommand(sql, cn)
                    If Tdonvi.Text <> Nothing Then cm.Parameters.AddWithValue("@dv", Tdonvi.Text)
                    cm.ExecuteNonQuery()
                End If
            Next
        Next
        cm.Dispose()
        _bang = "haicap"
        Dim giatri As String
        Dim sql1 As String
        giatri = ckieuin.Text
        ' Each mode sets the two captions and splits its query into a select list (sql) and a
        ' FROM/GROUP BY tail (sql1), so that more columns can be added between them later.
        If giatri = "Khai thác theo mẫu chuẩn" Then
            Tdong.Text = ""
            macot1 = "Tiêu chí"
            macot2 = "Mã dòng"
            ' The left join lists every row of the nen table, including rows with no data, grouped
            ' by madong.
            sql = "select first(nen.chitieu) as cot1,nen.madong as cot2"
            sql1 = " from [" & _thumuc & "chung\chung.mdb].[nen" & _bieu & "] nen left join " & _bang & " dulieu on nen.madong=dulieu.dong group by nen.madong"
        ElseIf giatri = "Khai thác theo dòng" Then
            macot1 = "Đơn vị"
            macot2 = "Mã đơn vị"
            ' One line per unit from dv; the row filter was already applied while copying into
            ' haicap.
            sql = "select first(dv.noidung) as cot1,dv.ma as cot2"
            sql1 = " from [" & _thumuc & "chung\chung.mdb].[dv] dv left join " & _bang & " dulieu on dv.ma=dulieu.dv group by dv.ma"
            ' Val reads an empty box as 0, which the check turns away.
            If Val(Tdong.Text) < 1 Or Val(Tdong.Text) > _slhang Then
                cn.Close()
                MsgBox("Chưa chọn đúng dòng cần khai thác!")
                Exit Sub
            End If
        ElseIf giatri = "Khai thác theo cột" Then
            ' Here Tdong holds a data column number. Data columns are named C3 up to
            ' C(_sltruong+2), hence the range check offset by 2.
            If Val(Tdong.Text) < 3 Or Val(Tdong.Text) > _sltruong + 2 Then
                cn.Close()
                MsgBox("Chưa chọn đúng cột cần khai thác!")
                Exit Sub
            End If
            sql = "select dv,first(dv.noidung) as ten"
            ' Builds a pivot with one output column per row number. For column 5 and _slhang 3, it
            ' yields d1 to d3, each summing c5 only where dong matches.
            For dong As Integer = 1 To _slhang
                sql = sql & ",sum(iif(dong=" & dong.ToString & ",c" & CInt(Tdong.Text).ToString & ",0)) as d" & dong.ToString
            Next
            sql1 = " from [haicap] left join [" & _thumuc & "chung\chung.mdb].[dv] on haicap.dv=dv.ma group by haicap.dv"
        Else
            cn.Close()
            Exit Sub
        End If

        ' Column mode shows the grid container and hides the report; the other modes do the
        ' reverse.
        If ckieuin.Text = "Khai thác theo cột" Then
            thung.Visible = True
            ReportViewer1.Visible = False
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter
            da = New OleDbDataAdapter(sql + sql1, cn)
            da.Fill(ds, "haicap")
            ' With no rows, the grid keeps whatever data source it had before.
            If ds.Tables("haicap").Rows.Count > 0 Then
                dluoi.DataSource = ds.Tables("haicap")
                dluoi.Columns.Item(0).Frozen = True
                dluoi.Columns(0).DefaultCellStyle.BackColor = Color.AntiqueWhite
                dluoi.ColumnHeadersDefaultCellStyle.BackColor = Color.AntiqueWhite
            End If
            da.Dispose()
            ds.Dispose()
            cn.Close()
        Else
            thung.Visible = False
            ReportViewer1.Visible = True
            ' The per-column sums go after the first two columns and before the FROM tail, which
            ' is why sql1 was kept apart. For example, _sltruong 2 adds C3 and C4.
            For cot As Integer = 3 To _sltruong + 2
                sql = sql & ",sum(dulieu.C" & cot.ToString & ") as C" & cot.ToString
            Next
            sql = sql + sql1
            Dim tsDataTable1 As New DataTable
            Dim taDataTable1 As New OleDbDataAdapter(sql, cn)
            taDataTable1.Fill(tsDataTable1)
            ReportViewer1.Reset()
            ReportViewer1.ProcessingMode = ProcessingMode.Local
            ReportViewer1.LocalReport.DataSources.Clear()
            Dim rdsSoLieu = New ReportDataSource()
            ' The table is registered as "DataSet1", the name the report definition at ReportPath
            ' has to use.
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", tsDataTable1))
            ReportViewer1.LocalReport.DataSources.Add(rdsSoLieu)
            ReportViewer1.LocalReport.ReportPath = _thumuc + "\b" + _bieu + "\bcchuan.rdlc"
            Dim reportParameters As New List(Of ReportParameter)

            Dim rptParam As ReportParameter = Nothing
            rptParam = New ReportParameter("tieude", _tenbieu)
            reportParameters.Add(rptParam)

            rptParam = New ReportParameter("coquan", _xcoquan & " " & _xtendonvi)
            reportParameters.Add(rptParam)

            ' In year mode, month code 13 gives a six-month label and any other code a
            ' twelve-month label. Otherwise the label repeats the typed range.
            If nam > 0 Then
                If tthang = 13 Then
                    rptParam = New ReportParameter("thoigian", "6 tháng " + tnam.ToString)
                Else
                    rptParam = New ReportParameter("thoigian", "12 tháng " + tnam.ToString)
                End If
                loi = ""
            Else
                rptParam = New ReportParameter("thoigian", "Từ tháng " & Ttuthang.Text & "/" & Ttunam.Text & " đến tháng " & Tdenthang.Text & "/" & Tdennam.Text)
            End If
            reportParameters.Add(rptParam)

            rptParam = New ReportParameter("bieuso", "Biểu số " & _bieu & "/2019")
            reportParameters.Add(rptParam)
            rptParam = New ReportParameter("nguoilap", _lapbieu)
            reportParameters.Add(rptParam)
            rptParam = New ReportParameter("lanhdao", _lanhdao)
            reportParameters.Add(rptParam)
            rptParam = New ReportParameter("tnguoilap", _tlapbieu)
            reportParameters.Add(rptParam)
            rptParam = New ReportParameter("tlanhdao", _tlanhdao)
            reportParameters.Add(rptParam)
            rptParam = New ReportParameter("ngayky", "")
            reportParameters.Add(rptParam)
            rptParam = New ReportParameter("ccot1", macot1)
            reportParameters.Add(rptParam)
            rptParam = New ReportParameter("ccot2", macot2)
            reportParameters.Add(rptParam)
            ' When both boxes are filled, the row text wins because it is assigned last. Standard
            ' mode cleared Tdong earlier, so there the unit text shows.
            If Tdonvi.Text <> Nothing Then loi = "Đơn vị " & Tdonvi.Text
            If Tdong.Text <> Nothing Then loi = "Dòng " & Tdong.Text
            rptParam = New ReportParameter("capbaocao", loi)
            reportParameters.Add(rptParam)
            ReportViewer1.LocalReport.SetParameters(reportParameters)
            ReportViewer1.RefreshReport()
            ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
            cn.Close()
            taDataTable1.Dispose()
            tsDataTable1.Dispose()
        End If
        cn.Close()
        cm.Dispose()
    End Sub
    Private Sub Bkhaithac_Click(sender As Object, e As EventArgs) Handles Bkhaithac.Click
        ' haicap is placed in _bang before the modal lookup opens, and the value left in _xgiatri
        ' fills Tdonvi after it closes.
        _bang = "haicap"
        tracuu.ShowDialog()
        Tdonvi.Text = _xgiatri
    End Sub

    Private Sub khaithac_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReportViewer1.Reset()
    End Sub

    Private Sub Ttuthang_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Ttuthang.KeyPress
        ' Only characters that Char.IsNumber accepts, plus backspace, reach the box. Other keys
        ' are swallowed by setting Handled.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = ChrW(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Ttunam_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Ttunam.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = ChrW(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Tdenthang_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Tdenthang.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = ChrW(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Tdennam_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Tdennam.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = ChrW(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ten As String = InputBox("Tên file Excel bao gồm cả thư mục", "Chuyển dữ liệu ra File Excel theo đơn vị")
        ' Brackets and semicolons are refused because the name is inserted into the bracketed
        ' Excel connection segment below, where they would end it early.
        If ten.IndexOfAny(New Char() {"["c, "]"c, ";"c}) >= 0 OrElse ten.IndexOfAny(System.IO.Path.GetInvalidPathChars()) >= 0 Then
            MsgBox("Tên file không hợp lệ!")
            Exit Sub
        End If
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        cn = New OleDbConnection(_fdata)
        cn.Open()
        ' SELECT ... INTO with an Excel 12.0 Xml target writes the result to a tonghop sheet in
        ' the named workbook, with ".xlsx" appended. The FROM tail matches column mode's.
        Dim lenh As String = sql & " INTO [Excel 12.0 Xml;DATABASE=" & ten & ".xlsx;HDR=Yes;].[tonghop] from [haicap] left join [" & _thumuc + "chung\chung.mdb].[dv] on haicap.dv=dv.ma group by haicap.dv"
        Try
            cm = New OleDbCommand(lenh, cn)
            cm.ExecuteNonQuery()
            MsgBox("Đã thực hiện xong!")
        Catch ex As Exception
            ' On failure, the message box shows the full statement rather than the error.
            MsgBox(lenh)
        End Try
        cn.Close()
        cm.Dispose()

    End Sub

    Private Sub Tdong_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Tdong.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = ChrW(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' Range mode clears mnam because any year left there would override the typed range in the
        ' run handler.
        gcong.Enabled = True
        mnam.Enabled = False
        mnam.Text = ""

    End Sub

    Private Sub RadioButton13_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton13.CheckedChanged

        gcong.Enabled = False
        ' Year mode blanks the range boxes, since the period then comes from mnam and the name of
        ' the checked radio button.
        Ttuthang.Text = ""
        Tdenthang.Text = ""
        Ttunam.Text = ""
        Tdennam.Text = ""
        mnam.Enabled = True
    End Sub

    Private Sub RadioButton14_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton14.CheckedChanged
        ' Same switch as RadioButton13; only the month code read from the name differs.
        gcong.Enabled = False
        Ttuthang.Text = ""
        Tdenthang.Text = ""
        Ttunam.Text = ""
        Tdennam.Text = ""
        mnam.Enabled = True
    End Sub
End Class
