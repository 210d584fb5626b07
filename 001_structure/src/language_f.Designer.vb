<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class language_f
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(language_f))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.R_F = New System.Windows.Forms.RadioButton()
        Me.R_E = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.R_F)
        Me.GroupBox1.Controls.Add(Me.R_E)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(148, 76)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Defult Language"
        '
        'R_F
        '
        Me.R_F.AutoSize = True
        Me.R_F.Checked = True
        Me.R_F.Location = New System.Drawing.Point(19, 46)
        Me.R_F.Name = "R_F"
        Me.R_F.Size = New System.Drawing.Size(59, 17)
        Me.R_F.TabIndex = 2
        Me.R_F.TabStop = True
        Me.R_F.Text = "فارسی"
        Me.R_F.UseVisualStyleBackColor = True
        '
        'R_E
        '
        Me.R_E.AutoSize = True
        Me.R_E.Location = New System.Drawing.Point(19, 23)
        Me.R_E.Name = "R_E"
        Me.R_E.Size = New System.Drawing.Size(58, 17)
        Me.R_E.TabIndex = 1
        Me.R_E.Text = "English"
        Me.R_E.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Location = New System.Drawing.Point(59, 97)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "&Ok"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'language_f
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(192, 132)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(208, 170)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(208, 170)
        Me.Name = "language_f"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Language"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents R_F As System.Windows.Forms.RadioButton
    Friend WithEvents R_E As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
