''' <summary>
''' Main window. The month and year boxes and the level list name a statistics period. Each work
''' button runs Chonky before opening its form modally, so the form finds Module1's _fdata and _bang
''' already pointing at that period's file and table. A period that Chonky refuses shows a message
''' and opens nothing.
''' </summary>
Public Class Chinh

    Private Sub Chinh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selects the first level, hdata, so that Chonky's lookup by SelectedIndex has a valid
        ' index from the start.
        ccap.SelectedIndex = 0
    End Sub

    ' Checks the period (month 1..12, 13 = 6 tháng, 14 = 12 tháng; year from 2019), shows it in
    ' Lky, and points _fdata at its file, made from data\mau.mdb when first opened, and _bang at
    ' the chosen level.
    Private Function Chonky() As Boolean
        ' Val reads the leading number and gives 0 for text that has none, so empty boxes fail the
        ' check below instead of throwing.
        Dim thang As Integer = CInt(Val(Tthang.Text))
        Dim nam As Integer = CInt(Val(Tnam.Text))
        Dim tep As String
        If thang < 1 Or thang > 14 Or nam < 2019 Then
            MsgBox("Xem lại kỳ thống kê!")
            Return False
        End If
        If thang = 13 Then
            Lky.Text = "6 tháng " & nam.ToString
        ElseIf thang = 14 Then
            Lky.Text = "12 tháng " & nam.ToString
        Else
            Lky.Text = "Tháng " & thang.ToString & "/" & nam.ToString
        End If
        ' Example: month 13 of 2021 with _xdonvi "01" gives data\B141321.t01. The month is padded
        ' to two digits and the year loses 2000, so each period and unit has its own file.
        tep = _thumuc & "data\B" & _bieu & Format(thang, "00") & (nam - 2000).ToString & ".t" & _xdonvi
        If Not System.IO.File.Exists(tep) Then System.IO.File.Copy(_thumuc & "data\mau.mdb", tep)
        _fdata = _nguon & tep
        ' The array follows the list's order: index 0 is hdata, 1 is tdata and 2 is haicap.
        _bang = New String() {"hdata", "tdata", "haicap"}(ccap.SelectedIndex)
        Return True
    End Function

    Private Sub Bnhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bnhap.Click
        If Chonky() Then
            Using f As New nhap
                f.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Bkiemtra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bkiemtra.Click
        If Chonky() Then
            Using f As New kiemtra
                f.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Bkhaithac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bkhaithac.Click
        If Chonky() Then
            Using f As New khaithac
                f.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Bthoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bthoat.Click
        Me.Close()
    End Sub
End Class
