Public Class SlabTests
    ' The sample model per storey: columns at the corners of 500 x 400 cm, four 40 x 50 beams
    ' along the edges and two floor areas, x 0-250 at 12 cm and x 250-500 at 18 cm; storeys are
    ' listed from the top, then BASE.
    Private Sub LoadModel(stories As Integer)
        Dim edges(,) As Integer = {{0, 0, 500, 0}, {500, 0, 500, 400}, {0, 400, 500, 400}, {0, 0, 0, 400}}
        _Data.nStory_withref = stories + 1
        _Data.nCol = 0 : _Data.nBeam = 0 : _Data.nFloor = 0
        slab_m.Slab_nConcSlabDesign = 0
        For k As Integer = 1 To stories + 1
            Dim story As String = If(k > stories, "BASE", "STORY" & (stories + 1 - k))
            _Data.Story_name_withref(k, 1) = story
            If k > stories Then Exit For
            For e As Integer = 0 To 3
                _Data.nBeam += 1
                _Data.BeamLine(_Data.nBeam, 2) = story
                For c As Integer = 0 To 3
                    _Data.BeamLine(_Data.nBeam, 7 + c) = edges(e, c)
                Next
                _Data.BeamLine(_Data.nBeam, 17) = "50"
                _Data.BeamLine(_Data.nBeam, 18) = "40"
                _Data.nCol += 1
                _Data.ColumnLine(_Data.nCol, 2) = story
                _Data.ColumnLine(_Data.nCol, 7) = edges(e, 0)
                _Data.ColumnLine(_Data.nCol, 8) = edges(e, 1)
            Next
            For Each f As Integer() In {New Integer() {0, 12}, New Integer() {250, 18}}
                AddArea(story, "SLAB1", f(0), 0, f(0) + 250, 400)
                _Data.Floor(_Data.nFloor, 8) = f(1)
            Next
        Next
    End Sub

    ' A floor row with its rectangular outline, as floor_m_load_data leaves it.
    Private Sub AddArea(story As String, prop As String, x1 As Double, y1 As Double, x2 As Double, y2 As Double)
        _Data.nFloor += 1
        Dim r As Integer = _Data.nFloor
        _Data.Floor(r, 2) = story
        _Data.Floor(r, 3) = prop
        _Data.Floor(r, 8) = ""
        _Data.Floor(r, 21) = "4"
        Dim xy() As Double = {x1, y1, x2, y1, x2, y2, x1, y2}
        For c As Integer = 0 To 7
            _Data.Floor(r, 22 + c) = xy(c)
        Next
    End Sub

    ' Two design stations of a 100 cm wide strip, as load_etabs_slab stores a table row.
    Private Sub AddStrip(story As String, strip As String, layer As String, x1 As Double, y1 As Double, x2 As Double, y2 As Double, topAs As Double, botAs As Double)
        For Each p In {New Double() {0, x1, y1}, New Double() {Math.Abs(x2 - x1) + Math.Abs(y2 - y1), x2, y2}}
            slab_m.Slab_nConcSlabDesign += 1
            Dim r As Integer = slab_m.Slab_nConcSlabDesign
            Dim values() As String = {strip, p(0), "100", topAs, topAs, botAs, botAs, p(1), p(2), layer}
            For c As Integer = 1 To 10
                slab_m.Slab_ConcSlabDesign(r, c) = values(c - 1)
            Next
            slab_m.Slab_ConcSlabDesign(r, 13) = story
        Next
    End Sub

    Private Function DrawWithOk() As CadDrawing
        Dim f As slab = [structure].My.MyProject.Forms.slab
        f.Show()
        f.ButtonX4.PerformClick()
        Return CadDrawing.FromHandle([structure].My.MyProject.Forms.Cad1.hDwg)
    End Function

    Private Function Texts(d As CadDrawing, layer As String) As List(Of String)
        Return d.OnLayer(layer).Where(Function(e) e.Kind = "Text").Select(Function(e) e.Text).ToList()
    End Function

    ' Coordinates as text, to two decimals, to compare shapes.
    Private Function Shape(ParamArray xy() As Double) As String
        Return String.Join(" ", xy.Select(Function(v) Math.Round(v, 2).ToString()))
    End Function

    Private Function Shape(e As CadEntity) As String
        Return Shape(e.Points.SelectMany(Function(p) {CDbl(p.X), CDbl(p.Y)}).ToArray())
    End Function

    <Fact>
    Public Sub OkDrawsPlanBarsAndSectionsFromStripDesign()
        LoadModel(2)
        AddArea("STORY2", "OPENING", 50, 50, 150, 150)
        ' The default cuts: A at y = 320 from x = -50 to 550, B at x = 400 from y = -50 to 450.
        ' The mesh (14 mm at 200) gives 5 x 1.539 = 7.70 cm2 on the 100 cm strip, so 10 cm2 top
        ' needs 2.30 cm2 more (2T16) and 12 cm2 bottom 4.30 cm2 (3T16).
        AddStrip("STORY2", "CSA1", "A", 0, 320, 500, 320, 10, 0)
        AddStrip("STORY2", "MSB1", "B", 250, 0, 250, 400, 0, 12)
        Dim d As CadDrawing = DrawWithOk()

        Assert.Contains("Top:2T16,L=5", Texts(d, "ECD_slab_BarTOP_A"))
        Assert.Contains("Bot.:3T16,L=4", Texts(d, "ECD_slab_BarBOT_B"))
        Dim sec As List(Of String) = Texts(d, "ECD_slab_text")
        Assert.Contains("Section A-A : STORY2", sec)
        Assert.Contains("Section B-B : STORY1", sec)
        Assert.Contains("%%C14@20cm c/c (Top)", sec)
        ' Section A runs along the top strip and crosses the bottom one; section B crosses the top one.
        Assert.Contains("Top:2T16,L=5", sec)
        Assert.Equal(1, sec.FindAll(Function(t) t = "Bot.:3T16").Count)
        Assert.Equal(1, sec.FindAll(Function(t) t = "Top:2T16").Count)
        Assert.Equal(2, d.OnLayer("ECD_slab").Where(Function(e) e.Kind = "Circle").Count)
        ' Section A of STORY2 crosses both floor areas: a 12 cm band over the first and an 18 cm
        ' band from its end over the second (0.12 and 0.18 once scaled), under one top.
        Dim slabs As List(Of CadEntity) = d.OnLayer("ECD_slab_slab")
        Dim b12 As CadEntity = slabs.First(Function(e) Math.Abs(e.Points(0).Y - e.Points(2).Y - 0.12) < 0.001)
        Dim b18 As CadEntity = slabs.First(Function(e) Math.Abs(e.Points(0).Y - e.Points(2).Y - 0.18) < 0.001)
        Assert.Equal(2.5, b12.Points(1).X - b12.Points(0).X, 3)
        Assert.Equal(b12.Points(1).X, b18.Points(0).X, 3)
        Assert.Equal(b12.Points(0).Y, b18.Points(0).Y, 3)
        ' The thickest floor's thickness, and the cut's spans between the edge beams.
        Dim dims As List(Of String) = d.OnLayer("ECD_slab_dimension").Select(Function(e) e.Text).ToList()
        Assert.Equal({"18", "50", "500", "50"}, dims.Take(4).ToArray())

        ' The plans, row r at x = -26 (r + 1) m (the form's frame width 21 and gap 5): the
        ' outlines of the storey's floor areas, the opening hatched on STORY2, and on every plan
        ' the cuts A (y = 3.2 from x = -0.5 to 5.5) and B (x = 4 from y = -0.5 to 4.5), each
        ' lettered a quarter metre beyond both ends.
        Dim outlines As List(Of String) = slabs.Select(Function(e) Shape(e)).ToList()
        Dim cuts As List(Of CadEntity) = d.OnLayer("ECD_slab_sectionline")
        Dim lines As List(Of String) = cuts.Where(Function(e) e.Kind = "Line").Select(Function(e) Shape(e)).ToList()
        Dim letters As List(Of String) = cuts.Where(Function(e) e.Kind = "Text").Select(Function(e) e.Text & " " & Shape(e)).ToList()
        For r As Integer = 0 To 2
            Dim x As Double = -26 * (r + 1)
            If r < 2 Then
                Assert.Contains(Shape(x, 0, x + 2.5, 0, x + 2.5, 4, x, 4), outlines)
                Assert.Contains(Shape(x + 2.5, 0, x + 5, 0, x + 5, 4, x + 2.5, 4), outlines)
            End If
            Assert.Contains(Shape(x - 0.5, 3.2, x + 5.5, 3.2), lines)
            Assert.Contains(Shape(x + 4, -0.5, x + 4, 4.5), lines)
            Assert.Contains("A " & Shape(x - 0.75, 3.2), letters)
            Assert.Contains("A " & Shape(x + 5.75, 3.2), letters)
            Assert.Contains("B " & Shape(x + 4, -0.75), letters)
            Assert.Contains("B " & Shape(x + 4, 4.75), letters)
        Next
        Assert.Equal(6, lines.Count)
        Dim hatch As CadEntity = d.OnLayer("ECD_slab_openinghatch").Single()
        Assert.Equal("Hatch", hatch.Kind)
        Assert.Equal(Shape(-25.5, 0.5, -24.5, 0.5, -24.5, 1.5, -25.5, 1.5), Shape(hatch.Paths(0)))
        Assert.Contains(Shape(hatch.Paths(0)), outlines)
    End Sub

    <Fact>
    Public Sub EveryStoreyKeepsItsBarsWhenManyStoreysHaveThem()
        ' Ten strips a storey: the bar record count must not add up past the array's 999 rows.
        LoadModel(6)
        For k As Integer = 1 To 6
            For s As Integer = 1 To 10
                AddStrip("STORY" & k, "CS" & s, "A", 0, s * 35, 500, s * 35, 10, 0)
            Next
        Next
        Dim d As CadDrawing = DrawWithOk()
        Assert.Equal(60, Texts(d, "ECD_slab_BarTOP_A").FindAll(Function(t) t = "Top:2T16,L=5").Count)
    End Sub
End Class
