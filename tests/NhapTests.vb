Public Class NhapTests
    <SetUp>
    Public Sub Moi()
        Hop.Moi()
    End Sub

    <Test>
    Public Sub Ghi_ban_ghi_moi_roi_mo_lai_thay_no()
        Dim c As Chinh = Mo("3", "2021", 1)
        Khi(Of nhap)(Sub(f)
                         Assert.AreEqual("Thống kê cấp tỉnh", f.Text)
                         Assert.AreEqual("C3", f.Label1.Text)
                         Assert.AreEqual("C8", f.Label6.Text)
                         f.dv.Text = "01"
                         Assert.AreEqual("Huyện An Bình", f.Ltendv.Text)
                         f.Tdong.Text = "4"
                         Assert.IsFalse(f.TextBox3.Enabled)
                         f.TextBox1.Text = "10"
                         f.TextBox2.Text = "4"
                         f.Bghi.PerformClick()
                         f.ExitNow.PerformClick()
                     End Sub)
        Bam(c.Bnhap)
        Assert.AreEqual("Tháng 3/2021", c.Lky.Text)
        Khi(Of nhap)(Sub(f)
                         Assert.AreEqual("01", f.dv.Text)
                         Assert.AreEqual("4", f.Tdong.Text)
                         Assert.AreEqual("10", f.TextBox1.Text)
                         Assert.AreEqual("0", f.TextBox3.Text)
                         f.ExitNow.PerformClick()
                     End Sub)
        Bam(c.Bnhap)
    End Sub
End Class
Public Class NhapKiemTests
    <SetUp>
    Public Sub Moi()
        Hop.Moi()
    End Sub

    <Test>
    Public Sub Don_vi_va_dong_sai_bi_giu_lai()
        Bang("0321", "select 1", "insert into hdata(dv,dong,C3,C4,C5,C6,C7,C8) values('01',2,1,1,1,1,1,1)")
        Dim c As Chinh = Mo("3", "2021", 0)
        Khi(Of nhap)(Sub(f)
                         f.themdv.PerformClick()
                         f.dv.Text = "99"
                         f.Tdong.Focus()
                         Assert.AreEqual({"Nhập không đúng đơn vị!"}, Thongbao)
                         Assert.AreSame(f.dv, f.ActiveControl)
                         f.dv.Text = ""
                         Khi(Of tracuu)(Sub(t)
                                            t.dluoi.CurrentCell = t.dluoi.Rows(1).Cells(0)
                                            t.Bchon.PerformClick()
                                        End Sub)
                         f.Tdong.Focus()
                         Assert.AreEqual("02", f.dv.Text)
                         f.dv.Text = "01"
                         f.Tdong.Text = "9"
                         f.TextBox1.Focus()
                         Assert.AreEqual("Nhập không đúng dòng!", Thongbao.Last)
                         Assert.AreSame(f.Tdong, f.ActiveControl)
                         f.Tdong.Text = "2"
                         f.TextBox1.Focus()
                         Assert.AreEqual("Đã nhập dòng này rồi!", Thongbao.Last)
                         f.Tdong.Text = "3"
                         f.ExitNow.PerformClick()
                     End Sub)
        Bam(c.Bnhap)
    End Sub
End Class
