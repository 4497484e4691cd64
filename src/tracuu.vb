Imports System.Data.OleDb
Public Class tracuu

    ' Lists the units of table dv in chung.mdb.
    Private Sub tracuu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As New OleDbConnection(_fchung)
        Dim da As OleDbDataAdapter
        Dim ds As New DataTable
        cn.Open()
        da = New OleDbDataAdapter("select ma,noidung from dv order by ma", cn)
        da.Fill(ds)
        da.Dispose()
        cn.Close()
        dluoi.DataSource = ds
    End Sub

    ' Picking a row sets _xgiatri to its code; closing without a pick leaves _xgiatri as it was.
    Private Sub Bchon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bchon.Click
        If dluoi.CurrentRow IsNot Nothing Then _xgiatri = dluoi.CurrentRow.Cells("ma").Value.ToString
        Me.Close()
    End Sub

    Private Sub dluoi_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dluoi.CellDoubleClick
        If e.RowIndex >= 0 Then Call Bchon_Click(sender, e)
    End Sub

    Private Sub Bthoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bthoat.Click
        Me.Close()
    End Sub
End Class
