<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Chinh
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Tthang = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Tnam = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ccap = New System.Windows.Forms.ComboBox()
        Me.Lky = New System.Windows.Forms.Label()
        Me.Bnhap = New System.Windows.Forms.Button()
        Me.Bkiemtra = New System.Windows.Forms.Button()
        Me.Bkhaithac = New System.Windows.Forms.Button()
        Me.Bthoat = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tháng"
        '
        'Tthang
        '
        Me.Tthang.Location = New System.Drawing.Point(70, 20)
        Me.Tthang.Name = "Tthang"
        Me.Tthang.Size = New System.Drawing.Size(40, 20)
        Me.Tthang.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(130, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Năm"
        '
        'Tnam
        '
        Me.Tnam.Location = New System.Drawing.Point(170, 20)
        Me.Tnam.Name = "Tnam"
        Me.Tnam.Size = New System.Drawing.Size(60, 20)
        Me.Tnam.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Cấp"
        '
        'ccap
        '
        Me.ccap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ccap.Items.AddRange(New Object() {"Cấp huyện", "Cấp tỉnh", "Cấp tỉnh + huyện"})
        Me.ccap.Location = New System.Drawing.Point(70, 55)
        Me.ccap.Name = "ccap"
        Me.ccap.Size = New System.Drawing.Size(160, 21)
        Me.ccap.TabIndex = 5
        '
        'Lky
        '
        Me.Lky.AutoSize = True
        Me.Lky.Location = New System.Drawing.Point(20, 92)
        Me.Lky.Name = "Lky"
        Me.Lky.Size = New System.Drawing.Size(0, 13)
        Me.Lky.TabIndex = 6
        '
        'Bnhap
        '
        Me.Bnhap.Location = New System.Drawing.Point(260, 18)
        Me.Bnhap.Name = "Bnhap"
        Me.Bnhap.Size = New System.Drawing.Size(110, 26)
        Me.Bnhap.TabIndex = 7
        Me.Bnhap.Text = "Nhập số liệu"
        Me.Bnhap.UseVisualStyleBackColor = True
        '
        'Bkiemtra
        '
        Me.Bkiemtra.Location = New System.Drawing.Point(260, 50)
        Me.Bkiemtra.Name = "Bkiemtra"
        Me.Bkiemtra.Size = New System.Drawing.Size(110, 26)
        Me.Bkiemtra.TabIndex = 8
        Me.Bkiemtra.Text = "Kiểm tra"
        Me.Bkiemtra.UseVisualStyleBackColor = True
        '
        'Bkhaithac
        '
        Me.Bkhaithac.Location = New System.Drawing.Point(260, 82)
        Me.Bkhaithac.Name = "Bkhaithac"
        Me.Bkhaithac.Size = New System.Drawing.Size(110, 26)
        Me.Bkhaithac.TabIndex = 9
        Me.Bkhaithac.Text = "Khai thác"
        Me.Bkhaithac.UseVisualStyleBackColor = True
        '
        'Bthoat
        '
        Me.Bthoat.Location = New System.Drawing.Point(260, 114)
        Me.Bthoat.Name = "Bthoat"
        Me.Bthoat.Size = New System.Drawing.Size(110, 26)
        Me.Bthoat.TabIndex = 10
        Me.Bthoat.Text = "Thoát"
        Me.Bthoat.UseVisualStyleBackColor = True
        '
        'Chinh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 155)
        Me.Controls.Add(Me.Bthoat)
        Me.Controls.Add(Me.Bkhaithac)
        Me.Controls.Add(Me.Bkiemtra)
        Me.Controls.Add(Me.Bnhap)
        Me.Controls.Add(Me.Lky)
        Me.Controls.Add(Me.ccap)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Tnam)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Tthang)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Chinh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Biểu 14"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Tthang As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Tnam As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ccap As System.Windows.Forms.ComboBox
    Friend WithEvents Lky As System.Windows.Forms.Label
    Friend WithEvents Bnhap As System.Windows.Forms.Button
    Friend WithEvents Bkiemtra As System.Windows.Forms.Button
    Friend WithEvents Bkhaithac As System.Windows.Forms.Button
    Friend WithEvents Bthoat As System.Windows.Forms.Button
End Class
