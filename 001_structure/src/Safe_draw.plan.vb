''' <summary>
''' The plan sheets of draw_safe: the foundation plan and the three sheets of additional bars. Each
''' sheet is drawn at x0_safe in plan units (cm) on layers that Scale1_safe scales by 1/100.
''' </summary>
Partial Module Safe_draw

    ' Where plan point (0,0) lands on the current sheet. The plan is moved so that its grid
    ' bubbles stay right of and above the sheet origin, where the frame and title are.
    Private xp_safe As Double
    Private yp_safe As Double

    ''' <summary>
    ''' Slab outlines with the openings hatched, grid lines, the columns of the point loads, and the
    ''' sheet frame.
    ''' </summary>
    Private Sub foundationPlan()
        Call foundation_plan_base()
        Call foundation_sheet("Foundation Plan")
    End Sub

    ''' <summary>The plan with the additional bars of the strips in direction A (layer A or X).</summary>
    Private Sub foundationAdditionalRebar_A()
        Call foundation_plan_base()
        Call foundation_additional_bars("A", "X", 5)
        Call foundation_sheet("Additional Rebar - Direction A")
    End Sub

    ''' <summary>The plan with the additional bars of the strips in direction B (layer B or Y).</summary>
    Private Sub foundationAdditionalRebar_B()
        Call foundation_plan_base()
        Call foundation_additional_bars("B", "Y", 0)
        Call foundation_sheet("Additional Rebar - Direction B")
    End Sub

    ''' <summary>The plan with the additional bars of the strips whose layer is NONE.</summary>
    Private Sub foundationAdditionalRebar_Other()
        Call foundation_plan_base()
        Call foundation_additional_bars("NONE", "NONE", 0)
        Call foundation_sheet("Additional Rebar - Other Strips")
    End Sub

    ''' <summary>
    ''' Draws the plan from the arrays s_safeload fills. Grids run 150 past the extents, with a
    ''' bubble of radius 40 at the bottom (X grids) or left (Y grids) end.
    ''' </summary>
    Private Sub foundation_plan_base()
        Dim hEnt As Integer
        Dim i, k As Integer
        Dim minx, miny As Double
        Dim ext As Double = 150
        Dim r As Double = 40

        For i = 1 To S_nGridLines
            If UCase(S_GridLines(i, 2)) = "X" Then minx = Math.Min(minx, Val(S_GridLines(i, 4)))
            If UCase(S_GridLines(i, 2)) = "Y" Then miny = Math.Min(miny, Val(S_GridLines(i, 4)))
        Next i
        xp_safe = x0_safe - minx
        yp_safe = y0_safe - miny + ext + 2 * r

        ' Vertex k of an area is in columns 10+2k-1 (x) and 10+2k (y). Null areas and areas with
        ' an opening type other than None are openings: their outline is hatched.
        For i = 1 To S_nAreaGeneral
            Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_slab")
            Call CadClearVertices()
            For k = 1 To Val(S_AreaGeneral(i, 10))
                Call CadAddVertex(xp_safe + Val(S_AreaGeneral(i, 10 + 2 * k - 1)), yp_safe + Val(S_AreaGeneral(i, 10 + 2 * k)), 0)
            Next k
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 1)
            If UCase(S_AreaGeneral(i, 2)).Contains("NULL") Or (UCase(S_AreaGeneral(i, 5)) <> "" And UCase(S_AreaGeneral(i, 5)) <> "NONE") Then
                Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_openinghatch")
                Call CadAddHatchPath(Cad1.hDwg, hEnt)
                hEnt = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "ANSI31", 10, 0)
            End If
        Next i

        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_axe")
        For i = 1 To S_nGridLines
            Dim c As Double = Val(S_GridLines(i, 4))
            If UCase(S_GridLines(i, 2)) = "X" Then
                hEnt = CadAddLine(Cad1.hDwg, xp_safe + c, yp_safe + miny - ext, 0, xp_safe + c, yp_safe + maxy + ext, 0)
                hEnt = CadAddCircle(Cad1.hDwg, xp_safe + c, yp_safe + miny - ext - r, 0, r)
                hEnt = CadAddText2(Cad1.hDwg, S_GridLines(i, 3), xp_safe + c, yp_safe + miny - ext - r, 0, 4, r, 0.8, 0, 0)
            ElseIf UCase(S_GridLines(i, 2)) = "Y" Then
                hEnt = CadAddLine(Cad1.hDwg, xp_safe + minx - ext, yp_safe + c, 0, xp_safe + maxx + ext, yp_safe + c, 0)
                hEnt = CadAddCircle(Cad1.hDwg, xp_safe + minx - ext - r, yp_safe + c, 0, r)
                hEnt = CadAddText2(Cad1.hDwg, S_GridLines(i, 3), xp_safe + minx - ext - r, yp_safe + c, 0, 4, r, 0.8, 0, 0)
            End If
        Next i

        ' A point load's XDim and YDim (columns 2 and 3) give the column size.
        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_column")
        For i = 1 To S_nLoadAssignPoint
            hEnt = CadAddRect(Cad1.hDwg, xp_safe + Val(S_LoadAssignPoint(i, 4)), yp_safe + Val(S_LoadAssignPoint(i, 5)), 0, Val(S_LoadAssignPoint(i, 2)), Val(S_LoadAssignPoint(i, 3)), 0)
            Call CadAddHatchPath(Cad1.hDwg, hEnt)
            hEnt = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 1, 0)
        Next i
    End Sub

    ''' <summary>
    ''' Draws the segments of S_ConcSlabDesign2_top and _Bot whose layer (column 8) is mark1 or mark2,
    ''' as slab_draw's SlabAdditionalRebar_* do: top bars 30 to one side of the strip, bottom bars 30
    ''' to the other, each labelled with its bar text and length in m. Labels move by nudge along x.
    ''' </summary>
    Private Sub foundation_additional_bars(mark1 As String, mark2 As String, nudge As Double)
        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_BarTOP")
        Call foundation_bars(S_ConcSlabDesign2_top, S_nConcSlabDesign2_top, mark1, mark2, "2", "Top:", 9, 7, -nudge)
        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_BarBOT")
        Call foundation_bars(S_ConcSlabDesign2_Bot, S_nConcSlabDesign2_bot, mark1, mark2, "1", "Bot.:", 10, 1, nudge)
    End Sub

    ''' <summary>
    ''' One bar line per segment on the given side ("1" or "2") of safe_circle_line_intersection,
    ''' and its label 2 nearer the strip. Emptied rows (column 1 Nothing) are skipped.
    ''' </summary>
    Private Sub foundation_bars(bars(,) As String, n As Integer, mark1 As String, mark2 As String, side As String, prefix As String, textcol As Integer, align As Integer, nudge As Double)
        Dim N1 As Integer
        Dim d1, d2, d3, d4 As Double
        Dim extention As Double = 30
        For i As Integer = 0 To n
            If bars(i, 1) IsNot Nothing Then
                If UCase(bars(i, 8)) = mark1 Or UCase(bars(i, 8)) = mark2 Then
                    d1 = safe_circle_line_intersection(bars(i, 4), bars(i, 5), bars(i, 6), bars(i, 7), extention, "x" & side & "_s")
                    d2 = safe_circle_line_intersection(bars(i, 4), bars(i, 5), bars(i, 6), bars(i, 7), extention, "y" & side & "_s")
                    d3 = safe_circle_line_intersection(bars(i, 4), bars(i, 5), bars(i, 6), bars(i, 7), extention, "x" & side & "_e")
                    d4 = safe_circle_line_intersection(bars(i, 4), bars(i, 5), bars(i, 6), bars(i, 7), extention, "y" & side & "_e")
                    N1 = CadAddLine(Cad1.hDwg, xp_safe + d1, yp_safe + d2, 0, xp_safe + d3, yp_safe + d4, 0)

                    d1 = safe_circle_line_intersection(bars(i, 4), bars(i, 5), bars(i, 6), bars(i, 7), extention - 2, "x" & side & "_s")
                    d2 = safe_circle_line_intersection(bars(i, 4), bars(i, 5), bars(i, 6), bars(i, 7), extention - 2, "y" & side & "_s")
                    d3 = safe_circle_line_intersection(bars(i, 4), bars(i, 5), bars(i, 6), bars(i, 7), extention - 2, "x" & side & "_e")
                    d4 = safe_circle_line_intersection(bars(i, 4), bars(i, 5), bars(i, 6), bars(i, 7), extention - 2, "y" & side & "_e")
                    Dim l2 As Double = Math.Sqrt((Val(bars(i, 7)) - Val(bars(i, 5))) ^ 2 + (Val(bars(i, 6)) - Val(bars(i, 4))) ^ 2)
                    l2 = Math.Round(l2 * 0.01, 1)
                    N1 = CadAddText2(Cad1.hDwg, prefix & bars(i, textcol) & ",L=" & l2, nudge + xp_safe + 0.5 * (d1 + d3), yp_safe + 0.5 * (d2 + d4), 0, align, extention / 2, 0.8, Math.Atan((d4 - d2) / (d3 - d1)), 0)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The title and scale under the sheet, and its frame, laid out as foundation_section lays out
    ''' the section sheet. A chosen border is inserted from the block foundation_section loaded.
    ''' </summary>
    Private Sub foundation_sheet(title As String)
        Dim hEnt As Integer
        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_text")
        hEnt = CadAddText2(Cad1.hDwg, title, x0_safe, y0_safe - 85, 0, 0, 40, 0.8, 0, 0)
        Call CadEntityPutColor(hEnt, 50)
        hEnt = CadAddText2(Cad1.hDwg, "SC.: 1/100", x0_safe + 570, y0_safe - 120, 0, 8, 25, 0.8, 0, 0)
        Call CadEntityPutColor(hEnt, 40)
        Call CadSetCurLweight(Cad1.hDwg, 50)
        hEnt = CadAddLine(Cad1.hDwg, x0_safe, y0_safe - 100, 0, x0_safe + 600, y0_safe - 100, 0)
        Call CadSetCurLweight(Cad1.hDwg, -1)
        Call CadEntityPutColor(hEnt, 212)
        hEnt = CadAddLine(Cad1.hDwg, x0_safe, y0_safe - 105, 0, x0_safe + 600, y0_safe - 105, 0)
        Call CadEntityPutColor(hEnt, 212)

        Call CadSetCurLayerByName(Cad1.hDwg, "0")
        If safe_frmsafe.combokadrcol.Text = "" Or safe_frmsafe.combokadrcol.Text = "Default" Then
            hEnt = CadAddRect(Cad1.hDwg, -450 + x0_safe + f_Wkadr / 2, -300 + y0_safe + f_Hkadr / 2, 0, f_Wkadr, f_Hkadr, 0)
            Call CadEntityPutColor(hEnt, 50)
            hEnt = CadAddRect(Cad1.hDwg, -450 + x0_safe + f_Wkadr / 2, -300 + y0_safe + f_Hkadr / 2, 0, f_Wkadr - 80, f_Hkadr - 80, 0)
            Call CadEntityPutColor(hEnt, 202)
        Else
            Call CadAddInsBlock(Cad1.hDwg, 1, -450 + x0_safe, -300 + y0_safe - 50, 0, 1, 0)
        End If
    End Sub

End Module
