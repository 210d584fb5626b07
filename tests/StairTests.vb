Public Class StairTests
    Private ReadOnly settings As String = Path.Combine([structure].My.Application.Info.DirectoryPath, "stair.bravovia.ir")

    ''' <summary>Opens the dialog as the main menu does, fills it and presses OK; returns the drawing.</summary>
    Private Function DrawStair(fill As Action(Of [structure].stair_form)) As CadDrawing
        If File.Exists(settings) Then File.Delete(settings)
        [structure].My.MyProject.Forms.stair_form = Nothing
        Dim f = [structure].My.MyProject.Forms.stair_form
        Dim onShown As EventHandler = Sub()
                                          fill(f)
                                          f.ButtonX4.PerformClick()
                                      End Sub
        AddHandler f.Shown, onShown
        f.ShowDialog()
        RemoveHandler f.Shown, onShown
        Return CadDrawing.FromHandle([structure].My.MyProject.Forms.Cad1.hDwg)
    End Function

    Private Function Bar(d As CadDrawing, color As Integer) As List(Of System.Drawing.PointF)
        Return d.Entities.Single(Function(e) e.Kind = "Polyline" AndAlso e.Color = color).Points
    End Function

    Private Function P(x As Single, y As Single) As System.Drawing.PointF
        Return New System.Drawing.PointF(x, y)
    End Function

    <Fact>
    Public Sub Type1DrawsStepsSlabBarsAndDimensions()
        Dim d = DrawStair(Sub(f)
                              f.ts_n.Text = "4" : f.ts_pishani.Text = "17" : f.ts_skaf.Text = "30"
                              f.ts_wslab1.Text = "120" : f.ts_hslab.Text = "15" : f.ts_wslab2.Text = "100"
                          End Sub)
        ' Outline: floor, landing, 4 risers of 17 and treads of 30, top landing 15 thick.
        Dim o = Bar(d, 170)
        Assert.Equal(2 * 4 + 9, o.Count)
        Assert.Equal(P(120, 15), o(2))
        Assert.Equal(P(120, 32), o(3))
        Assert.Equal(P(150, 32), o(4))
        Assert.Equal(P(240, 83), o(10))
        Assert.Equal(P(340, 98), o(13))
        ' Type 1: the bottom bar runs to the far end of the top landing, the top bar ends bent down in it.
        Assert.Equal(P(337, 86), Bar(d, 20).Last())
        Assert.Equal(P(336, 92), Bar(d, 84).Last())
        Assert.Equal(4, Bar(d, 146).Count)
        Dim texts = d.Entities.Where(Function(e) e.Kind = "Text").Select(Function(e) e.Text).ToList()
        Assert.Contains("%%c10@15", texts)
        Assert.Contains("%%c8@15", texts)
        ' Section dimensions under the floor: landing 120 ends at the first riser, flight 4*30.
        Dim ticks = d.Entities.Where(Function(e) e.Kind = "Line" AndAlso e.Points(0).Y = -48 AndAlso e.Points(1).Y = -42).Select(Function(e) e.Points(0).X).ToList()
        Assert.Equal({0F, 120, 120, 240, 240, 340}, ticks)
        Assert.Equal(60, d.Entities.First(Function(e) e.Text = "120cm").Points(0).X)
        Assert.Contains("4*30=120cm", texts)
    End Sub

    <Fact>
    Public Sub Type2BarsAndDistributionBarsStayOnTheirBars()
        Dim d = DrawStair(Sub(f)
                              f.combo_st_type.Text = "Type 2"
                              f.ts_wslab1.Text = "87"
                          End Sub)
        ' Type 2: the bottom bar bends up into the top landing (point 27), the top bar runs to its end (19).
        Dim bottom = Bar(d, 20)
        Assert.Equal(P(333, 114), bottom.Last())
        Assert.Equal(P(334, 108), Bar(d, 84).Last())
        ' Distribution bars along the landing part of the bottom bar end before its bend (point 16).
        Dim onLanding = d.Entities.Where(Function(e) e.Kind = "Circle" AndAlso Math.Abs(e.Points(0).Y - 3.4) < 0.01).ToList()
        Assert.All(onLanding, Sub(c) Assert.True(c.Points(0).X < bottom(2).X))
    End Sub

    <Fact>
    Public Sub SettingsAreSavedAndReadBackOnLoad()
        If File.Exists(settings) Then File.Delete(settings)
        Dim f = [structure].My.MyProject.Forms.stair_form
        f.Show()
        Assert.Equal("Type 1", f.combo_st_type.Text)
        f.combo_st_type.Text = "Type 2"
        f.CheckBox1.Checked = True
        f.t_phi2.Text = "12" : f.t_s2.Text = "20" : f.t_phi3.Text = "14" : f.t_s3.Text = "25" : f.ts_cover.Text = "2.5"
        f.save_values()
        f.Close()
        f = [structure].My.MyProject.Forms.stair_form
        f.Show()
        Try
            Assert.Equal("Type 2", f.combo_st_type.Text)
            Assert.True(f.CheckBox1.Checked)
            Assert.Equal({"12", "20", "14", "25", "2.5", "150"}, {f.t_phi2.Text, f.t_s2.Text, f.t_phi3.Text, f.t_s3.Text, f.ts_cover.Text, f.ts_width.Text})
        Finally
            f.Close()
            File.Delete(settings)
        End Try
    End Sub
End Class
