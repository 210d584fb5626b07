Public Class SlabTests
    ' The sample model per storey: columns at the corners of 500 x 400 cm, four 40 x 50 beams
    ' along the edges and a 15 cm floor; storeys are listed from the top, then BASE.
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
            _Data.nFloor += 1
            _Data.Floor(_Data.nFloor, 2) = story
            _Data.Floor(_Data.nFloor, 8) = "15"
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

    <Fact>
    Public Sub OkDrawsPlanBarsAndSectionsFromStripDesign()
        LoadModel(2)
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
        ' Slab bands 15 cm thick (0.15 once scaled), and the cut's spans between the edge beams.
        Dim band As CadEntity = d.OnLayer("ECD_slab_slab").First()
        Assert.Equal(0.15, band.Points(0).Y - band.Points(2).Y, 3)
        Dim dims As List(Of String) = d.OnLayer("ECD_slab_dimension").Select(Function(e) e.Text).ToList()
        Assert.Equal({"15", "50", "500", "50"}, dims.Take(4).ToArray())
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
