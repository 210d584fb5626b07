' Works out the reinforcement of the beam lines listed in the DG1 grid and draws them through
' CadApi. beams_dg1_prepare runs the steps in the order they depend on. overall_bars_dg1 writes
' the continuous steel areas into BeamLine 45 and 46, and calc_beams_dg1 reads those to turn
' demands into bar texts, bar lengths, stirrup zones and spacings (54-72). section_numbers then
' groups beams with equal results under one section number (74). draw_beam_line_dg1 and
' draw_beam_section draw from those columns together with the beams' sizes, covers and spans, and
' every drawn bar is appended to Beamstory's bar list, which beams_dg1_prepare empties first.
Imports System.Math

Partial Module beam_plan
    ''' <summary>
    ''' Set from txthf and txtvf by calc_beams_dg1 and read again by draw_beam_section to size its
    ''' frame, so the frame depends on calc_beams_dg1 having run first.
    ''' </summary>
    Private X_scale, Y_scale As Single
    ''' <summary>
    ''' X0_b is the x offset of the current DG1 row: it goes back to 0 when the story changes and
    ''' moves 30 times the largest beam size along after each row. x0_b_max keeps the largest X0_b
    ''' reached and, being a module field, is not reset between runs. Y0_b is taken from BeamLine
    ''' 47.
    ''' </summary>
    Private X0_b, x0_b_max, Y0_b As Single
    Private ckadr_H, ckadr_W, ckadr_n, ckadr_d As Double

    ''' <summary>
    ''' Turns a steel area into the text of the first row of Beamstory.Taghviati_user_beam whose
    ''' range, column 0 to column 1 inclusive, holds it. Columns 2 and 4 give bar counts, and
    ''' columns 3 and 5 give the numbers written after the main-bar sign. A zero count drops its
    ''' group, and two groups are joined by a plus. Example: 3.07 in a row 2.5-3.5 with counts 2 and
    ''' 0 and 14 in column 3 gives 2, the sign, 14.
    ''' </summary>
    Private Function area_taghviat_user(ByVal area As Single)
        Dim i As Integer
        ' The default when no row covers the area, or when the matching row has both counts zero,
        ' is the area itself followed by cm^2.
        Dim A As String = area & "cm^2"
        ' An area under the first row's lower bound becomes 0, which draw_extra_bar skips, unless
        ' a later row still holds it.
        If area < Beamstory.Taghviati_user_beam(0, 0) Then
            A = 0
        End If
        ' Rows are searched in order and the first match wins (Exit For), so on a shared bound the
        ' earlier row is used.
        For i = 0 To Beamstory.nTaghviati_user_beam - 1
            If area >= Beamstory.Taghviati_user_beam(i, 0) And area <= Beamstory.Taghviati_user_beam(i, 1) Then
                If Val(Beamstory.Taghviati_user_beam(i, 2)) <> 0 And Val(Beamstory.Taghviati_user_beam(i, 4)) <> 0 Then
                    A = Beamstory.Taghviati_user_beam(i, 2) & Beamstory.co_mainbar_sign.Text & Beamstory.Taghviati_user_beam(i, 3) & "+" & Beamstory.Taghviati_user_beam(i, 4) & Beamstory.co_mainbar_sign.Text & Beamstory.Taghviati_user_beam(i, 5)
                ElseIf Val(Beamstory.Taghviati_user_beam(i, 2)) <> 0 And Val(Beamstory.Taghviati_user_beam(i, 4)) = 0 Then
                    A = Beamstory.Taghviati_user_beam(i, 2) & Beamstory.co_mainbar_sign.Text & Beamstory.Taghviati_user_beam(i, 3)
                ElseIf Beamstory.Taghviati_user_beam(i, 2) = 0 And Beamstory.Taghviati_user_beam(i, 4) <> 0 Then
                    A = Beamstory.Taghviati_user_beam(i, 4) & Beamstory.co_mainbar_sign.Text & Beamstory.Taghviati_user_beam(i, 5)
                End If
                Exit For
            End If
        Next
        Return A
    End Function

    ''' <summary>
    ''' Works out the bar data the drawings read for each DG1 row on the story chosen in
    ''' combo_target_story_beam. A first pass over the row's beams turns the continuous areas 45/46
    ''' into bar texts 71/72 and makes neighbouring spans share their support demands. It also
    ''' writes the extra bars still needed at the ends and middles (54-59). A second pass writes the
    ''' span position code (64), the extra-bar lengths (61-63), the three stirrup zones (65-67) and
    ''' their spacings (68-70). This sub needs overall_bars_dg1 to have filled 45 and 46 first.
    ''' </summary>
    Private Sub calc_beams_dg1()
        Dim hDwg As Integer = Cad1.hDwg
        ' Registers a text style with the font chosen in comffont and makes it current, so later
        ' text uses it; draw_beam_section switches back to this style by name.
        CadApi.CadAddTStyle(hDwg, "Style_ECD", Beamstory.comffont.Text)
        CadApi.CadSetCurTStyleByName(Cad1.hDwg, "Style_ECD")

        ' Holds one row per beam of the current DG1 row, from index 1: column 1 is the BeamLine
        ' index, 2 the name, 3 the story. Row 0 and rows past the count stay empty, and the array
        ' is refilled from row 1 for each DG1 row.
        Dim I_display_beam(2000, 10) As String
        Dim txtLis_bar_s, txtLis_bar_e, label_name As String
        label_name = "No."
        txtLis_bar_s = ""
        txtLis_bar_e = ""
        Dim d_bar, d_bar_up, x_bar, yb_beam_a As Single
        Dim d_btext, DY_btext, dim_base, color_dim_base, layer_dim_base As Single
        Dim d_btext_prev, d_btext_next As Single
        Dim size_story_txt, color_slab_symbolic As Single
        Dim color_bar_up As Single
        Dim color_beam, color_beam_void As Single
        Dim layer_beam, layer_beam_void As Single
        Dim font_size_beam, size_beam_section As Single
        Dim phi_lan_gir2 As Single
        Dim d1, dx1, dx2, dx1_bar, DY_bar As Single
        Dim n1, X_beam, n_bar_s, phi_bar_s, n_bar_e, phi_bar_e As Single
        Dim d_bar_down_LM_s1, d_bar_down_LM_e1 As Single
        Dim x_bar_start, y_bar_start, x_bar_start_Right, y_bar_start_Right As Single
        Dim x_bar_end_Right, y_bar_end_Right, x_bar_up_Right, y_bar_up_Right As Single
        Dim x_bar_end, y_bar_end, x_bar_start_Left, y_bar_start_Left As Single
        Dim x_bar_start_up, y_bar_start_up, x_bar_end_up, y_bar_end_up As Single
        Dim d_bar_down_L_s, d_bar_down_L_e, d_bar_top_L_s, d_bar_top_L_e As Single
        Dim x_km_start, x_km_end, y_km_start, y_km_end As Single
        Dim x_r_start, x_r_end, y_r_start, y_r_end As Single
        Dim x_d_start, x_d_end, y_d_start, y_d_end As Single
        Dim x_u_start, x_u_end, y_u_start, y_u_end As Single
        Dim x_barhang_start, y_barhang_start, x_barhang_end, y_barhang_end As Single
        Dim x_barDown_start, y_barDown_start, x_barDown_end, y_barDown_end As Single
        Dim x_barUp_start, y_barUp_start, x_barUp_end, y_barUp_end As Single
        Dim x_bar_layer, x_bar_layer_txt, x_bar_txt_s, x_bar_txt_e, y_bar_layer, y_bar_layer_txt, y_bar_txt_s, y_bar_txt_e As Single
        Dim x_bar_layer_up_Right, y_bar_layer_up_Right As Single
        Dim x_bar_layer_up_Right_txt, y_bar_layer_up_Right_txt As Single
        Dim x_bar_layer_up_middle_txt, y_bar_layer_up_middle_txt As Single
        Dim x_bar_layer_up_start_txt, y_bar_layer_up_start_txt As Single
        Dim L_T_down, L_T_up, bar_branch_lenght_under As Single
        Dim L_bar_up_Right, L_bar_up_start, L_bar_up_middle As Single
        Dim kh1, kh2, kh3 As Single

        font_size_beam = Val(Beamstory.txt_fontsize.Text)
        size_story_txt = 250
        color_slab_symbolic = 8

        color_beam = Beamstory.comfc8.Text
        color_beam_void = Beamstory.comcolc8.Text
        layer_beam_void = Beamstory.combarlc8.Text
        layer_beam = Beamstory.combardc8.Text

        dim_base = Beamstory.Comlisto8.Text
        layer_dim_base = Beamstory.combardt88.Text
        color_dim_base = Beamstory.combarlt88.Text

        size_beam_section = Beamstory.comdimc8.Text
        color_bar_up = Beamstory.Comarfon8.Text

        ' txtphikh is in mm; the stirrup diameter is kept in cm, like the other diameters here.
        phi_lan_gir2 = Val(Beamstory.txtphikh.Text) / 10
        ' The offsets start at 0 on each run; x0_b_max is not reset here.
        X0_b = 0
        Y0_b = 0
        ' The text converts implicitly to Single; these two scales stay in the module for
        ' draw_beam_section.
        X_scale = Beamstory.txthf.Text
        Y_scale = Beamstory.txtvf.Text
        ' d_bar is the running x along the beam line: the sum of the spans (BeamLine 21) walked so
        ' far.
        d_bar = 0

        ' d_bar_up becomes the largest depth (17) or width (18) of any beam in the project, and
        ' serves as the unit for the vertical offsets below. Example: beams 60x30 and 50x40 give
        ' 60.
        For i As Integer = 1 To nBeam
            yb_beam_a = Math.Max(Val(BeamLine(i, 17)), Val(BeamLine(i, 18)))
            If yb_beam_a > d_bar_up Then
                d_bar_up = yb_beam_a
            End If
        Next
        For i_row As Integer = 0 To Beamstory.DG1.RowCount - 1
            Dim Story_d_name As String = Beamstory.DG1.Rows(i_row).HeaderCell.Value
            ' Rows of other stories are skipped unless ALL STORIES is chosen; the story in the row
            ' header is compared without case.
            If Beamstory.combo_target_story_beam.Text.ToUpper = "ALL STORIES" Then
            ElseIf Story_d_name.ToUpper = Beamstory.combo_target_story_beam.Text.ToUpper Then
            Else
                Continue For
            End If

            If i_row = 0 Then
            Else
                ' When a row starts a new story, the x offset goes back to 0, so the rows of one
                ' story lie one after another and each story starts at the left.
                If Story_d_name <> CStr(Beamstory.DG1.Rows(i_row - 1).HeaderCell.Value) Then
                    X0_b = 0
                    If X0_b >= x0_b_max Then
                        x0_b_max = X0_b
                    End If
                End If
            End If

            ' Collects the row's beams cell by cell, in the same order as dg1_row_beams. Each
            ' non-empty cell from 1 on adds every beam of that name on the row's story, compared
            ' without case.
            Dim nBeam_Story As Integer = 0
            For j_cell As Integer = 1 To Beamstory.DG1.ColumnCount - 1
                If Beamstory.DG1.Rows(i_row).Cells(j_cell).Value <> Nothing Then
                    For d_i_beam As Integer = 1 To nBeam
                        If BeamLine(d_i_beam, 2).ToUpper = Story_d_name.ToUpper And BeamLine(d_i_beam, 1).ToUpper = CStr(Beamstory.DG1.Rows(i_row).Cells(j_cell).Value).ToUpper Then
                            nBeam_Story += 1
                            label_name = CStr(Beamstory.DG1.Rows(i_row).Cells(0).Value)
                            ' Each matched beam gets the row's label from cell 0 in BeamLine 60.
                            BeamLine(d_i_beam, 60) = label_name
                            I_display_beam(nBeam_Story, 1) = d_i_beam
                            I_display_beam(nBeam_Story, 2) = BeamLine(d_i_beam, 1)
                            I_display_beam(nBeam_Story, 3) = BeamLine(d_i_beam, 2)
                        End If
                    Next
                End If
            Next

            ' First pass: the continuous bars and the extra-bar demand for each beam of the row.
            For j_beam As Integer = 1 To nBeam_Story
                x_bar = I_display_beam(j_beam, 1)
                ' Y0_b follows each beam in turn: a quarter of its BeamLine 47 times the vertical
                ' scale.
                Y0_b = (BeamLine(CInt(x_bar), 47) / 4) * Y_scale
                d_btext = BeamLine(CInt(x_bar), 21)
                d_btext_prev = BeamLine(I_display_beam(j_beam - 1, 1), 21)
                d_btext_next = BeamLine(I_display_beam(j_beam + 1, 1), 21)
                d_bar += d_btext
                yb_beam_a = Val(BeamLine(CInt(x_bar), 17))

                ' 45 and 46 are the continuous top and bottom areas that overall_bars_dg1 wrote
                ' for the row.
                d_bar_down_LM_s1 = BeamLine(CInt(x_bar), 45)
                d_bar_down_LM_e1 = BeamLine(CInt(x_bar), 46)

                ' Top continuous bars. The diameter comes in mm from the DG_story row of the
                ' beam's story: cell 1 when RB4 is checked, cell 0 otherwise. The count is the
                ' area divided by one bar's area, rounded to 2 decimals and then up to a whole
                ' number, with at least 2. Example: 5.08 cm² with Ø16 gives 5.08 / 2.011 = 2.53,
                ' so 3 bars.
                d1 = d_bar_down_LM_s1
                dx1 = 0
                ' If no DG_story row matches the story, n1 and X_beam keep the values left by the
                ' previous beam or step.
                For i_phi_bar As Single = 0 To Beamstory.DG_story.RowCount - 1
                    If BeamLine(CInt(x_bar), 2).ToUpper = CStr(Beamstory.DG_story.Rows(CInt(i_phi_bar)).HeaderCell.Value).ToUpper Then
                        If Beamstory.RB4.Checked = True Then
                            DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(1).Value)
                        Else
                            DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(0).Value)
                        End If
                        DY_bar = DY_bar / 10
                        dx1_bar = PI * (DY_bar / 2) ^ 2
                        dx2 = Round(d1 / dx1_bar, 2)
                        ' Rounding to 2 decimals first keeps a ratio such as 3.004 at 3 instead of
                        ' raising it to 4.
                        If Int(dx2) <> dx2 Then
                            dx2 = Int(dx2) + 1
                        End If
                        ' A zero or very small area still gets 2 bars.
                        If dx2 <= 1 Then
                            dx2 = 2
                        End If
                        n1 = dx2
                        X_beam = DY_bar
                    End If
                Next
                ' The area is replaced by what the chosen bars provide, and the extra-bar demands
                ' below are reduced by this amount. Example: 3 bars of Ø16 provide 6.03 cm².
                d_bar_down_LM_s1 = Round(PI * (X_beam / 2) ^ 2 * n1, 2)
                ' Written as count, main-bar sign, diameter in mm: the form that bar_count and
                ' bar_phi read back.
                txtLis_bar_s = n1 & Beamstory.co_mainbar_sign.Text & (X_beam * 10)
                BeamLine(CInt(x_bar), 71) = txtLis_bar_s
                n_bar_s = n1
                phi_bar_s = X_beam

                ' Bottom continuous bars, worked out the same way, with the diameter from cell 3
                ' under RB4 and cell 1 otherwise.
                d1 = d_bar_down_LM_e1
                dx1 = 0
                For i_phi_bar As Single = 0 To Beamstory.DG_story.RowCount - 1
                    If BeamLine(CInt(x_bar), 2).ToUpper = CStr(Beamstory.DG_story.Rows(CInt(i_phi_bar)).HeaderCell.Value).ToUpper Then
                        If Beamstory.RB4.Checked = True Then
                            DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(3).Value)
                        Else
                            DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(1).Value)
                        End If
                        DY_bar = DY_bar / 10
                        dx1_bar = PI * (DY_bar / 2) ^ 2
                        dx2 = Round(d1 / dx1_bar, 2)
                        If Int(dx2) <> dx2 Then
                            dx2 = Int(dx2) + 1
                        End If
                        If dx2 <= 1 Then
                            dx2 = 2
                        End If
                        n1 = dx2
                        X_beam = DY_bar
                    End If
                Next
                d_bar_down_LM_e1 = Round(PI * (X_beam / 2) ^ 2 * n1, 2)
                txtLis_bar_e = n1 & Beamstory.co_mainbar_sign.Text & (X_beam * 10)
                BeamLine(CInt(x_bar), 72) = txtLis_bar_e
                n_bar_e = n1
                phi_bar_e = X_beam

                ' Support and bar positions in beam-line units, shifted by X0_b and Y0_b and then
                ' scaled; the second pass works out its own unscaled positions.
                x_bar_start = d_bar - d_btext
                y_bar_start = 0
                x_bar_start_Right = x_bar_start
                y_bar_start_Right = y_bar_start + (d_bar_up * 1.5)

                x_bar_end_Right = x_bar_start
                y_bar_end_Right = y_bar_start - yb_beam_a

                x_bar_up_Right = x_bar_start
                y_bar_up_Right = y_bar_start - (2 * d_bar_up)

                x_bar_end = d_bar
                y_bar_end = 0
                x_bar_start_Left = x_bar_end
                y_bar_start_Left = y_bar_end + (d_bar_up * 1.5)

                x_bar_start_Right = (x_bar_start_Right + X0_b) * X_scale
                y_bar_start_Right = (y_bar_start_Right + Y0_b) * Y_scale

                x_bar_start = (x_bar_start + X0_b) * X_scale
                y_bar_start = (y_bar_start + Y0_b) * Y_scale

                x_bar_end_Right = (x_bar_end_Right + X0_b) * X_scale
                y_bar_end_Right = (y_bar_end_Right + Y0_b) * Y_scale

                x_bar_up_Right = (x_bar_up_Right + X0_b) * X_scale
                y_bar_up_Right = (y_bar_up_Right + Y0_b) * Y_scale

                x_bar_start_Left = (x_bar_start_Left + X0_b) * X_scale
                y_bar_start_Left = (y_bar_start_Left + Y0_b) * Y_scale

                x_bar_end = (x_bar_end + X0_b) * X_scale
                y_bar_end = (y_bar_end + Y0_b) * Y_scale

                x_bar_start_up = (x_bar_start_up + X0_b) * X_scale
                y_bar_start_up = (y_bar_start_up + Y0_b) * Y_scale

                x_bar_end_up = (x_bar_end_up + X0_b) * X_scale
                y_bar_end_up = (y_bar_end_up + Y0_b) * Y_scale
                ' For every beam but the row's last, this span's end demand (28 top, 29 bottom)
                ' and the next span's start demand (24, 25) both become the larger of the two, so
                ' one support carries one demand on both sides. Example: 7.2 and 9.1 both become
                ' 9.1.
                If Not j_beam = nBeam_Story Then
                    BeamLine(CInt(x_bar), 28) = Max(Val(BeamLine(CInt(x_bar), 28)), Val(BeamLine(I_display_beam(j_beam + 1, 1), 24)))
                    BeamLine(CInt(x_bar), 29) = Max(Val(BeamLine(CInt(x_bar), 29)), Val(BeamLine(I_display_beam(j_beam + 1, 1), 25)))
                    BeamLine(I_display_beam(j_beam + 1, 1), 24) = BeamLine(CInt(x_bar), 28)
                    BeamLine(I_display_beam(j_beam + 1, 1), 25) = BeamLine(CInt(x_bar), 29)
                End If
                ' With torsion checked, the torsion demands are matched the same way: 78/79 at
                ' this span's end against 76/77 at the next span's start.
                If Beamstory.chk_torsion.Checked = True Then
                    If Not j_beam = nBeam_Story Then
                        BeamLine(CInt(x_bar), 78) = Max(Val(BeamLine(CInt(x_bar), 78)), Val(BeamLine(I_display_beam(j_beam + 1, 1), 76)))
                        BeamLine(CInt(x_bar), 79) = Max(Val(BeamLine(CInt(x_bar), 79)), Val(BeamLine(I_display_beam(j_beam + 1, 1), 77)))
                        BeamLine(I_display_beam(j_beam + 1, 1), 76) = BeamLine(CInt(x_bar), 78)
                        BeamLine(I_display_beam(j_beam + 1, 1), 77) = BeamLine(CInt(x_bar), 79)
                    End If
                End If

                ' Extra top bars at the start: the demand (76 with torsion, else 24) less the
                ' continuous top area, cleared to 0 when negative and rounded to 2 decimals.
                ' Example: 9.1 less 6.03 leaves 3.07.
                If Beamstory.chk_torsion.Checked = True Then
                    BeamLine(CInt(x_bar), 54) = Val(BeamLine(CInt(x_bar), 76)) - d_bar_down_LM_s1
                Else
                    BeamLine(CInt(x_bar), 54) = Val(BeamLine(CInt(x_bar), 24)) - d_bar_down_LM_s1
                End If
                If Val(BeamLine(CInt(x_bar), 54)) < 0 Then
                    BeamLine(CInt(x_bar), 54) = CStr(0)
                End If
                BeamLine(CInt(x_bar), 54) = Round(Val(BeamLine(CInt(x_bar), 54)), 2)
                ' A non-zero shortfall becomes bars of the diameter in cell 4 (RB4) or cell 2,
                ' rounded up like the continuous bars but without the minimum of 2. Example: 3.07
                ' with Ø14 (1.539 cm²) gives 1.99, so 2 bars.
                If BeamLine(CInt(x_bar), 54) <> 0 Then
                    d1 = BeamLine(CInt(x_bar), 54)
                    dx1 = 0
                    For i_phi_bar As Single = 0 To Beamstory.DG_story.RowCount - 1
                        If BeamLine(CInt(x_bar), 2).ToUpper = CStr(Beamstory.DG_story.Rows(CInt(i_phi_bar)).HeaderCell.Value).ToUpper Then
                            If Beamstory.RB4.Checked = True Then
                                DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(4).Value)
                            Else
                                DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(2).Value)
                            End If
                            DY_bar = DY_bar / 10
                            dx1_bar = PI * (DY_bar / 2) ^ 2
                            dx2 = Round(d1 / dx1_bar, 2)
                            If Int(dx2) <> dx2 Then
                                dx2 = Int(dx2) + 1
                            End If
                            n1 = dx2
                            X_beam = DY_bar
                        End If
                    Next
                    ' The stored form follows the chosen style. rb_taghviat_n stores the bar text,
                    ' overwriting the area line at once; rb_taghviat_area stores the area with
                    ' cm^2; rb_taghviat_user stores the text from the user table. With none
                    ' checked, the rounded area stays.
                    If Beamstory.rb_taghviat_n.Checked = True Then
                        BeamLine(CInt(x_bar), 54) = Round(PI * (X_beam / 2) ^ 2 * n1, 2)
                        BeamLine(CInt(x_bar), 54) = n1 & Beamstory.co_mainbar_sign.Text & (X_beam * 10)
                    ElseIf Beamstory.rb_taghviat_area.Checked = True Then
                        BeamLine(CInt(x_bar), 54) += "cm^2"
                    ElseIf Beamstory.rb_taghviat_user.Checked = True Then
                        BeamLine(CInt(x_bar), 54) = area_taghviat_user(BeamLine(CInt(x_bar), 54))
                    End If
                End If
                ' Mid-span top extra: the mid-span demand 26, plus half of BeamLine 49 when
                ' torsion is checked, less the continuous top area.
                If Beamstory.chk_torsion.Checked = True Then
                    BeamLine(CInt(x_bar), 56) = 0.5 * Val(BeamLine(CInt(x_bar), 49)) + Val(BeamLine(CInt(x_bar), 26)) - d_bar_down_LM_s1
                Else
                    BeamLine(CInt(x_bar), 56) = Val(BeamLine(CInt(x_bar), 26)) - d_bar_down_LM_s1
                End If
                If Val(BeamLine(CInt(x_bar), 56)) < 0 Then
                    BeamLine(CInt(x_bar), 56) = CStr(0)
                End If
                BeamLine(CInt(x_bar), 56) = Round(Val(BeamLine(CInt(x_bar), 56)), 2)
                If Val(BeamLine(CInt(x_bar), 56)) <> 0 Then
                    d1 = BeamLine(CInt(x_bar), 56)
                    dx1 = 0
                    For i_phi_bar As Single = 0 To Beamstory.DG_story.RowCount - 1
                        If BeamLine(CInt(x_bar), 2).ToUpper = CStr(Beamstory.DG_story.Rows(CInt(i_phi_bar)).HeaderCell.Value).ToUpper Then
                            If Beamstory.RB4.Checked = True Then
                                DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(4).Value)
                            Else
                                DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(2).Value)
                            End If
                            DY_bar = DY_bar / 10
                            dx1_bar = PI * (DY_bar / 2) ^ 2
                            dx2 = Round(d1 / dx1_bar, 2)
                            If Int(dx2) <> dx2 Then
                                dx2 = Int(dx2) + 1
                            End If
                            n1 = dx2
                            X_beam = DY_bar
                        End If
                    Next
                    If Beamstory.rb_taghviat_n.Checked = True Then
                        BeamLine(CInt(x_bar), 56) = Round(PI * (X_beam / 2) ^ 2 * n1, 2)
                        BeamLine(CInt(x_bar), 56) = n1 & Beamstory.co_mainbar_sign.Text & (X_beam * 10)
                    ElseIf Beamstory.rb_taghviat_area.Checked = True Then
                        BeamLine(CInt(x_bar), 56) += "cm^2"
                    ElseIf Beamstory.rb_taghviat_user.Checked = True Then
                        BeamLine(CInt(x_bar), 56) = area_taghviat_user(BeamLine(CInt(x_bar), 56))
                    End If
                End If
                ' End top extra, from 78 (torsion) or 28, which already hold the value shared with
                ' the next span.
                If Beamstory.chk_torsion.Checked = True Then
                    BeamLine(CInt(x_bar), 58) = Val(BeamLine(CInt(x_bar), 78)) - d_bar_down_LM_s1
                Else
                    BeamLine(CInt(x_bar), 58) = Val(BeamLine(CInt(x_bar), 28)) - d_bar_down_LM_s1
                End If
                If Val(BeamLine(CInt(x_bar), 58)) < 0 Then
                    BeamLine(CInt(x_bar), 58) = CStr(0)
                End If
                BeamLine(CInt(x_bar), 58) = Round(Val(BeamLine(CInt(x_bar), 58)), 2)
                If BeamLine(CInt(x_bar), 58) <> 0 Then
                    d1 = BeamLine(CInt(x_bar), 58)
                    dx1 = 0
                    For i_phi_bar As Single = 0 To Beamstory.DG_story.RowCount - 1
                        If BeamLine(CInt(x_bar), 2).ToUpper = CStr(Beamstory.DG_story.Rows(CInt(i_phi_bar)).HeaderCell.Value).ToUpper Then
                            If Beamstory.RB4.Checked = True Then
                                DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(4).Value)
                            Else
                                DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(2).Value)
                            End If
                            DY_bar = DY_bar / 10
                            dx1_bar = PI * (DY_bar / 2) ^ 2
                            dx2 = Round(d1 / dx1_bar, 2)
                            If Int(dx2) <> dx2 Then
                                dx2 = Int(dx2) + 1
                            End If
                            n1 = dx2
                            X_beam = DY_bar
                        End If
                    Next
                    If Beamstory.rb_taghviat_n.Checked = True Then
                        BeamLine(CInt(x_bar), 58) = Round(PI * (X_beam / 2) ^ 2 * n1, 2)
                        BeamLine(CInt(x_bar), 58) = n1 & Beamstory.co_mainbar_sign.Text & (X_beam * 10)
                    ElseIf Beamstory.rb_taghviat_area.Checked = True Then
                        BeamLine(CInt(x_bar), 58) += "cm^2"
                    ElseIf Beamstory.rb_taghviat_user.Checked = True Then
                        BeamLine(CInt(x_bar), 58) = area_taghviat_user(BeamLine(CInt(x_bar), 58))
                    End If
                End If
                ' The bottom extras mirror the top ones against the continuous bottom area: the
                ' start comes from 77 or 25, the middle from 27 (plus half of 49 with torsion),
                ' and the end from 79 or 29.
                If Beamstory.chk_torsion.Checked = True Then
                    BeamLine(CInt(x_bar), 55) = Val(BeamLine(CInt(x_bar), 77)) - d_bar_down_LM_e1
                Else
                    BeamLine(CInt(x_bar), 55) = Val(BeamLine(CInt(x_bar), 25)) - d_bar_down_LM_e1
                End If
                If Val(BeamLine(CInt(x_bar), 55)) < 0 Then
                    BeamLine(CInt(x_bar), 55) = CStr(0)
                End If
                BeamLine(CInt(x_bar), 55) = Round(Val(BeamLine(CInt(x_bar), 55)), 2)
                If BeamLine(CInt(x_bar), 55) <> 0 Then
                    d1 = BeamLine(CInt(x_bar), 55)
                    dx1 = 0
                    For i_phi_bar As Single = 0 To Beamstory.DG_story.RowCount - 1
                        If BeamLine(CInt(x_bar), 2).ToUpper = CStr(Beamstory.DG_story.Rows(CInt(i_phi_bar)).HeaderCell.Value).ToUpper Then
                            If Beamstory.RB4.Checked = True Then
                                DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(4).Value)
                            Else
                                DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(2).Value)
                            End If
                            DY_bar = DY_bar / 10
                            dx1_bar = PI * (DY_bar / 2) ^ 2
                            dx2 = Round(d1 / dx1_bar, 2)
                            If Int(dx2) <> dx2 Then
                                dx2 = Int(dx2) + 1
                            End If
                            n1 = dx2
                            X_beam = DY_bar
                        End If
                    Next
                    If Beamstory.rb_taghviat_n.Checked = True Then
                        BeamLine(CInt(x_bar), 55) = Round(PI * (X_beam / 2) ^ 2 * n1, 2)
                        BeamLine(CInt(x_bar), 55) = n1 & Beamstory.co_mainbar_sign.Text & (X_beam * 10)
                    ElseIf Beamstory.rb_taghviat_area.Checked = True Then
                        BeamLine(CInt(x_bar), 55) += "cm^2"
                    ElseIf Beamstory.rb_taghviat_user.Checked = True Then
                        BeamLine(CInt(x_bar), 55) = area_taghviat_user(BeamLine(CInt(x_bar), 55))
                    End If
                End If
                ' Mid-span bottom extra, formed like the mid-span top one.
                If Beamstory.chk_torsion.Checked = True Then
                    BeamLine(CInt(x_bar), 57) = 0.5 * Val(BeamLine(CInt(x_bar), 49)) + Val(BeamLine(CInt(x_bar), 27)) - d_bar_down_LM_e1
                Else
                    BeamLine(CInt(x_bar), 57) = Val(BeamLine(CInt(x_bar), 27)) - d_bar_down_LM_e1
                End If
                If Val(BeamLine(CInt(x_bar), 57)) < 0 Then
                    BeamLine(CInt(x_bar), 57) = CStr(0)
                End If
                BeamLine(CInt(x_bar), 57) = Round(Val(BeamLine(CInt(x_bar), 57)), 2)
                If BeamLine(CInt(x_bar), 57) <> 0 Then
                    d1 = BeamLine(CInt(x_bar), 57)
                    dx1 = 0
                    For i_phi_bar As Single = 0 To Beamstory.DG_story.RowCount - 1
                        If BeamLine(CInt(x_bar), 2).ToUpper = CStr(Beamstory.DG_story.Rows(CInt(i_phi_bar)).HeaderCell.Value).ToUpper Then
                            If Beamstory.RB4.Checked = True Then
                                DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(4).Value)
                            Else
                                DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(2).Value)
                            End If
                            DY_bar = DY_bar / 10
                            dx1_bar = PI * (DY_bar / 2) ^ 2
                            dx2 = Round(d1 / dx1_bar, 2)
                            If Int(dx2) <> dx2 Then
                                dx2 = Int(dx2) + 1
                            End If
                            n1 = dx2
                            X_beam = DY_bar
                        End If
                    Next
                    If Beamstory.rb_taghviat_n.Checked = True Then
                        BeamLine(CInt(x_bar), 57) = Round(PI * (X_beam / 2) ^ 2 * n1, 2)
                        BeamLine(CInt(x_bar), 57) = n1 & Beamstory.co_mainbar_sign.Text & (X_beam * 10)
                    ElseIf Beamstory.rb_taghviat_area.Checked = True Then
                        BeamLine(CInt(x_bar), 57) += "cm^2"
                    ElseIf Beamstory.rb_taghviat_user.Checked = True Then
                        BeamLine(CInt(x_bar), 57) = area_taghviat_user(BeamLine(CInt(x_bar), 57))
                    End If
                End If
                ' End bottom extra; like the others, it is cleared to 0 when negative before the
                ' bar count.
                If Beamstory.chk_torsion.Checked = True Then
                    BeamLine(CInt(x_bar), 59) = Val(BeamLine(CInt(x_bar), 79)) - d_bar_down_LM_e1
                Else
                    BeamLine(CInt(x_bar), 59) = Val(BeamLine(CInt(x_bar), 29)) - d_bar_down_LM_e1
                End If
                If Val(BeamLine(CInt(x_bar), 59)) < 0 Then
                    BeamLine(CInt(x_bar), 59) = CStr(0)
                End If
                BeamLine(CInt(x_bar), 59) = Round(Val(BeamLine(CInt(x_bar), 59)), 2)
                If Val(BeamLine(CInt(x_bar), 59)) < 0 Then
                    BeamLine(CInt(x_bar), 59) = CStr(0)
                End If
                If BeamLine(CInt(x_bar), 59) <> 0 Then
                    d1 = BeamLine(CInt(x_bar), 59)
                    dx1 = 0
                    For i_phi_bar As Single = 0 To Beamstory.DG_story.RowCount - 1
                        If BeamLine(CInt(x_bar), 2).ToUpper = CStr(Beamstory.DG_story.Rows(CInt(i_phi_bar)).HeaderCell.Value).ToUpper Then
                            If Beamstory.RB4.Checked = True Then
                                DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(4).Value)
                            Else
                                DY_bar = Val(Beamstory.DG_story.Rows(CInt(i_phi_bar)).Cells(2).Value)
                            End If
                            DY_bar = DY_bar / 10
                            dx1_bar = PI * (DY_bar / 2) ^ 2
                            dx2 = Round(d1 / dx1_bar, 2)
                            If Int(dx2) <> dx2 Then
                                dx2 = Int(dx2) + 1
                            End If
                            n1 = dx2
                            X_beam = DY_bar
                        End If
                    Next
                    If Beamstory.rb_taghviat_n.Checked = True Then
                        BeamLine(CInt(x_bar), 59) = Round(PI * (X_beam / 2) ^ 2 * n1, 2)
                        BeamLine(CInt(x_bar), 59) = n1 & Beamstory.co_mainbar_sign.Text & (X_beam * 10)
                    ElseIf Beamstory.rb_taghviat_area.Checked = True Then
                        BeamLine(CInt(x_bar), 59) += "cm^2"
                    ElseIf Beamstory.rb_taghviat_user.Checked = True Then
                        BeamLine(CInt(x_bar), 59) = area_taghviat_user(BeamLine(CInt(x_bar), 59))
                    End If
                End If
            Next

            ' Second pass: positions restart at the row's left end, and the lengths worked out
            ' here are in beam units, not scaled.
            d_bar = 0
            For j_beam As Integer = 1 To nBeam_Story
                x_bar = I_display_beam(j_beam, 1)
                Y0_b = (BeamLine(CInt(x_bar), 47) / 4) * Y_scale
                d_btext = BeamLine(CInt(x_bar), 21)
                ' DY_btext is BeamLine 23 less 22; a third of it sets the base extra-bar length
                ' below.
                DY_btext = Val(BeamLine(CInt(x_bar), 23)) - Val(BeamLine(CInt(x_bar), 22))
                d_bar += d_btext
                d_btext_prev = BeamLine(I_display_beam(j_beam - 1, 1), 21)
                d_btext_next = BeamLine(I_display_beam(j_beam + 1, 1), 21)
                yb_beam_a = Val(BeamLine(CInt(x_bar), 17))

                x_bar_start = d_bar - d_btext
                y_bar_start = 0
                x_bar_start_Right = x_bar_start
                y_bar_start_Right = y_bar_start + (d_bar_up * 1.5)
                x_bar_end_Right = x_bar_start
                y_bar_end_Right = y_bar_start - yb_beam_a
                x_bar_up_Right = x_bar_start
                y_bar_up_Right = y_bar_end_Right - yb_beam_a
                x_bar_end = d_bar
                y_bar_end = 0
                x_bar_start_Left = x_bar_end
                y_bar_start_Left = y_bar_end + (d_bar_up * 1.5)
                x_bar_start_up = x_bar_end
                y_bar_start_up = y_bar_end - yb_beam_a
                x_bar_end_up = x_bar_end
                y_bar_end_up = y_bar_end - 2 * d_bar_up

                ' The same column choice as support_widths: BeamLine 37-40 when 11 equals 13 and
                ' 12 differs from 14, otherwise 41-44, read here in that column order.
                If BeamLine(CInt(x_bar), 11) = BeamLine(CInt(x_bar), 13) And BeamLine(CInt(x_bar), 12) <> BeamLine(CInt(x_bar), 14) Then
                    d_bar_down_L_s = Val(BeamLine(CInt(x_bar), 37))
                    d_bar_down_L_e = Val(BeamLine(CInt(x_bar), 38))
                    d_bar_top_L_s = Val(BeamLine(CInt(x_bar), 39))
                    d_bar_top_L_e = Val(BeamLine(CInt(x_bar), 40))
                Else
                    d_bar_down_L_s = Val(BeamLine(CInt(x_bar), 41))
                    d_bar_down_L_e = Val(BeamLine(CInt(x_bar), 42))
                    d_bar_top_L_s = Val(BeamLine(CInt(x_bar), 43))
                    d_bar_top_L_e = Val(BeamLine(CInt(x_bar), 44))
                End If

                ' Each x below is half a column width from a support centre. x_d_start and
                ' x_u_start use the second and fourth columns of the group, so x_u_start -
                ' x_d_start is the clear length used for the zones and the mid-span bar. Example:
                ' a span of 500 with widths 40 and 50 gives 455.
                x_km_start = x_bar_start + d_bar_down_L_s / 2
                y_km_start = y_bar_start
                x_km_end = x_km_start
                ' A zero width gives a mark of no height.
                If d_bar_down_L_s = 0 Then
                    y_km_end = y_km_start
                Else
                    y_km_end = y_km_start + (d_bar_up / 2)
                End If

                x_r_start = x_bar_end - d_bar_top_L_s / 2
                y_r_start = y_bar_end
                x_r_end = x_r_start
                If d_bar_top_L_s = 0 Then
                    y_r_end = y_r_start
                Else
                    y_r_end = y_r_start + (d_bar_up / 2)
                End If

                x_d_start = x_bar_end_Right + d_bar_down_L_e / 2
                y_d_start = y_bar_end_Right
                x_d_end = x_d_start
                If d_bar_down_L_e = 0 Then
                    y_d_end = y_d_start
                Else
                    y_d_end = y_bar_start - d_bar_up - (d_bar_up / 2)
                End If

                x_u_start = x_bar_start_up - d_bar_top_L_e / 2
                y_u_start = y_bar_start_up
                x_u_end = x_u_start
                If d_bar_top_L_e = 0 Then
                    y_u_end = y_u_start
                Else
                    y_u_end = y_d_end
                End If

                'bar hangs
                x_barhang_start = x_bar_start_Right
                ' x_barUp_start and x_barUp_end, the span's two support centres, feed the mid-span
                ' bottom length below.
                y_barhang_start = y_bar_start_Right - (d_bar_up / 5)
                x_barhang_end = x_bar_start_Left
                y_barhang_end = y_barhang_start

                x_barDown_start = x_bar_start
                y_barDown_start = y_bar_start - Val(BeamLine(CInt(x_bar), 19))
                x_barDown_end = x_bar_end
                y_barDown_end = y_barDown_start

                x_barUp_start = x_bar_end_Right
                y_barUp_start = y_bar_end_Right + Val(BeamLine(CInt(x_bar), 20))
                x_barUp_end = x_bar_start_up
                y_barUp_end = y_barUp_start

                ' BeamLine 64 records the span's place in the row: 1 first, 2 inner, 3 last, 4
                ' when the row has only one span.
                If j_beam = 1 Then
                    If nBeam_Story = 1 Then
                        BeamLine(CInt(x_bar), 64) = CStr(4)
                    Else : BeamLine(CInt(x_bar), 64) = CStr(1)
                    End If
                    ' Bottom extra length: the larger of a third of DY_btext (0.33, to 1 decimal)
                    ' and 55 times either continuous diameter, plus BeamLine 22. It then goes
                    ' through Mazrab_B_UP with txt_T_round when that is not 0, and is capped at
                    ' the span. Example: DY_btext 450 gives 148.5, more than 55 x 1.6 = 88; adding
                    ' 20 from column 22 gives 168.5.
                    L_T_down = Round(0.33 * DY_btext, 1)
                    If L_T_down < 55 * phi_bar_s Then
                        L_T_down = 55 * phi_bar_s
                    End If
                    If L_T_down < 55 * phi_bar_e Then
                        L_T_down = 55 * phi_bar_e
                    End If
                    L_T_down = Round(L_T_down + Val(BeamLine(CInt(x_bar), 22)), 1)
                    If Val(Beamstory.txt_T_round.Text) = 0 Then
                    Else
                        L_T_down = Mazrab_B_UP(L_T_down, Val(Beamstory.txt_T_round.Text))
                    End If

                    ' The top length uses the same base plus BeamLine 21 less 23.
                    L_T_up = Round(0.33 * DY_btext, 1)
                    If L_T_up < 55 * phi_bar_s Then
                        L_T_up = 55 * phi_bar_s
                    End If
                    If L_T_up < 55 * phi_bar_e Then
                        L_T_up = 55 * phi_bar_e
                    End If
                    L_T_up = Round(L_T_up + (Val(BeamLine(CInt(x_bar), 21)) - Val(BeamLine(CInt(x_bar), 23))), 1)
                    If Val(Beamstory.txt_T_round.Text) = 0 Then
                    Else
                        L_T_up = Mazrab_B_UP(L_T_up, Val(Beamstory.txt_T_round.Text))
                    End If
                    ' Both lengths are capped at the span length d_btext.
                    If L_T_down > d_btext Then
                        L_T_down = d_btext
                    End If
                    If L_T_up > d_btext Then
                        L_T_up = d_btext
                    End If
                    BeamLine(CInt(x_bar), 61) = L_T_down
                    BeamLine(CInt(x_bar), 63) = L_T_up
                ElseIf j_beam = nBeam_Story Then
                    If nBeam_Story = 1 Then
                        BeamLine(CInt(x_bar), 64) = CStr(4)
                    Else : BeamLine(CInt(x_bar), 64) = CStr(3)
                    End If

                    L_T_up = Round(0.33 * DY_btext, 1)
                    If L_T_up < 55 * phi_bar_s Then
                        L_T_up = 55 * phi_bar_s
                    End If
                    If L_T_up < 55 * phi_bar_e Then
                        L_T_up = 55 * phi_bar_e
                    End If
                    L_T_up = Round(L_T_up + (Val(BeamLine(CInt(x_bar), 21)) - Val(BeamLine(CInt(x_bar), 23))), 1)
                    If Val(Beamstory.txt_T_round.Text) = 0 Then
                    Else
                        L_T_up = Mazrab_B_UP(L_T_up, Val(Beamstory.txt_T_round.Text))
                    End If

                    L_T_down = Round(0.33 * DY_btext, 1)
                    If L_T_down < 55 * phi_bar_s Then
                        L_T_down = 55 * phi_bar_s
                    End If
                    If L_T_down < 55 * phi_bar_e Then
                        L_T_down = 55 * phi_bar_e
                    End If
                    L_T_down = Round(L_T_down + Val(BeamLine(CInt(x_bar), 22)), 1)
                    If Val(Beamstory.txt_T_round.Text) = 0 Then
                    Else
                        L_T_down = Mazrab_B_UP(L_T_down, Val(Beamstory.txt_T_round.Text))
                    End If

                    If L_T_down > d_btext Then
                        L_T_down = d_btext
                    End If
                    If L_T_up > d_btext Then
                        L_T_up = d_btext
                    End If
                    BeamLine(CInt(x_bar), 61) = L_T_down
                    BeamLine(CInt(x_bar), 63) = L_T_up
                Else

                    ' Inner spans use the same formulas; here both lengths go through Mazrab_B_UP
                    ' together, after both are worked out.
                    BeamLine(CInt(x_bar), 64) = CStr(2)
                    L_T_down = Round(0.33 * DY_btext, 1)
                    If L_T_down < 55 * phi_bar_s Then
                        L_T_down = 55 * phi_bar_s
                    End If
                    If L_T_down < 55 * phi_bar_e Then
                        L_T_down = 55 * phi_bar_e
                    End If
                    L_T_down = Round(L_T_down + Val(BeamLine(CInt(x_bar), 22)), 1)

                    L_T_up = Round(0.33 * DY_btext, 1)
                    If L_T_up < 55 * phi_bar_s Then
                        L_T_up = 55 * phi_bar_s
                    End If
                    If L_T_up < 55 * phi_bar_e Then
                        L_T_up = 55 * phi_bar_e
                    End If
                    L_T_up = Round(L_T_up + (Val(BeamLine(CInt(x_bar), 21)) - Val(BeamLine(CInt(x_bar), 23))), 1)
                    If Val(Beamstory.txt_T_round.Text) = 0 Then
                    Else
                        L_T_down = Mazrab_B_UP(L_T_down, Val(Beamstory.txt_T_round.Text))
                        L_T_up = Mazrab_B_UP(L_T_up, Val(Beamstory.txt_T_round.Text))
                    End If

                    If L_T_down > d_btext Then
                        L_T_down = d_btext
                    End If
                    If L_T_up > d_btext Then
                        L_T_up = d_btext
                    End If

                    BeamLine(CInt(x_bar), 61) = L_T_down
                    BeamLine(CInt(x_bar), 63) = L_T_up
                End If

                ' A single span is worked out once more by the same formula, so 61 and 63 end the
                ' same as in the first branch.
                If BeamLine(CInt(x_bar), 64) = 4 Then
                    L_T_down = Round(0.33 * DY_btext, 1)
                    If L_T_down < 55 * phi_bar_s Then
                        L_T_down = 55 * phi_bar_s
                    End If
                    If L_T_down < 55 * phi_bar_e Then
                        L_T_down = 55 * phi_bar_e
                    End If
                    L_T_down = Round(L_T_down + Val(BeamLine(CInt(x_bar), 22)), 1)

                    L_T_up = Round(0.33 * DY_btext, 1)
                    If L_T_up < 55 * phi_bar_s Then
                        L_T_up = 55 * phi_bar_s
                    End If
                    If L_T_up < 55 * phi_bar_e Then
                        L_T_up = 55 * phi_bar_e
                    End If
                    L_T_up = Round(L_T_up + (Val(BeamLine(CInt(x_bar), 21)) - Val(BeamLine(CInt(x_bar), 23))), 1)
                    If Val(Beamstory.txt_T_round.Text) = 0 Then
                    Else
                        L_T_down = Mazrab_B_UP(L_T_down, Val(Beamstory.txt_T_round.Text))
                        L_T_up = Mazrab_B_UP(L_T_up, Val(Beamstory.txt_T_round.Text))
                    End If
                    If L_T_down > d_btext Then
                        L_T_down = d_btext
                    End If
                    If L_T_up > d_btext Then
                        L_T_up = d_btext
                    End If

                    BeamLine(CInt(x_bar), 61) = L_T_down
                    BeamLine(CInt(x_bar), 63) = L_T_up
                End If

                ' BeamLine 62 is the mid-span bottom bar length. An inner span takes three
                ' quarters of the clear length. An end span runs from its outer support centre to
                ' an eighth of the clear length short of the far column face. Example: a clear
                ' length of 460 gives 345 for an inner span.
                If j_beam = 1 Then
                    bar_branch_lenght_under = x_u_start - x_barUp_start - 0.125 * (x_u_start - x_d_start)
                ElseIf j_beam = nBeam_Story Then
                    bar_branch_lenght_under = x_barUp_end - x_d_start - 0.125 * (x_u_start - x_d_start)
                Else
                    bar_branch_lenght_under = x_u_start - x_d_start - 2 * (0.125 * (x_u_start - x_d_start))
                End If
                bar_branch_lenght_under = Round(bar_branch_lenght_under, 1)
                If Val(Beamstory.txt_T_round.Text) = 0 Then
                Else
                    bar_branch_lenght_under = Mazrab_B_UP(bar_branch_lenght_under, Val(Beamstory.txt_T_round.Text))
                End If

                BeamLine(CInt(x_bar), 62) = bar_branch_lenght_under

                'layer bar down
                x_bar_layer = x_barhang_start
                y_bar_layer = y_barhang_start - (d_bar_up / 3)

                x_bar_txt_s = x_bar_layer + L_T_down
                y_bar_txt_s = y_bar_layer

                x_bar_layer_txt = x_bar_start_Left
                y_bar_layer_txt = y_bar_layer
                x_bar_txt_e = x_bar_layer_txt - L_T_up
                y_bar_txt_e = y_bar_layer

                ' Zone lengths at the start (65) and end (67). Under RB_karbar each follows its
                ' own choice: txtkh3 or txtkh1 times the clear length, times the depth, or as
                ' typed. The other two styles use twice the depth, rounded. The texts record
                ' which, and zone_length reads them back in draw_beam_line_dg1.
                If Beamstory.RB_karbar.Checked = True Then
                    If Beamstory.RB_L.Checked = True Then
                        L_bar_up_Right = Val(Beamstory.txtkh3.Text) * (x_u_start - x_d_start) ' طول کاربری
                        BeamLine(CInt(x_bar), 65) = Val(Beamstory.txtkh3.Text) & "*Beam lenght"
                    ElseIf Beamstory.RB_h.Checked = True Then
                        L_bar_up_Right = Val(Beamstory.txtkh3.Text) * Val(BeamLine(CInt(x_bar), 17))
                        BeamLine(CInt(x_bar), 65) = L_bar_up_Right & "cm"
                    ElseIf Beamstory.RB_mo.Checked = True Then
                        L_bar_up_Right = Val(Beamstory.txtkh3.Text)
                        BeamLine(CInt(x_bar), 65) = Val(Beamstory.txtkh3.Text) & "m"
                    End If
                    If Beamstory.RB_L2.Checked = True Then
                        L_bar_up_start = Val(Beamstory.txtkh1.Text) * (x_u_start - x_d_start) ' طول کاربری
                        BeamLine(CInt(x_bar), 67) = Val(Beamstory.txtkh1.Text) & "*Beam lenght"
                    ElseIf Beamstory.RB_h2.Checked = True Then
                        L_bar_up_start = Val(Beamstory.txtkh1.Text) * Val(BeamLine(CInt(x_bar), 17))
                        BeamLine(CInt(x_bar), 67) = L_bar_up_start & "cm"
                    ElseIf Beamstory.RB_mo2.Checked = True Then
                        L_bar_up_start = Val(Beamstory.txtkh1.Text)
                        BeamLine(CInt(x_bar), 67) = Val(Beamstory.txtkh1.Text) & "m"
                    End If
                ElseIf Beamstory.RB_motevaset.Checked = True Then
                    L_bar_up_Right = Round(2 * Val(BeamLine(CInt(x_bar), 17)), 0)
                    L_bar_up_start = L_bar_up_Right
                    BeamLine(CInt(x_bar), 65) = L_bar_up_Right & "cm"
                    BeamLine(CInt(x_bar), 67) = L_bar_up_start & "cm"
                ElseIf Beamstory.RB_zyad.Checked = True Then
                    L_bar_up_Right = Round(2 * Val(BeamLine(CInt(x_bar), 17)), 0)
                    L_bar_up_start = L_bar_up_Right
                    BeamLine(CInt(x_bar), 65) = L_bar_up_Right & "cm"
                    BeamLine(CInt(x_bar), 67) = L_bar_up_start & "cm"
                End If
                ' When txt_khl_round is not 0, both lengths pass through Mazrab_B_UP with it.
                If Val(Beamstory.txt_khl_round.Text) = 0 Then
                Else
                    L_bar_up_Right = Mazrab_B_UP(L_bar_up_Right, Val(Beamstory.txt_khl_round.Text))
                    L_bar_up_start = Mazrab_B_UP(L_bar_up_start, Val(Beamstory.txt_khl_round.Text))
                End If

                ' The middle zone is what is left of the clear length, stored as a number in 66.
                ' Example: 455 less 120 and 120 leaves 215.
                L_bar_up_middle = x_u_start - x_d_start - (L_bar_up_Right + L_bar_up_start)
                L_bar_up_middle = Round(L_bar_up_middle, 1)
                ' A zone text that is neither a share of the span nor a typed length is rewritten,
                ' together with the other zone text, to cm of the lengths after rounding. The
                ' check on 67 does the same, so one cm zone turns both texts into cm.
                If BeamLine(CInt(x_bar), 65) <> CStr(Val(Beamstory.txtkh3.Text)) & "*Beam lenght" And BeamLine(CInt(x_bar), 65) <> CStr(Val(Beamstory.txtkh3.Text)) & "m" Then
                    BeamLine(CInt(x_bar), 65) = L_bar_up_Right & "cm"
                    BeamLine(CInt(x_bar), 67) = L_bar_up_start & "cm"
                End If
                If BeamLine(CInt(x_bar), 67) <> CStr(Val(Beamstory.txtkh1.Text)) & "*Beam lenght" And BeamLine(CInt(x_bar), 67) <> CStr(Val(Beamstory.txtkh1.Text)) & "m" Then
                    BeamLine(CInt(x_bar), 65) = L_bar_up_Right & "cm"
                    BeamLine(CInt(x_bar), 67) = L_bar_up_start & "cm"
                End If
                BeamLine(CInt(x_bar), 66) = L_bar_up_middle

                x_bar_layer_up_Right = x_d_start
                y_bar_layer_up_Right = y_bar_start - d_bar_up - (d_bar_up / 3)
                x_bar_layer_up_Right_txt = x_bar_layer_up_Right + L_bar_up_Right
                y_bar_layer_up_Right_txt = y_bar_layer_up_Right
                x_bar_layer_up_middle_txt = x_bar_layer_up_Right_txt + L_bar_up_middle
                y_bar_layer_up_middle_txt = y_bar_layer_up_Right
                x_bar_layer_up_start_txt = x_u_start
                y_bar_layer_up_start_txt = y_bar_layer_up_Right

                ' Stirrup spacings for the start (kh1, 68), middle (kh2, 69) and end (kh3, 70)
                ' zones. Under RB_karbar each is either the typed value or that value times the
                ' depth less cover 20. The second form is rounded to 1 decimal and passed through
                ' Mazrab_B with txt_kh_round when that is not 0.
                If Beamstory.RB_karbar.Checked = True Then
                    If Beamstory.Rb_kh_m1.Checked = True Then
                        kh1 = Beamstory.txtlh3.Text
                    ElseIf Beamstory.Rb_kh_d1.Checked = True Then
                        kh1 = Beamstory.txtlh3.Text * (Val(BeamLine(CInt(x_bar), 17)) - Val(BeamLine(CInt(x_bar), 20)))
                        kh1 = Round(kh1, 1)
                        If Val(Beamstory.txt_kh_round.Text) = 0 Then
                        Else
                            kh1 = Mazrab_B(kh1, Val(Beamstory.txt_kh_round.Text))
                        End If

                    End If
                    If Beamstory.Rb_kh_mv.Checked = True Then
                        kh2 = Beamstory.txtlh2.Text
                    ElseIf Beamstory.Rb_kh_dv.Checked = True Then
                        kh2 = Beamstory.txtlh2.Text * (Val(BeamLine(CInt(x_bar), 17)) - Val(BeamLine(CInt(x_bar), 20)))
                        kh2 = Round(kh2, 1)
                        If Val(Beamstory.txt_kh_round.Text) = 0 Then
                        Else
                            kh2 = Mazrab_B(kh2, Val(Beamstory.txt_kh_round.Text))
                        End If
                    End If

                    If Beamstory.Rb_kh_m2.Checked = True Then
                        kh3 = Beamstory.txtlh1.Text
                    ElseIf Beamstory.Rb_kh_d2.Checked = True Then
                        kh3 = Beamstory.txtlh1.Text * (Val(BeamLine(CInt(x_bar), 17)) - Val(BeamLine(CInt(x_bar), 20)))
                        kh3 = Round(kh3, 1)
                        If Val(Beamstory.txt_kh_round.Text) = 0 Then
                        Else
                            kh3 = Mazrab_B(kh3, Val(Beamstory.txt_kh_round.Text))
                        End If

                    End If
                ElseIf Beamstory.RB_motevaset.Checked = True Then

                    ' kh1 is the least of 25, a quarter of the depth less cover 20, 8 times either
                    ' continuous diameter, and 24 times the stirrup diameter. Example: depth 60
                    ' and cover 5 give 13.75; 8 x 1.6 = 12.8 and 24 x 1.0 = 24, so kh1 is 12.8.
                    kh1 = 25
                    If (Val(BeamLine(CInt(x_bar), 17)) - Val(BeamLine(CInt(x_bar), 20))) / 4 < kh1 Then
                        kh1 = (Val(BeamLine(CInt(x_bar), 17)) - Val(BeamLine(CInt(x_bar), 20))) / 4
                    End If
                    If 8 * phi_bar_s < kh1 Then
                        kh1 = 8 * phi_bar_s
                    End If
                    If 8 * phi_bar_e < kh1 Then
                        kh1 = 8 * phi_bar_e
                    End If
                    If 24 * phi_lan_gir2 < kh1 Then
                        kh1 = 24 * phi_lan_gir2
                    End If
                    kh1 = Round(kh1, 1)
                    If Val(Beamstory.txt_kh_round.Text) = 0 Then
                    Else
                        kh1 = Mazrab_B(kh1, Val(Beamstory.txt_kh_round.Text))
                    End If

                    ' kh2 is the least of half of (column 17 minus column 20), 25, 12 times the
                    ' smaller end diameter and 36 times the stirrup diameter. Example: (60
                    ' minus 5) divided by 2 is 27.5, and 12 times 1.6 makes it 19.2.
                    kh2 = Round(((Val(BeamLine(CInt(x_bar), 17)) - Val(BeamLine(CInt(x_bar), 20))) / 2), 1)
                    If kh2 > 25 Then
                        kh2 = 25
                    End If
                    If kh2 > 12 * Math.Min(phi_bar_s, phi_bar_e) Then
                        kh2 = 12 * Math.Min(phi_bar_s, phi_bar_e)
                    End If
                    If kh2 > 36 * phi_lan_gir2 Then
                        kh2 = 36 * phi_lan_gir2
                    End If
                    If Val(Beamstory.txt_kh_round.Text) = 0 Then
                    Else
                        kh2 = Mazrab_B(kh2, Val(Beamstory.txt_kh_round.Text))
                    End If

                    ' The end zone takes the start zone's spacing.
                    kh3 = kh1

                ElseIf Beamstory.RB_zyad.Checked = True Then
                    ' RB_zyad uses the same limits as RB_motevaset.
                    kh1 = 25
                    If (Val(BeamLine(CInt(x_bar), 17)) - Val(BeamLine(CInt(x_bar), 20))) / 4 < kh1 Then
                        kh1 = (Val(BeamLine(CInt(x_bar), 17)) - Val(BeamLine(CInt(x_bar), 20))) / 4
                    End If
                    If 8 * phi_bar_s < kh1 Then
                        kh1 = 8 * phi_bar_s
                    End If
                    If 8 * phi_bar_e < kh1 Then
                        kh1 = 8 * phi_bar_e
                    End If
                    If 24 * phi_lan_gir2 < kh1 Then
                        kh1 = 24 * phi_lan_gir2
                    End If
                    kh1 = Round(kh1, 1)
                    If Val(Beamstory.txt_kh_round.Text) = 0 Then
                    Else
                        kh1 = Mazrab_B(kh1, Val(Beamstory.txt_kh_round.Text))
                    End If
                    kh2 = Round(((Val(BeamLine(CInt(x_bar), 17)) - Val(BeamLine(CInt(x_bar), 20))) / 2), 1)
                    If kh2 > 25 Then
                        kh2 = 25
                    End If
                    If kh2 > 12 * Math.Min(phi_bar_s, phi_bar_e) Then
                        kh2 = 12 * Math.Min(phi_bar_s, phi_bar_e)
                    End If
                    If kh2 > 36 * phi_lan_gir2 Then
                        kh2 = 36 * phi_lan_gir2
                    End If
                    If Val(Beamstory.txt_kh_round.Text) = 0 Then
                    Else
                        kh2 = Mazrab_B(kh2, Val(Beamstory.txt_kh_round.Text))
                    End If
                    kh3 = kh1
                End If
                ' If no spacing style is checked, the spacings and zone lengths from the previous
                ' beam stay in these locals and are written again.
                BeamLine(CInt(x_bar), 68) = kh1
                BeamLine(CInt(x_bar), 69) = kh2
                BeamLine(CInt(x_bar), 70) = kh3
            Next

            ' The next row of the same story starts 30 times the largest beam size further right.
            X0_b = X0_b + (d_bar_up * 30)
            If X0_b >= x0_b_max Then
                x0_b_max = X0_b
            End If
        Next
        ' After all rows, Y0_b is set again from BeamLine 47 in beam order: any value at least the
        ' current Y0_b sets it to a quarter of that value.
        For i As Integer = 1 To nBeam
            If Val(BeamLine(i, 47)) >= Y0_b Then
                Y0_b = Val(BeamLine(i, 47)) / 4
            End If
        Next

    End Sub

    ''' <summary>
    ''' Draws one section per section number, for story Story_b or for every story with ALL, in two
    ''' columns that rise from (x0, y0). It then adds a frame round them unless chkuserkadr is
    ''' checked. BeamLine 75 marks which beams are drawn.
    ''' </summary>
    Sub draw_beam_section(x0 As Double, y0 As Double, Story_b As String)
        Dim h_tb As Integer
        For i As Integer = 1 To nBeam
            BeamLine(i, 75) = "True"
        Next
        If Story_b <> "ALL" Then
            For i As Integer = 1 To nBeam
                ' The story is upper-cased before the comparison, so Story_b must be given in
                ' upper case to match.
                If BeamLine(i, 2).ToUpper <> Story_b Then
                    BeamLine(i, 75) = "False"
                End If
            Next
        End If
        ' For each beam still marked, every other beam with the same section number is unmarked,
        ' so the lowest-index beam of each number on the story is the one drawn.
        For i As Integer = 1 To nBeam
            For j As Integer = 1 To nBeam
                If BeamLine(i, 74) = BeamLine(j, 74) And i <> j And BeamLine(i, 75) = "True" Then
                    BeamLine(j, 75) = "False"
                End If
            Next
        Next

        ' sff, the depth of the deepest beam, sets the spacing of the layout.
        Dim d, yb, sff As Double
        For i As Integer = 1 To nBeam
            d = Val(BeamLine(i, 17))
            If d > sff Then
                sff = d
            End If
        Next
        sff = sff
        Dim x_b, xb, y_b As Double
        ' Both columns start 10 x sff below y0, and each section drawn raises its column by 2 x
        ' sff x txtsf + sff. Example: sff 60 and txtsf 1 give steps of 180.
        y_b = y0 - (10 * sff)
        yb = y0 - (10 * sff)
        Dim x_min, yb_min, x_max, yb_max As Double
        x_min = 1000000
        yb_min = 1000000
        x_max = -10000000
        yb_max = -10000000

        For i As Integer = 1 To nBeam
            ' Lets the form handle pending messages while the sections are drawn.
            System.Windows.Forms.Application.DoEvents()

            If BeamLine(i, 75) = "True" Then
                ' Even section numbers go to the right column, 3 x sff x txtsf + sff right of x0;
                ' odd ones go to x0.
                If Val(BeamLine(i, 74)) / 2 = Val(BeamLine(i, 74)) \ 2 Then
                    xb = x0 + 3 * sff * Val(Beamstory.txtsf.Text) + sff
                    yb = yb + 2 * sff * Val(Beamstory.txtsf.Text) + sff
                    draw_beam_section_madule(i, xb, yb)
                Else
                    x_b = x0
                    y_b = y_b + 2 * sff * Val(Beamstory.txtsf.Text) + sff

                    draw_beam_section_madule(i, x_b, y_b)
                End If
                ' The bounds use the larger of the two columns' last positions, updated for
                ' the beams drawn only. Both x positions start at 0.
                If x_min >= Max(x_b, xb) Then x_min = Max(x_b, xb)
                If yb_min >= Max(y_b, yb) Then yb_min = Max(y_b, yb)
                If x_max <= Max(x_b, xb) Then x_max = Max(x_b, xb)
                If yb_max <= Max(y_b, yb) Then yb_max = Max(y_b, yb)
            End If
        Next

        ' The frame covers the laid-out range plus 10 x sff times X_scale and Y_scale, the scales
        ' that calc_beams_dg1 stored; kadr_H spans x and kadr_W spans y.
        If Beamstory.chkuserkadr.Checked = False Then
            Dim hDwg As Integer = Cad1.hDwg
            Dim kadr_H, kadr_W As Double
            CadApi.CadSetCurLayerByName(hDwg, "0")
            kadr_H = (x_max + (10 * sff * X_scale) - x_min)
            kadr_W = (yb_max + (10 * sff * Y_scale) - yb_min)

            h_tb = CadApi.CadAddRect(Cad1.hDwg, x_min - 300 + (kadr_H + 500) / 2, yb_min - 300 + kadr_W / 2, 0, kadr_H + 500, kadr_W, 0)
            CadApi.CadEntityPutColor(h_tb, 50)

            ' The frame note is written in an italic style, after which Style_ECD is made current
            ' again for later text.
            CadApi.CadAddTStyle(Cad1.hDwg, "Style_ECD_italic", "italic.vcf")
            CadApi.CadSetCurTStyleByName(Cad1.hDwg, "Style_ECD_italic")
            h_tb = CadApi.CadAddText2(Cad1.hDwg, "ECD - http://www.beamdraw.example   E-mail:info@beamdraw.example", x_min - 300, yb_min - 300 - 10, 0, 6, 25, 0.8, 0, 0)
            CadApi.CadEntityPutColor(h_tb, 240)
            CadApi.CadSetCurTStyleByName(Cad1.hDwg, "Style_ECD")
        End If

    End Sub

    ''' <summary>
    ''' The beams DG1 row i_row lists, in the order calc_beams_dg1 takes them: cell by cell from
    ''' cell 1, every beam of the row's story with that name.
    ''' </summary>
    Function dg1_row_beams(ByVal i_row As Integer) As List(Of Integer)
        Dim beams As New List(Of Integer)
        Dim story As String = CStr(Beamstory.DG1.Rows(i_row).HeaderCell.Value)
        For j_cell As Integer = 1 To Beamstory.DG1.ColumnCount - 1
            If Beamstory.DG1.Rows(i_row).Cells(j_cell).Value <> Nothing Then
                For i As Integer = 1 To nBeam
                    ' A beam matched by two cells of the row is listed twice.
                    If BeamLine(i, 2).ToUpper = story.ToUpper And BeamLine(i, 1).ToUpper = CStr(Beamstory.DG1.Rows(i_row).Cells(j_cell).Value).ToUpper Then beams.Add(i)
                Next
            End If
        Next
        Return beams
    End Function

    ''' <summary>
    ''' True when DG1 row i_row is on the story chosen in combo_target_story_beam, or all stories
    ''' are chosen: the rows calc_beams_dg1 works out.
    ''' </summary>
    Function dg1_row_drawn(ByVal i_row As Integer) As Boolean
        Dim target As String = Beamstory.combo_target_story_beam.Text.ToUpper
        Return target = "ALL STORIES" Or CStr(Beamstory.DG1.Rows(i_row).HeaderCell.Value).ToUpper = target
    End Function

    ''' <summary>
    ''' Works out what the beam drawings read: the continuous steel (45, 46), then
    ''' calc_beams_dg1 (54-72) and the section numbers (74). The bar list starts empty.
    ''' </summary>
    Sub beams_dg1_prepare()
        ' The order matters: calc_beams_dg1 reads the 45 and 46 written here, and section_numbers
        ' keys on the columns calc_beams_dg1 writes.
        overall_bars_dg1()
        calc_beams_dg1()
        section_numbers()
        ' With the count at 0, the next bar_list_add writes row 1 of the bar list.
        Beamstory.N_sum_Li_beam_help = 0
    End Sub

    ''' <summary>
    ''' Writes the continuous steel of each DG1 line, in cm^2, into BeamLine 45 (top) and 46
    ''' (bottom) of all its beams, by the rule chosen on the overall-bar tab:
    ''' RB1 carries the largest mid-span demand (26 top, 27 bottom), so the middle needs no extra
    ''' bars; RB2 the code minimum 14 / Fy x B x d, Fy in kg/cm^2 and d the depth less the cover
    ''' of that face; RB3 Txtdarsad percent of the line's largest demand (24/26/28 top, 25/27/29
    ''' bottom). These three never go below asm_top / asm_bot. RB4 takes n bars of Ø mm from the
    ''' story's DG_story row: cells 0 and 1 for the top, 2 and 3 for the bottom.
    ''' Example: RB3 at 60 % of a 9.5 end demand gives 5.7 top, above the 5.08 floor.
    ''' </summary>
    Private Sub overall_bars_dg1()
        Dim a_top, a_bot As Double
        For i_row As Integer = 0 To Beamstory.DG1.RowCount - 1
            ' Areas restart for each DG1 row; a row with no beams gets only the floors.
            a_top = 0
            a_bot = 0
            For Each i As Integer In dg1_row_beams(i_row)
                If Beamstory.RB1.Checked Then
                    a_top = Max(a_top, Val(BeamLine(i, 26)))
                    a_bot = Max(a_bot, Val(BeamLine(i, 27)))
                ElseIf Beamstory.RB2.Checked Then
                    ' RB2 example: Fy 4000, width 30, depth 60 less cover 5 gives 14 / 4000 x 30 x
                    ' 55 = 5.775 cm².
                    a_top = Max(a_top, 14 / Val(Beamstory.Txtfy.Text) * Val(BeamLine(i, 18)) * (Val(BeamLine(i, 17)) - Val(BeamLine(i, 19))))
                    a_bot = Max(a_bot, 14 / Val(Beamstory.Txtfy.Text) * Val(BeamLine(i, 18)) * (Val(BeamLine(i, 17)) - Val(BeamLine(i, 20))))
                ElseIf Beamstory.RB3.Checked Then
                    a_top = Max(a_top, Val(Beamstory.Txtdarsad.Text) / 100 * Max(Val(BeamLine(i, 24)), Max(Val(BeamLine(i, 26)), Val(BeamLine(i, 28)))))
                    a_bot = Max(a_bot, Val(Beamstory.Txtdarsad.Text) / 100 * Max(Val(BeamLine(i, 25)), Max(Val(BeamLine(i, 27)), Val(BeamLine(i, 29)))))
                ElseIf Beamstory.RB4.Checked Then
                    ' Under RB4 the last DG_story row of the beam's story sets the areas,
                    ' replacing them rather than taking the larger. Example: cells 3 and 16 give 3
                    ' x π x 1.6² / 4 = 6.03.
                    For Each r As DataGridViewRow In Beamstory.DG_story.Rows
                        If BeamLine(i, 2).ToUpper = CStr(r.HeaderCell.Value).ToUpper Then
                            a_top = Val(r.Cells(0).Value) * PI * (Val(r.Cells(1).Value) / 10) ^ 2 / 4
                            a_bot = Val(r.Cells(2).Value) * PI * (Val(r.Cells(3).Value) / 10) ^ 2 / 4
                        End If
                    Next
                End If
            Next
            ' The floors asm_top and asm_bot apply to every style but RB4.
            If Not Beamstory.RB4.Checked Then
                a_top = Max(a_top, Val(Beamstory.asm_top.Text))
                a_bot = Max(a_bot, Val(Beamstory.asm_bot.Text))
            End If
            ' Each beam of the row gets the same rounded areas; a beam in no row keeps what 45 and
            ' 46 already held.
            For Each i As Integer In dg1_row_beams(i_row)
                BeamLine(i, 45) = Round(a_top, 2)
                BeamLine(i, 46) = Round(a_bot, 2)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Numbers the distinct sections in BeamLine 74: beams alike in size (17, 18), bars (71, 72,
    ''' 54-59) and link spacings (68-70) share a number. The beams of the DG1 lines drawn come
    ''' first, in their order, so the drawn sections count up from 1.
    ''' </summary>
    Private Sub section_numbers()
        Dim order As New List(Of Integer)
        Dim numbers As New Dictionary(Of String, Integer)
        ' Beams of the drawn rows come first so their sections count up from 1; the rest follow by
        ' index.
        For i_row As Integer = 0 To Beamstory.DG1.RowCount - 1
            If dg1_row_drawn(i_row) Then order.AddRange(dg1_row_beams(i_row))
        Next
        For i As Integer = 1 To nBeam
            ' Beams already listed are not added again.
            If Not order.Contains(i) Then order.Add(i)
        Next
        For Each i As Integer In order
            ' A new key gets the next number. Example: keys A, B, A, C are numbered 1, 2, 1, 3.
            If Not numbers.ContainsKey(section_key(i)) Then numbers(section_key(i)) = numbers.Count + 1
            BeamLine(i, 74) = numbers(section_key(i))
        Next
    End Sub

    Private Function section_key(ByVal i As Integer) As String
        Dim key As String = ""
        ' The texts are joined exactly, with | after each, so two beams share a number only when
        ' all 13 columns read the same; 1.5 and 1.50 would differ.
        For Each c As Integer In {17, 18, 71, 72, 54, 55, 56, 57, 58, 59, 68, 69, 70}
            key &= BeamLine(i, c) & "|"
        Next
        Return key
    End Function

    ''' <summary>
    ''' The count and the diameter (cm) of a bar text n, co_mainbar_sign, Ø(mm), as
    ''' calc_beams_dg1 writes them: "3%%C18" is 3 bars of 1.8. A text without the sign, such as
    ''' an area "1.2cm^2" or "0", has no bars.
    ''' </summary>
    Function bar_count(ByVal t As String) As Integer
        If InStr(t, Beamstory.co_mainbar_sign.Text) = 0 Then Return 0
        ' Val reads the count at the front of the text.
        Return Val(t)
    End Function

    Function bar_phi(ByVal t As String) As Double
        Dim k As Integer = InStr(t, Beamstory.co_mainbar_sign.Text)
        If k = 0 Then Return 0
        ' Reads the number after the first sign and turns mm into cm; in a two-group user text
        ' only the first diameter is read, because Val stops at the plus. Example: 2, sign, 14+1,
        ' sign, 12 gives 1.4.
        Return Val(Mid(t, k + Beamstory.co_mainbar_sign.Text.Length)) / 10
    End Function

    ''' <summary>
    ''' The length of a 90° hook of a bar of Ø db cm, from the bend tab: Max(txt_1_db90 x db,
    ''' txt_2_db90 mm) up to Ø txt_db90_m mm, Max(txt_3_db90 x db, txt_4_db90 mm) above it.
    ''' Example: Ø18 gives Max(16 x 1.8, 7.5) = 28.8 cm.
    ''' </summary>
    Function hook90(ByVal db As Double) As Double
        ' db is in cm and the limit is in mm, hence the x 10; the mm minimums are turned into cm
        ' by / 10.
        If db * 10 <= Val(Beamstory.txt_db90_m.Text) Then
            Return Max(Val(Beamstory.txt_1_db90.Text) * db, Val(Beamstory.txt_2_db90.Text) / 10)
        End If
        Return Max(Val(Beamstory.txt_3_db90.Text) * db, Val(Beamstory.txt_4_db90.Text) / 10)
    End Function

    ''' <summary>The 135° hook of a stirrup of Ø db cm: Max(txt_1_db135 x db, txt_2_db135 mm).</summary>
    Function hook135(ByVal db As Double) As Double
        Return Max(Val(Beamstory.txt_1_db135.Text) * db, Val(Beamstory.txt_2_db135.Text) / 10)
    End Function

    ''' <summary>
    ''' The lap of a bar of Ø db cm from Beamstory.overlap_beam (Ø mm, bottom, top), 0 when no row
    ''' has that diameter. Example: Ø16 laps 90 cm at the bottom and 120 at the top.
    ''' </summary>
    Function overlap_length(ByVal db As Double, ByVal top As Boolean) As Double
        For r As Integer = 0 To Beamstory.n_overlap_beam - 1
            ' Diameters are compared in mm, rounded to 1 decimal, and the first matching row wins:
            ' column 2 for top bars, column 1 for bottom bars.
            If Val(Beamstory.overlap_beam(r, 0)) = Round(db * 10, 1) Then Return Val(Beamstory.overlap_beam(r, If(top, 2, 1)))
        Next
        Return 0
    End Function

    ''' <summary>
    ''' The widths of the columns under beam i at its start and end (BeamLine 38/40, or 42/44 for
    ''' a beam along the X grid lines, the same choice as calc_beams_dg1) and over it (37/39 or
    ''' 41/43).
    ''' </summary>
    Sub support_widths(ByVal i As Integer, ByRef below_s As Double, ByRef below_e As Double, ByRef above_s As Double, ByRef above_e As Double)
        Dim k As Integer = 41
        ' k picks the group of four columns; inside it the order is over-start, under-start,
        ' over-end, under-end.
        If BeamLine(i, 11) = BeamLine(i, 13) And BeamLine(i, 12) <> BeamLine(i, 14) Then k = 37
        above_s = Val(BeamLine(i, k))
        below_s = Val(BeamLine(i, k + 1))
        above_e = Val(BeamLine(i, k + 2))
        below_e = Val(BeamLine(i, k + 3))
    End Sub

    ''' <summary>The deepest beam (BeamLine 17) of the project.</summary>
    Function beam_depth_max() As Double
        Dim d As Double = 0
        For i As Integer = 1 To nBeam
            d = Max(d, Val(BeamLine(i, 17)))
        Next
        Return d
    End Function

    ''' <summary>The text height of the beam drawings, 12 times txt_fontsize.</summary>
    Function beam_text_height() As Double
        Return 12 * Val(Beamstory.txt_fontsize.Text)
    End Function

    ''' <summary>The distance from one beam line to the next one under it.</summary>
    Function beam_line_pitch() As Double
        ' Example: depth 60, txtvf 1 and txt_fontsize 2 give 120 + 14 x 24 = 456.
        Return 2 * beam_depth_max() * Val(Beamstory.txtvf.Text) + 14 * beam_text_height()
    End Function

    ''' <summary>
    ''' A stirrup zone's length from its text in BeamLine 65 or 67: "0.2*Beam lenght" is that
    ''' share of the clear span Lc; "100cm", or "80m" for the user's straight length in cm, is
    ''' the length itself.
    ''' </summary>
    Private Function zone_length(ByVal t As String, ByVal Lc As Double) As Double
        ' Val reads the leading share. Example: 0.2*Beam lenght over an Lc of 455 gives 91; 120cm
        ' gives 120.
        If t.EndsWith("*Beam lenght") Then Return Val(t) * Lc
        Return Val(t)
    End Function

    ''' <summary>Adds n bars of Ø db cm, L cm long, to Beamstory's bar list (mm, m, kg).</summary>
    Private Sub bar_list_add(ByVal db As Double, ByVal n As Integer, ByVal L As Double)
        ' Nothing is listed for zero bars, which is how texts without the main-bar sign drop out.
        If n = 0 Then Return
        ' The count is raised first, so rows start at 1.
        Beamstory.N_sum_Li_beam_help += 1
        Beamstory.Sum_Li_beam_help(Beamstory.N_sum_Li_beam_help, 1) = Round(db * 10, 1)
        ' Column 2 is n x L in m; column 3 is that times Bar_Weight of the diameter in mm.
        ' Example: 3 bars of 520 cm give 15.6.
        Beamstory.Sum_Li_beam_help(Beamstory.N_sum_Li_beam_help, 2) = Round(n * L / 100, 2)
        Beamstory.Sum_Li_beam_help(Beamstory.N_sum_Li_beam_help, 3) = Round(n * L / 100 * Bar_Weight(db * 10), 2)
    End Sub

    ''' <summary>
    ''' Draws DG1 row i_row as one continuous beam line from (x0, y0) on, the spans end to end:
    ''' lengths times txthf, depths times txtvf, the top face on y0. It draws the beams, the
    ''' columns at their ends and a crossing beam (80-83); the continuous top and bottom bars
    ''' (71, 72) with 90° hooks at the line's ends, the bottom ones lapped over each inner support
    ''' and the top ones at the middle of each inner span, by overlap_length; the extra bars one
    ''' layer inside: at the ends (54, 58 top, 55, 59 bottom) over 61 and 63 from the support
    ''' centre, mid-span top (56) over the middle half, mid-span bottom (57) over 62 where
    ''' calc_beams_dg1 places it; the stirrups of the three zones (65-67 long, 68-70 apart); the
    ''' bar texts, the zone texts, the names and sizes, the title and the spans. An end extra at
    ''' an inner support is written on both sides of it only with chk_taghviati_both. Every bar
    ''' goes to the bar list. Returns the drawn length of the line.
    ''' </summary>
    Function draw_beam_line_dg1(ByVal i_row As Integer, ByVal x0 As Double, ByVal y0 As Double) As Double
        Dim hDwg As Integer = Cad1.hDwg
        Dim hs As Double = Val(Beamstory.txthf.Text)
        Dim vs As Double = Val(Beamstory.txtvf.Text)
        Dim h As Double = beam_text_height()
        Dim beams As List(Of Integer) = dg1_row_beams(i_row)
        Dim n As Integer = beams.Count
        ' A row with no beams draws nothing and returns 0.
        If n = 0 Then Return 0
        ' Positions are in cm along the line and up from its top face; X and Y map them to drawing
        ' coordinates with the two scales.
        Dim X As Func(Of Double, Double) = Function(v) x0 + v * hs
        Dim Y As Func(Of Double, Double) = Function(v) y0 + v * vs
        ' Arrays are 1-based by span, and xs(j) is the cumulative x of span j's start support
        ' centre. Example: spans 500 and 400 give xs of 0, 500 and 900.
        Dim xs(n + 1), L(n + 1), bs(n + 1), be(n + 1), a_s(n + 1), a_e(n + 1) As Double
        Dim i, j, hEnt As Integer
        For j = 1 To n
            i = beams(j - 1)
            L(j) = Val(BeamLine(i, 21))
            xs(j + 1) = xs(j) + L(j)
            support_widths(i, bs(j), be(j), a_s(j), a_e(j))
        Next
        Dim i1 As Integer = beams(0)
        ' The covers of the first beam serve the whole line.
        Dim ct As Double = Val(BeamLine(i1, 19))
        Dim cb As Double = Val(BeamLine(i1, 20))
        ' The continuous bars start cover 20 inside the outer face of the first under column and
        ' end the same distance inside the last one.
        Dim x_first As Double = -bs(1) / 2 + cb
        Dim x_last As Double = xs(n + 1) + be(n) / 2 - cb
        Dim phi_st As Double = Val(Beamstory.txtphikh.Text) / 10

        CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Text")
        ' Title: the row label from DG1 cell 0 and the story, above the start of the line.
        CadApi.CadAddText2(hDwg, Beamstory.DG1.Rows(i_row).Cells(0).Value & "  " & BeamLine(i1, 2), X(x_first), Y(0) + 3.5 * h, 0, 0, 1.5 * h, 0.8, 0, 0)

        Dim cuts_top As New List(Of Double), cuts_bot As New List(Of Double)
        ' Bottom bars are cut at each inner support and top bars at the middle of each inner span.
        ' Example: spans 500, 400 and 600 cut the bottom at 500 and 900 and the top at 700.
        For j = 2 To n
            cuts_bot.Add(xs(j))
            If j < n Then cuts_top.Add(xs(j) + L(j) / 2)
        Next
        ' Top bars sit at cover 19 under the top face and step down; bottom bars sit at cover 20
        ' above the first beam's bottom and step up.
        draw_overall_bar(BeamLine(i1, 71), x_first, x_last, -ct, -1, cuts_top, True, X, Y)
        draw_overall_bar(BeamLine(i1, 72), x_first, x_last, cb - Val(BeamLine(i1, 17)), 1, cuts_bot, False, X, Y)

        For j = 1 To n
            i = beams(j - 1)
            Dim D As Double = Val(BeamLine(i, 17))
            Dim B As Double = Val(BeamLine(i, 18))
            ' fs and fe are the faces of the under columns; the beam lines and stirrup zones run
            ' between them.
            Dim fs As Double = xs(j) + bs(j) / 2
            Dim fe As Double = xs(j + 1) - be(j) / 2
            Dim xm As Double = xs(j) + L(j) / 2

            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Beam")
            CadApi.CadAddLine(hDwg, X(fs), Y(0), 0, X(fe), Y(0), 0)
            CadApi.CadAddLine(hDwg, X(fs), Y(-D), 0, X(fe), Y(-D), 0)
            ' A crossing beam is drawn when BeamLine 80 is yes: 81 is its centre from the span's
            ' start support, 82 its width, and 83 its depth down from the top.
            If BeamLine(i, 80) = "yes" Then
                Dim xc As Double = xs(j) + Val(BeamLine(i, 81))
                Dim w2 As Double = Val(BeamLine(i, 82)) / 2
                CadClearVertices()
                CadAddVertex(X(xc - w2), Y(0), 0)
                CadAddVertex(X(xc - w2), Y(-Val(BeamLine(i, 83))), 0)
                CadAddVertex(X(xc + w2), Y(-Val(BeamLine(i, 83))), 0)
                CadAddVertex(X(xc + w2), Y(0), 0)
                CadAddPolyline(hDwg, 0, 0)
            End If

            ' The columns at its start, and at its end for the last span: the one under the beam
            ' down one depth, the one over it up one depth.
            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_column")
            For Each sup As Double() In If(j = n, {New Double() {xs(j), bs(j), a_s(j)}, New Double() {xs(j + 1), be(j), a_e(j)}}, {New Double() {xs(j), bs(j), a_s(j)}})
                For Each side As Integer In {-1, 1}
                    ' Zero widths are skipped; each column is drawn as its two side lines.
                    If sup(1) > 0 Then CadApi.CadAddLine(hDwg, X(sup(0) + side * sup(1) / 2), Y(0), 0, X(sup(0) + side * sup(1) / 2), Y(-2 * D), 0)
                    If sup(2) > 0 Then CadApi.CadAddLine(hDwg, X(sup(0) + side * sup(2) / 2), Y(-D), 0, X(sup(0) + side * sup(2) / 2), Y(D), 0)
                Next
            Next

            ' End extras at an inner support are labelled only on the span after it, unless
            ' chk_taghviati_both is checked; the last span labels its end in every case.
            Dim label_end As Boolean = j = n Or Beamstory.chk_taghviati_both.Checked
            Dim L61 As Double = Val(BeamLine(i, 61))
            Dim L62 As Double = Val(BeamLine(i, 62))
            Dim L63 As Double = Val(BeamLine(i, 63))
            ' Extra bars lie 3 cm inside the continuous rows.
            Dim y_t2 As Double = -ct - 3
            Dim y_b2 As Double = -D + cb + 3
            Dim yt_txt As Double = Y(0) + 0.5 * h
            Dim yb_txt As Double = Y(-D) - 0.5 * h
            ' Start extras run over L61 from the support centre, or from the line's first bar end
            ' with a hook. End extras run from L63 before the far support centre to it, or to the
            ' line's last bar end with a hook.
            draw_extra_bar(BeamLine(i, 54), If(j = 1, x_first, xs(j)), xs(j) + L61, y_t2, -1, j = 1, False, True, yt_txt, X, Y)
            draw_extra_bar(BeamLine(i, 58), xs(j + 1) - L63, If(j = n, x_last, xs(j + 1)), y_t2, -1, False, j = n, label_end, yt_txt, X, Y)
            ' The mid-span top extra covers the middle half of the span, L/4 from each support
            ' centre.
            draw_extra_bar(BeamLine(i, 56), xs(j) + L(j) / 4, xs(j + 1) - L(j) / 4, y_t2, -1, False, False, True, yt_txt, X, Y)
            draw_extra_bar(BeamLine(i, 55), If(j = 1, x_first, xs(j)), xs(j) + L61, y_b2, 1, j = 1, False, True, yb_txt, X, Y)
            draw_extra_bar(BeamLine(i, 59), xs(j + 1) - L63, If(j = n, x_last, xs(j + 1)), y_b2, 1, False, j = n, label_end, yb_txt, X, Y)
            ' The mid-span bottom extra runs from the line's start to x = L62 in the first span,
            ' ends at the line's end in the last span, and is centred on the span otherwise. L62
            ' works as an absolute x in the first span because xs(1) is 0.
            If j = 1 Then
                draw_extra_bar(BeamLine(i, 57), x_first, L62, y_b2, 1, True, False, True, yb_txt, X, Y)
            ElseIf j = n Then
                draw_extra_bar(BeamLine(i, 57), xs(j + 1) - L62, x_last, y_b2, 1, False, True, True, yb_txt, X, Y)
            Else
                draw_extra_bar(BeamLine(i, 57), xm - L62 / 2, xm + L62 / 2, y_b2, 1, False, False, True, yb_txt, X, Y)
            End If

            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Bars_toptext")
            ' Each span's continuous bar texts are written at its middle, above and below the
            ' beam.
            CadApi.CadAddText2(hDwg, BeamLine(i, 71), X(xm), Y(0) + 2 * h, 0, 1, h, 0.8, 0, 0)
            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Bars_bottext")
            CadApi.CadAddText2(hDwg, BeamLine(i, 72), X(xm), Y(-D) - 2 * h, 0, 7, h, 0.8, 0, 0)

            ' The stirrups, evenly over each zone, no further apart than the zone's spacing.
            Dim z1 As Double = zone_length(BeamLine(i, 65), fe - fs)
            Dim z3 As Double = zone_length(BeamLine(i, 67), fe - fs)
            ' Stirrup length is the perimeter inside the covers plus two 135° hooks. Example:
            ' 30x60 with covers of 5 gives 2 x (20 + 50) = 140 plus the hooks.
            Dim L_st As Double = 2 * (B - 2 * cb + D - ct - cb) + 2 * hook135(phi_st)
            Dim zones(,) As Double = {{fs, fs + z1, Val(BeamLine(i, 68))}, {fs + z1, fe - z3, Val(BeamLine(i, 69))}, {fe - z3, fe, Val(BeamLine(i, 70))}}
            For z As Integer = 0 To 2
                Dim za As Double = zones(z, 0)
                Dim zb As Double = zones(z, 1)
                Dim s As Double = zones(z, 2)
                ' A zone with no spacing or no length is skipped.
                If s <= 0 Or zb <= za Then Continue For
                ' Rounding before Ceiling keeps 7.001 from becoming 8. Example: a zone of 91 at
                ' 12.8 gives 7.11, so 8 stirrups 11.375 apart, half a gap from each end.
                Dim cnt As Integer = Math.Ceiling(Round((zb - za) / s, 2))
                CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Links")
                For k As Integer = 0 To cnt - 1
                    Dim xk As Double = za + (k + 0.5) * (zb - za) / cnt
                    CadApi.CadAddLine(hDwg, X(xk), Y(-ct), 0, X(xk), Y(cb - D), 0)
                Next
                bar_list_add(phi_st, cnt, L_st)
                ' The count is written in front of the text only when Cfk_nkh is checked.
                CadApi.CadAddText2(hDwg, If(Beamstory.Cfk_nkh.Checked, cnt & " ", "") & Beamstory.co_shearbar_sign.Text & Val(Beamstory.txtphikh.Text) & "@" & s, X((za + zb) / 2), Y(-D) - 3.5 * h, 0, 7, h, 0.8, 0, 0)
            Next

            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_beam_name")
            CadApi.CadAddText2(hDwg, BeamLine(i, 1) & "  " & beam_size_text(i), X(xm), Y(-D) - 5 * h, 0, 7, h, 0.8, 0, 0)

            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Dimension")
            ' Each span is dimensioned centre to centre, below the columns.
            CadAddDimPoint(0, X(xs(j)), Y(-2 * D) - 6.5 * h, 0)
            CadAddDimPoint(1, X(xs(j + 1)), Y(-2 * D) - 6.5 * h, 0)
            CadAddDimPoint(2, X(xs(j)), Y(-2 * D) - 6.5 * h, 0)
            hEnt = CadAddDim(hDwg, 1)
            CadDimPutText(hEnt, L(j))
        Next
        ' The drawn length runs from the first to the last bar end, scaled.
        Return (x_last - x_first) * hs
    End Function

    ''' <summary>"BxD", or "DxB" when comboroyebeam reads HxW.</summary>
    Function beam_size_text(ByVal i As Integer) As String
        If Beamstory.comboroyebeam.Text = "HxW" Then Return BeamLine(i, 17) & "x" & BeamLine(i, 18)
        Return BeamLine(i, 18) & "x" & BeamLine(i, 17)
    End Function

    ''' <summary>
    ''' The continuous bars of text t from xa to xb at y, cut at cuts: each piece laps the next
    ''' over the cut by the lap of its diameter and lies one bar inward (dir -1 down for the top
    ''' bars, 1 up for the bottom ones), with 90° hooks inward at both ends of the line.
    ''' </summary>
    Private Sub draw_overall_bar(ByVal t As String, ByVal xa As Double, ByVal xb As Double, ByVal y As Double, ByVal dir As Integer, ByVal cuts As List(Of Double), ByVal top As Boolean, ByVal X As Func(Of Double, Double), ByVal Y_ As Func(Of Double, Double))
        Dim hDwg As Integer = Cad1.hDwg
        Dim db As Double = bar_phi(t)
        ' A text without the sign gives db 0 and a bar count of 0, so its pieces are drawn but
        ' nothing is listed.
        Dim lap As Double = overlap_length(db, top)
        Dim hook As Double = hook90(db)
        Dim a As Double = xa
        For k As Integer = 0 To cuts.Count
            Dim b As Double = xb
            If k < cuts.Count Then b = cuts(k) + lap / 2
            ' Odd pieces lie 2 db inward, so the laps show side by side.
            Dim yk As Double = y + dir * (k Mod 2) * 2 * db
            Dim L_bar As Double = b - a
            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Bars")
            CadApi.CadAddLine(hDwg, X(a), Y_(yk), 0, X(b), Y_(yk), 0)
            ' Only the first and last pieces get hooks, and their listed length includes them.
            If k = 0 Then
                CadApi.CadAddLine(hDwg, X(a), Y_(yk), 0, X(a), Y_(yk + dir * hook), 0)
                L_bar += hook
            End If
            If k = cuts.Count Then
                CadApi.CadAddLine(hDwg, X(b), Y_(yk), 0, X(b), Y_(yk + dir * hook), 0)
                L_bar += hook
            Else
                CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Bars_dim")
                CadApi.CadAddText2(hDwg, "Lap=" & lap, X(cuts(k)), Y_(y + dir * 2 * db) + dir * beam_text_height(), 0, 4, 0.8 * beam_text_height(), 0.8, 0, 0)
                a = cuts(k) - lap / 2
            End If
            ' Each piece is listed with the text's bar count.
            bar_list_add(db, bar_count(t), L_bar)
        Next
    End Sub

    ''' <summary>
    ''' One extra bar of text t from xa to xb at y, with a 90° hook inward (dir) at xa or xb when
    ''' hook_a or hook_b, and when label its text and length at y_text, over the beam for the top
    ''' bars and under it for the bottom ones. A text of 0 draws nothing.
    ''' </summary>
    Private Sub draw_extra_bar(ByVal t As String, ByVal xa As Double, ByVal xb As Double, ByVal y As Double, ByVal dir As Integer, ByVal hook_a As Boolean, ByVal hook_b As Boolean, ByVal label As Boolean, ByVal y_text As Double, ByVal X As Func(Of Double, Double), ByVal Y_ As Func(Of Double, Double))
        ' A text of 0 or an empty text returns here; an area text such as 3.07cm^2 is drawn but
        ' lists nothing, since it has no bar count.
        If Val(t) = 0 Then Return
        Dim hDwg As Integer = Cad1.hDwg
        Dim db As Double = bar_phi(t)
        Dim hook As Double = hook90(db)
        Dim L_bar As Double = xb - xa
        CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Bars")
        CadApi.CadAddLine(hDwg, X(xa), Y_(y), 0, X(xb), Y_(y), 0)
        If hook_a Then
            CadApi.CadAddLine(hDwg, X(xa), Y_(y), 0, X(xa), Y_(y + dir * hook), 0)
            L_bar += hook
        End If
        If hook_b Then
            CadApi.CadAddLine(hDwg, X(xb), Y_(y), 0, X(xb), Y_(y + dir * hook), 0)
            L_bar += hook
        End If
        bar_list_add(db, bar_count(t), L_bar)
        If label Then
            CadApi.CadSetCurLayerByName(hDwg, If(dir < 0, "ECD_Beam_Bars_toptext", "ECD_Beam_Bars_bottext"))
            ' The label gives the text and the length including hooks, rounded.
            CadApi.CadAddText2(hDwg, t & " L=" & Round(L_bar), X((xa + xb) / 2), y_text, 0, If(dir < 0, 1, 7), beam_text_height(), 0.8, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Draws the section of beam i, txtsf times its size, with its bottom-left corner at (x, y):
    ''' the outline; the stirrup (Ø txtphikh) with its 135° hooks; the continuous bars (71 top,
    ''' 72 bottom) in the outer rows and, in the rows inside them, as many extra bars as the most
    ''' the beam has (54/56/58 top, 55/57/59 bottom); the side bars of Ø txt_side_dia, one a side,
    ''' when the depth reaches txt_side_depth; the title with the section number (74) and size;
    ''' the bar and stirrup texts; and with chk_draw_overlap_dim the width, depth and top cover.
    ''' Covers 19 and 20 are to the bars' centres; the sides take 20.
    ''' </summary>
    Sub draw_beam_section_madule(ByVal i As Integer, ByVal x As Double, ByVal y As Double)
        Dim hDwg As Integer = Cad1.hDwg
        Dim sf As Double = Val(Beamstory.txtsf.Text)
        Dim h As Double = beam_text_height()
        Dim D As Double = Val(BeamLine(i, 17))
        Dim B As Double = Val(BeamLine(i, 18))
        Dim ct As Double = Val(BeamLine(i, 19))
        Dim cb As Double = Val(BeamLine(i, 20))
        Dim phi_st As Double = Val(Beamstory.txtphikh.Text) / 10
        Dim phi_t As Double = bar_phi(BeamLine(i, 71))
        Dim phi_b As Double = bar_phi(BeamLine(i, 72))
        Dim hEnt As Integer
        Dim texts As New List(Of String)

        CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Beam")
        CadClearVertices()
        CadAddVertex(x, y, 0)
        CadAddVertex(x + B * sf, y, 0)
        CadAddVertex(x + B * sf, y + D * sf, 0)
        CadAddVertex(x, y + D * sf, 0)
        CadAddPolyline(hDwg, 0, 1)

        ' The stirrup round the bars, its two 135° hooks into the core from the top-left corner.
        Dim xl As Double = x + (cb - phi_b / 2 - phi_st / 2) * sf
        ' The sides and bottom use cover 20 and the bottom bar diameter, and the top uses 19 and
        ' the top diameter; the stirrup centre line lies half a bar and half a stirrup outside the
        ' bar centres. Example: cover 5, Ø16 bars and a Ø10 stirrup give 5 - 0.8 - 0.5 = 3.7.
        Dim xr As Double = x + B * sf - (cb - phi_b / 2 - phi_st / 2) * sf
        Dim yl As Double = y + (cb - phi_b / 2 - phi_st / 2) * sf
        Dim yt As Double = y + D * sf - (ct - phi_t / 2 - phi_st / 2) * sf
        ' Each 135° hook is drawn as a 45° line, so its run along each axis is its length over
        ' root 2, scaled.
        Dim hk As Double = hook135(phi_st) * sf / Sqrt(2)
        CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Links")
        CadClearVertices()
        CadAddVertex(xl, yl, 0)
        CadAddVertex(xr, yl, 0)
        CadAddVertex(xr, yt, 0)
        CadAddVertex(xl, yt, 0)
        CadAddPolyline(hDwg, 0, 1)
        ' The two hooks start one stirrup diameter from the top-left corner, one down the side and
        ' one along the top.
        CadApi.CadAddLine(hDwg, xl, yt - phi_st * sf, 0, xl + hk, yt - phi_st * sf - hk, 0)
        CadApi.CadAddLine(hDwg, xl + phi_st * sf, yt, 0, xl + phi_st * sf + hk, yt - hk, 0)
        ' The stirrup text gives the three zone spacings in order: start, middle, end.
        CadApi.CadAddText2(hDwg, Beamstory.co_shearbar_sign.Text & Val(Beamstory.txtphikh.Text) & "@" & BeamLine(i, 68) & "/" & BeamLine(i, 69) & "/" & BeamLine(i, 70), x, y - 1.5 * h, 0, 6, h, 0.8, 0, 0)

        ' The bars, each row spread between the side covers.
        CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Bars")
        ' Only one row of extras is shown per face: the text with the most bars among start,
        ' middle and end.
        Dim top_extra As String = most_bars(BeamLine(i, 54), BeamLine(i, 56), BeamLine(i, 58))
        Dim bot_extra As String = most_bars(BeamLine(i, 55), BeamLine(i, 57), BeamLine(i, 59))
        ' Continuous top bars sit at cover 19 from the top, with the top extras 3 cm lower;
        ' continuous bottom bars sit at cover 20, with the bottom extras 3 cm higher. Every row is
        ' spread between the side covers.
        section_bar_row(bar_count(BeamLine(i, 71)), phi_t, x + cb * sf, x + (B - cb) * sf, y + (D - ct) * sf, sf)
        section_bar_row(bar_count(top_extra), bar_phi(top_extra), x + cb * sf, x + (B - cb) * sf, y + (D - ct - 3) * sf, sf)
        section_bar_row(bar_count(BeamLine(i, 72)), phi_b, x + cb * sf, x + (B - cb) * sf, y + cb * sf, sf)
        section_bar_row(bar_count(bot_extra), bar_phi(bot_extra), x + cb * sf, x + (B - cb) * sf, y + (cb + 3) * sf, sf)
        ' With two bars in a row, section_bar_row places them at the two side covers.
        If D >= Val(Beamstory.txt_side_depth.Text) Then
            section_bar_row(2, Val(Beamstory.txt_side_dia.Text) / 10, x + cb * sf, x + (B - cb) * sf, y + D / 2 * sf, sf)
            CadApi.CadAddText2(hDwg, "2" & Beamstory.co_mainbar_sign.Text & Val(Beamstory.txt_side_dia.Text), x + B * sf + h, y + D / 2 * sf, 0, 3, h, 0.8, 0, 0)
        End If

        ' The texts beside the section: the top bars down from the top, the bottom ones up from
        ' the bottom, the extras with where they lie.
        CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Bars_toptext")
        texts.Add(BeamLine(i, 71))
        If Val(BeamLine(i, 54)) <> 0 Then texts.Add("+" & BeamLine(i, 54) & " (start)")
        If Val(BeamLine(i, 56)) <> 0 Then texts.Add("+" & BeamLine(i, 56) & " (middle)")
        If Val(BeamLine(i, 58)) <> 0 Then texts.Add("+" & BeamLine(i, 58) & " (end)")
        For k As Integer = 0 To texts.Count - 1
            CadApi.CadAddText2(hDwg, texts(k), x + B * sf + h, y + D * sf - k * 1.5 * h, 0, 6, h, 0.8, 0, 0)
        Next
        texts.Clear()
        CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Bars_bottext")
        texts.Add(BeamLine(i, 72))
        If Val(BeamLine(i, 55)) <> 0 Then texts.Add("+" & BeamLine(i, 55) & " (start)")
        If Val(BeamLine(i, 57)) <> 0 Then texts.Add("+" & BeamLine(i, 57) & " (middle)")
        If Val(BeamLine(i, 59)) <> 0 Then texts.Add("+" & BeamLine(i, 59) & " (end)")
        For k As Integer = 0 To texts.Count - 1
            CadApi.CadAddText2(hDwg, texts(k), x + B * sf + h, y + k * 1.5 * h, 0, 0, h, 0.8, 0, 0)
        Next

        CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Text")
        CadApi.CadAddText2(hDwg, "Section " & BeamLine(i, 74) & " : " & beam_size_text(i), x, y + D * sf + 1.5 * h, 0, 0, 1.5 * h, 0.8, 0, 0)

        If Beamstory.chk_draw_overlap_dim.Checked Then
            Dim c As Double = ct
            ' The cover dimension shows Mazrab_B of cover 19 when txt_c_round is not 0.
            If Val(Beamstory.txt_c_round.Text) <> 0 Then c = Mazrab_B(ct, Val(Beamstory.txt_c_round.Text))
            CadApi.CadSetCurLayerByName(hDwg, "ECD_Beam_Dimension")
            CadAddDimPoint(0, x, y - 3.5 * h, 0)
            CadAddDimPoint(1, x + B * sf, y - 3.5 * h, 0)
            CadAddDimPoint(2, x, y - 3.5 * h, 0)
            hEnt = CadAddDim(hDwg, 1)
            CadDimPutText(hEnt, B)
            CadAddDimPoint(0, x - 2 * h, y, 0)
            CadAddDimPoint(1, x - 2 * h, y + D * sf, 0)
            CadAddDimPoint(2, x - 2 * h, y, 0)
            hEnt = CadAddDim(hDwg, 2)
            CadDimPutText(hEnt, D)
            CadAddDimPoint(0, x - h, y + (D - ct) * sf, 0)
            CadAddDimPoint(1, x - h, y + D * sf, 0)
            CadAddDimPoint(2, x - h, y + (D - ct) * sf, 0)
            hEnt = CadAddDim(hDwg, 2)
            CadDimPutText(hEnt, c)
        End If
    End Sub

    ''' <summary>Of the bar texts given, the one with the most bars ("" when none has bars).</summary>
    Private Function most_bars(ByVal ParamArray t() As String) As String
        Dim best As String = ""
        For Each s As String In t
            ' The strict comparison keeps the first of equal counts, and the empty start has count
            ' 0, so texts with no bars never win.
            If bar_count(s) > bar_count(best) Then best = s
        Next
        Return best
    End Function

    ''' <summary>n solid bars of Ø db cm, sf times, evenly from xa to xb at y (one bar in the middle).</summary>
    Private Sub section_bar_row(ByVal n As Integer, ByVal db As Double, ByVal xa As Double, ByVal xb As Double, ByVal y As Double, ByVal sf As Double)
        Dim hDwg As Integer = Cad1.hDwg
        If n = 0 Then Return
        For k As Integer = 0 To n - 1
            Dim xk As Double = (xa + xb) / 2
            ' Example: 3 bars from 5 to 25 sit at 5, 15 and 25.
            If n > 1 Then xk = xa + k * (xb - xa) / (n - 1)
            ' Each circle is added as a hatch path, and the single hatch after the loop fills them
            ' all with the Solid pattern from hatches.pat in the application folder.
            CadAddHatchPath(hDwg, CadAddCircle(hDwg, xk, y, 0, db / 2 * sf))
        Next
        CadAddHatch(hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 1, 0)
    End Sub
End Module
