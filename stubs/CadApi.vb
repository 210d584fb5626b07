' Stand-in for the CAD engine's API (a Windows DLL that can't be had here). It keeps each drawing's
' layers, styles and entities in memory under integer handles, and CadWindow paints the lines,
' polylines, circles, hatches and texts of a drawing fitted to the window. No file formats.

''' <summary>One entity of a drawing: a line, polyline, circle, rectangle, text, hatch, dimension or block insert.</summary>
Public Class CadEntity
    Public Kind As String
    Public Layer As String
    Public Color As Integer
    Public Lweight As Integer
    Public Points As New List(Of PointF)
    Public Radius As Double
    Public Closed As Boolean
    Public Text As String = ""
    Public Height As Double
    Public Angle As Double
    Public Align As Integer
    Public Style As String = ""
    Public Paths As New List(Of CadEntity)
    Public Selected As Boolean
End Class

Public Class CadLayer
    Public Name As String
    Public Color As Integer
    Public Lweight As Integer
End Class

''' <summary>A drawing: its layers, named styles and entities, and the current settings.</summary>
Public Class CadDrawing
    Public Layers As New List(Of CadLayer)
    Public TextStyles As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public DimStyles As New Dictionary(Of String, Dictionary(Of String, Double))(StringComparer.OrdinalIgnoreCase)
    Public Linetypes As New List(Of String)
    Public Blocks As New Dictionary(Of Integer, String)
    Public Entities As New List(Of CadEntity)
    Public CurLayer As String = "0"
    Public CurColor As Integer = 256
    Public CurLweight As Integer = -1
    Public CurTStyle As String = "Standard"
    Public CurDimStyle As String = "Standard"
    Public CurLinetype As String = "ByLayer"
    Public LwDisplay As Boolean
    Public HatchPaths As New List(Of CadEntity)
    Public Window As CadWindow

    Public Sub New()
        Clear()
    End Sub

    Public Sub Clear()
        Layers.Clear()
        Layers.Add(New CadLayer With {.Name = "0", .Color = 7, .Lweight = -3})
        TextStyles.Clear()
        TextStyles("Standard") = "simplex.vcf"
        DimStyles.Clear()
        DimStyles("Standard") = New Dictionary(Of String, Double)
        Linetypes.Clear()
        Blocks.Clear()
        Entities.Clear()
        HatchPaths.Clear()
        CurLayer = "0"
        CurTStyle = "Standard"
        CurDimStyle = "Standard"
    End Sub

    ''' <summary>The drawing that handle h names, or Nothing.</summary>
    Public Shared Function FromHandle(h As Integer) As CadDrawing
        Return TryCast(CadHandles.Find(h), CadDrawing)
    End Function

    ''' <summary>The entities on one layer, in the order they were added.</summary>
    Public Function OnLayer(name As String) As List(Of CadEntity)
        Return Entities.FindAll(Function(e) String.Equals(e.Layer, name, StringComparison.OrdinalIgnoreCase))
    End Function

    Friend Function Add(e As CadEntity) As Integer
        e.Layer = CurLayer
        e.Color = CurColor
        e.Lweight = CurLweight
        Entities.Add(e)
        Return CadHandles.Register(e)
    End Function
End Class

''' <summary>The integer handles of drawings, windows, layers, styles and entities.</summary>
Public Module CadHandles
    Private ReadOnly objects As New Dictionary(Of Integer, Object)
    Private lastHandle As Integer

    Public Function Register(o As Object) As Integer
        SyncLock objects
            lastHandle += 1
            objects(lastHandle) = o
            Return lastHandle
        End SyncLock
    End Function

    Public Function Find(h As Integer) As Object
        Dim o As Object = Nothing
        SyncLock objects
            objects.TryGetValue(h, o)
        End SyncLock
        Return o
    End Function

    ''' <summary>Makes a new empty drawing and returns its handle.</summary>
    Public Function CadCreate() As Integer
        Return Register(New CadDrawing)
    End Function

    ''' <summary>Makes the window that shows drawing hDwg inside parent, and returns its handle.</summary>
    Public Function CadWndCreate(hDwg As Integer, parent As Control) As Integer
        Dim w As New CadWindow With {.Drawing = CadDrawing.FromHandle(hDwg), .Dock = DockStyle.Fill}
        w.Drawing.Window = w
        parent.Controls.Add(w)
        Return Register(w)
    End Function
End Module

Public Module CadApi

    Private ReadOnly vertices As New List(Of PointF)

    Private Function Dwg(hDwg As Integer) As CadDrawing
        Dim d As CadDrawing = CadDrawing.FromHandle(hDwg)
        If d Is Nothing Then Throw New ArgumentException("No drawing has the handle " & hDwg)
        Return d
    End Function

    Friend Function Entity(hEnt As Integer) As CadEntity
        Return TryCast(CadHandles.Find(hEnt), CadEntity)
    End Function

    Public Sub CadFileNew(hDwg As Integer, hWnd As Integer)
        Dwg(hDwg).Clear()
        CadApi2.CadUpdate(hDwg)
    End Sub

    ''' <summary>Command 102 zooms to the drawing's extents; other commands (111, real-time pan) change nothing here.</summary>
    Public Sub CadExecute(hDwg As Integer, hWnd As Integer, command As Integer)
        Dim w As CadWindow = TryCast(CadHandles.Find(hWnd), CadWindow)
        If w IsNot Nothing AndAlso command = 102 Then w.ZoomExtents()
    End Sub

    Public Sub CadPutLwDisplay(hDwg As Integer, display As Integer)
        Dwg(hDwg).LwDisplay = display <> 0
    End Sub

    Public Sub CadSetCurLweight(hDwg As Integer, lweight As Integer)
        Dwg(hDwg).CurLweight = lweight
    End Sub

    Public Function CadAddLayer(hDwg As Integer, name As String, Optional color As Integer = 7, Optional idLinetype As Integer = 0, Optional lweight As Integer = -3) As Integer
        Dim d As CadDrawing = Dwg(hDwg)
        Dim layer As CadLayer = d.Layers.Find(Function(l) String.Equals(l.Name, name, StringComparison.OrdinalIgnoreCase))
        If layer Is Nothing Then
            layer = New CadLayer With {.Name = name}
            d.Layers.Add(layer)
        End If
        layer.Color = color
        layer.Lweight = lweight
        Return CadHandles.Register(layer)
    End Function

    ''' <summary>Makes the named layer current; returns 0 where the drawing has no such layer.</summary>
    Public Function CadSetCurLayerByName(hDwg As Integer, name As String) As Integer
        Dim h As Integer = CadGetLayerByName(hDwg, name)
        If h <> 0 Then Dwg(hDwg).CurLayer = name
        Return h
    End Function

    Public Function CadGetLayerByName(hDwg As Integer, name As String) As Integer
        Dim layer As CadLayer = Dwg(hDwg).Layers.Find(Function(l) String.Equals(l.Name, name, StringComparison.OrdinalIgnoreCase))
        If layer Is Nothing Then Return 0
        Return CadHandles.Register(layer)
    End Function

    Public Function CadSetCurLayer(hDwg As Integer, hLayer As Integer) As Integer
        Dim layer As CadLayer = TryCast(CadHandles.Find(hLayer), CadLayer)
        If layer Is Nothing Then Return 0
        Dwg(hDwg).CurLayer = layer.Name
        Return hLayer
    End Function

    Public Function CadAddLinetype(hDwg As Integer, name As String, format As String, picture As String) As Integer
        Dwg(hDwg).Linetypes.Add(name)
        Return CadHandles.Register(name)
    End Function

    Public Function CadSetCurLinetypeByName(hDwg As Integer, name As String) As Integer
        Dwg(hDwg).CurLinetype = name
        Return CadHandles.Register(name)
    End Function

    Public Function CadAddTStyle(hDwg As Integer, name As String, fontFile As String) As Integer
        Dwg(hDwg).TextStyles(name) = fontFile
        Return CadHandles.Register(name)
    End Function

    Public Function CadSetCurTStyleByName(hDwg As Integer, name As String) As Integer
        Dim d As CadDrawing = Dwg(hDwg)
        If Not d.TextStyles.ContainsKey(name) Then Return 0
        d.CurTStyle = name
        Return CadHandles.Register(name)
    End Function

    Public Function CadAddDimStyle(hDwg As Integer, name As String) As Integer
        Dim style As New Dictionary(Of String, Double)
        Dwg(hDwg).DimStyles(name) = style
        Return CadHandles.Register(style)
    End Function

    Public Function CadSetCurDimStyleByName(hDwg As Integer, name As String) As Integer
        Dim d As CadDrawing = Dwg(hDwg)
        If Not d.DimStyles.ContainsKey(name) Then Return 0
        d.CurDimStyle = name
        Return CadGetCurDimStyle(hDwg)
    End Function

    Public Function CadGetCurDimStyle(hDwg As Integer) As Integer
        Dim d As CadDrawing = Dwg(hDwg)
        Return CadHandles.Register(d.DimStyles(d.CurDimStyle))
    End Function

    Private Sub PutDimStyle(hStyle As Integer, key As String, value As Double)
        Dim style = TryCast(CadHandles.Find(hStyle), Dictionary(Of String, Double))
        If style IsNot Nothing Then style(key) = value
    End Sub

    Public Sub CadDimStylePutExtBeyond(hStyle As Integer, value As Double)
        PutDimStyle(hStyle, "ExtBeyond", value)
    End Sub

    Public Sub CadDimStylePutExtOffset(hStyle As Integer, value As Double)
        PutDimStyle(hStyle, "ExtOffset", value)
    End Sub

    Public Sub CadDimStylePutArrow(hStyle As Integer, place As Integer, arrowType As Integer)
        PutDimStyle(hStyle, "Arrow" & place, arrowType)
    End Sub

    Public Sub CadDimStylePutArrowSize(hStyle As Integer, value As Double)
        PutDimStyle(hStyle, "ArrowSize", value)
    End Sub

    Public Sub CadDimStylePutTextHeight(hStyle As Integer, value As Double)
        PutDimStyle(hStyle, "TextHeight", value)
    End Sub

    Public Sub CadDimStylePutTextGap(hStyle As Integer, value As Double)
        PutDimStyle(hStyle, "TextGap", value)
    End Sub

    Public Sub CadDimStylePutColor(hStyle As Integer, item As Integer, color As Integer)
        PutDimStyle(hStyle, "Color" & item, color)
    End Sub

    ''' <summary>Adds a block named after the file; returns 0 where the file is absent. The file's
    ''' contents are not read: this stand-in reads no drawing format.</summary>
    Public Function CadAddBlockFile(hDwg As Integer, fileName As String) As Integer
        If Not IO.File.Exists(fileName) Then Return 0
        Dim h As Integer = CadHandles.Register(fileName)
        Dwg(hDwg).Blocks(h) = fileName
        Return h
    End Function

    Public Function CadBlockPutName(hBlock As Integer, name As String) As Integer
        If CadHandles.Find(hBlock) Is Nothing Then Return 0
        Return 1
    End Function

    Public Function CadAddInsBlock(hDwg As Integer, idBlock As Integer, x As Double, y As Double, z As Double, scale As Double, angle As Double) As Integer
        Dim e As New CadEntity With {.Kind = "Insert", .Text = CStr(idBlock), .Height = scale, .Angle = angle}
        e.Points.Add(New PointF(CSng(x), CSng(y)))
        Return Dwg(hDwg).Add(e)
    End Function

    Public Sub CadEntityPutColor(hEnt As Integer, color As Integer)
        Dim e As CadEntity = Entity(hEnt)
        If e IsNot Nothing Then e.Color = color
    End Sub

    Public Function CadAddLine(hDwg As Integer, x1 As Double, y1 As Double, z1 As Double, x2 As Double, y2 As Double, z2 As Double) As Integer
        Dim e As New CadEntity With {.Kind = "Line"}
        e.Points.Add(New PointF(CSng(x1), CSng(y1)))
        e.Points.Add(New PointF(CSng(x2), CSng(y2)))
        Return Dwg(hDwg).Add(e)
    End Function

    Public Function CadAddCircle(hDwg As Integer, x As Double, y As Double, z As Double, radius As Double) As Integer
        Dim e As New CadEntity With {.Kind = "Circle", .Radius = radius}
        e.Points.Add(New PointF(CSng(x), CSng(y)))
        Return Dwg(hDwg).Add(e)
    End Function

    Public Sub CadClearVertices()
        vertices.Clear()
    End Sub

    Public Sub CadAddVertex(x As Double, y As Double, z As Double)
        vertices.Add(New PointF(CSng(x), CSng(y)))
    End Sub

    Public Function CadAddPolyline(hDwg As Integer, fitType As Integer, closed As Integer) As Integer
        Dim e As New CadEntity With {.Kind = "Polyline", .Closed = closed <> 0}
        e.Points.AddRange(vertices)
        Return Dwg(hDwg).Add(e)
    End Function

    Public Sub CadPlinePutRadius(hEnt As Integer, radius As Double)
        Dim e As CadEntity = Entity(hEnt)
        If e IsNot Nothing Then e.Radius = radius
    End Sub

    ''' <summary>A rectangle given by its centre, width and height, kept as a closed polyline.</summary>
    Public Function CadAddRect(hDwg As Integer, x As Double, y As Double, z As Double, width As Double, height As Double, angle As Double) As Integer
        Dim e As New CadEntity With {.Kind = "Rect", .Closed = True, .Angle = angle}
        Dim corners(,) As Double = {{-1, -1}, {1, -1}, {1, 1}, {-1, 1}}
        For i As Integer = 0 To 3
            Dim dx As Double = corners(i, 0) * width / 2, dy As Double = corners(i, 1) * height / 2
            e.Points.Add(New PointF(CSng(x + dx * Math.Cos(angle) - dy * Math.Sin(angle)), CSng(y + dx * Math.Sin(angle) + dy * Math.Cos(angle))))
        Next
        Return Dwg(hDwg).Add(e)
    End Function

    Public Function CadAddText(hDwg As Integer, text As String, x As Double, y As Double, z As Double) As Integer
        Return CadAddText2(hDwg, text, x, y, z, 0, 1, 1, 0, 0)
    End Function

    Public Function CadAddText2(hDwg As Integer, text As String, x As Double, y As Double, z As Double, align As Integer, height As Double, widthFactor As Double, angle As Double, oblique As Double) As Integer
        Dim d As CadDrawing = Dwg(hDwg)
        Dim e As New CadEntity With {.Kind = "Text", .Text = text, .Height = height, .Angle = angle, .Align = align, .Style = d.CurTStyle}
        e.Points.Add(New PointF(CSng(x), CSng(y)))
        Return d.Add(e)
    End Function

End Module

Public Module CadApi2

    Private ReadOnly dimPoints(2) As PointF

    Public Sub CadUpdate(hDwg As Integer)
        Dim d As CadDrawing = CadDrawing.FromHandle(hDwg)
        If d IsNot Nothing AndAlso d.Window IsNot Nothing Then d.Window.Invalidate()
    End Sub

    Public Sub CadRegen(hDwg As Integer)
        CadUpdate(hDwg)
    End Sub

    Public Function CadAddDimPoint(index As Integer, x As Double, y As Double, z As Double) As Integer
        dimPoints(index) = New PointF(CSng(x), CSng(y))
        Return 1
    End Function

    ''' <summary>A horizontal (1) or vertical (2) dimension through the last three dimension points;
    ''' its text is the measured length until CadDimPutText sets another.</summary>
    Public Function CadAddDim(hDwg As Integer, dimType As Integer) As Integer
        Dim e As New CadEntity With {.Kind = "Dim", .Align = dimType}
        e.Points.AddRange(dimPoints)
        Dim length As Double = If(dimType = 2, Math.Abs(dimPoints(1).Y - dimPoints(0).Y), Math.Abs(dimPoints(1).X - dimPoints(0).X))
        e.Text = Math.Round(length, 2).ToString()
        Return CadDrawing.FromHandle(hDwg).Add(e)
    End Function

    Public Sub CadDimPutText(hEnt As Integer, text As String)
        Dim e As CadEntity = CadApi.Entity(hEnt)
        If e IsNot Nothing Then e.Text = text
    End Sub

    ''' <summary>Fills the boundaries given since the last hatch with the named pattern.</summary>
    Public Function CadAddHatch(hDwg As Integer, fileName As String, patternName As String, scale As Double, angle As Double) As Integer
        Dim d As CadDrawing = CadDrawing.FromHandle(hDwg)
        Dim e As New CadEntity With {.Kind = "Hatch", .Text = patternName, .Height = scale, .Angle = angle}
        e.Paths.AddRange(d.HatchPaths)
        d.HatchPaths.Clear()
        Return d.Add(e)
    End Function

    Public Function CadAddHatchPath(hDwg As Integer, hEnt As Integer) As Integer
        Dim e As CadEntity = CadApi.Entity(hEnt)
        If e Is Nothing Then Return 0
        CadDrawing.FromHandle(hDwg).HatchPaths.Add(e)
        Return 1
    End Function

    Public Sub CadSelectEntity(hDwg As Integer, hEnt As Integer, selected As Boolean)
        Dim e As CadEntity = CadApi.Entity(hEnt)
        If e IsNot Nothing Then e.Selected = selected
    End Sub

    ''' <summary>Selects or deselects every entity on the current layer; returns their count.</summary>
    Public Function CadSelectByLayer(hDwg As Integer, selected As Boolean) As Integer
        Dim d As CadDrawing = CadDrawing.FromHandle(hDwg)
        Dim onLayer As List(Of CadEntity) = d.OnLayer(d.CurLayer)
        For Each e In onLayer
            e.Selected = selected
        Next
        Return onLayer.Count
    End Function

    Public Sub CadSelScale(hDwg As Integer, x0 As Double, y0 As Double, z0 As Double, scale As Double)
        For Each e In CadDrawing.FromHandle(hDwg).Entities.FindAll(Function(en) en.Selected)
            Transform(e, Function(p) New PointF(CSng(x0 + (p.X - x0) * scale), CSng(y0 + (p.Y - y0) * scale)))
            e.Radius *= scale
            If e.Kind = "Text" Then e.Height *= scale
        Next
    End Sub

    Public Sub CadSelRotate(hDwg As Integer, x0 As Double, y0 As Double, z0 As Double, angle As Double)
        Dim c As Double = Math.Cos(angle), s As Double = Math.Sin(angle)
        For Each e In CadDrawing.FromHandle(hDwg).Entities.FindAll(Function(en) en.Selected)
            Transform(e, Function(p) New PointF(CSng(x0 + (p.X - x0) * c - (p.Y - y0) * s), CSng(y0 + (p.X - x0) * s + (p.Y - y0) * c)))
            If e.Kind = "Text" Then e.Angle += angle
        Next
    End Sub

    Private Sub Transform(e As CadEntity, f As Func(Of PointF, PointF))
        For i As Integer = 0 To e.Points.Count - 1
            e.Points(i) = f(e.Points(i))
        Next
    End Sub

End Module
