Imports System.Text.RegularExpressions

''' <summary>
''' The column drawings of ColOption on the sample project: the stories, the column rows and the
''' counts the loaders make from ../shared/samples (expected_arrays.txt), drawn into Cad1.
''' </summary>
Public Class ColumnTests
    Private Shared ReadOnly Forms As [structure].My.MyProject.MyForms = [structure].My.MyProject.Forms

    Private Shared Sub LoadSample()
        [structure].My.MyProject.Forms.mainform.kamya = True
        For i = 1 To 20
            For j = 0 To 99
                ColumnLine(i, j) = ""
            Next
        Next
        For Each line In File.ReadAllLines(RepoFile("../shared/samples/expected_arrays.txt"))
            Dim m As Match = Regex.Match(line, "^Story_withref (\d+): (\S+) h=(\S+) elev=(\S+)")
            If m.Success Then
                For f = 1 To 3
                    Story_name(m.Groups(1).Value, f) = m.Groups(f + 1).Value
                    Story_name_withref(m.Groups(1).Value, f) = m.Groups(f + 1).Value
                Next
            ElseIf line.StartsWith("nStory=") Then
                nStory = Regex.Match(line, "nStory=(\d+)").Groups(1).Value
                nStory_withref = nStory
                nCol = Regex.Match(line, "nCol=(\d+)").Groups(1).Value
            ElseIf line.StartsWith("COL ") Then
                Dim i As Integer = Regex.Match(line, "^COL (\d+):").Groups(1).Value
                For Each f As Match In Regex.Matches(line, "\[(\d+)\](\S+)")
                    ColumnLine(i, f.Groups(1).Value) = f.Groups(2).Value
                Next
            End If
        Next
        Forms.ColOption.Show()
    End Sub

    Private Shared Function Drawn() As CadDrawing
        Return CadDrawing.FromHandle(Forms.Cad1.hDwg)
    End Function

    Private Shared Function Texts() As List(Of String)
        Return Drawn.Entities.FindAll(Function(e) e.Kind = "Text").ConvertAll(Function(e) e.Text)
    End Function

    Private Shared Function Count(layer As String, kind As String) As Integer
        Return Drawn.OnLayer(layer).FindAll(Function(e) e.Kind = kind).Count
    End Function

    <Fact>
    Public Sub BothDrawingsShowEachStorysSectionWithTheDesignedBars()
        For Each schedule In {False, True}
            LoadSample()
            Forms.ColOption.chk_col_malay.Checked = schedule
            If schedule Then DrawColumn1_malaysia() Else DrawColumn1()
            ' The four equal columns are one type, drawn once under C1 with the others' names.
            Assert.Contains("C1 , C2 , C3 , C4", Texts)
            Assert.Equal(2, Count("ECD_col_Column", "Rect"))
            ' As 25 and 31.5 cm² of 20 mm bars give 8 bars on STORY2 and 12 on STORY1.
            Assert.Equal(20, Count("ECD_col_Bars", "Circle"))
            Assert.Contains("8%%C20", Texts)
            Assert.Contains("12%%C20", Texts)
            ' A hoop per section, and one cross tie per inner bar of each face.
            Assert.Equal(2, Count("ECD_col_Links", "Polyline"))
            Assert.Contains("%%C10@10/10", Texts)
            Forms.ColOption.Close()
        Next
    End Sub

    <Fact>
    Public Sub ElevationFollowsTheLapTieAndStoryRules()
        LoadSample()
        Forms.ColOption.RB_motevaset.Checked = True
        DrawColumn1()
        ' STORY1 laps 52 × 2 cm, rounded up to 105, into STORY2; the top story has no lap.
        Assert.Single(Drawn.OnLayer("ECD_col_Dimension").FindAll(Function(e) e.Text = "105"))
        ' Medium plasticity: min(25, 16, 24, 30) → 15 in the 50 cm zones, min(50, 24, 36, 25) → 22.5
        ' between them; 4 + 9 + 4 links a story, 4 cross ties in STORY1's section, 2 in STORY2's.
        Assert.Contains("%%C10@15", Texts)
        Assert.Contains("%%C10@22.5", Texts)
        Assert.Equal(2 * 17 + 6, Count("ECD_col_Links", "Line"))
        ' STORY1's section is drawn below STORY2's.
        Dim sections = Drawn.OnLayer("ECD_col_Column").FindAll(Function(e) e.Kind = "Rect")
        Assert.True(sections(0).Points(0).Y < sections(1).Points(0).Y)
        Forms.ColOption.chk_no_overlap_all.Checked = True
        Forms.ColOption.Chk_type_col.Checked = False
        DrawColumn1()
        Assert.Empty(Drawn.OnLayer("ECD_col_Dimension").FindAll(Function(e) e.Text = "105"))
        Assert.Equal(8, Count("ECD_col_Column", "Rect"))
        Forms.ColOption.Close()
    End Sub

    <Fact>
    Public Sub RebarChoiceGivesTheBarsOfDesignColumns()
        LoadSample()
        ' The dialog lists the model's rebar definitions; 25 mm bars are chosen for the DESIGN columns.
        Dim model = File.ReadAllLines(RepoFile("../shared/samples/model.e2k"))
        model.CopyTo(E2kL, 0)
        Ne2k = model.Length - 1
        Forms.rebar.Show()
        Forms.rebar.Li4.Items.Clear()
        Forms.rebar.Li4.Items.Add("2.5")
        Forms.rebar.Button4.PerformClick()
        DrawColumn1()
        ' 25 cm² of 25 mm bars: 6 bars rounded up to 8.
        Assert.Contains("8%%C25", Texts)
        ' Of 20, 28 and 32 mm, 8 bars of 20 need the least steel, 25.1 cm² against 49.3 and 32.2.
        Forms.rebar.Show()
        Forms.rebar.Li4.Items.Clear()
        Forms.rebar.Li4.Items.AddRange({"2", "2.8", "3.2"})
        Forms.rebar.Button4.PerformClick()
        DrawColumn1()
        Assert.Contains("8%%C20", Texts)
        ' With 18 mm bars the bar list has one 18 mm row, with its length.
        Forms.ColOption.chk_list_bars.Checked = True
        Forms.rebar.Show()
        Forms.rebar.Li4.Items.Clear()
        Forms.rebar.Li4.Items.Add("1.8")
        Forms.rebar.Button4.PerformClick()
        DrawColumn1()
        Dim list = Drawn.OnLayer("ECD_col_Listofer").FindAll(Function(e) e.Kind = "Text").ConvertAll(Function(e) e.Text)
        Assert.Single(list.FindAll(Function(t) t = "18"))
        Assert.NotEqual("0", list(list.IndexOf("18") + 1))
        Forms.ColOption.Close()
    End Sub
End Class
