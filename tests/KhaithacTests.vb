Imports System.Reflection
Imports MiniExcelLibs

''' <summary>
''' Drives the khaithac form through each kind of output over period files filled at setup. It
''' checks the viewer text, the grid, the Excel file and the messages.
''' </summary>
Public Class KhaithacTests
    Private c As Chinh

    ' Period files of 11/2020, 2/2021, 5/2021 and 6 tháng 2021, entered at level Cấp tỉnh.
    <SetUp>
    Public Sub Moi()
        Hop.Moi()
        ' Level index 1 selects table tdata, so the rows go there. File keys are the month, then
        ' the two-digit year, with 13 standing for six months.
        Bang("1120", "insert into tdata(dv,dong,C3,C4,C5,C6,C7,C8) values ('01',1,10,1,0,0,0,0),('02',1,20,2,0,0,0,0),('01',2,5,0,0,0,0,0)")
        Bang("0221", "insert into tdata(dv,dong,C3,C4,C5,C6,C7,C8) values ('01',1,1,1,0,0,0,0),('03',3,7,0,0,0,0,0)")
        Bang("0521", "insert into tdata(dv,dong,C3,C4,C5,C6,C7,C8) values ('01',1,100,0,0,0,0,0)")
        Bang("1321", "insert into tdata(dv,dong,C3,C4,C5,C6,C7,C8) values ('02',1,4,4,0,0,0,0)")
        ' Month 3 of 2021 only has to pass Chonky; each test picks its range inside the form.
        c = Mo("3", "2021", 1)
    End Sub

    ''' <summary>
    ''' Picks the cumulative mode with a from-period and a to-period.
    ''' </summary>
    Private Sub Congdon(ByVal f As khaithac, ByVal tuthang As String, ByVal tunam As String, ByVal denthang As String, ByVal dennam As String)
        f.RadioButton1.Checked = True
        f.Ttuthang.Text = tuthang
        f.Ttunam.Text = tunam
        f.Tdenthang.Text = denthang
        f.Tdennam.Text = dennam
    End Sub

    Private Function Dong(ByVal ParamArray o() As Object) As String
        Return String.Join(vbTab, o)
    End Function

    <Test>
    Public Sub Cong_don_theo_mau_chuan_ca_tinh_va_mot_don_vi()
        Khi(Of khaithac)(Sub(f)
                             Congdon(f, "11", "2020", "2", "2021")
                             f.ckieuin.Text = "Khai thác theo mẫu chuẩn"
                             f.Bthuchien.PerformClick()
                             Dim trang As String() = Baocao(f.ReportViewer1)
                             Assert.That(trang, Has.Member("tieude: BÁO CÁO THỐNG KÊ BIỂU 14").And.Member("coquan: Cục Thống kê tỉnh Hà Tây").And.Member("thoigian: Từ tháng 11/2020 đến tháng 2/2021").And.Member("tnguoilap: Nguyễn Văn An").And.Member("ccot1: Tiêu chí"))
                             ' From 11/2020 to 2/2021, row 1 sums 10 + 20 + 1 = 31 in C3 and 1 + 2
                             ' + 1 = 4 in C4. The 5/2021 file (100) and the six-month file (4) add
                             ' nothing. Baocao drops the blank line, so Skip(12) leaves the header
                             ' first.
                             Assert.AreEqual({Dong("cot1", "cot2", "C3", "C4", "C5", "C6", "C7", "C8"),
                                              Dong("Tổng số", 1, 31, 4, 0, 0, 0, 0),
                                              Dong("Chia ra: Khu vực thành thị", 2, 5, 0, 0, 0, 0, 0),
                                              Dong("Khu vực nông thôn", 3, 7, 0, 0, 0, 0, 0),
                                              Dong("Số đơn vị báo cáo", 4, "", "", "", "", "", "")}, trang.Skip(12))
                             ' tracuu lists units ordered by ma, and Bchon takes the current row,
                             ' the first, so the pick is 01.
                             Khi(Of tracuu)(Sub(t) t.Bchon.PerformClick())
                             f.Bkhaithac.PerformClick()
                             Assert.AreEqual("01", f.Tdonvi.Text)
                             f.Bthuchien.PerformClick()
                             trang = Baocao(f.ReportViewer1)
                             Assert.That(trang, Has.Member("capbaocao: Đơn vị 01"))
                             ' For unit 01 alone, row 1 is 10 + 1 = 11 in C3 and 1 + 1 = 2 in C4.
                             ' Skip(13) also passes the header.
                             Assert.AreEqual({Dong("Tổng số", 1, 11, 2, 0, 0, 0, 0), Dong("Chia ra: Khu vực thành thị", 2, 5, 0, 0, 0, 0, 0)}, trang.Skip(13).Take(2))
                             f.Bthoat.PerformClick()
                         End Sub)
        Bam(c.Bkhaithac)
    End Sub

    <Test>
    Public Sub Sau_thang_va_muoi_hai_thang_theo_dong()
        Khi(Of khaithac)(Sub(f)
                             ' Six months of 2021, filled only in file 1321.
                             f.RadioButton13.Checked = True
                             f.mnam.Text = "2021"
                             f.ckieuin.Text = "Khai thác theo dòng"
                             f.Tdong.Text = "1"
                             f.Bthuchien.PerformClick()
                             Dim trang As String() = Baocao(f.ReportViewer1)
                             Assert.That(trang, Has.Member("thoigian: 6 tháng 2021").And.Member("capbaocao: Dòng 1").And.Member("ccot2: Mã đơn vị"))
                             ' Units without a row in the six-month file still get a line, with
                             ' blank cells rather than 0.
                             Assert.AreEqual({Dong("Huyện An Bình", "01", "", "", "", "", "", ""),
                                              Dong("Huyện Phú Yên", "02", 4, 4, 0, 0, 0, 0),
                                              Dong("Thị xã Sơn Tây", "03", "", "", "", "", "", "")}, trang.Skip(13))
                             ' No twelve-month data was filled, so only the title is checked.
                             f.RadioButton14.Checked = True
                             f.Bthuchien.PerformClick()
                             Assert.That(Baocao(f.ReportViewer1), Has.Member("thoigian: 12 tháng 2021"))
                             ' Row 9 and an empty row are each refused with the same message.
                             f.Tdong.Text = "9"
                             f.Bthuchien.PerformClick()
                             f.Tdong.Text = ""
                             f.Bthuchien.PerformClick()
                             Assert.AreEqual({"Chưa chọn đúng dòng cần khai thác!", "Chưa chọn đúng dòng cần khai thác!"}, Thongbao)
                             f.Bthoat.PerformClick()
                         End Sub)
        Bam(c.Bkhaithac)
    End Sub

    <Test>
    Public Sub Theo_cot_ra_luoi_va_Excel()
        Khi(Of khaithac)(Sub(f)
                             Congdon(f, "11", "2020", "2", "2021")
                             f.ckieuin.Text = "Khai thác theo cột"
                             f.Tdong.Text = "3"
                             f.Bthuchien.PerformClick()
                             Assert.IsTrue(f.thung.Visible)
                             ' Column C3 is turned by unit. For 01, rows 1 to 4 hold 10 + 1 = 11,
                             ' 5, 0 and 0. Unit 03 has 7 only in row 3, from 2/2021.
                             Assert.AreEqual({"01/Huyện An Bình/11/5/0/0", "02/Huyện Phú Yên/20/0/0/0", "03/Thị xã Sơn Tây/0/0/7/0"},
                                             f.dluoi.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("/", r.Cells.Cast(Of DataGridViewCell).Select(Function(o) o.Value))))
                             ' Traloi answers the InputBox that Button1 opens. The sheet lands in
                             ' ketqua.xlsx and is read back at the end.
                             Traloi(Thumuc & "/ketqua")
                             f.Button1.PerformClick()
                             ' A name containing ";" is refused and writes nothing.
                             Traloi("ket;qua")
                             f.Button1.PerformClick()
                             f.Tdong.Text = "9"
                             f.Bthuchien.PerformClick()
                             f.Tdong.Text = ""
                             f.Bthuchien.PerformClick()
                             f.Bthoat.PerformClick()
                         End Sub)
        Bam(c.Bkhaithac)
        ' The messages come in order: the save, the bad name, column 9, then the empty column.
        Assert.AreEqual({"Đã thực hiện xong!", "Tên file không hợp lệ!", "Chưa chọn đúng cột cần khai thác!", "Chưa chọn đúng cột cần khai thác!"}, Thongbao)
        ' The sheet named tonghop holds the same rows as the grid.
        Dim bang As List(Of IDictionary(Of String, Object)) = MiniExcel.Query(Thumuc & "/ketqua.xlsx", True, "tonghop").Cast(Of IDictionary(Of String, Object)).ToList()
        Assert.AreEqual({"01/Huyện An Bình/11/5/0/0", "02/Huyện Phú Yên/20/0/0/0", "03/Thị xã Sơn Tây/0/0/7/0"}, bang.Select(Function(r) String.Join("/", r.Values)))
    End Sub

    <Test>
    Public Sub Ky_sai_bao_loi_va_o_ky_chi_nhan_so()
        Khi(Of khaithac)(Sub(f)
                             ' Month 15 is warned about. The next range runs from 3/2021 back to
                             ' 2/2020, ending before it starts, and gets the same warning.
                             Congdon(f, "15", "2021", "2", "2021")
                             f.Bthuchien.PerformClick()
                             Congdon(f, "3", "2021", "2", "2020")
                             f.Bthuchien.PerformClick()
                             For Each o As TextBox In {f.Ttuthang, f.Ttunam, f.Tdenthang, f.Tdennam}
                                 For Each k As Char In "a7"
                                     Dim e As New KeyPressEventArgs(k)
                                     ' OnKeyPress is protected, so reflection raises the event as
                                     ' typing would.
                                     GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, {e})
                                     ' Every period box swallows the letter and lets the digit
                                     ' through.
                                     Assert.AreEqual(k = "a"c, e.Handled, o.Name)
                                 Next
                             Next
                             f.Bthoat.PerformClick()
                         End Sub)
        Bam(c.Bkhaithac)
        Assert.AreEqual({"Xem lại kỳ thống kê!- Kết quả sẽ không chính xác", "Xem lại kỳ thống kê!- Kết quả sẽ không chính xác"}, Thongbao)
    End Sub
End Class
