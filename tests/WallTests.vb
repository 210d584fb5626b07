''' <summary>
''' Shear walls. tests/data/walls.e2k is a two-storey frame with two piers: P1 (uniform
''' reinforcing, design) along grid 1 and P2 (general reinforcing, checked with the section designer
''' section SDW2) along grid A; walls_pier.txt is their wall design text and walls_frame.txt the
''' frame design text.
''' </summary>
Public Class WallTests
    ''' <summary>
    ''' Loads the sample project as Enter Data does, from copies whose lines edit may change. A new
    ''' project starts in a new process, so the tables the loaders fill are emptied first.
    ''' </summary>
    Friend Shared Sub LoadProject(Optional ByVal edit As Func(Of String, String) = Nothing)
        [structure].My.MyProject.Forms.mainform.kamya = True
        For Each t As Array In {_Data.LineAssign, _Data.ColumnLine, _Data.BeamLine, _Data.Floor, _Data.ShearWall, DrawM1.Xdirection_axe, DrawM1.Ydirection_axe}
            Array.Clear(t, 0, t.Length)
        Next
        Dim copies = Path.Combine(Path.GetTempPath(), "walls_project")
        Directory.CreateDirectory(copies)
        For Each name In {"walls.e2k", "walls_frame.txt", "walls_pier.txt"}
            File.WriteAllLines(Path.Combine(copies, name), File.ReadAllLines(RepoFile("tests/data/" & name)).Select(If(edit, Function(l) l)))
        Next
        Dim p As filepath1 = [structure].My.MyProject.Forms.filepath1
        p.combo_etabsversion.SelectedIndex = 0
        Assert.True(p.load_project(Path.Combine(copies, "walls.e2k"), Path.Combine(copies, "walls_frame.txt"), Path.Combine(copies, "walls_pier.txt")))
    End Sub

    ''' <summary>Opens wall1 as the main menu does, lets edit set it up, presses OK and returns the
    ''' drawing. Loading ran the licence check, which put the serial after "ECD Serial :", so OK shows
    ''' no lock message.</summary>
    Private Shared Function PressOk(Optional ByVal edit As Action(Of wall1) = Nothing) As CadDrawing
        Dim w = [structure].My.MyProject.Forms.wall1
        Dim ok As EventHandler = Sub()
                                     If edit IsNot Nothing Then edit(w)
                                     w.ButtonX4.PerformClick()
                                 End Sub
        AddHandler w.Shown, ok
        w.ShowDialog()
        RemoveHandler w.Shown, ok
        Return CadDrawing.FromHandle([structure].My.MyProject.Forms.Cad1.hDwg)
    End Function

    <Fact>
    Public Sub OkDrawsEveryPierWithTheBarsOfItsDesign()
        Dim settings = Path.Combine([structure].My.Application.Info.DirectoryPath, "wall.bravovia.ir")
        If File.Exists(settings) Then File.Delete(settings)
        LoadProject()
        ' STORY1 allows vertical bars 10 cm apart at most.
        Dim d = PressOk(Sub(w) w.DG_story.Rows(1).Cells(2).Value = "10")
        Dim texts = d.Entities.Where(Function(e) e.Kind = "Text").Select(Function(e) e.Text).ToList()
        ' One elevation per storey of each pier, at 1:100 of the drawing units.
        Assert.Equal(2, texts.Where(Function(t) t = "P1(UNIFORM[D])").Count())
        Assert.Equal(2, texts.Where(Function(t) t = "P2(GENERAL[C])").Count())
        ' P1: horizontal bars from the shear area, vertical bars from the reinforcing ratio, spacing
        ' rounded down to 2.5 cm; on STORY1 the vertical 12.5 is held to the storey's 10.
        Assert.Contains("2X%%c10@15cm.c/c", texts)
        Assert.Contains("2X%%c12@17.5cm.c/c", texts)
        Assert.Contains("2X%%c10@12.5cm.c/c", texts)
        Assert.Contains("2X%%c12@10cm.c/c", texts)
        ' P2: horizontal bars from its shear area, vertical bars from SDW2.
        Assert.Contains("2X%%c10@7.5cm.c/c", texts)
        Assert.Contains("2X%%c10@10cm.c/c", texts)
        ' Sections: one per bar layout of P1, and SDW2 with its edge and corner bars.
        Assert.Contains("%%C12@17.5cm", texts)
        Assert.Contains("%%C12@10cm", texts)
        Assert.Contains("%%C12@20cm", texts)
        Assert.Contains("Corner bars:%%C16", texts)
        ' The 90 cm lap of P1's vertical bar above the storey's floor.
        Dim lap = d.Entities.First(Function(e) e.Kind = "Polyline" AndAlso e.Points.Count = 4 AndAlso e.Color = 31).Points
        Assert.Equal(0.9, lap(1).Y - lap(0).Y, 3)
    End Sub

    <Fact>
    Public Sub EachSectionHasItsWallsLengthItsHatchInItsOutlineAndItsTitleBesideIt()
        ' P1 is checked, with the same bars on both storeys, and is 300 long on STORY2, 500 on
        ' STORY1; SDW2 is a single bar.
        Dim check = "P1   Top   12d   16d    20   0.500   DCON2   Left   DCON2   0.700   DCON2" & vbLf & "   Bottom   12d   16d    20   0.500   DCON2   Left   DCON2   0.700   DCON2"
        LoadProject(Function(l)
                        If l.Contains("POINT ""4""") Then Return l & vbLf & "  POINT ""5""  300  0"
                        If l.Contains("AREA ""W1""") Then Return l & vbLf & "  AREA ""W3""  PANEL  4  ""1""  ""5""  ""5""  ""1""  1  1  0  0"
                        If l.Contains("AREAASSIGN  ""W1""  ""STORY2""") Then Return l.Replace("W1", "W3")
                        If l.Contains("POLYCORNER 1") Then Return "  SDSECTION  ""SDW2""  SHAPE ""Bar""  MATERIAL ""CONC""  SHAPETYPE ""REBAR""  BARSIZE ""16d""  X 0  Y 0"
                        If l.Contains("SHAPE ""Wall""") Then Return ""
                        If l.Contains("Ratio         Combo") Then Return l & vbLf & "STORY2   " & check & vbLf & "STORY1   " & check
                        Return l.Replace("DESIGNCHECKUNIFORM ""DESIGN""", "DESIGNCHECKUNIFORM ""CHECK""")
                    End Function)
        Dim d = PressOk()
        Dim titles = d.Entities.Where(Function(e) e.Kind = "Text" AndAlso ("" & e.Text).StartsWith("Shear Wall Section: ")).ToList()
        Assert.Equal({"SDW2", "Section 1", "Section 2"}, titles.Select(Function(e) e.Text.Substring(20)).OrderBy(Function(t) t, StringComparer.Ordinal))
        Dim hatches = d.Entities.Where(Function(e) e.Kind = "Hatch" AndAlso e.Text = "ANSI31").ToList()
        Assert.Equal(2, hatches.Count)
        Assert.All(hatches, Sub(h) Assert.Equal("Polyline", h.Paths.Single().Kind))
        Dim bar = d.Entities.Last(Function(e) e.Kind = "Circle")
        Assert.InRange(titles.Last().Points(0).X - bar.Points(0).X, 0, 1)
    End Sub

    <Fact>
    Public Sub SavedSettingsAreReadBackOnLoad()
        Dim settings = Path.Combine([structure].My.Application.Info.DirectoryPath, "wall.bravovia.ir")
        ' The lines in the order ButtonX1 writes them; the last is the check box state.
        File.WriteAllLines(settings, {"50", "1", "2", "1", " 5", " 31", " 21", " 62", " 7", " 20", " 30", " 20", "romans.vcf", "1", "0.4", "60", "1"})
        [structure].My.MyProject.Forms.wall1 = Nothing
        Dim w = [structure].My.MyProject.Forms.wall1
        w.Show()
        File.Delete(settings)
        Assert.Equal("50", w.txtsc.Text)
        Assert.Equal("romans.vcf", w.comffont.Text)
        ' Lap length as a share of the wall height: checking the box must not reset it.
        Assert.True(w.CheckBox1.Checked)
        Assert.Equal("0.4", w.txtlrishe.Text)
        w.Close()
    End Sub

    <Fact>
    Public Sub PiecesOfAPierThatTurnACornerStayTwoWalls()
        ' P1 runs from point 1 along X to (250, 0), then along Y to (250, 200), where no column stands.
        LoadProject(Function(l) If(l.Contains("POINT ""4"""), l & vbLf & "  POINT ""5""  250  0" & vbLf & "  POINT ""6""  250  200",
                                If(l.Contains("AREA ""W1"""), "  AREA ""W1""  PANEL  4  ""1""  ""5""  ""5""  ""1""  1  1  0  0" & vbLf & "  AREA ""W3""  PANEL  4  ""5""  ""6""  ""6""  ""5""  1  1  0  0",
                                If(l.Contains("AREAASSIGN  ""W1"""), l & vbLf & l.Replace("W1", "W3"), l))))
        Dim p1 = Enumerable.Range(1, nShearWall).Where(Function(i) ShearWall(i, 9) = "P1" And ShearWall(i, 2) = "STORY1")
        Assert.Equal({"0", "250"}, p1.Select(Function(i) ShearWall(i, 22)).OrderBy(Function(x) x))
        Assert.Equal({"0", "200"}, p1.Select(Function(i) ShearWall(i, 25)).OrderBy(Function(x) x))
    End Sub
End Class
