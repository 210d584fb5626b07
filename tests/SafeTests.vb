Public Class SafeTests

    ' What s_safeload fills from a database: grids A-C / 1-3 up to (w, h), a mat with a null-area
    ' opening, four columns from dead point loads, strip CSA1 (layer A) along y = h/2 needing top
    ' bars and strip CSB1 (layer B) along x = w/2 needing bottom bars.
    Private Shared Sub LoadSafe(w As Double, h As Double)
        Dim grids = {({"X", "A", 0.0}), ({"X", "B", w / 2}), ({"X", "C", w}), ({"Y", "1", 0.0}), ({"Y", "2", h / 2}), ({"Y", "3", h})}
        S_nGridLines = grids.Length
        For i = 1 To grids.Length
            S_GridLines(i, 2) = grids(i - 1)(0) : S_GridLines(i, 3) = grids(i - 1)(1) : S_GridLines(i, 4) = CStr(grids(i - 1)(2))
        Next
        Dim areas = {({"Floor Object", 0, 0, w, 0, w, h, 0, h}), ({"Null Area", 0.1 * w, 0.1 * h, 0.3 * w, 0.1 * h, 0.3 * w, 0.3 * h, 0.1 * w, 0.3 * h})}
        S_nAreaGeneral = 2
        For i = 1 To 2
            S_AreaGeneral(i, 2) = areas(i - 1)(0) : S_AreaGeneral(i, 10) = "4"
            For k = 1 To 8
                S_AreaGeneral(i, 10 + k) = CStr(areas(i - 1)(k))
            Next
        Next
        S_nLoadAssignPoint = 4
        For i = 1 To 4
            S_LoadAssignPoint(i, 2) = "50" : S_LoadAssignPoint(i, 3) = "60"
            S_LoadAssignPoint(i, 4) = CStr(If(i Mod 2 = 1, 0, w)) : S_LoadAssignPoint(i, 5) = CStr(If(i <= 2, 0, h))
        Next
        ' strip, station, width, top As, top As, bottom As, bottom As, x, y, layer
        Dim rows = {({"CSA1", 0, 100, 5, 5, 5, 5, 0, h / 2, "A"}), ({"CSA1", w / 4, 100, 20, 20, 5, 5, w / 4, h / 2, "A"}),
                    ({"CSA1", w / 2, 100, 20, 20, 5, 5, w / 2, h / 2, "A"}), ({"CSA1", 3 * w / 4, 100, 5, 5, 5, 5, 3 * w / 4, h / 2, "A"}),
                    ({"CSA1", w, 100, 5, 5, 5, 5, w, h / 2, "A"}),
                    ({"CSB1", 0, 100, 5, 5, 30, 30, w / 2, 0, "B"}), ({"CSB1", h / 2, 100, 5, 5, 30, 30, w / 2, h / 2, "B"}),
                    ({"CSB1", h, 100, 5, 5, 5, 5, w / 2, h, "B"})}
        S_nConcSlabDesign = rows.Length
        For i = 1 To rows.Length
            For k = 1 To 10
                S_ConcSlabDesign(i, k) = CStr(rows(i - 1)(k - 1))
            Next
        Next
    End Sub

    Private Shared Function Draw() As CadDrawing
        [structure].My.MyProject.Forms.mainform.kamya = True
        Dim form As safe_frmsafe = [structure].My.MyProject.Forms.safe_frmsafe
        form.combokind.SelectedIndex = 0
        form.rb_taghviat_n.Checked = True
        Safe_draw.draw_safe()
        Return CadDrawing.FromHandle([structure].My.MyProject.Forms.Cad1.hDwg)
    End Function

    Private Shared Function Length(e As CadEntity) As Double
        Return Math.Round(Math.Sqrt((e.Points(1).X - e.Points(0).X) ^ 2 + (e.Points(1).Y - e.Points(0).Y) ^ 2), 2)
    End Function

    <Fact>
    Public Sub DrawSafeDrawsThePlanTheBarsOfBothDirectionsAndTheSection()
        LoadSafe(1200, 1000)
        Dim d As CadDrawing = Draw()

        ' The plan, A and B sheets each show the mat and the opening, only the opening (2 m) hatched.
        Assert.Equal(6, d.OnLayer("ECD_Safe_slab").Count)
        Assert.Equal(3, d.OnLayer("ECD_Safe_openinghatch").Count)
        Assert.All(d.OnLayer("ECD_Safe_openinghatch"), Sub(e) Assert.Equal(2.0, e.Paths(0).Points(2).Y - e.Paths(0).Points(0).Y, 3))
        ' 4 columns of the point loads' size 50 x 60 and their fills on each of the three sheets.
        Dim columns = d.OnLayer("ECD_Safe_column")
        Assert.Equal(24, columns.Count)
        Assert.Equal(0.6, columns(2).Points(2).Y - columns(2).Points(0).Y, 3)
        Assert.Equal(3, d.OnLayer("ECD_Safe_axe").FindAll(Function(e) e.Kind = "Text" And e.Text = "B").Count)
        ' The top bars of CSA1 run over the needy stations 0-900, the bottom bars of CSB1 over 0-1000.
        Assert.Equal({"Top:4T16,L=9"}, d.OnLayer("ECD_Safe_BarTOP").FindAll(Function(e) e.Kind = "Text").Select(Function(e) e.Text))
        Dim top As CadEntity = d.OnLayer("ECD_Safe_BarTOP").Find(Function(e) e.Kind = "Line")
        Assert.Equal(9, Length(top))
        Assert.Equal({"Bot.:9T16,L=10"}, d.OnLayer("ECD_Safe_BarBOT").FindAll(Function(e) e.Kind = "Text").Select(Function(e) e.Text))
        Dim bot As CadEntity = d.OnLayer("ECD_Safe_BarBOT").Find(Function(e) e.Kind = "Line")
        Assert.Equal(10, Length(bot))
        ' Section, plan, A and B sheets, left to right, each in its frame.
        Assert.True(bot.Points(0).X > top.Points(1).X)
        Assert.NotEmpty(d.OnLayer("ECD_Safe_section"))
        Assert.Equal(8, d.OnLayer("0").FindAll(Function(e) e.Kind = "Rect").Count)
    End Sub

    <Fact>
    Public Sub ASmallerModelDrawnNextHasGridLinesOfItsOwnSize()
        LoadSafe(1200, 1000)
        Draw()
        LoadSafe(600, 500)
        Dim d As CadDrawing = Draw()
        ' X grids run from 150 below the lowest to 150 above the highest Y grid: 500 + 300 = 8 m.
        Dim xgrids = d.OnLayer("ECD_Safe_axe").FindAll(Function(e) e.Kind = "Line" AndAlso e.Points(0).X = e.Points(1).X)
        Assert.All(xgrids, Sub(e) Assert.Equal(8, Length(e)))
        Dim ygrids = d.OnLayer("ECD_Safe_axe").FindAll(Function(e) e.Kind = "Line" AndAlso e.Points(0).Y = e.Points(1).Y)
        Assert.All(ygrids, Sub(e) Assert.Equal(9, Length(e)))
    End Sub

    <Fact>
    Public Sub TheSafe8DialogGivesThePickedPathOrNothingWhenCancelled()
        Dim dialog As Safe_8to14 = [structure].My.MyProject.Forms.Safe_8to14
        Dim press As Button = dialog.ButtonX1
        AddHandler dialog.Load, Sub() dialog.BeginInvoke(New Action(Sub() press.PerformClick()))
        dialog.TextBox1.Text = "C:\models\mat.mdb"
        dialog.ShowDialog()
        Assert.Equal("C:\models\mat.mdb", dialog.strFiledir_safe8)
        press = dialog.ButtonX2
        dialog.ShowDialog()
        Assert.Equal("", dialog.strFiledir_safe8)
    End Sub
End Class
