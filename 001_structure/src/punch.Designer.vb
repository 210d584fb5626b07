<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class punch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(punch))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_a = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.txt_fc = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.txt_d = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.txt_e = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.txt_ll = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.txt_dl = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.txt_cover = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.txt_h = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.txt_alfa = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.combo_col_situ = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.txt_b = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtr = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_a)
        Me.GroupBox1.Controls.Add(Me.LabelX21)
        Me.GroupBox1.Controls.Add(Me.LabelX22)
        Me.GroupBox1.Controls.Add(Me.txt_fc)
        Me.GroupBox1.Controls.Add(Me.LabelX18)
        Me.GroupBox1.Controls.Add(Me.ButtonX2)
        Me.GroupBox1.Controls.Add(Me.ButtonX1)
        Me.GroupBox1.Controls.Add(Me.LabelX16)
        Me.GroupBox1.Controls.Add(Me.LabelX17)
        Me.GroupBox1.Controls.Add(Me.txt_d)
        Me.GroupBox1.Controls.Add(Me.LabelX15)
        Me.GroupBox1.Controls.Add(Me.LabelX14)
        Me.GroupBox1.Controls.Add(Me.LabelX13)
        Me.GroupBox1.Controls.Add(Me.LabelX12)
        Me.GroupBox1.Controls.Add(Me.txt_e)
        Me.GroupBox1.Controls.Add(Me.LabelX9)
        Me.GroupBox1.Controls.Add(Me.LabelX10)
        Me.GroupBox1.Controls.Add(Me.txt_ll)
        Me.GroupBox1.Controls.Add(Me.LabelX11)
        Me.GroupBox1.Controls.Add(Me.txt_dl)
        Me.GroupBox1.Controls.Add(Me.LabelX6)
        Me.GroupBox1.Controls.Add(Me.LabelX7)
        Me.GroupBox1.Controls.Add(Me.txt_cover)
        Me.GroupBox1.Controls.Add(Me.LabelX8)
        Me.GroupBox1.Controls.Add(Me.txt_h)
        Me.GroupBox1.Controls.Add(Me.LabelX5)
        Me.GroupBox1.Controls.Add(Me.txt_alfa)
        Me.GroupBox1.Controls.Add(Me.LabelX4)
        Me.GroupBox1.Controls.Add(Me.combo_col_situ)
        Me.GroupBox1.Controls.Add(Me.LabelX3)
        Me.GroupBox1.Controls.Add(Me.LabelX2)
        Me.GroupBox1.Controls.Add(Me.txt_b)
        Me.GroupBox1.Controls.Add(Me.LabelX1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(681, 162)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txt_a
        '
        '
        '
        '
        Me.txt_a.Border.Class = "TextBoxBorder"
        Me.txt_a.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_a.Location = New System.Drawing.Point(88, 78)
        Me.txt_a.Name = "txt_a"
        Me.txt_a.Size = New System.Drawing.Size(100, 21)
        Me.SuperTooltip1.SetSuperTooltip(Me.txt_a, New DevComponents.DotNetBar.SuperTooltipInfo("b", "", "بعد حداقل ستون بتنی یا" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "90% بعد حداقل صفحه ستون ", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007))
        Me.txt_a.TabIndex = 34
        '
        'LabelX21
        '
        '
        '
        '
        Me.LabelX21.BackgroundStyle.Class = ""
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Location = New System.Drawing.Point(410, 101)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(45, 23)
        Me.LabelX21.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX21.TabIndex = 33
        Me.LabelX21.Text = "N/mm^2"
        '
        'LabelX22
        '
        '
        '
        '
        Me.LabelX22.BackgroundStyle.Class = ""
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Location = New System.Drawing.Point(261, 101)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(21, 23)
        Me.LabelX22.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX22.TabIndex = 32
        Me.LabelX22.Text = "f'c"
        '
        'txt_fc
        '
        '
        '
        '
        Me.txt_fc.Border.Class = "TextBoxBorder"
        Me.txt_fc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_fc.Location = New System.Drawing.Point(304, 104)
        Me.txt_fc.Name = "txt_fc"
        Me.txt_fc.Size = New System.Drawing.Size(100, 21)
        Me.SuperTooltip1.SetSuperTooltip(Me.txt_fc, New DevComponents.DotNetBar.SuperTooltipInfo("f'c", "", "مقاومت فشاری بتن فونداسیون", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007))
        Me.txt_fc.TabIndex = 31
        '
        'LabelX18
        '
        '
        '
        '
        Me.LabelX18.BackgroundStyle.Class = ""
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Location = New System.Drawing.Point(194, 103)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(21, 23)
        Me.LabelX18.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX18.TabIndex = 30
        Me.LabelX18.Text = "mm"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(596, 130)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX2.TabIndex = 29
        Me.ButtonX2.Text = "خروج"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(515, 130)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(75, 23)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX1.TabIndex = 28
        Me.ButtonX1.Text = "محاسبه"
        '
        'LabelX16
        '
        '
        '
        '
        Me.LabelX16.BackgroundStyle.Class = ""
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Location = New System.Drawing.Point(410, 76)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(21, 23)
        Me.LabelX16.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX16.TabIndex = 27
        Me.LabelX16.Text = "mm"
        '
        'LabelX17
        '
        '
        '
        '
        Me.LabelX17.BackgroundStyle.Class = ""
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Location = New System.Drawing.Point(261, 74)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(37, 23)
        Me.LabelX17.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX17.TabIndex = 26
        Me.LabelX17.Text = "d"
        '
        'txt_d
        '
        '
        '
        '
        Me.txt_d.Border.Class = "TextBoxBorder"
        Me.txt_d.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_d.Location = New System.Drawing.Point(304, 77)
        Me.txt_d.Name = "txt_d"
        Me.txt_d.ReadOnly = True
        Me.txt_d.Size = New System.Drawing.Size(100, 21)
        Me.txt_d.TabIndex = 25
        '
        'LabelX15
        '
        '
        '
        '
        Me.LabelX15.BackgroundStyle.Class = ""
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Location = New System.Drawing.Point(410, 49)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(21, 23)
        Me.LabelX15.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX15.TabIndex = 24
        Me.LabelX15.Text = "mm"
        '
        'LabelX14
        '
        '
        '
        '
        Me.LabelX14.BackgroundStyle.Class = ""
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Location = New System.Drawing.Point(612, 73)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(45, 23)
        Me.LabelX14.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX14.TabIndex = 23
        Me.LabelX14.Text = "KN"
        '
        'LabelX13
        '
        '
        '
        '
        Me.LabelX13.BackgroundStyle.Class = ""
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Location = New System.Drawing.Point(612, 46)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(45, 23)
        Me.LabelX13.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX13.TabIndex = 22
        Me.LabelX13.Text = "KN"
        '
        'LabelX12
        '
        '
        '
        '
        Me.LabelX12.BackgroundStyle.Class = ""
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Location = New System.Drawing.Point(479, 74)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(21, 23)
        Me.LabelX12.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX12.TabIndex = 21
        Me.LabelX12.Text = "E"
        '
        'txt_e
        '
        '
        '
        '
        Me.txt_e.Border.Class = "TextBoxBorder"
        Me.txt_e.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_e.Location = New System.Drawing.Point(506, 76)
        Me.txt_e.Name = "txt_e"
        Me.txt_e.Size = New System.Drawing.Size(100, 21)
        Me.SuperTooltip1.SetSuperTooltip(Me.txt_e, New DevComponents.DotNetBar.SuperTooltipInfo("E", "", "قدر مطلق بزرگترین مقدار نیروی زلزله", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007))
        Me.txt_e.TabIndex = 20
        '
        'LabelX9
        '
        '
        '
        '
        Me.LabelX9.BackgroundStyle.Class = ""
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Location = New System.Drawing.Point(612, 20)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(45, 23)
        Me.LabelX9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX9.TabIndex = 19
        Me.LabelX9.Text = "KN"
        '
        'LabelX10
        '
        '
        '
        '
        Me.LabelX10.BackgroundStyle.Class = ""
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Location = New System.Drawing.Point(479, 47)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(21, 23)
        Me.LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX10.TabIndex = 18
        Me.LabelX10.Text = "LL"
        '
        'txt_ll
        '
        '
        '
        '
        Me.txt_ll.Border.Class = "TextBoxBorder"
        Me.txt_ll.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_ll.Location = New System.Drawing.Point(506, 49)
        Me.txt_ll.Name = "txt_ll"
        Me.txt_ll.Size = New System.Drawing.Size(100, 21)
        Me.SuperTooltip1.SetSuperTooltip(Me.txt_ll, New DevComponents.DotNetBar.SuperTooltipInfo("LL", "", "بار زنده", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007))
        Me.txt_ll.TabIndex = 17
        '
        'LabelX11
        '
        '
        '
        '
        Me.LabelX11.BackgroundStyle.Class = ""
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Location = New System.Drawing.Point(479, 21)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(21, 23)
        Me.LabelX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX11.TabIndex = 16
        Me.LabelX11.Text = "DL"
        '
        'txt_dl
        '
        '
        '
        '
        Me.txt_dl.Border.Class = "TextBoxBorder"
        Me.txt_dl.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_dl.Location = New System.Drawing.Point(506, 23)
        Me.txt_dl.Name = "txt_dl"
        Me.txt_dl.Size = New System.Drawing.Size(100, 21)
        Me.SuperTooltip1.SetSuperTooltip(Me.txt_dl, New DevComponents.DotNetBar.SuperTooltipInfo("DL", "", "بار مرده", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007))
        Me.txt_dl.TabIndex = 15
        '
        'LabelX6
        '
        '
        '
        '
        Me.LabelX6.BackgroundStyle.Class = ""
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Location = New System.Drawing.Point(410, 21)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(21, 23)
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX6.TabIndex = 14
        Me.LabelX6.Text = "mm"
        '
        'LabelX7
        '
        '
        '
        '
        Me.LabelX7.BackgroundStyle.Class = ""
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Location = New System.Drawing.Point(261, 47)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(37, 23)
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX7.TabIndex = 13
        Me.LabelX7.Text = "Cover"
        '
        'txt_cover
        '
        '
        '
        '
        Me.txt_cover.Border.Class = "TextBoxBorder"
        Me.txt_cover.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_cover.Location = New System.Drawing.Point(304, 50)
        Me.txt_cover.Name = "txt_cover"
        Me.txt_cover.Size = New System.Drawing.Size(100, 21)
        Me.SuperTooltip1.SetSuperTooltip(Me.txt_cover, New DevComponents.DotNetBar.SuperTooltipInfo("Cover", "", "کاور میلگرد ها", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007))
        Me.txt_cover.TabIndex = 12
        '
        'LabelX8
        '
        '
        '
        '
        Me.LabelX8.BackgroundStyle.Class = ""
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Location = New System.Drawing.Point(261, 21)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(21, 23)
        Me.LabelX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX8.TabIndex = 11
        Me.LabelX8.Text = "H"
        '
        'txt_h
        '
        '
        '
        '
        Me.txt_h.Border.Class = "TextBoxBorder"
        Me.txt_h.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_h.Location = New System.Drawing.Point(304, 24)
        Me.txt_h.Name = "txt_h"
        Me.txt_h.Size = New System.Drawing.Size(100, 21)
        Me.SuperTooltip1.SetSuperTooltip(Me.txt_h, New DevComponents.DotNetBar.SuperTooltipInfo("H", "", "ارتفاع فونداسیون", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007))
        Me.txt_h.TabIndex = 10
        '
        'LabelX5
        '
        '
        '
        '
        Me.LabelX5.BackgroundStyle.Class = ""
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(20, 48)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(21, 23)
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX5.TabIndex = 9
        Me.LabelX5.Text = "alfa"
        '
        'txt_alfa
        '
        '
        '
        '
        Me.txt_alfa.Border.Class = "TextBoxBorder"
        Me.txt_alfa.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_alfa.Location = New System.Drawing.Point(88, 51)
        Me.txt_alfa.Name = "txt_alfa"
        Me.txt_alfa.ReadOnly = True
        Me.txt_alfa.Size = New System.Drawing.Size(100, 21)
        Me.txt_alfa.TabIndex = 8
        '
        'LabelX4
        '
        '
        '
        '
        Me.LabelX4.BackgroundStyle.Class = ""
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(194, 75)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(21, 23)
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX4.TabIndex = 7
        Me.LabelX4.Text = "mm"
        '
        'combo_col_situ
        '
        Me.combo_col_situ.DisplayMember = "Text"
        Me.combo_col_situ.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combo_col_situ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_col_situ.FormattingEnabled = True
        Me.combo_col_situ.ItemHeight = 15
        Me.combo_col_situ.Location = New System.Drawing.Point(88, 24)
        Me.combo_col_situ.Name = "combo_col_situ"
        Me.combo_col_situ.Size = New System.Drawing.Size(100, 21)
        Me.combo_col_situ.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.SuperTooltip1.SetSuperTooltip(Me.combo_col_situ, New DevComponents.DotNetBar.SuperTooltipInfo("", "", "", Global.[structure].My.Resources.Resources.situ11, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007, True, True, New System.Drawing.Size(90, 252)))
        Me.combo_col_situ.TabIndex = 6
        '
        'LabelX3
        '
        '
        '
        '
        Me.LabelX3.BackgroundStyle.Class = ""
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(20, 22)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(72, 23)
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX3.TabIndex = 5
        Me.LabelX3.Text = "وضعیت ستون"
        '
        'LabelX2
        '
        '
        '
        '
        Me.LabelX2.BackgroundStyle.Class = ""
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(20, 100)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(21, 23)
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX2.TabIndex = 3
        Me.LabelX2.Text = "b"
        '
        'txt_b
        '
        '
        '
        '
        Me.txt_b.Border.Class = "TextBoxBorder"
        Me.txt_b.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_b.Location = New System.Drawing.Point(88, 103)
        Me.txt_b.Name = "txt_b"
        Me.txt_b.Size = New System.Drawing.Size(100, 21)
        Me.SuperTooltip1.SetSuperTooltip(Me.txt_b, New DevComponents.DotNetBar.SuperTooltipInfo("b", "", "بعد حداقل ستون بتنی یا" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "90% بعد حداقل صفحه ستون ", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007))
        Me.txt_b.TabIndex = 2
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.Class = ""
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(20, 76)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(21, 23)
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "a"
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtr)
        Me.GroupBox2.Controls.Add(Me.LabelX20)
        Me.GroupBox2.Controls.Add(Me.LabelX19)
        Me.GroupBox2.Controls.Add(Me.TextBoxX1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 180)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(681, 260)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'txtr
        '
        '
        '
        '
        Me.txtr.Border.Class = "TextBoxBorder"
        Me.txtr.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtr.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtr.Location = New System.Drawing.Point(19, 45)
        Me.txtr.Multiline = True
        Me.txtr.Name = "txtr"
        Me.txtr.Size = New System.Drawing.Size(642, 202)
        Me.txtr.TabIndex = 13
        '
        'LabelX20
        '
        Me.LabelX20.AutoSize = True
        '
        '
        '
        Me.LabelX20.BackgroundStyle.Class = ""
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Location = New System.Drawing.Point(115, 18)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(0, 0)
        Me.LabelX20.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX20.TabIndex = 12
        '
        'LabelX19
        '
        '
        '
        '
        Me.LabelX19.BackgroundStyle.Class = ""
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Location = New System.Drawing.Point(20, 18)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(37, 23)
        Me.LabelX19.TabIndex = 11
        Me.LabelX19.Text = "Vu/Vc"
        '
        'TextBoxX1
        '
        '
        '
        '
        Me.TextBoxX1.Border.Class = "TextBoxBorder"
        Me.TextBoxX1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX1.Location = New System.Drawing.Point(62, 18)
        Me.TextBoxX1.Name = "TextBoxX1"
        Me.TextBoxX1.ReadOnly = True
        Me.TextBoxX1.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxX1.TabIndex = 10
        '
        'punch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 452)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(728, 490)
        Me.Name = "punch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Punching shear control"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_b As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents combo_col_situ As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_alfa As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_e As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_ll As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_dl As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_cover As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_h As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_d As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxX1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_fc As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_a As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtr As DevComponents.DotNetBar.Controls.TextBoxX
End Class
