''' <summary>
''' Builds a CAD drawing of a stair from the values typed into stair_form. The drawing has a section
''' view with the concrete outline, three inner polylines, rows of solid-filled dots and labelled
''' leaders, and a plan view with its dimensions. stair1 reads every numeric size through Val, so an
''' empty or non-numeric box counts as zero. Points are kept in two parallel arrays, c for x and d
''' for y, indexed by point number, and later steps reuse earlier points, so the order of the steps
''' matters. X_intersection gives the x where a horizontal level cuts the sloped line through points
''' 3 and 4, and the combo_st_type text and CheckBox1 choose which points are joined.
''' </summary>
Module stair
    ''' <summary>
    ''' Draws into a fresh document in Cad1. The form is shown and a new file is created before any
    ''' entity call, and the italic style is made current before any CadAddText2 call.
    ''' </summary>
    Public Sub stair1()
        Cad1.Show()
        CadFileNew(Cad1.hDwg, Cad1.hVecWnd)
        CadAddTStyle(Cad1.hDwg, "Style_ECD", "italic.vcf")
        CadSetCurTStyleByName(Cad1.hDwg, "Style_ECD")
        ' Only slots 1 to 11 and 14 to 27 of c and d are written. c(i), d(i) is point i, with y
        ' growing upward from the base at point 1.
        Dim c(999) As Single, d(999) As Single, t_hslab As Single, f1 As Single
        Dim i As Integer, id As Integer
        ' t_hslab holds the ts_cover value, not ts_hslab. It is the inset for every inner line
        ' below, while ts_hslab is the vertical gap between points 1 and 2.
        t_hslab = Val(stair_form.ts_cover.Text)
        ' f1 is the sine of the slope angle atan(ts_pishani / ts_skaf). Dividing a square-to-slope
        ' offset by f1 gives the horizontal shift between two parallel sloped lines: with 15 and
        ' 30 the angle is about 26.57 degrees, f1 is about 0.447, and an offset of 15 shifts x by
        ' about 33.5.
        f1 = Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))
        ' Points 1 to 7 trace the outer shape: the base corner, the top of the lower flat part at
        ' ts_hslab, its end after ts_wslab1, the end of the flight after ts_n rises of ts_pishani
        ' and runs of ts_skaf, then the upper flat part of width ts_wslab2 and its lower face.
        c(1) = 0
        d(1) = 0
        c(2) = c(1)
        d(2) = d(1) + Val(stair_form.ts_hslab.Text)
        c(3) = c(2) + Val(stair_form.ts_wslab1.Text)
        d(3) = d(2)
        c(4) = c(3) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text)
        d(4) = d(3) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_pishani.Text)
        c(5) = c(4)
        d(5) = d(4) + Val(stair_form.ts_hslab.Text)
        c(6) = c(5) + Val(stair_form.ts_wslab2.Text)
        d(6) = d(5)
        c(7) = c(6)
        d(7) = d(6) - Val(stair_form.ts_hslab.Text)
        c(8) = X_intersection(d(7), c(3), d(3), c(4), d(4))
        c(8) = c(8) + Val(stair_form.ts_hslab.Text) / f1
        d(8) = d(7)
        ' Point 9 repeats this at base level d(1), bringing the underside back down to the ground
        ' line.
        c(9) = X_intersection(d(1), c(3), d(3), c(4), d(4))
        c(9) = c(9) + Val(stair_form.ts_hslab.Text) / f1
        d(9) = d(1)
        ' Vertices gather until CadAddPolyline, so the list is cleared first. The outline runs 1
        ' to 3, then the steps, then 4 to 9.
        CadClearVertices()
        For i = 1 To 3
            CadAddVertex(c(i), d(i), 0)
        Next i
        ' Each step adds two vertices: up by ts_pishani at the current x, then across by ts_skaf.
        ' With ts_n = 3 this adds 6 vertices and the last one lands on point 4. A ts_n of zero or
        ' less adds none.
        For i = 1 To Val(stair_form.ts_n.Text)
            CadAddVertex(c(3) + (i - 1) * Val(stair_form.ts_skaf.Text), d(3) + i * Val(stair_form.ts_pishani.Text), 0)
            CadAddVertex(c(3) + i * Val(stair_form.ts_skaf.Text), d(3) + i * Val(stair_form.ts_pishani.Text), 0)
        Next i
        For i = 4 To 9
            CadAddVertex(c(i), d(i), 0)
        Next i
        id = CadAddPolyline(Cad1.hDwg, 0, 1)
        CadEntityPutColor(id, 170)
        ' ----------------------------------------------------------------------------
        c(14) = c(2) + t_hslab
        d(14) = d(2) - t_hslab
        c(15) = c(14)
        d(15) = d(1) + t_hslab
        c(16) = X_intersection(d(15), c(3), d(3), c(4), d(4))
        c(16) = c(16) + (Val(stair_form.ts_hslab.Text) - t_hslab) / f1
        d(16) = d(15)
        ' Points 19 and 18 do the same at the upper end, t_hslab inside the right edge, from
        ' t_hslab above the lower face up to t_hslab below the top face.
        c(19) = c(7) - t_hslab
        d(19) = d(7) + t_hslab
        c(18) = c(19)
        d(18) = d(6) - t_hslab
        ' Type 1 puts point 17 on the line near the underside, and Type 2 puts it t_hslab inside
        ' the step line. Any other combo text leaves points 17 and 25 at zero, and point 24 too
        ' unless CheckBox1 is checked.
        If stair_form.combo_st_type.Text = "Type 1" Then
            c(17) = X_intersection(d(18), c(3), d(3), c(4), d(4))
            c(17) = c(17) + (Val(stair_form.ts_hslab.Text) - t_hslab) / f1
            d(17) = d(18)
        ElseIf stair_form.combo_st_type.Text = "Type 2" Then
            c(17) = X_intersection(d(18), c(3), d(3), c(4), d(4))
            c(17) = c(17) + t_hslab / f1
            d(17) = d(18)
        End If
        ' ------------------------------------------------------------------------------
        c(27) = c(6) - t_hslab - 1
        d(27) = d(6) - 2 * t_hslab
        c(26) = c(27)
        d(26) = d(7) + t_hslab

        ' Point 25 takes the slope line that point 17 does not: near the step line for Type 1,
        ' near the underside for Type 2.
        If stair_form.combo_st_type.Text = "Type 1" Then
            d(25) = d(26)
            c(25) = X_intersection(d(26), c(3), d(3), c(4), d(4))
            c(25) = c(25) + t_hslab / f1
        ElseIf stair_form.combo_st_type.Text = "Type 2" Then
            d(25) = d(26)
            c(25) = X_intersection(d(26), c(3), d(3), c(4), d(4))
            c(25) = c(25) + (Val(stair_form.ts_hslab.Text) - t_hslab) / f1
        End If
        ' ---------------------------------------------------------------------------------
        If stair_form.CheckBox1.Checked = True Then
            c(24) = X_intersection(d(1), c(3), d(3), c(4), d(4))
            c(24) = c(24) + t_hslab / f1 + t_hslab / 1.4
            d(24) = d(1) + t_hslab / 1.4
        Else
            ' When unchecked, point 24 lies st_ltop back down the slope from the bend, with cos
            ' and sin of the slope angle splitting that length. A length of 50 at 26.57 degrees
            ' moves x by about 44.7 and y by about 22.4.
            If stair_form.combo_st_type.Text = "Type 1" Then
                c(24) = c(25) - Val(stair_form.st_ltop.Text) * Math.Cos(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))
                d(24) = d(25) - Val(stair_form.st_ltop.Text) * Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))
            ElseIf stair_form.combo_st_type.Text = "Type 2" Then
                c(24) = c(17) - Val(stair_form.st_ltop.Text) * Math.Cos(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))
                d(24) = d(17) - Val(stair_form.st_ltop.Text) * Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))
            End If
        End If
        ' Both types follow the line inside the underside from 16. Type 1 bends at 17 along the
        ' level t_hslab below the top face and drops down leg 18-19. Type 2 bends at 25 along the
        ' level t_hslab above the lower face and rises up leg 26-27.
        CadClearVertices()
        If stair_form.combo_st_type.Text = "Type 1" Then
            For i = 14 To 19
                CadAddVertex(c(i), d(i), 0)
            Next i
        ElseIf stair_form.combo_st_type.Text = "Type 2" Then
            CadAddVertex(c(14), d(14), 0)
            CadAddVertex(c(15), d(15), 0)
            CadAddVertex(c(16), d(16), 0)
            CadAddVertex(c(25), d(25), 0)
            CadAddVertex(c(26), d(26), 0)
            CadAddVertex(c(27), d(27), 0)
        End If
        id = CadAddPolyline(Cad1.hDwg, 0, 0)
        CadEntityPutColor(id, 20)
        ' ---------------------------------------------- Stair Kneshin ------------------------------------------------------
        For i = 0 To Int((c(16) - c(15)) / Val(stair_form.t_s_kh.Text))
            id = CadAddCircle(Cad1.hDwg, c(15) + 0.5 * Val(stair_form.t_phi_kh.Text) / 10 + i * Val(stair_form.t_s_kh.Text), d(15) + 0.5 * Val(stair_form.t_phi_kh.Text) / 10, 0, 0.5 * Val(stair_form.t_phi_kh.Text) / 10)
            CadAddHatchPath(Cad1.hDwg, id)
            CadEntityPutColor(id, 130)
        Next

        ' Each dot of the run above went to CadAddHatchPath, and one Solid hatch from hatches.pat
        ' in the application folder follows, coloured like the dots. The same pair closes each
        ' later run.
        id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
        CadEntityPutColor(id, 130)
        ' ----------------------------------------------------------------
        For i = 0 To Int(Math.Sqrt((c(17) - c(16)) ^ 2 + (d(17) - d(16)) ^ 2) / Val(stair_form.t_s_kh.Text))
            id = CadAddCircle(Cad1.hDwg, -0.25 * Val(stair_form.t_phi_kh.Text) / 10 + c(16) + i * (Val(stair_form.t_s_kh.Text) * Math.Cos(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), 0.5 * Val(stair_form.t_phi_kh.Text) / 10 + d(16) + i * (Val(stair_form.t_s_kh.Text) * Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), 0, 0.5 * Val(stair_form.t_phi_kh.Text) / 10)
            CadAddHatchPath(Cad1.hDwg, id)
            CadEntityPutColor(id, 130)
        Next
        id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
        CadEntityPutColor(id, 130)
        ' ----------------------------------------------------------------------------------------------------------------
        For i = 0 To Int((c(18) - c(17)) / Val(stair_form.t_s_kh.Text))
            id = CadAddCircle(Cad1.hDwg, 0.5 * Val(stair_form.t_phi_kh.Text) / 10 + c(17) + i * Val(stair_form.t_s_kh.Text), d(18) - 0.5 * Val(stair_form.t_phi_kh.Text) / 10, 0, 0.5 * Val(stair_form.t_phi_kh.Text) / 10)
            CadAddHatchPath(Cad1.hDwg, id)
            CadEntityPutColor(id, 130)
        Next
        id = CadAddCircle(Cad1.hDwg, -0.5 * Val(stair_form.t_phi_kh.Text) / 10 + c(18), d(18) - 0.5 * Val(stair_form.t_phi_kh.Text) / 10, 0, 0.5 * Val(stair_form.t_phi_kh.Text) / 10)
        CadAddHatchPath(Cad1.hDwg, id)
        CadEntityPutColor(id, 130)
        id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
        CadEntityPutColor(id, 130)
        ' Third polyline: Type 1 joins 24-25-26-27 and Type 2 joins 24-17-18-19, taking the slope
        ' line and leg that the second polyline does not use.
        CadClearVertices()
        If stair_form.combo_st_type.Text = "Type 1" Then
            For i = 24 To 27
                CadAddVertex(c(i), d(i), 0)
            Next i
        ElseIf stair_form.combo_st_type.Text = "Type 2" Then
            CadAddVertex(c(24), d(24), 0)
            CadAddVertex(c(17), d(17), 0)
            CadAddVertex(c(18), d(18), 0)
            CadAddVertex(c(19), d(19), 0)
        End If
        id = CadAddPolyline(Cad1.hDwg, 0, 0)
        CadEntityPutColor(id, 84)
        ' ---------------------------------------------------------------------------------------------------
        For i = 0 To Int((c(26) - c(25)) / Val(stair_form.t_s_kh.Text))
            id = CadAddCircle(Cad1.hDwg, 0.5 * Val(stair_form.t_phi_kh.Text) / 10 + c(25) + i * Val(stair_form.t_s_kh.Text), d(26) + 0.5 * Val(stair_form.t_phi_kh.Text) / 10, 0, 0.5 * Val(stair_form.t_phi_kh.Text) / 10)
            CadAddHatchPath(Cad1.hDwg, id)
            CadEntityPutColor(id, 130)
        Next

        id = CadAddCircle(Cad1.hDwg, -0.5 * Val(stair_form.t_phi_kh.Text) / 10 + c(26), d(26) + 0.5 * Val(stair_form.t_phi_kh.Text) / 10, 0, 0.5 * Val(stair_form.t_phi_kh.Text) / 10)
        CadAddHatchPath(Cad1.hDwg, id)
        CadEntityPutColor(id, 130)
        id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
        CadEntityPutColor(id, 130)
        ' --------------------------------------------------------------------------------------------------------------
        For i = 0 To Int(Math.Sqrt((c(25) - c(24)) ^ 2 + (d(25) - d(24)) ^ 2) / Val(stair_form.t_s_kh.Text))
            id = CadAddCircle(Cad1.hDwg, 0.25 * Val(stair_form.t_phi_kh.Text) / 10 + c(24) + i * (Val(stair_form.t_s_kh.Text) * Math.Cos(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), -(0.5 * Val(stair_form.t_phi_kh.Text) / 10) + d(24) + i * (Val(stair_form.t_s_kh.Text) * Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), 0, 0.5 * Val(stair_form.t_phi_kh.Text) / 10)
            CadAddHatchPath(Cad1.hDwg, id)
            CadEntityPutColor(id, 130)
        Next
        id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
        CadEntityPutColor(id, 130)
        ' ------------------------------------------------------ draw lbot ---------------------------
        c(20) = c(1) + t_hslab + 1
        d(20) = d(1) + 2 * t_hslab
        c(21) = c(20)
        d(21) = d(2) - t_hslab
        d(22) = d(21)
        c(22) = X_intersection(d(21), c(3), d(3), c(4), d(4))
        c(22) = c(22) + (Val(stair_form.ts_hslab.Text) - t_hslab - 0.5) / f1
        c(23) = c(22) + Val(stair_form.st_lbot.Text) * Math.Cos(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))
        d(23) = d(22) + Val(stair_form.st_lbot.Text) * Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))
        CadClearVertices()
        For i = 20 To 23
            CadAddVertex(c(i), d(i), 0)
        Next i
        id = CadAddPolyline(Cad1.hDwg, 0, 0)
        CadEntityPutColor(id, 146)
        ' ------------------------------------------ lambeh pashin -------------------------------
        For i = 0 To Int((c(22) - c(21)) / Val(stair_form.t_s_kh.Text))
            id = CadAddCircle(Cad1.hDwg, 0.5 * Val(stair_form.t_phi_kh.Text) / 10 + c(21) + i * Val(stair_form.t_s_kh.Text), d(21) - 0.5 * Val(stair_form.t_phi_kh.Text) / 10, 0, 0.5 * Val(stair_form.t_phi_kh.Text) / 10)
            CadAddHatchPath(Cad1.hDwg, id)
            CadEntityPutColor(id, 130)
        Next
        id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
        CadEntityPutColor(id, 130)
        ' -------------------------------  draw line & annotaion -------------------------------------------------------------
        id = CadAddLine(Cad1.hDwg, c(1), d(1) - 3 * Val(stair_form.ts_hslab.Text), 0, c(3), d(1) - 3 * Val(stair_form.ts_hslab.Text), 0)
        id = CadAddLine(Cad1.hDwg, c(1), -Val(stair_form.ts_hslab.Text) / 5 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0, c(1), Val(stair_form.ts_hslab.Text) / 5 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0)
        id = CadAddLine(Cad1.hDwg, c(3), -Val(stair_form.ts_hslab.Text) / 5 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0, c(3), Val(stair_form.ts_hslab.Text) / 5 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0)
        id = CadAddText2(Cad1.hDwg, Val(stair_form.ts_wslab1.Text) & "cm", (c(3) + c(1)) / 2, 1 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0, 1, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)

        id = CadAddLine(Cad1.hDwg, c(3), d(1) - 3 * Val(stair_form.ts_hslab.Text), 0, c(4), d(1) - 3 * Val(stair_form.ts_hslab.Text), 0)
        id = CadAddLine(Cad1.hDwg, c(3), -Val(stair_form.ts_hslab.Text) / 5 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0, c(3), Val(stair_form.ts_hslab.Text) / 5 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0)
        id = CadAddLine(Cad1.hDwg, c(4), -Val(stair_form.ts_hslab.Text) / 5 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0, c(4), Val(stair_form.ts_hslab.Text) / 5 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0)
        ' The flight label spells out the product, so ts_n 10 and ts_skaf 30 give 10*30=300cm.
        id = CadAddText2(Cad1.hDwg, Val(stair_form.ts_n.Text) & "*" & Val(stair_form.ts_skaf.Text) & "=" & Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text) & "cm", (c(3) + c(4)) / 2, 1 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0, 1, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)

        id = CadAddLine(Cad1.hDwg, c(4), d(1) - 3 * Val(stair_form.ts_hslab.Text), 0, c(7), d(1) - 3 * Val(stair_form.ts_hslab.Text), 0)
        id = CadAddLine(Cad1.hDwg, c(4), -Val(stair_form.ts_hslab.Text) / 5 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0, c(4), Val(stair_form.ts_hslab.Text) / 5 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0)
        id = CadAddLine(Cad1.hDwg, c(7), -Val(stair_form.ts_hslab.Text) / 5 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0, c(7), Val(stair_form.ts_hslab.Text) / 5 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0)
        id = CadAddText2(Cad1.hDwg, Val(stair_form.ts_wslab2.Text) & "cm", (c(7) + c(4)) / 2, 1 + d(1) - 3 * Val(stair_form.ts_hslab.Text), 0, 1, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)
        ' The title is centred between points 9 and 4, at 6 * ts_hslab below the base plus 1.
        id = CadAddText2(Cad1.hDwg, "Stair Section View", (c(9) + c(4)) / 2, 1 + d(1) - 3 * 2 * Val(stair_form.ts_hslab.Text), 0, 1, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)
        ' -----------------------------------------------------------------------------------------------------------
        id = CadAddLine(Cad1.hDwg, c(3) - Val(stair_form.ts_hslab.Text) / 2, d(3) + Val(stair_form.ts_pishani.Text), 0, c(3) - Val(stair_form.ts_hslab.Text) / 2, d(3) + 2 * Val(stair_form.ts_pishani.Text), 0)
        id = CadAddLine(Cad1.hDwg, -Val(stair_form.ts_hslab.Text) / 5 + c(3) - Val(stair_form.ts_hslab.Text) / 2, d(3) + Val(stair_form.ts_pishani.Text), 0, Val(stair_form.ts_hslab.Text) / 5 + c(3) - Val(stair_form.ts_hslab.Text) / 2, d(3) + Val(stair_form.ts_pishani.Text), 0)
        id = CadAddLine(Cad1.hDwg, -Val(stair_form.ts_hslab.Text) / 5 + c(3) - Val(stair_form.ts_hslab.Text) / 2, d(3) + 2 * Val(stair_form.ts_pishani.Text), 0, Val(stair_form.ts_hslab.Text) / 5 + c(3) - Val(stair_form.ts_hslab.Text) / 2, d(3) + 2 * Val(stair_form.ts_pishani.Text), 0)
        id = CadAddText2(Cad1.hDwg, Val(stair_form.ts_pishani.Text) & "cm", -1 + c(3) - Val(stair_form.ts_hslab.Text) / 2, (d(3) + Val(stair_form.ts_pishani.Text) + (d(3) + 2 * Val(stair_form.ts_pishani.Text))) / 2, 0, 5, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)
        ' ------------------------------------------------------------------------------------------------------------------------
        id = CadAddLine(Cad1.hDwg, c(6) + Val(stair_form.ts_hslab.Text) / 2, d(6), 0, c(6) + Val(stair_form.ts_hslab.Text) / 2, d(7), 0)
        id = CadAddLine(Cad1.hDwg, -Val(stair_form.ts_hslab.Text) / 5 + c(6) + Val(stair_form.ts_hslab.Text) / 2, d(6), 0, Val(stair_form.ts_hslab.Text) / 5 + c(6) + Val(stair_form.ts_hslab.Text) / 2, d(6), 0)
        id = CadAddLine(Cad1.hDwg, -Val(stair_form.ts_hslab.Text) / 5 + c(6) + Val(stair_form.ts_hslab.Text) / 2, d(7), 0, Val(stair_form.ts_hslab.Text) / 5 + c(6) + Val(stair_form.ts_hslab.Text) / 2, d(7), 0)
        id = CadAddText2(Cad1.hDwg, Val(stair_form.ts_hslab.Text) & "cm", 1 + c(6) + Val(stair_form.ts_hslab.Text) / 2, (d(6) + d(7)) / 2, 0, 3, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)
        ' -------------------------------------------------------------------------------------------------------------------
        id = CadAddLine(Cad1.hDwg, c(2) - Val(stair_form.ts_hslab.Text) / 2, d(2), 0, -10 + c(2) - Val(stair_form.ts_hslab.Text) / 2, d(2), 0)
        id = CadAddLine(Cad1.hDwg, -3 + c(2) - Val(stair_form.ts_hslab.Text) / 2, d(2), 0, c(2) - Val(stair_form.ts_hslab.Text) / 2, d(2) + 3, 0)
        id = CadAddLine(Cad1.hDwg, -3 + c(2) - Val(stair_form.ts_hslab.Text) / 2, d(2), 0, -6 + c(2) - Val(stair_form.ts_hslab.Text) / 2, d(2) + 3, 0)
        id = CadAddLine(Cad1.hDwg, c(2) - Val(stair_form.ts_hslab.Text) / 2, d(2) + 3, 0, -6 + c(2) - Val(stair_form.ts_hslab.Text) / 2, d(2) + 3, 0)
        id = CadAddText2(Cad1.hDwg, stair_form.ts_elev.Text, -11 + c(2) - Val(stair_form.ts_hslab.Text) / 2, 1 + d(2), 0, 2, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)

        ' The t_phi3 / t_s3 leader starts at the middle of the third polyline's level run (25-26
        ' for Type 1, 17-18 for Type 2). It goes down 30 and right 30, then right 20, with the
        ' text 1 further on. The %%c prefix is the usual CAD text code for the diameter sign.
        If stair_form.combo_st_type.Text = "Type 1" Then
            id = CadAddLine(Cad1.hDwg, (c(25) + c(26)) / 2, d(26), 0, 30 + (c(25) + c(26)) / 2, -30 + d(26), 0)
            id = CadAddLine(Cad1.hDwg, 50 + (c(25) + c(26)) / 2, -30 + d(26), 0, 30 + (c(25) + c(26)) / 2, -30 + d(26), 0)
            id = CadAddText2(Cad1.hDwg, "%%c" & stair_form.t_phi3.Text & "@" & stair_form.t_s3.Text, 51 + (c(25) + c(26)) / 2, -30 + d(26), 0, 3, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)

        ElseIf stair_form.combo_st_type.Text = "Type 2" Then
            id = CadAddLine(Cad1.hDwg, (c(17) + c(18)) / 2, d(18), 0, 30 + (c(17) + c(18)) / 2, -30 + d(18), 0)
            id = CadAddLine(Cad1.hDwg, 50 + (c(17) + c(18)) / 2, -30 + d(18), 0, 30 + (c(17) + c(18)) / 2, -30 + d(18), 0)
            id = CadAddText2(Cad1.hDwg, "%%c" & stair_form.t_phi3.Text & "@" & stair_form.t_s3.Text, 51 + (c(17) + c(18)) / 2, -30 + d(18), 0, 3, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)
        End If
        '5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5 & 5
        If stair_form.combo_st_type.Text = "Type 1" Then
            id = CadAddLine(Cad1.hDwg, (c(16) + c(17)) / 2, (d(16) + d(17)) / 2, 0, 30 + (c(16) + c(17)) / 2, -30 + (d(16) + d(17)) / 2, 0)
            id = CadAddLine(Cad1.hDwg, 50 + (c(16) + c(17)) / 2, -30 + (d(16) + d(17)) / 2, 0, 30 + (c(16) + c(17)) / 2, -30 + (d(16) + d(17)) / 2, 0)
            id = CadAddText2(Cad1.hDwg, "%%c" & stair_form.t_phi2.Text & "@" & stair_form.t_s2.Text, 51 + (c(16) + c(17)) / 2, -30 + (d(16) + d(17)) / 2, 0, 3, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)

        ElseIf stair_form.combo_st_type.Text = "Type 2" Then
            id = CadAddLine(Cad1.hDwg, (c(16) + c(25)) / 2, (d(16) + d(25)) / 2, 0, 30 + (c(16) + c(25)) / 2, -30 + (d(16) + d(25)) / 2, 0)
            id = CadAddLine(Cad1.hDwg, 50 + (c(16) + c(25)) / 2, -30 + (d(16) + d(25)) / 2, 0, 30 + (c(16) + c(25)) / 2, -30 + (d(16) + d(25)) / 2, 0)
            id = CadAddText2(Cad1.hDwg, "%%c" & stair_form.t_phi2.Text & "@" & stair_form.t_s2.Text, 51 + (c(16) + c(25)) / 2, -30 + (d(16) + d(25)) / 2, 0, 3, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)
        End If
        '1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1&1
        id = CadAddLine(Cad1.hDwg, (c(21) + c(22)) / 3, d(21), 0, 30 + (c(21) + c(22)) / 3, -30 + d(21), 0)
        id = CadAddLine(Cad1.hDwg, 50 + (c(21) + c(22)) / 3, -30 + d(21), 0, 30 + (c(21) + c(22)) / 3, -30 + d(21), 0)
        id = CadAddText2(Cad1.hDwg, "%%c" & stair_form.t_phi1.Text & "@" & stair_form.t_s1.Text, 51 + (c(21) + c(22)) / 3, -30 + d(21), 0, 3, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)
        '2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2&2
        i = 3
        id = CadAddLine(Cad1.hDwg, -0.25 * Val(stair_form.t_phi_kh.Text) / 10 + c(16) + i * (Val(stair_form.t_s_kh.Text) * Math.Cos(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), 0.5 * Val(stair_form.t_phi_kh.Text) / 10 + d(16) + i * (Val(stair_form.t_s_kh.Text) * Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), 0, 30 + -(0.25 * Val(stair_form.t_phi_kh.Text) / 10) + c(16) + i * (Val(stair_form.t_s_kh.Text) * Math.Cos(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), -30 + 0.5 * Val(stair_form.t_phi_kh.Text) / 10 + d(16) + i * (Val(stair_form.t_s_kh.Text) * Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), 0)
        '1
        i = 2
        id = CadAddLine(Cad1.hDwg, -0.25 * Val(stair_form.t_phi_kh.Text) / 10 + c(16) + i * (Val(stair_form.t_s_kh.Text) * Math.Cos(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), 0.5 * Val(stair_form.t_phi_kh.Text) / 10 + d(16) + i * (Val(stair_form.t_s_kh.Text) * Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), 0, 30 + -(0.25 * Val(stair_form.t_phi_kh.Text) / 10) + c(16) + (i + 1) * (Val(stair_form.t_s_kh.Text) * Math.Cos(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), -30 + 0.5 * Val(stair_form.t_phi_kh.Text) / 10 + d(16) + (i + 1) * (Val(stair_form.t_s_kh.Text) * Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), 0)
        id = CadAddLine(Cad1.hDwg, 30 + -(0.25 * Val(stair_form.t_phi_kh.Text) / 10) + c(16) + (i + 1) * (Val(stair_form.t_s_kh.Text) * Math.Cos(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), -30 + 0.5 * Val(stair_form.t_phi_kh.Text) / 10 + d(16) + (i + 1) * (Val(stair_form.t_s_kh.Text) * Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), 0, 50 + -(0.25 * Val(stair_form.t_phi_kh.Text) / 10) + c(16) + (i + 1) * (Val(stair_form.t_s_kh.Text) * Math.Cos(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), -30 + 0.5 * Val(stair_form.t_phi_kh.Text) / 10 + d(16) + (i + 1) * (Val(stair_form.t_s_kh.Text) * Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), 0)
        id = CadAddText2(Cad1.hDwg, "%%c" & stair_form.t_phi_kh.Text & "@" & stair_form.t_s_kh.Text, 51 + -(0.25 * Val(stair_form.t_phi_kh.Text) / 10) + c(16) + (i + 1) * (Val(stair_form.t_s_kh.Text) * Math.Cos(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), -30 + 0.5 * Val(stair_form.t_phi_kh.Text) / 10 + d(16) + (i + 1) * (Val(stair_form.t_s_kh.Text) * Math.Sin(Math.Atan(Val(stair_form.ts_pishani.Text) / Val(stair_form.ts_skaf.Text)))), 0, 3, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)
        '3
        '------------------------------------------------------------------------------+++++++++++++
        c(10) = c(7) + Val(stair_form.ts_width.Text)
        d(10) = d(1)
        c(11) = c(10) + Val(stair_form.ts_width.Text)
        d(11) = d(10)
        id = CadAddLine(Cad1.hDwg, c(10), d(10), 0, c(11), d(11), 0)
        CadEntityPutColor(id, 170)
        id = CadAddLine(Cad1.hDwg, c(10), d(10) + Val(stair_form.ts_wslab1.Text), 0, c(11), d(11) + Val(stair_form.ts_wslab1.Text), 0)
        CadEntityPutColor(id, 170)
        For i = 1 To Val(stair_form.ts_n.Text)
            id = CadAddLine(Cad1.hDwg, c(10), d(10) + Val(stair_form.ts_wslab1.Text) + i * Val(stair_form.ts_skaf.Text), 0, c(11), d(11) + Val(stair_form.ts_wslab1.Text) + i * Val(stair_form.ts_skaf.Text), 0)
            CadEntityPutColor(id, 170)
        Next i
        id = CadAddLine(Cad1.hDwg, c(10), d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text) + Val(stair_form.ts_wslab2.Text), 0, c(11), d(11) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text) + Val(stair_form.ts_wslab2.Text), 0)
        CadEntityPutColor(id, 170)
        id = CadAddLine(Cad1.hDwg, c(10), d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text) + Val(stair_form.ts_wslab2.Text), 0, c(10), d(10), 0)
        CadEntityPutColor(id, 170)
        id = CadAddLine(Cad1.hDwg, c(11), d(11), 0, c(11), d(11) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text) + Val(stair_form.ts_wslab2.Text), 0)
        CadEntityPutColor(id, 170)
        ' The width dimension sits ts_hslab below the plan. The tick tops use d(1), which equals
        ' d(10).
        id = CadAddLine(Cad1.hDwg, c(10), d(10) - 1 * Val(stair_form.ts_hslab.Text), 0, c(11), d(10) - 1 * Val(stair_form.ts_hslab.Text), 0)
        id = CadAddLine(Cad1.hDwg, c(10), -Val(stair_form.ts_hslab.Text) / 5 + d(10) - 1 * Val(stair_form.ts_hslab.Text), 0, c(10), Val(stair_form.ts_hslab.Text) / 5 + d(1) - 1 * Val(stair_form.ts_hslab.Text), 0)
        id = CadAddLine(Cad1.hDwg, c(11), -Val(stair_form.ts_hslab.Text) / 5 + d(10) - 1 * Val(stair_form.ts_hslab.Text), 0, c(11), Val(stair_form.ts_hslab.Text) / 5 + d(1) - 1 * Val(stair_form.ts_hslab.Text), 0)
        id = CadAddText2(Cad1.hDwg, Val(stair_form.ts_width.Text) & "cm", (c(10) + c(11)) / 2, 1 + d(10) - 1 * Val(stair_form.ts_hslab.Text), 0, 1, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)
        ' The plan title sits 6 * ts_hslab below the base plus 1.
        id = CadAddText2(Cad1.hDwg, "Stair Plan View", (c(10) + c(11)) / 2, 1 + d(10) - 1 * 2 * 3 * Val(stair_form.ts_hslab.Text), 0, 1, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)
        '---------------------------------------------------------------------------------------------------
        id = CadAddLine(Cad1.hDwg, c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10), 0, c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text), 0)
        id = CadAddLine(Cad1.hDwg, Val(stair_form.ts_hslab.Text) / 5 + c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10), 0, -Val(stair_form.ts_hslab.Text) / 5 + c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10), 0)
        id = CadAddLine(Cad1.hDwg, Val(stair_form.ts_hslab.Text) / 5 + c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text), 0, -Val(stair_form.ts_hslab.Text) / 5 + c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text), 0)
        id = CadAddText2(Cad1.hDwg, Val(stair_form.ts_wslab1.Text) & "cm", -1 + c(10) - 1 * Val(stair_form.ts_hslab.Text), (d(10) + Val(stair_form.ts_wslab1.Text)) / 2, 0, 1, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, Math.PI / 2, 0)
        ' -------------------------------------------------------------------------------------------------
        id = CadAddLine(Cad1.hDwg, c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text), 0, c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text), 0)
        id = CadAddLine(Cad1.hDwg, Val(stair_form.ts_hslab.Text) / 5 + c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text), 0, -Val(stair_form.ts_hslab.Text) / 5 + c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text), 0)
        id = CadAddLine(Cad1.hDwg, Val(stair_form.ts_hslab.Text) / 5 + c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text), 0, -Val(stair_form.ts_hslab.Text) / 5 + c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text), 0)

        ' This y is the span's midpoint only because d(10) is zero. With ts_wslab1 100, ts_n 10
        ' and ts_skaf 30 it gives (0 + 100 + 300 + 100) / 2 = 250, halfway between 100 and 400.
        id = CadAddText2(Cad1.hDwg, Val(stair_form.ts_n.Text) & "*" & Val(stair_form.ts_skaf.Text) & "=" & Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text) & "cm", -1 + c(10) - 1 * Val(stair_form.ts_hslab.Text), (d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text) + Val(stair_form.ts_wslab1.Text)) / 2, 0, 1, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, Math.PI / 2, 0)
        ' ---------------------------------------------------------------------------------------------

        id = CadAddLine(Cad1.hDwg, c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text), 0, c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text) + Val(stair_form.ts_wslab2.Text), 0)
        id = CadAddLine(Cad1.hDwg, Val(stair_form.ts_hslab.Text) / 5 + c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text), 0, -Val(stair_form.ts_hslab.Text) / 5 + c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text), 0)
        id = CadAddLine(Cad1.hDwg, Val(stair_form.ts_hslab.Text) / 5 + c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text) + Val(stair_form.ts_wslab2.Text), 0, -Val(stair_form.ts_hslab.Text) / 5 + c(10) - 1 * Val(stair_form.ts_hslab.Text), d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text) + Val(stair_form.ts_wslab2.Text), 0)

        ' The text sits at the middle of the last span, from ts_wslab1 + ts_n * ts_skaf to that
        ' plus ts_wslab2, with d(10) counted twice and the sum halved.
        id = CadAddText2(Cad1.hDwg, Val(stair_form.ts_wslab2.Text) & "cm", -1 + c(10) - 1 * Val(stair_form.ts_hslab.Text), (d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text) + d(10) + Val(stair_form.ts_wslab1.Text) + Val(stair_form.ts_n.Text) * Val(stair_form.ts_skaf.Text) + Val(stair_form.ts_wslab2.Text)) / 2, 0, 1, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, Math.PI / 2, 0)

        '------------------------------------------------------------------------------------------++++++++++++++++++++++++++-
        CadPutLwDisplay(Cad1.hDwg, -1)
        CadSetCurLweight(Cad1.hDwg, 20)

        ' The footer text starts at x = 0, 10 * ts_hslab below the base.
        id = CadAddText2(Cad1.hDwg, "ECD  - http://bravovia.example   E-mail:info@bravovia.example ", 0, 0 - Val(stair_form.ts_hslab.Text) * 10, 0, 0, Val(stair_form.ts_hslab.Text) / 2.1, 0.8, 0, 0)
        CadEntityPutColor(id, 32)
        CadSetCurLweight(Cad1.hDwg, -1)

        ' RefreshCad runs once every entity is in place, and the window is then maximised.
        RefreshCad()
        Cad1.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Returns the x where the level y = y0 meets the line through (x1, y1) and (x2, y2), so (10,
    ''' 0), (20, 10) and y0 = 5 give 15. y1 must differ from y2, so ts_n and ts_pishani must give a
    ''' non-zero rise. A y0 outside the segment gives a point on the extended line.
    ''' </summary>
    Private Function X_intersection(ByVal y0, x1, y1, x2, y2) As Single
        X_intersection = x1 + ((x2 - x1) / (y2 - y1)) * (y0 - y1)
    End Function
End Module
