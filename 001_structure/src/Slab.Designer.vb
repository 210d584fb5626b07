<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class slab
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(slab))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Chk_edit = New System.Windows.Forms.CheckBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.DG_story = New System.Windows.Forms.DataGridView()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_v_x = New System.Windows.Forms.TextBox()
        Me.txt_v_y2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_v_y1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_h_y = New System.Windows.Forms.TextBox()
        Me.txt_h_x2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_h_x1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chk_user_coordinate = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.combokadrslab = New System.Windows.Forms.ComboBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.txtkadrw = New System.Windows.Forms.TextBox()
        Me.txtkadrdist = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtkadrh = New System.Windows.Forms.TextBox()
        Me.ButtonX6 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DG_story, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SplitContainer1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(981, 706)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Draw Slabs"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 36)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Chk_edit)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(975, 667)
        Me.SplitContainer1.SplitterDistance = 29
        Me.SplitContainer1.TabIndex = 0
        '
        'Chk_edit
        '
        Me.Chk_edit.AutoSize = True
        Me.Chk_edit.BackColor = System.Drawing.Color.Transparent
        Me.Chk_edit.Location = New System.Drawing.Point(0, 7)
        Me.Chk_edit.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Chk_edit.Name = "Chk_edit"
        Me.Chk_edit.Size = New System.Drawing.Size(322, 38)
        Me.Chk_edit.TabIndex = 19
        Me.Chk_edit.Text = "ویرایش اطلاعات دال ها"
        Me.Chk_edit.UseVisualStyleBackColor = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DG_story)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(975, 634)
        Me.SplitContainer2.SplitterDistance = 311
        Me.SplitContainer2.TabIndex = 20
        '
        'DG_story
        '
        Me.DG_story.AllowUserToAddRows = False
        Me.DG_story.AllowUserToDeleteRows = False
        Me.DG_story.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG_story.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG_story.Location = New System.Drawing.Point(0, 0)
        Me.DG_story.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.DG_story.Name = "DG_story"
        Me.DG_story.Size = New System.Drawing.Size(975, 311)
        Me.DG_story.TabIndex = 20
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer3.Panel1.Controls.Add(Me.GroupBox2)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.ButtonX4)
        Me.SplitContainer3.Panel2.Controls.Add(Me.ButtonX3)
        Me.SplitContainer3.Size = New System.Drawing.Size(975, 319)
        Me.SplitContainer3.SplitterDistance = 249
        Me.SplitContainer3.TabIndex = 82
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txt_v_x)
        Me.GroupBox3.Controls.Add(Me.txt_v_y2)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txt_v_y1)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txt_h_y)
        Me.GroupBox3.Controls.Add(Me.txt_h_x2)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txt_h_x1)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.chk_user_coordinate)
        Me.GroupBox3.Location = New System.Drawing.Point(312, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(346, 215)
        Me.GroupBox3.TabIndex = 82
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "مختصات خط برش"
        '
        'txt_v_x
        '
        Me.txt_v_x.Location = New System.Drawing.Point(272, 129)
        Me.txt_v_x.Name = "txt_v_x"
        Me.txt_v_x.ReadOnly = True
        Me.txt_v_x.Size = New System.Drawing.Size(64, 40)
        Me.txt_v_x.TabIndex = 95
        '
        'txt_v_y2
        '
        Me.txt_v_y2.Location = New System.Drawing.Point(164, 129)
        Me.txt_v_y2.Name = "txt_v_y2"
        Me.txt_v_y2.ReadOnly = True
        Me.txt_v_y2.Size = New System.Drawing.Size(64, 40)
        Me.txt_v_y2.TabIndex = 94
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(237, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 34)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "B_x"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 34)
        Me.Label6.TabIndex = 92
        Me.Label6.Text = "عمودی"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(125, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 34)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "B_y2"
        '
        'txt_v_y1
        '
        Me.txt_v_y1.Location = New System.Drawing.Point(55, 128)
        Me.txt_v_y1.Name = "txt_v_y1"
        Me.txt_v_y1.ReadOnly = True
        Me.txt_v_y1.Size = New System.Drawing.Size(64, 40)
        Me.txt_v_y1.TabIndex = 90
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 131)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 34)
        Me.Label8.TabIndex = 89
        Me.Label8.Text = "B_y1"
        '
        'txt_h_y
        '
        Me.txt_h_y.Location = New System.Drawing.Point(272, 74)
        Me.txt_h_y.Name = "txt_h_y"
        Me.txt_h_y.ReadOnly = True
        Me.txt_h_y.Size = New System.Drawing.Size(64, 40)
        Me.txt_h_y.TabIndex = 88
        '
        'txt_h_x2
        '
        Me.txt_h_x2.Location = New System.Drawing.Point(164, 74)
        Me.txt_h_x2.Name = "txt_h_x2"
        Me.txt_h_x2.ReadOnly = True
        Me.txt_h_x2.Size = New System.Drawing.Size(64, 40)
        Me.txt_h_x2.TabIndex = 87
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(237, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 34)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "A_y"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 34)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "افقی"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(125, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 34)
        Me.Label2.TabIndex = 83
        Me.Label2.Text = "A_x2"
        '
        'txt_h_x1
        '
        Me.txt_h_x1.Location = New System.Drawing.Point(55, 73)
        Me.txt_h_x1.Name = "txt_h_x1"
        Me.txt_h_x1.ReadOnly = True
        Me.txt_h_x1.Size = New System.Drawing.Size(64, 40)
        Me.txt_h_x1.TabIndex = 82
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 34)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "A_x1"
        '
        'chk_user_coordinate
        '
        Me.chk_user_coordinate.AutoSize = True
        Me.chk_user_coordinate.Location = New System.Drawing.Point(15, 20)
        Me.chk_user_coordinate.Name = "chk_user_coordinate"
        Me.chk_user_coordinate.Size = New System.Drawing.Size(180, 38)
        Me.chk_user_coordinate.TabIndex = 80
        Me.chk_user_coordinate.Text = "توسط کاربر"
        Me.chk_user_coordinate.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.combokadrslab)
        Me.GroupBox2.Controls.Add(Me.Label95)
        Me.GroupBox2.Controls.Add(Me.Label93)
        Me.GroupBox2.Controls.Add(Me.Label94)
        Me.GroupBox2.Controls.Add(Me.txtkadrw)
        Me.GroupBox2.Controls.Add(Me.txtkadrdist)
        Me.GroupBox2.Controls.Add(Me.Label91)
        Me.GroupBox2.Controls.Add(Me.txtkadrh)
        Me.GroupBox2.Controls.Add(Me.ButtonX6)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(294, 215)
        Me.GroupBox2.TabIndex = 80
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "کادر"
        '
        'combokadrslab
        '
        Me.combokadrslab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combokadrslab.FormattingEnabled = True
        Me.combokadrslab.Items.AddRange(New Object() {"arial.vcf", "complex.vcf", "courier.vcf", "gothice.vcf", "gothicg.vcf", "isocp.vcf", "italic.vcf", "italicc.vcf", "italict.vcf", "monotxt.vcf", "parsek1.vcf", "romanc.vcf", "romand.vcf", "romans.vcf", "romant.vcf", "scriptc.vcf", "scripts.vcf", "simplex.vcf", "times.vcf", "txt.vcf", "Xpressive.vcf"})
        Me.combokadrslab.Location = New System.Drawing.Point(129, 14)
        Me.combokadrslab.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.combokadrslab.Name = "combokadrslab"
        Me.combokadrslab.Size = New System.Drawing.Size(150, 41)
        Me.combokadrslab.TabIndex = 85
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Location = New System.Drawing.Point(11, 17)
        Me.Label95.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(143, 34)
        Me.Label95.TabIndex = 84
        Me.Label95.Text = "انتخاب کادر"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Location = New System.Drawing.Point(19, 124)
        Me.Label93.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(129, 34)
        Me.Label93.TabIndex = 81
        Me.Label93.Text = "عرض کادر"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Location = New System.Drawing.Point(16, 95)
        Me.Label94.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(132, 34)
        Me.Label94.TabIndex = 78
        Me.Label94.Text = "ارتفاع کادر"
        '
        'txtkadrw
        '
        Me.txtkadrw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkadrw.Location = New System.Drawing.Point(173, 118)
        Me.txtkadrw.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.txtkadrw.Name = "txtkadrw"
        Me.txtkadrw.Size = New System.Drawing.Size(106, 40)
        Me.txtkadrw.TabIndex = 80
        Me.txtkadrw.Text = "21"
        '
        'txtkadrdist
        '
        Me.txtkadrdist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkadrdist.Location = New System.Drawing.Point(173, 147)
        Me.txtkadrdist.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.txtkadrdist.Name = "txtkadrdist"
        Me.txtkadrdist.Size = New System.Drawing.Size(106, 40)
        Me.txtkadrdist.TabIndex = 83
        Me.txtkadrdist.Text = "5"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Location = New System.Drawing.Point(19, 153)
        Me.Label91.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(161, 34)
        Me.Label91.TabIndex = 82
        Me.Label91.Text = "فاصله کادرها"
        '
        'txtkadrh
        '
        Me.txtkadrh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkadrh.Location = New System.Drawing.Point(173, 89)
        Me.txtkadrh.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.txtkadrh.Name = "txtkadrh"
        Me.txtkadrh.Size = New System.Drawing.Size(106, 40)
        Me.txtkadrh.TabIndex = 79
        Me.txtkadrh.Text = "29.7"
        '
        'ButtonX6
        '
        Me.ButtonX6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX6.Location = New System.Drawing.Point(129, 47)
        Me.ButtonX6.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ButtonX6.Name = "ButtonX6"
        Me.ButtonX6.Size = New System.Drawing.Size(150, 29)
        Me.ButtonX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX6.TabIndex = 75
        Me.ButtonX6.Text = "پوشه کادرها"
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX4.Location = New System.Drawing.Point(403, 20)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(75, 29)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX4.TabIndex = 83
        Me.ButtonX4.Text = "OK"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(495, 20)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(75, 29)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.TabIndex = 82
        Me.ButtonX3.Text = "Cancel"
        '
        'slab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(15.0!, 33.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(981, 706)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.1!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "slab"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Slab"
        Me.GroupBox1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DG_story, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DG_story As System.Windows.Forms.DataGridView
    Friend WithEvents Chk_edit As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents combokadrslab As System.Windows.Forms.ComboBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents txtkadrw As System.Windows.Forms.TextBox
    Friend WithEvents txtkadrdist As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents txtkadrh As System.Windows.Forms.TextBox
    Friend WithEvents ButtonX6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_v_x As System.Windows.Forms.TextBox
    Friend WithEvents txt_v_y2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_v_y1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_h_y As System.Windows.Forms.TextBox
    Friend WithEvents txt_h_x2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_h_x1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chk_user_coordinate As System.Windows.Forms.CheckBox
End Class
