''' <summary>
''' Tests the data-entry form: saving a new record and finding it again after reopening, refusing a
''' bad unit, a bad row or a duplicate row, and adding, stepping through, deleting and grid-editing
''' records. Each test seeds rows with SQL for the Tháng 3/2021 data. It sets up its actions on the
''' form before the main window's Bnhap click opens it, then checks the stored rows and the messages
''' in the order they were shown.
''' </summary>
Public Class NhapTests
    <SetUp>
    Public Sub Moi()
        Hop.Moi()
    End Sub

    <Test>
    Public Sub Ghi_ban_ghi_moi_roi_mo_lai_thay_no()
        Bang("0321", "insert into tdata(dv,dong,C3,C4,C5,C6,C7,C8) values('02',4,5,0,0,0,0,0)")
        Dim c As Chinh = Mo("3", "2021", 1)
        Khi(Of nhap)(Sub(f)
                         Assert.AreEqual("Thống kê cấp tỉnh", f.Text)
                         Assert.AreEqual("C3", f.Label1.Text)
                         Assert.AreEqual("C8", f.Label6.Text)
                         f.themdv.PerformClick()
                         f.dv.Text = "01"
                         Assert.AreEqual("Huyện An Bình", f.Ltendv.Text)
                         f.Tdong.Text = "4"
                         ' Row 4 leaves the third value box disabled, and the reopened record
                         ' later shows 0 in it.
                         Assert.IsFalse(f.TextBox3.Enabled)
                         f.TextBox1.Text = "10"
                         f.TextBox2.Text = "4"
                         ' A save that the file refuses is told, and leaves the form able to save.
                         Bang("0321", "create trigger khoa before insert on tdata begin select raise(abort, 'khoa'); end")
                         f.Bghi.PerformClick()
                         Assert.AreEqual({"Dữ liệu chưa hợp lệ!"}, Thongbao)
                         Bang("0321", "drop trigger khoa")
                         f.Bghi.PerformClick()
                         ' The record just saved is the one shown, not taken for another.
                         f.Tdong.Focus()
                         f.TextBox1.Focus()
                         ' The count stays at 1 because the successful save after the trigger is
                         ' dropped shows no message. Moving on from the row box also does not
                         ' report row 4 of unit 01 as already entered.
                         Assert.AreEqual(1, Thongbao.Count)
                         f.TextBox1.Text = "11"
                         f.Bghi.PerformClick()
                         Assert.AreEqual({"01", "11"}, {f.dv.Text, f.TextBox1.Text})
                         f.ExitNow.PerformClick()
                     End Sub)
        Bam(c.Bnhap)
        Assert.AreEqual("Tháng 3/2021", c.Lky.Text)
        Khi(Of nhap)(Sub(f)
                         ' Last lands on unit 01 even though unit 02's row was stored first, so
                         ' records follow the order they were stored in. The record carries the
                         ' second save's 11.
                         f.Last.PerformClick()
                         Assert.AreEqual("01", f.dv.Text)
                         Assert.AreEqual("4", f.Tdong.Text)
                         Assert.AreEqual("11", f.TextBox1.Text)
                         Assert.AreEqual("0", f.TextBox3.Text)
                         f.ExitNow.PerformClick()
                     End Sub)
        Bam(c.Bnhap)
    End Sub
End Class
''' <summary>
''' Checks that the entry form refuses a bad unit, a bad row or an already-entered row, keeping
''' focus in the box that was refused, for the hdata rows.
''' </summary>
Public Class NhapKiemTests
    <SetUp>
    Public Sub Moi()
        Hop.Moi()
    End Sub

    <Test>
    Public Sub Don_vi_va_dong_sai_bi_giu_lai()
        Bang("0321", "insert into hdata(dv,dong,C3,C4,C5,C6,C7,C8) values('01',2,1,1,1,1,1,1)")
        Dim c As Chinh = Mo("3", "2021", 0)
        Khi(Of nhap)(Sub(f)
                         Assert.AreEqual("Thống kê cấp huyện", f.Text)
                         f.themdv.PerformClick()
                         f.dv.Text = "99"
                         f.Tdong.Focus()
                         Assert.AreEqual({"Nhập không đúng đơn vị!"}, Thongbao)
                         Assert.AreSame(f.dv, f.ActiveControl)
                         ' Leaving the unit box empty brings up the lookup form, so its handler is
                         ' set before focus moves. Picking the lookup's second row fills in unit
                         ' 02.
                         f.dv.Text = ""
                         Khi(Of tracuu)(Sub(t)
                                            t.dluoi.CurrentCell = t.dluoi.Rows(1).Cells(0)
                                            t.Bchon.PerformClick()
                                        End Sub)
                         f.Tdong.Focus()
                         Assert.AreEqual("02", f.dv.Text)
                         f.dv.Text = "01"
                         ' Row 9 is refused as a row number. Row 2 passes that check and is
                         ' refused because unit 01 already has a row 2 in hdata.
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

''' <summary>
''' Every test here starts from three tdata rows: 01/1, 01/2 and 02/1, with C3 values 10, 20 and 30.
''' </summary>
Public Class NhapThaoTacTests
    <SetUp>
    Public Sub Moi()
        Hop.Moi()
        Bang("0321", "insert into tdata(dv,dong,C3,C4,C5,C6,C7,C8) values('01',1,10,1,1,1,1,1),('01',2,20,2,2,2,2,2),('02',1,30,3,3,3,3,3)")
    End Sub

    <Test>
    Public Sub Them_va_don_vi_moi_ghi_ban_ghi_dang_nhap()
        Dim c As Chinh = Mo("3", "2021", 2)
        Khi(Of nhap)(Sub(f)
                         f.dv.Text = "01"
                         f.Tdong.Text = "1"
                         f.TextBox1.Text = "5"
                         ' Bthem stores the entry and keeps unit 01 for the next row, while themdv
                         ' stores it and clears the unit as well.
                         f.Bthem.PerformClick()
                         Assert.AreEqual({"01", "", ""}, {f.dv.Text, f.Tdong.Text, f.TextBox1.Text})
                         f.Tdong.Text = "2"
                         f.TextBox1.Text = "6"
                         f.themdv.PerformClick()
                         Assert.AreEqual({"", "", ""}, {f.dv.Text, f.Tdong.Text, f.TextBox1.Text})
                         f.dv.Text = "02"
                         f.Tdong.Text = "1"
                         f.ExitNow.PerformClick()
                     End Sub)
        Bam(c.Bnhap)
        ' The three entries land in haicap with ids 1 to 3, apart from the seeded tdata rows. The
        ' last one, 02/1, never got a C3 and is stored as 0 by the time the form has closed.
        Assert.AreEqual({"01/1/5.0/1", "01/2/6.0/2", "02/1/0.0/3"}, Bang("0321", "select dv||'/'||dong||'/'||C3||'/'||id from haicap order by id"))
    End Sub

    <Test>
    Public Sub Di_qua_cac_ban_ghi_va_xoa()
        Dim c As Chinh = Mo("3", "2021", 1)
        Khi(Of nhap)(Sub(f)
                         ' The form opens on the first stored record. Previous there and Forward
                         ' on the last record just report the end that was reached.
                         Assert.AreEqual("10", f.TextBox1.Text)
                         f.Previous.PerformClick()
                         f.Forward.PerformClick()
                         Assert.AreEqual("20", f.TextBox1.Text)
                         f.Last.PerformClick()
                         Assert.AreEqual("30", f.TextBox1.Text)
                         f.Forward.PerformClick()
                         Assert.AreEqual({"Bản ghi đầu!", "Bản ghi cuối!"}, Thongbao)
                         Bang("0321", "create trigger khoa before delete on tdata begin select raise(abort, 'khoa'); end")
                         f.Bxoa.PerformClick()
                         Assert.AreEqual("Dữ liệu chưa hợp lệ!", Thongbao.Last)
                         Bang("0321", "drop trigger khoa")
                         ' Deleting the last record, with C3 30, moves the form to the first
                         ' record (10) rather than to its neighbour with 20.
                         f.Bxoa.PerformClick()
                         Assert.AreEqual("10", f.TextBox1.Text)
                         f.Forward.PerformClick()
                         Assert.AreEqual("20", f.TextBox1.Text)
                         f.First.PerformClick()
                         f.ExitNow.PerformClick()
                     End Sub)
        Bam(c.Bnhap)
        Assert.AreEqual({"2"}, Bang("0321", "select count(*) from tdata"))
        ' This form's delete message is worded differently from the grid's "Một bản ghi đã xóa!".
        Assert.AreEqual("Một bản ghi đã bị xoá!", Thongbao.Last)
    End Sub

    <Test>
    Public Sub Luoi_loc_ghi_them_xoa_va_quay_lai()
        Dim c As Chinh = Mo("3", "2021", 1)
        Khi(Of nhap)(Sub(f)
                         ' Bshowdata opens the grid panel. Button1 loads the rows matching the
                         ' unit and row filter, Button2 saves the current row and Button3 deletes
                         ' it.
                         f.Bshowdata.PerformClick()
                         Assert.IsTrue(f.thung.Visible)
                         f.ldv.Text = "01"
                         f.ldong.Text = "2"
                         f.Button1.PerformClick()
                         Assert.AreEqual("20", f.dluoi.Rows(0).Cells(2).Value.ToString)
                         ' Just one row matches unit 01 row 2, so the next grid row is the new-row
                         ' placeholder.
                         Assert.IsTrue(f.dluoi.Rows(1).IsNewRow)
                         f.dluoi.CurrentCell = f.dluoi.Rows(0).Cells(2)
                         f.dluoi.Rows(0).Cells(2).Value = 25
                         f.Button2.PerformClick()
                         f.ldv.Text = ""
                         f.ldong.Text = ""
                         f.Button1.PerformClick()
                         ' The added row is the fourth, at index 3, after the three seeded rows.
                         ' Its C4 is left as Nothing and is stored as 0.
                         CType(f.dluoi.DataSource, DataTable).Rows.Add("03", 1, 7, Nothing, 1, 1, 1, 1)
                         f.dluoi.CurrentCell = f.dluoi.Rows(3).Cells(0)
                         f.Button2.PerformClick()
                         f.dluoi.CurrentCell = f.dluoi.Rows(2).Cells(0)
                         Bang("0321", "create trigger khoa before delete on tdata begin select raise(abort, 'khoa'); end")
                         f.Button3.PerformClick()
                         Bang("0321", "drop trigger khoa")
                         f.dluoi.CurrentCell = f.dluoi.Rows(2).Cells(0)
                         f.Button3.PerformClick()
                         ' A filter that matches no row leaves nothing to save or delete, and the
                         ' way back still open.
                         f.ldv.Focus()
                         ' A quote in the unit filter and a non-number in the row filter give an
                         ' empty view rather than an error.
                         f.ldv.Text = "0'1"
                         f.ldong.Text = "x"
                         f.Button1.PerformClick()
                         Assert.AreEqual(0, CType(f.dluoi.DataSource, DataTable).DefaultView.Count)
                         f.Button2.PerformClick()
                         f.Button3.PerformClick()
                         f.bthungt.PerformClick()
                         Assert.IsFalse(f.thung.Visible)
                         Assert.AreEqual("10", f.TextBox1.Text)
                         f.ExitNow.PerformClick()
                     End Sub)
        Bam(c.Bnhap)
        Assert.AreEqual({"01/1/10.0/1.0", "01/2/25.0/2.0", "03/1/7.0/0.0"}, Bang("0321", "select dv||'/'||dong||'/'||C3||'/'||C4 from tdata order by id"))
        ' Four messages appear: the two saves, the refused delete and the delete. Clicks on the
        ' empty view add none.
        Assert.AreEqual({"Một bản ghi đã được cập nhật!", "Một bản ghi đã được cập nhật!", "Dữ liệu chưa hợp lệ!", "Một bản ghi đã xóa!"}, Thongbao)
    End Sub
End Class
