Partial Class ColOption
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ColOption))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chk_col_in_box = New System.Windows.Forms.CheckBox()
        Me.chk_col_malay = New System.Windows.Forms.CheckBox()
        Me.chk_list_bars = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Chk_type_col = New System.Windows.Forms.CheckBox()
        Me.lblsp = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblsf = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblvf = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblhf = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtsf = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtvf = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txthf = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtsc = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.combokadrcol = New System.Windows.Forms.ComboBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX()
        Me.txtkadrdist = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.txtcoldist = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtkadrn = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.chkuserkadr = New System.Windows.Forms.CheckBox()
        Me.txtkadrw = New System.Windows.Forms.TextBox()
        Me.txtkadrh = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.co_shearbar_sign = New System.Windows.Forms.ComboBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.co_mainbar_sign = New System.Windows.Forms.ComboBox()
        Me.Comlisto = New ImageComboBox.ImageComboBox()
        Me.Comlisto8 = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txt_fontsize = New System.Windows.Forms.TextBox()
        Me.combardt = New ImageComboBox.ImageComboBox()
        Me.combarlt = New ImageComboBox.ImageComboBox()
        Me.comcolt = New ImageComboBox.ImageComboBox()
        Me.comfc = New ImageComboBox.ImageComboBox()
        Me.comdimc = New ImageComboBox.ImageComboBox()
        Me.combardc = New ImageComboBox.ImageComboBox()
        Me.combarlc = New ImageComboBox.ImageComboBox()
        Me.comcolc = New ImageComboBox.ImageComboBox()
        Me.comffont = New System.Windows.Forms.ComboBox()
        Me.comfc8 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.comdimc8 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.combardt88 = New System.Windows.Forms.ComboBox()
        Me.combardc8 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.combarlt88 = New System.Windows.Forms.ComboBox()
        Me.combarlc8 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.comcolt88 = New System.Windows.Forms.ComboBox()
        Me.comcolc8 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox_font = New System.Windows.Forms.PictureBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chk_no_overlap_1 = New System.Windows.Forms.CheckBox()
        Me.chk_no_overlap_all = New System.Windows.Forms.CheckBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txt_overlap1 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txt_overlap3 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txt_overlap2 = New System.Windows.Forms.TextBox()
        Me.R_lap3 = New System.Windows.Forms.RadioButton()
        Me.R_lap2 = New System.Windows.Forms.RadioButton()
        Me.R_lap1 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txttp = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txt_2_db135 = New System.Windows.Forms.TextBox()
        Me.txt_1_db135 = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txt_4_db90 = New System.Windows.Forms.TextBox()
        Me.txt_3_db90 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txt_db90_m = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txt_2_db90 = New System.Windows.Forms.TextBox()
        Me.txt_1_db90 = New System.Windows.Forms.TextBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txt_khl_round = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt_kh_round = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txt_o_round = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt_c_round = New System.Windows.Forms.TextBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Rb_cover2 = New System.Windows.Forms.RadioButton()
        Me.Rb_cover1 = New System.Windows.Forms.RadioButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chk_kh_lozi = New System.Windows.Forms.CheckBox()
        Me.txt_zavabet = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Radio_ver = New System.Windows.Forms.RadioButton()
        Me.Radio_hor = New System.Windows.Forms.RadioButton()
        Me.Cfk_nkh = New System.Windows.Forms.CheckBox()
        Me.txtphikh = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.RB_karbar = New System.Windows.Forms.RadioButton()
        Me.RB_motevaset = New System.Windows.Forms.RadioButton()
        Me.RB_zyad = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.CHK_kh_pa1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Rb_dkh_d_1 = New System.Windows.Forms.RadioButton()
        Me.Rb_dkh_m_1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Rb_d1 = New System.Windows.Forms.RadioButton()
        Me.RB_ertefa = New System.Windows.Forms.RadioButton()
        Me.RB_mostaghim = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtlh3 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtkh3 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Rb_dkh_d_v = New System.Windows.Forms.RadioButton()
        Me.Rb_dkh_m_v = New System.Windows.Forms.RadioButton()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtlh2 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Rb_dkh_d_2 = New System.Windows.Forms.RadioButton()
        Me.Rb_dkh_m_2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Rb_d2 = New System.Windows.Forms.RadioButton()
        Me.RB_ertefa2 = New System.Windows.Forms.RadioButton()
        Me.RB_mostaghim2 = New System.Windows.Forms.RadioButton()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtlh1 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtkh1 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.chk_khamut_dasti = New System.Windows.Forms.CheckBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.DG_story = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageListfont = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox_font, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.DG_story, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(13, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(549, 286)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.chk_col_in_box)
        Me.TabPage1.Controls.Add(Me.chk_col_malay)
        Me.TabPage1.Controls.Add(Me.chk_list_bars)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Chk_type_col)
        Me.TabPage1.Controls.Add(Me.lblsp)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.lblsf)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.lblvf)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.lblhf)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtsf)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtvf)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txthf)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtsc)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage1.Size = New System.Drawing.Size(541, 260)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "مقیاس"
        '
        'chk_col_in_box
        '
        Me.chk_col_in_box.AutoSize = True
        Me.chk_col_in_box.BackColor = System.Drawing.Color.Transparent
        Me.chk_col_in_box.Location = New System.Drawing.Point(10, 208)
        Me.chk_col_in_box.Name = "chk_col_in_box"
        Me.chk_col_in_box.Size = New System.Drawing.Size(162, 17)
        Me.chk_col_in_box.TabIndex = 45
        Me.chk_col_in_box.Text = "ترسیم مقطع ستون ها در کادر"
        Me.chk_col_in_box.UseVisualStyleBackColor = False
        '
        'chk_col_malay
        '
        Me.chk_col_malay.AutoSize = True
        Me.chk_col_malay.BackColor = System.Drawing.Color.Transparent
        Me.chk_col_malay.Location = New System.Drawing.Point(10, 187)
        Me.chk_col_malay.Name = "chk_col_malay"
        Me.chk_col_malay.Size = New System.Drawing.Size(139, 17)
        Me.chk_col_malay.TabIndex = 44
        Me.chk_col_malay.Text = "ترسیم جدول بندی شده "
        Me.chk_col_malay.UseVisualStyleBackColor = False
        '
        'chk_list_bars
        '
        Me.chk_list_bars.AutoSize = True
        Me.chk_list_bars.BackColor = System.Drawing.Color.Transparent
        Me.chk_list_bars.Checked = True
        Me.chk_list_bars.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_list_bars.Location = New System.Drawing.Point(10, 165)
        Me.chk_list_bars.Name = "chk_list_bars"
        Me.chk_list_bars.Size = New System.Drawing.Size(136, 17)
        Me.chk_list_bars.TabIndex = 43
        Me.chk_list_bars.Text = "ترسیم لیست میلگرد ها"
        Me.chk_list_bars.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Gray
        Me.Label22.Location = New System.Drawing.Point(18, 122)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(427, 13)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "______________________________________________________________________"
        '
        'Chk_type_col
        '
        Me.Chk_type_col.AutoSize = True
        Me.Chk_type_col.BackColor = System.Drawing.Color.Transparent
        Me.Chk_type_col.Checked = True
        Me.Chk_type_col.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_type_col.Location = New System.Drawing.Point(10, 143)
        Me.Chk_type_col.Name = "Chk_type_col"
        Me.Chk_type_col.Size = New System.Drawing.Size(145, 17)
        Me.Chk_type_col.TabIndex = 18
        Me.Chk_type_col.Text = "تیپ بندی خودکار ستون ها"
        Me.Chk_type_col.UseVisualStyleBackColor = False
        '
        'lblsp
        '
        Me.lblsp.AutoSize = True
        Me.lblsp.BackColor = System.Drawing.Color.Transparent
        Me.lblsp.Location = New System.Drawing.Point(262, 18)
        Me.lblsp.Name = "lblsp"
        Me.lblsp.Size = New System.Drawing.Size(76, 13)
        Me.lblsp.TabIndex = 17
        Me.lblsp.Text = "1:(100/factor)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(214, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "مقیاس"
        '
        'lblsf
        '
        Me.lblsf.AutoSize = True
        Me.lblsf.BackColor = System.Drawing.Color.Transparent
        Me.lblsf.Location = New System.Drawing.Point(262, 99)
        Me.lblsf.Name = "lblsf"
        Me.lblsf.Size = New System.Drawing.Size(23, 13)
        Me.lblsf.TabIndex = 15
        Me.lblsf.Text = "1:0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(214, 99)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "مقیاس"
        '
        'lblvf
        '
        Me.lblvf.AutoSize = True
        Me.lblvf.BackColor = System.Drawing.Color.Transparent
        Me.lblvf.Location = New System.Drawing.Point(262, 72)
        Me.lblvf.Name = "lblvf"
        Me.lblvf.Size = New System.Drawing.Size(23, 13)
        Me.lblvf.TabIndex = 13
        Me.lblvf.Text = "1:0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(214, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "مقیاس"
        '
        'lblhf
        '
        Me.lblhf.AutoSize = True
        Me.lblhf.BackColor = System.Drawing.Color.Transparent
        Me.lblhf.Location = New System.Drawing.Point(262, 52)
        Me.lblhf.Name = "lblhf"
        Me.lblhf.Size = New System.Drawing.Size(76, 13)
        Me.lblhf.TabIndex = 11
        Me.lblhf.Text = "1:(100/factor)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(214, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "مقیاس"
        '
        'txtsf
        '
        Me.txtsf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsf.Location = New System.Drawing.Point(154, 99)
        Me.txtsf.Name = "txtsf"
        Me.txtsf.Size = New System.Drawing.Size(44, 21)
        Me.txtsf.TabIndex = 9
        Me.txtsf.Text = "4"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(6, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "ضریب ترسیم  مقاطع"
        '
        'txtvf
        '
        Me.txtvf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtvf.Location = New System.Drawing.Point(154, 72)
        Me.txtvf.Name = "txtvf"
        Me.txtvf.Size = New System.Drawing.Size(44, 21)
        Me.txtvf.TabIndex = 7
        Me.txtvf.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(6, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "ضریب فاصله عمودی"
        '
        'txthf
        '
        Me.txthf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txthf.Location = New System.Drawing.Point(154, 49)
        Me.txthf.Name = "txthf"
        Me.txthf.Size = New System.Drawing.Size(44, 21)
        Me.txthf.TabIndex = 5
        Me.txthf.Text = "2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(6, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "ضریب فاصله افقی"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(130, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "1:"
        '
        'txtsc
        '
        Me.txtsc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsc.Location = New System.Drawing.Point(154, 16)
        Me.txtsc.Name = "txtsc"
        Me.txtsc.Size = New System.Drawing.Size(44, 21)
        Me.txtsc.TabIndex = 2
        Me.txtsc.Text = "100"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "مقیاس پرینت"
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage11.Controls.Add(Me.GroupBox14)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage11.Size = New System.Drawing.Size(541, 260)
        Me.TabPage11.TabIndex = 7
        Me.TabPage11.Text = "کادر بندی"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.combokadrcol)
        Me.GroupBox14.Controls.Add(Me.Label80)
        Me.GroupBox14.Controls.Add(Me.ButtonX5)
        Me.GroupBox14.Controls.Add(Me.txtkadrdist)
        Me.GroupBox14.Controls.Add(Me.Label79)
        Me.GroupBox14.Controls.Add(Me.txtcoldist)
        Me.GroupBox14.Controls.Add(Me.Label78)
        Me.GroupBox14.Controls.Add(Me.txtkadrn)
        Me.GroupBox14.Controls.Add(Me.Label77)
        Me.GroupBox14.Controls.Add(Me.Label76)
        Me.GroupBox14.Controls.Add(Me.chkuserkadr)
        Me.GroupBox14.Controls.Add(Me.txtkadrw)
        Me.GroupBox14.Controls.Add(Me.txtkadrh)
        Me.GroupBox14.Controls.Add(Me.Label75)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(526, 250)
        Me.GroupBox14.TabIndex = 45
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "کادر"
        '
        'combokadrcol
        '
        Me.combokadrcol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combokadrcol.FormattingEnabled = True
        Me.combokadrcol.Items.AddRange(New Object() {"arial.vcf", "complex.vcf", "courier.vcf", "gothice.vcf", "gothicg.vcf", "isocp.vcf", "italic.vcf", "italicc.vcf", "italict.vcf", "monotxt.vcf", "parsek1.vcf", "romanc.vcf", "romand.vcf", "romans.vcf", "romant.vcf", "scriptc.vcf", "scripts.vcf", "simplex.vcf", "times.vcf", "txt.vcf", "Xpressive.vcf"})
        Me.combokadrcol.Location = New System.Drawing.Point(107, 47)
        Me.combokadrcol.Name = "combokadrcol"
        Me.combokadrcol.Size = New System.Drawing.Size(185, 21)
        Me.combokadrcol.TabIndex = 65
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Location = New System.Drawing.Point(14, 50)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(56, 13)
        Me.Label80.TabIndex = 64
        Me.Label80.Text = "انتخاب کادر"
        '
        'ButtonX5
        '
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX5.Location = New System.Drawing.Point(307, 49)
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Size = New System.Drawing.Size(117, 22)
        Me.ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX5.TabIndex = 62
        Me.ButtonX5.Text = "پوشه کادرها"
        '
        'txtkadrdist
        '
        Me.txtkadrdist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkadrdist.Location = New System.Drawing.Point(250, 186)
        Me.txtkadrdist.Name = "txtkadrdist"
        Me.txtkadrdist.Size = New System.Drawing.Size(44, 21)
        Me.txtkadrdist.TabIndex = 61
        Me.txtkadrdist.Text = "5"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Location = New System.Drawing.Point(11, 188)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(68, 13)
        Me.Label79.TabIndex = 60
        Me.Label79.Text = "فاصله کادر ها"
        '
        'txtcoldist
        '
        Me.txtcoldist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcoldist.Location = New System.Drawing.Point(250, 159)
        Me.txtcoldist.Name = "txtcoldist"
        Me.txtcoldist.Size = New System.Drawing.Size(44, 21)
        Me.txtcoldist.TabIndex = 59
        Me.txtcoldist.Text = "8"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Location = New System.Drawing.Point(11, 161)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(78, 13)
        Me.Label78.TabIndex = 58
        Me.Label78.Text = "فاصله ستون ها"
        '
        'txtkadrn
        '
        Me.txtkadrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkadrn.Location = New System.Drawing.Point(250, 131)
        Me.txtkadrn.Name = "txtkadrn"
        Me.txtkadrn.Size = New System.Drawing.Size(44, 21)
        Me.txtkadrn.TabIndex = 57
        Me.txtkadrn.Text = "2"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Location = New System.Drawing.Point(11, 132)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(133, 13)
        Me.Label77.TabIndex = 56
        Me.Label77.Text = "تعداد ستون ها در هر صفحه"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Location = New System.Drawing.Point(11, 104)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(52, 13)
        Me.Label76.TabIndex = 55
        Me.Label76.Text = "عرض کادر"
        '
        'chkuserkadr
        '
        Me.chkuserkadr.AutoSize = True
        Me.chkuserkadr.BackColor = System.Drawing.Color.Transparent
        Me.chkuserkadr.Checked = True
        Me.chkuserkadr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkuserkadr.Location = New System.Drawing.Point(14, 25)
        Me.chkuserkadr.Name = "chkuserkadr"
        Me.chkuserkadr.Size = New System.Drawing.Size(111, 17)
        Me.chkuserkadr.TabIndex = 54
        Me.chkuserkadr.Text = "کادر بندی پیشرفته"
        Me.chkuserkadr.UseVisualStyleBackColor = False
        '
        'txtkadrw
        '
        Me.txtkadrw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkadrw.Location = New System.Drawing.Point(250, 102)
        Me.txtkadrw.Name = "txtkadrw"
        Me.txtkadrw.Size = New System.Drawing.Size(44, 21)
        Me.txtkadrw.TabIndex = 53
        Me.txtkadrw.Text = "21"
        '
        'txtkadrh
        '
        Me.txtkadrh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkadrh.Location = New System.Drawing.Point(250, 75)
        Me.txtkadrh.Name = "txtkadrh"
        Me.txtkadrh.Size = New System.Drawing.Size(44, 21)
        Me.txtkadrh.TabIndex = 52
        Me.txtkadrh.Text = "29.7"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Location = New System.Drawing.Point(11, 78)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(53, 13)
        Me.Label75.TabIndex = 51
        Me.Label75.Text = "ارتفاع کادر"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Label84)
        Me.TabPage2.Controls.Add(Me.co_shearbar_sign)
        Me.TabPage2.Controls.Add(Me.Label83)
        Me.TabPage2.Controls.Add(Me.co_mainbar_sign)
        Me.TabPage2.Controls.Add(Me.Comlisto)
        Me.TabPage2.Controls.Add(Me.Comlisto8)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.txt_fontsize)
        Me.TabPage2.Controls.Add(Me.combardt)
        Me.TabPage2.Controls.Add(Me.combarlt)
        Me.TabPage2.Controls.Add(Me.comcolt)
        Me.TabPage2.Controls.Add(Me.comfc)
        Me.TabPage2.Controls.Add(Me.comdimc)
        Me.TabPage2.Controls.Add(Me.combardc)
        Me.TabPage2.Controls.Add(Me.combarlc)
        Me.TabPage2.Controls.Add(Me.comcolc)
        Me.TabPage2.Controls.Add(Me.comffont)
        Me.TabPage2.Controls.Add(Me.comfc8)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.comdimc8)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.combardt88)
        Me.TabPage2.Controls.Add(Me.combardc8)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.combarlt88)
        Me.TabPage2.Controls.Add(Me.combarlc8)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.comcolt88)
        Me.TabPage2.Controls.Add(Me.comcolc8)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.PictureBox_font)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage2.Size = New System.Drawing.Size(541, 260)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "رنگ ها"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Location = New System.Drawing.Point(8, 195)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(68, 13)
        Me.Label84.TabIndex = 52
        Me.Label84.Text = "آرماتور برشی"
        '
        'co_shearbar_sign
        '
        Me.co_shearbar_sign.FormattingEnabled = True
        Me.co_shearbar_sign.Items.AddRange(New Object() {"%%C", "R", "~"})
        Me.co_shearbar_sign.Location = New System.Drawing.Point(90, 193)
        Me.co_shearbar_sign.Name = "co_shearbar_sign"
        Me.co_shearbar_sign.Size = New System.Drawing.Size(111, 21)
        Me.co_shearbar_sign.TabIndex = 51
        Me.co_shearbar_sign.Text = "%%C"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Location = New System.Drawing.Point(8, 170)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(65, 13)
        Me.Label83.TabIndex = 50
        Me.Label83.Text = "آرماتور اصلی"
        '
        'co_mainbar_sign
        '
        Me.co_mainbar_sign.FormattingEnabled = True
        Me.co_mainbar_sign.Items.AddRange(New Object() {"%%C", "T", "~"})
        Me.co_mainbar_sign.Location = New System.Drawing.Point(90, 168)
        Me.co_mainbar_sign.Name = "co_mainbar_sign"
        Me.co_mainbar_sign.Size = New System.Drawing.Size(111, 21)
        Me.co_mainbar_sign.TabIndex = 49
        Me.co_mainbar_sign.Text = "%%C"
        '
        'Comlisto
        '
        Me.Comlisto.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Comlisto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comlisto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Comlisto.ImageList = Nothing
        Me.Comlisto.Indent = 0
        Me.Comlisto.ItemHeight = 15
        Me.Comlisto.Location = New System.Drawing.Point(90, 121)
        Me.Comlisto.MaxDropDownItems = 10
        Me.Comlisto.Name = "Comlisto"
        Me.Comlisto.Size = New System.Drawing.Size(111, 21)
        Me.Comlisto.TabIndex = 41
        '
        'Comlisto8
        '
        Me.Comlisto8.FormattingEnabled = True
        Me.Comlisto8.Location = New System.Drawing.Point(90, 121)
        Me.Comlisto8.Name = "Comlisto8"
        Me.Comlisto8.Size = New System.Drawing.Size(17, 21)
        Me.Comlisto8.TabIndex = 40
        Me.Comlisto8.Text = "40"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(6, 125)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(45, 13)
        Me.Label48.TabIndex = 39
        Me.Label48.Text = "لیستوفر"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(206, 152)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(45, 13)
        Me.Label50.TabIndex = 38
        Me.Label50.Text = "Sample:"
        Me.Label50.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(389, 116)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 13)
        Me.Label31.TabIndex = 34
        Me.Label31.Text = "اندازه"
        '
        'txt_fontsize
        '
        Me.txt_fontsize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_fontsize.Location = New System.Drawing.Point(430, 112)
        Me.txt_fontsize.Name = "txt_fontsize"
        Me.txt_fontsize.Size = New System.Drawing.Size(31, 21)
        Me.txt_fontsize.TabIndex = 33
        Me.txt_fontsize.Text = "1.1"
        Me.ToolTip1.SetToolTip(Me.txt_fontsize, "ضریب اندازه پیش فرض فونت ها")
        '
        'combardt
        '
        Me.combardt.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combardt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combardt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.combardt.ImageList = Nothing
        Me.combardt.Indent = 0
        Me.combardt.ItemHeight = 15
        Me.combardt.Location = New System.Drawing.Point(235, 74)
        Me.combardt.MaxDropDownItems = 5
        Me.combardt.Name = "combardt"
        Me.combardt.Size = New System.Drawing.Size(111, 21)
        Me.combardt.TabIndex = 32
        '
        'combarlt
        '
        Me.combarlt.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combarlt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combarlt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.combarlt.ImageList = Nothing
        Me.combarlt.Indent = 0
        Me.combarlt.ItemHeight = 15
        Me.combarlt.Location = New System.Drawing.Point(235, 50)
        Me.combarlt.MaxDropDownItems = 5
        Me.combarlt.Name = "combarlt"
        Me.combarlt.Size = New System.Drawing.Size(111, 21)
        Me.combarlt.TabIndex = 31
        '
        'comcolt
        '
        Me.comcolt.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comcolt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comcolt.Enabled = False
        Me.comcolt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.comcolt.ImageList = Nothing
        Me.comcolt.Indent = 0
        Me.comcolt.ItemHeight = 15
        Me.comcolt.Location = New System.Drawing.Point(235, 25)
        Me.comcolt.MaxDropDownItems = 5
        Me.comcolt.Name = "comcolt"
        Me.comcolt.Size = New System.Drawing.Size(111, 21)
        Me.comcolt.TabIndex = 30
        '
        'comfc
        '
        Me.comfc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comfc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comfc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.comfc.ImageList = Nothing
        Me.comfc.Indent = 0
        Me.comfc.ItemHeight = 15
        Me.comfc.Location = New System.Drawing.Point(90, 145)
        Me.comfc.MaxDropDownItems = 10
        Me.comfc.Name = "comfc"
        Me.comfc.Size = New System.Drawing.Size(111, 21)
        Me.comfc.TabIndex = 29
        '
        'comdimc
        '
        Me.comdimc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comdimc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comdimc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.comdimc.ImageList = Nothing
        Me.comdimc.Indent = 0
        Me.comdimc.ItemHeight = 15
        Me.comdimc.Location = New System.Drawing.Point(90, 98)
        Me.comdimc.MaxDropDownItems = 10
        Me.comdimc.Name = "comdimc"
        Me.comdimc.Size = New System.Drawing.Size(111, 21)
        Me.comdimc.TabIndex = 28
        '
        'combardc
        '
        Me.combardc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combardc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combardc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.combardc.ImageList = Nothing
        Me.combardc.Indent = 0
        Me.combardc.ItemHeight = 15
        Me.combardc.Location = New System.Drawing.Point(90, 74)
        Me.combardc.MaxDropDownItems = 10
        Me.combardc.Name = "combardc"
        Me.combardc.Size = New System.Drawing.Size(111, 21)
        Me.combardc.TabIndex = 27
        '
        'combarlc
        '
        Me.combarlc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combarlc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combarlc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.combarlc.ImageList = Nothing
        Me.combarlc.Indent = 0
        Me.combarlc.ItemHeight = 15
        Me.combarlc.Location = New System.Drawing.Point(90, 50)
        Me.combarlc.MaxDropDownItems = 10
        Me.combarlc.Name = "combarlc"
        Me.combarlc.Size = New System.Drawing.Size(111, 21)
        Me.combarlc.TabIndex = 26
        '
        'comcolc
        '
        Me.comcolc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comcolc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comcolc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.comcolc.ImageList = Nothing
        Me.comcolc.Indent = 0
        Me.comcolc.ItemHeight = 15
        Me.comcolc.Location = New System.Drawing.Point(90, 25)
        Me.comcolc.MaxDropDownItems = 10
        Me.comcolc.Name = "comcolc"
        Me.comcolc.Size = New System.Drawing.Size(111, 21)
        Me.comcolc.TabIndex = 25
        '
        'comffont
        '
        Me.comffont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comffont.FormattingEnabled = True
        Me.comffont.Items.AddRange(New Object() {"arial.vcf", "complex.vcf", "courier.vcf", "gothice.vcf", "gothicg.vcf", "isocp.vcf", "italic.vcf", "italicc.vcf", "italict.vcf", "monotxt.vcf", "parsek1.vcf", "romanc.vcf", "romand.vcf", "romans.vcf", "romant.vcf", "scriptc.vcf", "scripts.vcf", "simplex.vcf", "times.vcf", "txt.vcf", "Xpressive.vcf"})
        Me.comffont.Location = New System.Drawing.Point(256, 112)
        Me.comffont.Name = "comffont"
        Me.comffont.Size = New System.Drawing.Size(111, 21)
        Me.comffont.TabIndex = 16
        '
        'comfc8
        '
        Me.comfc8.FormattingEnabled = True
        Me.comfc8.Location = New System.Drawing.Point(90, 145)
        Me.comfc8.Name = "comfc8"
        Me.comfc8.Size = New System.Drawing.Size(17, 21)
        Me.comfc8.TabIndex = 15
        Me.comfc8.Text = "7"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(6, 148)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "فونت"
        '
        'comdimc8
        '
        Me.comdimc8.FormattingEnabled = True
        Me.comdimc8.Location = New System.Drawing.Point(90, 98)
        Me.comdimc8.Name = "comdimc8"
        Me.comdimc8.Size = New System.Drawing.Size(17, 21)
        Me.comdimc8.TabIndex = 12
        Me.comdimc8.Text = "3"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(6, 102)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "خطوط اندازه"
        '
        'combardt88
        '
        Me.combardt88.FormattingEnabled = True
        Me.combardt88.Location = New System.Drawing.Point(237, 74)
        Me.combardt88.Name = "combardt88"
        Me.combardt88.Size = New System.Drawing.Size(18, 21)
        Me.combardt88.TabIndex = 10
        Me.combardt88.Text = "20"
        '
        'combardc8
        '
        Me.combardc8.FormattingEnabled = True
        Me.combardc8.Location = New System.Drawing.Point(90, 74)
        Me.combardc8.Name = "combardc8"
        Me.combardc8.Size = New System.Drawing.Size(17, 21)
        Me.combardc8.TabIndex = 9
        Me.combardc8.Text = "21"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(6, 78)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "خاموت"
        '
        'combarlt88
        '
        Me.combarlt88.FormattingEnabled = True
        Me.combarlt88.Location = New System.Drawing.Point(235, 50)
        Me.combarlt88.Name = "combarlt88"
        Me.combarlt88.Size = New System.Drawing.Size(20, 21)
        Me.combarlt88.TabIndex = 7
        Me.combarlt88.Text = "30"
        '
        'combarlc8
        '
        Me.combarlc8.FormattingEnabled = True
        Me.combarlc8.Location = New System.Drawing.Point(90, 50)
        Me.combarlc8.Name = "combarlc8"
        Me.combarlc8.Size = New System.Drawing.Size(17, 21)
        Me.combarlc8.TabIndex = 6
        Me.combarlc8.Text = "31"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(6, 54)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "آرماتور طولی"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(246, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "ضخامت خطوط"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(126, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = " رنگ "
        '
        'comcolt88
        '
        Me.comcolt88.Enabled = False
        Me.comcolt88.FormattingEnabled = True
        Me.comcolt88.Location = New System.Drawing.Point(237, 25)
        Me.comcolt88.Name = "comcolt88"
        Me.comcolt88.Size = New System.Drawing.Size(18, 21)
        Me.comcolt88.TabIndex = 2
        Me.comcolt88.Text = "10"
        '
        'comcolc8
        '
        Me.comcolc8.FormattingEnabled = True
        Me.comcolc8.Location = New System.Drawing.Point(90, 25)
        Me.comcolc8.Name = "comcolc8"
        Me.comcolc8.Size = New System.Drawing.Size(38, 21)
        Me.comcolc8.TabIndex = 1
        Me.comcolc8.Text = "8"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(6, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "ستون"
        '
        'PictureBox_font
        '
        Me.PictureBox_font.Location = New System.Drawing.Point(256, 139)
        Me.PictureBox_font.Name = "PictureBox_font"
        Me.PictureBox_font.Size = New System.Drawing.Size(200, 37)
        Me.PictureBox_font.TabIndex = 35
        Me.PictureBox_font.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.txttp)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage3.Size = New System.Drawing.Size(541, 260)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "طول ها "
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.chk_no_overlap_1)
        Me.GroupBox6.Controls.Add(Me.chk_no_overlap_all)
        Me.GroupBox6.Controls.Add(Me.Label81)
        Me.GroupBox6.Controls.Add(Me.Label43)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Controls.Add(Me.txt_overlap1)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.Label39)
        Me.GroupBox6.Controls.Add(Me.txt_overlap3)
        Me.GroupBox6.Controls.Add(Me.Label37)
        Me.GroupBox6.Controls.Add(Me.Label36)
        Me.GroupBox6.Controls.Add(Me.txt_overlap2)
        Me.GroupBox6.Controls.Add(Me.R_lap3)
        Me.GroupBox6.Controls.Add(Me.R_lap2)
        Me.GroupBox6.Controls.Add(Me.R_lap1)
        Me.GroupBox6.Location = New System.Drawing.Point(21, 58)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(499, 198)
        Me.GroupBox6.TabIndex = 54
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Overlap"
        '
        'chk_no_overlap_1
        '
        Me.chk_no_overlap_1.AutoSize = True
        Me.chk_no_overlap_1.Location = New System.Drawing.Point(14, 156)
        Me.chk_no_overlap_1.Name = "chk_no_overlap_1"
        Me.chk_no_overlap_1.Size = New System.Drawing.Size(146, 17)
        Me.chk_no_overlap_1.TabIndex = 55
        Me.chk_no_overlap_1.Text = "میلگرد یکسره در طبقه اول"
        Me.chk_no_overlap_1.UseVisualStyleBackColor = True
        '
        'chk_no_overlap_all
        '
        Me.chk_no_overlap_all.AutoSize = True
        Me.chk_no_overlap_all.Location = New System.Drawing.Point(229, 156)
        Me.chk_no_overlap_all.Name = "chk_no_overlap_all"
        Me.chk_no_overlap_all.Size = New System.Drawing.Size(157, 17)
        Me.chk_no_overlap_all.TabIndex = 56
        Me.chk_no_overlap_all.Text = "میلگرد یکسره در تمام طبقات"
        Me.chk_no_overlap_all.UseVisualStyleBackColor = True
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label81.Location = New System.Drawing.Point(6, 124)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(403, 13)
        Me.Label81.TabIndex = 20
        Me.Label81.Text = "__________________________________________________________________"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.ForeColor = System.Drawing.Color.Red
        Me.Label43.Location = New System.Drawing.Point(155, 59)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(42, 13)
        Me.Label43.TabIndex = 19
        Me.Label43.Text = "     ?     "
        Me.ToolTip1.SetToolTip(Me.Label43, " می باشند fy=4000 kg/cm^2 , f'c=210 kg/cm^2  اعداد پیش فرض برای ")
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label42.Location = New System.Drawing.Point(6, 40)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(403, 13)
        Me.Label42.TabIndex = 18
        Me.Label42.Text = "__________________________________________________________________"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(178, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(23, 13)
        Me.Label40.TabIndex = 17
        Me.Label40.Text = " cm"
        '
        'txt_overlap1
        '
        Me.txt_overlap1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_overlap1.Location = New System.Drawing.Point(126, 17)
        Me.txt_overlap1.Name = "txt_overlap1"
        Me.txt_overlap1.Size = New System.Drawing.Size(44, 21)
        Me.txt_overlap1.TabIndex = 16
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(69, 107)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(67, 13)
        Me.Label38.TabIndex = 15
        Me.Label38.Text = "Ø > 20 mm :"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(195, 107)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(28, 13)
        Me.Label39.TabIndex = 14
        Me.Label39.Text = "* db"
        '
        'txt_overlap3
        '
        Me.txt_overlap3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_overlap3.Location = New System.Drawing.Point(146, 104)
        Me.txt_overlap3.Name = "txt_overlap3"
        Me.txt_overlap3.Size = New System.Drawing.Size(44, 21)
        Me.txt_overlap3.TabIndex = 13
        Me.txt_overlap3.Text = "65"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(69, 84)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(67, 13)
        Me.Label37.TabIndex = 12
        Me.Label37.Text = "Ø ≤ 20 mm :"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(195, 84)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(28, 13)
        Me.Label36.TabIndex = 11
        Me.Label36.Text = "* db"
        '
        'txt_overlap2
        '
        Me.txt_overlap2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_overlap2.Location = New System.Drawing.Point(146, 81)
        Me.txt_overlap2.Name = "txt_overlap2"
        Me.txt_overlap2.Size = New System.Drawing.Size(44, 21)
        Me.txt_overlap2.TabIndex = 10
        Me.txt_overlap2.Text = "52"
        '
        'R_lap3
        '
        Me.R_lap3.AutoSize = True
        Me.R_lap3.BackColor = System.Drawing.Color.Transparent
        Me.R_lap3.Checked = True
        Me.R_lap3.Location = New System.Drawing.Point(6, 59)
        Me.R_lap3.Name = "R_lap3"
        Me.R_lap3.Size = New System.Drawing.Size(134, 17)
        Me.R_lap3.TabIndex = 3
        Me.R_lap3.TabStop = True
        Me.R_lap3.Text = "نسبت به قطر میلگرد ها"
        Me.ToolTip1.SetToolTip(Me.R_lap3, " می باشند fy=4000 kg/cm^2 , f'c=210 kg/cm^2  اعداد پیش فرض برای ")
        Me.R_lap3.UseVisualStyleBackColor = False
        '
        'R_lap2
        '
        Me.R_lap2.AutoSize = True
        Me.R_lap2.BackColor = System.Drawing.Color.Transparent
        Me.R_lap2.Location = New System.Drawing.Point(229, 17)
        Me.R_lap2.Name = "R_lap2"
        Me.R_lap2.Size = New System.Drawing.Size(125, 17)
        Me.R_lap2.TabIndex = 2
        Me.R_lap2.Text = "نسبت به ارتفاع ستون"
        Me.R_lap2.UseVisualStyleBackColor = False
        '
        'R_lap1
        '
        Me.R_lap1.AutoSize = True
        Me.R_lap1.BackColor = System.Drawing.Color.Transparent
        Me.R_lap1.Location = New System.Drawing.Point(6, 17)
        Me.R_lap1.Name = "R_lap1"
        Me.R_lap1.Size = New System.Drawing.Size(87, 17)
        Me.R_lap1.TabIndex = 0
        Me.R_lap1.Text = "طول مستقیم"
        Me.R_lap1.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(176, 28)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 13)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = " cm"
        '
        'txttp
        '
        Me.txttp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txttp.Location = New System.Drawing.Point(126, 26)
        Me.txttp.Name = "txttp"
        Me.txttp.Size = New System.Drawing.Size(44, 21)
        Me.txttp.TabIndex = 5
        Me.txttp.Text = "60"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(27, 28)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "ضخامت پی"
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage10.Controls.Add(Me.GroupBox13)
        Me.TabPage10.Controls.Add(Me.GroupBox12)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage10.Size = New System.Drawing.Size(541, 260)
        Me.TabPage10.TabIndex = 6
        Me.TabPage10.Text = "طول خم"
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.Label56)
        Me.GroupBox13.Controls.Add(Me.Label55)
        Me.GroupBox13.Controls.Add(Me.Label54)
        Me.GroupBox13.Controls.Add(Me.Label53)
        Me.GroupBox13.Controls.Add(Me.Label51)
        Me.GroupBox13.Controls.Add(Me.Label49)
        Me.GroupBox13.Controls.Add(Me.txt_2_db135)
        Me.GroupBox13.Controls.Add(Me.txt_1_db135)
        Me.GroupBox13.Location = New System.Drawing.Point(21, 118)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(499, 72)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "خم 135 درجه"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(317, 33)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(11, 13)
        Me.Label56.TabIndex = 7
        Me.Label56.Text = ","
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(418, 33)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(11, 13)
        Me.Label55.TabIndex = 6
        Me.Label55.Text = ")"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(213, 32)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(11, 13)
        Me.Label54.TabIndex = 5
        Me.Label54.Text = "("
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(386, 33)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(23, 13)
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "mm"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(280, 33)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(28, 13)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "* db"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(178, 32)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(27, 13)
        Me.Label49.TabIndex = 2
        Me.Label49.Text = "Max"
        '
        'txt_2_db135
        '
        Me.txt_2_db135.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_2_db135.Location = New System.Drawing.Point(334, 30)
        Me.txt_2_db135.Name = "txt_2_db135"
        Me.txt_2_db135.Size = New System.Drawing.Size(44, 21)
        Me.txt_2_db135.TabIndex = 1
        Me.txt_2_db135.Text = "75"
        '
        'txt_1_db135
        '
        Me.txt_1_db135.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_1_db135.Location = New System.Drawing.Point(235, 30)
        Me.txt_1_db135.Name = "txt_1_db135"
        Me.txt_1_db135.Size = New System.Drawing.Size(44, 21)
        Me.txt_1_db135.TabIndex = 0
        Me.txt_1_db135.Text = "9"
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox12.Controls.Add(Me.Label66)
        Me.GroupBox12.Controls.Add(Me.Label67)
        Me.GroupBox12.Controls.Add(Me.Label68)
        Me.GroupBox12.Controls.Add(Me.TextBox6)
        Me.GroupBox12.Controls.Add(Me.Label69)
        Me.GroupBox12.Controls.Add(Me.Label70)
        Me.GroupBox12.Controls.Add(Me.Label71)
        Me.GroupBox12.Controls.Add(Me.Label72)
        Me.GroupBox12.Controls.Add(Me.Label73)
        Me.GroupBox12.Controls.Add(Me.Label74)
        Me.GroupBox12.Controls.Add(Me.txt_4_db90)
        Me.GroupBox12.Controls.Add(Me.txt_3_db90)
        Me.GroupBox12.Controls.Add(Me.Label65)
        Me.GroupBox12.Controls.Add(Me.Label63)
        Me.GroupBox12.Controls.Add(Me.Label64)
        Me.GroupBox12.Controls.Add(Me.txt_db90_m)
        Me.GroupBox12.Controls.Add(Me.Label57)
        Me.GroupBox12.Controls.Add(Me.Label58)
        Me.GroupBox12.Controls.Add(Me.Label59)
        Me.GroupBox12.Controls.Add(Me.Label60)
        Me.GroupBox12.Controls.Add(Me.Label61)
        Me.GroupBox12.Controls.Add(Me.Label62)
        Me.GroupBox12.Controls.Add(Me.txt_2_db90)
        Me.GroupBox12.Controls.Add(Me.txt_1_db90)
        Me.GroupBox12.Location = New System.Drawing.Point(21, 16)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(499, 97)
        Me.GroupBox12.TabIndex = 0
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "خم 90 درجه"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(146, 59)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(18, 13)
        Me.Label66.TabIndex = 31
        Me.Label66.Text = "→"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(50, 58)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(30, 13)
        Me.Label67.TabIndex = 30
        Me.Label67.Text = "db >"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(22, 58)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(27, 13)
        Me.Label68.TabIndex = 29
        Me.Label68.Text = "For:"
        '
        'TextBox6
        '
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox6.Location = New System.Drawing.Point(96, 55)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(44, 21)
        Me.TextBox6.TabIndex = 28
        Me.TextBox6.Text = "16"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(317, 59)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(11, 13)
        Me.Label69.TabIndex = 27
        Me.Label69.Text = ","
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(418, 59)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(11, 13)
        Me.Label70.TabIndex = 26
        Me.Label70.Text = ")"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(213, 58)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(11, 13)
        Me.Label71.TabIndex = 25
        Me.Label71.Text = "("
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(386, 59)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(23, 13)
        Me.Label72.TabIndex = 24
        Me.Label72.Text = "mm"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(280, 59)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(28, 13)
        Me.Label73.TabIndex = 23
        Me.Label73.Text = "* db"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(178, 58)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(27, 13)
        Me.Label74.TabIndex = 22
        Me.Label74.Text = "Max"
        '
        'txt_4_db90
        '
        Me.txt_4_db90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_4_db90.Location = New System.Drawing.Point(334, 55)
        Me.txt_4_db90.Name = "txt_4_db90"
        Me.txt_4_db90.Size = New System.Drawing.Size(44, 21)
        Me.txt_4_db90.TabIndex = 21
        Me.txt_4_db90.Text = "75"
        '
        'txt_3_db90
        '
        Me.txt_3_db90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_3_db90.Location = New System.Drawing.Point(235, 55)
        Me.txt_3_db90.Name = "txt_3_db90"
        Me.txt_3_db90.Size = New System.Drawing.Size(44, 21)
        Me.txt_3_db90.TabIndex = 20
        Me.txt_3_db90.Text = "16"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(146, 33)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(18, 13)
        Me.Label65.TabIndex = 19
        Me.Label65.Text = "→"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(50, 32)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(30, 13)
        Me.Label63.TabIndex = 18
        Me.Label63.Text = "db ≤"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(22, 32)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(27, 13)
        Me.Label64.TabIndex = 17
        Me.Label64.Text = "For:"
        '
        'txt_db90_m
        '
        Me.txt_db90_m.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_db90_m.Location = New System.Drawing.Point(96, 30)
        Me.txt_db90_m.Name = "txt_db90_m"
        Me.txt_db90_m.Size = New System.Drawing.Size(44, 21)
        Me.txt_db90_m.TabIndex = 16
        Me.txt_db90_m.Text = "16"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(317, 33)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(11, 13)
        Me.Label57.TabIndex = 15
        Me.Label57.Text = ","
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(418, 33)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(11, 13)
        Me.Label58.TabIndex = 14
        Me.Label58.Text = ")"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(213, 32)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(11, 13)
        Me.Label59.TabIndex = 13
        Me.Label59.Text = "("
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(386, 33)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(23, 13)
        Me.Label60.TabIndex = 12
        Me.Label60.Text = "mm"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(280, 33)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(28, 13)
        Me.Label61.TabIndex = 11
        Me.Label61.Text = "* db"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(178, 32)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(27, 13)
        Me.Label62.TabIndex = 10
        Me.Label62.Text = "Max"
        '
        'txt_2_db90
        '
        Me.txt_2_db90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_2_db90.Location = New System.Drawing.Point(334, 30)
        Me.txt_2_db90.Name = "txt_2_db90"
        Me.txt_2_db90.Size = New System.Drawing.Size(44, 21)
        Me.txt_2_db90.TabIndex = 9
        Me.txt_2_db90.Text = "75"
        '
        'txt_1_db90
        '
        Me.txt_1_db90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_1_db90.Location = New System.Drawing.Point(235, 30)
        Me.txt_1_db90.Name = "txt_1_db90"
        Me.txt_1_db90.Size = New System.Drawing.Size(44, 21)
        Me.txt_1_db90.TabIndex = 8
        Me.txt_1_db90.Text = "9"
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage9.Controls.Add(Me.GroupBox11)
        Me.TabPage9.Controls.Add(Me.GroupBox10)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage9.Size = New System.Drawing.Size(541, 260)
        Me.TabPage9.TabIndex = 5
        Me.TabPage9.Text = "کاور"
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox11.Controls.Add(Me.Label46)
        Me.GroupBox11.Controls.Add(Me.txt_khl_round)
        Me.GroupBox11.Controls.Add(Me.Label19)
        Me.GroupBox11.Controls.Add(Me.txt_kh_round)
        Me.GroupBox11.Controls.Add(Me.Label45)
        Me.GroupBox11.Controls.Add(Me.txt_o_round)
        Me.GroupBox11.Controls.Add(Me.Label17)
        Me.GroupBox11.Controls.Add(Me.txt_c_round)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 79)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(526, 133)
        Me.GroupBox11.TabIndex = 66
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "رند کردن طول ها"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 100)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(182, 13)
        Me.Label46.TabIndex = 70
        Me.Label46.Text = " ضریب رند کردن طول بحرانی خاموت ها"
        '
        'txt_khl_round
        '
        Me.txt_khl_round.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_khl_round.Location = New System.Drawing.Point(246, 97)
        Me.txt_khl_round.Name = "txt_khl_round"
        Me.txt_khl_round.Size = New System.Drawing.Size(50, 21)
        Me.txt_khl_round.TabIndex = 71
        Me.txt_khl_round.Text = "2.5"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 74)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(155, 13)
        Me.Label19.TabIndex = 68
        Me.Label19.Text = " ضریب رند کردن فاصله خاموت ها"
        '
        'txt_kh_round
        '
        Me.txt_kh_round.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_kh_round.Location = New System.Drawing.Point(246, 71)
        Me.txt_kh_round.Name = "txt_kh_round"
        Me.txt_kh_round.Size = New System.Drawing.Size(50, 21)
        Me.txt_kh_round.TabIndex = 69
        Me.txt_kh_round.Text = "2.5"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 49)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(142, 13)
        Me.Label45.TabIndex = 66
        Me.Label45.Text = " ضریب رند کردن طول اورلپ ها"
        '
        'txt_o_round
        '
        Me.txt_o_round.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_o_round.Location = New System.Drawing.Point(246, 46)
        Me.txt_o_round.Name = "txt_o_round"
        Me.txt_o_round.Size = New System.Drawing.Size(50, 21)
        Me.txt_o_round.TabIndex = 67
        Me.txt_o_round.Text = "5"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 13)
        Me.Label17.TabIndex = 63
        Me.Label17.Text = "ضریب رند کردن کاور"
        '
        'txt_c_round
        '
        Me.txt_c_round.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_c_round.Location = New System.Drawing.Point(246, 20)
        Me.txt_c_round.Name = "txt_c_round"
        Me.txt_c_round.Size = New System.Drawing.Size(50, 21)
        Me.txt_c_round.TabIndex = 64
        Me.txt_c_round.Text = "0.5"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.Rb_cover2)
        Me.GroupBox10.Controls.Add(Me.Rb_cover1)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(526, 66)
        Me.GroupBox10.TabIndex = 62
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "نحوه محاسبه کاور در ستون ها"
        '
        'Rb_cover2
        '
        Me.Rb_cover2.AutoSize = True
        Me.Rb_cover2.Location = New System.Drawing.Point(13, 37)
        Me.Rb_cover2.Name = "Rb_cover2"
        Me.Rb_cover2.Size = New System.Drawing.Size(322, 17)
        Me.Rb_cover2.TabIndex = 1
        Me.Rb_cover2.Text = "تعیین فاصله از روی پوشش بتن تا مرکز میلگرد طولی به عنوان کاور"
        Me.Rb_cover2.UseVisualStyleBackColor = True
        '
        'Rb_cover1
        '
        Me.Rb_cover1.AutoSize = True
        Me.Rb_cover1.Checked = True
        Me.Rb_cover1.Location = New System.Drawing.Point(13, 18)
        Me.Rb_cover1.Name = "Rb_cover1"
        Me.Rb_cover1.Size = New System.Drawing.Size(300, 17)
        Me.Rb_cover1.TabIndex = 0
        Me.Rb_cover1.TabStop = True
        Me.Rb_cover1.Text = "تعیین فاصله از روی پوشش بتن تا پشت خاموت به عنوان  کاور"
        Me.Rb_cover1.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(541, 260)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "ضوابط آئین نامه"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.chk_kh_lozi)
        Me.GroupBox3.Controls.Add(Me.txt_zavabet)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.Cfk_nkh)
        Me.GroupBox3.Controls.Add(Me.txtphikh)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.RB_karbar)
        Me.GroupBox3.Controls.Add(Me.RB_motevaset)
        Me.GroupBox3.Controls.Add(Me.RB_zyad)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(533, 232)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "انتخاب نحوه خاموت گذاری در ستون ها"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Gray
        Me.Label23.Location = New System.Drawing.Point(6, 188)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(439, 13)
        Me.Label23.TabIndex = 71
        Me.Label23.Text = "________________________________________________________________________"
        '
        'chk_kh_lozi
        '
        Me.chk_kh_lozi.AutoSize = True
        Me.chk_kh_lozi.Location = New System.Drawing.Point(11, 207)
        Me.chk_kh_lozi.Name = "chk_kh_lozi"
        Me.chk_kh_lozi.Size = New System.Drawing.Size(184, 17)
        Me.chk_kh_lozi.TabIndex = 70
        Me.chk_kh_lozi.Text = "نمایش خاموت میانی به شکل لوزی"
        Me.ToolTip1.SetToolTip(Me.chk_kh_lozi, "نمایش ستون های با 12 و 16 میلگرد با خاموت لوزی شکل")
        Me.chk_kh_lozi.UseVisualStyleBackColor = True
        '
        'txt_zavabet
        '
        Me.txt_zavabet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_zavabet.Location = New System.Drawing.Point(274, 16)
        Me.txt_zavabet.Multiline = True
        Me.txt_zavabet.Name = "txt_zavabet"
        Me.txt_zavabet.ReadOnly = True
        Me.txt_zavabet.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_zavabet.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_zavabet.Size = New System.Drawing.Size(202, 67)
        Me.txt_zavabet.TabIndex = 69
        Me.txt_zavabet.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(10, 154)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(224, 21)
        Me.Button3.TabIndex = 62
        Me.Button3.Text = "قطر آرماتور ها ی اصلی "
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Radio_ver)
        Me.GroupBox2.Controls.Add(Me.Radio_hor)
        Me.GroupBox2.Location = New System.Drawing.Point(240, 123)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(235, 62)
        Me.GroupBox2.TabIndex = 61
        Me.GroupBox2.TabStop = False
        '
        'Radio_ver
        '
        Me.Radio_ver.AutoSize = True
        Me.Radio_ver.Checked = True
        Me.Radio_ver.Location = New System.Drawing.Point(3, 34)
        Me.Radio_ver.Name = "Radio_ver"
        Me.Radio_ver.Size = New System.Drawing.Size(188, 17)
        Me.Radio_ver.TabIndex = 1
        Me.Radio_ver.TabStop = True
        Me.Radio_ver.Text = "نمایش عمودی مشخصات خاموت ها"
        Me.Radio_ver.UseVisualStyleBackColor = True
        '
        'Radio_hor
        '
        Me.Radio_hor.AutoSize = True
        Me.Radio_hor.Location = New System.Drawing.Point(3, 16)
        Me.Radio_hor.Name = "Radio_hor"
        Me.Radio_hor.Size = New System.Drawing.Size(179, 17)
        Me.Radio_hor.TabIndex = 0
        Me.Radio_hor.Text = "نمایش افقی مشخصات خاموت ها"
        Me.Radio_hor.UseVisualStyleBackColor = True
        '
        'Cfk_nkh
        '
        Me.Cfk_nkh.AutoSize = True
        Me.Cfk_nkh.Location = New System.Drawing.Point(240, 102)
        Me.Cfk_nkh.Name = "Cfk_nkh"
        Me.Cfk_nkh.Size = New System.Drawing.Size(156, 17)
        Me.Cfk_nkh.TabIndex = 60
        Me.Cfk_nkh.Text = "ترسیم تعداد خاموت مورد نیاز"
        Me.Cfk_nkh.UseVisualStyleBackColor = True
        '
        'txtphikh
        '
        Me.txtphikh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtphikh.Location = New System.Drawing.Point(96, 99)
        Me.txtphikh.Name = "txtphikh"
        Me.txtphikh.Size = New System.Drawing.Size(44, 21)
        Me.txtphikh.TabIndex = 59
        Me.txtphikh.Text = "10"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 102)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 13)
        Me.Label29.TabIndex = 57
        Me.Label29.Text = "قطر خاموت ها "
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(142, 102)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(26, 13)
        Me.Label30.TabIndex = 56
        Me.Label30.Text = " mm"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Gray
        Me.Label41.Location = New System.Drawing.Point(6, 81)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(439, 13)
        Me.Label41.TabIndex = 41
        Me.Label41.Text = "________________________________________________________________________"
        '
        'RB_karbar
        '
        Me.RB_karbar.AutoSize = True
        Me.RB_karbar.Location = New System.Drawing.Point(8, 62)
        Me.RB_karbar.Name = "RB_karbar"
        Me.RB_karbar.Size = New System.Drawing.Size(221, 17)
        Me.RB_karbar.TabIndex = 17
        Me.RB_karbar.Text = "رعایت پارامتر های معرفی شده توسط کاربر"
        Me.RB_karbar.UseVisualStyleBackColor = True
        '
        'RB_motevaset
        '
        Me.RB_motevaset.AutoSize = True
        Me.RB_motevaset.Location = New System.Drawing.Point(8, 18)
        Me.RB_motevaset.Name = "RB_motevaset"
        Me.RB_motevaset.Size = New System.Drawing.Size(237, 17)
        Me.RB_motevaset.TabIndex = 15
        Me.RB_motevaset.Text = "رعایت ضوابط سازه های با شکل پذیری متوسط"
        Me.RB_motevaset.UseVisualStyleBackColor = True
        '
        'RB_zyad
        '
        Me.RB_zyad.AutoSize = True
        Me.RB_zyad.Checked = True
        Me.RB_zyad.Location = New System.Drawing.Point(8, 40)
        Me.RB_zyad.Name = "RB_zyad"
        Me.RB_zyad.Size = New System.Drawing.Size(218, 17)
        Me.RB_zyad.TabIndex = 16
        Me.RB_zyad.TabStop = True
        Me.RB_zyad.Text = "رعایت ضوابط سازه های با شکل پذیری زیاد"
        Me.RB_zyad.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.CHK_kh_pa1)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage4.Size = New System.Drawing.Size(541, 260)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "خاموت ها"
        '
        'CHK_kh_pa1
        '
        Me.CHK_kh_pa1.AutoSize = True
        Me.CHK_kh_pa1.Location = New System.Drawing.Point(3, 3)
        Me.CHK_kh_pa1.Name = "CHK_kh_pa1"
        Me.CHK_kh_pa1.Size = New System.Drawing.Size(225, 17)
        Me.CHK_kh_pa1.TabIndex = 49
        Me.CHK_kh_pa1.Text = " رعایت پارامتر های معرفی شده توسط کاربر"
        Me.CHK_kh_pa1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.TabControl2)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 21)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(530, 194)
        Me.GroupBox4.TabIndex = 48
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "پارامتر های معرفی شده توسط کاربر "
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Location = New System.Drawing.Point(11, 16)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(514, 176)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.Transparent
        Me.TabPage6.Controls.Add(Me.GroupBox7)
        Me.TabPage6.Controls.Add(Me.GroupBox5)
        Me.TabPage6.Controls.Add(Me.Label25)
        Me.TabPage6.Controls.Add(Me.Label26)
        Me.TabPage6.Controls.Add(Me.txtlh3)
        Me.TabPage6.Controls.Add(Me.Label24)
        Me.TabPage6.Controls.Add(Me.Label21)
        Me.TabPage6.Controls.Add(Me.txtkh3)
        Me.TabPage6.Controls.Add(Me.Label44)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage6.Size = New System.Drawing.Size(506, 150)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "خاموت بالای ستون"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.Rb_dkh_d_1)
        Me.GroupBox7.Controls.Add(Me.Rb_dkh_m_1)
        Me.GroupBox7.Location = New System.Drawing.Point(202, 87)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(296, 57)
        Me.GroupBox7.TabIndex = 54
        Me.GroupBox7.TabStop = False
        '
        'Rb_dkh_d_1
        '
        Me.Rb_dkh_d_1.AutoSize = True
        Me.Rb_dkh_d_1.Location = New System.Drawing.Point(6, 32)
        Me.Rb_dkh_d_1.Name = "Rb_dkh_d_1"
        Me.Rb_dkh_d_1.Size = New System.Drawing.Size(178, 17)
        Me.Rb_dkh_d_1.TabIndex = 2
        Me.Rb_dkh_d_1.Text = "نسبت به ضلع کوچک مقطع ستون"
        Me.Rb_dkh_d_1.UseVisualStyleBackColor = True
        '
        'Rb_dkh_m_1
        '
        Me.Rb_dkh_m_1.AutoSize = True
        Me.Rb_dkh_m_1.Checked = True
        Me.Rb_dkh_m_1.Location = New System.Drawing.Point(6, 10)
        Me.Rb_dkh_m_1.Name = "Rb_dkh_m_1"
        Me.Rb_dkh_m_1.Size = New System.Drawing.Size(87, 17)
        Me.Rb_dkh_m_1.TabIndex = 0
        Me.Rb_dkh_m_1.TabStop = True
        Me.Rb_dkh_m_1.Text = "طول مستقیم"
        Me.Rb_dkh_m_1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Rb_d1)
        Me.GroupBox5.Controls.Add(Me.RB_ertefa)
        Me.GroupBox5.Controls.Add(Me.RB_mostaghim)
        Me.GroupBox5.Location = New System.Drawing.Point(202, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(296, 75)
        Me.GroupBox5.TabIndex = 53
        Me.GroupBox5.TabStop = False
        '
        'Rb_d1
        '
        Me.Rb_d1.AutoSize = True
        Me.Rb_d1.Checked = True
        Me.Rb_d1.Location = New System.Drawing.Point(6, 54)
        Me.Rb_d1.Name = "Rb_d1"
        Me.Rb_d1.Size = New System.Drawing.Size(176, 17)
        Me.Rb_d1.TabIndex = 3
        Me.Rb_d1.TabStop = True
        Me.Rb_d1.Text = "نسبت به ضلع بزرگتر مقطع ستون"
        Me.Rb_d1.UseVisualStyleBackColor = True
        '
        'RB_ertefa
        '
        Me.RB_ertefa.AutoSize = True
        Me.RB_ertefa.Location = New System.Drawing.Point(6, 32)
        Me.RB_ertefa.Name = "RB_ertefa"
        Me.RB_ertefa.Size = New System.Drawing.Size(143, 17)
        Me.RB_ertefa.TabIndex = 2
        Me.RB_ertefa.Text = "نسبت به ارتفاع آزاد ستون"
        Me.RB_ertefa.UseVisualStyleBackColor = True
        '
        'RB_mostaghim
        '
        Me.RB_mostaghim.AutoSize = True
        Me.RB_mostaghim.Location = New System.Drawing.Point(6, 10)
        Me.RB_mostaghim.Name = "RB_mostaghim"
        Me.RB_mostaghim.Size = New System.Drawing.Size(87, 17)
        Me.RB_mostaghim.TabIndex = 0
        Me.RB_mostaghim.Text = "طول مستقیم"
        Me.RB_mostaghim.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(16, 94)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(81, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "فاصله خاموت ها"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(171, 96)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(23, 13)
        Me.Label26.TabIndex = 51
        Me.Label26.Text = " cm"
        '
        'txtlh3
        '
        Me.txtlh3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtlh3.Location = New System.Drawing.Point(120, 94)
        Me.txtlh3.Name = "txtlh3"
        Me.txtlh3.Size = New System.Drawing.Size(44, 21)
        Me.txtlh3.TabIndex = 50
        Me.txtlh3.Text = "10"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(6, 32)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(90, 13)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "طول خاموت گذاری"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(171, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 13)
        Me.Label21.TabIndex = 48
        Me.Label21.Text = " * h"
        '
        'txtkh3
        '
        Me.txtkh3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkh3.Location = New System.Drawing.Point(120, 29)
        Me.txtkh3.Name = "txtkh3"
        Me.txtkh3.Size = New System.Drawing.Size(44, 21)
        Me.txtkh3.TabIndex = 46
        Me.txtkh3.Text = "2"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(3, 3)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(93, 13)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "خاموت بالای ستون"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.Transparent
        Me.TabPage7.Controls.Add(Me.GroupBox9)
        Me.TabPage7.Controls.Add(Me.Label27)
        Me.TabPage7.Controls.Add(Me.Label28)
        Me.TabPage7.Controls.Add(Me.txtlh2)
        Me.TabPage7.Controls.Add(Me.Label47)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage7.Size = New System.Drawing.Size(506, 150)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "خاموت وسط ستون"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.Rb_dkh_d_v)
        Me.GroupBox9.Controls.Add(Me.Rb_dkh_m_v)
        Me.GroupBox9.Location = New System.Drawing.Point(202, 87)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(296, 57)
        Me.GroupBox9.TabIndex = 55
        Me.GroupBox9.TabStop = False
        '
        'Rb_dkh_d_v
        '
        Me.Rb_dkh_d_v.AutoSize = True
        Me.Rb_dkh_d_v.Location = New System.Drawing.Point(6, 32)
        Me.Rb_dkh_d_v.Name = "Rb_dkh_d_v"
        Me.Rb_dkh_d_v.Size = New System.Drawing.Size(178, 17)
        Me.Rb_dkh_d_v.TabIndex = 2
        Me.Rb_dkh_d_v.Text = "نسبت به ضلع کوچک مقطع ستون"
        Me.Rb_dkh_d_v.UseVisualStyleBackColor = True
        '
        'Rb_dkh_m_v
        '
        Me.Rb_dkh_m_v.AutoSize = True
        Me.Rb_dkh_m_v.Checked = True
        Me.Rb_dkh_m_v.Location = New System.Drawing.Point(6, 10)
        Me.Rb_dkh_m_v.Name = "Rb_dkh_m_v"
        Me.Rb_dkh_m_v.Size = New System.Drawing.Size(87, 17)
        Me.Rb_dkh_m_v.TabIndex = 0
        Me.Rb_dkh_m_v.TabStop = True
        Me.Rb_dkh_m_v.Text = "طول مستقیم"
        Me.Rb_dkh_m_v.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(16, 94)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(81, 13)
        Me.Label27.TabIndex = 50
        Me.Label27.Text = "فاصله خاموت ها"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(171, 96)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(23, 13)
        Me.Label28.TabIndex = 49
        Me.Label28.Text = " cm"
        '
        'txtlh2
        '
        Me.txtlh2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtlh2.Location = New System.Drawing.Point(120, 94)
        Me.txtlh2.Name = "txtlh2"
        Me.txtlh2.Size = New System.Drawing.Size(44, 21)
        Me.txtlh2.TabIndex = 48
        Me.txtlh2.Text = "20"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(3, 3)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(94, 13)
        Me.Label47.TabIndex = 47
        Me.Label47.Text = "خاموت وسط ستون"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.Transparent
        Me.TabPage8.Controls.Add(Me.GroupBox8)
        Me.TabPage8.Controls.Add(Me.GroupBox1)
        Me.TabPage8.Controls.Add(Me.Label32)
        Me.TabPage8.Controls.Add(Me.Label33)
        Me.TabPage8.Controls.Add(Me.txtlh1)
        Me.TabPage8.Controls.Add(Me.Label34)
        Me.TabPage8.Controls.Add(Me.Label35)
        Me.TabPage8.Controls.Add(Me.txtkh1)
        Me.TabPage8.Controls.Add(Me.Label52)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage8.Size = New System.Drawing.Size(506, 150)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "خاموت پایین ستون"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.Rb_dkh_d_2)
        Me.GroupBox8.Controls.Add(Me.Rb_dkh_m_2)
        Me.GroupBox8.Location = New System.Drawing.Point(202, 87)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(296, 57)
        Me.GroupBox8.TabIndex = 55
        Me.GroupBox8.TabStop = False
        '
        'Rb_dkh_d_2
        '
        Me.Rb_dkh_d_2.AutoSize = True
        Me.Rb_dkh_d_2.Location = New System.Drawing.Point(6, 32)
        Me.Rb_dkh_d_2.Name = "Rb_dkh_d_2"
        Me.Rb_dkh_d_2.Size = New System.Drawing.Size(178, 17)
        Me.Rb_dkh_d_2.TabIndex = 2
        Me.Rb_dkh_d_2.Text = "نسبت به ضلع کوچک مقطع ستون"
        Me.Rb_dkh_d_2.UseVisualStyleBackColor = True
        '
        'Rb_dkh_m_2
        '
        Me.Rb_dkh_m_2.AutoSize = True
        Me.Rb_dkh_m_2.Checked = True
        Me.Rb_dkh_m_2.Location = New System.Drawing.Point(6, 10)
        Me.Rb_dkh_m_2.Name = "Rb_dkh_m_2"
        Me.Rb_dkh_m_2.Size = New System.Drawing.Size(87, 17)
        Me.Rb_dkh_m_2.TabIndex = 0
        Me.Rb_dkh_m_2.TabStop = True
        Me.Rb_dkh_m_2.Text = "طول مستقیم"
        Me.Rb_dkh_m_2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Rb_d2)
        Me.GroupBox1.Controls.Add(Me.RB_ertefa2)
        Me.GroupBox1.Controls.Add(Me.RB_mostaghim2)
        Me.GroupBox1.Location = New System.Drawing.Point(202, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 75)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        '
        'Rb_d2
        '
        Me.Rb_d2.AutoSize = True
        Me.Rb_d2.Checked = True
        Me.Rb_d2.Location = New System.Drawing.Point(6, 54)
        Me.Rb_d2.Name = "Rb_d2"
        Me.Rb_d2.Size = New System.Drawing.Size(176, 17)
        Me.Rb_d2.TabIndex = 4
        Me.Rb_d2.TabStop = True
        Me.Rb_d2.Text = "نسبت به ضلع بزرگتر مقطع ستون"
        Me.Rb_d2.UseVisualStyleBackColor = True
        '
        'RB_ertefa2
        '
        Me.RB_ertefa2.AutoSize = True
        Me.RB_ertefa2.Location = New System.Drawing.Point(6, 32)
        Me.RB_ertefa2.Name = "RB_ertefa2"
        Me.RB_ertefa2.Size = New System.Drawing.Size(143, 17)
        Me.RB_ertefa2.TabIndex = 2
        Me.RB_ertefa2.Text = "نسبت به ارتفاع آزاد ستون"
        Me.RB_ertefa2.UseVisualStyleBackColor = True
        '
        'RB_mostaghim2
        '
        Me.RB_mostaghim2.AutoSize = True
        Me.RB_mostaghim2.Location = New System.Drawing.Point(6, 10)
        Me.RB_mostaghim2.Name = "RB_mostaghim2"
        Me.RB_mostaghim2.Size = New System.Drawing.Size(87, 17)
        Me.RB_mostaghim2.TabIndex = 0
        Me.RB_mostaghim2.Text = "طول مستقیم"
        Me.RB_mostaghim2.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(16, 94)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(81, 13)
        Me.Label32.TabIndex = 53
        Me.Label32.Text = "فاصله خاموت ها"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(171, 96)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(23, 13)
        Me.Label33.TabIndex = 52
        Me.Label33.Text = " cm"
        '
        'txtlh1
        '
        Me.txtlh1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtlh1.Location = New System.Drawing.Point(120, 94)
        Me.txtlh1.Name = "txtlh1"
        Me.txtlh1.Size = New System.Drawing.Size(44, 21)
        Me.txtlh1.TabIndex = 51
        Me.txtlh1.Text = "10"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(6, 32)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(90, 13)
        Me.Label34.TabIndex = 50
        Me.Label34.Text = "طول خاموت گذاری"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(171, 32)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(25, 13)
        Me.Label35.TabIndex = 49
        Me.Label35.Text = " * h"
        '
        'txtkh1
        '
        Me.txtkh1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkh1.Location = New System.Drawing.Point(120, 29)
        Me.txtkh1.Name = "txtkh1"
        Me.txtkh1.Size = New System.Drawing.Size(44, 21)
        Me.txtkh1.TabIndex = 47
        Me.txtkh1.Text = "2"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(3, 3)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(91, 13)
        Me.Label52.TabIndex = 46
        Me.Label52.Text = "خاموت پایین ستون"
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage12.Controls.Add(Me.chk_khamut_dasti)
        Me.TabPage12.Controls.Add(Me.GroupBox15)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage12.Size = New System.Drawing.Size(541, 260)
        Me.TabPage12.TabIndex = 8
        Me.TabPage12.Text = "تنظیمات"
        '
        'chk_khamut_dasti
        '
        Me.chk_khamut_dasti.AutoSize = True
        Me.chk_khamut_dasti.BackColor = System.Drawing.Color.Transparent
        Me.chk_khamut_dasti.Location = New System.Drawing.Point(10, 16)
        Me.chk_khamut_dasti.Name = "chk_khamut_dasti"
        Me.chk_khamut_dasti.Size = New System.Drawing.Size(326, 17)
        Me.chk_khamut_dasti.TabIndex = 19
        Me.chk_khamut_dasti.Text = "فعال کردن قابلیت ویرایش دستی خاموت گذاری ستون ها در طبقات"
        Me.chk_khamut_dasti.UseVisualStyleBackColor = False
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.DG_story)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 37)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(526, 218)
        Me.GroupBox15.TabIndex = 6
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "خاموت متغیر"
        '
        'DG_story
        '
        Me.DG_story.AllowUserToAddRows = False
        Me.DG_story.AllowUserToDeleteRows = False
        Me.DG_story.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG_story.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG_story.Location = New System.Drawing.Point(3, 17)
        Me.DG_story.Name = "DG_story"
        Me.DG_story.Size = New System.Drawing.Size(520, 198)
        Me.DG_story.TabIndex = 20
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(125, 312)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 22)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(154, 312)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 22)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'ImageListfont
        '
        Me.ImageListfont.ImageStream = CType(resources.GetObject("ImageListfont.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListfont.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListfont.Images.SetKeyName(0, "arial.png")
        Me.ImageListfont.Images.SetKeyName(1, "complex.png")
        Me.ImageListfont.Images.SetKeyName(2, "courier.png")
        Me.ImageListfont.Images.SetKeyName(3, "gothice.png")
        Me.ImageListfont.Images.SetKeyName(4, "gothicg.png")
        Me.ImageListfont.Images.SetKeyName(5, "isocp.png")
        Me.ImageListfont.Images.SetKeyName(6, "italic.png")
        Me.ImageListfont.Images.SetKeyName(7, "italicc.png")
        Me.ImageListfont.Images.SetKeyName(8, "italict.png")
        Me.ImageListfont.Images.SetKeyName(9, "monotxt.png")
        Me.ImageListfont.Images.SetKeyName(10, "parsek1.png")
        Me.ImageListfont.Images.SetKeyName(11, "romanc.png")
        Me.ImageListfont.Images.SetKeyName(12, "romand.png")
        Me.ImageListfont.Images.SetKeyName(13, "romans.png")
        Me.ImageListfont.Images.SetKeyName(14, "romant.png")
        Me.ImageListfont.Images.SetKeyName(15, "scriptc.png")
        Me.ImageListfont.Images.SetKeyName(16, "scripts.png")
        Me.ImageListfont.Images.SetKeyName(17, "simplex.png")
        Me.ImageListfont.Images.SetKeyName(18, "times.png")
        Me.ImageListfont.Images.SetKeyName(19, "txt.png")
        Me.ImageListfont.Images.SetKeyName(20, "tahoma.png")
        Me.ImageListfont.Images.SetKeyName(21, "xpressive.png")
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(280, 306)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(80, 28)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.TabIndex = 4
        Me.ButtonX3.Text = "Cancel"
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX4.Location = New System.Drawing.Point(194, 306)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(80, 28)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX4.TabIndex = 5
        Me.ButtonX4.Text = "OK"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Image = My.Resources.Resources.default32
        Me.ButtonX2.Location = New System.Drawing.Point(24, 303)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(34, 30)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX2.TabIndex = 3
        Me.ButtonX2.Tooltip = "Default"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Image = My.Resources.Resources.save
        Me.ButtonX1.Location = New System.Drawing.Point(70, 303)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(34, 30)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 2
        Me.ButtonX1.Tooltip = "Save"
        '
        'ColOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(569, 338)
        Me.Controls.Add(Me.ButtonX4)
        Me.Controls.Add(Me.ButtonX3)
        Me.Controls.Add(Me.ButtonX2)
        Me.Controls.Add(Me.ButtonX1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "ColOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Columns"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox_font, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.DG_story, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Button2 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents txtsc As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txthf As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtsf As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtvf As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents lblsf As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents lblvf As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents lblhf As Label
    Friend WithEvents lblsp As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents comcolt88 As ComboBox
    Friend WithEvents comcolc8 As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents combarlt88 As ComboBox
    Friend WithEvents combarlc8 As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents combardt88 As ComboBox
    Friend WithEvents combardc8 As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents comfc8 As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents comdimc8 As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents comffont As ComboBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents txttp As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Button1 As Button
    Private WithEvents comfc As ImageComboBox.ImageComboBox
    Private WithEvents comdimc As ImageComboBox.ImageComboBox
    Private WithEvents combardc As ImageComboBox.ImageComboBox
    Private WithEvents combarlc As ImageComboBox.ImageComboBox
    Private WithEvents comcolc As ImageComboBox.ImageComboBox
    Private WithEvents combardt As ImageComboBox.ImageComboBox
    Private WithEvents combarlt As ImageComboBox.ImageComboBox
    Private WithEvents comcolt As ImageComboBox.ImageComboBox
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents RB_karbar As RadioButton
    Friend WithEvents RB_motevaset As RadioButton
    Friend WithEvents RB_zyad As RadioButton
    Friend WithEvents Cfk_nkh As CheckBox
    Friend WithEvents txtphikh As TextBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtlh3 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtkh3 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtlh2 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtlh1 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtkh1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_ertefa As System.Windows.Forms.RadioButton
    Friend WithEvents RB_mostaghim As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_ertefa2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_mostaghim2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txt_fontsize As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio_ver As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_hor As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_font As System.Windows.Forms.PictureBox
    Friend WithEvents ImageListfont As System.Windows.Forms.ImageList
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Chk_type_col As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents R_lap3 As System.Windows.Forms.RadioButton
    Friend WithEvents R_lap2 As System.Windows.Forms.RadioButton
    Friend WithEvents R_lap1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txt_overlap3 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txt_overlap2 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txt_overlap1 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Rb_dkh_d_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_dkh_m_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_d1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Rb_dkh_d_v As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_dkh_m_v As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Rb_dkh_d_2 As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_dkh_m_2 As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_d2 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Rb_cover2 As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_cover1 As System.Windows.Forms.RadioButton
    Friend WithEvents txt_c_round As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txt_o_round As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txt_kh_round As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txt_khl_round As System.Windows.Forms.TextBox
    Private WithEvents Comlisto As ImageComboBox.ImageComboBox
    Friend WithEvents Comlisto8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txt_2_db135 As System.Windows.Forms.TextBox
    Friend WithEvents txt_1_db135 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txt_db90_m As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txt_2_db90 As System.Windows.Forms.TextBox
    Friend WithEvents txt_1_db90 As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents txt_4_db90 As System.Windows.Forms.TextBox
    Friend WithEvents txt_3_db90 As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents chk_list_bars As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_kh_pa1 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_zavabet As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents co_shearbar_sign As System.Windows.Forms.ComboBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents co_mainbar_sign As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents txtcoldist As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents txtkadrn As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents chkuserkadr As System.Windows.Forms.CheckBox
    Friend WithEvents txtkadrw As System.Windows.Forms.TextBox
    Friend WithEvents txtkadrh As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents txtkadrdist As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents combokadrcol As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_no_overlap_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_no_overlap_all As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chk_kh_lozi As System.Windows.Forms.CheckBox
End Class
