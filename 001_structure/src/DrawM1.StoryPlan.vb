Partial Module DrawM1
    ''' <summary>
    ''' The beam drawing of Beamstory's Draw button: a new drawing with the ECD_Beam_* layers,
    ''' the framing plan of each chosen story with beams (all, or combo_target_story_beam), side
    ''' by side zarib_fasele_planes plan widths apart, each titled; under them the DG1 lines of
    ''' those stories, one under another; right of the lines the distinct sections, from the
    ''' lowest line up; then cm to m and a fresh view.
    ''' </summary>
    Public Sub DrawAx1_tirrizi()
        Dim hDwg As Integer = Cad1.hDwg
        Dim minx, miny, maxx, maxy, x_max, y As Double
        Dim target As String = Beamstory.combo_target_story_beam.Text.ToUpper
        Dim h As Double = beam_plan.beam_text_height()
        Dim k As Integer = 0
        CadApi.CadFileNew(hDwg, Cad1.hVecWnd)
        beam_layers()
        stories1()
        beam_plan.beams_dg1_prepare()
        plan_extents(minx, miny, maxx, maxy)
        For s As Integer = 1 To nStory_withref
            Dim story As String = Story_name_withref(s, 1)
            If target <> "ALL STORIES" And story.ToUpper <> target Then Continue For
            For i As Integer = 1 To nBeam
                If BeamLine(i, 2).ToUpper = story.ToUpper Then
                    draw_story_plan(story, k * zarib_fasele_planes * (maxx - minx), 0)
                    CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Text")
                    CadApi.CadAddText2(hDwg, "Plan : " & story, k * zarib_fasele_planes * (maxx - minx) + minx, miny - 16 * h, 0, 0, 2 * h, 0.8, 0, 0)
                    k += 1
                    Exit For
                End If
            Next
        Next
        y = miny - zarib_fasele_y * (maxy - miny)
        For r As Integer = 0 To Beamstory.DG1.RowCount - 1
            If beam_plan.dg1_row_drawn(r) Then
                x_max = Math.Max(x_max, beam_plan.draw_beam_line_dg1(r, minx, y))
                y -= beam_plan.beam_line_pitch()
            End If
        Next
        Dim sff As Double = beam_plan.beam_depth_max()
        beam_plan.draw_beam_section(minx + x_max + 2 * sff * Val(Beamstory.txtsf.Text), y + 10 * sff, If(target = "ALL STORIES", "ALL", target))
        Scale1_beam(0.01)
        CadApi2.CadRegen(hDwg)
        RefreshCad()
    End Sub

    ''' <summary>
    ''' Adds the ECD_Beam_* layers that Scale1_beam scales, in the colours of the Colors tab
    ''' (beam, bars, stirrups, dimensions, list) and with its line weights for beams, bars and
    ''' stirrups.
    ''' </summary>
    Public Sub beam_layers()
        Dim hDwg As Integer = Cad1.hDwg
        CadApi.CadAddLayer(hDwg, "ECD_Beam_Beam", Val(Beamstory.comcolc8.Text), 0, Val(Beamstory.comcolt88.Text))
        CadApi.CadAddLayer(hDwg, "ECD_Beam_column", 52)
        CadApi.CadAddLayer(hDwg, "ECD_Beam_column_name", 52)
        CadApi.CadAddLayer(hDwg, "ECD_Beam_beam_name", 52)
        CadApi.CadAddLayer(hDwg, "ECD_Beam_Bars", Val(Beamstory.combarlc8.Text), 0, Val(Beamstory.combarlt88.Text))
        CadApi.CadAddLayer(hDwg, "ECD_Beam_Bars_toptext", Val(Beamstory.Comarfon8.Text))
        CadApi.CadAddLayer(hDwg, "ECD_Beam_Bars_bottext", Val(Beamstory.Comarfon8.Text))
        CadApi.CadAddLayer(hDwg, "ECD_Beam_Bars_dim", Val(Beamstory.Comarfon8.Text))
        CadApi.CadAddLayer(hDwg, "ECD_Beam_tie", 21)
        CadApi.CadAddLayer(hDwg, "ECD_Beam_dir", 40)
        CadApi.CadAddLayer(hDwg, "ECD_Beam_Links", Val(Beamstory.combardc8.Text), 0, Val(Beamstory.combardt88.Text))
        CadApi.CadAddLayer(hDwg, "ECD_Beam_Dimension", Val(Beamstory.comdimc8.Text))
        CadApi.CadAddLayer(hDwg, "ECD_Beam_Listofer", Val(Beamstory.Comlisto8.Text))
        CadApi.CadAddLayer(hDwg, "ECD_Beam_Text", Val(Beamstory.comfc8.Text))
        CadApi.CadAddLayer(hDwg, "ECD_Beam_Text_dimention", Val(Beamstory.comfc8.Text))
        CadApi.CadAddLayer(hDwg, "ECD_Beam_axe", 150)
        CadApi.CadAddLayer(hDwg, "ECD_Beam_axe2", 250)
    End Sub

    ''' <summary>
    ''' The smallest and largest x and y of the grid axes, columns and beams of the project.
    ''' </summary>
    Public Sub plan_extents(ByRef minx As Double, ByRef miny As Double, ByRef maxx As Double, ByRef maxy As Double)
        Dim xs As New List(Of Double), ys As New List(Of Double)
        Dim k As Integer = 1
        Do While Xdirection_axe(k, 1) <> ""
            xs.Add(Val(Xdirection_axe(k, 3)))
            k += 1
        Loop
        k = 1
        Do While Ydirection_axe(k, 1) <> ""
            ys.Add(Val(Ydirection_axe(k, 3)))
            k += 1
        Loop
        For i As Integer = 1 To nCol
            xs.Add(Val(ColumnLine(i, 7)))
            ys.Add(Val(ColumnLine(i, 8)))
        Next
        For i As Integer = 1 To nBeam
            xs.AddRange({Val(BeamLine(i, 7)), Val(BeamLine(i, 9))})
            ys.AddRange({Val(BeamLine(i, 8)), Val(BeamLine(i, 10))})
        Next
        xs.Add(0)
        ys.Add(0)
        minx = xs.Min : maxx = xs.Max
        miny = ys.Min : maxy = ys.Max
    End Sub

    ''' <summary>
    ''' Draws the framing plan of one story with the model's origin at (x0, y0), in model units:
    ''' the grid axes with their bubbles; the story's columns, 16 wide in x and 15 in y (a
    ''' circle for a circular one), turned by their angle (field 37), named when chk_colname;
    ''' its beams: their edges B wide when chk_beambody, cut at the faces of the columns at their
    ''' ends, the DG1 label (60) or else the name when chk_beamname, the section number (74) when
    ''' chk_beamsec, and "TIE BEAM" along the beams at the base level when chk_ebarat_tiebeam.
    ''' </summary>
    Public Sub draw_story_plan(ByVal story As String, ByVal x0 As Double, ByVal y0 As Double)
        Dim hDwg As Integer = Cad1.hDwg
        Dim minx, miny, maxx, maxy As Double
        Dim h As Double = 2 * beam_plan.beam_text_height()
        Dim r As Double = 1.2 * h
        Dim hEnt, k As Integer
        plan_extents(minx, miny, maxx, maxy)

        ' Axes: a line across the plan and a bubble with the label at its lower or left end.
        k = 1
        Do While Xdirection_axe(k, 1) <> ""
            Dim c As Double = x0 + Val(Xdirection_axe(k, 3))
            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_axe")
            CadApi.CadAddLine(hDwg, c, y0 + miny - 3 * r, 0, c, y0 + maxy + 3 * r, 0)
            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_axe2")
            CadAddCircle(hDwg, c, y0 + miny - 4 * r, 0, r)
            CadApi.CadAddText2(hDwg, Xdirection_axe(k, 1), c, y0 + miny - 4 * r, 0, 4, h, 0.8, 0, 0)
            k += 1
        Loop
        k = 1
        Do While Ydirection_axe(k, 1) <> ""
            Dim c As Double = y0 + Val(Ydirection_axe(k, 3))
            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_axe")
            CadApi.CadAddLine(hDwg, x0 + minx - 3 * r, c, 0, x0 + maxx + 3 * r, c, 0)
            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_axe2")
            CadAddCircle(hDwg, x0 + minx - 4 * r, c, 0, r)
            CadApi.CadAddText2(hDwg, Ydirection_axe(k, 1), x0 + minx - 4 * r, c, 0, 4, h, 0.8, 0, 0)
            k += 1
        Loop

        For i As Integer = 1 To nCol
            If ColumnLine(i, 2).ToUpper <> story.ToUpper Then Continue For
            Dim p() As PointF = column_corners(i)
            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_column")
            If InStr(ColumnLine(i, 14), "CIRCLE", CompareMethod.Text) > 0 Then
                CadAddCircle(hDwg, x0 + Val(ColumnLine(i, 7)), y0 + Val(ColumnLine(i, 8)), 0, Val(ColumnLine(i, 15)) / 2)
            Else
                CadClearVertices()
                For Each q As PointF In p
                    CadAddVertex(x0 + q.X, y0 + q.Y, 0)
                Next
                CadAddPolyline(hDwg, 0, 1)
            End If
            If Beamstory.chk_colname.Checked Then
                CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_column_name")
                CadApi.CadAddText2(hDwg, ColumnLine(i, 1), x0 + p(2).X + 0.3 * h, y0 + p(2).Y + 0.3 * h, 0, 0, h, 0.8, 0, 0)
            End If
        Next

        For i As Integer = 1 To nBeam
            If BeamLine(i, 2).ToUpper <> story.ToUpper Then Continue For
            Dim xa As Double = Val(BeamLine(i, 7)), ya As Double = Val(BeamLine(i, 8))
            Dim xb As Double = Val(BeamLine(i, 9)), yb As Double = Val(BeamLine(i, 10))
            Dim B As Double = Val(BeamLine(i, 18))
            Dim teta As Double = Math.Atan2(yb - ya, xb - xa) * 180 / Math.PI
            If teta > 90 Then teta -= 180
            If teta <= -90 Then teta += 180
            Dim mid As New Point((xa + xb) / 2, (ya + yb) / 2)
            If Beamstory.chk_beambody.Checked Then
                circle_line_intersection_end(i)
                Dim e1() As Point = {New Point(x1_s_intersection, y1_s_intersection), New Point(x1_e_intersection, y1_e_intersection)}
                Dim e2() As Point = {New Point(x2_s_intersection, y2_s_intersection), New Point(x2_e_intersection, y2_e_intersection)}
                CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Beam")
                For Each e() As Point In {e1, e2}
                    Dim ea As Point = edge_at_column(e(0), e(1), story)
                    Dim eb As Point = edge_at_column(e(1), e(0), story)
                    CadApi.CadAddLine(hDwg, x0 + ea.X, y0 + ea.Y, 0, x0 + eb.X, y0 + eb.Y, 0)
                Next
            Else
                CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Beam")
                CadApi.CadAddLine(hDwg, x0 + xa, y0 + ya, 0, x0 + xb, y0 + yb, 0)
            End If
            ' Texts along the beam: the name on its upper side, the section number and the
            ' tie-beam words on the other. circle_line_intersection_tie's P1 is that upper side
            ' for a beam at 0° or turned clockwise, P2 for one turned counter-clockwise.
            Dim up As String = If(teta > 0, "P2", "P1")
            Dim down As String = If(teta > 0, "P1", "P2")
            Dim p1 As Point = circle_line_intersection_tie(mid, teta + 90, B / 2 + 0.3 * h, up)
            Dim p2 As Point = circle_line_intersection_tie(mid, teta + 90, B / 2 + 1.3 * h, down)
            Dim p3 As Point = circle_line_intersection_tie(mid, teta + 90, B / 2 + 2.8 * h, down)
            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_beam_name")
            If Beamstory.chk_beamname.Checked Then
                CadApi.CadAddText2(hDwg, If(BeamLine(i, 60) <> "", BeamLine(i, 60), BeamLine(i, 1)), x0 + p1.X, y0 + p1.Y, 0, 1, h, 0.8, teta * Math.PI / 180, 0)
            End If
            If Beamstory.chk_beamsec.Checked And BeamLine(i, 74) <> "" Then
                CadApi.CadAddText2(hDwg, "S" & BeamLine(i, 74), x0 + p2.X, y0 + p2.Y, 0, 1, h, 0.8, teta * Math.PI / 180, 0)
            End If
            If Beamstory.chk_ebarat_tiebeam.Checked And Val(BeamLine(i, 47)) <= BaseElev Then
                CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_tie")
                CadApi.CadAddText2(hDwg, "TIE BEAM", x0 + p3.X, y0 + p3.Y, 0, 1, h, 0.8, teta * Math.PI / 180, 0)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The corners of column i in plan, 16 wide in x and 15 in y about its centre (7, 8), turned
    ''' by its angle (field 37) in degrees.
    ''' </summary>
    Private Function column_corners(ByVal i As Integer) As PointF()
        Dim xc As Double = Val(ColumnLine(i, 7)), yc As Double = Val(ColumnLine(i, 8))
        Dim w As Double = Val(ColumnLine(i, 16)) / 2, d As Double = Val(ColumnLine(i, 15)) / 2
        Dim p(3) As PointF
        Dim k As Integer = 0
        For Each c As Double() In {New Double() {-w, -d}, New Double() {w, -d}, New Double() {w, d}, New Double() {-w, d}}
            p(k) = New PointF(X_rotation_ce(xc + c(0), yc + c(1), Val(ColumnLine(i, 37)), xc, yc), Y_rotation_ce(xc + c(0), yc + c(1), Val(ColumnLine(i, 37)), xc, yc))
            k += 1
        Next
        Return p
    End Function

    ''' <summary>
    ''' End a of a beam edge a-b cut at the face of a column of the story standing at a: of the
    ''' points where the edge's line crosses the sides of the columns near a, the nearest to b.
    ''' Where no column is near a, or the edge misses their sides, a itself.
    ''' </summary>
    Private Function edge_at_column(ByVal a As Point, ByVal b As Point, ByVal story As String) As Point
        Dim best As Point = a
        Dim best_d As Double = Double.MaxValue
        For i As Integer = 1 To nCol
            If ColumnLine(i, 2).ToUpper <> story.ToUpper Then Continue For
            Dim p() As PointF = column_corners(i)
            Dim xc As Double = Val(ColumnLine(i, 7)), yc As Double = Val(ColumnLine(i, 8))
            If Math.Abs(xc - a.X) + Math.Abs(yc - a.Y) > Val(ColumnLine(i, 15)) + Val(ColumnLine(i, 16)) Then Continue For
            For k As Integer = 0 To 3
                Dim q As Point = tow_line_intersection(Point.Round(p(k)), Point.Round(p((k + 1) Mod 4)), a, b)
                If tie_beam.is_cross_intersection_tie AndAlso Length_two_point(q, b) < best_d Then
                    best = q
                    best_d = Length_two_point(q, b)
                End If
            Next
        Next
        Return best
    End Function
End Module
