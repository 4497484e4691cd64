''' <summary>
''' Drives the data-check form in two tests. Each test seeds rows that the form shows for Tháng
''' 3/2021 and sets up its actions on the form before the main window's Bkiemtra click opens it. The
''' first test checks the error report and the text file listing the same errors. The second edits,
''' adds and deletes grid rows, then checks the stored rows and the messages in the order they were
''' shown.
''' </summary>
Public Class KiemtraTests
    <SetUp>
    Public Sub Moi()
        Hop.Moi()
    End Sub

    <Test>
    Public Sub Tong_hop_loi_va_notepad_liet_ke_moi_loai_loi()
        ' The rows hold each kind of error once. Unit 99 is not a valid unit, unit 01 has a row 7
        ' that does not exist, and row 2 of unit 01 appears twice. Unit 02 has C3 = 1 below C4 =
        ' 5. For unit 03 the C3 values 5, 4 and 3 on rows 1 to 3 give 5 < 4 + 3.
        Bang("0321", "insert into hdata(dv,dong,C3,C4,C5,C6,C7,C8) values " &
             "('99',1,0,0,0,0,0,0),('01',7,0,0,0,0,0,0),('01',2,0,0,0,0,0,0),('01',2,0,0,0,0,0,0)," &
             "('02',1,1,5,0,0,0,0),('03',1,5,0,0,0,0,0),('03',2,4,0,0,0,0,0),('03',3,3,0,0,0,0,0)")
        Dim c As Chinh = Mo("3", "2021", 0)
        Khi(Of kiemtra)(Sub(f)
                            Assert.IsNull(f.dluoi.DataSource)
                            f.Button5.PerformClick()
                            Dim trang As String() = Baocao(f.ReportViewer1)
                            ' The duplicate row 2 is reported once, and errors come sorted by unit
                            ' and then row. The bad unit has an empty row field, since its error
                            ' belongs to no single row.
                            Assert.AreEqual({"kythongke: Tháng 3/2021", "bieuso: Biểu số 14/2019", "capbaocao: Thống kê cấp huyện",
                                             "dv" & vbTab & "dong" & vbTab & "loi",
                                             "01" & vbTab & "2" & vbTab & "Trùng dòng",
                                             "01" & vbTab & "7" & vbTab & "Sai dòng",
                                             "02" & vbTab & "1" & vbTab & "C3<C4",
                                             "03" & vbTab & "3" & vbTab & "D1<D2+D3",
                                             "99" & vbTab & vbTab & "Sai mã đơn vị"}, trang)
                            ' The grid holds all eight stored rows, not just the rows with errors.
                            Assert.AreEqual(8, CType(f.dluoi.DataSource, DataTable).Rows.Count)
                            f.Button1.PerformClick()
                            f.Button2.PerformClick()
                        End Sub)
        Bam(c.Bkiemtra)
        ' The text file repeats the five errors in the same order, under a title line and a line
        ' giving the form number and period. Unit 99 again has an empty row field.
        Assert.AreEqual({"KẾT QUẢ KIỂM TRA DỮ LIỆU", "Biểu số 14; Kỳ Tháng 3/2021",
                         "Đơn vị: 01; Dòng/Cột: 2 ----   Trùng dòng", "Đơn vị: 01; Dòng/Cột: 7 ----   Sai dòng",
                         "Đơn vị: 02; Dòng/Cột: 1 ----   C3<C4", "Đơn vị: 03; Dòng/Cột: 3 ----   D1<D2+D3",
                         "Đơn vị: 99; Dòng/Cột:  ----   Sai mã đơn vị"}, File.ReadAllLines(Thumuc & "/test.txt"))
    End Sub

    <Test>
    Public Sub Luoi_ghi_lai_them_va_xoa()
        Bang("0321", "insert into tdata(dv,dong,C3,C4,C5,C6,C7,C8) values ('01',1,9,1,1,1,1,1),('02',1,8,1,1,1,1,1)")
        Dim c As Chinh = Mo("3", "2021", 1)
        Khi(Of kiemtra)(Sub(f)
                            ' Before the grid is loaded there is no row to save or delete.
                            f.Button3.PerformClick()
                            f.Button4.PerformClick()
                            f.Button5.PerformClick()
                            ' The current cell picks the row that Button3 saves or Button4
                            ' deletes.
                            f.dluoi.CurrentCell = f.dluoi.Rows(0).Cells(0)
                            f.dluoi.Rows(0).Cells(2).Value = 12
                            f.Button3.PerformClick()
                            ' A new row given only unit 03 and row 2 is stored with its other
                            ' columns as 0, as the C3 and C8 check below shows.
                            CType(f.dluoi.DataSource, DataTable).Rows.Add("03", 2)
                            f.dluoi.CurrentCell = f.dluoi.Rows(2).Cells(0)
                            f.Button3.PerformClick()
                            Assert.AreEqual(3, CType(f.dluoi.DataSource, DataTable).Rows.Count)
                            f.dluoi.CurrentCell = f.dluoi.Rows(1).Cells(0)
                            f.Button4.PerformClick()
                            Assert.AreEqual(2, CType(f.dluoi.DataSource, DataTable).Rows.Count)
                            Assert.AreEqual({"01/1/12.0/1.0", "03/2/0.0/0.0"}, Bang("0321", "select dv||'/'||dong||'/'||C3||'/'||C8 from tdata order by id"))
                            ' A save or delete that the file refuses is told as such, not as done.
                            Bang("0321", "create trigger khoa1 before update on tdata begin select raise(abort, 'khoa'); end; create trigger khoa2 before delete on tdata begin select raise(abort, 'khoa'); end")
                            f.Button3.PerformClick()
                            f.Button4.PerformClick()
                            Bang("0321", "drop trigger khoa1; drop trigger khoa2")
                            f.Button4.PerformClick()
                            f.Button4.PerformClick()
                            ' On the emptied grid there is no record to delete.
                            f.Button4.PerformClick()
                            f.Button2.PerformClick()
                        End Sub)
        Bam(c.Bkiemtra)
        Assert.IsEmpty(Bang("0321", "select dv from tdata"))
        ' Seven messages appear: two updates and a delete, the two refusals while the triggers
        ' stood, then two deletes. The clicks before loading and on the empty grid add none.
        Assert.AreEqual({"Một bản ghi đã được cập nhật!", "Một bản ghi đã được cập nhật!", "Một bản ghi đã xóa!", "Dữ liệu chưa hợp lệ!", "Dữ liệu chưa hợp lệ!",
                         "Một bản ghi đã xóa!", "Một bản ghi đã xóa!"}, Thongbao)
    End Sub
End Class
