' Stand-in for the CAD engine's drawing window: paints the lines, polylines, circles, hatches,
' dimensions and texts of one drawing, fitted to the window. No editing.
Public Class CadWindow
    Inherits Control

    Public Drawing As CadDrawing
    Private fitScale As Single = 1
    Private fitOrigin As PointF

    Public Sub New()
        DoubleBuffered = True
        BackColor = Color.Black
    End Sub

    ''' <summary>Fits the drawing's extents, at least one unit each way, to the window.</summary>
    Public Sub ZoomExtents()
        Dim pts = Drawing.Entities.SelectMany(Function(e) e.Points).ToList()
        If pts.Count = 0 Then Return
        Dim minX = pts.Min(Function(p) p.X), maxX = pts.Max(Function(p) p.X)
        Dim minY = pts.Min(Function(p) p.Y), maxY = pts.Max(Function(p) p.Y)
        fitScale = Math.Min((Math.Max(Width, 1) - 20) / Math.Max(maxX - minX, 1.0F), (Math.Max(Height, 1) - 20) / Math.Max(maxY - minY, 1.0F))
        fitOrigin = New PointF(minX, Math.Max(maxY, minY + 1))
        Invalidate()
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        If Drawing IsNot Nothing Then ZoomExtents()
    End Sub

    Private Function ToScreen(p As PointF) As PointF
        Return New PointF(10 + (p.X - fitOrigin.X) * fitScale, 10 + (fitOrigin.Y - p.Y) * fitScale)
    End Function

    ''' <summary>The screen colour of a colour index: the first seven as named, others as shades.</summary>
    Private Shared Function IndexColor(index As Integer) As Color
        Select Case index
            Case 1 : Return Color.Red
            Case 2 : Return Color.Yellow
            Case 3 : Return Color.Lime
            Case 4 : Return Color.Cyan
            Case 5 : Return Color.Blue
            Case 6 : Return Color.Magenta
            Case 7, 256, 0 : Return Color.White
            Case Else : Return Color.FromArgb(255, 80 + (index * 37) Mod 176, 80 + (index * 53) Mod 176, 80 + (index * 71) Mod 176)
        End Select
    End Function

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Drawing Is Nothing Then Return
        For Each ent In Drawing.Entities.ToArray()
            Dim c As Integer = ent.Color
            If c = 256 Then
                Dim layer = Drawing.Layers.Find(Function(l) l.Name = ent.Layer)
                If layer IsNot Nothing Then c = layer.Color
            End If
            Using pen As New Pen(IndexColor(c)), brush As New SolidBrush(IndexColor(c))
                Paint(e.Graphics, ent, pen, brush)
            End Using
        Next
    End Sub

    Private Overloads Sub Paint(g As Graphics, ent As CadEntity, pen As Pen, brush As Brush)
        Dim pts = ent.Points.Select(AddressOf ToScreen).ToArray()
        Select Case ent.Kind
            Case "Line", "Polyline", "Rect"
                If pts.Length > 1 Then
                    If ent.Closed Then g.DrawPolygon(pen, pts) Else g.DrawLines(pen, pts)
                End If
            Case "Circle"
                Dim r As Single = CSng(ent.Radius * fitScale)
                g.DrawEllipse(pen, pts(0).X - r, pts(0).Y - r, 2 * r, 2 * r)
            Case "Hatch"
                If ent.Text = "Solid" Then
                    For Each path In ent.Paths
                        Dim p = path.Points.Select(AddressOf ToScreen).ToArray()
                        If path.Kind = "Circle" Then
                            Dim r As Single = CSng(path.Radius * fitScale)
                            g.FillEllipse(brush, p(0).X - r, p(0).Y - r, 2 * r, 2 * r)
                        ElseIf p.Length > 2 Then
                            g.FillPolygon(brush, p)
                        End If
                    Next
                End If
            Case "Dim"
                g.DrawLine(pen, pts(0), pts(1))
                g.DrawString(ent.Text, Font, brush, pts(2))
            Case "Text"
                Dim size As Single = Math.Max(CSng(ent.Height * fitScale), 1)
                Using f As New Font(FontFamily.GenericSansSerif, size, GraphicsUnit.Pixel)
                    Dim state = g.Save()
                    g.TranslateTransform(pts(0).X, pts(0).Y)
                    g.RotateTransform(CSng(-ent.Angle * 180 / Math.PI))
                    g.DrawString(ent.Text, f, brush, 0, -size)
                    g.Restore(state)
                End Using
        End Select
    End Sub
End Class
