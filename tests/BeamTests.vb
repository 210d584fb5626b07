''' <summary>
''' Beams: Beamstory's Draw both ways on the sample project (DrawM1.DrawAx1_tirrizi and
''' draw_beams_dg1_old_method), the slab sheet's framing plans, and the rules they rest on. The
''' sample is read from ../shared/samples beside the repository root. Model units are cm and
''' every drawing ends scaled to m.
''' </summary>
Public Class BeamTests
    ''' <summary>
    ''' Loads the sample as Enter Data does, with the lap table Beamstory keeps beside the
    ''' program, and gives a fresh Beamstory.
    ''' </summary>
    Private Shared Function OpenBeamstory() As Beamstory
        [structure].My.MyProject.Forms.mainform.kamya = True
        ' A new project starts in a new process; the loaders expect these tables empty.
        For Each t As Array In {_Data.LineAssign, _Data.ColumnLine, _Data.BeamLine, _Data.Floor, DrawM1.Xdirection_axe, DrawM1.Ydirection_axe}
            Array.Clear(t, 0, t.Length)
        Next
        Dim p As filepath1 = [structure].My.MyProject.Forms.filepath1
        p.combo_etabsversion.SelectedIndex = 0
        Assert.True(p.load_project(RepoFile("../shared/samples/model.e2k"), RepoFile("../shared/samples/model_frame.txt"), ""))
        File.WriteAllLines(Path.Combine([structure].My.MyProject.Application.Info.DirectoryPath, "overlapbeam.bravovia.ir"),
                           {"1,6,40,45,", "2,8,45,60,", "3,10,60,70,", "4,12,65,85,", "5,14,80,105,", "6,16,90,120,", "7,18,100,130,", "8,20,110,145,", "9,22,160,200,"})
        [structure].My.MyProject.Forms.Beamstory = Nothing
        Return [structure].My.MyProject.Forms.Beamstory
    End Function

    ''' <summary>
    ''' Opens Beamstory as the main menu does, whose Load chains the beams into DG1 lines (one a
    ''' beam here), lets edit set it up and presses Draw, the old way when old. Loading ran the
    ''' licence check, which put the serial after "ECD Serial :", so Draw shows no lock message.
    ''' </summary>
    Private Shared Function PressDraw(f As Beamstory, old As Boolean, Optional edit As Action = Nothing) As CadDrawing
        Dim draw As EventHandler = Sub()
                                       If edit IsNot Nothing Then edit()
                                       f.chk_long_beam.Checked = old
                                       DirectCast(f.Controls.Find("ButtonX4", True)(0), Button).PerformClick()
                                   End Sub
        AddHandler f.Shown, draw
        f.ShowDialog()
        RemoveHandler f.Shown, draw
        Return Drawing()
    End Function

    Private Shared Function Drawing() As CadDrawing
        Return CadDrawing.FromHandle([structure].My.MyProject.Forms.Cad1.hDwg)
    End Function

    Private Shared Function Texts(d As CadDrawing, layer As String) As List(Of String)
        Return d.OnLayer(layer).Where(Function(e) e.Kind = "Text").Select(Function(e) e.Text).ToList()
    End Function

    <Fact>
    Public Sub DrawDrawsPlansBeamLinesAndSectionsOfTheSample()
        Dim f As Beamstory = OpenBeamstory()
        ' A larger demand over the support of B2 on STORY1 makes a second section.
        _Data.BeamLine(6, 24) = "12"
        Dim d As CadDrawing = PressDraw(f, False)

        ' One beam line a DG1 row, titled with its label and story.
        Assert.Equal(8, f.DG1.RowCount)
        Dim titles As List(Of String) = Texts(d, "ECD_Beam_Text")
        For r As Integer = 0 To f.DG1.RowCount - 1
            Assert.Contains(f.DG1.Rows(r).Cells(0).Value & "  " & f.DG1.Rows(r).HeaderCell.Value, titles)
        Next
        ' RB3: 60 % of the 9.5 cm2 end demand is 5.7, three Ø18 on top; the bottom keeps the 5.08
        ' floor, two Ø18: written on each span and beside each section. The top ends need 9.5 -
        ' 7.63: one Ø18 more, two where 12 is asked.
        Dim top As List(Of String) = Texts(d, "ECD_Beam_Bars_toptext")
        Assert.Equal(8 + 2, top.AsEnumerable.Count(Function(t) t = "3%%C18"))
        Assert.Equal(8 + 2, Texts(d, "ECD_Beam_Bars_bottext").AsEnumerable.Count(Function(t) t = "2%%C18"))
        Assert.Contains(top, Function(t) t.StartsWith("1%%C18 L="))
        Assert.Contains(top, Function(t) t.StartsWith("2%%C18 L="))
        ' One section per distinct section number, marked on the plans.
        Assert.Equal({"Section 1 : 40x50", "Section 2 : 40x50"}, titles.Where(Function(t) t.StartsWith("Section")).ToArray())
        Assert.Equal(1, Texts(d, "ECD_Beam_beam_name").AsEnumerable.Count(Function(t) t = "S2"))
        ' Two plans: two axes each way and four columns each, in m.
        Assert.Equal(8, d.OnLayer("ECD_Beam_axe").Count)
        Assert.Equal(8, d.OnLayer("ECD_Beam_column").AsEnumerable.Count(Function(e) e.Kind = "Polyline"))
        Assert.Contains(d.OnLayer("ECD_Beam_axe"), Function(e) Math.Abs(e.Points(0).X - 5) < 0.001 And Math.Abs(e.Points(1).X - 5) < 0.001)
        Assert.Equal({"Plan : STORY2", "Plan : STORY1"}, titles.Where(Function(t) t.StartsWith("Plan")).ToArray())
        ' Titles are 18 to 24 cm high, scaled once like the rest.
        Assert.All(d.OnLayer("ECD_Beam_Text"), Sub(e) Assert.InRange(e.Height, 0.179, 0.241))
    End Sub

    <Fact>
    Public Sub OldDrawingPagesTheLinesWithKeyPlansAndLists()
        Dim f As Beamstory = OpenBeamstory()
        f.chkuserkadr.Checked = True
        f.chk_list_bars.Checked = True
        Dim d As CadDrawing = PressDraw(f, True)

        Assert.Equal(8, f.Lir.Items.Count)
        ' Four lines to a 21 x 29.7 m page: two pages.
        Dim pages As List(Of CadEntity) = d.OnLayer("0").Where(Function(e) e.Kind = "Rect").ToList()
        Assert.Equal(2, pages.Count)
        Assert.Equal(21, pages(0).Points(1).X - pages(0).Points(0).X, 3)
        ' A key plan a span, the span in colour 20.
        Assert.Equal(8, d.OnLayer("ECD_Beam_Beam").AsEnumerable.Count(Function(e) e.Color = 20))
        ' The bar list has the stirrups' Ø10 and the bars' Ø18; the concrete list each beam.
        Dim lists As List(Of String) = Texts(d, "ECD_Beam_Listofer")
        Assert.Contains("List of Bars (Beams)", lists)
        Assert.Contains("10", lists)
        Assert.Contains("18", lists)
        Assert.Equal(2, lists.AsEnumerable.Count(Function(t) t = "B4"))
        ' A beam 500 cm between column centres is 4.5 m between the column faces.
        Assert.Equal("4.5", _Data.Listofer_Beam(1, 8) / 100 & "")
        ' One storey drawn: the concrete list holds its four beams and no blank or 0 rows.
        f = OpenBeamstory()
        lists = Texts(PressDraw(f, True, Sub() f.combo_target_story_beam.Text = "STORY2"), "ECD_Beam_Listofer")
        Assert.Equal(4, lists.AsEnumerable.Count(Function(t) t = "STORY2"))
        Assert.DoesNotContain("0", lists)
        Assert.DoesNotContain("", lists)
    End Sub

    <Fact>
    Public Sub ContinuousSteelFollowsTheChosenRule()
        Dim f As Beamstory = OpenBeamstory()
        f.Show()
        ' Code minimum: 14 / 4000 x 40 x (50 - 4) = 6.44 cm2.
        f.RB2.Checked = True
        beam_plan.beams_dg1_prepare()
        Assert.Equal("6.44", _Data.BeamLine(1, 45))
        Assert.Equal("6.44", _Data.BeamLine(1, 46))
        Assert.Equal("3%%C18", _Data.BeamLine(1, 71))
        ' No extras in the middle: the mid-span demands 3.1 and 4.8, the top one raised to 5.08.
        f.RB1.Checked = True
        beam_plan.beams_dg1_prepare()
        Assert.Equal("5.08", _Data.BeamLine(1, 45))
        Assert.Equal("5.08", _Data.BeamLine(1, 46))
        f.asm_bot.Text = ""
        beam_plan.beams_dg1_prepare()
        Assert.Equal("4.8", _Data.BeamLine(1, 46))
        Assert.Equal("0", _Data.BeamLine(1, 57))
        ' User bars: the story's count and diameter, no floor.
        f.RB4.Checked = True
        For Each r As DataGridViewRow In f.DG_story.Rows
            r.Cells(0).Value = "4" : r.Cells(1).Value = "20" : r.Cells(2).Value = "2" : r.Cells(3).Value = "14"
        Next
        beam_plan.beams_dg1_prepare()
        Assert.Equal("12.57", _Data.BeamLine(1, 45))
        Assert.Equal("3.08", _Data.BeamLine(1, 46))
        Assert.Equal("4%%C20", _Data.BeamLine(1, 71))
        Assert.Equal("2%%C14", _Data.BeamLine(1, 72))
    End Sub

    <Fact>
    Public Sub LinesLapOverInnerSupportsAndKeepTheStirrupZones()
        Dim f As Beamstory = OpenBeamstory()
        ' Three spans of 500 in the first line; STORY2 only.
        Dim d As CadDrawing = PressDraw(f, False, Sub()
                                                      f.DG1.ColumnCount = 4
                                                      f.DG1.Rows(0).Cells(2).Value = "B3"
                                                      f.DG1.Rows(0).Cells(3).Value = "B1"
                                                      f.combo_target_story_beam.Text = "STORY2"
                                                  End Sub)
        Dim bars As List(Of CadEntity) = d.OnLayer("ECD_Beam_Bars").Where(Function(e) e.Kind = "Line" AndAlso e.Points(0).Y = e.Points(1).Y).ToList()
        Dim starts As List(Of Single) = bars.Select(Function(e) e.Points(0).X).ToList()
        Dim ends As List(Of Single) = bars.Select(Function(e) e.Points(1).X).ToList()
        ' Bottom Ø18 laps 100 over the supports at 500 and 1000, top Ø18 130 in the middle span.
        Assert.Equal({"Lap=100", "Lap=100", "Lap=130"}, Texts(d, "ECD_Beam_Bars_dim").OrderBy(Function(t) t).ToArray())
        For Each lap As Single() In {New Single() {5, 1}, New Single() {10, 1}, New Single() {7.5, 1.3}}
            Assert.Contains(ends, Function(x) Math.Abs(x - (lap(0) + lap(1) / 2)) < 0.005)
            Assert.Contains(starts, Function(x) Math.Abs(x - (lap(0) - lap(1) / 2)) < 0.005)
        Next
        ' The ends are critical over 2 x D = 100 from the column face at 25, at the spacing of the
        ' ductility rules: 10 there, 20 between.
        Dim links As List(Of Single) = d.OnLayer("ECD_Beam_Links").Where(Function(e) e.Kind = "Line" AndAlso e.Points(0).Y > -10 And e.Points(0).Y < -8).Select(Function(e) e.Points(0).X).ToList()
        Assert.Equal(10, links.AsEnumerable.Count(Function(x) x > 0.25 And x < 1.25))
        Assert.Equal(13, links.AsEnumerable.Count(Function(x) x > 1.25 And x < 3.75))
        ' Only STORY2 is drawn: its plan and its four lines.
        Dim titles As List(Of String) = Texts(d, "ECD_Beam_Text")
        Assert.Equal(1, titles.AsEnumerable.Count(Function(t) t.StartsWith("Plan")))
        Assert.Equal(4, titles.AsEnumerable.Count(Function(t) t.StartsWith("B-")))
    End Sub

    <Fact>
    Public Sub ADeepBeamKeepsEachMiddleLinkLimitAndTheFrameHoldsTheStoreysSections()
        Dim f As Beamstory = OpenBeamstory()
        ' 60 deep, 4 cover: half of 56 is held to 25, then to 12 x Ø18 = 21.6, rounded to 20.
        For i As Integer = 1 To _Data.nBeam
            _Data.BeamLine(i, 17) = "60"
        Next
        Dim d As CadDrawing = PressDraw(f, False, Sub()
                                                      f.combo_target_story_beam.Text = "STORY1"
                                                      f.chkuserkadr.Checked = False
                                                  End Sub)
        Assert.Equal("20", _Data.BeamLine(5, 69))
        ' STORY2's beams come first and are not drawn: the frame starts 3 m left of the section.
        Dim frame As CadEntity = d.OnLayer("0").Single(Function(e) e.Kind = "Rect")
        Dim title As CadEntity = d.Entities.Single(Function(e) e.Kind = "Text" AndAlso ("" & e.Text).StartsWith("Section 1"))
        Assert.Equal(title.Points(0).X - 3, frame.Points(0).X, 3)
    End Sub

    <Fact>
    Public Sub SlabSheetDrawsEachStoreysFramingPlanUnderItsSlabPlan()
        OpenBeamstory()
        Dim s As slab = [structure].My.MyProject.Forms.slab
        s.DG_story.ColumnCount = 6
        s.DG_story.RowCount = 2
        s.DG_story.Rows(0).HeaderCell.Value = "STORY2"
        s.DG_story.Rows(1).HeaderCell.Value = "STORY1"
        For Each r As DataGridViewRow In s.DG_story.Rows
            For c As Integer = 0 To 5
                r.Cells(c).Value = If(c Mod 3 = 0, "200", "14")
            Next
        Next
        slab_draw.draw_slab()
        Dim d As CadDrawing = Drawing()
        ' Row k sits k + 1 frames (21 m) and gaps (5 m) left of 0, its C1 at the model's origin.
        Dim cols As List(Of CadEntity) = d.OnLayer("ECD_Beam_column").Where(Function(e) e.Kind = "Polyline").ToList()
        Assert.Equal(8, cols.Count)
        Assert.Equal(4, cols.AsEnumerable.Count(Function(e) e.Points.Average(Function(p) p.X) > -26.5 And e.Points.Average(Function(p) p.X) < -20.5))
        Assert.Contains(cols, Function(e) Math.Abs(e.Points.Average(Function(p) p.X) + 52) < 0.01 And Math.Abs(e.Points.Average(Function(p) p.Y)) < 0.01)
        Assert.Equal(8, d.OnLayer("ECD_Beam_axe").Count)
    End Sub
End Class
