' Test helpers: a fresh program folder for each test, and a hand for the modal windows that the
' program opens (message boxes, InputBox, forms shown with ShowDialog).
Imports System.Reflection
Imports Mono.Data.Sqlite
Imports System.Runtime.ExceptionServices

Module Hop
    Public Thongbao As New List(Of String)
    Public Thumuc As String
    Public ReadOnly Cho As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private loi As ExceptionDispatchInfo
    Private WithEvents dongho As New Timer With {.Interval = 20}

    ' Copies the data files made by the build into a new folder, in place of the last test's,
    ' and starts Module1 on it.
    Sub Moi()
        If Thumuc IsNot Nothing Then Directory.Delete(Thumuc, True)
        Dim goc As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "goc")
        Thumuc = Path.Combine(Path.GetTempPath(), "b14-" & Guid.NewGuid().ToString("N"))
        For Each tep As String In Directory.GetFiles(goc, "*", SearchOption.AllDirectories)
            Dim dich As String = Thumuc & tep.Substring(goc.Length)
            Directory.CreateDirectory(Path.GetDirectoryName(dich))
            File.Copy(tep, dich)
        Next
        Khoidong(Thumuc & Path.DirectorySeparatorChar)
        Thongbao.Clear()
        Cho.Clear()
        loi = Nothing
        dongho.Start()
    End Sub

    ' The next window of type T to open is handed to viec, inside its own modal loop.
    Sub Khi(Of T As Form)(ByVal viec As Action(Of T))
        Cho.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) viec(DirectCast(f, T))))
    End Sub

    ' The next InputBox is answered with traloi.
    Sub Traloi(ByVal traloi As String)
        Cho.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox).Any(),
            Sub(f)
                f.Controls.OfType(Of TextBox).First().Text = traloi
                f.AcceptButton.PerformClick()
            End Sub))
    End Sub

    ' Clicks nut; an assertion that failed in a window it opened is raised here, and so is a
    ' window waited for that did not open.
    Sub Bam(ByVal nut As Button)
        nut.PerformClick()
        Dim l As ExceptionDispatchInfo = loi
        loi = Nothing
        If l IsNot Nothing Then l.Throw()
        Assert.IsEmpty(Cho, "a window waited for did not open")
    End Sub

    ' Message boxes are noted and closed; a window someone waits for is handed over.
    Private Sub dongho_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles dongho.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Thongbao.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.Close()
                Continue For
            End If
            Dim k As Integer = Cho.FindIndex(Function(c) c.Key(f))
            If k < 0 Then Continue For
            Dim viec As Action(Of Form) = cho(k).Value
            Cho.RemoveAt(k)
            ' Run from the window's own loop, not in this tick, so that the timer goes on
            ' ticking for the windows that viec opens.
            f.BeginInvoke(Sub()
                              Try
                                  viec(f)
                              Catch ex As Exception
                                  loi = ExceptionDispatchInfo.Capture(ex)
                                  f.DialogResult = DialogResult.Abort
                              End Try
                          End Sub)
        Next
    End Sub

    ' Runs sql on the file of period kythang ("0321"), made from mau.mdb if missing, and gives
    ' the first column of the rows it selects.
    Function Bang(ByVal kythang As String, ByVal sql As String) As String()
        Dim tep As String = Thumuc & "/data/B14" & kythang & ".t01"
        Dim kq As New DataTable
        If Not File.Exists(tep) Then File.Copy(Thumuc & "/data/mau.mdb", tep)
        Using cn As New SqliteConnection("Data Source=" & tep), da As New SqliteDataAdapter(sql, cn)
            da.Fill(kq)
        End Using
        Return kq.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray()
    End Function

    ' The lines that a report viewer shows, the cells of its table parted by tabs.
    Function Baocao(ByVal viewer As Control) As String()
        Return viewer.Controls(0).Text.Replace(vbCr, "").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(d) String.Join(vbTab, d.Split("|"c).Select(Function(o) o.Trim))).ToArray()
    End Function

    ' The main window, opened for a period and level as a user sets them.
    Function Mo(ByVal thang As String, ByVal nam As String, ByVal cap As Integer) As Chinh
        Dim c As Chinh = Global.b14.My.MyProject.Forms.Chinh
        c.Show()
        c.Tthang.Text = thang
        c.Tnam.Text = nam
        c.ccap.SelectedIndex = cap
        Return c
    End Function
End Module
