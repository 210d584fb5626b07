<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class safe_frmsafe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(safe_frmsafe))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radio_safe14 = New System.Windows.Forms.RadioButton()
        Me.radio_safe8 = New System.Windows.Forms.RadioButton()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txt_faselekadr = New System.Windows.Forms.TextBox()
        Me.combokadrcol = New System.Windows.Forms.ComboBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.ButtonX7 = New DevComponents.DotNetBar.ButtonX()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtkadrw = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtkadrh = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtdkh = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtdiskh = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtdbarbot = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtdbartop = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtnbarbot = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtnbartop = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtcover = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txthmegr = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txth = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtw = New System.Windows.Forms.TextBox()
        Me.combokind = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txt_taghviat_Bot = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txt_taghviat_top = New System.Windows.Forms.TextBox()
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX()
        Me.rb_taghviat_user = New System.Windows.Forms.RadioButton()
        Me.rb_taghviat_n = New System.Windows.Forms.RadioButton()
        Me.rb_taghviat_area = New System.Windows.Forms.RadioButton()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX6 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radio_safe14)
        Me.GroupBox1.Controls.Add(Me.radio_safe8)
        Me.GroupBox1.Controls.Add(Me.ButtonX3)
        Me.GroupBox1.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(851, 94)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ورود داده ها"
        '
        'radio_safe14
        '
        Me.radio_safe14.AutoSize = True
        Me.radio_safe14.Checked = True
        Me.radio_safe14.Location = New System.Drawing.Point(188, 26)
        Me.radio_safe14.Name = "radio_safe14"
        Me.radio_safe14.Size = New System.Drawing.Size(70, 17)
        Me.radio_safe14.TabIndex = 50
        Me.radio_safe14.TabStop = True
        Me.radio_safe14.Text = "Safe +12"
        Me.radio_safe14.UseVisualStyleBackColor = True
        '
        'radio_safe8
        '
        Me.radio_safe8.AutoSize = True
        Me.radio_safe8.Location = New System.Drawing.Point(188, 49)
        Me.radio_safe8.Name = "radio_safe8"
        Me.radio_safe8.Size = New System.Drawing.Size(66, 17)
        Me.radio_safe8.TabIndex = 51
        Me.radio_safe8.Text = "Safe 8.x"
        Me.radio_safe8.UseVisualStyleBackColor = True
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.ButtonX3.Location = New System.Drawing.Point(6, 20)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(173, 58)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX3.TabIndex = 10
        Me.ButtonX3.Text = "اتخاب فایل اکسس خروجی فونداسیون"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(352, 13)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.ListBox1.Size = New System.Drawing.Size(493, 69)
        Me.ListBox1.TabIndex = 9
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.txt_faselekadr)
        Me.GroupBox2.Controls.Add(Me.combokadrcol)
        Me.GroupBox2.Controls.Add(Me.Label80)
        Me.GroupBox2.Controls.Add(Me.ButtonX7)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.txtkadrw)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.txtkadrh)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtdkh)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtdiskh)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtdbarbot)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtdbartop)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtnbarbot)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtnbartop)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtcover)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txthmegr)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txth)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtw)
        Me.GroupBox2.Controls.Add(Me.combokind)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 112)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(851, 240)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "مشخصات مقاطع"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(193, 208)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(20, 13)
        Me.Label31.TabIndex = 71
        Me.Label31.Text = "cm"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(11, 207)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(68, 13)
        Me.Label32.TabIndex = 70
        Me.Label32.Text = "فاصله کادر ها"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_faselekadr
        '
        Me.txt_faselekadr.Location = New System.Drawing.Point(133, 204)
        Me.txt_faselekadr.Name = "txt_faselekadr"
        Me.txt_faselekadr.Size = New System.Drawing.Size(48, 21)
        Me.txt_faselekadr.TabIndex = 69
        Me.txt_faselekadr.Text = "10"
        '
        'combokadrcol
        '
        Me.combokadrcol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combokadrcol.FormattingEnabled = True
        Me.combokadrcol.Items.AddRange(New Object() {"arial.vcf", "complex.vcf", "courier.vcf", "gothice.vcf", "gothicg.vcf", "isocp.vcf", "italic.vcf", "italicc.vcf", "italict.vcf", "monotxt.vcf", "parsek1.vcf", "romanc.vcf", "romand.vcf", "romans.vcf", "romant.vcf", "scriptc.vcf", "scripts.vcf", "simplex.vcf", "times.vcf", "txt.vcf", "Xpressive.vcf"})
        Me.combokadrcol.Location = New System.Drawing.Point(407, 204)
        Me.combokadrcol.Name = "combokadrcol"
        Me.combokadrcol.Size = New System.Drawing.Size(181, 21)
        Me.combokadrcol.TabIndex = 68
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Location = New System.Drawing.Point(286, 207)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(56, 13)
        Me.Label80.TabIndex = 67
        Me.Label80.Text = "انتخاب کادر"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ButtonX7
        '
        Me.ButtonX7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX7.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.ButtonX7.Location = New System.Drawing.Point(674, 202)
        Me.ButtonX7.Name = "ButtonX7"
        Me.ButtonX7.Size = New System.Drawing.Size(131, 23)
        Me.ButtonX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX7.TabIndex = 66
        Me.ButtonX7.Text = "پوشه کادرها"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(785, 177)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 13)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "cm"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(596, 175)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 13)
        Me.Label23.TabIndex = 36
        Me.Label23.Text = "عرض کادر"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtkadrw
        '
        Me.txtkadrw.Location = New System.Drawing.Point(731, 174)
        Me.txtkadrw.Name = "txtkadrw"
        Me.txtkadrw.Size = New System.Drawing.Size(48, 21)
        Me.txtkadrw.TabIndex = 35
        Me.txtkadrw.Text = "21"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(486, 177)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 13)
        Me.Label24.TabIndex = 34
        Me.Label24.Text = "cm"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(286, 177)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 13)
        Me.Label25.TabIndex = 33
        Me.Label25.Text = "ارتفاع کادر"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtkadrh
        '
        Me.txtkadrh.Location = New System.Drawing.Point(432, 174)
        Me.txtkadrh.Name = "txtkadrh"
        Me.txtkadrh.Size = New System.Drawing.Size(48, 21)
        Me.txtkadrh.TabIndex = 32
        Me.txtkadrh.Text = "29.7"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(785, 140)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(23, 13)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "mm"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(596, 140)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 13)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "قطر خاموت"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtdkh
        '
        Me.txtdkh.Location = New System.Drawing.Point(731, 137)
        Me.txtdkh.Name = "txtdkh"
        Me.txtdkh.Size = New System.Drawing.Size(48, 21)
        Me.txtdkh.TabIndex = 29
        Me.txtdkh.Text = "10"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(486, 140)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(20, 13)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "cm"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(286, 137)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(81, 13)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "فاصله خاموت ها"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtdiskh
        '
        Me.txtdiskh.Location = New System.Drawing.Point(432, 137)
        Me.txtdiskh.Name = "txtdiskh"
        Me.txtdiskh.Size = New System.Drawing.Size(48, 21)
        Me.txtdiskh.TabIndex = 26
        Me.txtdiskh.Text = "25"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(785, 104)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "mm"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(596, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(98, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "قطر میلگرهای پایین"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtdbarbot
        '
        Me.txtdbarbot.Location = New System.Drawing.Point(731, 101)
        Me.txtdbarbot.Name = "txtdbarbot"
        Me.txtdbarbot.Size = New System.Drawing.Size(48, 21)
        Me.txtdbarbot.TabIndex = 23
        Me.txtdbarbot.Text = "16"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(785, 66)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 13)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "mm"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(596, 63)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 13)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "قطر میلگرهای بالا"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtdbartop
        '
        Me.txtdbartop.Location = New System.Drawing.Point(731, 63)
        Me.txtdbartop.Name = "txtdbartop"
        Me.txtdbartop.Size = New System.Drawing.Size(48, 21)
        Me.txtdbartop.TabIndex = 20
        Me.txtdbartop.Text = "16"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(486, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "cm"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(285, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "فاصله میلگرهای پایین"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtnbarbot
        '
        Me.txtnbarbot.Location = New System.Drawing.Point(432, 101)
        Me.txtnbarbot.Name = "txtnbarbot"
        Me.txtnbarbot.Size = New System.Drawing.Size(48, 21)
        Me.txtnbarbot.TabIndex = 17
        Me.txtnbarbot.Text = "11"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(486, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "cm"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(284, 63)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "فاصله میلگرهای بالا"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtnbartop
        '
        Me.txtnbartop.Location = New System.Drawing.Point(432, 63)
        Me.txtnbartop.Name = "txtnbartop"
        Me.txtnbartop.Size = New System.Drawing.Size(48, 21)
        Me.txtnbartop.TabIndex = 14
        Me.txtnbartop.Text = "11"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(194, 175)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "cm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 172)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "کاور میلگردها"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtcover
        '
        Me.txtcover.Location = New System.Drawing.Point(133, 172)
        Me.txtcover.Name = "txtcover"
        Me.txtcover.Size = New System.Drawing.Size(48, 21)
        Me.txtcover.TabIndex = 11
        Me.txtcover.Text = "5"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(194, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "cm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "ضخامت مگر"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txthmegr
        '
        Me.txthmegr.Location = New System.Drawing.Point(133, 136)
        Me.txthmegr.Name = "txthmegr"
        Me.txthmegr.Size = New System.Drawing.Size(48, 21)
        Me.txthmegr.TabIndex = 8
        Me.txthmegr.Text = "10"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(194, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "cm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "ضخامت پی"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txth
        '
        Me.txth.Location = New System.Drawing.Point(133, 100)
        Me.txth.Name = "txth"
        Me.txth.Size = New System.Drawing.Size(48, 21)
        Me.txth.TabIndex = 5
        Me.txth.Text = "60"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(194, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "cm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "عرض مقطع"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtw
        '
        Me.txtw.Location = New System.Drawing.Point(133, 63)
        Me.txtw.Name = "txtw"
        Me.txtw.Size = New System.Drawing.Size(48, 21)
        Me.txtw.TabIndex = 2
        Me.txtw.Text = "160"
        '
        'combokind
        '
        Me.combokind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combokind.FormattingEnabled = True
        Me.combokind.Items.AddRange(New Object() {"نواری", "گسترده"})
        Me.combokind.Location = New System.Drawing.Point(114, 26)
        Me.combokind.Name = "combokind"
        Me.combokind.Size = New System.Drawing.Size(121, 21)
        Me.combokind.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "نوع فونداسیون"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.ButtonX1.Location = New System.Drawing.Point(364, 503)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(75, 30)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX1.TabIndex = 9
        Me.ButtonX1.Text = "OK"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.ButtonX2.Location = New System.Drawing.Point(454, 503)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(75, 30)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX2.TabIndex = 10
        Me.ButtonX2.Text = "Cancel"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label30)
        Me.GroupBox16.Controls.Add(Me.Label26)
        Me.GroupBox16.Controls.Add(Me.Label27)
        Me.GroupBox16.Controls.Add(Me.txt_taghviat_Bot)
        Me.GroupBox16.Controls.Add(Me.Label28)
        Me.GroupBox16.Controls.Add(Me.Label29)
        Me.GroupBox16.Controls.Add(Me.txt_taghviat_top)
        Me.GroupBox16.Controls.Add(Me.ButtonX5)
        Me.GroupBox16.Controls.Add(Me.rb_taghviat_user)
        Me.GroupBox16.Controls.Add(Me.rb_taghviat_n)
        Me.GroupBox16.Controls.Add(Me.rb_taghviat_area)
        Me.GroupBox16.Location = New System.Drawing.Point(12, 358)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(851, 133)
        Me.GroupBox16.TabIndex = 47
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "آرماتور تقویتی"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(255, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(11, 13)
        Me.Label30.TabIndex = 54
        Me.Label30.Text = ":"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(774, 19)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(23, 13)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "mm"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(570, 19)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(133, 13)
        Me.Label27.TabIndex = 52
        Me.Label27.Text = "قطر میلگرهای تقویتی پایین"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_taghviat_Bot
        '
        Me.txt_taghviat_Bot.Location = New System.Drawing.Point(737, 17)
        Me.txt_taghviat_Bot.Name = "txt_taghviat_Bot"
        Me.txt_taghviat_Bot.Size = New System.Drawing.Size(31, 21)
        Me.txt_taghviat_Bot.TabIndex = 51
        Me.txt_taghviat_Bot.Text = "16"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(497, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(23, 13)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "mm"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(298, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(128, 13)
        Me.Label29.TabIndex = 49
        Me.Label29.Text = "قطر میلگرهای تقویتی بالا "
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_taghviat_top
        '
        Me.txt_taghviat_top.Location = New System.Drawing.Point(460, 16)
        Me.txt_taghviat_top.Name = "txt_taghviat_top"
        Me.txt_taghviat_top.Size = New System.Drawing.Size(31, 21)
        Me.txt_taghviat_top.TabIndex = 48
        Me.txt_taghviat_top.Text = "16"
        '
        'ButtonX5
        '
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.ButtonX5.Location = New System.Drawing.Point(407, 71)
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Size = New System.Drawing.Size(361, 25)
        Me.ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX5.TabIndex = 47
        Me.ButtonX5.Text = "تعریف مقادیر آرماتور های تقویتی در بازه های مختلف"
        '
        'rb_taghviat_user
        '
        Me.rb_taghviat_user.AutoSize = True
        Me.rb_taghviat_user.BackColor = System.Drawing.Color.Transparent
        Me.rb_taghviat_user.Location = New System.Drawing.Point(10, 75)
        Me.rb_taghviat_user.Name = "rb_taghviat_user"
        Me.rb_taghviat_user.Size = New System.Drawing.Size(180, 17)
        Me.rb_taghviat_user.TabIndex = 46
        Me.rb_taghviat_user.Text = "درج مقادیر تعریف شده توسط کاربر"
        Me.rb_taghviat_user.UseVisualStyleBackColor = False
        '
        'rb_taghviat_n
        '
        Me.rb_taghviat_n.AutoSize = True
        Me.rb_taghviat_n.BackColor = System.Drawing.Color.Transparent
        Me.rb_taghviat_n.Checked = True
        Me.rb_taghviat_n.Location = New System.Drawing.Point(10, 17)
        Me.rb_taghviat_n.Name = "rb_taghviat_n"
        Me.rb_taghviat_n.Size = New System.Drawing.Size(210, 17)
        Me.rb_taghviat_n.TabIndex = 44
        Me.rb_taghviat_n.TabStop = True
        Me.rb_taghviat_n.Text = "محاسبه خودکار تعداد آرماتور های تقویتی"
        Me.rb_taghviat_n.UseVisualStyleBackColor = False
        '
        'rb_taghviat_area
        '
        Me.rb_taghviat_area.AutoSize = True
        Me.rb_taghviat_area.BackColor = System.Drawing.Color.Transparent
        Me.rb_taghviat_area.Location = New System.Drawing.Point(10, 46)
        Me.rb_taghviat_area.Name = "rb_taghviat_area"
        Me.rb_taghviat_area.Size = New System.Drawing.Size(172, 17)
        Me.rb_taghviat_area.TabIndex = 45
        Me.rb_taghviat_area.Text = "درج مساحت آرماتور های تقویتی"
        Me.rb_taghviat_area.UseVisualStyleBackColor = False
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.ButtonX4.Image = My.Resources.Resources.default32
        Me.ButtonX4.Location = New System.Drawing.Point(30, 501)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(32, 32)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX4.TabIndex = 49
        Me.ButtonX4.Tooltip = "Default"
        '
        'ButtonX6
        '
        Me.ButtonX6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX6.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.ButtonX6.Image = My.Resources.Resources.save
        Me.ButtonX6.Location = New System.Drawing.Point(73, 501)
        Me.ButtonX6.Name = "ButtonX6"
        Me.ButtonX6.Size = New System.Drawing.Size(32, 32)
        Me.ButtonX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX6.TabIndex = 48
        Me.ButtonX6.Tooltip = "Save"
        '
        'safe_frmsafe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(875, 562)
        Me.Controls.Add(Me.ButtonX4)
        Me.Controls.Add(Me.ButtonX6)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.ButtonX2)
        Me.Controls.Add(Me.ButtonX1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "safe_frmsafe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ECD-Safe"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtw As System.Windows.Forms.TextBox
    Friend WithEvents combokind As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtcover As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txthmegr As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txth As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtnbarbot As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtnbartop As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtdkh As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtdiskh As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtdbarbot As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtdbartop As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtkadrw As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtkadrh As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txt_taghviat_Bot As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txt_taghviat_top As System.Windows.Forms.TextBox
    Friend WithEvents rb_taghviat_user As System.Windows.Forms.RadioButton
    Friend WithEvents rb_taghviat_n As System.Windows.Forms.RadioButton
    Friend WithEvents rb_taghviat_area As System.Windows.Forms.RadioButton
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents radio_safe14 As System.Windows.Forms.RadioButton
    Friend WithEvents radio_safe8 As System.Windows.Forms.RadioButton
    Friend WithEvents combokadrcol As System.Windows.Forms.ComboBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txt_faselekadr As System.Windows.Forms.TextBox
    Private WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Private WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Private WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Private WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX
    Private WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Private WithEvents ButtonX6 As DevComponents.DotNetBar.ButtonX
    Private WithEvents ButtonX7 As DevComponents.DotNetBar.ButtonX
End Class
