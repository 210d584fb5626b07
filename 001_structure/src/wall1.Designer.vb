<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wall1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(wall1))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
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
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.PictureBox_font = New System.Windows.Forms.PictureBox()
        Me.comffont = New System.Windows.Forms.ComboBox()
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
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.txtlrishe = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txttp = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.DG_story = New System.Windows.Forms.DataGridView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ImageListfont = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox_font, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        CType(Me.DG_story, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(125, 265)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(23, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(99, 265)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(20, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "OK"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(8, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(467, 246)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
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
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(459, 220)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "مقیاس"
        '
        'lblsp
        '
        Me.lblsp.AutoSize = True
        Me.lblsp.BackColor = System.Drawing.Color.Transparent
        Me.lblsp.Location = New System.Drawing.Point(246, 19)
        Me.lblsp.Name = "lblsp"
        Me.lblsp.Size = New System.Drawing.Size(76, 13)
        Me.lblsp.TabIndex = 17
        Me.lblsp.Text = "1:(100/factor)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(201, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "مقیاس"
        '
        'lblsf
        '
        Me.lblsf.AutoSize = True
        Me.lblsf.BackColor = System.Drawing.Color.Transparent
        Me.lblsf.Location = New System.Drawing.Point(246, 104)
        Me.lblsf.Name = "lblsf"
        Me.lblsf.Size = New System.Drawing.Size(23, 13)
        Me.lblsf.TabIndex = 15
        Me.lblsf.Text = "1:0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(201, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "مقیاس"
        '
        'lblvf
        '
        Me.lblvf.AutoSize = True
        Me.lblvf.BackColor = System.Drawing.Color.Transparent
        Me.lblvf.Location = New System.Drawing.Point(246, 76)
        Me.lblvf.Name = "lblvf"
        Me.lblvf.Size = New System.Drawing.Size(23, 13)
        Me.lblvf.TabIndex = 13
        Me.lblvf.Text = "1:0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(201, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "مقیاس"
        '
        'lblhf
        '
        Me.lblhf.AutoSize = True
        Me.lblhf.BackColor = System.Drawing.Color.Transparent
        Me.lblhf.Location = New System.Drawing.Point(246, 54)
        Me.lblhf.Name = "lblhf"
        Me.lblhf.Size = New System.Drawing.Size(76, 13)
        Me.lblhf.TabIndex = 11
        Me.lblhf.Text = "1:(100/factor)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(201, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "مقیاس"
        '
        'txtsf
        '
        Me.txtsf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsf.Location = New System.Drawing.Point(144, 104)
        Me.txtsf.Name = "txtsf"
        Me.txtsf.Size = New System.Drawing.Size(41, 21)
        Me.txtsf.TabIndex = 9
        Me.txtsf.Text = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(6, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "ضریب ترسیم  مقاطع"
        '
        'txtvf
        '
        Me.txtvf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtvf.Location = New System.Drawing.Point(144, 76)
        Me.txtvf.Name = "txtvf"
        Me.txtvf.Size = New System.Drawing.Size(41, 21)
        Me.txtvf.TabIndex = 7
        Me.txtvf.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(6, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "ضریب فاصله عمودی"
        '
        'txthf
        '
        Me.txthf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txthf.Location = New System.Drawing.Point(144, 51)
        Me.txthf.Name = "txthf"
        Me.txthf.Size = New System.Drawing.Size(41, 21)
        Me.txthf.TabIndex = 5
        Me.txthf.Text = "1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(6, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "ضریب فاصله افقی"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(121, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "1:"
        '
        'txtsc
        '
        Me.txtsc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsc.Location = New System.Drawing.Point(144, 17)
        Me.txtsc.Name = "txtsc"
        Me.txtsc.Size = New System.Drawing.Size(41, 21)
        Me.txtsc.TabIndex = 2
        Me.txtsc.Text = "100"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "مقیاس پرینت"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.PictureBox_font)
        Me.TabPage2.Controls.Add(Me.comffont)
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
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(459, 220)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "رنگ ها"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(196, 181)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(45, 13)
        Me.Label50.TabIndex = 40
        Me.Label50.Text = "Sample:"
        Me.Label50.Visible = False
        '
        'PictureBox_font
        '
        Me.PictureBox_font.Location = New System.Drawing.Point(243, 167)
        Me.PictureBox_font.Name = "PictureBox_font"
        Me.PictureBox_font.Size = New System.Drawing.Size(187, 39)
        Me.PictureBox_font.TabIndex = 39
        Me.PictureBox_font.TabStop = False
        '
        'comffont
        '
        Me.comffont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comffont.FormattingEnabled = True
        Me.comffont.Items.AddRange(New Object() {"arial.vcf", "complex.vcf", "courier.vcf", "gothice.vcf", "gothicg.vcf", "isocp.vcf", "italic.vcf", "italicc.vcf", "italict.vcf", "monotxt.vcf", "parsek1.vcf", "romanc.vcf", "romand.vcf", "romans.vcf", "romant.vcf", "scriptc.vcf", "scripts.vcf", "simplex.vcf", "times.vcf", "txt.vcf", "Xpressive.vcf"})
        Me.comffont.Location = New System.Drawing.Point(243, 140)
        Me.comffont.Name = "comffont"
        Me.comffont.Size = New System.Drawing.Size(105, 21)
        Me.comffont.TabIndex = 35
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(367, 143)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 13)
        Me.Label31.TabIndex = 34
        Me.Label31.Text = "اندازه"
        '
        'txt_fontsize
        '
        Me.txt_fontsize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_fontsize.Location = New System.Drawing.Point(406, 140)
        Me.txt_fontsize.Name = "txt_fontsize"
        Me.txt_fontsize.Size = New System.Drawing.Size(29, 21)
        Me.txt_fontsize.TabIndex = 33
        Me.txt_fontsize.Text = "1"
        '
        'combardt
        '
        Me.combardt.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combardt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combardt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.combardt.ImageList = Nothing
        Me.combardt.Indent = 0
        Me.combardt.ItemHeight = 15
        Me.combardt.Location = New System.Drawing.Point(248, 84)
        Me.combardt.MaxDropDownItems = 5
        Me.combardt.Name = "combardt"
        Me.combardt.Size = New System.Drawing.Size(105, 21)
        Me.combardt.TabIndex = 32
        Me.combardt.Visible = False
        '
        'combarlt
        '
        Me.combarlt.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combarlt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combarlt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.combarlt.ImageList = Nothing
        Me.combarlt.Indent = 0
        Me.combarlt.ItemHeight = 15
        Me.combarlt.Location = New System.Drawing.Point(248, 57)
        Me.combarlt.MaxDropDownItems = 5
        Me.combarlt.Name = "combarlt"
        Me.combarlt.Size = New System.Drawing.Size(105, 21)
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
        Me.comcolt.Location = New System.Drawing.Point(248, 30)
        Me.comcolt.MaxDropDownItems = 5
        Me.comcolt.Name = "comcolt"
        Me.comcolt.Size = New System.Drawing.Size(105, 21)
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
        Me.comfc.Location = New System.Drawing.Point(93, 140)
        Me.comfc.MaxDropDownItems = 10
        Me.comfc.Name = "comfc"
        Me.comfc.Size = New System.Drawing.Size(105, 21)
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
        Me.comdimc.Location = New System.Drawing.Point(93, 113)
        Me.comdimc.MaxDropDownItems = 10
        Me.comdimc.Name = "comdimc"
        Me.comdimc.Size = New System.Drawing.Size(105, 21)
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
        Me.combardc.Location = New System.Drawing.Point(93, 84)
        Me.combardc.MaxDropDownItems = 10
        Me.combardc.Name = "combardc"
        Me.combardc.Size = New System.Drawing.Size(105, 21)
        Me.combardc.TabIndex = 27
        Me.combardc.Visible = False
        '
        'combarlc
        '
        Me.combarlc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combarlc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combarlc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.combarlc.ImageList = Nothing
        Me.combarlc.Indent = 0
        Me.combarlc.ItemHeight = 15
        Me.combarlc.Location = New System.Drawing.Point(93, 57)
        Me.combarlc.MaxDropDownItems = 10
        Me.combarlc.Name = "combarlc"
        Me.combarlc.Size = New System.Drawing.Size(105, 21)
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
        Me.comcolc.Location = New System.Drawing.Point(93, 30)
        Me.comcolc.MaxDropDownItems = 10
        Me.comcolc.Name = "comcolc"
        Me.comcolc.Size = New System.Drawing.Size(105, 21)
        Me.comcolc.TabIndex = 25
        '
        'comfc8
        '
        Me.comfc8.FormattingEnabled = True
        Me.comfc8.Location = New System.Drawing.Point(93, 140)
        Me.comfc8.Name = "comfc8"
        Me.comfc8.Size = New System.Drawing.Size(16, 21)
        Me.comfc8.TabIndex = 15
        Me.comfc8.Text = "7"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(6, 143)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "فونت"
        '
        'comdimc8
        '
        Me.comdimc8.FormattingEnabled = True
        Me.comdimc8.Location = New System.Drawing.Point(93, 113)
        Me.comdimc8.Name = "comdimc8"
        Me.comdimc8.Size = New System.Drawing.Size(16, 21)
        Me.comdimc8.TabIndex = 12
        Me.comdimc8.Text = "62"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(6, 116)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "خطوط اندازه"
        '
        'combardt88
        '
        Me.combardt88.FormattingEnabled = True
        Me.combardt88.Location = New System.Drawing.Point(248, 84)
        Me.combardt88.Name = "combardt88"
        Me.combardt88.Size = New System.Drawing.Size(18, 21)
        Me.combardt88.TabIndex = 10
        Me.combardt88.Text = "20"
        Me.combardt88.Visible = False
        '
        'combardc8
        '
        Me.combardc8.FormattingEnabled = True
        Me.combardc8.Location = New System.Drawing.Point(93, 84)
        Me.combardc8.Name = "combardc8"
        Me.combardc8.Size = New System.Drawing.Size(16, 21)
        Me.combardc8.TabIndex = 9
        Me.combardc8.Text = "21"
        Me.combardc8.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(6, 87)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "آرماتور عرضی"
        Me.Label13.Visible = False
        '
        'combarlt88
        '
        Me.combarlt88.FormattingEnabled = True
        Me.combarlt88.Location = New System.Drawing.Point(247, 57)
        Me.combarlt88.Name = "combarlt88"
        Me.combarlt88.Size = New System.Drawing.Size(19, 21)
        Me.combarlt88.TabIndex = 7
        Me.combarlt88.Text = "30"
        '
        'combarlc8
        '
        Me.combarlc8.FormattingEnabled = True
        Me.combarlc8.Location = New System.Drawing.Point(93, 57)
        Me.combarlc8.Name = "combarlc8"
        Me.combarlc8.Size = New System.Drawing.Size(16, 21)
        Me.combarlc8.TabIndex = 6
        Me.combarlc8.Text = "31"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(6, 60)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "آرماتورها"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(257, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "ضخامت خطوط"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(127, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = " رنگ "
        '
        'comcolt88
        '
        Me.comcolt88.Enabled = False
        Me.comcolt88.FormattingEnabled = True
        Me.comcolt88.Location = New System.Drawing.Point(248, 30)
        Me.comcolt88.Name = "comcolt88"
        Me.comcolt88.Size = New System.Drawing.Size(18, 21)
        Me.comcolt88.TabIndex = 2
        Me.comcolt88.Text = "10"
        '
        'comcolc8
        '
        Me.comcolc8.FormattingEnabled = True
        Me.comcolc8.Location = New System.Drawing.Point(93, 30)
        Me.comcolc8.Name = "comcolc8"
        Me.comcolc8.Size = New System.Drawing.Size(36, 21)
        Me.comcolc8.TabIndex = 1
        Me.comcolc8.Text = "8"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(6, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "دیوار برشی"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.CheckBox1)
        Me.TabPage3.Controls.Add(Me.txtlrishe)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.txttp)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(459, 220)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "طول ها "
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(100, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(26, 13)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "طول"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(141, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 13)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = " cm"
        Me.Label20.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(142, 33)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 13)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = " cm"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(192, 34)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(119, 17)
        Me.CheckBox1.TabIndex = 8
        Me.CheckBox1.Text = "نسبت به ارتفاع دیوار"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'txtlrishe
        '
        Me.txtlrishe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtlrishe.Location = New System.Drawing.Point(94, 30)
        Me.txtlrishe.Name = "txtlrishe"
        Me.txtlrishe.Size = New System.Drawing.Size(41, 21)
        Me.txtlrishe.TabIndex = 7
        Me.txtlrishe.Text = "90"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(3, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "طول ریشه"
        '
        'txttp
        '
        Me.txttp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txttp.Location = New System.Drawing.Point(94, 57)
        Me.txttp.Name = "txttp"
        Me.txttp.Size = New System.Drawing.Size(41, 21)
        Me.txttp.TabIndex = 5
        Me.txttp.Text = "60"
        Me.txttp.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(3, 60)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "ضخامت پی"
        Me.Label18.Visible = False
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage9.Controls.Add(Me.Label22)
        Me.TabPage9.Controls.Add(Me.DG_story)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(459, 220)
        Me.TabPage9.TabIndex = 5
        Me.TabPage9.Text = "آرماتورها"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label22.Location = New System.Drawing.Point(20, 201)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(432, 13)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "توجه : مقادیر آرماتور طولی تنها در صورتی که دیوار در حالت -طراحی- باشد استفاده خواهد شد "
        Me.Label22.Visible = False
        '
        'DG_story
        '
        Me.DG_story.AllowUserToAddRows = False
        Me.DG_story.AllowUserToDeleteRows = False
        Me.DG_story.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG_story.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG_story.Location = New System.Drawing.Point(3, 3)
        Me.DG_story.Name = "DG_story"
        Me.DG_story.Size = New System.Drawing.Size(453, 214)
        Me.DG_story.TabIndex = 20
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 292)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(495, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(35, 17)
        Me.ToolStripStatusLabel1.Text = "Cdoe"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(29, 17)
        Me.ToolStripStatusLabel3.Text = "Unit"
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
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX4.Location = New System.Drawing.Point(174, 262)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(75, 29)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX4.TabIndex = 9
        Me.ButtonX4.Text = "OK"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(255, 262)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(75, 29)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX3.TabIndex = 8
        Me.ButtonX3.Text = "Cancel"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Image = My.Resources.Resources.default32
        Me.ButtonX2.Location = New System.Drawing.Point(11, 257)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(32, 32)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX2.TabIndex = 7
        Me.ButtonX2.Tooltip = "Default"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Image = My.Resources.Resources.save
        Me.ButtonX1.Location = New System.Drawing.Point(54, 257)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(32, 32)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX1.TabIndex = 6
        Me.ButtonX1.Tooltip = "Save"
        '
        'wall1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(495, 314)
        Me.Controls.Add(Me.ButtonX4)
        Me.Controls.Add(Me.ButtonX3)
        Me.Controls.Add(Me.ButtonX2)
        Me.Controls.Add(Me.ButtonX1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(511, 352)
        Me.Name = "wall1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Shear Wall"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox_font, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.DG_story, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lblsp As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblsf As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblvf As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblhf As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtsf As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtvf As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txthf As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsc As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txt_fontsize As System.Windows.Forms.TextBox
    Private WithEvents combardt As ImageComboBox.ImageComboBox
    Private WithEvents combarlt As ImageComboBox.ImageComboBox
    Private WithEvents comcolt As ImageComboBox.ImageComboBox
    Private WithEvents comfc As ImageComboBox.ImageComboBox
    Private WithEvents comdimc As ImageComboBox.ImageComboBox
    Private WithEvents combardc As ImageComboBox.ImageComboBox
    Private WithEvents combarlc As ImageComboBox.ImageComboBox
    Private WithEvents comcolc As ImageComboBox.ImageComboBox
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
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents comcolt88 As System.Windows.Forms.ComboBox
    Friend WithEvents comcolc8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents DG_story As System.Windows.Forms.DataGridView
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents comffont As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_font As System.Windows.Forms.PictureBox
    Friend WithEvents ImageListfont As System.Windows.Forms.ImageList
    Friend WithEvents txtlrishe As System.Windows.Forms.TextBox
    Friend WithEvents txttp As System.Windows.Forms.TextBox
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
End Class
