' Stand-in for the ImageComboBox control library, which can't be had here: a combo box that
' draws each item's image from its ImageList, indented, before the item's text.
Namespace ImageComboBox

    Public Class ImageComboBoxItem
        Public Property Text As String = ""
        Public Property ImageIndex As Integer = -1
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class ImageComboBox
        Inherits ComboBox

        Public Property ImageList As ImageList
        ''' <summary>Space in pixels left for the image before the text.</summary>
        Public Property Indent As Integer

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then
                Dim item As Object = Items(e.Index)
                Dim icon As ImageComboBoxItem = TryCast(item, ImageComboBoxItem)
                If icon IsNot Nothing AndAlso ImageList IsNot Nothing AndAlso icon.ImageIndex >= 0 AndAlso icon.ImageIndex < ImageList.Images.Count Then
                    e.Graphics.DrawImage(ImageList.Images(icon.ImageIndex), e.Bounds.Left, e.Bounds.Top, Math.Max(Indent - 2, e.Bounds.Height), e.Bounds.Height)
                End If
                TextRenderer.DrawText(e.Graphics, item.ToString(), e.Font, New Point(e.Bounds.Left + Indent, e.Bounds.Top), e.ForeColor)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub

        Protected Overrides Sub OnMeasureItem(e As MeasureItemEventArgs)
            e.ItemHeight = ItemHeight
            MyBase.OnMeasureItem(e)
        End Sub
    End Class

End Namespace
