''' <summary>
''' The About box. Lbl1 starts as "ECD Serial :", and the licence check appends the serial to it;
''' the grid shows the program, serial and loaded project as propertygrid reads them.
''' </summary>
Public Class frmA
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl1 As New Label With {.Text = "ECD Serial :", .Dock = DockStyle.Top, .Height = 24}
    Friend WithEvents PropertyGrid1 As New System.Windows.Forms.PropertyGrid With {.Dock = DockStyle.Fill, .ToolbarVisible = False}
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Sub New()
        Text = "About ECD"
        Size = New Size(420, 330)
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = OK_Button
        Controls.Add(PropertyGrid1)
        Controls.Add(Lbl1)
        Controls.Add(OK_Button)
    End Sub

    Private Sub frmA_Load(sender As Object, e As EventArgs) Handles Me.Load
        PropertyGrid1.SelectedObject = New propertygrid
    End Sub
End Class
