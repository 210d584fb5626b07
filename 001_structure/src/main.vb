''' <summary>The debug window that the column and wall loaders list their tables in.</summary>
Public Class main
    Inherits System.Windows.Forms.Form

    Friend WithEvents l1 As New ListBox With {.Dock = DockStyle.Left, .Width = 300}
    Friend WithEvents T1 As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Both}

    Public Sub New()
        Text = "main"
        Size = New Size(800, 500)
        Controls.Add(T1)
        Controls.Add(l1)
    End Sub
End Class
