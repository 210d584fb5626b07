Partial Class Beamstory
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Beamstory))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Li1 = New System.Windows.Forms.ListBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemio = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4y = New System.Windows.Forms.ToolStripMenuItem()
        Me.kiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonItem5 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.txt_fontsize = New System.Windows.Forms.TextBox()
        Me.Lir = New System.Windows.Forms.ListBox()
        Me.ImageListfont = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.chk_torsion = New System.Windows.Forms.CheckBox()
        Me.chk_long_beam = New System.Windows.Forms.CheckBox()
        Me.chk_taghviati_both = New System.Windows.Forms.CheckBox()
        Me.chk_beambody = New System.Windows.Forms.CheckBox()
        Me.chk_beamsec = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Rb_tirrizi = New System.Windows.Forms.RadioButton()
        Me.Rb_long_beam = New System.Windows.Forms.RadioButton()
        Me.Rb_plan_beam = New System.Windows.Forms.RadioButton()
        Me.chk_beamname = New System.Windows.Forms.CheckBox()
        Me.chk_list_bars = New System.Windows.Forms.CheckBox()
        Me.chk_colname = New System.Windows.Forms.CheckBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.txtsc = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblsp = New System.Windows.Forms.Label()
        Me.txthf = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblsf = New System.Windows.Forms.Label()
        Me.txtvf = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblvf = New System.Windows.Forms.Label()
        Me.txtsf = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblhf = New System.Windows.Forms.Label()
        Me.Li4 = New System.Windows.Forms.ListBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txt_side_depth = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txt_side_dia = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.chk_ebarat_tiebeam = New System.Windows.Forms.CheckBox()
        Me.combokadrcol = New System.Windows.Forms.ComboBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.txtkadrdist = New System.Windows.Forms.TextBox()
        Me.ButtonX6 = New DevComponents.DotNetBar.ButtonX()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtkadrn = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.chkuserkadr = New System.Windows.Forms.CheckBox()
        Me.txtkadrw = New System.Windows.Forms.TextBox()
        Me.txtkadrh = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.comboroyebeam = New System.Windows.Forms.ComboBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.co_shearbar_sign = New System.Windows.Forms.ComboBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.co_mainbar_sign = New System.Windows.Forms.ComboBox()
        Me.Comlisto = New ImageComboBox.ImageComboBox()
        Me.combardt = New ImageComboBox.ImageComboBox()
        Me.combarlt = New ImageComboBox.ImageComboBox()
        Me.comcolt = New ImageComboBox.ImageComboBox()
        Me.Comarfon = New ImageComboBox.ImageComboBox()
        Me.comfc = New ImageComboBox.ImageComboBox()
        Me.comdimc = New ImageComboBox.ImageComboBox()
        Me.combardc = New ImageComboBox.ImageComboBox()
        Me.combarlc = New ImageComboBox.ImageComboBox()
        Me.comcolc = New ImageComboBox.ImageComboBox()
        Me.Comlisto8 = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.comffont = New System.Windows.Forms.ComboBox()
        Me.Comarfon8 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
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
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.comcolt88 = New System.Windows.Forms.ComboBox()
        Me.comcolc8 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PictureBox_font = New System.Windows.Forms.PictureBox()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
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
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txt_2_db90 = New System.Windows.Forms.TextBox()
        Me.txt_1_db90 = New System.Windows.Forms.TextBox()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.chk_draw_overlap_dim = New System.Windows.Forms.CheckBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.DG_overlap_beam = New System.Windows.Forms.DataGridView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_zavabet = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txt_khl_round = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txt_kh_round = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txt_T_round = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txt_c_round = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Lblcom = New System.Windows.Forms.Label()
        Me.Cfk_nkh = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtphikh = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.RB_karbar = New System.Windows.Forms.RadioButton()
        Me.RB_motevaset = New System.Windows.Forms.RadioButton()
        Me.RB_zyad = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.CHK_kh_pa1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Rb_kh_d1 = New System.Windows.Forms.RadioButton()
        Me.Rb_kh_m1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RB_h = New System.Windows.Forms.RadioButton()
        Me.RB_L = New System.Windows.Forms.RadioButton()
        Me.RB_mo = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtlh3 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtkh3 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Rb_kh_dv = New System.Windows.Forms.RadioButton()
        Me.Rb_kh_mv = New System.Windows.Forms.RadioButton()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtlh2 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Rb_kh_d2 = New System.Windows.Forms.RadioButton()
        Me.Rb_kh_m2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.RB_h2 = New System.Windows.Forms.RadioButton()
        Me.RB_L2 = New System.Windows.Forms.RadioButton()
        Me.RB_mo2 = New System.Windows.Forms.RadioButton()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtlh1 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtkh1 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.RB_4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX()
        Me.rb_taghviat_user = New System.Windows.Forms.RadioButton()
        Me.rb_taghviat_n = New System.Windows.Forms.RadioButton()
        Me.rb_taghviat_area = New System.Windows.Forms.RadioButton()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.asm_top = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.asm_bot = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.RB4 = New System.Windows.Forms.RadioButton()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Txtdarsad = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.RB3 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txtfy = New System.Windows.Forms.TextBox()
        Me.RB2 = New System.Windows.Forms.RadioButton()
        Me.RB1 = New System.Windows.Forms.RadioButton()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DG_story = New System.Windows.Forms.DataGridView()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.DG1 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.LabelItem4 = New System.Windows.Forms.ToolStripLabel()
        Me.combo_target_story_beam = New System.Windows.Forms.ToolStripComboBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.ComboItem1 = New DevComponents.Editors.ComboItem()
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox_font, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.DG_overlap_beam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.RB_4.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DG_story, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(352, 388)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(10, 9)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(154, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Selected Story"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "All Stories"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Button1.Location = New System.Drawing.Point(105, 94)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(34, 22)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = " -"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Li1
        '
        Me.Li1.FormattingEnabled = True
        Me.Li1.Location = New System.Drawing.Point(17, 388)
        Me.Li1.Name = "Li1"
        Me.Li1.Size = New System.Drawing.Size(91, 69)
        Me.Li1.TabIndex = 4
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Button2.Location = New System.Drawing.Point(89, 402)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(34, 22)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = " +"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(125, 22)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 22)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Cancel"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemio, Me.ToolStripMenuItem2, Me.ToolStripMenuItem1, Me.ToolStripMenuItem4y, Me.kiToolStripMenuItem, Me.ToolStripMenuItem3, Me.OiToolStripMenuItem, Me.WasToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 148)
        '
        'ToolStripMenuItemio
        '
        Me.ToolStripMenuItemio.Name = "ToolStripMenuItemio"
        Me.ToolStripMenuItemio.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItemio.Text = "ایجاد ردیف جدید "
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem2.Text = "حذف ردیف"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        '
        'ToolStripMenuItem4y
        '
        Me.ToolStripMenuItem4y.Name = "ToolStripMenuItem4y"
        Me.ToolStripMenuItem4y.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem4y.Text = "ایجاد ستون جدید"
        '
        'kiToolStripMenuItem
        '
        Me.kiToolStripMenuItem.Name = "kiToolStripMenuItem"
        Me.kiToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.kiToolStripMenuItem.Text = "حذف ستون آخر "
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(177, 6)
        '
        'OiToolStripMenuItem
        '
        Me.OiToolStripMenuItem.Name = "OiToolStripMenuItem"
        Me.OiToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OiToolStripMenuItem.Text = "ذخیره ترتیب تیر ها"
        '
        'WasToolStripMenuItem
        '
        Me.WasToolStripMenuItem.Name = "WasToolStripMenuItem"
        Me.WasToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.WasToolStripMenuItem.Text = "فراخوانی ترتیب تیر ها"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.Image = My.Resources.Resources.row_add
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "New Row"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.Image = My.Resources.Resources.row_remove
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Text = "Remove Row"
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "|"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.Image = My.Resources.Resources.col_add
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.Text = "New Column"
        '
        'ButtonItem4
        '
        Me.ButtonItem4.Image = My.Resources.Resources.col_remove
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.Text = "Remove Column"
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "|"
        '
        'ButtonItem5
        '
        Me.ButtonItem5.Image = My.Resources.Resources.Save_as_icon32
        Me.ButtonItem5.Name = "ButtonItem5"
        Me.ButtonItem5.Text = "Save beams order"
        '
        'ButtonItem6
        '
        Me.ButtonItem6.Image = My.Resources.Resources.Open_Folder_Add_icon32
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.Text = "Call beams order"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(98, 22)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(20, 22)
        Me.Button6.TabIndex = 18
        Me.Button6.Text = "OK"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'TextBox4
        '
        Me.TextBox4.AcceptsReturn = True
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox4.Location = New System.Drawing.Point(241, 21)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(31, 21)
        Me.TextBox4.TabIndex = 14
        Me.TextBox4.Text = "18"
        Me.ToolTip1.SetToolTip(Me.TextBox4, "mm  قطر آرماتور ها به")
        '
        'TextBox3
        '
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Location = New System.Drawing.Point(241, 46)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(31, 21)
        Me.TextBox3.TabIndex = 15
        Me.TextBox3.Text = "18"
        Me.ToolTip1.SetToolTip(Me.TextBox3, "mm  قطر آرماتور ها به")
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(191, 46)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(24, 21)
        Me.TextBox1.TabIndex = 13
        Me.TextBox1.Text = "2"
        Me.ToolTip1.SetToolTip(Me.TextBox1, "تعداد آرماتورها")
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Location = New System.Drawing.Point(191, 21)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(24, 21)
        Me.TextBox2.TabIndex = 12
        Me.TextBox2.Text = "2"
        Me.ToolTip1.SetToolTip(Me.TextBox2, "تعداد آرماتورها")
        '
        'txt_fontsize
        '
        Me.txt_fontsize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_fontsize.Location = New System.Drawing.Point(419, 152)
        Me.txt_fontsize.Name = "txt_fontsize"
        Me.txt_fontsize.Size = New System.Drawing.Size(31, 21)
        Me.txt_fontsize.TabIndex = 35
        Me.txt_fontsize.Text = "1"
        Me.ToolTip1.SetToolTip(Me.txt_fontsize, "ضریب اندازه پیش فرض فونت ها")
        '
        'Lir
        '
        Me.Lir.FormattingEnabled = True
        Me.Lir.Location = New System.Drawing.Point(218, 388)
        Me.Lir.Name = "Lir"
        Me.Lir.Size = New System.Drawing.Size(128, 82)
        Me.Lir.TabIndex = 17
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
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "Beams"
        Me.SaveFileDialog1.Filter = "(*.csv)|*.csv"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "Beams"
        Me.OpenFileDialog1.Filter = "(*.csv)|*.csv"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox15, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(709, 475)
        Me.TableLayoutPanel2.TabIndex = 19
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(703, 409)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox17)
        Me.TabPage1.Controls.Add(Me.GroupBox14)
        Me.TabPage1.Controls.Add(Me.Li4)
        Me.TabPage1.Controls.Add(Me.Label81)
        Me.TabPage1.Controls.Add(Me.GroupBox18)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage1.Size = New System.Drawing.Size(695, 383)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "تنظیمات"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.chk_torsion)
        Me.GroupBox17.Controls.Add(Me.chk_long_beam)
        Me.GroupBox17.Controls.Add(Me.chk_taghviati_both)
        Me.GroupBox17.Controls.Add(Me.chk_beambody)
        Me.GroupBox17.Controls.Add(Me.chk_beamsec)
        Me.GroupBox17.Controls.Add(Me.GroupBox10)
        Me.GroupBox17.Controls.Add(Me.chk_beamname)
        Me.GroupBox17.Controls.Add(Me.chk_list_bars)
        Me.GroupBox17.Controls.Add(Me.chk_colname)
        Me.GroupBox17.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(530, 132)
        Me.GroupBox17.TabIndex = 47
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "تنظیمات ترسیم "
        '
        'chk_torsion
        '
        Me.chk_torsion.AutoSize = True
        Me.chk_torsion.Location = New System.Drawing.Point(290, 44)
        Me.chk_torsion.Name = "chk_torsion"
        Me.chk_torsion.Size = New System.Drawing.Size(196, 17)
        Me.chk_torsion.TabIndex = 47
        Me.chk_torsion.Text = "در نظر گرفتن مساحت آرماتور پیچشی"
        Me.chk_torsion.UseVisualStyleBackColor = True
        '
        'chk_long_beam
        '
        Me.chk_long_beam.AutoSize = True
        Me.chk_long_beam.Location = New System.Drawing.Point(7, 111)
        Me.chk_long_beam.Name = "chk_long_beam"
        Me.chk_long_beam.Size = New System.Drawing.Size(245, 17)
        Me.chk_long_beam.TabIndex = 45
        Me.chk_long_beam.Text = "ترسیم  تیر ها در مقاطع طولی مطابق ورژن قدیم "
        Me.chk_long_beam.UseVisualStyleBackColor = True
        '
        'chk_taghviati_both
        '
        Me.chk_taghviati_both.AutoSize = True
        Me.chk_taghviati_both.Checked = True
        Me.chk_taghviati_both.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_taghviati_both.Location = New System.Drawing.Point(7, 67)
        Me.chk_taghviati_both.Name = "chk_taghviati_both"
        Me.chk_taghviati_both.Size = New System.Drawing.Size(167, 17)
        Me.chk_taghviati_both.TabIndex = 4
        Me.chk_taghviati_both.Text = "نمایش تقویتی ها در دوطرف تیر"
        Me.chk_taghviati_both.UseVisualStyleBackColor = True
        '
        'chk_beambody
        '
        Me.chk_beambody.AutoSize = True
        Me.chk_beambody.Checked = True
        Me.chk_beambody.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_beambody.Location = New System.Drawing.Point(145, 45)
        Me.chk_beambody.Name = "chk_beambody"
        Me.chk_beambody.Size = New System.Drawing.Size(59, 17)
        Me.chk_beambody.TabIndex = 3
        Me.chk_beambody.Text = "بدنه تیر"
        Me.chk_beambody.UseVisualStyleBackColor = True
        Me.chk_beambody.Visible = False
        '
        'chk_beamsec
        '
        Me.chk_beamsec.AutoSize = True
        Me.chk_beamsec.Checked = True
        Me.chk_beamsec.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_beamsec.Location = New System.Drawing.Point(290, 23)
        Me.chk_beamsec.Name = "chk_beamsec"
        Me.chk_beamsec.Size = New System.Drawing.Size(183, 17)
        Me.chk_beamsec.TabIndex = 2
        Me.chk_beamsec.Text = "نامگذاری مقاطع تیر در پلان تیرریزی"
        Me.chk_beamsec.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Rb_tirrizi)
        Me.GroupBox10.Controls.Add(Me.Rb_long_beam)
        Me.GroupBox10.Controls.Add(Me.Rb_plan_beam)
        Me.GroupBox10.Location = New System.Drawing.Point(275, 78)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(178, 49)
        Me.GroupBox10.TabIndex = 45
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "روش ترسیم تیر ها"
        Me.GroupBox10.Visible = False
        '
        'Rb_tirrizi
        '
        Me.Rb_tirrizi.AutoSize = True
        Me.Rb_tirrizi.Checked = True
        Me.Rb_tirrizi.Location = New System.Drawing.Point(12, 19)
        Me.Rb_tirrizi.Name = "Rb_tirrizi"
        Me.Rb_tirrizi.Size = New System.Drawing.Size(117, 17)
        Me.Rb_tirrizi.TabIndex = 2
        Me.Rb_tirrizi.TabStop = True
        Me.Rb_tirrizi.Text = "ترسیم پلان تیر ریزی"
        Me.Rb_tirrizi.UseVisualStyleBackColor = True
        '
        'Rb_long_beam
        '
        Me.Rb_long_beam.AutoSize = True
        Me.Rb_long_beam.Location = New System.Drawing.Point(12, 39)
        Me.Rb_long_beam.Name = "Rb_long_beam"
        Me.Rb_long_beam.Size = New System.Drawing.Size(224, 17)
        Me.Rb_long_beam.TabIndex = 1
        Me.Rb_long_beam.Text = "ترسیم و آرماتورگذاری تیر ها در مقاطع طولی"
        Me.Rb_long_beam.UseVisualStyleBackColor = True
        '
        'Rb_plan_beam
        '
        Me.Rb_plan_beam.AutoSize = True
        Me.Rb_plan_beam.Location = New System.Drawing.Point(12, 61)
        Me.Rb_plan_beam.Name = "Rb_plan_beam"
        Me.Rb_plan_beam.Size = New System.Drawing.Size(185, 17)
        Me.Rb_plan_beam.TabIndex = 0
        Me.Rb_plan_beam.Text = "ترسیم و آرماتورگذاری تیر ها در پلان"
        Me.Rb_plan_beam.UseVisualStyleBackColor = True
        '
        'chk_beamname
        '
        Me.chk_beamname.AutoSize = True
        Me.chk_beamname.Checked = True
        Me.chk_beamname.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_beamname.Location = New System.Drawing.Point(7, 45)
        Me.chk_beamname.Name = "chk_beamname"
        Me.chk_beamname.Size = New System.Drawing.Size(85, 17)
        Me.chk_beamname.TabIndex = 1
        Me.chk_beamname.Text = "نام گذاری تیر"
        Me.chk_beamname.UseVisualStyleBackColor = True
        '
        'chk_list_bars
        '
        Me.chk_list_bars.AutoSize = True
        Me.chk_list_bars.BackColor = System.Drawing.Color.Transparent
        Me.chk_list_bars.Checked = True
        Me.chk_list_bars.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_list_bars.Location = New System.Drawing.Point(7, 88)
        Me.chk_list_bars.Name = "chk_list_bars"
        Me.chk_list_bars.Size = New System.Drawing.Size(136, 17)
        Me.chk_list_bars.TabIndex = 44
        Me.chk_list_bars.Text = "ترسیم لیست میلگرد ها"
        Me.chk_list_bars.UseVisualStyleBackColor = False
        '
        'chk_colname
        '
        Me.chk_colname.AutoSize = True
        Me.chk_colname.Checked = True
        Me.chk_colname.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_colname.Location = New System.Drawing.Point(7, 23)
        Me.chk_colname.Name = "chk_colname"
        Me.chk_colname.Size = New System.Drawing.Size(100, 17)
        Me.chk_colname.TabIndex = 0
        Me.chk_colname.Text = "نام گذاری ستون"
        Me.chk_colname.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txtsc)
        Me.GroupBox14.Controls.Add(Me.Label12)
        Me.GroupBox14.Controls.Add(Me.Label10)
        Me.GroupBox14.Controls.Add(Me.Label7)
        Me.GroupBox14.Controls.Add(Me.lblsp)
        Me.GroupBox14.Controls.Add(Me.txthf)
        Me.GroupBox14.Controls.Add(Me.Label8)
        Me.GroupBox14.Controls.Add(Me.Label3)
        Me.GroupBox14.Controls.Add(Me.lblsf)
        Me.GroupBox14.Controls.Add(Me.txtvf)
        Me.GroupBox14.Controls.Add(Me.Label11)
        Me.GroupBox14.Controls.Add(Me.Label5)
        Me.GroupBox14.Controls.Add(Me.lblvf)
        Me.GroupBox14.Controls.Add(Me.txtsf)
        Me.GroupBox14.Controls.Add(Me.Label9)
        Me.GroupBox14.Controls.Add(Me.Label6)
        Me.GroupBox14.Controls.Add(Me.lblhf)
        Me.GroupBox14.Location = New System.Drawing.Point(12, 150)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(326, 132)
        Me.GroupBox14.TabIndex = 46
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "مقیاس"
        '
        'txtsc
        '
        Me.txtsc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsc.Location = New System.Drawing.Point(131, 19)
        Me.txtsc.Name = "txtsc"
        Me.txtsc.Size = New System.Drawing.Size(44, 21)
        Me.txtsc.TabIndex = 2
        Me.txtsc.Text = "100"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(2, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "مقیاس پرینت"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(106, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "1:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(2, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "ضریب فاصله افقی"
        '
        'lblsp
        '
        Me.lblsp.AutoSize = True
        Me.lblsp.BackColor = System.Drawing.Color.Transparent
        Me.lblsp.Location = New System.Drawing.Point(240, 21)
        Me.lblsp.Name = "lblsp"
        Me.lblsp.Size = New System.Drawing.Size(76, 13)
        Me.lblsp.TabIndex = 17
        Me.lblsp.Text = "1:(100/factor)"
        '
        'txthf
        '
        Me.txthf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txthf.Enabled = False
        Me.txthf.Location = New System.Drawing.Point(131, 45)
        Me.txthf.Name = "txthf"
        Me.txthf.Size = New System.Drawing.Size(44, 21)
        Me.txthf.TabIndex = 5
        Me.txthf.Text = "1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(192, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "مقیاس"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(2, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "ضریب فاصله عمودی"
        '
        'lblsf
        '
        Me.lblsf.AutoSize = True
        Me.lblsf.BackColor = System.Drawing.Color.Transparent
        Me.lblsf.Location = New System.Drawing.Point(240, 99)
        Me.lblsf.Name = "lblsf"
        Me.lblsf.Size = New System.Drawing.Size(23, 13)
        Me.lblsf.TabIndex = 15
        Me.lblsf.Text = "1:0"
        '
        'txtvf
        '
        Me.txtvf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtvf.Location = New System.Drawing.Point(131, 70)
        Me.txtvf.Name = "txtvf"
        Me.txtvf.Size = New System.Drawing.Size(44, 21)
        Me.txtvf.TabIndex = 7
        Me.txtvf.Text = "2"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(192, 99)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "مقیاس"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(2, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "ضریب ترسیم  مقاطع"
        '
        'lblvf
        '
        Me.lblvf.AutoSize = True
        Me.lblvf.BackColor = System.Drawing.Color.Transparent
        Me.lblvf.Location = New System.Drawing.Point(240, 74)
        Me.lblvf.Name = "lblvf"
        Me.lblvf.Size = New System.Drawing.Size(23, 13)
        Me.lblvf.TabIndex = 13
        Me.lblvf.Text = "1:0"
        '
        'txtsf
        '
        Me.txtsf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsf.Location = New System.Drawing.Point(131, 96)
        Me.txtsf.Name = "txtsf"
        Me.txtsf.Size = New System.Drawing.Size(44, 21)
        Me.txtsf.TabIndex = 9
        Me.txtsf.Text = "4"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(192, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "مقیاس"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(192, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "مقیاس"
        '
        'lblhf
        '
        Me.lblhf.AutoSize = True
        Me.lblhf.BackColor = System.Drawing.Color.Transparent
        Me.lblhf.Location = New System.Drawing.Point(240, 48)
        Me.lblhf.Name = "lblhf"
        Me.lblhf.Size = New System.Drawing.Size(76, 13)
        Me.lblhf.TabIndex = 11
        Me.lblhf.Text = "1:(100/factor)"
        '
        'Li4
        '
        Me.Li4.FormattingEnabled = True
        Me.Li4.Location = New System.Drawing.Point(12, 299)
        Me.Li4.Name = "Li4"
        Me.Li4.Size = New System.Drawing.Size(87, 56)
        Me.Li4.TabIndex = 11
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.ForeColor = System.Drawing.Color.Gray
        Me.Label81.Location = New System.Drawing.Point(10, 133)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(499, 13)
        Me.Label81.TabIndex = 43
        Me.Label81.Text = "__________________________________________________________________________________"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label90)
        Me.GroupBox18.Controls.Add(Me.Label89)
        Me.GroupBox18.Controls.Add(Me.Label88)
        Me.GroupBox18.Controls.Add(Me.Label87)
        Me.GroupBox18.Controls.Add(Me.txt_side_depth)
        Me.GroupBox18.Controls.Add(Me.Label86)
        Me.GroupBox18.Controls.Add(Me.txt_side_dia)
        Me.GroupBox18.Controls.Add(Me.Label85)
        Me.GroupBox18.Location = New System.Drawing.Point(345, 150)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(198, 132)
        Me.GroupBox18.TabIndex = 48
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "آرماتور گونه"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Location = New System.Drawing.Point(80, 50)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(19, 13)
        Me.Label90.TabIndex = 46
        Me.Label90.Text = "2x"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Location = New System.Drawing.Point(156, 49)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(23, 13)
        Me.Label89.TabIndex = 13
        Me.Label89.Text = "mm"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Location = New System.Drawing.Point(156, 26)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(20, 13)
        Me.Label88.TabIndex = 12
        Me.Label88.Text = "cm"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Location = New System.Drawing.Point(80, 28)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(15, 13)
        Me.Label87.TabIndex = 11
        Me.Label87.Text = "≥"
        '
        'txt_side_depth
        '
        Me.txt_side_depth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_side_depth.Location = New System.Drawing.Point(106, 25)
        Me.txt_side_depth.Name = "txt_side_depth"
        Me.txt_side_depth.Size = New System.Drawing.Size(44, 21)
        Me.txt_side_depth.TabIndex = 10
        Me.txt_side_depth.Text = "55"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Location = New System.Drawing.Point(15, 26)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(46, 13)
        Me.Label86.TabIndex = 9
        Me.Label86.Text = "عمق تیر"
        '
        'txt_side_dia
        '
        Me.txt_side_dia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_side_dia.Location = New System.Drawing.Point(106, 46)
        Me.txt_side_dia.Name = "txt_side_dia"
        Me.txt_side_dia.Size = New System.Drawing.Size(44, 21)
        Me.txt_side_dia.TabIndex = 8
        Me.txt_side_dia.Text = "16"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Location = New System.Drawing.Point(15, 49)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(56, 13)
        Me.Label85.TabIndex = 1
        Me.Label85.Text = "قطر آرماتور"
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage11.Controls.Add(Me.GroupBox19)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage11.Size = New System.Drawing.Size(673, 386)
        Me.TabPage11.TabIndex = 7
        Me.TabPage11.Text = "کادر بندی"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.chk_ebarat_tiebeam)
        Me.GroupBox19.Controls.Add(Me.combokadrcol)
        Me.GroupBox19.Controls.Add(Me.Label95)
        Me.GroupBox19.Controls.Add(Me.txtkadrdist)
        Me.GroupBox19.Controls.Add(Me.ButtonX6)
        Me.GroupBox19.Controls.Add(Me.Label91)
        Me.GroupBox19.Controls.Add(Me.txtkadrn)
        Me.GroupBox19.Controls.Add(Me.Label92)
        Me.GroupBox19.Controls.Add(Me.Label93)
        Me.GroupBox19.Controls.Add(Me.chkuserkadr)
        Me.GroupBox19.Controls.Add(Me.txtkadrw)
        Me.GroupBox19.Controls.Add(Me.txtkadrh)
        Me.GroupBox19.Controls.Add(Me.Label94)
        Me.GroupBox19.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(643, 319)
        Me.GroupBox19.TabIndex = 50
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "کادر"
        '
        'chk_ebarat_tiebeam
        '
        Me.chk_ebarat_tiebeam.AutoSize = True
        Me.chk_ebarat_tiebeam.Location = New System.Drawing.Point(19, 194)
        Me.chk_ebarat_tiebeam.Name = "chk_ebarat_tiebeam"
        Me.chk_ebarat_tiebeam.Size = New System.Drawing.Size(136, 17)
        Me.chk_ebarat_tiebeam.TabIndex = 69
        Me.chk_ebarat_tiebeam.Text = " ""tie beam"" درج عبارت   "
        Me.chk_ebarat_tiebeam.UseVisualStyleBackColor = True
        '
        'combokadrcol
        '
        Me.combokadrcol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combokadrcol.FormattingEnabled = True
        Me.combokadrcol.Items.AddRange(New Object() {"arial.vcf", "complex.vcf", "courier.vcf", "gothice.vcf", "gothicg.vcf", "isocp.vcf", "italic.vcf", "italicc.vcf", "italict.vcf", "monotxt.vcf", "parsek1.vcf", "romanc.vcf", "romand.vcf", "romans.vcf", "romant.vcf", "scriptc.vcf", "scripts.vcf", "simplex.vcf", "times.vcf", "txt.vcf", "Xpressive.vcf"})
        Me.combokadrcol.Location = New System.Drawing.Point(113, 49)
        Me.combokadrcol.Name = "combokadrcol"
        Me.combokadrcol.Size = New System.Drawing.Size(186, 21)
        Me.combokadrcol.TabIndex = 68
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Location = New System.Drawing.Point(12, 51)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(56, 13)
        Me.Label95.TabIndex = 67
        Me.Label95.Text = "انتخاب کادر"
        '
        'txtkadrdist
        '
        Me.txtkadrdist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkadrdist.Location = New System.Drawing.Point(255, 161)
        Me.txtkadrdist.Name = "txtkadrdist"
        Me.txtkadrdist.Size = New System.Drawing.Size(44, 21)
        Me.txtkadrdist.TabIndex = 59
        Me.txtkadrdist.Text = "5"
        '
        'ButtonX6
        '
        Me.ButtonX6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX6.Location = New System.Drawing.Point(317, 48)
        Me.ButtonX6.Name = "ButtonX6"
        Me.ButtonX6.Size = New System.Drawing.Size(116, 22)
        Me.ButtonX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX6.TabIndex = 66
        Me.ButtonX6.Text = "پوشه کادرها"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Location = New System.Drawing.Point(16, 161)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(65, 13)
        Me.Label91.TabIndex = 58
        Me.Label91.Text = "فاصله کادرها"
        '
        'txtkadrn
        '
        Me.txtkadrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkadrn.Location = New System.Drawing.Point(256, 132)
        Me.txtkadrn.Name = "txtkadrn"
        Me.txtkadrn.Size = New System.Drawing.Size(44, 21)
        Me.txtkadrn.TabIndex = 57
        Me.txtkadrn.Text = "4"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Location = New System.Drawing.Point(15, 132)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(115, 13)
        Me.Label92.TabIndex = 56
        Me.Label92.Text = "تعداد تیرها در هر صفحه"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Location = New System.Drawing.Point(16, 104)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(52, 13)
        Me.Label93.TabIndex = 55
        Me.Label93.Text = "عرض کادر"
        '
        'chkuserkadr
        '
        Me.chkuserkadr.AutoSize = True
        Me.chkuserkadr.BackColor = System.Drawing.Color.Transparent
        Me.chkuserkadr.Checked = True
        Me.chkuserkadr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkuserkadr.Location = New System.Drawing.Point(15, 25)
        Me.chkuserkadr.Name = "chkuserkadr"
        Me.chkuserkadr.Size = New System.Drawing.Size(111, 17)
        Me.chkuserkadr.TabIndex = 54
        Me.chkuserkadr.Text = "کادر بندی پیشرفته"
        Me.chkuserkadr.UseVisualStyleBackColor = False
        '
        'txtkadrw
        '
        Me.txtkadrw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkadrw.Location = New System.Drawing.Point(255, 104)
        Me.txtkadrw.Name = "txtkadrw"
        Me.txtkadrw.Size = New System.Drawing.Size(44, 21)
        Me.txtkadrw.TabIndex = 53
        Me.txtkadrw.Text = "21"
        '
        'txtkadrh
        '
        Me.txtkadrh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkadrh.Location = New System.Drawing.Point(255, 76)
        Me.txtkadrh.Name = "txtkadrh"
        Me.txtkadrh.Size = New System.Drawing.Size(44, 21)
        Me.txtkadrh.TabIndex = 52
        Me.txtkadrh.Text = "29.7"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Location = New System.Drawing.Point(15, 76)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(53, 13)
        Me.Label94.TabIndex = 51
        Me.Label94.Text = "ارتفاع کادر"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.comboroyebeam)
        Me.TabPage2.Controls.Add(Me.Label96)
        Me.TabPage2.Controls.Add(Me.Label84)
        Me.TabPage2.Controls.Add(Me.co_shearbar_sign)
        Me.TabPage2.Controls.Add(Me.Label83)
        Me.TabPage2.Controls.Add(Me.co_mainbar_sign)
        Me.TabPage2.Controls.Add(Me.Comlisto)
        Me.TabPage2.Controls.Add(Me.txt_fontsize)
        Me.TabPage2.Controls.Add(Me.combardt)
        Me.TabPage2.Controls.Add(Me.combarlt)
        Me.TabPage2.Controls.Add(Me.comcolt)
        Me.TabPage2.Controls.Add(Me.Comarfon)
        Me.TabPage2.Controls.Add(Me.comfc)
        Me.TabPage2.Controls.Add(Me.comdimc)
        Me.TabPage2.Controls.Add(Me.combardc)
        Me.TabPage2.Controls.Add(Me.combarlc)
        Me.TabPage2.Controls.Add(Me.comcolc)
        Me.TabPage2.Controls.Add(Me.Comlisto8)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.comffont)
        Me.TabPage2.Controls.Add(Me.Comarfon8)
        Me.TabPage2.Controls.Add(Me.Label20)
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
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.comcolt88)
        Me.TabPage2.Controls.Add(Me.comcolc8)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.PictureBox_font)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage2.Size = New System.Drawing.Size(673, 386)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "رنگ ها"
        '
        'comboroyebeam
        '
        Me.comboroyebeam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboroyebeam.FormattingEnabled = True
        Me.comboroyebeam.Items.AddRange(New Object() {"HxW", "WxH"})
        Me.comboroyebeam.Location = New System.Drawing.Point(100, 290)
        Me.comboroyebeam.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.comboroyebeam.Name = "comboroyebeam"
        Me.comboroyebeam.Size = New System.Drawing.Size(111, 21)
        Me.comboroyebeam.TabIndex = 50
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Location = New System.Drawing.Point(7, 293)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(90, 13)
        Me.Label96.TabIndex = 49
        Me.Label96.Text = "ترتیب طول و عرض"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Location = New System.Drawing.Point(9, 266)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(68, 13)
        Me.Label84.TabIndex = 48
        Me.Label84.Text = "آرماتور برشی"
        '
        'co_shearbar_sign
        '
        Me.co_shearbar_sign.FormattingEnabled = True
        Me.co_shearbar_sign.Items.AddRange(New Object() {"%%C", "R", "~"})
        Me.co_shearbar_sign.Location = New System.Drawing.Point(99, 264)
        Me.co_shearbar_sign.Name = "co_shearbar_sign"
        Me.co_shearbar_sign.Size = New System.Drawing.Size(112, 21)
        Me.co_shearbar_sign.TabIndex = 47
        Me.co_shearbar_sign.Text = "%%C"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Location = New System.Drawing.Point(11, 242)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(65, 13)
        Me.Label83.TabIndex = 46
        Me.Label83.Text = "آرماتور اصلی"
        '
        'co_mainbar_sign
        '
        Me.co_mainbar_sign.FormattingEnabled = True
        Me.co_mainbar_sign.Items.AddRange(New Object() {"%%C", "T", "~"})
        Me.co_mainbar_sign.Location = New System.Drawing.Point(99, 239)
        Me.co_mainbar_sign.Name = "co_mainbar_sign"
        Me.co_mainbar_sign.Size = New System.Drawing.Size(112, 21)
        Me.co_mainbar_sign.TabIndex = 45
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
        Me.Comlisto.Location = New System.Drawing.Point(99, 122)
        Me.Comlisto.MaxDropDownItems = 10
        Me.Comlisto.Name = "Comlisto"
        Me.Comlisto.Size = New System.Drawing.Size(112, 21)
        Me.Comlisto.TabIndex = 44
        '
        'combardt
        '
        Me.combardt.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combardt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combardt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.combardt.ImageList = Nothing
        Me.combardt.Indent = 0
        Me.combardt.ItemHeight = 15
        Me.combardt.Location = New System.Drawing.Point(244, 73)
        Me.combardt.MaxDropDownItems = 5
        Me.combardt.Name = "combardt"
        Me.combardt.Size = New System.Drawing.Size(112, 21)
        Me.combardt.TabIndex = 28
        '
        'combarlt
        '
        Me.combarlt.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combarlt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combarlt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.combarlt.ImageList = Nothing
        Me.combarlt.Indent = 0
        Me.combarlt.ItemHeight = 15
        Me.combarlt.Location = New System.Drawing.Point(244, 48)
        Me.combarlt.MaxDropDownItems = 5
        Me.combarlt.Name = "combarlt"
        Me.combarlt.Size = New System.Drawing.Size(112, 21)
        Me.combarlt.TabIndex = 27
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
        Me.comcolt.Location = New System.Drawing.Point(244, 24)
        Me.comcolt.MaxDropDownItems = 5
        Me.comcolt.Name = "comcolt"
        Me.comcolt.Size = New System.Drawing.Size(112, 21)
        Me.comcolt.TabIndex = 26
        '
        'Comarfon
        '
        Me.Comarfon.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Comarfon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comarfon.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Comarfon.ImageList = Nothing
        Me.Comarfon.Indent = 0
        Me.Comarfon.ItemHeight = 15
        Me.Comarfon.Location = New System.Drawing.Point(99, 173)
        Me.Comarfon.MaxDropDownItems = 10
        Me.Comarfon.Name = "Comarfon"
        Me.Comarfon.Size = New System.Drawing.Size(112, 21)
        Me.Comarfon.TabIndex = 25
        '
        'comfc
        '
        Me.comfc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comfc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comfc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.comfc.ImageList = Nothing
        Me.comfc.Indent = 0
        Me.comfc.ItemHeight = 15
        Me.comfc.Location = New System.Drawing.Point(99, 147)
        Me.comfc.MaxDropDownItems = 10
        Me.comfc.Name = "comfc"
        Me.comfc.Size = New System.Drawing.Size(112, 21)
        Me.comfc.TabIndex = 24
        '
        'comdimc
        '
        Me.comdimc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comdimc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comdimc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.comdimc.ImageList = Nothing
        Me.comdimc.Indent = 0
        Me.comdimc.ItemHeight = 15
        Me.comdimc.Location = New System.Drawing.Point(99, 96)
        Me.comdimc.MaxDropDownItems = 10
        Me.comdimc.Name = "comdimc"
        Me.comdimc.Size = New System.Drawing.Size(112, 21)
        Me.comdimc.TabIndex = 23
        '
        'combardc
        '
        Me.combardc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combardc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combardc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.combardc.ImageList = Nothing
        Me.combardc.Indent = 0
        Me.combardc.ItemHeight = 15
        Me.combardc.Location = New System.Drawing.Point(99, 73)
        Me.combardc.MaxDropDownItems = 10
        Me.combardc.Name = "combardc"
        Me.combardc.Size = New System.Drawing.Size(112, 21)
        Me.combardc.TabIndex = 22
        '
        'combarlc
        '
        Me.combarlc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combarlc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combarlc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.combarlc.ImageList = Nothing
        Me.combarlc.Indent = 0
        Me.combarlc.ItemHeight = 15
        Me.combarlc.Location = New System.Drawing.Point(99, 48)
        Me.combarlc.MaxDropDownItems = 10
        Me.combarlc.Name = "combarlc"
        Me.combarlc.Size = New System.Drawing.Size(112, 21)
        Me.combarlc.TabIndex = 21
        '
        'comcolc
        '
        Me.comcolc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comcolc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comcolc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.comcolc.ImageList = Nothing
        Me.comcolc.Indent = 0
        Me.comcolc.ItemHeight = 15
        Me.comcolc.Location = New System.Drawing.Point(99, 24)
        Me.comcolc.MaxDropDownItems = 10
        Me.comcolc.Name = "comcolc"
        Me.comcolc.Size = New System.Drawing.Size(112, 21)
        Me.comcolc.TabIndex = 20
        '
        'Comlisto8
        '
        Me.Comlisto8.FormattingEnabled = True
        Me.Comlisto8.Location = New System.Drawing.Point(99, 122)
        Me.Comlisto8.Name = "Comlisto8"
        Me.Comlisto8.Size = New System.Drawing.Size(17, 21)
        Me.Comlisto8.TabIndex = 43
        Me.Comlisto8.Text = "40"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(6, 130)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(45, 13)
        Me.Label56.TabIndex = 42
        Me.Label56.Text = "لیستوفر"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(190, 208)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(45, 13)
        Me.Label50.TabIndex = 37
        Me.Label50.Text = "Sample:"
        Me.Label50.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(378, 154)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(31, 13)
        Me.Label38.TabIndex = 36
        Me.Label38.Text = "اندازه"
        '
        'comffont
        '
        Me.comffont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comffont.FormattingEnabled = True
        Me.comffont.Items.AddRange(New Object() {"arial.vcf", "complex.vcf", "courier.vcf", "gothice.vcf", "gothicg.vcf", "isocp.vcf", "italic.vcf", "italicc.vcf", "italict.vcf", "monotxt.vcf", "parsek1.vcf", "romanc.vcf", "romand.vcf", "romans.vcf", "romant.vcf", "scriptc.vcf", "scripts.vcf", "simplex.vcf", "times.vcf", "txt.vcf", "Xpressive.vcf"})
        Me.comffont.Location = New System.Drawing.Point(241, 147)
        Me.comffont.Name = "comffont"
        Me.comffont.Size = New System.Drawing.Size(112, 21)
        Me.comffont.TabIndex = 30
        '
        'Comarfon8
        '
        Me.Comarfon8.FormattingEnabled = True
        Me.Comarfon8.Location = New System.Drawing.Point(102, 173)
        Me.Comarfon8.Name = "Comarfon8"
        Me.Comarfon8.Size = New System.Drawing.Size(19, 21)
        Me.Comarfon8.TabIndex = 18
        Me.Comarfon8.Text = "150"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(3, 180)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 13)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "فونت آرماتورها"
        '
        'comfc8
        '
        Me.comfc8.FormattingEnabled = True
        Me.comfc8.Location = New System.Drawing.Point(100, 147)
        Me.comfc8.Name = "comfc8"
        Me.comfc8.Size = New System.Drawing.Size(19, 21)
        Me.comfc8.TabIndex = 15
        Me.comfc8.Text = "7"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(6, 154)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "فونت"
        '
        'comdimc8
        '
        Me.comdimc8.FormattingEnabled = True
        Me.comdimc8.Location = New System.Drawing.Point(102, 96)
        Me.comdimc8.Name = "comdimc8"
        Me.comdimc8.Size = New System.Drawing.Size(19, 21)
        Me.comdimc8.TabIndex = 12
        Me.comdimc8.Text = "3"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(6, 104)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "خطوط اندازه"
        '
        'combardt88
        '
        Me.combardt88.FormattingEnabled = True
        Me.combardt88.Location = New System.Drawing.Point(249, 73)
        Me.combardt88.Name = "combardt88"
        Me.combardt88.Size = New System.Drawing.Size(21, 21)
        Me.combardt88.TabIndex = 10
        Me.combardt88.Text = "20"
        '
        'combardc8
        '
        Me.combardc8.FormattingEnabled = True
        Me.combardc8.Location = New System.Drawing.Point(100, 73)
        Me.combardc8.Name = "combardc8"
        Me.combardc8.Size = New System.Drawing.Size(19, 21)
        Me.combardc8.TabIndex = 9
        Me.combardc8.Text = "21"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(6, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "خاموت"
        '
        'combarlt88
        '
        Me.combarlt88.FormattingEnabled = True
        Me.combarlt88.Location = New System.Drawing.Point(249, 48)
        Me.combarlt88.Name = "combarlt88"
        Me.combarlt88.Size = New System.Drawing.Size(21, 21)
        Me.combarlt88.TabIndex = 7
        Me.combarlt88.Text = "30"
        '
        'combarlc8
        '
        Me.combarlc8.FormattingEnabled = True
        Me.combarlc8.Location = New System.Drawing.Point(102, 48)
        Me.combarlc8.Name = "combarlc8"
        Me.combarlc8.Size = New System.Drawing.Size(18, 21)
        Me.combarlc8.TabIndex = 6
        Me.combarlc8.Text = "31"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(6, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "آرماتور طولی"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(257, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 13)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "ضخامت خطوط"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(138, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = " رنگ "
        '
        'comcolt88
        '
        Me.comcolt88.Enabled = False
        Me.comcolt88.FormattingEnabled = True
        Me.comcolt88.Location = New System.Drawing.Point(249, 24)
        Me.comcolt88.Name = "comcolt88"
        Me.comcolt88.Size = New System.Drawing.Size(21, 21)
        Me.comcolt88.TabIndex = 2
        Me.comcolt88.Text = "10"
        '
        'comcolc8
        '
        Me.comcolc8.FormattingEnabled = True
        Me.comcolc8.Location = New System.Drawing.Point(102, 24)
        Me.comcolc8.Name = "comcolc8"
        Me.comcolc8.Size = New System.Drawing.Size(18, 21)
        Me.comcolc8.TabIndex = 1
        Me.comcolc8.Text = "84"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(6, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(19, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "تیر"
        '
        'PictureBox_font
        '
        Me.PictureBox_font.Location = New System.Drawing.Point(244, 175)
        Me.PictureBox_font.Name = "PictureBox_font"
        Me.PictureBox_font.Size = New System.Drawing.Size(199, 37)
        Me.PictureBox_font.TabIndex = 38
        Me.PictureBox_font.TabStop = False
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage10.Controls.Add(Me.GroupBox13)
        Me.TabPage10.Controls.Add(Me.GroupBox12)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage10.Size = New System.Drawing.Size(673, 386)
        Me.TabPage10.TabIndex = 6
        Me.TabPage10.Text = "طول خم"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label57)
        Me.GroupBox13.Controls.Add(Me.Label58)
        Me.GroupBox13.Controls.Add(Me.Label59)
        Me.GroupBox13.Controls.Add(Me.Label60)
        Me.GroupBox13.Controls.Add(Me.Label61)
        Me.GroupBox13.Controls.Add(Me.Label62)
        Me.GroupBox13.Controls.Add(Me.txt_2_db135)
        Me.GroupBox13.Controls.Add(Me.txt_1_db135)
        Me.GroupBox13.Location = New System.Drawing.Point(18, 142)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(527, 78)
        Me.GroupBox13.TabIndex = 3
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "خم 135 درجه"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Location = New System.Drawing.Point(362, 36)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(11, 13)
        Me.Label57.TabIndex = 7
        Me.Label57.Text = ","
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Location = New System.Drawing.Point(463, 36)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(11, 13)
        Me.Label58.TabIndex = 6
        Me.Label58.Text = ")"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Location = New System.Drawing.Point(259, 34)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(11, 13)
        Me.Label59.TabIndex = 5
        Me.Label59.Text = "("
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Location = New System.Drawing.Point(432, 36)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(23, 13)
        Me.Label60.TabIndex = 4
        Me.Label60.Text = "mm"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Location = New System.Drawing.Point(326, 36)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(28, 13)
        Me.Label61.TabIndex = 3
        Me.Label61.Text = "* db"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Location = New System.Drawing.Point(224, 34)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(27, 13)
        Me.Label62.TabIndex = 2
        Me.Label62.Text = "Max"
        '
        'txt_2_db135
        '
        Me.txt_2_db135.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_2_db135.Location = New System.Drawing.Point(381, 32)
        Me.txt_2_db135.Name = "txt_2_db135"
        Me.txt_2_db135.Size = New System.Drawing.Size(44, 21)
        Me.txt_2_db135.TabIndex = 1
        Me.txt_2_db135.Text = "75"
        '
        'txt_1_db135
        '
        Me.txt_1_db135.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_1_db135.Location = New System.Drawing.Point(281, 32)
        Me.txt_1_db135.Name = "txt_1_db135"
        Me.txt_1_db135.Size = New System.Drawing.Size(44, 21)
        Me.txt_1_db135.TabIndex = 0
        Me.txt_1_db135.Text = "9"
        '
        'GroupBox12
        '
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
        Me.GroupBox12.Controls.Add(Me.Label75)
        Me.GroupBox12.Controls.Add(Me.Label76)
        Me.GroupBox12.Controls.Add(Me.Label77)
        Me.GroupBox12.Controls.Add(Me.Label78)
        Me.GroupBox12.Controls.Add(Me.Label79)
        Me.GroupBox12.Controls.Add(Me.Label80)
        Me.GroupBox12.Controls.Add(Me.txt_2_db90)
        Me.GroupBox12.Controls.Add(Me.txt_1_db90)
        Me.GroupBox12.Location = New System.Drawing.Point(18, 16)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(527, 121)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "خم 90 درجه"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Location = New System.Drawing.Point(192, 67)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(18, 13)
        Me.Label66.TabIndex = 31
        Me.Label66.Text = "→"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Location = New System.Drawing.Point(95, 66)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(30, 13)
        Me.Label67.TabIndex = 30
        Me.Label67.Text = "db >"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Location = New System.Drawing.Point(68, 66)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(27, 13)
        Me.Label68.TabIndex = 29
        Me.Label68.Text = "For:"
        '
        'TextBox6
        '
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox6.Location = New System.Drawing.Point(142, 63)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(44, 21)
        Me.TextBox6.TabIndex = 28
        Me.TextBox6.Text = "16"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Location = New System.Drawing.Point(362, 67)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(11, 13)
        Me.Label69.TabIndex = 27
        Me.Label69.Text = ","
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Location = New System.Drawing.Point(463, 67)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(11, 13)
        Me.Label70.TabIndex = 26
        Me.Label70.Text = ")"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Location = New System.Drawing.Point(259, 66)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(11, 13)
        Me.Label71.TabIndex = 25
        Me.Label71.Text = "("
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Location = New System.Drawing.Point(432, 67)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(23, 13)
        Me.Label72.TabIndex = 24
        Me.Label72.Text = "mm"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Location = New System.Drawing.Point(326, 67)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(28, 13)
        Me.Label73.TabIndex = 23
        Me.Label73.Text = "* db"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Location = New System.Drawing.Point(224, 66)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(27, 13)
        Me.Label74.TabIndex = 22
        Me.Label74.Text = "Max"
        '
        'txt_4_db90
        '
        Me.txt_4_db90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_4_db90.Location = New System.Drawing.Point(381, 63)
        Me.txt_4_db90.Name = "txt_4_db90"
        Me.txt_4_db90.Size = New System.Drawing.Size(44, 21)
        Me.txt_4_db90.TabIndex = 21
        Me.txt_4_db90.Text = "75"
        '
        'txt_3_db90
        '
        Me.txt_3_db90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_3_db90.Location = New System.Drawing.Point(281, 63)
        Me.txt_3_db90.Name = "txt_3_db90"
        Me.txt_3_db90.Size = New System.Drawing.Size(44, 21)
        Me.txt_3_db90.TabIndex = 20
        Me.txt_3_db90.Text = "16"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Location = New System.Drawing.Point(192, 41)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(18, 13)
        Me.Label65.TabIndex = 19
        Me.Label65.Text = "→"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Location = New System.Drawing.Point(95, 40)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(30, 13)
        Me.Label63.TabIndex = 18
        Me.Label63.Text = "db ≤"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Location = New System.Drawing.Point(68, 40)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(27, 13)
        Me.Label64.TabIndex = 17
        Me.Label64.Text = "For:"
        '
        'txt_db90_m
        '
        Me.txt_db90_m.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_db90_m.Location = New System.Drawing.Point(142, 37)
        Me.txt_db90_m.Name = "txt_db90_m"
        Me.txt_db90_m.Size = New System.Drawing.Size(44, 21)
        Me.txt_db90_m.TabIndex = 16
        Me.txt_db90_m.Text = "16"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Location = New System.Drawing.Point(362, 41)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(11, 13)
        Me.Label75.TabIndex = 15
        Me.Label75.Text = ","
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Location = New System.Drawing.Point(463, 41)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(11, 13)
        Me.Label76.TabIndex = 14
        Me.Label76.Text = ")"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Location = New System.Drawing.Point(259, 40)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(11, 13)
        Me.Label77.TabIndex = 13
        Me.Label77.Text = "("
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Location = New System.Drawing.Point(432, 41)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(23, 13)
        Me.Label78.TabIndex = 12
        Me.Label78.Text = "mm"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Location = New System.Drawing.Point(326, 41)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(28, 13)
        Me.Label79.TabIndex = 11
        Me.Label79.Text = "* db"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Location = New System.Drawing.Point(224, 40)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(27, 13)
        Me.Label80.TabIndex = 10
        Me.Label80.Text = "Max"
        '
        'txt_2_db90
        '
        Me.txt_2_db90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_2_db90.Location = New System.Drawing.Point(381, 37)
        Me.txt_2_db90.Name = "txt_2_db90"
        Me.txt_2_db90.Size = New System.Drawing.Size(44, 21)
        Me.txt_2_db90.TabIndex = 9
        Me.txt_2_db90.Text = "75"
        '
        'txt_1_db90
        '
        Me.txt_1_db90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_1_db90.Location = New System.Drawing.Point(281, 37)
        Me.txt_1_db90.Name = "txt_1_db90"
        Me.txt_1_db90.Size = New System.Drawing.Size(44, 21)
        Me.txt_1_db90.TabIndex = 8
        Me.txt_1_db90.Text = "9"
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage12.Controls.Add(Me.chk_draw_overlap_dim)
        Me.TabPage12.Controls.Add(Me.GroupBox20)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage12.Size = New System.Drawing.Size(673, 386)
        Me.TabPage12.TabIndex = 8
        Me.TabPage12.Text = "طول همپوشانی"
        '
        'chk_draw_overlap_dim
        '
        Me.chk_draw_overlap_dim.AutoSize = True
        Me.chk_draw_overlap_dim.Location = New System.Drawing.Point(13, 330)
        Me.chk_draw_overlap_dim.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chk_draw_overlap_dim.Name = "chk_draw_overlap_dim"
        Me.chk_draw_overlap_dim.Size = New System.Drawing.Size(206, 17)
        Me.chk_draw_overlap_dim.TabIndex = 1
        Me.chk_draw_overlap_dim.Text = "نمایش اندازه گذاری ها در مقاطع عرضی"
        Me.chk_draw_overlap_dim.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.DG_overlap_beam)
        Me.GroupBox20.Location = New System.Drawing.Point(10, 6)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(639, 319)
        Me.GroupBox20.TabIndex = 0
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "طول همپوشانی میلگرد ها در وصله تیر ها"
        '
        'DG_overlap_beam
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DG_overlap_beam.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DG_overlap_beam.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DG_overlap_beam.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = "0"
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DG_overlap_beam.DefaultCellStyle = DataGridViewCellStyle3
        Me.DG_overlap_beam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG_overlap_beam.Location = New System.Drawing.Point(3, 17)
        Me.DG_overlap_beam.Name = "DG_overlap_beam"
        Me.DG_overlap_beam.Size = New System.Drawing.Size(633, 299)
        Me.DG_overlap_beam.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.LightGray
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage5.Size = New System.Drawing.Size(673, 386)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "ضوابط آئیین نامه"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.txt_zavabet)
        Me.GroupBox3.Controls.Add(Me.GroupBox11)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.Lblcom)
        Me.GroupBox3.Controls.Add(Me.Cfk_nkh)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.txtphikh)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.RB_karbar)
        Me.GroupBox3.Controls.Add(Me.RB_motevaset)
        Me.GroupBox3.Controls.Add(Me.RB_zyad)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(667, 380)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "انتخاب نحوه خاموت گذاری در تیر ها"
        '
        'txt_zavabet
        '
        Me.txt_zavabet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_zavabet.Location = New System.Drawing.Point(320, 14)
        Me.txt_zavabet.Multiline = True
        Me.txt_zavabet.Name = "txt_zavabet"
        Me.txt_zavabet.ReadOnly = True
        Me.txt_zavabet.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_zavabet.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_zavabet.Size = New System.Drawing.Size(204, 84)
        Me.txt_zavabet.TabIndex = 68
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label52)
        Me.GroupBox11.Controls.Add(Me.txt_khl_round)
        Me.GroupBox11.Controls.Add(Me.Label53)
        Me.GroupBox11.Controls.Add(Me.txt_kh_round)
        Me.GroupBox11.Controls.Add(Me.Label54)
        Me.GroupBox11.Controls.Add(Me.txt_T_round)
        Me.GroupBox11.Controls.Add(Me.Label55)
        Me.GroupBox11.Controls.Add(Me.txt_c_round)
        Me.GroupBox11.Location = New System.Drawing.Point(20, 161)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(503, 133)
        Me.GroupBox11.TabIndex = 67
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "رند کردن طول ها"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(6, 100)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(182, 13)
        Me.Label52.TabIndex = 70
        Me.Label52.Text = " ضریب رند کردن طول بحرانی خاموت ها"
        '
        'txt_khl_round
        '
        Me.txt_khl_round.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_khl_round.Location = New System.Drawing.Point(244, 98)
        Me.txt_khl_round.Name = "txt_khl_round"
        Me.txt_khl_round.Size = New System.Drawing.Size(50, 21)
        Me.txt_khl_round.TabIndex = 71
        Me.txt_khl_round.Text = "2.5"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Location = New System.Drawing.Point(6, 74)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(155, 13)
        Me.Label53.TabIndex = 68
        Me.Label53.Text = " ضریب رند کردن فاصله خاموت ها"
        '
        'txt_kh_round
        '
        Me.txt_kh_round.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_kh_round.Location = New System.Drawing.Point(244, 71)
        Me.txt_kh_round.Name = "txt_kh_round"
        Me.txt_kh_round.Size = New System.Drawing.Size(50, 21)
        Me.txt_kh_round.TabIndex = 69
        Me.txt_kh_round.Text = "2.5"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Location = New System.Drawing.Point(6, 49)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(149, 13)
        Me.Label54.TabIndex = 66
        Me.Label54.Text = " ضریب رند کردن طول تقویتی ها"
        '
        'txt_T_round
        '
        Me.txt_T_round.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_T_round.Location = New System.Drawing.Point(244, 46)
        Me.txt_T_round.Name = "txt_T_round"
        Me.txt_T_round.Size = New System.Drawing.Size(50, 21)
        Me.txt_T_round.TabIndex = 67
        Me.txt_T_round.Text = "5"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Location = New System.Drawing.Point(10, 23)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(95, 13)
        Me.Label55.TabIndex = 63
        Me.Label55.Text = "ضریب رند کردن کاور"
        '
        'txt_c_round
        '
        Me.txt_c_round.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_c_round.Location = New System.Drawing.Point(244, 20)
        Me.txt_c_round.Name = "txt_c_round"
        Me.txt_c_round.Size = New System.Drawing.Size(50, 21)
        Me.txt_c_round.TabIndex = 64
        Me.txt_c_round.Text = "0.5"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.ForeColor = System.Drawing.Color.Gray
        Me.Label51.Location = New System.Drawing.Point(17, 140)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(475, 13)
        Me.Label51.TabIndex = 60
        Me.Label51.Text = "______________________________________________________________________________"
        '
        'Lblcom
        '
        Me.Lblcom.AutoSize = True
        Me.Lblcom.Location = New System.Drawing.Point(276, 178)
        Me.Lblcom.Name = "Lblcom"
        Me.Lblcom.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lblcom.Size = New System.Drawing.Size(0, 13)
        Me.Lblcom.TabIndex = 59
        '
        'Cfk_nkh
        '
        Me.Cfk_nkh.AutoSize = True
        Me.Cfk_nkh.Location = New System.Drawing.Point(222, 123)
        Me.Cfk_nkh.Name = "Cfk_nkh"
        Me.Cfk_nkh.Size = New System.Drawing.Size(156, 17)
        Me.Cfk_nkh.TabIndex = 58
        Me.Cfk_nkh.Text = "ترسیم تعداد خاموت مورد نیاز"
        Me.Cfk_nkh.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(14, 122)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(75, 13)
        Me.Label39.TabIndex = 57
        Me.Label39.Text = "قطر خاموت ها "
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(166, 122)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(26, 13)
        Me.Label40.TabIndex = 56
        Me.Label40.Text = " mm"
        '
        'txtphikh
        '
        Me.txtphikh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtphikh.Location = New System.Drawing.Point(115, 119)
        Me.txtphikh.Name = "txtphikh"
        Me.txtphikh.Size = New System.Drawing.Size(44, 21)
        Me.txtphikh.TabIndex = 55
        Me.txtphikh.Text = "10"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.Color.Gray
        Me.Label37.Location = New System.Drawing.Point(17, 101)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(475, 13)
        Me.Label37.TabIndex = 41
        Me.Label37.Text = "______________________________________________________________________________"
        '
        'RB_karbar
        '
        Me.RB_karbar.AutoSize = True
        Me.RB_karbar.BackColor = System.Drawing.Color.Transparent
        Me.RB_karbar.Location = New System.Drawing.Point(16, 42)
        Me.RB_karbar.Name = "RB_karbar"
        Me.RB_karbar.Size = New System.Drawing.Size(221, 17)
        Me.RB_karbar.TabIndex = 17
        Me.RB_karbar.Text = "رعایت پارامتر های معرفی شده توسط کاربر"
        Me.RB_karbar.UseVisualStyleBackColor = False
        '
        'RB_motevaset
        '
        Me.RB_motevaset.AutoSize = True
        Me.RB_motevaset.BackColor = System.Drawing.Color.Transparent
        Me.RB_motevaset.Checked = True
        Me.RB_motevaset.Location = New System.Drawing.Point(16, 20)
        Me.RB_motevaset.Name = "RB_motevaset"
        Me.RB_motevaset.Size = New System.Drawing.Size(263, 17)
        Me.RB_motevaset.TabIndex = 15
        Me.RB_motevaset.TabStop = True
        Me.RB_motevaset.Text = "رعایت ضوابط سازه های با شکل پذیری متوسط و زیاد"
        Me.RB_motevaset.UseVisualStyleBackColor = False
        '
        'RB_zyad
        '
        Me.RB_zyad.AutoSize = True
        Me.RB_zyad.BackColor = System.Drawing.Color.Transparent
        Me.RB_zyad.Location = New System.Drawing.Point(17, 64)
        Me.RB_zyad.Name = "RB_zyad"
        Me.RB_zyad.Size = New System.Drawing.Size(218, 17)
        Me.RB_zyad.TabIndex = 16
        Me.RB_zyad.Text = "رعایت ضوابط سازه های با شکل پذیری زیاد"
        Me.RB_zyad.UseVisualStyleBackColor = False
        Me.RB_zyad.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.CHK_kh_pa1)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage4.Size = New System.Drawing.Size(673, 386)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "خاموت ها"
        '
        'CHK_kh_pa1
        '
        Me.CHK_kh_pa1.AutoSize = True
        Me.CHK_kh_pa1.Location = New System.Drawing.Point(12, 7)
        Me.CHK_kh_pa1.Name = "CHK_kh_pa1"
        Me.CHK_kh_pa1.Size = New System.Drawing.Size(225, 17)
        Me.CHK_kh_pa1.TabIndex = 19
        Me.CHK_kh_pa1.Text = " رعایت پارامتر های معرفی شده توسط کاربر"
        Me.CHK_kh_pa1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TabControl2)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 29)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(538, 262)
        Me.GroupBox4.TabIndex = 47
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "پارامتر های معرفی شده توسط کاربر "
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Location = New System.Drawing.Point(13, 17)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(512, 240)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.GroupBox8)
        Me.TabPage6.Controls.Add(Me.GroupBox5)
        Me.TabPage6.Controls.Add(Me.Label25)
        Me.TabPage6.Controls.Add(Me.Label26)
        Me.TabPage6.Controls.Add(Me.txtlh3)
        Me.TabPage6.Controls.Add(Me.Label29)
        Me.TabPage6.Controls.Add(Me.Label30)
        Me.TabPage6.Controls.Add(Me.txtkh3)
        Me.TabPage6.Controls.Add(Me.Label41)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage6.Size = New System.Drawing.Size(504, 214)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "خاموت ابتدای تیر"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Rb_kh_d1)
        Me.GroupBox8.Controls.Add(Me.Rb_kh_m1)
        Me.GroupBox8.Location = New System.Drawing.Point(227, 94)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(206, 57)
        Me.GroupBox8.TabIndex = 57
        Me.GroupBox8.TabStop = False
        '
        'Rb_kh_d1
        '
        Me.Rb_kh_d1.AutoSize = True
        Me.Rb_kh_d1.BackColor = System.Drawing.Color.Transparent
        Me.Rb_kh_d1.Location = New System.Drawing.Point(6, 32)
        Me.Rb_kh_d1.Name = "Rb_kh_d1"
        Me.Rb_kh_d1.Size = New System.Drawing.Size(146, 17)
        Me.Rb_kh_d1.TabIndex = 2
        Me.Rb_kh_d1.Text = "نسبت به ارتفاع موثر مقطع"
        Me.Rb_kh_d1.UseVisualStyleBackColor = False
        '
        'Rb_kh_m1
        '
        Me.Rb_kh_m1.AutoSize = True
        Me.Rb_kh_m1.BackColor = System.Drawing.Color.Transparent
        Me.Rb_kh_m1.Checked = True
        Me.Rb_kh_m1.Location = New System.Drawing.Point(6, 11)
        Me.Rb_kh_m1.Name = "Rb_kh_m1"
        Me.Rb_kh_m1.Size = New System.Drawing.Size(87, 17)
        Me.Rb_kh_m1.TabIndex = 0
        Me.Rb_kh_m1.TabStop = True
        Me.Rb_kh_m1.Text = "طول مستقیم"
        Me.Rb_kh_m1.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RB_h)
        Me.GroupBox5.Controls.Add(Me.RB_L)
        Me.GroupBox5.Controls.Add(Me.RB_mo)
        Me.GroupBox5.Location = New System.Drawing.Point(227, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(206, 82)
        Me.GroupBox5.TabIndex = 48
        Me.GroupBox5.TabStop = False
        '
        'RB_h
        '
        Me.RB_h.AutoSize = True
        Me.RB_h.BackColor = System.Drawing.Color.Transparent
        Me.RB_h.Checked = True
        Me.RB_h.Location = New System.Drawing.Point(6, 55)
        Me.RB_h.Name = "RB_h"
        Me.RB_h.Size = New System.Drawing.Size(124, 17)
        Me.RB_h.TabIndex = 2
        Me.RB_h.TabStop = True
        Me.RB_h.Text = "نسبت به ارتفاع مقطع"
        Me.RB_h.UseVisualStyleBackColor = False
        '
        'RB_L
        '
        Me.RB_L.AutoSize = True
        Me.RB_L.BackColor = System.Drawing.Color.Transparent
        Me.RB_L.Location = New System.Drawing.Point(6, 36)
        Me.RB_L.Name = "RB_L"
        Me.RB_L.Size = New System.Drawing.Size(103, 17)
        Me.RB_L.TabIndex = 1
        Me.RB_L.Text = "نسبت به طول تیر"
        Me.RB_L.UseVisualStyleBackColor = False
        '
        'RB_mo
        '
        Me.RB_mo.AutoSize = True
        Me.RB_mo.BackColor = System.Drawing.Color.Transparent
        Me.RB_mo.Location = New System.Drawing.Point(6, 16)
        Me.RB_mo.Name = "RB_mo"
        Me.RB_mo.Size = New System.Drawing.Size(87, 17)
        Me.RB_mo.TabIndex = 0
        Me.RB_mo.Text = "طول مستقیم"
        Me.RB_mo.UseVisualStyleBackColor = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(6, 103)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(81, 13)
        Me.Label25.TabIndex = 52
        Me.Label25.Text = "فاصله خاموت ها"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(170, 106)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(23, 13)
        Me.Label26.TabIndex = 51
        Me.Label26.Text = " cm"
        '
        'txtlh3
        '
        Me.txtlh3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtlh3.Location = New System.Drawing.Point(121, 103)
        Me.txtlh3.Name = "txtlh3"
        Me.txtlh3.Size = New System.Drawing.Size(44, 21)
        Me.txtlh3.TabIndex = 50
        Me.txtlh3.Text = "10"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(6, 36)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(87, 13)
        Me.Label29.TabIndex = 49
        Me.Label29.Text = "طول ناحیه بحرانی"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(170, 36)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(26, 13)
        Me.Label30.TabIndex = 48
        Me.Label30.Text = " * D"
        '
        'txtkh3
        '
        Me.txtkh3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkh3.Location = New System.Drawing.Point(121, 32)
        Me.txtkh3.Name = "txtkh3"
        Me.txtkh3.Size = New System.Drawing.Size(44, 21)
        Me.txtkh3.TabIndex = 46
        Me.txtkh3.Text = "2"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(3, 3)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(84, 13)
        Me.Label41.TabIndex = 45
        Me.Label41.Text = "خاموت ابتدای تیر"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.Transparent
        Me.TabPage7.Controls.Add(Me.GroupBox7)
        Me.TabPage7.Controls.Add(Me.Label27)
        Me.TabPage7.Controls.Add(Me.Label28)
        Me.TabPage7.Controls.Add(Me.txtlh2)
        Me.TabPage7.Controls.Add(Me.Label31)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage7.Size = New System.Drawing.Size(504, 214)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "خاموت وسط تیر"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Rb_kh_dv)
        Me.GroupBox7.Controls.Add(Me.Rb_kh_mv)
        Me.GroupBox7.Location = New System.Drawing.Point(227, 94)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(206, 57)
        Me.GroupBox7.TabIndex = 57
        Me.GroupBox7.TabStop = False
        '
        'Rb_kh_dv
        '
        Me.Rb_kh_dv.AutoSize = True
        Me.Rb_kh_dv.BackColor = System.Drawing.Color.Transparent
        Me.Rb_kh_dv.Location = New System.Drawing.Point(6, 32)
        Me.Rb_kh_dv.Name = "Rb_kh_dv"
        Me.Rb_kh_dv.Size = New System.Drawing.Size(146, 17)
        Me.Rb_kh_dv.TabIndex = 2
        Me.Rb_kh_dv.Text = "نسبت به ارتفاع موثر مقطع"
        Me.Rb_kh_dv.UseVisualStyleBackColor = False
        '
        'Rb_kh_mv
        '
        Me.Rb_kh_mv.AutoSize = True
        Me.Rb_kh_mv.BackColor = System.Drawing.Color.Transparent
        Me.Rb_kh_mv.Checked = True
        Me.Rb_kh_mv.Location = New System.Drawing.Point(6, 11)
        Me.Rb_kh_mv.Name = "Rb_kh_mv"
        Me.Rb_kh_mv.Size = New System.Drawing.Size(87, 17)
        Me.Rb_kh_mv.TabIndex = 0
        Me.Rb_kh_mv.TabStop = True
        Me.Rb_kh_mv.Text = "طول مستقیم"
        Me.Rb_kh_mv.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(6, 103)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(81, 13)
        Me.Label27.TabIndex = 50
        Me.Label27.Text = "فاصله خاموت ها"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(170, 106)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(23, 13)
        Me.Label28.TabIndex = 49
        Me.Label28.Text = " cm"
        '
        'txtlh2
        '
        Me.txtlh2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtlh2.Location = New System.Drawing.Point(121, 103)
        Me.txtlh2.Name = "txtlh2"
        Me.txtlh2.Size = New System.Drawing.Size(44, 21)
        Me.txtlh2.TabIndex = 48
        Me.txtlh2.Text = "20"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(3, 3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(79, 13)
        Me.Label31.TabIndex = 47
        Me.Label31.Text = "خاموت وسط تیر"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage8.Controls.Add(Me.GroupBox9)
        Me.TabPage8.Controls.Add(Me.GroupBox6)
        Me.TabPage8.Controls.Add(Me.Label32)
        Me.TabPage8.Controls.Add(Me.Label33)
        Me.TabPage8.Controls.Add(Me.txtlh1)
        Me.TabPage8.Controls.Add(Me.Label34)
        Me.TabPage8.Controls.Add(Me.Label35)
        Me.TabPage8.Controls.Add(Me.txtkh1)
        Me.TabPage8.Controls.Add(Me.Label36)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage8.Size = New System.Drawing.Size(504, 214)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "خاموت انتهای تیر"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Rb_kh_d2)
        Me.GroupBox9.Controls.Add(Me.Rb_kh_m2)
        Me.GroupBox9.Location = New System.Drawing.Point(227, 94)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(206, 57)
        Me.GroupBox9.TabIndex = 56
        Me.GroupBox9.TabStop = False
        '
        'Rb_kh_d2
        '
        Me.Rb_kh_d2.AutoSize = True
        Me.Rb_kh_d2.BackColor = System.Drawing.Color.Transparent
        Me.Rb_kh_d2.Location = New System.Drawing.Point(6, 32)
        Me.Rb_kh_d2.Name = "Rb_kh_d2"
        Me.Rb_kh_d2.Size = New System.Drawing.Size(146, 17)
        Me.Rb_kh_d2.TabIndex = 2
        Me.Rb_kh_d2.Text = "نسبت به ارتفاع موثر مقطع"
        Me.Rb_kh_d2.UseVisualStyleBackColor = False
        '
        'Rb_kh_m2
        '
        Me.Rb_kh_m2.AutoSize = True
        Me.Rb_kh_m2.BackColor = System.Drawing.Color.Transparent
        Me.Rb_kh_m2.Checked = True
        Me.Rb_kh_m2.Location = New System.Drawing.Point(6, 11)
        Me.Rb_kh_m2.Name = "Rb_kh_m2"
        Me.Rb_kh_m2.Size = New System.Drawing.Size(87, 17)
        Me.Rb_kh_m2.TabIndex = 0
        Me.Rb_kh_m2.TabStop = True
        Me.Rb_kh_m2.Text = "طول مستقیم"
        Me.Rb_kh_m2.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RB_h2)
        Me.GroupBox6.Controls.Add(Me.RB_L2)
        Me.GroupBox6.Controls.Add(Me.RB_mo2)
        Me.GroupBox6.Location = New System.Drawing.Point(227, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(206, 82)
        Me.GroupBox6.TabIndex = 55
        Me.GroupBox6.TabStop = False
        '
        'RB_h2
        '
        Me.RB_h2.AutoSize = True
        Me.RB_h2.BackColor = System.Drawing.Color.Transparent
        Me.RB_h2.Checked = True
        Me.RB_h2.Location = New System.Drawing.Point(6, 55)
        Me.RB_h2.Name = "RB_h2"
        Me.RB_h2.Size = New System.Drawing.Size(124, 17)
        Me.RB_h2.TabIndex = 2
        Me.RB_h2.TabStop = True
        Me.RB_h2.Text = "نسبت به ارتفاع مقطع"
        Me.RB_h2.UseVisualStyleBackColor = False
        '
        'RB_L2
        '
        Me.RB_L2.AutoSize = True
        Me.RB_L2.BackColor = System.Drawing.Color.Transparent
        Me.RB_L2.Location = New System.Drawing.Point(6, 36)
        Me.RB_L2.Name = "RB_L2"
        Me.RB_L2.Size = New System.Drawing.Size(103, 17)
        Me.RB_L2.TabIndex = 1
        Me.RB_L2.Text = "نسبت به طول تیر"
        Me.RB_L2.UseVisualStyleBackColor = False
        '
        'RB_mo2
        '
        Me.RB_mo2.AutoSize = True
        Me.RB_mo2.BackColor = System.Drawing.Color.Transparent
        Me.RB_mo2.Location = New System.Drawing.Point(6, 16)
        Me.RB_mo2.Name = "RB_mo2"
        Me.RB_mo2.Size = New System.Drawing.Size(87, 17)
        Me.RB_mo2.TabIndex = 0
        Me.RB_mo2.Text = "طول مستقیم"
        Me.RB_mo2.UseVisualStyleBackColor = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(6, 103)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(81, 13)
        Me.Label32.TabIndex = 53
        Me.Label32.Text = "فاصله خاموت ها"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(170, 106)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(23, 13)
        Me.Label33.TabIndex = 52
        Me.Label33.Text = " cm"
        '
        'txtlh1
        '
        Me.txtlh1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtlh1.Location = New System.Drawing.Point(121, 103)
        Me.txtlh1.Name = "txtlh1"
        Me.txtlh1.Size = New System.Drawing.Size(44, 21)
        Me.txtlh1.TabIndex = 51
        Me.txtlh1.Text = "10"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(6, 36)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(87, 13)
        Me.Label34.TabIndex = 50
        Me.Label34.Text = "طول ناحیه بحرانی"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(170, 36)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(26, 13)
        Me.Label35.TabIndex = 49
        Me.Label35.Text = " * D"
        '
        'txtkh1
        '
        Me.txtkh1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkh1.Location = New System.Drawing.Point(121, 32)
        Me.txtkh1.Name = "txtkh1"
        Me.txtkh1.Size = New System.Drawing.Size(44, 21)
        Me.txtkh1.TabIndex = 47
        Me.txtkh1.Text = "2"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(3, 3)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(84, 13)
        Me.Label36.TabIndex = 46
        Me.Label36.Text = "خاموت انتهای تیر"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.BackgroundImage = My.Resources.Resources.main_1
        Me.TabPage3.Controls.Add(Me.RB_4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage3.Size = New System.Drawing.Size(673, 386)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "آرماتور سراسری"
        '
        'RB_4
        '
        Me.RB_4.BackColor = System.Drawing.SystemColors.Control
        Me.RB_4.Controls.Add(Me.GroupBox16)
        Me.RB_4.Controls.Add(Me.Label82)
        Me.RB_4.Controls.Add(Me.GroupBox2)
        Me.RB_4.Controls.Add(Me.RB4)
        Me.RB_4.Controls.Add(Me.Label49)
        Me.RB_4.Controls.Add(Me.Txtdarsad)
        Me.RB_4.Controls.Add(Me.Label48)
        Me.RB_4.Controls.Add(Me.RB3)
        Me.RB_4.Controls.Add(Me.Label2)
        Me.RB_4.Controls.Add(Me.Txtfy)
        Me.RB_4.Controls.Add(Me.RB2)
        Me.RB_4.Controls.Add(Me.RB1)
        Me.RB_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RB_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.RB_4.Location = New System.Drawing.Point(3, 3)
        Me.RB_4.Name = "RB_4"
        Me.RB_4.Size = New System.Drawing.Size(667, 380)
        Me.RB_4.TabIndex = 14
        Me.RB_4.TabStop = False
        Me.RB_4.Text = "روش تعیین آرماتور سراسری"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.ButtonX5)
        Me.GroupBox16.Controls.Add(Me.rb_taghviat_user)
        Me.GroupBox16.Controls.Add(Me.rb_taghviat_n)
        Me.GroupBox16.Controls.Add(Me.rb_taghviat_area)
        Me.GroupBox16.Location = New System.Drawing.Point(13, 116)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(525, 82)
        Me.GroupBox16.TabIndex = 46
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "آرماتور تقویتی"
        '
        'ButtonX5
        '
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX5.Location = New System.Drawing.Point(237, 55)
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Size = New System.Drawing.Size(282, 20)
        Me.ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX5.TabIndex = 47
        Me.ButtonX5.Text = "تعریف مقادیر آرماتور های تقویتی در بازه های مختلف"
        '
        'rb_taghviat_user
        '
        Me.rb_taghviat_user.AutoSize = True
        Me.rb_taghviat_user.BackColor = System.Drawing.Color.Transparent
        Me.rb_taghviat_user.Location = New System.Drawing.Point(10, 58)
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
        Me.rb_taghviat_n.Location = New System.Drawing.Point(10, 14)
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
        Me.rb_taghviat_area.Location = New System.Drawing.Point(10, 36)
        Me.rb_taghviat_area.Name = "rb_taghviat_area"
        Me.rb_taghviat_area.Size = New System.Drawing.Size(172, 17)
        Me.rb_taghviat_area.TabIndex = 45
        Me.rb_taghviat_area.Text = "درج مساحت آرماتور های تقویتی"
        Me.rb_taghviat_area.UseVisualStyleBackColor = False
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.ForeColor = System.Drawing.Color.Gray
        Me.Label82.Location = New System.Drawing.Point(20, 200)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(481, 13)
        Me.Label82.TabIndex = 43
        Me.Label82.Text = "_______________________________________________________________________________"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.asm_top)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.asm_bot)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Location = New System.Drawing.Point(13, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(525, 85)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(6, 49)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(150, 13)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "سطح مقطع حداقل آرماتور پایین"
        '
        'asm_top
        '
        Me.asm_top.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.asm_top.Location = New System.Drawing.Point(304, 21)
        Me.asm_top.Name = "asm_top"
        Me.asm_top.Size = New System.Drawing.Size(44, 21)
        Me.asm_top.TabIndex = 4
        Me.asm_top.Text = "5.08"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(6, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(142, 13)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "سطح مقطع حداقل آرماتور بالا"
        '
        'asm_bot
        '
        Me.asm_bot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.asm_bot.Location = New System.Drawing.Point(304, 46)
        Me.asm_bot.Name = "asm_bot"
        Me.asm_bot.Size = New System.Drawing.Size(44, 21)
        Me.asm_bot.TabIndex = 7
        Me.asm_bot.Text = "5.08"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(353, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(34, 13)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "cm^2"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(353, 46)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(34, 13)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "cm^2"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(218, 49)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(15, 13)
        Me.Label47.TabIndex = 19
        Me.Label47.Text = "Ø"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(169, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(15, 13)
        Me.Label42.TabIndex = 10
        Me.Label42.Text = "="
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(218, 24)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(15, 13)
        Me.Label46.TabIndex = 18
        Me.Label46.Text = "Ø"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(169, 49)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(15, 13)
        Me.Label43.TabIndex = 11
        Me.Label43.Text = "="
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(282, 49)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(15, 13)
        Me.Label45.TabIndex = 17
        Me.Label45.Text = "="
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(282, 24)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(15, 13)
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "="
        '
        'RB4
        '
        Me.RB4.AutoSize = True
        Me.RB4.BackColor = System.Drawing.Color.Transparent
        Me.RB4.Location = New System.Drawing.Point(22, 281)
        Me.RB4.Name = "RB4"
        Me.RB4.Size = New System.Drawing.Size(206, 17)
        Me.RB4.TabIndex = 41
        Me.RB4.Text = "تعیین آرماتور های سراسری توسط کاربر"
        Me.RB4.UseVisualStyleBackColor = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Gray
        Me.Label49.Location = New System.Drawing.Point(18, 101)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(481, 13)
        Me.Label49.TabIndex = 40
        Me.Label49.Text = "_______________________________________________________________________________"
        '
        'Txtdarsad
        '
        Me.Txtdarsad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtdarsad.Location = New System.Drawing.Point(279, 259)
        Me.Txtdarsad.Name = "Txtdarsad"
        Me.Txtdarsad.Size = New System.Drawing.Size(31, 21)
        Me.Txtdarsad.TabIndex = 22
        Me.Txtdarsad.Text = "60"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(355, 242)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(49, 13)
        Me.Label48.TabIndex = 21
        Me.Label48.Text = "kg/cm^2"
        '
        'RB3
        '
        Me.RB3.AutoSize = True
        Me.RB3.BackColor = System.Drawing.Color.Transparent
        Me.RB3.Checked = True
        Me.RB3.Location = New System.Drawing.Point(22, 260)
        Me.RB3.Name = "RB3"
        Me.RB3.Size = New System.Drawing.Size(343, 17)
        Me.RB3.TabIndex = 20
        Me.RB3.TabStop = True
        Me.RB3.Text = "در نظر گرفتن              درصد آرماتور ماکزیمم به عنوان آرماتور سراسری "
        Me.RB3.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(285, 240)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Fy="
        '
        'Txtfy
        '
        Me.Txtfy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtfy.Location = New System.Drawing.Point(314, 237)
        Me.Txtfy.Name = "Txtfy"
        Me.Txtfy.Size = New System.Drawing.Size(37, 21)
        Me.Txtfy.TabIndex = 2
        Me.Txtfy.Text = "4000"
        '
        'RB2
        '
        Me.RB2.AutoSize = True
        Me.RB2.BackColor = System.Drawing.Color.Transparent
        Me.RB2.Location = New System.Drawing.Point(22, 237)
        Me.RB2.Name = "RB2"
        Me.RB2.Size = New System.Drawing.Size(231, 17)
        Me.RB2.TabIndex = 1
        Me.RB2.Text = "قرار دادن آرماتور حداقل برای آرماتور سراسری"
        Me.RB2.UseVisualStyleBackColor = False
        '
        'RB1
        '
        Me.RB1.AutoSize = True
        Me.RB1.BackColor = System.Drawing.Color.Transparent
        Me.RB1.Location = New System.Drawing.Point(22, 216)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(204, 17)
        Me.RB1.TabIndex = 0
        Me.RB1.Text = "در نظر نگرفتن آرماتور تقویتی برای وسط"
        Me.RB1.UseVisualStyleBackColor = False
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage9.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage9.Size = New System.Drawing.Size(673, 386)
        Me.TabPage9.TabIndex = 5
        Me.TabPage9.Text = "تیر های سراسری"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DG_story, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DG1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(667, 380)
        Me.TableLayoutPanel1.TabIndex = 20
        '
        'DG_story
        '
        Me.DG_story.AllowUserToAddRows = False
        Me.DG_story.AllowUserToDeleteRows = False
        Me.DG_story.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG_story.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG_story.Location = New System.Drawing.Point(3, 28)
        Me.DG_story.Name = "DG_story"
        Me.DG_story.Size = New System.Drawing.Size(661, 212)
        Me.DG_story.TabIndex = 19
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(3, 3)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(261, 17)
        Me.CheckBox1.TabIndex = 18
        Me.CheckBox1.Text = "فعال کردن قابلیت ویرایش دستی تیر های سراسری"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'DG1
        '
        Me.DG1.AllowUserToAddRows = False
        Me.DG1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DG1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG1.Location = New System.Drawing.Point(3, 289)
        Me.DG1.Name = "DG1"
        Me.DG1.Size = New System.Drawing.Size(661, 88)
        Me.DG1.TabIndex = 15
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripSeparator2, Me.LabelItem4, Me.combo_target_story_beam})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 243)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(667, 25)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.row_add
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "New Row"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = My.Resources.Resources.row_remove
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "Remove Row"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.col_add
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Add column"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.col_remove
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "Remove column"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Resources.save
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "Save list"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = My.Resources.Resources.Open_Folder_Add_icon32
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "Open list"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'LabelItem4
        '
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.Size = New System.Drawing.Size(71, 22)
        Me.LabelItem4.Text = "Target story:"
        '
        'combo_target_story_beam
        '
        Me.combo_target_story_beam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_target_story_beam.Name = "combo_target_story_beam"
        Me.combo_target_story_beam.Size = New System.Drawing.Size(75, 25)
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox15.Controls.Add(Me.ButtonX4)
        Me.GroupBox15.Controls.Add(Me.ButtonX3)
        Me.GroupBox15.Controls.Add(Me.ButtonX2)
        Me.GroupBox15.Controls.Add(Me.ButtonX1)
        Me.GroupBox15.Controls.Add(Me.Button6)
        Me.GroupBox15.Controls.Add(Me.Button3)
        Me.GroupBox15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox15.Location = New System.Drawing.Point(3, 418)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(703, 54)
        Me.GroupBox15.TabIndex = 15
        Me.GroupBox15.TabStop = False
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX4.Location = New System.Drawing.Point(244, 16)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(80, 28)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX4.TabIndex = 22
        Me.ButtonX4.Text = "OK"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(330, 16)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(80, 28)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.TabIndex = 21
        Me.ButtonX3.Text = "Cancel"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Image = My.Resources.Resources.default32
        Me.ButtonX2.Location = New System.Drawing.Point(10, 13)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(34, 30)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX2.TabIndex = 20
        Me.ButtonX2.Tooltip = "Default"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Image = My.Resources.Resources.save
        Me.ButtonX1.Location = New System.Drawing.Point(55, 13)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(34, 30)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 19
        Me.ButtonX1.Tooltip = "Save"
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "|"
        '
        'ComboItem1
        '
        Me.ComboItem1.Text = "All stories"
        '
        'StyleManager1
        '
        Me.StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2010Blue
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bar1.DockSide = DevComponents.DotNetBar.eDockSide.Top
        Me.Bar1.Location = New System.Drawing.Point(8, 618)
        Me.Bar1.Margin = New System.Windows.Forms.Padding(8)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1650, 25)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2003
        Me.Bar1.TabIndex = 20
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'Beamstory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(709, 475)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.Lir)
        Me.Controls.Add(Me.Li1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Beamstory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Beams"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox_font, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.DG_overlap_beam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.RB_4.ResumeLayout(False)
        Me.RB_4.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.DG_story, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Li1 As System.Windows.Forms.ListBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Lir As System.Windows.Forms.ListBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4y As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents kiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageListfont As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents txt_side_depth As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents txt_side_dia As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_taghviati_both As System.Windows.Forms.CheckBox
    Friend WithEvents chk_beambody As System.Windows.Forms.CheckBox
    Friend WithEvents chk_beamsec As System.Windows.Forms.CheckBox
    Friend WithEvents chk_beamname As System.Windows.Forms.CheckBox
    Friend WithEvents chk_list_bars As System.Windows.Forms.CheckBox
    Friend WithEvents chk_colname As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents txtsc As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblsp As System.Windows.Forms.Label
    Friend WithEvents txthf As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblsf As System.Windows.Forms.Label
    Friend WithEvents txtvf As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblvf As System.Windows.Forms.Label
    Friend WithEvents txtsf As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblhf As System.Windows.Forms.Label
    Friend WithEvents Li4 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Rb_tirrizi As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_long_beam As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_plan_beam As System.Windows.Forms.RadioButton
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label84 As Label
    Friend WithEvents co_shearbar_sign As ComboBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents co_mainbar_sign As System.Windows.Forms.ComboBox
    Private WithEvents Comlisto As ImageComboBox.ImageComboBox
    Friend WithEvents txt_fontsize As System.Windows.Forms.TextBox
    Private WithEvents combardt As ImageComboBox.ImageComboBox
    Private WithEvents combarlt As ImageComboBox.ImageComboBox
    Private WithEvents comcolt As ImageComboBox.ImageComboBox
    Private WithEvents Comarfon As ImageComboBox.ImageComboBox
    Private WithEvents comfc As ImageComboBox.ImageComboBox
    Private WithEvents comdimc As ImageComboBox.ImageComboBox
    Private WithEvents combardc As ImageComboBox.ImageComboBox
    Private WithEvents combarlc As ImageComboBox.ImageComboBox
    Private WithEvents comcolc As ImageComboBox.ImageComboBox
    Friend WithEvents Comlisto8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents comffont As System.Windows.Forms.ComboBox
    Friend WithEvents Comarfon8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents comfc8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents comdimc8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents combardt88 As System.Windows.Forms.ComboBox
    Friend WithEvents combardc8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents combarlt88 As System.Windows.Forms.ComboBox
    Friend WithEvents combarlc8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents comcolt88 As System.Windows.Forms.ComboBox
    Friend WithEvents comcolc8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_font As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txt_2_db135 As System.Windows.Forms.TextBox
    Friend WithEvents txt_1_db135 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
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
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txt_db90_m As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents txt_2_db90 As System.Windows.Forms.TextBox
    Friend WithEvents txt_1_db90 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_zavabet As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txt_khl_round As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txt_kh_round As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txt_T_round As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txt_c_round As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Lblcom As System.Windows.Forms.Label
    Friend WithEvents Cfk_nkh As System.Windows.Forms.CheckBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtphikh As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents RB_karbar As System.Windows.Forms.RadioButton
    Friend WithEvents RB_motevaset As System.Windows.Forms.RadioButton
    Friend WithEvents RB_zyad As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents CHK_kh_pa1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Rb_kh_d1 As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_kh_m1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_h As System.Windows.Forms.RadioButton
    Friend WithEvents RB_L As System.Windows.Forms.RadioButton
    Friend WithEvents RB_mo As System.Windows.Forms.RadioButton
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtlh3 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtkh3 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Rb_kh_dv As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_kh_mv As System.Windows.Forms.RadioButton
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtlh2 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Rb_kh_d2 As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_kh_m2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_h2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_L2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_mo2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtlh1 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtkh1 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents RB_4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_taghviat_user As System.Windows.Forms.RadioButton
    Friend WithEvents rb_taghviat_n As System.Windows.Forms.RadioButton
    Friend WithEvents rb_taghviat_area As System.Windows.Forms.RadioButton
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents asm_top As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents asm_bot As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents RB4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Txtdarsad As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents RB3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txtfy As System.Windows.Forms.TextBox
    Friend WithEvents RB2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB1 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents chk_long_beam As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents txtkadrdist As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents txtkadrn As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents chkuserkadr As System.Windows.Forms.CheckBox
    Friend WithEvents txtkadrw As System.Windows.Forms.TextBox
    Friend WithEvents txtkadrh As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents StyleManager1 As DevComponents.DotNetBar.StyleManager
    Friend WithEvents chk_torsion As System.Windows.Forms.CheckBox
    Friend WithEvents combokadrcol As System.Windows.Forms.ComboBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents chk_ebarat_tiebeam As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents DG_overlap_beam As System.Windows.Forms.DataGridView
    Friend WithEvents chk_draw_overlap_dim As System.Windows.Forms.CheckBox
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents comboroyebeam As System.Windows.Forms.ComboBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DG_story As System.Windows.Forms.DataGridView
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents DG1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents combo_target_story_beam As System.Windows.Forms.ToolStripComboBox
    Private WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
End Class
