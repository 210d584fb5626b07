<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainform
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainform))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ECSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lblhelp = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalculatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripSeparator4, Me.ECSToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(231, 136)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(230, 40)
        Me.ToolStripMenuItem3.Text = "ECD آپدیت"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(227, 6)
        '
        'ECSToolStripMenuItem
        '
        Me.ECSToolStripMenuItem.Name = "ECSToolStripMenuItem"
        Me.ECSToolStripMenuItem.Size = New System.Drawing.Size(230, 40)
        Me.ECSToolStripMenuItem.Text = "ECD درباره "
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(227, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(230, 40)
        Me.ToolStripMenuItem2.Text = "خروج"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Silver
        Me.StatusStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 865)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(3, 0, 37, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1587, 41)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(195, 36)
        Me.ToolStripStatusLabel1.Text = "Etabs Version"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(26, 36)
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(69, 36)
        Me.ToolStripStatusLabel3.Text = "Unit : "
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(26, 36)
        Me.ToolStripStatusLabel4.Text = "|"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(82, 36)
        Me.ToolStripStatusLabel5.Text = "Code: "
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "01.png")
        Me.ImageList1.Images.SetKeyName(1, "02.png")
        Me.ImageList1.Images.SetKeyName(2, "03.png")
        Me.ImageList1.Images.SetKeyName(3, "04.png")
        Me.ImageList1.Images.SetKeyName(4, "05.png")
        Me.ImageList1.Images.SetKeyName(5, "06.png")
        Me.ImageList1.Images.SetKeyName(6, "07.png")
        Me.ImageList1.Images.SetKeyName(7, "08.png")
        Me.ImageList1.Images.SetKeyName(8, "09.png")
        Me.ImageList1.Images.SetKeyName(9, "10.png")
        Me.ImageList1.Images.SetKeyName(10, "11.png")
        Me.ImageList1.Images.SetKeyName(11, "12.png")
        Me.ImageList1.Images.SetKeyName(12, "13.png")
        Me.ImageList1.Images.SetKeyName(13, "14.png")
        Me.ImageList1.Images.SetKeyName(14, "15.png")
        Me.ImageList1.Images.SetKeyName(15, "16.png")
        Me.ImageList1.Images.SetKeyName(16, "17.png")
        Me.ImageList1.Images.SetKeyName(17, "18.png")
        Me.ImageList1.Images.SetKeyName(18, "19.png")
        Me.ImageList1.Images.SetKeyName(19, "20.png")
        Me.ImageList1.Images.SetKeyName(20, "21.png")
        Me.ImageList1.Images.SetKeyName(21, "22.png")
        Me.ImageList1.Images.SetKeyName(22, "23.png")
        Me.ImageList1.Images.SetKeyName(23, "24.png")
        Me.ImageList1.Images.SetKeyName(24, "25.png")
        Me.ImageList1.Images.SetKeyName(25, "26.png")
        Me.ImageList1.Images.SetKeyName(26, "27.png")
        Me.ImageList1.Images.SetKeyName(27, "28.png")
        Me.ImageList1.Images.SetKeyName(28, "29.png")
        Me.ImageList1.Images.SetKeyName(29, "30.png")
        Me.ImageList1.Images.SetKeyName(30, "31.png")
        Me.ImageList1.Images.SetKeyName(31, "32.png")
        Me.ImageList1.Images.SetKeyName(32, "33.png")
        Me.ImageList1.Images.SetKeyName(33, "34.png")
        Me.ImageList1.Images.SetKeyName(34, "35.png")
        Me.ImageList1.Images.SetKeyName(35, "36.png")
        Me.ImageList1.Images.SetKeyName(36, "37.png")
        Me.ImageList1.Images.SetKeyName(37, "38.png")
        Me.ImageList1.Images.SetKeyName(38, "39.png")
        Me.ImageList1.Images.SetKeyName(39, "40.png")
        Me.ImageList1.Images.SetKeyName(40, "41.png")
        Me.ImageList1.Images.SetKeyName(41, "42.png")
        Me.ImageList1.Images.SetKeyName(42, "43.png")
        Me.ImageList1.Images.SetKeyName(43, "44.png")
        Me.ImageList1.Images.SetKeyName(44, "45.png")
        Me.ImageList1.Images.SetKeyName(45, "46.png")
        Me.ImageList1.Images.SetKeyName(46, "47.png")
        Me.ImageList1.Images.SetKeyName(47, "48.png")
        Me.ImageList1.Images.SetKeyName(48, "49.png")
        Me.ImageList1.Images.SetKeyName(49, "50.png")
        Me.ImageList1.Images.SetKeyName(50, "51.png")
        Me.ImageList1.Images.SetKeyName(51, "52.png")
        Me.ImageList1.Images.SetKeyName(52, "53.png")
        Me.ImageList1.Images.SetKeyName(53, "54.png")
        Me.ImageList1.Images.SetKeyName(54, "55.png")
        Me.ImageList1.Images.SetKeyName(55, "56.png")
        Me.ImageList1.Images.SetKeyName(56, "57.png")
        Me.ImageList1.Images.SetKeyName(57, "58.png")
        Me.ImageList1.Images.SetKeyName(58, "59.png")
        Me.ImageList1.Images.SetKeyName(59, "60.png")
        Me.ImageList1.Images.SetKeyName(60, "61.png")
        Me.ImageList1.Images.SetKeyName(61, "62.png")
        Me.ImageList1.Images.SetKeyName(62, "63.png")
        Me.ImageList1.Images.SetKeyName(63, "64.png")
        Me.ImageList1.Images.SetKeyName(64, "65.png")
        Me.ImageList1.Images.SetKeyName(65, "66.png")
        Me.ImageList1.Images.SetKeyName(66, "67.png")
        Me.ImageList1.Images.SetKeyName(67, "68.png")
        Me.ImageList1.Images.SetKeyName(68, "69.png")
        Me.ImageList1.Images.SetKeyName(69, "70.png")
        Me.ImageList1.Images.SetKeyName(70, "71.png")
        Me.ImageList1.Images.SetKeyName(71, "72.png")
        Me.ImageList1.Images.SetKeyName(72, "73.png")
        Me.ImageList1.Images.SetKeyName(73, "74.png")
        Me.ImageList1.Images.SetKeyName(74, "75.png")
        Me.ImageList1.Images.SetKeyName(75, "76.png")
        Me.ImageList1.Images.SetKeyName(76, "77.png")
        Me.ImageList1.Images.SetKeyName(77, "78.png")
        Me.ImageList1.Images.SetKeyName(78, "79.png")
        Me.ImageList1.Images.SetKeyName(79, "80.png")
        Me.ImageList1.Images.SetKeyName(80, "81.png")
        Me.ImageList1.Images.SetKeyName(81, "82.png")
        Me.ImageList1.Images.SetKeyName(82, "83.png")
        Me.ImageList1.Images.SetKeyName(83, "84.png")
        Me.ImageList1.Images.SetKeyName(84, "85.png")
        Me.ImageList1.Images.SetKeyName(85, "86.png")
        Me.ImageList1.Images.SetKeyName(86, "87.png")
        Me.ImageList1.Images.SetKeyName(87, "88.png")
        Me.ImageList1.Images.SetKeyName(88, "89.png")
        Me.ImageList1.Images.SetKeyName(89, "90.png")
        Me.ImageList1.Images.SetKeyName(90, "91.png")
        Me.ImageList1.Images.SetKeyName(91, "92.png")
        Me.ImageList1.Images.SetKeyName(92, "93.png")
        Me.ImageList1.Images.SetKeyName(93, "94.png")
        Me.ImageList1.Images.SetKeyName(94, "95.png")
        Me.ImageList1.Images.SetKeyName(95, "96.png")
        Me.ImageList1.Images.SetKeyName(96, "97.png")
        Me.ImageList1.Images.SetKeyName(97, "98.png")
        Me.ImageList1.Images.SetKeyName(98, "99.png")
        Me.ImageList1.Images.SetKeyName(99, "100.png")
        Me.ImageList1.Images.SetKeyName(100, "101.png")
        Me.ImageList1.Images.SetKeyName(101, "102.png")
        Me.ImageList1.Images.SetKeyName(102, "103.png")
        Me.ImageList1.Images.SetKeyName(103, "104.png")
        Me.ImageList1.Images.SetKeyName(104, "105.png")
        Me.ImageList1.Images.SetKeyName(105, "106.png")
        Me.ImageList1.Images.SetKeyName(106, "107.png")
        Me.ImageList1.Images.SetKeyName(107, "108.png")
        Me.ImageList1.Images.SetKeyName(108, "109.png")
        Me.ImageList1.Images.SetKeyName(109, "110.png")
        Me.ImageList1.Images.SetKeyName(110, "111.png")
        Me.ImageList1.Images.SetKeyName(111, "112.png")
        Me.ImageList1.Images.SetKeyName(112, "113.png")
        Me.ImageList1.Images.SetKeyName(113, "114.png")
        Me.ImageList1.Images.SetKeyName(114, "115.png")
        Me.ImageList1.Images.SetKeyName(115, "116.png")
        Me.ImageList1.Images.SetKeyName(116, "117.png")
        Me.ImageList1.Images.SetKeyName(117, "118.png")
        Me.ImageList1.Images.SetKeyName(118, "119.png")
        Me.ImageList1.Images.SetKeyName(119, "120.png")
        Me.ImageList1.Images.SetKeyName(120, "121.png")
        Me.ImageList1.Images.SetKeyName(121, "122.png")
        Me.ImageList1.Images.SetKeyName(122, "123.png")
        Me.ImageList1.Images.SetKeyName(123, "124.png")
        Me.ImageList1.Images.SetKeyName(124, "125.png")
        Me.ImageList1.Images.SetKeyName(125, "126.png")
        Me.ImageList1.Images.SetKeyName(126, "127.png")
        Me.ImageList1.Images.SetKeyName(127, "128.png")
        Me.ImageList1.Images.SetKeyName(128, "129.png")
        Me.ImageList1.Images.SetKeyName(129, "130.png")
        Me.ImageList1.Images.SetKeyName(130, "131.png")
        Me.ImageList1.Images.SetKeyName(131, "132.png")
        Me.ImageList1.Images.SetKeyName(132, "133.png")
        Me.ImageList1.Images.SetKeyName(133, "134.png")
        Me.ImageList1.Images.SetKeyName(134, "135.png")
        Me.ImageList1.Images.SetKeyName(135, "136.png")
        Me.ImageList1.Images.SetKeyName(136, "137.png")
        Me.ImageList1.Images.SetKeyName(137, "138.png")
        Me.ImageList1.Images.SetKeyName(138, "139.png")
        Me.ImageList1.Images.SetKeyName(139, "140.png")
        Me.ImageList1.Images.SetKeyName(140, "141.png")
        Me.ImageList1.Images.SetKeyName(141, "142.png")
        Me.ImageList1.Images.SetKeyName(142, "143.png")
        Me.ImageList1.Images.SetKeyName(143, "144.png")
        Me.ImageList1.Images.SetKeyName(144, "145.png")
        Me.ImageList1.Images.SetKeyName(145, "146.png")
        Me.ImageList1.Images.SetKeyName(146, "147.png")
        Me.ImageList1.Images.SetKeyName(147, "148.png")
        Me.ImageList1.Images.SetKeyName(148, "149.png")
        Me.ImageList1.Images.SetKeyName(149, "150.png")
        Me.ImageList1.Images.SetKeyName(150, "151.png")
        Me.ImageList1.Images.SetKeyName(151, "152.png")
        Me.ImageList1.Images.SetKeyName(152, "153.png")
        Me.ImageList1.Images.SetKeyName(153, "154.png")
        Me.ImageList1.Images.SetKeyName(154, "155.png")
        Me.ImageList1.Images.SetKeyName(155, "156.png")
        Me.ImageList1.Images.SetKeyName(156, "157.png")
        Me.ImageList1.Images.SetKeyName(157, "158.png")
        Me.ImageList1.Images.SetKeyName(158, "159.png")
        Me.ImageList1.Images.SetKeyName(159, "160.png")
        Me.ImageList1.Images.SetKeyName(160, "161.png")
        Me.ImageList1.Images.SetKeyName(161, "162.png")
        Me.ImageList1.Images.SetKeyName(162, "163.png")
        Me.ImageList1.Images.SetKeyName(163, "164.png")
        Me.ImageList1.Images.SetKeyName(164, "165.png")
        Me.ImageList1.Images.SetKeyName(165, "166.png")
        Me.ImageList1.Images.SetKeyName(166, "167.png")
        Me.ImageList1.Images.SetKeyName(167, "168.png")
        Me.ImageList1.Images.SetKeyName(168, "169.png")
        Me.ImageList1.Images.SetKeyName(169, "170.png")
        Me.ImageList1.Images.SetKeyName(170, "171.png")
        Me.ImageList1.Images.SetKeyName(171, "172.png")
        Me.ImageList1.Images.SetKeyName(172, "173.png")
        Me.ImageList1.Images.SetKeyName(173, "174.png")
        Me.ImageList1.Images.SetKeyName(174, "175.png")
        Me.ImageList1.Images.SetKeyName(175, "176.png")
        Me.ImageList1.Images.SetKeyName(176, "177.png")
        Me.ImageList1.Images.SetKeyName(177, "178.png")
        Me.ImageList1.Images.SetKeyName(178, "179.png")
        Me.ImageList1.Images.SetKeyName(179, "180.png")
        Me.ImageList1.Images.SetKeyName(180, "181.png")
        Me.ImageList1.Images.SetKeyName(181, "182.png")
        Me.ImageList1.Images.SetKeyName(182, "183.png")
        Me.ImageList1.Images.SetKeyName(183, "184.png")
        Me.ImageList1.Images.SetKeyName(184, "185.png")
        Me.ImageList1.Images.SetKeyName(185, "186.png")
        Me.ImageList1.Images.SetKeyName(186, "187.png")
        Me.ImageList1.Images.SetKeyName(187, "188.png")
        Me.ImageList1.Images.SetKeyName(188, "189.png")
        Me.ImageList1.Images.SetKeyName(189, "190.png")
        Me.ImageList1.Images.SetKeyName(190, "191.png")
        Me.ImageList1.Images.SetKeyName(191, "192.png")
        Me.ImageList1.Images.SetKeyName(192, "193.png")
        Me.ImageList1.Images.SetKeyName(193, "194.png")
        Me.ImageList1.Images.SetKeyName(194, "195.png")
        Me.ImageList1.Images.SetKeyName(195, "196.png")
        Me.ImageList1.Images.SetKeyName(196, "197.png")
        Me.ImageList1.Images.SetKeyName(197, "198.png")
        Me.ImageList1.Images.SetKeyName(198, "199.png")
        Me.ImageList1.Images.SetKeyName(199, "200.png")
        Me.ImageList1.Images.SetKeyName(200, "201.png")
        Me.ImageList1.Images.SetKeyName(201, "202.png")
        Me.ImageList1.Images.SetKeyName(202, "203.png")
        Me.ImageList1.Images.SetKeyName(203, "204.png")
        Me.ImageList1.Images.SetKeyName(204, "205.png")
        Me.ImageList1.Images.SetKeyName(205, "206.png")
        Me.ImageList1.Images.SetKeyName(206, "207.png")
        Me.ImageList1.Images.SetKeyName(207, "208.png")
        Me.ImageList1.Images.SetKeyName(208, "209.png")
        Me.ImageList1.Images.SetKeyName(209, "210.png")
        Me.ImageList1.Images.SetKeyName(210, "211.png")
        Me.ImageList1.Images.SetKeyName(211, "212.png")
        Me.ImageList1.Images.SetKeyName(212, "213.png")
        Me.ImageList1.Images.SetKeyName(213, "214.png")
        Me.ImageList1.Images.SetKeyName(214, "215.png")
        Me.ImageList1.Images.SetKeyName(215, "216.png")
        Me.ImageList1.Images.SetKeyName(216, "217.png")
        Me.ImageList1.Images.SetKeyName(217, "218.png")
        Me.ImageList1.Images.SetKeyName(218, "219.png")
        Me.ImageList1.Images.SetKeyName(219, "220.png")
        Me.ImageList1.Images.SetKeyName(220, "221.png")
        Me.ImageList1.Images.SetKeyName(221, "222.png")
        Me.ImageList1.Images.SetKeyName(222, "223.png")
        Me.ImageList1.Images.SetKeyName(223, "224.png")
        Me.ImageList1.Images.SetKeyName(224, "225.png")
        Me.ImageList1.Images.SetKeyName(225, "226.png")
        Me.ImageList1.Images.SetKeyName(226, "227.png")
        Me.ImageList1.Images.SetKeyName(227, "228.png")
        Me.ImageList1.Images.SetKeyName(228, "229.png")
        Me.ImageList1.Images.SetKeyName(229, "230.png")
        Me.ImageList1.Images.SetKeyName(230, "231.png")
        Me.ImageList1.Images.SetKeyName(231, "232.png")
        Me.ImageList1.Images.SetKeyName(232, "233.png")
        Me.ImageList1.Images.SetKeyName(233, "234.png")
        Me.ImageList1.Images.SetKeyName(234, "235.png")
        Me.ImageList1.Images.SetKeyName(235, "236.png")
        Me.ImageList1.Images.SetKeyName(236, "237.png")
        Me.ImageList1.Images.SetKeyName(237, "238.png")
        Me.ImageList1.Images.SetKeyName(238, "239.png")
        Me.ImageList1.Images.SetKeyName(239, "240.png")
        Me.ImageList1.Images.SetKeyName(240, "241.png")
        Me.ImageList1.Images.SetKeyName(241, "242.png")
        Me.ImageList1.Images.SetKeyName(242, "243.png")
        Me.ImageList1.Images.SetKeyName(243, "244.png")
        Me.ImageList1.Images.SetKeyName(244, "245.png")
        Me.ImageList1.Images.SetKeyName(245, "246.png")
        Me.ImageList1.Images.SetKeyName(246, "247.png")
        Me.ImageList1.Images.SetKeyName(247, "248.png")
        Me.ImageList1.Images.SetKeyName(248, "249.png")
        Me.ImageList1.Images.SetKeyName(249, "250.png")
        Me.ImageList1.Images.SetKeyName(250, "251.png")
        Me.ImageList1.Images.SetKeyName(251, "252.png")
        Me.ImageList1.Images.SetKeyName(252, "253.png")
        Me.ImageList1.Images.SetKeyName(253, "254.png")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "1.png")
        Me.ImageList2.Images.SetKeyName(1, "2.png")
        Me.ImageList2.Images.SetKeyName(2, "4.png")
        Me.ImageList2.Images.SetKeyName(3, "6.png")
        Me.ImageList2.Images.SetKeyName(4, "8.png")
        Me.ImageList2.Images.SetKeyName(5, "10.png")
        Me.ImageList2.Images.SetKeyName(6, "12.png")
        Me.ImageList2.Images.SetKeyName(7, "14.png")
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button3, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Button4, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Button5, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Button2, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Button6, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Button7, 0, 5)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(8, 7)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.TableLayoutPanel3.MaximumSize = New System.Drawing.Size(445, 0)
        Me.TableLayoutPanel3.MinimumSize = New System.Drawing.Size(227, 424)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 8
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(445, 892)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gray
        Me.Button1.BackgroundImage = My.Resources.Resources.b1
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Location = New System.Drawing.Point(8, 7)
        Me.Button1.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(429, 104)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "data"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Gray
        Me.Button3.BackgroundImage = My.Resources.Resources.b1
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Location = New System.Drawing.Point(8, 125)
        Me.Button3.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(429, 104)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "stair"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Gray
        Me.Button4.BackgroundImage = My.Resources.Resources.b1
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.Location = New System.Drawing.Point(8, 243)
        Me.Button4.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(429, 104)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "column"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Gray
        Me.Button5.BackgroundImage = My.Resources.Resources.b1
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.Location = New System.Drawing.Point(8, 361)
        Me.Button5.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(429, 104)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "beam"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Gray
        Me.Button2.BackgroundImage = My.Resources.Resources.b1
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Location = New System.Drawing.Point(8, 479)
        Me.Button2.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(429, 104)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "wall"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Gray
        Me.Button6.BackgroundImage = My.Resources.Resources.b1
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button6.Location = New System.Drawing.Point(8, 715)
        Me.Button6.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(429, 104)
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "exit"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Gray
        Me.Button7.BackgroundImage = My.Resources.Resources.b1
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button7.Location = New System.Drawing.Point(8, 597)
        Me.Button7.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(429, 104)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "tools"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Lblhelp, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(484, 7)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.22222!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.55556!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.22222!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1095, 892)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'Lblhelp
        '
        Me.Lblhelp.AutoSize = True
        Me.Lblhelp.Dock = System.Windows.Forms.DockStyle.Right
        Me.Lblhelp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Lblhelp.ForeColor = System.Drawing.Color.DimGray
        Me.Lblhelp.Location = New System.Drawing.Point(584, 693)
        Me.Lblhelp.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.Lblhelp.Name = "Lblhelp"
        Me.Lblhelp.Size = New System.Drawing.Size(503, 199)
        Me.Lblhelp.TabIndex = 10
        Me.Lblhelp.Text = "Easy Concrete Detaling - ECD"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = My.Resources.Resources.LOGO2
        Me.PictureBox1.Location = New System.Drawing.Point(8, 7)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1079, 184)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TableLayoutPanel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 906.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1587, 906)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripSeparator1, Me.ToolStripMenuItem9, Me.ToolStripSeparator3, Me.CalculatorToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(272, 136)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripSeparator2, Me.ToolStripMenuItem8})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(271, 40)
        Me.ToolStripMenuItem6.Text = "Language"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(185, 40)
        Me.ToolStripMenuItem7.Text = "English"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(182, 6)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(185, 40)
        Me.ToolStripMenuItem8.Text = "فارسی"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(268, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(271, 40)
        Me.ToolStripMenuItem9.Text = "کنترل خطا ها"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(268, 6)
        '
        'CalculatorToolStripMenuItem
        '
        Me.CalculatorToolStripMenuItem.Name = "CalculatorToolStripMenuItem"
        Me.CalculatorToolStripMenuItem.Size = New System.Drawing.Size(271, 40)
        Me.CalculatorToolStripMenuItem.Text = "ماشین حساب"
        '
        'mainform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 31.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.main_1
        Me.ClientSize = New System.Drawing.Size(1587, 906)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Name = "mainform"
        Me.Text = "Easy Concrete Detaling (ECD)"
        Me.TransparencyKey = System.Drawing.Color.Red
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ECSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lblhelp As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CalculatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator

End Class
