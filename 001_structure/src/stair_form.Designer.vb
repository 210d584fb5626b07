<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class stair_form
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ts_width = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ts_elev = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ts_pishani = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ts_hslab = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ts_wslab1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ts_n = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ts_skaf = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ts_wslab2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ts_cover = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.combo_st_type = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.st_ltop = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.st_lbot = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.t_phi1 = New System.Windows.Forms.TextBox()
        Me.t_s1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.t_phi2 = New System.Windows.Forms.TextBox()
        Me.t_s2 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.t_phi3 = New System.Windows.Forms.TextBox()
        Me.t_s3 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.t_phi_kh = New System.Windows.Forms.TextBox()
        Me.t_s_kh = New System.Windows.Forms.TextBox()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ts_width)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ts_elev)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ts_pishani)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ts_hslab)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ts_wslab1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ts_n)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.ts_skaf)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.ts_wslab2)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.ts_cover)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 285)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ابعاد"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "عرض پله (cm)"
        '
        'ts_width
        '
        Me.ts_width.Location = New System.Drawing.Point(180, 22)
        Me.ts_width.Name = "ts_width"
        Me.ts_width.Size = New System.Drawing.Size(60, 20)
        Me.ts_width.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "تراز"
        '
        'ts_elev
        '
        Me.ts_elev.Location = New System.Drawing.Point(180, 50)
        Me.ts_elev.Name = "ts_elev"
        Me.ts_elev.Size = New System.Drawing.Size(60, 20)
        Me.ts_elev.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ارتفاع پیشانی (cm)"
        '
        'ts_pishani
        '
        Me.ts_pishani.Location = New System.Drawing.Point(180, 78)
        Me.ts_pishani.Name = "ts_pishani"
        Me.ts_pishani.Size = New System.Drawing.Size(60, 20)
        Me.ts_pishani.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "ضخامت دال (cm)"
        '
        'ts_hslab
        '
        Me.ts_hslab.Location = New System.Drawing.Point(180, 106)
        Me.ts_hslab.Name = "ts_hslab"
        Me.ts_hslab.Size = New System.Drawing.Size(60, 20)
        Me.ts_hslab.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 137)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "طول پاگرد پایین (cm)"
        '
        'ts_wslab1
        '
        Me.ts_wslab1.Location = New System.Drawing.Point(180, 134)
        Me.ts_wslab1.Name = "ts_wslab1"
        Me.ts_wslab1.Size = New System.Drawing.Size(60, 20)
        Me.ts_wslab1.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "تعداد پله"
        '
        'ts_n
        '
        Me.ts_n.Location = New System.Drawing.Point(180, 162)
        Me.ts_n.Name = "ts_n"
        Me.ts_n.Size = New System.Drawing.Size(60, 20)
        Me.ts_n.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 193)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "عرض کف پله (cm)"
        '
        'ts_skaf
        '
        Me.ts_skaf.Location = New System.Drawing.Point(180, 190)
        Me.ts_skaf.Name = "ts_skaf"
        Me.ts_skaf.Size = New System.Drawing.Size(60, 20)
        Me.ts_skaf.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 221)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "طول پاگرد بالا (cm)"
        '
        'ts_wslab2
        '
        Me.ts_wslab2.Location = New System.Drawing.Point(180, 218)
        Me.ts_wslab2.Name = "ts_wslab2"
        Me.ts_wslab2.Size = New System.Drawing.Size(60, 20)
        Me.ts_wslab2.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 249)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "پوشش بتن (cm)"
        '
        'ts_cover
        '
        Me.ts_cover.Location = New System.Drawing.Point(180, 246)
        Me.ts_cover.Name = "ts_cover"
        Me.ts_cover.Size = New System.Drawing.Size(60, 20)
        Me.ts_cover.TabIndex = 17
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.combo_st_type)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.st_ltop)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.st_lbot)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.t_phi1)
        Me.GroupBox2.Controls.Add(Me.t_s1)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.t_phi2)
        Me.GroupBox2.Controls.Add(Me.t_s2)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.t_phi3)
        Me.GroupBox2.Controls.Add(Me.t_s3)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.t_phi_kh)
        Me.GroupBox2.Controls.Add(Me.t_s_kh)
        Me.GroupBox2.Location = New System.Drawing.Point(275, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(315, 285)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "آرماتورها"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "نوع آرماتوربندی"
        '
        'combo_st_type
        '
        Me.combo_st_type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_st_type.FormattingEnabled = True
        Me.combo_st_type.Items.AddRange(New Object() {"Type 1", "Type 2"})
        Me.combo_st_type.Location = New System.Drawing.Point(180, 22)
        Me.combo_st_type.Name = "combo_st_type"
        Me.combo_st_type.Size = New System.Drawing.Size(125, 21)
        Me.combo_st_type.TabIndex = 1
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(9, 52)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(180, 17)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "ادامه آرماتور بالا تا کف"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "طول آرماتور بالا (cm)"
        '
        'st_ltop
        '
        Me.st_ltop.Location = New System.Drawing.Point(180, 78)
        Me.st_ltop.Name = "st_ltop"
        Me.st_ltop.Size = New System.Drawing.Size(60, 20)
        Me.st_ltop.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 109)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(130, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "طول آرماتور پاگرد پایین (cm)"
        '
        'st_lbot
        '
        Me.st_lbot.Location = New System.Drawing.Point(180, 106)
        Me.st_lbot.Name = "st_lbot"
        Me.st_lbot.Size = New System.Drawing.Size(60, 20)
        Me.st_lbot.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(180, 137)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Ø (mm)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(245, 137)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "@ (cm)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 159)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "آرماتور 1 - پاگرد پایین"
        '
        't_phi1
        '
        Me.t_phi1.Location = New System.Drawing.Point(180, 156)
        Me.t_phi1.Name = "t_phi1"
        Me.t_phi1.Size = New System.Drawing.Size(60, 20)
        Me.t_phi1.TabIndex = 10
        '
        't_s1
        '
        Me.t_s1.Location = New System.Drawing.Point(245, 156)
        Me.t_s1.Name = "t_s1"
        Me.t_s1.Size = New System.Drawing.Size(60, 20)
        Me.t_s1.TabIndex = 11
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 187)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "آرماتور 2 - پایین"
        '
        't_phi2
        '
        Me.t_phi2.Location = New System.Drawing.Point(180, 184)
        Me.t_phi2.Name = "t_phi2"
        Me.t_phi2.Size = New System.Drawing.Size(60, 20)
        Me.t_phi2.TabIndex = 13
        '
        't_s2
        '
        Me.t_s2.Location = New System.Drawing.Point(245, 184)
        Me.t_s2.Name = "t_s2"
        Me.t_s2.Size = New System.Drawing.Size(60, 20)
        Me.t_s2.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 215)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 13)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "آرماتور 3 - بالا"
        '
        't_phi3
        '
        Me.t_phi3.Location = New System.Drawing.Point(180, 212)
        Me.t_phi3.Name = "t_phi3"
        Me.t_phi3.Size = New System.Drawing.Size(60, 20)
        Me.t_phi3.TabIndex = 16
        '
        't_s3
        '
        Me.t_s3.Location = New System.Drawing.Point(245, 212)
        Me.t_s3.Name = "t_s3"
        Me.t_s3.Size = New System.Drawing.Size(60, 20)
        Me.t_s3.TabIndex = 17
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 243)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 13)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "آرماتور حرارتی"
        '
        't_phi_kh
        '
        Me.t_phi_kh.Location = New System.Drawing.Point(180, 240)
        Me.t_phi_kh.Name = "t_phi_kh"
        Me.t_phi_kh.Size = New System.Drawing.Size(60, 20)
        Me.t_phi_kh.TabIndex = 19
        '
        't_s_kh
        '
        Me.t_s_kh.Location = New System.Drawing.Point(245, 240)
        Me.t_s_kh.Name = "t_s_kh"
        Me.t_s_kh.Size = New System.Drawing.Size(60, 20)
        Me.t_s_kh.TabIndex = 20
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX4.Location = New System.Drawing.Point(434, 306)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(75, 29)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX4.TabIndex = 4
        Me.ButtonX4.Text = "OK"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(515, 306)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(75, 29)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX3.TabIndex = 5
        Me.ButtonX3.Text = "Cancel"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(12, 306)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(75, 29)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX2.TabIndex = 2
        Me.ButtonX2.Text = "Default"
        Me.ButtonX2.Tooltip = "Default"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(93, 306)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(75, 29)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX1.TabIndex = 3
        Me.ButtonX1.Text = "Save"
        Me.ButtonX1.Tooltip = "Save"
        '
        'stair_form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(602, 347)
        Me.Controls.Add(Me.ButtonX4)
        Me.Controls.Add(Me.ButtonX3)
        Me.Controls.Add(Me.ButtonX2)
        Me.Controls.Add(Me.ButtonX1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "stair_form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "پله"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ts_width As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ts_elev As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ts_pishani As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ts_hslab As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ts_wslab1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ts_n As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ts_skaf As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ts_wslab2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ts_cover As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents combo_st_type As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents st_ltop As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents st_lbot As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents t_phi1 As System.Windows.Forms.TextBox
    Friend WithEvents t_s1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents t_phi2 As System.Windows.Forms.TextBox
    Friend WithEvents t_s2 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents t_phi3 As System.Windows.Forms.TextBox
    Friend WithEvents t_s3 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents t_phi_kh As System.Windows.Forms.TextBox
    Friend WithEvents t_s_kh As System.Windows.Forms.TextBox
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
End Class
