' Draws a foundation drawing into the Cad1 document from the values typed on safe_frmsafe.
' draw_safe reads the inputs into module fields, starts a new drawing, creates the layers and sets
' the bar spacing and bar areas. It then places each sheet side by side by moving x0_safe one
' frame width plus gap per sheet. The other routines read those fields, so draw_safe must fill
' them first. After drawing, the general layers are scaled by 1/100 and the section layer by 1/25.
' Geometry helpers for distances, perpendicular offsets and point-in-polygon tests close the
' module.
Imports System.Math

Partial Module Safe_draw

    ''' <summary>
    ''' x0_safe and y0_safe are the origin of the sheet being drawn; draw_safe moves x0_safe right
    ''' before each sheet routine runs.
    ''' </summary>
    Private x0_safe As Double
    Private y0_safe As Double
    ''' <summary>
    ''' The f_ fields hold the form inputs after the unit changes made in draw_safe, and every
    ''' drawing routine in the module reads them.
    ''' </summary>
    Private f_width As Double
    Private f_height As Double
    Private f_megrh As Double
    Private f_cover As Double
    Private f_nbartop As Double
    Private f_nbarbot As Double
    Private f_distkh As Double
    Private f_dbartop As Double
    Private f_dbarbot As Double
    Private f_dkh As Double
    Private f_Hkadr As Double
    Private f_Wkadr As Double
    ''' <summary>
    ''' Holds the combo SelectedIndex: 0 selects the first section layout, and any other index
    ''' selects the spacing-based layout.
    ''' </summary>
    Private f_kind As Double
    ''' <summary>
    ''' Largest Y and X grid-line coordinates, rebuilt from S_GridLines on every draw_safe call.
    ''' </summary>
    Private maxy As Double
    Private maxx As Double
    ''' <summary>
    ''' Horizontal gap between neighbouring sheet frames, in the same units as f_Wkadr.
    ''' </summary>
    Private disbetweenboarde As Double

    ''' <summary>
    ''' Entry point. It reads the form, draws every sheet, scales the result, shows the CAD window
    ''' and closes the input form. Val turns empty or non-numeric text into 0 and reads only leading
    ''' digits, so "12abc" gives 12.
    ''' </summary>
    Public Sub draw_safe()
        f_kind = safe_frmsafe.combokind.SelectedIndex
        f_width = Val(safe_frmsafe.txtw.Text)
        f_height = Val(safe_frmsafe.txth.Text)
        f_megrh = Val(safe_frmsafe.txthmegr.Text)
        f_cover = Val(safe_frmsafe.txtcover.Text)
        f_nbartop = Val(safe_frmsafe.txtnbartop.Text)
        f_nbarbot = Val(safe_frmsafe.txtnbarbot.Text)
        f_distkh = Val(safe_frmsafe.txtdiskh.Text)
        ' Bar and stirrup diameters are divided by 10 here. The labels multiply them by 10 again,
        ' so an entered 16 is stored as 1.6 but printed as 16.
        f_dbartop = Val(safe_frmsafe.txtdbartop.Text) / 10
        f_dbarbot = Val(safe_frmsafe.txtdbarbot.Text) / 10
        f_dkh = Val(safe_frmsafe.txtdkh.Text) / 10
        ' Frame height, frame width and the gap between frames are multiplied by 100. Entering 6
        ' therefore gives a frame 600 units wide.
        f_Hkadr = Val(safe_frmsafe.txtkadrh.Text) * 100
        f_Wkadr = Val(safe_frmsafe.txtkadrw.Text) * 100
        disbetweenboarde = Val(safe_frmsafe.txt_faselekadr.Text) * 100

        Dim i As Integer
        '-------------------
        maxx = 0
        ' Both maxima are reset before the scan so that a second run does not keep values from the
        ' previous grid.
        maxy = 0
        For i = 1 To S_nGridLines
            ' maxx and maxy keep the largest coordinate per axis letter, compared without regard
            ' to case, and never fall below 0.
            If Val(S_GridLines(i, 4)) > maxy And S_GridLines(i, 2).ToUpper = "Y" Then
                maxy = Val(S_GridLines(i, 4))
            End If
            If Val(S_GridLines(i, 4)) > maxx And S_GridLines(i, 2).ToUpper = "X" Then
                maxx = Val(S_GridLines(i, 4))
            End If
        Next i
        '------------------- 
        Call CadFileNew(Cad1.hDwg, Cad1.hVecWnd)

        ' The layers are created right after CadFileNew on the fresh drawing; Scale1_safe later
        ' selects entities by these same layer names.
        Call CadAddLayer(Cad1.hDwg, "ECD_Safe", 3, 1, -3)
        Call CadAddLayer(Cad1.hDwg, "ECD_Safe_slab", 32, 1, -3)
        Call CadAddLayer(Cad1.hDwg, "ECD_Safe_openinghatch", 131, 1, -3)
        Call CadAddLayer(Cad1.hDwg, "ECD_Safe_dimension", 0, 1, -3)
        Call CadAddLayer(Cad1.hDwg, "ECD_Safe_axe", 30, 1, -3)
        Call CadAddLayer(Cad1.hDwg, "ECD_Safe_column", 52, 1, -3)
        Call CadAddLayer(Cad1.hDwg, "ECD_Safe_text", 3, 1, -3)
        Call CadAddLayer(Cad1.hDwg, "ECD_Safe_BarTOP", 10, 1, -3)
        Call CadAddLayer(Cad1.hDwg, "ECD_Safe_BarBOT", 10, 1, -3)

        Dim X_spacing_top As Double
        Dim X_spacing_bot As Double
        ' For kind 0 the inputs are bar counts, and the spacing is the clear run divided by (count
        ' − 1). With width 100, cover 5, top bar 1.6, stirrup 1.0 and 6 bars, this gives (100 − 10
        ' − 1.6 − 2) / 5 = 17.28. A finite spacing needs at least 2 bars.
        If f_kind = 0 Then
            X_spacing_top = (f_width - f_cover * 2 - f_dbartop - 2 * f_dkh) / (f_nbartop - 1)
            X_spacing_bot = (f_width - f_cover * 2 - f_dbarbot - 2 * f_dkh) / (f_nbarbot - 1)
        Else
            ' For any other kind, the count fields already hold the spacing, so they are copied
            ' through unchanged.
            X_spacing_top = f_nbartop
            X_spacing_bot = f_nbarbot
        End If
        '----------------------
        Dim top_area As Double = pi * (f_dbartop ^ 2) / 4
        ' Bar area is π·d²/4 in the divided units: a 16 entry gives d = 1.6 and an area of about
        ' 2.011. The spacing and the area are passed to the two S_ConcSlabDesign2 routines.
        Dim bot_area As Double = pi * (f_dbarbot ^ 2) / 4
        Call S_ConcSlabDesign2_top_sub(X_spacing_top, top_area)
        Call S_ConcSlabDesign2_Bot_sub(X_spacing_bot, bot_area)
        '----------------------
        Call CadAddTStyle(Cad1.hDwg, "Style_ECD", "italic.vcf")
        ' This style is made current before the section is drawn; foundation_section adds and
        ' selects its own italic style for its titles.
        Call CadSetCurTStyleByName(Cad1.hDwg, "Style_ECD")

        ' The section sheet is drawn at the origin, and the plan one frame width plus gap to its
        ' right.
        x0_safe = 0
        y0_safe = 0

        Call foundation_section()
        ' With a 600 frame and a 100 gap, the plan starts at x = 700.
        x0_safe = x0_safe + f_Wkadr + disbetweenboarde
        Call foundationPlan()


        ' One Dim line makes all three Boolean, so each flag starts False and only a matching row
        ' in the scan sets it.
        Dim A_top, A_bot, A_none As Boolean
        For i = 1 To S_nConcSlabDesign
            ' Column 10 of each slab-design row is upper-cased before comparing. "A" or "X" asks
            ' for the top extra-rebar sheet, "B" or "Y" for the bottom one, and "NONE" for the
            ' other sheet.
            If S_ConcSlabDesign(i, 10).ToUpper = "A" Or S_ConcSlabDesign(i, 10).ToUpper = "X" Then
                A_top = True
            End If
            If S_ConcSlabDesign(i, 10).ToUpper = "B" Or S_ConcSlabDesign(i, 10).ToUpper = "Y" Then
                A_bot = True
            End If
            If S_ConcSlabDesign(i, 10).ToUpper = "NONE" Then
                A_none = True
            End If
        Next i

        ' Each present sheet takes the next free slot. Without an A row, the B sheet sits at 1400
        ' in the 600/100 example instead of 2100.
        If A_top = True Then
            x0_safe = x0_safe + f_Wkadr + disbetweenboarde
            Call foundationAdditionalRebar_A()
        End If
        If A_bot = True Then
            x0_safe = x0_safe + f_Wkadr + disbetweenboarde
            Call foundationAdditionalRebar_B()
        End If
        If A_none = True Then
            x0_safe = x0_safe + f_Wkadr + disbetweenboarde
            Call foundationAdditionalRebar_Other()
        End If

        ' Scaling happens only after every sheet exists, so the layer selections in Scale1_safe
        ' take in all the entities drawn above.
        Call CadUpdate(Cad1.hDwg)
        Call Scale1_safe(1 / 100)
        Call Scale_section_safe(1 / 25)
        Call CadExecute(Cad1.hDwg, Cad1.hVecWnd, 102)

        Call RefreshCad()
        Call CadRegen(Cad1.hDwg)

        ' The window is maximised before the second CadExecute. The input form is closed last,
        ' after all of its controls have been read.
        Cad1.WindowState = FormWindowState.Maximized
        Call CadExecute(Cad1.hDwg, Cad1.hVecWnd, 111)
        Call CadPutLwDisplay(Cad1.hDwg, 1)
        safe_frmsafe.Close()
    End Sub

    ''' <summary>
    ''' Draws the cross-section on the ECD_Safe_section layer: concrete outline, stirrups, hooks,
    ''' bars, dimensions and leader labels. It then adds the sheet title and either a drawn frame or
    ''' a border block. Kind 0 gives a stirrup section with a bar count; any other kind gives a
    ''' slab-like section where the inputs are spacings.
    ''' </summary>
    Private Sub foundation_section()
        ' The dimension style is created and then made current, so each CadDimStylePut call below
        ' edits this style through CadGetCurDimStyle.
        Dim hDim As Integer = CadAddDimStyle(Cad1.hDwg, "ECD_Safe_sec_dim")
        Dim hEnt As Integer
        Dim X_spacing_top As Double
        Dim X_spacing_bot As Double

        Call CadSetCurDimStyleByName(Cad1.hDwg, "ECD_Safe_sec_dim")
        CadDimStylePutExtBeyond(CadGetCurDimStyle(Cad1.hDwg), 0.1)
        CadDimStylePutExtOffset(CadGetCurDimStyle(Cad1.hDwg), 0.1)
        CadDimStylePutArrow(CadGetCurDimStyle(Cad1.hDwg), 4, 5)
        CadDimStylePutArrow(CadGetCurDimStyle(Cad1.hDwg), 5, 5)
        CadDimStylePutArrowSize(CadGetCurDimStyle(Cad1.hDwg), 0.08)
        CadDimStylePutTextHeight(CadGetCurDimStyle(Cad1.hDwg), 0.15)
        CadDimStylePutTextGap(CadGetCurDimStyle(Cad1.hDwg), 0.03)
        CadDimStylePutColor(CadGetCurDimStyle(Cad1.hDwg), 1, 23)

        ' All section geometry goes on its own layer, so Scale_section_safe can scale it by 1/25
        ' apart from the other sheets.
        Call CadAddLayer(Cad1.hDwg, "ECD_Safe_section", 0, 1, -3)

        ' x_sec and y_sec are numbered reference points; each branch fills only the indices it
        ' uses.
        Dim x_sec(99), y_sec(99) As Double
        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_section")
        If f_kind = 0 Then
            '------------------------section 1
            x_sec(1) = 50
            ' The section sits at the fixed point (50, 100), not at x0_safe. Points 5 to 8 form a
            ' pad of height f_megrh that projects f_megrh past each side. With width 100 and
            ' f_megrh 10, the pad runs from x 40 to 160 and y 90 to 100.
            y_sec(1) = 100
            x_sec(2) = x_sec(1) + f_width
            y_sec(2) = y_sec(1)
            x_sec(8) = x_sec(2) + f_megrh
            y_sec(8) = y_sec(2)
            x_sec(7) = x_sec(8)
            y_sec(7) = y_sec(8) - f_megrh
            x_sec(6) = x_sec(1) - f_megrh
            y_sec(6) = y_sec(7)
            x_sec(5) = x_sec(6)
            y_sec(5) = y_sec(1)

            Call CadClearVertices()
            Call CadAddVertex(x_sec(1), y_sec(1), 0)
            Call CadAddVertex(x_sec(2), y_sec(2), 0)
            Call CadAddVertex(x_sec(8), y_sec(8), 0)
            Call CadAddVertex(x_sec(7), y_sec(7), 0)
            Call CadAddVertex(x_sec(6), y_sec(6), 0)
            Call CadAddVertex(x_sec(5), y_sec(5), 0)
            Call CadAddVertex(x_sec(1), y_sec(1), 0)
            ' The traced outline is then used as the hatch boundary, so the concrete pattern fills
            ' only the pad.
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 251)

            Call CadAddHatchPath(Cad1.hDwg, hEnt)
            hEnt = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "AR-CONC, Random dot and stone pattern", 1, 0)
            Call CadEntityPutColor(hEnt, 251)
            '------ آرماتور
            Call CadAddDimPoint(0, x_sec(5), y_sec(6), 0)
            ' Three horizontal dimensions on one line f_megrh below the pad's bottom give
            ' projection, width and projection. Each shown value is overwritten with the input
            ' value by CadDimPutText.
            Call CadAddDimPoint(1, x_sec(1), y_sec(6), 0)
            Call CadAddDimPoint(2, x_sec(6), y_sec(6) - 10, 0)
            hEnt = CadAddDim(Cad1.hDwg, 1)
            Call CadDimPutText(hEnt, f_megrh)

            Call CadAddDimPoint(0, x_sec(1), y_sec(6), 0)
            Call CadAddDimPoint(1, x_sec(2), y_sec(6), 0)
            Call CadAddDimPoint(2, x_sec(6), y_sec(6) - 10, 0)
            hEnt = CadAddDim(Cad1.hDwg, 1)
            Call CadDimPutText(hEnt, f_width)

            Call CadAddDimPoint(0, x_sec(2), y_sec(6), 0)
            Call CadAddDimPoint(1, x_sec(8), y_sec(6), 0)
            Call CadAddDimPoint(2, x_sec(6), y_sec(6) - 10, 0)
            hEnt = CadAddDim(Cad1.hDwg, 1)
            Call CadDimPutText(hEnt, f_megrh)


            ' Points 1 to 4 form the wall rectangle above the pad, f_height tall. It is outlined
            ' but not hatched.
            x_sec(4) = x_sec(1)
            y_sec(4) = y_sec(1) + f_height
            x_sec(3) = x_sec(2)
            y_sec(3) = y_sec(4)
            Call CadClearVertices()
            Call CadAddVertex(x_sec(1), y_sec(1), 0)
            Call CadAddVertex(x_sec(2), y_sec(2), 0)
            Call CadAddVertex(x_sec(3), y_sec(3), 0)
            Call CadAddVertex(x_sec(4), y_sec(4), 0)
            Call CadAddVertex(x_sec(1), y_sec(1), 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 251)

            ' Type 2 dimensions measure between points with the same x, while the type 1
            ' dimensions above measure between points with the same y.
            Call CadAddDimPoint(0, x_sec(7), y_sec(7), 0)
            Call CadAddDimPoint(1, x_sec(8), y_sec(8), 0)
            Call CadAddDimPoint(2, x_sec(7) + 10, y_sec(7), 0)
            hEnt = CadAddDim(Cad1.hDwg, 2)
            Call CadDimPutText(hEnt, f_megrh)

            Call CadAddDimPoint(0, x_sec(7), y_sec(2), 0)
            Call CadAddDimPoint(1, x_sec(7), y_sec(3), 0)
            Call CadAddDimPoint(2, x_sec(7) + 10, y_sec(7), 0)
            hEnt = CadAddDim(Cad1.hDwg, 2)
            Call CadDimPutText(hEnt, f_height)

            ' The cover dimensions span f_cover + f_dbarbot from each face, but their text is set
            ' to f_cover alone.
            Call CadAddDimPoint(0, x_sec(2), y_sec(2), 0)
            Call CadAddDimPoint(1, x_sec(2), y_sec(2) + f_cover + f_dbarbot, 0)
            Call CadAddDimPoint(2, x_sec(2) + f_megrh, y_sec(2), 0)
            hEnt = CadAddDim(Cad1.hDwg, 2)
            Call CadDimPutText(hEnt, f_cover)

            Call CadAddDimPoint(0, x_sec(3), y_sec(3), 0)
            Call CadAddDimPoint(1, x_sec(3), y_sec(3) - f_cover - f_dbarbot, 0)
            Call CadAddDimPoint(2, x_sec(3) + f_megrh, y_sec(3), 0)
            hEnt = CadAddDim(Cad1.hDwg, 2)
            Call CadDimPutText(hEnt, f_cover)

            ' Points 9 and 10 are the bottom bar centres at the corners, and 12 and 11 the top
            ' ones. Each sits cover + stirrup diameter + half a bar in from the faces. With cover
            ' 5, stirrup 1 and bar 1.6, point 9 is at (56.8, 106.8).
            x_sec(9) = x_sec(1) + f_cover + f_dkh + f_dbarbot * 0.5
            y_sec(9) = y_sec(1) + f_cover + f_dkh + f_dbarbot * 0.5
            x_sec(10) = x_sec(2) - f_cover - f_dkh - f_dbarbot * 0.5
            y_sec(10) = y_sec(9)
            x_sec(12) = x_sec(1) + f_cover + f_dkh + f_dbartop * 0.5
            y_sec(12) = y_sec(4) - f_cover - f_dkh - f_dbartop * 0.5
            x_sec(11) = x_sec(2) - f_cover - f_dkh - f_dbartop * 0.5
            y_sec(11) = y_sec(12)

            ' The stirrup is drawn as two outlines around the corner bars. The inner one touches
            ' the faces of the larger bar, and the outer one lies a stirrup diameter further out.
            ' Corner radii are 4% of those half-widths.
            Dim B_max As Double = Math.Max(f_dbarbot, f_dbartop)
            Call CadClearVertices()
            Call CadAddVertex(x_sec(9) - B_max * 0.5, y_sec(9) - B_max * 0.5, 0)
            Call CadAddVertex(x_sec(10) + B_max * 0.5, y_sec(10) - B_max * 0.5, 0)
            Call CadAddVertex(x_sec(11) + B_max * 0.5, y_sec(11) + B_max * 0.5, 0)
            Call CadAddVertex(x_sec(12) - B_max * 0.5, y_sec(12) + B_max * 0.5, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 201, 1)
            Call CadPlinePutRadius(hEnt, B_max * 0.5 * 0.04)
            Call CadEntityPutColor(hEnt, 30)

            Call CadClearVertices()
            Call CadAddVertex(x_sec(9) - B_max * 0.5 - f_dkh, y_sec(9) - B_max * 0.5 - f_dkh, 0)
            Call CadAddVertex(x_sec(10) + B_max * 0.5 + f_dkh, y_sec(10) - B_max * 0.5 - f_dkh, 0)
            Call CadAddVertex(x_sec(11) + B_max * 0.5 + f_dkh, y_sec(11) + B_max * 0.5 + f_dkh, 0)
            Call CadAddVertex(x_sec(12) - B_max * 0.5 - f_dkh, y_sec(12) + B_max * 0.5 + f_dkh, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 201, 1)
            Call CadPlinePutRadius(hEnt, (B_max * 0.5 + f_dkh) * 0.04)
            Call CadEntityPutColor(hEnt, 30)

            ' Hook leg length is 9 stirrup diameters, with a minimum of 7.5. A stirrup of 1.0
            ' gives 9, and 0.8 gives 7.5 because 7.2 is smaller.
            Dim len1 As Double = Math.Max(9 * f_dkh, 7.5)
            Call CadClearVertices()
            Call CadAddVertex(x_sec(12) - f_dbartop / 2, y_sec(12), 0)
            Call CadAddVertex(x_sec(12) - f_dbartop / 2, y_sec(12) - len1, 0)
            Call CadAddVertex(x_sec(12) - f_dbartop / 2 - f_dkh, y_sec(12) - len1, 0)
            Call CadAddVertex(x_sec(12) - f_dbartop / 2 - f_dkh, y_sec(12) - 0.65 * f_dkh, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            ' Each hook is drawn upright and then rotated about the bar centre. Selecting it first
            ' makes CadSelRotate act on it.
            Call CadSelectEntity(Cad1.hDwg, hEnt, True)
            Call CadEntityPutColor(hEnt, 30)
            ' The two top hooks turn by π/4 at the top-left bar; the two bottom hooks below turn
            ' by 1.25π at the bottom-right bar.
            Call CadSelRotate(Cad1.hDwg, x_sec(12), y_sec(12), 0, pi / 4)

            Call CadClearVertices()
            Call CadAddVertex(x_sec(12) + f_dbartop / 2, y_sec(12), 0)
            Call CadAddVertex(x_sec(12) + f_dbartop / 2, y_sec(12) - len1, 0)
            Call CadAddVertex(x_sec(12) + f_dbartop / 2 + f_dkh, y_sec(12) - len1, 0)
            Call CadAddVertex(x_sec(12) + f_dbartop / 2 + f_dkh, y_sec(12) - 0.65 * f_dkh, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 30)
            Call CadSelectEntity(Cad1.hDwg, hEnt, True)
            Call CadSelRotate(Cad1.hDwg, x_sec(12), y_sec(12), 0, pi / 4)

            Call CadClearVertices()
            Call CadAddVertex(x_sec(10) - f_dbarbot / 2, y_sec(10), 0)
            Call CadAddVertex(x_sec(10) - f_dbarbot / 2, y_sec(10) - len1, 0)
            Call CadAddVertex(x_sec(10) - f_dbarbot / 2 - f_dkh, y_sec(10) - len1, 0)
            Call CadAddVertex(x_sec(10) - f_dbarbot / 2 - f_dkh, y_sec(10) - 0.65 * f_dkh, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 30)
            Call CadSelectEntity(Cad1.hDwg, hEnt, True)
            Call CadSelRotate(Cad1.hDwg, x_sec(10), y_sec(10), 0, 1.25 * pi)
            Call CadClearVertices()
            Call CadAddVertex(x_sec(10) + f_dbarbot / 2, y_sec(10), 0)
            Call CadAddVertex(x_sec(10) + f_dbarbot / 2, y_sec(10) - len1, 0)
            Call CadAddVertex(x_sec(10) + f_dbarbot / 2 + f_dkh, y_sec(10) - len1, 0)
            Call CadAddVertex(x_sec(10) + f_dbarbot / 2 + f_dkh, y_sec(10) - 0.65 * f_dkh, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 30)
            Call CadSelectEntity(Cad1.hDwg, hEnt, True)
            Call CadSelRotate(Cad1.hDwg, x_sec(10), y_sec(10), 0, 1.25 * pi)

            ' Recomputed with the same formula as in draw_safe, so the section uses the same
            ' spacing as the design routines.
            X_spacing_top = (f_width - f_cover * 2 - f_dbartop - 2 * f_dkh) / (f_nbartop - 1)
            X_spacing_bot = (f_width - f_cover * 2 - f_dbarbot - 2 * f_dkh) / (f_nbarbot - 1)

            ' The inner stirrup starts Int(f_nbarbot / 3) bottom spacings in from each end and is
            ' widened by half a bar on each side. With 6 bars that is 2 spacings, so it encloses
            ' the middle two bars.
            x_sec(13) = Int(f_nbarbot / 3) * X_spacing_bot + x_sec(12)
            x_sec(13) = x_sec(13) - f_dbarbot / 2
            y_sec(13) = (y_sec(1) + y_sec(4)) / 2
            x_sec(14) = x_sec(11) - Int(f_nbarbot / 3) * X_spacing_bot
            x_sec(14) = x_sec(14) + f_dbarbot / 2
            y_sec(14) = y_sec(13)

            ' The inner stirrup uses the same two-outline and corner-radius construction as the
            ' outer one.
            Call CadClearVertices()
            Call CadAddVertex(x_sec(13), y_sec(12) + B_max * 0.5, 0)
            Call CadAddVertex(x_sec(14), y_sec(12) + B_max * 0.5, 0)
            Call CadAddVertex(x_sec(14), y_sec(9) - B_max * 0.5, 0)
            Call CadAddVertex(x_sec(13), y_sec(9) - B_max * 0.5, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 201, 1)
            Call CadPlinePutRadius(hEnt, B_max * 0.5 * 0.04)
            Call CadEntityPutColor(hEnt, 30)

            Call CadClearVertices()
            Call CadAddVertex(x_sec(13) - f_dkh, y_sec(12) + B_max * 0.5 + f_dkh, 0)
            Call CadAddVertex(x_sec(14) + f_dkh, y_sec(12) + B_max * 0.5 + f_dkh, 0)
            Call CadAddVertex(x_sec(14) + f_dkh, y_sec(9) - B_max * 0.5 - f_dkh, 0)
            Call CadAddVertex(x_sec(13) - f_dkh, y_sec(9) - B_max * 0.5 - f_dkh, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 201, 1)
            Call CadPlinePutRadius(hEnt, (B_max * 0.5 + f_dkh) * 0.04)
            Call CadEntityPutColor(hEnt, 30)

            '---------------------------  آرماتور
            Call CadSetCurLweight(Cad1.hDwg, -1)
            ' Bars are placed at n · spacing from the first centre. Because the spacing was
            ' divided by (count − 1), the last top bar lands exactly on point 11.
            For n As Integer = 0 To f_nbartop - 1
                hEnt = CadAddCircle(Cad1.hDwg, n * X_spacing_top + x_sec(12), y_sec(12), 0, f_dbartop * 0.5)
                Call CadEntityPutColor(hEnt, 30)
                Call CadAddHatchPath(Cad1.hDwg, hEnt)
                hEnt = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 1, 0)
                Call CadEntityPutColor(hEnt, 30)
            Next
            For n As Integer = 0 To f_nbarbot - 1
                ' The bottom bars start at x_sec(9), the bottom-bar start, and take the bottom
                ' spacing.
                hEnt = CadAddCircle(Cad1.hDwg, n * X_spacing_bot + x_sec(9), y_sec(9), 0, f_dbarbot * 0.5)
                ' Each bar circle is also used as a hatch boundary and filled solid.
                Call CadEntityPutColor(hEnt, 30)
                Call CadAddHatchPath(Cad1.hDwg, hEnt)
                hEnt = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 1, 0)
                Call CadEntityPutColor(hEnt, 30)
            Next

            ' Only one top spacing is dimensioned: from point 11 back one spacing, placed 5 above
            ' the top face and rounded to one decimal.
            Call CadAddDimPoint(0, x_sec(11), y_sec(11), 0)
            Call CadAddDimPoint(1, x_sec(11) - X_spacing_top, y_sec(11), 0)
            Call CadAddDimPoint(2, x_sec(3), y_sec(3) + 5, 0)
            hEnt = CadAddDim(Cad1.hDwg, 1)
            Call CadDimPutText(hEnt, Round(X_spacing_top, 1))

            ' Each label leader rises 15 and steps 20 left, then runs 20 more horizontally; the
            ' text sits 2 above its end. The label gives the count, the %%C diameter code and the
            ' bar size multiplied by 10.
            Call CadClearVertices()
            Call CadAddVertex(x_sec(12), y_sec(12), 0)
            Call CadAddVertex(x_sec(12) - 20, y_sec(12) + 15, 0)
            Call CadAddVertex(x_sec(12) - 20 - 20, y_sec(12) + 15, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 163)
            hEnt = CadAddText2(Cad1.hDwg, f_nbartop & "%%C" & f_dbartop * 10 & "(Top)", x_sec(12) - 20 - 20, y_sec(12) + 15 + 2, 0, 1, 5, 0.8, 0, 0)
            Call CadEntityPutColor(hEnt, 163)

            Call CadClearVertices()
            Call CadAddVertex(x_sec(9), y_sec(9), 0)
            Call CadAddVertex(x_sec(9) - 20, y_sec(9) + 15, 0)
            Call CadAddVertex(x_sec(9) - 20 - 20, y_sec(9) + 15, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 163)
            hEnt = CadAddText2(Cad1.hDwg, f_nbarbot & "%%C" & f_dbarbot * 10 & "(Bot.)", x_sec(9) - 20 - 20, y_sec(9) + 15 + 2, 0, 1, 5, 0.8, 0, 0)
            Call CadEntityPutColor(hEnt, 163)


            ' The stirrup label points to the midpoint between the top-left and bottom-left bars.
            ' It shows the stirrup size and the f_distkh spacing as entered.
            Call CadClearVertices()
            Call CadAddVertex((x_sec(12) + x_sec(9)) * 0.5 - f_dbarbot / 2, (y_sec(12) + y_sec(9)) * 0.5, 0)
            Call CadAddVertex((x_sec(12) + x_sec(9)) * 0.5 - 20, (y_sec(12) + y_sec(9)) * 0.5 + 15, 0)
            Call CadAddVertex((x_sec(12) + x_sec(9)) * 0.5 - 20 - 20, (y_sec(12) + y_sec(9)) * 0.5 + 15, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 163)
            hEnt = CadAddText2(Cad1.hDwg, "%%C" & f_dkh * 10 & "@" & f_distkh & "cm c/c", (x_sec(12) + x_sec(9)) * 0.5 - 20 - 20, (y_sec(12) + y_sec(9)) * 0.5 + 15 + 2, 0, 1, 5, 0.8, 0, 0)
            Call CadEntityPutColor(hEnt, 163)
            '------------------------------------------------------------------------------------------------------
        Else
            '------------------------------------------------------------------------------------------------------
            x_sec(1) = 50
            ' In this layout the pad directly below the section is as wide as the section and
            ' f_megrh deep, with no side projection. It is hatched with the concrete pattern.
            y_sec(1) = 100
            x_sec(2) = x_sec(1) + f_width
            y_sec(2) = y_sec(1)
            x_sec(6) = x_sec(2)
            y_sec(6) = y_sec(2) - f_megrh
            x_sec(5) = x_sec(1)
            y_sec(5) = y_sec(6)
            Call CadClearVertices()
            Call CadAddVertex(x_sec(1), y_sec(1), 0)
            Call CadAddVertex(x_sec(2), y_sec(2), 0)
            Call CadAddVertex(x_sec(6), y_sec(6), 0)
            Call CadAddVertex(x_sec(5), y_sec(5), 0)
            Call CadAddVertex(x_sec(1), y_sec(1), 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 251)

            Call CadAddHatchPath(Cad1.hDwg, hEnt)
            hEnt = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "AR-CONC, Random dot and stone pattern", 1, 0)
            Call CadEntityPutColor(hEnt, 251)

            x_sec(3) = x_sec(2)
            y_sec(3) = y_sec(2) + f_height
            x_sec(4) = x_sec(1)
            y_sec(4) = y_sec(3)

            ' Points 11 and 12 sit at mid-height on both sides. The outline passes through small
            ' ±5 zig-zags there, giving a break mark on each vertical edge.
            x_sec(11) = x_sec(1)
            y_sec(11) = y_sec(1) + f_height / 2
            x_sec(12) = x_sec(2)
            y_sec(12) = y_sec(11)

            Call CadClearVertices()
            Call CadAddVertex(x_sec(1), y_sec(1), 0)
            Call CadAddVertex(x_sec(11), y_sec(11) - 5, 0)
            Call CadAddVertex(x_sec(11) + 5, y_sec(11), 0)
            Call CadAddVertex(x_sec(11) - 5, y_sec(11), 0)
            Call CadAddVertex(x_sec(11), y_sec(11) + 5, 0)
            Call CadAddVertex(x_sec(4), y_sec(4), 0)
            Call CadAddVertex(x_sec(3), y_sec(3), 0)
            Call CadAddVertex(x_sec(12), y_sec(12) + 5, 0)
            Call CadAddVertex(x_sec(12) - 5, y_sec(12), 0)
            Call CadAddVertex(x_sec(12) + 5, y_sec(12), 0)
            Call CadAddVertex(x_sec(12), y_sec(12) - 5, 0)
            Call CadAddVertex(x_sec(2), y_sec(2), 0)
            Call CadAddVertex(x_sec(1), y_sec(1), 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 251)

            '------ آرماتور
            Call CadAddDimPoint(0, x_sec(6), y_sec(6), 0)
            ' Two vertical dimensions sit 15 to the right of the pad: the pad depth and the full
            ' section height.
            Call CadAddDimPoint(1, x_sec(2), y_sec(2), 0)
            Call CadAddDimPoint(2, x_sec(6) + 15, y_sec(6), 0)
            hEnt = CadAddDim(Cad1.hDwg, 2)
            Call CadDimPutText(hEnt, f_megrh)

            Call CadAddDimPoint(0, x_sec(2), y_sec(2), 0)
            Call CadAddDimPoint(1, x_sec(3), y_sec(3), 0)
            Call CadAddDimPoint(2, x_sec(6) + 15, y_sec(6), 0)
            hEnt = CadAddDim(Cad1.hDwg, 2)
            Call CadDimPutText(hEnt, f_height)
            ' The entered values are spacings. They are moved into the spacing variables, and the
            ' module's count fields are replaced by width ÷ spacing. Width 100 at spacing 20 gives
            ' 5. Routines called after this one in draw_safe read the count, not the spacing.
            X_spacing_top = f_nbartop
            X_spacing_bot = f_nbarbot
            f_nbartop = f_width / X_spacing_top
            f_nbarbot = f_width / X_spacing_bot

            ' Points 7–8 and 9–10 are the top and bottom bar lines, f_cover in from the top and
            ' bottom faces across the full width.
            x_sec(7) = x_sec(4)
            y_sec(7) = y_sec(4) - f_cover
            x_sec(8) = x_sec(3)
            y_sec(8) = y_sec(7)
            x_sec(9) = x_sec(1)
            y_sec(9) = y_sec(1) + f_cover
            x_sec(10) = x_sec(2)
            y_sec(10) = y_sec(9)

            Call CadAddDimPoint(0, x_sec(2), y_sec(2), 0)
            Call CadAddDimPoint(1, x_sec(10), y_sec(10), 0)
            Call CadAddDimPoint(2, x_sec(2) + 7, y_sec(2), 0)
            hEnt = CadAddDim(Cad1.hDwg, 2)
            Call CadDimPutText(hEnt, f_cover)

            Call CadAddDimPoint(0, x_sec(3), y_sec(3), 0)
            Call CadAddDimPoint(1, x_sec(8), y_sec(8), 0)
            Call CadAddDimPoint(2, x_sec(3) + 7, y_sec(3), 0)
            hEnt = CadAddDim(Cad1.hDwg, 2)
            Call CadDimPutText(hEnt, f_cover)


            ' Shape of the bent bar. Point 16 is the centre just under the top layer, 15 and 17
            ' lie 45 to each side, 14 and 18 drop to the bottom layer, and 13 and 19 run 30
            ' further out.
            x_sec(16) = (x_sec(4) + x_sec(3)) / 2
            y_sec(16) = y_sec(7) - f_dbartop
            x_sec(15) = x_sec(16) - 45
            y_sec(15) = y_sec(16)
            x_sec(17) = x_sec(16) + 45
            y_sec(17) = y_sec(16)

            x_sec(14) = x_sec(15)
            y_sec(14) = y_sec(9) + f_dbarbot
            x_sec(18) = x_sec(17)
            y_sec(18) = y_sec(14)

            x_sec(13) = x_sec(14) - 30
            y_sec(13) = y_sec(14)
            x_sec(19) = x_sec(18) + 30
            y_sec(19) = y_sec(18)

            ' The bent bar is drawn as two parallel polylines, one stirrup diameter apart. The
            ' short lines at points 13 and 19 close its ends.
            Call CadClearVertices()
            Call CadAddVertex(x_sec(13), y_sec(13), 0)
            Call CadAddVertex(x_sec(14), y_sec(14), 0)
            Call CadAddVertex(x_sec(15), y_sec(15) - f_dkh, 0)
            Call CadAddVertex(x_sec(17), y_sec(17) - f_dkh, 0)
            Call CadAddVertex(x_sec(18), y_sec(18), 0)
            Call CadAddVertex(x_sec(19), y_sec(19), 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 201, 0)
            Call CadPlinePutRadius(hEnt, f_dkh * 0.5 * 0.14)
            Call CadEntityPutColor(hEnt, 30)

            hEnt = CadAddLine(Cad1.hDwg, x_sec(13), y_sec(13) + f_dkh, 0, x_sec(13), y_sec(13), 0)
            Call CadEntityPutColor(hEnt, 30)

            Call CadClearVertices()
            Call CadAddVertex(x_sec(13), y_sec(13) + f_dkh, 0)
            Call CadAddVertex(x_sec(14) - f_dkh, y_sec(14) + f_dkh, 0)
            Call CadAddVertex(x_sec(15) - f_dkh, y_sec(15), 0)
            Call CadAddVertex(x_sec(17) + f_dkh, y_sec(17), 0)
            Call CadAddVertex(x_sec(18) + f_dkh, y_sec(18) + f_dkh, 0)
            Call CadAddVertex(x_sec(19), y_sec(19) + f_dkh, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 201, 0)
            Call CadPlinePutRadius(hEnt, f_dkh * 0.5 * 0.14)
            Call CadEntityPutColor(hEnt, 30)

            hEnt = CadAddLine(Cad1.hDwg, x_sec(19), y_sec(19), 0, x_sec(19), y_sec(19) + f_dkh, 0)
            Call CadEntityPutColor(hEnt, 30)

            ' Each longitudinal layer is drawn as two lines one stirrup diameter apart, running
            ' across the whole width.
            hEnt = CadAddLine(Cad1.hDwg, x_sec(7), y_sec(7), 0, x_sec(8), y_sec(8), 0)
            Call CadEntityPutColor(hEnt, 30)

            hEnt = CadAddLine(Cad1.hDwg, x_sec(7), y_sec(7) + f_dkh, 0, x_sec(8), y_sec(8) + f_dkh, 0)
            Call CadEntityPutColor(hEnt, 30)

            hEnt = CadAddLine(Cad1.hDwg, x_sec(9), y_sec(9), 0, x_sec(10), y_sec(10), 0)
            Call CadEntityPutColor(hEnt, 30)

            hEnt = CadAddLine(Cad1.hDwg, x_sec(9), y_sec(9) - f_dkh, 0, x_sec(10), y_sec(10) - f_dkh, 0)
            Call CadEntityPutColor(hEnt, 30)


            '---------------------------  آرماتور
            Call CadSetCurLweight(Cad1.hDwg, -1)
            ' Counting from 1 skips a bar at the faces. In the width-100, spacing-20 example, top
            ' bars sit at 20, 40, 60 and 80 from the left edge. Each bar hangs just below the top
            ' line; bottom bars rest just above their line.
            For n As Integer = 1 To f_nbartop - 1
                hEnt = CadAddCircle(Cad1.hDwg, n * X_spacing_top + x_sec(7), y_sec(7) - f_dbartop * 0.5, 0, f_dbartop * 0.5)
                Call CadEntityPutColor(hEnt, 30)
                Call CadAddHatchPath(Cad1.hDwg, hEnt)
                hEnt = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 1, 0)
                Call CadEntityPutColor(hEnt, 30)
            Next
            For n As Integer = 1 To f_nbarbot - 1
                hEnt = CadAddCircle(Cad1.hDwg, n * X_spacing_bot + x_sec(9), y_sec(9) + f_dbarbot * 0.5, 0, f_dbarbot * 0.5)
                Call CadEntityPutColor(hEnt, 30)
                Call CadAddHatchPath(Cad1.hDwg, hEnt)
                hEnt = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 1, 0)
                Call CadEntityPutColor(hEnt, 30)
            Next
            ' Two leaders per layer, at 1.5 and 1.0 spacings from the left edge. Top labels rise
            ' above the section and bottom labels drop below it, all showing size @ spacing.
            Call CadClearVertices()
            Call CadAddVertex(x_sec(7) + 1.5 * X_spacing_top, y_sec(7), 0)
            Call CadAddVertex(x_sec(7) - 20 + 1.5 * X_spacing_top, y_sec(7) + 25, 0)
            Call CadAddVertex(x_sec(7) - 20 - 20 + 1.5 * X_spacing_top, y_sec(7) + 25, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 163)
            hEnt = CadAddText2(Cad1.hDwg, "%%C" & f_dbartop * 10 & "@" & X_spacing_top & "cm c/c", x_sec(7) - 20 - 20 + 1.5 * X_spacing_top, y_sec(7) + 25 + 2, 0, 1, 5, 0.8, 0, 0)
            Call CadEntityPutColor(hEnt, 163)

            Call CadClearVertices()
            Call CadAddVertex(x_sec(7) + 1 * X_spacing_top, y_sec(7) - f_dbartop * 0.5, 0)
            Call CadAddVertex(x_sec(7) - 20 + 1 * X_spacing_top, y_sec(7) + 15, 0)
            Call CadAddVertex(x_sec(7) - 20 - 20 + 1 * X_spacing_top, y_sec(7) + 15, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 163)
            hEnt = CadAddText2(Cad1.hDwg, "%%C" & f_dbartop * 10 & "@" & X_spacing_top & "cm c/c", x_sec(7) - 20 - 20 + 1 * X_spacing_top, y_sec(7) + 15 + 2, 0, 1, 5, 0.8, 0, 0)
            Call CadEntityPutColor(hEnt, 163)

            Call CadClearVertices()
            Call CadAddVertex(x_sec(9) + 1.5 * X_spacing_bot, y_sec(9), 0)
            Call CadAddVertex(x_sec(9) - 20 + 1.5 * X_spacing_bot, y_sec(9) - 25, 0)
            Call CadAddVertex(x_sec(9) - 20 - 20 + 1.5 * X_spacing_bot, y_sec(9) - 25, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 163)
            hEnt = CadAddText2(Cad1.hDwg, "%%C" & f_dbarbot * 10 & "@" & X_spacing_bot & "cm c/c", x_sec(9) - 20 - 20 + 1.5 * X_spacing_bot, y_sec(9) - 25 + 2, 0, 1, 5, 0.8, 0, 0)
            Call CadEntityPutColor(hEnt, 163)

            Call CadClearVertices()
            Call CadAddVertex(x_sec(9) + 1 * X_spacing_bot, y_sec(9) + f_dbarbot * 0.5, 0)
            Call CadAddVertex(x_sec(9) - 20 + 1 * X_spacing_bot, y_sec(9) - 15, 0)
            Call CadAddVertex(x_sec(9) - 20 - 20 + 1 * X_spacing_bot, y_sec(9) - 15, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 163)
            hEnt = CadAddText2(Cad1.hDwg, "%%C" & f_dbarbot * 10 & "@" & X_spacing_bot & "cm c/c", x_sec(9) - 20 - 20 + 1 * X_spacing_bot, y_sec(9) - 15 + 2, 0, 1, 5, 0.8, 0, 0)
            Call CadEntityPutColor(hEnt, 163)

            Call CadClearVertices()
            Call CadAddVertex((x_sec(17) + x_sec(18)) * 0.5, (y_sec(17) + y_sec(18)) * 0.5, 0)
            Call CadAddVertex((x_sec(17) + x_sec(18)) * 0.5 - 20, (y_sec(17) + y_sec(18)) * 0.5 + 45, 0)
            Call CadAddVertex((x_sec(17) + x_sec(18)) * 0.5 - 20 - 20, (y_sec(17) + y_sec(18)) * 0.5 + 45, 0)
            hEnt = CadAddPolyline(Cad1.hDwg, 0, 0)
            Call CadEntityPutColor(hEnt, 163)
            ' The length label adds 150, the sum of the 30 + 45 + 45 + 30 horizontal runs in the
            ' bar shape, to 2 × (f_height − 10). With height 40 it reads L=210.
            hEnt = CadAddText2(Cad1.hDwg, "%%C" & f_dkh * 10 & "@" & f_distkh & "(L=" & 150 + 2 * (f_height - 10) & ")cm", (x_sec(17) + x_sec(18)) * 0.5 - 20 - 20, (y_sec(17) + y_sec(18)) * 0.5 + 45 + 2, 0, 1, 5, 0.8, 0, 0)
            Call CadEntityPutColor(hEnt, 163)
        End If


        ' Titles go on the text layer, so Scale1_safe scales them by 1/100 and not with the 1/25
        ' section geometry.
        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_text")
        Call CadAddTStyle(Cad1.hDwg, "Style_ECD_italic", "italic.vcf")
        Call CadSetCurTStyleByName(Cad1.hDwg, "Style_ECD_italic")
        If f_kind = 0 Then
            ' The title sits at y0_safe − 85, and "Section 1-1" or "Section 2-2" follows f_kind.
            hEnt = CadAddText2(Cad1.hDwg, "Section  1-1", x0_safe, y0_safe - 165 - 20 + 100, 0, 0, 40, 0.8, 0, 0)
        Else
            hEnt = CadAddText2(Cad1.hDwg, "Section  2-2", x0_safe, y0_safe - 165 - 20 + 100, 0, 0, 40, 0.8, 0, 0)
        End If
        Call CadEntityPutColor(hEnt, 50)
        'S.C.
        hEnt = CadAddText2(Cad1.hDwg, "SC.: 1/25", x0_safe + 570, y0_safe - 165 - 55 + 100, 0, 8, 25, 0.8, 0, 0)
        Call CadEntityPutColor(hEnt, 40)

        ' Only the first underline is drawn at lineweight 50. The weight is reset before the
        ' second line, 5 units lower, so that one uses the default.
        Call CadSetCurLweight(Cad1.hDwg, 50)
        hEnt = CadAddLine(Cad1.hDwg, x0_safe, y0_safe - 170 - 30 + 100, 0, x0_safe + 600, y0_safe - 170 - 30 + 100, 0)
        Call CadSetCurLweight(Cad1.hDwg, -1)
        Call CadEntityPutColor(hEnt, 212)
        hEnt = CadAddLine(Cad1.hDwg, x0_safe, y0_safe - 170 - 35 + 100, 0, x0_safe + 600, y0_safe - 170 - 35 + 100, 0)
        Call CadEntityPutColor(hEnt, 212)

        Call CadSetCurLayerByName(Cad1.hDwg, "0")
        Call CadSetCurLayerByName(Cad1.hDwg, "0")

        ' An empty or "Default" frame choice draws two rectangles and a vendor text line. Any
        ' other choice is loaded as a block file of that name from the Borders folder.
        If safe_frmsafe.combokadrcol.Text = "" Or safe_frmsafe.combokadrcol.Text = "Default" Then
            ' Both rectangles share the reference point built from x0_safe − 450, y0_safe − 300
            ' and half the frame size; the inner one is 80 smaller in each direction.
            hEnt = CadAddRect(Cad1.hDwg, -450 + x0_safe + f_Wkadr / 2, -300 + y0_safe + f_Hkadr / 2, 0, f_Wkadr, f_Hkadr, 0)
            Call CadEntityPutColor(hEnt, 50)

            hEnt = CadAddRect(Cad1.hDwg, -450 + x0_safe + f_Wkadr / 2, -300 + y0_safe + f_Hkadr / 2, 0, f_Wkadr - 80, f_Hkadr - 80, 0)
            Call CadEntityPutColor(hEnt, 202)
            hEnt = CadAddText2(Cad1.hDwg, "ECD - http://ecd-vendor.example   E-mail:info@ecd-vendor.example", -450 + x0_safe, -300 + y0_safe - 50, 0, 6, 30, 0.8, 0, 0)
            Call CadEntityPutColor(hEnt, 240)
            Call CadSetCurTStyleByName(Cad1.hDwg, "Style_ECD")
        Else
            Try
                Call CadSetCurLayer(Cad1.hDwg, CadGetLayerByName(Cad1.hDwg, "0"))

                ' The loaded block is renamed "ECD_" plus the choice text and then inserted at the
                ' sheet corner, 50 below the frame reference.
                hEnt = CadAddBlockFile(Cad1.hDwg, My.Application.Info.DirectoryPath & "\Borders\" & safe_frmsafe.combokadrcol.Text)
                Call CadBlockPutName(hEnt, "ECD_" & safe_frmsafe.combokadrcol.Text)
                Call CadAddInsBlock(Cad1.hDwg, 1, -450 + x0_safe, -300 + y0_safe - 50, 0, 1, 0)
            Catch ex As Exception
                ' A load or insert error is shown in a message box and the section is kept without
                ' a border.
                MsgBox(Err.Description)
            End Try
        End If


    End Sub


    ''' <summary>
    ''' Scales, about the drawing origin, every entity on layer 0 and on each layer created in
    ''' draw_safe. Each layer in turn is made current, selected, scaled by Sc and deselected, so a
    ''' layer's selection does not carry into the next.
    ''' </summary>
    Public Sub Scale1_safe(ByVal Sc As Single)
        Call CadSetCurLayerByName(Cad1.hDwg, "0")
        Call CadSelectByLayer(Cad1.hDwg, True)
        Call CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        Call CadSelectByLayer(Cad1.hDwg, False)

        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe")
        Call CadSelectByLayer(Cad1.hDwg, True)
        Call CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        Call CadSelectByLayer(Cad1.hDwg, False)

        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_slab")
        Call CadSelectByLayer(Cad1.hDwg, True)
        Call CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        Call CadSelectByLayer(Cad1.hDwg, False)

        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_openinghatch")
        Call CadSelectByLayer(Cad1.hDwg, True)
        Call CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        Call CadSelectByLayer(Cad1.hDwg, False)

        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_dimension")
        Call CadSelectByLayer(Cad1.hDwg, True)
        Call CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        Call CadSelectByLayer(Cad1.hDwg, False)

        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_axe")
        Call CadSelectByLayer(Cad1.hDwg, True)
        Call CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        Call CadSelectByLayer(Cad1.hDwg, False)

        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_column")
        Call CadSelectByLayer(Cad1.hDwg, True)
        Call CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        Call CadSelectByLayer(Cad1.hDwg, False)

        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_text")
        Call CadSelectByLayer(Cad1.hDwg, True)
        Call CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        Call CadSelectByLayer(Cad1.hDwg, False)

        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_BarTOP")
        Call CadSelectByLayer(Cad1.hDwg, True)
        Call CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        Call CadSelectByLayer(Cad1.hDwg, False)

        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_BarBOT")
        Call CadSelectByLayer(Cad1.hDwg, True)
        Call CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        Call CadSelectByLayer(Cad1.hDwg, False)
    End Sub
    ''' <summary>
    ''' Kept apart from Scale1_safe, so the section layer gets its own factor: draw_safe passes
    ''' 1/25, four times the 1/100 used for the other sheets.
    ''' </summary>
    Public Sub Scale_section_safe(ByVal Sc As Single)
        Call CadSetCurLayerByName(Cad1.hDwg, "ECD_Safe_section")
        Call CadSelectByLayer(Cad1.hDwg, True)
        Call CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        Call CadSelectByLayer(Cad1.hDwg, False)
    End Sub


    '----------------------
    Private Function Length(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        ' Straight-line distance rounded to 2 decimals: (0,0) to (3,4) gives 5.
        Length = Math.Round(Math.Sqrt(((y2 - y1) ^ 2 + (x2 - x1) ^ 2)), 2)
    End Function

    ''' <summary>
    ''' For the segment (x1,y1)–(x2,y2), finds the two points at Distance from each end along the
    ''' perpendicular through that end. Output picks one of eight coordinates; any other key returns
    ''' the string "err". Because the function has no As type, callers receive Object.
    ''' </summary>
    Public Function safe_circle_line_intersection(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal Distance As Double, ByVal Output As String)
        Dim x1_s As Double
        Dim x2_s As Double
        Dim y1_s As Double
        Dim y2_s As Double
        Dim x1_e As Double
        Dim x2_e As Double
        Dim y1_e As Double
        Dim y2_e As Double
        Dim Radius As Double
        Dim x_start As Double
        Dim y_start As Double
        Dim a As Double
        Dim Xcenter As Double
        Dim Ycenter As Double
        Dim A1 As Double
        Dim B As Double
        Dim C As Double
        Dim Delta As Double

        ' The slope formula runs only when both Δx and Δy exceed 10. Nearer-vertical or
        ' nearer-horizontal segments are handled by the fixed offsets further down, so the slope
        ' is never divided by zero here.
        If Math.Abs(x1 - x2) <= 10 Or Math.Abs(y1 - y2) <= 10 Then

        Else
            'for start point of line    
            'متغير های مورد نیاز برای الگوریتم
            Radius = Distance
            x_start = x1
            y_start = y1
            ' The work variables are Double, so the results keep the precision of the Double
            ' inputs.
            a = (y2 - y1) / (x2 - x1)

            'محاسبه شیب عمود بر خط
            a = (-1 / a)

            ' a is the perpendicular slope, and Ycenter is that line's intercept through the start
            ' point: y = a·x + Ycenter.
            Ycenter = -a * x1 + y1

            A1 = 1 + (a) ^ 2
            B = 2 * a * (Ycenter - y_start) - 2 * x_start
            C = x_start ^ 2 + (Ycenter - y_start) ^ 2 - Radius ^ 2
            ' Putting the line into (x − x_start)² + (y − y_start)² = Radius² gives A1·x² + B·x +
            ' C = 0. For (0,0)–(100,100) with Distance 10: a = −1, B = 0, C = −100, Delta = 800.
            ' The roots are x = ±7.071, so the points are (7.071, −7.071) and (−7.071, 7.071).
            Delta = B ^ 2 - 4 * A1 * C

            'نقطه اول روی پاره خط
            x1_s = (-B + Sqrt(Delta)) / (2 * A1)
            y1_s = a * x1_s + Ycenter

            'نقطه دوم روی پاره خط
            x2_s = (-B - Sqrt(Delta)) / (2 * A1)
            y2_s = a * x2_s + Ycenter


            ' For a falling segment the two roots swap. Point 1 then takes the smaller x, and for
            ' rising segments it takes the larger.
            If (y2 - y1) / (x2 - x1) < 0 Then
                'نقطه اول روی پاره خط
                x1_s = (-B - Sqrt(Delta)) / (2 * A1)
                y1_s = a * x1_s + Ycenter
                x2_s = (-B + Sqrt(Delta)) / (2 * A1)
                y2_s = a * x2_s + Ycenter
            End If

            'for End point of line
            Radius = Distance
            ' The same calculation is repeated around the end point, filling the _e results.
            x_start = x2
            y_start = y2

            a = (y2 - y1) / (x2 - x1)

            'محاسبه شیب عمود بر خط
            a = (-1 / a)

            Ycenter = -a * x2 + y2

            A1 = 1 + (a) ^ 2
            B = 2 * a * (Ycenter - y_start) - 2 * x_start
            C = x_start ^ 2 + (Ycenter - y_start) ^ 2 - Radius ^ 2
            Delta = B ^ 2 - 4 * A1 * C

            'نقطه اول روی پاره خط
            x1_e = (-B + Sqrt(Delta)) / (2 * A1)
            y1_e = a * x1_e + Ycenter

            'نقطه دوم روی پاره خط
            x2_e = (-B - Sqrt(Delta)) / (2 * A1)
            y2_e = a * x2_e + Ycenter


            If (y2 - y1) / (x2 - x1) < 0 Then
                'نقطه اول روی پاره خط
                x1_e = (-B - Sqrt(Delta)) / (2 * A1)
                y1_e = a * x1_e + Ycenter

                'نقطه دوم روی پاره خط
                x2_e = (-B + Sqrt(Delta)) / (2 * A1)
                y2_e = a * x2_e + Ycenter
            End If

        End If
        'صفر شدن عرض یا طول پاره خط
        If Math.Abs(x1 - x2) <= 10 Then
            'for start point of line
            x1_s = x1 + Distance
            y1_s = y1
            x2_s = x1 - Distance
            y2_s = y1

            'for End point of line
            x1_e = x2 + Distance
            y1_e = y2
            x2_e = x2 - Distance
            y2_e = y2
        End If
        '============================
        If Math.Abs(y1 - y2) <= 10 Then
            'for start point of line
            x1_s = x1
            y1_s = y1 - Distance
            x2_s = x1
            y2_s = y1 + Distance

            'for End point of line
            x1_e = x2
            y1_e = y2 - Distance
            x2_e = x2
            y2_e = y2 + Distance
        End If



        ' Output is compared case-sensitively against the exact variable names.
        Select Case Output
            Case "x1_s"
                Return x1_s
            Case "x2_s"
                Return x2_s
            Case "y1_s"
                Return y1_s
            Case "y2_s"
                Return y2_s

            Case "x1_e"
                Return x1_e
            Case "x2_e"
                Return x2_e
            Case "y1_e"
                Return y1_e
            Case "y2_e"
                Return y2_e
        End Select

        Return "err"

    End Function
    ' *This function checks to see if the the point P(X,Y) is contained in the polygon described by Points.
    Dim m_Points() As PointF = {}
    ''' <summary>
    ''' Sums the signed angle subtended at (X,Y) by each polygon edge, including the closing edge
    ''' from the last vertex to the first. Inside, the sum is about ±2π; outside, it is about 0. Any
    ''' sum over 1e-6 in size counts as inside. For the square (0,0),(10,0),(10,10),(0,10), the
    ''' point (5,5) gets four ±π/2 angles and returns True, while (20,5) returns False.
    ''' </summary>
    Public Function PointInPolygon(ByVal points() As PointF, ByVal X As Single, ByVal Y As Single) As Boolean
        ' *First, Look At All The Vertexes In The Polygon Like All The Points (Ax, Ay).

        ' *First, We See What The Angle Is Between The Point X,y And The First Vertex A And The Last Vertex Z.
        Dim last_position As Integer = points.Length - 1
        ' An empty array makes last_position −1, so reading points(−1) throws
        ' IndexOutOfRangeException.
        Dim total_angle As Single = GetAngle( _
            points(last_position).X, _
            points(last_position).Y, _
            X, Y, _
            points(0).X, _
            points(0).Y)

        ' *Second, Loop Through Each Vertex And See If The Angle Between All The Other Vertexes Adds Up To 360 0 R 2PI Radians. If The Angle Is 360, Then P Is Inside The Polygon.
        For i As Integer = 0 To last_position - 1
            ' Vertex order sets the sign of the total but not its size, so clockwise and
            ' counter-clockwise polygons give the same result.
            total_angle += GetAngle( _
                points(i).X, points(i).Y, _
                X, Y, _
                points(i + 1).X, _
                points(i + 1).Y)
        Next i

        ' *If The Total Angle Is Inside The Polygon, Then The Total Angle Will End Up Around 360 Degrees. This Is Not Exact Because Of Computer Calculations.
        Return (Math.Abs(total_angle) > 0.000001)
    End Function

    ' *Return The Cross Product AB x BC. The Cross Product Is A Vector Perpendicular To AB And BC Having Length |AB|*|BC|*Sin(Theta) And With Direction Given By The Right-Hand Rule. For Our Purposes We Just Need The Sign (Not The Magnitude) Of The Cross Product, So Rather Than Return The Cross Product Vector, Just Return Its Z Component. That Is, Return The Value Sin(Theta)*|AB|*|BC| Where Theta Id The Angle In Radians Between Vector AB And BC.
    Public Function CrossProductLength(ByVal Ax As Single, ByVal Ay As Single, ByVal Bx As Single, ByVal By As Single, ByVal Cx As Single, ByVal Cy As Single) As Single
        ' *Get The Vectors' Coordinates.
        Dim BAx As Single = Ax - Bx
        ' Vectors are taken from B, so the result is BA × BC. For A(1,0), B(0,0), C(0,1) this is
        ' 1·1 − 0·0 = 1.
        Dim BAy As Single = Ay - By
        Dim BCx As Single = Cx - Bx
        Dim BCy As Single = Cy - By

        ' *Calculate The Cross Product The Cross Product Is A Vector Perpendicular To AB And BC Having Length |AB|*|BC|*Sin(Theta) And With Direction Given By The Right-Hand Rule. For The Purposes Of This Function Just Calculate The Vector's Z Coordinates (The X And Y Coordinates Are Zero).
        Return (BAx * BCy - BAy * BCx)
    End Function

    ' *Return The Dot Product Ab. The Dot Product Is Defined As |a|*|b|*Cos(Theta) Where Theta Is The Angle Between Vectors A And B.
    Private Function DotProduct(ByVal Ax As Single, ByVal Ay As Single, ByVal Bx As Single, ByVal By As Single, ByVal Cx As Single, ByVal Cy As Single) As Single

        ' *Get The Vectors' Coordinates.
        Dim BAx As Single = Ax - Bx
        ' For the same A(1,0), B(0,0), C(0,1), the dot product is 0, since the vectors are at
        ' right angles.
        Dim BAy As Single = Ay - By
        Dim BCx As Single = Cx - Bx
        Dim BCy As Single = Cy - By

        ' *Calculate The Dot Product.
        Return (BAx * BCx + BAy * BCy)
    End Function

    ' *Find The Angle Between Points A And C With Looking From Point B. The Angle Is Measured In Radians And Is Positive If The Measurement Is Counter-Clockwise.
    Public Function GetAngle(ByVal Ax As Single, ByVal Ay As Single, ByVal Bx As Single, ByVal By As Single, ByVal Cx As Single, ByVal Cy As Single) As Single
        ' *Get The Dot Product.
        Dim dot_product As Single = DotProduct(Ax, Ay, Bx, By, Cx, Cy)

        ' *Get The Cross Product.
        Dim CrossProduct As Single = CrossProductLength(Ax, Ay, Bx, By, Cx, Cy)

        ' *Calculate The Angle. AB X BC= |AB|*|BC|*Sin(Theta) And AB Di BC =|AB|*|BC|*Cos(Theta) =>AB X BC / AB Di BC =Tan(Theta) =>(Theta) =[Tan( -1)](AB X BC / AB Di BC)
        Dim Angle As Single = CSng(Math.Atan2(CrossProduct, dot_product))
        ' Atan2 of the cross and dot products gives the signed angle in (−π, π]. The example
        ' points give π/2. The result is held in Single, so sums in PointInPolygon carry
        ' single-precision error.
        Return Angle
    End Function
End Module
