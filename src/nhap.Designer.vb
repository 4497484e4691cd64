<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class nhap
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lfdonvi = New System.Windows.Forms.Label()
        Me.dv = New System.Windows.Forms.TextBox()
        Me.Ltendv = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.themdv = New System.Windows.Forms.Button()
        Me.Bxoa = New System.Windows.Forms.Button()
        Me.ExitNow = New System.Windows.Forms.Button()
        Me.Bghi = New System.Windows.Forms.Button()
        Me.Last = New System.Windows.Forms.Button()
        Me.Forward = New System.Windows.Forms.Button()
        Me.Previous = New System.Windows.Forms.Button()
        Me.First = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Tdong = New System.Windows.Forms.TextBox()
        Me.Bthem = New System.Windows.Forms.Button()
        Me.Bshowdata = New System.Windows.Forms.Button()
        Me.thung = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.tid = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ldong = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ldv = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.bthungt = New System.Windows.Forms.Button()
        Me.dluoi = New System.Windows.Forms.DataGridView()
        Me.thung.SuspendLayout()
        CType(Me.dluoi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lfdonvi
        '
        Me.lfdonvi.AutoSize = True
        Me.lfdonvi.Location = New System.Drawing.Point(107, 41)
        Me.lfdonvi.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lfdonvi.Name = "lfdonvi"
        Me.lfdonvi.Size = New System.Drawing.Size(38, 13)
        Me.lfdonvi.TabIndex = 0
        Me.lfdonvi.Text = "Đơn vị"
        '
        'dv
        '
        Me.dv.Location = New System.Drawing.Point(161, 38)
        Me.dv.Margin = New System.Windows.Forms.Padding(2)
        Me.dv.Name = "dv"
        Me.dv.Size = New System.Drawing.Size(62, 20)
        Me.dv.TabIndex = 1
        '
        'Ltendv
        '
        Me.Ltendv.AutoSize = True
        Me.Ltendv.Location = New System.Drawing.Point(241, 40)
        Me.Ltendv.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Ltendv.Name = "Ltendv"
        Me.Ltendv.Size = New System.Drawing.Size(40, 13)
        Me.Ltendv.TabIndex = 22
        Me.Ltendv.Text = "Ltendv"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(74, 97)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Label1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(116, 94)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(68, 20)
        Me.TextBox1.TabIndex = 27
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(116, 132)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(68, 20)
        Me.TextBox2.TabIndex = 29
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(74, 135)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Label2"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(116, 171)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(68, 20)
        Me.TextBox3.TabIndex = 31
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(74, 174)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Label3"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(368, 90)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(68, 20)
        Me.TextBox4.TabIndex = 33
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(326, 93)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Label4"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(368, 127)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(68, 20)
        Me.TextBox5.TabIndex = 35
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(326, 130)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Label5"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(368, 167)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(68, 20)
        Me.TextBox6.TabIndex = 37
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(326, 170)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Label6"
        '
        'themdv
        '
        Me.themdv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.themdv.Location = New System.Drawing.Point(156, 280)
        Me.themdv.Margin = New System.Windows.Forms.Padding(2)
        Me.themdv.Name = "themdv"
        Me.themdv.Size = New System.Drawing.Size(63, 22)
        Me.themdv.TabIndex = 178
        Me.themdv.Text = "Đơn vị mới"
        Me.themdv.UseVisualStyleBackColor = True
        '
        'Bxoa
        '
        Me.Bxoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bxoa.Location = New System.Drawing.Point(308, 280)
        Me.Bxoa.Margin = New System.Windows.Forms.Padding(2)
        Me.Bxoa.Name = "Bxoa"
        Me.Bxoa.Size = New System.Drawing.Size(63, 22)
        Me.Bxoa.TabIndex = 185
        Me.Bxoa.Text = "Xóa"
        Me.Bxoa.UseVisualStyleBackColor = True
        '
        'ExitNow
        '
        Me.ExitNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitNow.Location = New System.Drawing.Point(527, 280)
        Me.ExitNow.Margin = New System.Windows.Forms.Padding(2)
        Me.ExitNow.Name = "ExitNow"
        Me.ExitNow.Size = New System.Drawing.Size(68, 22)
        Me.ExitNow.TabIndex = 184
        Me.ExitNow.Text = "Thoát"
        Me.ExitNow.UseVisualStyleBackColor = True
        '
        'Bghi
        '
        Me.Bghi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bghi.Location = New System.Drawing.Point(240, 280)
        Me.Bghi.Margin = New System.Windows.Forms.Padding(2)
        Me.Bghi.Name = "Bghi"
        Me.Bghi.Size = New System.Drawing.Size(63, 22)
        Me.Bghi.TabIndex = 183
        Me.Bghi.Text = "Ghi"
        Me.Bghi.UseVisualStyleBackColor = True
        '
        'Last
        '
        Me.Last.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Last.Location = New System.Drawing.Point(595, 3)
        Me.Last.Margin = New System.Windows.Forms.Padding(2)
        Me.Last.Name = "Last"
        Me.Last.Size = New System.Drawing.Size(45, 22)
        Me.Last.TabIndex = 182
        Me.Last.Text = ">|"
        Me.Last.UseVisualStyleBackColor = True
        '
        'Forward
        '
        Me.Forward.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Forward.Location = New System.Drawing.Point(527, 3)
        Me.Forward.Margin = New System.Windows.Forms.Padding(2)
        Me.Forward.Name = "Forward"
        Me.Forward.Size = New System.Drawing.Size(45, 22)
        Me.Forward.TabIndex = 181
        Me.Forward.Text = ">"
        Me.Forward.UseVisualStyleBackColor = True
        '
        'Previous
        '
        Me.Previous.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous.Location = New System.Drawing.Point(459, 3)
        Me.Previous.Margin = New System.Windows.Forms.Padding(2)
        Me.Previous.Name = "Previous"
        Me.Previous.Size = New System.Drawing.Size(45, 22)
        Me.Previous.TabIndex = 180
        Me.Previous.Text = "<"
        Me.Previous.UseVisualStyleBackColor = True
        '
        'First
        '
        Me.First.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.First.Location = New System.Drawing.Point(391, 3)
        Me.First.Margin = New System.Windows.Forms.Padding(2)
        Me.First.Name = "First"
        Me.First.Size = New System.Drawing.Size(45, 22)
        Me.First.TabIndex = 179
        Me.First.Text = "|<"
        Me.First.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(107, 69)
        Me.Label38.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(33, 13)
        Me.Label38.TabIndex = 187
        Me.Label38.Text = "Dòng"
        '
        'Tdong
        '
        Me.Tdong.Location = New System.Drawing.Point(161, 66)
        Me.Tdong.Margin = New System.Windows.Forms.Padding(2)
        Me.Tdong.Name = "Tdong"
        Me.Tdong.Size = New System.Drawing.Size(62, 20)
        Me.Tdong.TabIndex = 2
        '
        'Bthem
        '
        Me.Bthem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bthem.Location = New System.Drawing.Point(64, 280)
        Me.Bthem.Margin = New System.Windows.Forms.Padding(2)
        Me.Bthem.Name = "Bthem"
        Me.Bthem.Size = New System.Drawing.Size(63, 21)
        Me.Bthem.TabIndex = 66
        Me.Bthem.Text = "Thêm"
        Me.Bthem.UseVisualStyleBackColor = True
        '
        'Bshowdata
        '
        Me.Bshowdata.Location = New System.Drawing.Point(518, 97)
        Me.Bshowdata.Margin = New System.Windows.Forms.Padding(2)
        Me.Bshowdata.Name = "Bshowdata"
        Me.Bshowdata.Size = New System.Drawing.Size(92, 30)
        Me.Bshowdata.TabIndex = 189
        Me.Bshowdata.Text = "Hiện danh sách"
        Me.Bshowdata.UseVisualStyleBackColor = True
        '
        'thung
        '
        Me.thung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.thung.Controls.Add(Me.Button3)
        Me.thung.Controls.Add(Me.Button2)
        Me.thung.Controls.Add(Me.tid)
        Me.thung.Controls.Add(Me.Button1)
        Me.thung.Controls.Add(Me.ldong)
        Me.thung.Controls.Add(Me.Label8)
        Me.thung.Controls.Add(Me.ldv)
        Me.thung.Controls.Add(Me.Label7)
        Me.thung.Controls.Add(Me.bthungt)
        Me.thung.Controls.Add(Me.dluoi)
        Me.thung.Location = New System.Drawing.Point(11, 3)
        Me.thung.Margin = New System.Windows.Forms.Padding(2)
        Me.thung.Name = "thung"
        Me.thung.Size = New System.Drawing.Size(701, 359)
        Me.thung.TabIndex = 190
        Me.thung.Visible = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(389, 321)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 193
        Me.Button3.Text = "Xóa"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(509, 320)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 192
        Me.Button2.Text = "Ghi lại"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'tid
        '
        Me.tid.Location = New System.Drawing.Point(461, 144)
        Me.tid.Name = "tid"
        Me.tid.Size = New System.Drawing.Size(100, 20)
        Me.tid.TabIndex = 191
        Me.tid.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(275, 325)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(57, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Lọc"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ldong
        '
        Me.ldong.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ldong.Location = New System.Drawing.Point(193, 328)
        Me.ldong.Name = "ldong"
        Me.ldong.Size = New System.Drawing.Size(62, 20)
        Me.ldong.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(154, 331)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Dòng"
        '
        'ldv
        '
        Me.ldv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ldv.Location = New System.Drawing.Point(79, 327)
        Me.ldv.Name = "ldv"
        Me.ldv.Size = New System.Drawing.Size(62, 20)
        Me.ldv.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 330)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Mã đơn vị"
        '
        'bthungt
        '
        Me.bthungt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bthungt.Location = New System.Drawing.Point(616, 317)
        Me.bthungt.Margin = New System.Windows.Forms.Padding(2)
        Me.bthungt.Name = "bthungt"
        Me.bthungt.Size = New System.Drawing.Size(77, 31)
        Me.bthungt.TabIndex = 1
        Me.bthungt.Text = "Quay lại"
        Me.bthungt.UseVisualStyleBackColor = True
        '
        'dluoi
        '
        Me.dluoi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dluoi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dluoi.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dluoi.EnableHeadersVisualStyles = False
        Me.dluoi.Location = New System.Drawing.Point(9, 15)
        Me.dluoi.Margin = New System.Windows.Forms.Padding(2)
        Me.dluoi.Name = "dluoi"
        Me.dluoi.RowTemplate.Height = 28
        Me.dluoi.Size = New System.Drawing.Size(684, 294)
        Me.dluoi.TabIndex = 0
        '
        'nhap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(716, 373)
        Me.ControlBox = False
        Me.Controls.Add(Me.thung)
        Me.Controls.Add(Me.Bshowdata)
        Me.Controls.Add(Me.Bthem)
        Me.Controls.Add(Me.Tdong)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Bxoa)
        Me.Controls.Add(Me.ExitNow)
        Me.Controls.Add(Me.Bghi)
        Me.Controls.Add(Me.Last)
        Me.Controls.Add(Me.Forward)
        Me.Controls.Add(Me.Previous)
        Me.Controls.Add(Me.First)
        Me.Controls.Add(Me.themdv)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Ltendv)
        Me.Controls.Add(Me.dv)
        Me.Controls.Add(Me.lfdonvi)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "nhap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "nhap"
        Me.thung.ResumeLayout(False)
        Me.thung.PerformLayout()
        CType(Me.dluoi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lfdonvi As System.Windows.Forms.Label
    Friend WithEvents dv As System.Windows.Forms.TextBox
    Friend WithEvents Ltendv As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents themdv As System.Windows.Forms.Button
    Friend WithEvents Bxoa As System.Windows.Forms.Button
    Friend WithEvents ExitNow As System.Windows.Forms.Button
    Friend WithEvents Bghi As System.Windows.Forms.Button
    Friend WithEvents Last As System.Windows.Forms.Button
    Friend WithEvents Forward As System.Windows.Forms.Button
    Friend WithEvents Previous As System.Windows.Forms.Button
    Friend WithEvents First As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Tdong As System.Windows.Forms.TextBox
    Friend WithEvents Bthem As System.Windows.Forms.Button
    Friend WithEvents Bshowdata As System.Windows.Forms.Button
    Friend WithEvents thung As System.Windows.Forms.Panel
    Friend WithEvents bthungt As System.Windows.Forms.Button
    Friend WithEvents dluoi As System.Windows.Forms.DataGridView
    Friend WithEvents tid As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ldong As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ldv As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
