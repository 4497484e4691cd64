''' <summary>
''' Checks the main window's period gate: refused periods open nothing, and a valid six-month period
''' opens nhap on a newly made file of its own.
''' </summary>
Public Class ChinhTests
    <SetUp>
    Public Sub Moi()
        Hop.Moi()
    End Sub

    <Test>
    Public Sub Ky_sai_khong_mo_gi()
        ' Month 15 is above the highest period code, 14. The second try, year 2018, is below 2019.
        Dim c As Chinh = Mo("15", "2021", 0)
        Khi(Of nhap)(Sub(f) f.Close())
        c.Bnhap.PerformClick()
        c.Tthang.Text = "3"
        c.Tnam.Text = "2018"
        c.Bkiemtra.PerformClick()
        Assert.AreEqual({"Xem lại kỳ thống kê!", "Xem lại kỳ thống kê!"}, Thongbao)
        ' The nhap handler is still waiting, because neither bad period reached the form.
        Assert.AreEqual(1, Cho.Count)
        Assert.IsEmpty(Directory.GetFiles(Thumuc & "/data", "B14*"))
    End Sub

    <Test>
    Public Sub Ky_sau_thang_mo_tep_cua_no_o_cap_tinh_huyen()
        Dim c As Chinh = Mo("13", "2021", 2)
        Khi(Of nhap)(Sub(f)
                         Assert.AreEqual("Thống kê cấp tỉnh + huyện", f.Text)
                         f.ExitNow.PerformClick()
                     End Sub)
        Bam(c.Bnhap)
        Assert.AreEqual("6 tháng 2021", c.Lky.Text)
        Assert.AreEqual("haicap", _bang)
        ' The name is built as B + 14 + 13 + 21 + .t + 01, and Chonky copied it from mau.mdb.
        Assert.IsTrue(File.Exists(Thumuc & "/data/B141321.t01"))
    End Sub
End Class
