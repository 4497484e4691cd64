Imports System.Data.OleDb
Module Module1
    ' Program folder, ending in "\" ("/" under Mono, where a backslash handed to Notepad is lost):
    ' holds chung\chung.mdb, data\ and b14\*.rdlc.
    Public _thumuc As String
    Public _bieu As String = "14"
    ' The unit's settings, from the one row of table thongtin in chung.mdb.
    Public _tenbieu, _xdonvi, _xcoquan, _xtendonvi, _lapbieu, _lanhdao, _tlapbieu, _tlanhdao As String
    ' Table worked on: hdata (cấp huyện), tdata (cấp tỉnh) or haicap (tỉnh + huyện).
    Public _bang As String = "hdata"
    ' From table nen14: _slhang rows, _sltruong value columns C3.., and _monhap(madong, j) the
    ' cell of column C(j + 2), "*" where it takes no entry.
    Public _sltruong, _slhang As Integer
    Public _monhap(,) As String
    ' Connection strings of the current period's data file and of chung.mdb.
    Public _fdata, _fchung As String
    ' The code picked in tracuu.
    Public _xgiatri As String = ""
    ' The check rules of table quitac14, filled by Dsquitac.
    Public _slqt As Integer
    Public _mqt(), _mqtp() As String
    Public Const _nguon As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="

    Sub Main()
        Khoidong(Application.StartupPath & IO.Path.DirectorySeparatorChar)
        Application.Run(Chinh)
    End Sub

    ' Reads the unit's settings and the rows of the form from chung.mdb in folder thumuc.
    Sub Khoidong(ByVal thumuc As String)
        Dim cn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim tt As New DataTable
        Dim nen As New DataTable
        _thumuc = thumuc
        _fchung = _nguon & _thumuc & "chung\chung.mdb"
        cn = New OleDbConnection(_fchung)
        cn.Open()
        da = New OleDbDataAdapter("select * from thongtin", cn)
        da.Fill(tt)
        da = New OleDbDataAdapter("select * from nen" & _bieu & " order by madong", cn)
        da.Fill(nen)
        da.Dispose()
        cn.Close()
        With tt.Rows(0)
            _tenbieu = .Item("tenbieu").ToString
            _xdonvi = .Item("xdonvi").ToString
            _xcoquan = .Item("xcoquan").ToString
            _xtendonvi = .Item("xtendonvi").ToString
            _lapbieu = .Item("lapbieu").ToString
            _lanhdao = .Item("lanhdao").ToString
            _tlapbieu = .Item("tlapbieu").ToString
            _tlanhdao = .Item("tlanhdao").ToString
        End With
        _slhang = nen.Rows.Count
        _sltruong = nen.Columns.Count - 2
        ReDim _monhap(_slhang, _sltruong)
        For Each r As DataRow In nen.Rows
            For j As Integer = 1 To _sltruong
                _monhap(CInt(r("madong")), j) = r("C" & (j + 2).ToString).ToString
            Next
        Next
    End Sub

    ' noidung of the row of table bang whose ma is giatri and where dieukien holds; "" when none.
    Function htracuu(ByVal giatri As String, ByVal ketnoi As String, ByVal bang As String, ByVal dieukien As String) As String
        Dim cn As New OleDbConnection(ketnoi)
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim kq As String = ""
        cn.Open()
        cmd = New OleDbCommand("select noidung from [" & bang & "] where ma=? and " & dieukien, cn)
        cmd.Parameters.AddWithValue("ma", giatri)
        dr = cmd.ExecuteReader
        If dr.Read Then kq = dr("noidung").ToString
        dr.Close()
        cmd.Dispose()
        cn.Close()
        Return kq
    End Function

    ' Reads the check rules of table bang: mqt, a condition true for wrong data, and mqtp, the
    ' rest of the where clause.
    Sub Dsquitac(ByVal ketnoi As String, ByVal bang As String)
        Dim cn As New OleDbConnection(ketnoi)
        Dim da As OleDbDataAdapter
        Dim qt As New DataTable
        cn.Open()
        da = New OleDbDataAdapter("select mqt,mqtp from [" & bang & "]", cn)
        da.Fill(qt)
        da.Dispose()
        cn.Close()
        _slqt = qt.Rows.Count
        ReDim _mqt(_slqt - 1), _mqtp(_slqt - 1)
        For i As Integer = 0 To _slqt - 1
            _mqt(i) = qt.Rows(i)("mqt").ToString
            _mqtp(i) = qt.Rows(i)("mqtp").ToString
        Next
    End Sub

    ' Rebuilds table xoay in the period file from table bang: one row per unit and value column
    ' (cot 3.._sltruong + 2), with D1..D<_slhang> that column's value at each row.
    Sub xoay(ByVal bang As String)
        Dim cn As New OleDbConnection(_fdata)
        Dim cmd As OleDbCommand
        Dim tao As String = "create table xoay (dv text, cot integer"
        Dim chon As String = ""
        For k As Integer = 1 To _slhang
            tao = tao & ",D" & k.ToString & " double"
        Next
        cn.Open()
        cmd = New OleDbCommand("drop table xoay", cn)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand(tao & ")", cn)
        cmd.ExecuteNonQuery()
        For cot As Integer = 3 To _sltruong + 2
            chon = "insert into xoay select dv,?"
            For k As Integer = 1 To _slhang
                chon = chon & ",sum(iif(dong=" & k.ToString & ",C" & cot.ToString & ",0))"
            Next
            cmd = New OleDbCommand(chon & " from [" & bang & "] group by dv", cn)
            cmd.Parameters.AddWithValue("cot", cot)
            cmd.ExecuteNonQuery()
        Next
        cmd.Dispose()
        cn.Close()
    End Sub
End Module
