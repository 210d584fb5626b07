' Builds a CAD sheet of slab reinforcement with one column of drawings per storey row in the slab
' form's story grid. draw_slab drives it and must run its steps in this order. It reads the frame
' size and gap, opens a new drawing with its layers, empties and refills the top and bottom
' additional-bar tables from the grid, and fixes the section cuts A1-A2 and B1-B2. Only then does
' it call the drawing routines, which read those cuts and sizes from the module fields. Each
' storey's plan and additional bars sit at x = -(k+1)(frame width + gap), and for all but the last
' row two sections sit one frame above. The slab layers are then scaled by 0.01 about the origin.
Imports System.Math

Module slab_draw
    ''' <summary>
    ''' Shared state set by draw_slab. S_Hkadr and S_Wkadr are the frame height and width, and
    ''' disbetweenboarde is the gap between frames, each being the form's value times 100.
    ''' DrawAx1_tirrizi_slab and Draw_section_slab read them, so draw_slab sets them first.
    ''' draw_slab declares local x0_slab and Y0_slab, which hide the module fields of those names.
    ''' </summary>
    Dim x0_slab, y0_slab, f_nbartop, f_nbarbot, f_dbartop, f_dbarbot, S_Hkadr, S_Wkadr, disbetweenboarde, dis_bartop As Double
    Dim dis_barbot, dia_taghviat_top, dia_taghviat_bot As Double
    Dim Goalstoryname As String
    ''' <summary>
    ''' Extent of the column and beam end points in plan, used only to place the default cuts.
    ''' </summary>
    Dim maxy, maxx, minx, miny As Double
    ''' <summary>
    ''' Plan end points of the two section cuts. Point holds Integer coordinates, so the Val results
    ''' assigned in draw_slab are rounded to whole units.
    ''' </summary>
    Dim A1, A2, B1, B2 As Point

    Dim m_Points() As PointF = New PointF(-1) {}

    Sub draw_slab()


        slab.UseWaitCursor = True

        S_Hkadr = Val(slab.txtkadrh.Text) * 100
        S_Wkadr = Val(slab.txtkadrw.Text) * 100
        disbetweenboarde = Val(slab.txtkadrdist.Text) * 100

        ' Starts a new drawing, so every run draws into an empty one.
        CadFileNew(Cad1.hDwg, Cad1.hVecWnd)


        ' Layers are added before anything is drawn, because the drawing routines and Scale1_slab
        ' select them by name.
        CadAddLayer(Cad1.hDwg, "ECD_slab", 3)
        CadAddLayer(Cad1.hDwg, "ECD_slab_slab", 32)
        CadAddLayer(Cad1.hDwg, "ECD_slab_openinghatch", 131)
        CadAddLayer(Cad1.hDwg, "ECD_slab_dimension")
        CadAddLayer(Cad1.hDwg, "ECD_slab_axe", 30)
        CadAddLayer(Cad1.hDwg, "ECD_slab_sectionline", 32)
        CadAddLayer(Cad1.hDwg, "ECD_slab_text")

        CadAddLayer(Cad1.hDwg, "ECD_slab_BarTOP_A", 10)
        CadAddLayer(Cad1.hDwg, "ECD_slab_BarBOT_A", 10)
        CadAddLayer(Cad1.hDwg, "ECD_slab_BarTOP_B", 10)
        CadAddLayer(Cad1.hDwg, "ECD_slab_BarBOT_B", 10)
        CadAddLayer(Cad1.hDwg, "ECD_slab_BarTOP_O", 10)
        CadAddLayer(Cad1.hDwg, "ECD_slab_BarBOT_O", 10)

        ' The beam layers take their colours from combo boxes on the Beamstory form; z is the beam
        ' colour converted to Single.
        Dim z = CSng(Beamstory.comcolc8.Text)
        Dim linet = 21
        CadAddLayer(Cad1.hDwg, "ECD_Beam_Beam", z)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_column", 52)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_column_name", 52)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_beam_name", 52)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_Bars", Beamstory.combarlc8.Text)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_Bars_toptext", Beamstory.combarlc8.Text)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_Bars_bottext", Beamstory.combarlc8.Text)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_Bars_dim", Beamstory.combarlc8.Text)


        CadAddLayer(Cad1.hDwg, "ECD_Beam_tie", linet)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_dir", 40)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_Links", Beamstory.combardc8.Text)

        CadAddLayer(Cad1.hDwg, "ECD_Beam_Dimension", Beamstory.comdimc8.Text)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_Listofer", Beamstory.Comlisto8.Text)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_Text", 0)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_Text_dimention", 0)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_axe", 150)
        CadAddLayer(Cad1.hDwg, "ECD_Beam_axe2", 250)


        ' Empties the top additional-bar table up to its current count, columns 1 to 11. Every
        ' drawing loop skips a record whose column 1 is Nothing, so records left from an earlier
        ' run drop out.
        For i As Integer = 0 To slab_nConcSlabDesign2_top
            For ii As Integer = 1 To 11
                slab_ConcSlabDesign2_top(i, ii) = Nothing

            Next ii
        Next i


        ' The count is zeroed only after the loop above has used the old value as its bound.
        slab_nConcSlabDesign2_top = 0
        For i = 0 To slab_nConcSlabDesign2_bot
            For ii As Integer = 1 To 11
                slab_ConcSlabDesign2_Bot(i, ii) = Nothing
            Next ii
        Next i
        slab_nConcSlabDesign2_bot = 0
        ' For each storey row, cells 0 to 2 give the top spacing, the top diameter and
        ' dia_taghviat_top, and cells 3 to 5 give the same for the bottom, each divided by 10. The
        ' row header, upper-cased, is the storey name that every later match compares with.
        For i = 0 To slab.DG_story.RowCount - 1

            Goalstoryname = slab.DG_story.Rows(i).HeaderCell.Value.ToString.ToUpper
            dis_bartop = Val(slab.DG_story.Rows(i).Cells(0).Value) / 10
            f_dbartop = Val(slab.DG_story.Rows(i).Cells(1).Value) / 10
            dia_taghviat_top = Val(slab.DG_story.Rows(i).Cells(2).Value) / 10
            dis_barbot = Val(slab.DG_story.Rows(i).Cells(3).Value) / 10
            f_dbarbot = Val(slab.DG_story.Rows(i).Cells(4).Value) / 10
            dia_taghviat_bot = Val(slab.DG_story.Rows(i).Cells(5).Value) / 10

            ' The second argument is the bar's cross-section area, PI d²/4. For example, a grid
            ' diameter of 12 gives d = 1.2 and an area of about 1.131.
            slab_ConcSlabDesign2_top_sub(dis_bartop, PI * f_dbartop ^ 2 / 4, Goalstoryname, dia_taghviat_top)
            slab_ConcSlabDesign2_Bot_sub(dis_barbot, PI * f_dbarbot ^ 2 / 4, Goalstoryname, dia_taghviat_bot)
        Next i

        '------------------------------------


        maxy = 0
        ' The extent starts at a maximum of 0 and a minimum of 1000. It is widened by every column
        ' point (columns 7 and 8 as x and y) and by both ends of every beam (columns 7-8 and
        ' 9-10).
        maxx = 0
        miny = 1000
        minx = 1000
        For i = 1 To _Data.nCol
            If Val(_Data.ColumnLine(i, 8)) >= maxy Then maxy = Val(_Data.ColumnLine(i, 8))
            If Val(_Data.ColumnLine(i, 7)) >= maxx Then maxx = Val(_Data.ColumnLine(i, 7))

            If Val(_Data.ColumnLine(i, 8)) <= miny Then miny = Val(_Data.ColumnLine(i, 8))
            If Val(_Data.ColumnLine(i, 7)) <= minx Then minx = Val(_Data.ColumnLine(i, 7))

        Next

        For i = 1 To _Data.nBeam
            If Math.Max(Val(_Data.BeamLine(i, 8)), Val(_Data.BeamLine(i, 10))) >= maxy Then maxy = Math.Max(Val(_Data.BeamLine(i, 8)), Val(_Data.BeamLine(i, 10)))
            If Math.Max(Val(_Data.BeamLine(i, 7)), Val(_Data.BeamLine(i, 9))) >= maxx Then maxx = Math.Max(Val(_Data.BeamLine(i, 7)), Val(_Data.BeamLine(i, 9)))

            If Math.Min(Val(_Data.BeamLine(i, 8)), Val(_Data.BeamLine(i, 10))) <= miny Then miny = Math.Min(Val(_Data.BeamLine(i, 8)), Val(_Data.BeamLine(i, 10)))
            If Math.Min(Val(_Data.BeamLine(i, 7)), Val(_Data.BeamLine(i, 9))) <= minx Then minx = Math.Min(Val(_Data.BeamLine(i, 7)), Val(_Data.BeamLine(i, 9)))

        Next
        ' Unless the user fixed the cuts, A runs horizontally 50 beyond the extent, one fifth of
        ' the height below the top. B runs vertically 50 beyond, one fifth of the width left of
        ' the right edge. For x from 0 to 1000 and y from 0 to 800, A goes from (-50, 640) to
        ' (1050, 640) and B from (800, -50) to (800, 850).
        If slab.chk_user_coordinate.Checked = False Then
            slab.txt_h_x1.Text = Math.Round(minx - 50, 2)
            slab.txt_h_x2.Text = Math.Round(maxx + 50, 2)
            slab.txt_h_y.Text = Math.Round(maxy - (maxy - miny) / 5, 2)


            slab.txt_v_y1.Text = Math.Round(miny - 50, 2)
            slab.txt_v_y2.Text = Math.Round(maxy + 50, 2)
            slab.txt_v_x.Text = Math.Round(maxx - (maxx - minx) / 5, 2)
        End If

        A1.X = Val(slab.txt_h_x1.Text)
        A1.Y = Val(slab.txt_h_y.Text)

        A2.X = Val(slab.txt_h_x2.Text)

        A2.Y = Val(slab.txt_h_y.Text)

        B1.X = Val(slab.txt_v_x.Text)
        B1.Y = Val(slab.txt_v_y1.Text)

        B2.X = Val(slab.txt_v_x.Text)
        B2.Y = Val(slab.txt_v_y2.Text)


        ' The plans are drawn only after A1 to B2 are set, because each plan shows the cuts.
        DrawAx1_tirrizi_slab(0, 0)

        Dim x0_slab As Double = 0
        Dim Y0_slab As Double = 0
        For i = 0 To slab.DG_story.RowCount - 1
            Goalstoryname = slab.DG_story.Rows(i).HeaderCell.Value.ToString.ToUpper
            ' Storey row k sits k+1 frames left of the origin, as in DrawAx1_tirrizi_slab, so its
            ' bars overlay its plan. With a frame width of 2000 and a gap of 500, row 0 is at
            ' -2500 and row 1 at -5000. The rebar routines use only x0_slab.
            x0_slab = x0_slab - S_Wkadr - disbetweenboarde
            Y0_slab = 0


            ' The A, B and NONE records are drawn by three routines on separate layers. Their
            ' geometry is the same, except that the A routine shifts its labels by 5.
            SlabAdditionalRebar_A(x0_slab, Y0_slab, Goalstoryname)
            SlabAdditionalRebar_B(x0_slab, Y0_slab, Goalstoryname)

            SlabAdditionalRebar_Other(x0_slab, Y0_slab, Goalstoryname) ''add for not banding
        Next

        x0_slab = 0
        Y0_slab = 0
        ' The loop runs to RowCount - 2, so the grid's last row gets no section. The section
        ' frames sit one frame height plus the gap above the plans.
        For i = 0 To slab.DG_story.RowCount - 2

            Goalstoryname = slab.DG_story.Rows(i).HeaderCell.Value.ToString.ToUpper

            ' The diameters are divided by 10 here as above, and the section labels multiply by 10
            ' to show the grid value again.
            dis_bartop = Val(slab.DG_story.Rows(i).Cells(0).Value) / 10
            f_dbartop = Val(slab.DG_story.Rows(i).Cells(1).Value) / 10


            dis_barbot = Val(slab.DG_story.Rows(i).Cells(3).Value) / 10
            f_dbarbot = Val(slab.DG_story.Rows(i).Cells(4).Value) / 10

            x0_slab = x0_slab - S_Wkadr - disbetweenboarde
            Y0_slab = S_Hkadr + disbetweenboarde
            Call Draw_section_slab(x0_slab, Y0_slab, Goalstoryname, dis_bartop, f_dbartop, dis_barbot, f_dbarbot)

        Next

        CadUpdate(Cad1.hDwg)
        ' Scales the slab layers and then the beam drawing by 0.01 about the origin, once
        ' everything is drawn. For example, a point at x = -2500 ends at -25.
        Scale1_slab(0.01)
        DrawM1.Scale1_beam(0.01) 'For Axe Drop


        ' Runs after the scaling so the view fits the final size.
        CadExecute(Cad1.hDwg, Cad1.hVecWnd, 102) 'ViewFit
        DrawM1.RefreshCad()
        CadRegen(Cad1.hDwg)


        Cad1.WindowState = FormWindowState.Maximized
        CadExecute(Cad1.hDwg, Cad1.hVecWnd, 111)
        CadPutLwDisplay(Cad1.hDwg, 1)


        slab.UseWaitCursor = False
        ' Closes the slab form once the drawing is shown in the maximised Cad1 window.
        slab.Close()
    End Sub


    Private Sub SlabAdditionalRebar_A(x0_slab As Double, Y0_slab As Double, StoryName As String)
        Dim N1 As Integer
        Dim d1, d2 As Double
        Dim d3, d4 As Double
        Dim d5, d6 As Double
        Dim d7, d8 As Double
        ' Offset of the bar line from the strip axis. The label sits at offset 28, two units
        ' nearer the axis, and is 15 high.
        Dim extention As Double = 30
        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_BarTOP_A")


        For i As Integer = 1 To slab_nConcSlabDesign2_top

            If slab_ConcSlabDesign2_top(i, 1) IsNot Nothing Then
                ' Column 11 must equal StoryName as upper-cased by draw_slab.
                If slab_ConcSlabDesign2_top(i, 11).ToUpper = StoryName Then

                    If slab_ConcSlabDesign2_top(i, 8).ToUpper = "A" Then

                        d1 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention, "x2_s")
                        d2 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention, "y2_s")

                        d3 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention, "x2_e")
                        d4 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention, "y2_e")

                        N1 = CadAddLine(Cad1.hDwg, x0_slab + d1, d2, 0, x0_slab + d3, d4, 0)


                        ' Recomputed at offset 28 only to place the label.
                        d1 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention - 2 * 1, "x2_s")
                        d2 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention - 2 * 1, "y2_s")

                        d3 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention - 2 * 1, "x2_e")
                        d4 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention - 2 * 1, "y2_e")
                        ' This is the length of the strip axis itself, not of the offset line,
                        ' shown times 0.01 to one decimal. A strip from (0,0) to (300,400) gives
                        ' 500, shown as L=5.
                        Dim l2 As Double = Math.Sqrt((Val(slab_ConcSlabDesign2_top(i, 7)) - Val(slab_ConcSlabDesign2_top(i, 5))) ^ 2 + (Val(slab_ConcSlabDesign2_top(i, 6)) - Val(slab_ConcSlabDesign2_top(i, 4))) ^ 2)
                        l2 = Math.Round(l2 * 0.01, 1)
                        ' The text is centred on the midpoint of the offset-28 line and moved 5
                        ' left for top A bars. The angle is Atan of the line's slope, so it lies
                        ' between -90 and 90 degrees and labels never read upside down. For a
                        ' vertical line the division gives an infinity, and Atan returns plus or
                        ' minus 90 degrees.
                        N1 = CadAddText2(Cad1.hDwg, "Top:" & slab_ConcSlabDesign2_top(i, 9) & ",L=" & l2, -5 + x0_slab + 0.5 * (d1 + d3), 0.5 * (d2 + d4), 0, 7, extention / 2, 0.8, Math.Atan((d4 - d2) / (d3 - d1)), 0)

                    End If
                End If
            End If
        Next

        ' The bottom records follow, on their own layer and on the opposite side of the strip.
        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_BarBOT_A")

        For i As Integer = 1 To slab_nConcSlabDesign2_bot

            If slab_ConcSlabDesign2_Bot(i, 1) IsNot Nothing Then
                If slab_ConcSlabDesign2_Bot(i, 11).ToUpper = StoryName Then
                    If slab_ConcSlabDesign2_Bot(i, 8).ToUpper = "A" Then

                        d5 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention, "x1_s")
                        d6 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention, "y1_s")

                        d7 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention, "x1_e")
                        d8 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention, "y1_e")

                        N1 = CadAddLine(Cad1.hDwg, x0_slab + d5, d6, 0, x0_slab + d7, d8, 0)


                        d5 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention - 2 * 1, "x1_s")
                        d6 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention - 2 * 1, "y1_s")

                        d7 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention - 2 * 1, "x1_e")
                        d8 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention - 2 * 1, "y1_e")

                        Dim l2 As Double = Math.Sqrt((Val(slab_ConcSlabDesign2_Bot(i, 7)) - Val(slab_ConcSlabDesign2_Bot(i, 5))) ^ 2 + (Val(slab_ConcSlabDesign2_Bot(i, 6)) - Val(slab_ConcSlabDesign2_Bot(i, 4))) ^ 2)

                        l2 = Math.Round(l2 * 0.01, 1)

                        ' The +5 mirrors the -5 of the top labels; the B and NONE labels have no
                        ' shift.
                        N1 = CadAddText2(Cad1.hDwg, "Bot.:" & slab_ConcSlabDesign2_Bot(i, 10) & ",L=" & l2, 5 + x0_slab + 0.5 * (d5 + d7), 0.5 * (d6 + d8), 0, 1, extention / 2, 0.8, Math.Atan((d8 - d6) / (d7 - d5)), 0)

                    End If
                End If
            End If
        Next


    End Sub


    ''' <summary>
    ''' Same drawing as SlabAdditionalRebar_A, for records marked B in column 8, on the B layers and
    ''' with the labels centred without the 5-unit shift.
    ''' </summary>
    Private Sub SlabAdditionalRebar_B(x0_slab As Double, Y0_slab As Double, StoryName As String)
        Dim N1 As Integer
        Dim d1, d2 As Double
        Dim d3, d4 As Double
        Dim d5, d6 As Double
        Dim d7, d8 As Double
        Dim extention As Double = 30
        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_BarTOP_B")


        For i As Integer = 1 To slab_nConcSlabDesign2_top

            If slab_ConcSlabDesign2_top(i, 1) IsNot Nothing Then
                If slab_ConcSlabDesign2_top(i, 11).ToUpper = StoryName Then

                    If slab_ConcSlabDesign2_top(i, 8).ToUpper = "B" Then


                        d1 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention, "x2_s")
                        d2 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention, "y2_s")

                        d3 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention, "x2_e")
                        d4 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention, "y2_e")

                        N1 = CadAddLine(Cad1.hDwg, x0_slab + d1, d2, 0, x0_slab + d3, d4, 0)


                        d1 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention - 2 * 1, "x2_s")
                        d2 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention - 2 * 1, "y2_s")

                        d3 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention - 2 * 1, "x2_e")
                        d4 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention - 2 * 1, "y2_e")
                        Dim l2 As Double = Math.Sqrt((Val(slab_ConcSlabDesign2_top(i, 7)) - Val(slab_ConcSlabDesign2_top(i, 5))) ^ 2 + (Val(slab_ConcSlabDesign2_top(i, 6)) - Val(slab_ConcSlabDesign2_top(i, 4))) ^ 2)
                        l2 = Math.Round(l2 * 0.01, 1)
                        N1 = CadAddText2(Cad1.hDwg, "Top:" & slab_ConcSlabDesign2_top(i, 9) & ",L=" & l2, x0_slab + 0.5 * (d1 + d3), 0.5 * (d2 + d4), 0, 7, extention / 2, 0.8, Math.Atan((d4 - d2) / (d3 - d1)), 0)

                    End If
                End If
            End If
        Next

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_BarBOT_B")

        For i As Integer = 1 To slab_nConcSlabDesign2_bot

            If slab_ConcSlabDesign2_Bot(i, 1) IsNot Nothing Then
                If slab_ConcSlabDesign2_Bot(i, 11).ToUpper = StoryName Then
                    If slab_ConcSlabDesign2_Bot(i, 8).ToUpper = "B" Then

                        d5 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention, "x1_s")
                        d6 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention, "y1_s")

                        d7 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention, "x1_e")
                        d8 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention, "y1_e")

                        N1 = CadAddLine(Cad1.hDwg, x0_slab + d5, d6, 0, x0_slab + d7, d8, 0)

                        d5 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention - 2 * 1, "x1_s")
                        d6 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention - 2 * 1, "y1_s")

                        d7 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention - 2 * 1, "x1_e")
                        d8 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention - 2 * 1, "y1_e")
                        Dim l2 As Double = Math.Sqrt((Val(slab_ConcSlabDesign2_Bot(i, 7)) - Val(slab_ConcSlabDesign2_Bot(i, 5))) ^ 2 + (Val(slab_ConcSlabDesign2_Bot(i, 6)) - Val(slab_ConcSlabDesign2_Bot(i, 4))) ^ 2)
                        l2 = Math.Round(l2 * 0.01, 1)
                        N1 = CadAddText2(Cad1.hDwg, "Bot.:" & slab_ConcSlabDesign2_Bot(i, 10) & ",L=" & l2, x0_slab + 0.5 * (d5 + d7), 0.5 * (d6 + d8), 0, 1, extention / 2, 0.8, Math.Atan((d8 - d6) / (d7 - d5)), 0)


                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same drawing for records whose column 8 is NONE, on the O layers.
    ''' </summary>
    Private Sub SlabAdditionalRebar_Other(x0_slab As Double, Y0_slab As Double, StoryName As String)
        Dim N1 As Integer
        Dim d1, d2 As Double
        Dim d3, d4 As Double
        Dim d5, d6 As Double
        Dim d7, d8 As Double
        Dim extention As Double = 30
        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_BarTOP_O")


        For i As Integer = 1 To slab_nConcSlabDesign2_top

            If slab_ConcSlabDesign2_top(i, 1) IsNot Nothing Then
                ' And evaluates both tests, so column 8 is upper-cased even for records of other
                ' storeys.
                If slab_ConcSlabDesign2_top(i, 8).ToUpper = "NONE" And slab_ConcSlabDesign2_top(i, 11).ToUpper = StoryName Then


                    d1 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention, "x2_s")
                    d2 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention, "y2_s")

                    d3 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention, "x2_e")
                    d4 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention, "y2_e")

                    N1 = CadAddLine(Cad1.hDwg, x0_slab + d1, d2, 0, x0_slab + d3, d4, 0)

                    d1 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention - 2 * 1, "x2_s")
                    d2 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention - 2 * 1, "y2_s")

                    d3 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention - 2 * 1, "x2_e")
                    d4 = safe_circle_line_intersection(slab_ConcSlabDesign2_top(i, 4), slab_ConcSlabDesign2_top(i, 5), slab_ConcSlabDesign2_top(i, 6), slab_ConcSlabDesign2_top(i, 7), extention - 2 * 1, "y2_e")
                    Dim l2 As Double = Math.Sqrt((Val(slab_ConcSlabDesign2_top(i, 7)) - Val(slab_ConcSlabDesign2_top(i, 5))) ^ 2 + (Val(slab_ConcSlabDesign2_top(i, 6)) - Val(slab_ConcSlabDesign2_top(i, 4))) ^ 2)
                    l2 = Math.Round(l2 * 0.01, 1)
                    N1 = CadAddText2(Cad1.hDwg, "Top:" & slab_ConcSlabDesign2_top(i, 9) & ",L=" & l2, x0_slab + 0.5 * (d1 + d3), 0.5 * (d2 + d4), 0, 7, extention / 2, 0.8, Math.Atan((d4 - d2) / (d3 - d1)), 0)

                End If
            End If
        Next

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_BarBOT_O")

        For i As Integer = 1 To slab_nConcSlabDesign2_bot

            If slab_ConcSlabDesign2_Bot(i, 1) IsNot Nothing Then
                If slab_ConcSlabDesign2_Bot(i, 8).ToUpper = "NONE" And slab_ConcSlabDesign2_Bot(i, 11).ToUpper = StoryName Then
                    d5 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention, "x1_s")
                    d6 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention, "y1_s")

                    d7 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention, "x1_e")
                    d8 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention, "y1_e")

                    N1 = CadAddLine(Cad1.hDwg, x0_slab + d5, d6, 0, x0_slab + d7, d8, 0)

                    d5 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention - 2 * 1, "x1_s")
                    d6 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention - 2 * 1, "y1_s")

                    d7 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention - 2 * 1, "x1_e")
                    d8 = safe_circle_line_intersection(slab_ConcSlabDesign2_Bot(i, 4), slab_ConcSlabDesign2_Bot(i, 5), slab_ConcSlabDesign2_Bot(i, 6), slab_ConcSlabDesign2_Bot(i, 7), extention - 2 * 1, "y1_e")
                    Dim l2 As Double = Math.Sqrt((Val(slab_ConcSlabDesign2_Bot(i, 7)) - Val(slab_ConcSlabDesign2_Bot(i, 5))) ^ 2 + (Val(slab_ConcSlabDesign2_Bot(i, 6)) - Val(slab_ConcSlabDesign2_Bot(i, 4))) ^ 2)
                    l2 = Math.Round(l2 * 0.01, 1)
                    N1 = CadAddText2(Cad1.hDwg, "Bot.:" & slab_ConcSlabDesign2_Bot(i, 10) & ",L=" & l2, x0_slab + 0.5 * (d5 + d7), 0.5 * (d6 + d8), 0, 1, extention / 2, 0.8, Math.Atan((d8 - d6) / (d7 - d5)), 0)

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws one storey's slab sections on the sheet at (x0_slab, Y0_slab): section A along A1-A2
    ''' in the upper part and section B along B1-B2 below it, both laid flat from the x of A1 so
    ''' that section A lines up with the plan. Each floor area is drawn at its own thickness; the
    ''' beams, the bottom additional bars and the thickness dimension go by the thickest floor.
    ''' </summary>
    Private Sub Draw_section_slab(x0_slab As Double, Y0_slab As Double, StoryName As String, dis_bartop As Double, f_dbartop As Double, dis_barbot As Double, f_dbarbot As Double)
        ' t is the thickness, from column 8, of the storey's thickest floor area. If the storey
        ' has none, t stays 0 and the section's bottom line coincides with its top.
        Dim t As Double = 0
        For i As Integer = 1 To _Data.nFloor
            If _Data.Floor(i, 2).ToUpper = StoryName Then t = Math.Max(t, Val(_Data.Floor(i, 8)))
        Next
        ' With a frame height of 2000 and Y0_slab = 2500, A's slab top is at 4000 and B's at 3200.
        ' Both start at x0_slab + A1.X, so a point at distance s along B is drawn at A1.X + s.
        Draw_section_cut("A", A1, A2, x0_slab + A1.X, Y0_slab + S_Hkadr * 0.75, StoryName, t, dis_bartop, f_dbartop, dis_barbot, f_dbarbot)
        Draw_section_cut("B", B1, B2, x0_slab + A1.X, Y0_slab + S_Hkadr * 0.35, StoryName, t, dis_bartop, f_dbartop, dis_barbot, f_dbarbot)
    End Sub

    ''' <summary>
    ''' One section along the cut C1-C2, its slab top at y0 and its start at x0: the slab bands,
    ''' the storey's beams the cut crosses, the top and bottom mesh with their labels, the
    ''' additional bars and the dimensions. An additional bar whose strip crosses the cut shows as
    ''' a dot; one whose strip runs along the cut, within half the strip's width, as a line.
    ''' </summary>
    Private Sub Draw_section_cut(SectionName As String, C1 As Point, C2 As Point, x0 As Double, y0 As Double, StoryName As String, t As Double, dis_bartop As Double, f_dbartop As Double, dis_barbot As Double, f_dbarbot As Double)
        Dim N1 As Integer
        ' Distances along the cut from C1 are the section's x, so a point s along the cut is drawn
        ' at x0 + s.
        Dim L As Double = length_line(C1, C2)
        ' Bar lines are drawn one cover inside the slab faces.
        Dim cover As Double = 2.5
        ' yb is the bottom of the thickest floor area. Beams hang from it and the bottom
        ' additional bars sit above it.
        Dim yb As Double = y0 - t
        ' D_max grows to the depth of the deepest beam crossed, and the bottom mesh label and the
        ' dimension chain go below it.
        Dim D_max As Double = t
        ' Distances along the cut where the dimension chain ticks: both ends and each beam.
        Dim stations As New List(Of Double) From {0, L}

        ' Each floor area of the storey over its stretches of the cut, at its own thickness with
        ' its top and bottom mesh: the cut is split where it crosses the area's sides, and a piece
        ' whose middle lies inside the area is slab.
        For i As Integer = 1 To _Data.nFloor
            ' Skips other storeys, openings and records with fewer than three vertices; column 21
            ' is the vertex count.
            If _Data.Floor(i, 2).ToUpper <> StoryName Or _Data.Floor(i, 3) = "OPENING" Or Val(_Data.Floor(i, 21)) < 3 Then Continue For
            Dim n As Integer = Val(_Data.Floor(i, 21))
            Dim tf As Double = Val(_Data.Floor(i, 8))
            ' Vertex k is in columns 22+2k and 23+2k, the same cells that DrawAx1_tirrizi_slab
            ' reads as 20+2k and 21+2k with k counting from 1.
            Dim pts(n - 1) As PointF
            Dim cuts As New List(Of Double) From {0, L}
            For k As Integer = 0 To n - 1
                pts(k) = New PointF(Val(_Data.Floor(i, 22 + 2 * k)), Val(_Data.Floor(i, 23 + 2 * k)))
            Next
            For k As Integer = 0 To n - 1
                ' Edges are rounded to integer Points for the intersection test, while
                ' PointInPolygon uses the unrounded vertices.
                Dim Q1 As Point = Point.Round(pts(k))
                Dim Q2 As Point = Point.Round(pts((k + 1) Mod n))
                ' The "is" call decides whether the edge crosses the cut, and the "La" result is
                ' used as the crossing's distance along the cut.
                If tow_line_segment_intersection(C1, C2, Q1, Q2, "is") = "True" Then cuts.Add(tow_line_segment_intersection(C1, C2, Q1, Q2, "La"))
            Next
            ' The sorted crossings split the cut into pieces. For example, a cut of 1000 crossing
            ' the area's sides at 200 and 700 gives 0, 200, 700 and 1000, with midpoints 100, 450
            ' and 850. Only 450 lies inside, so a band is drawn from 200 to 700.
            cuts.Sort()
            For k As Integer = 0 To cuts.Count - 2
                Dim sm As Double = (cuts(k) + cuts(k + 1)) / 2
                ' Zero-length pieces are skipped, as when the cut passes through a vertex and
                ' meets two edges at one distance. The midpoint is mapped back to plan by moving
                ' sm/L of the way from C1 to C2.
                If cuts(k + 1) > cuts(k) AndAlso Safe_draw.PointInPolygon(pts, C1.X + (C2.X - C1.X) * sm / L, C1.Y + (C2.Y - C1.Y) * sm / L) Then
                    CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_slab")
                    CadClearVertices()
                    CadAddVertex(x0 + cuts(k), y0, 0)
                    CadAddVertex(x0 + cuts(k + 1), y0, 0)
                    CadAddVertex(x0 + cuts(k + 1), y0 - tf, 0)
                    CadAddVertex(x0 + cuts(k), y0 - tf, 0)
                    ' The band outline runs from the slab top down to this area's own thickness
                    ' tf.
                    N1 = CadAddPolyline(Cad1.hDwg, 0, 1)
                    CadSetCurLayerByName(Cad1.hDwg, "ECD_slab")
                    ' The top and bottom mesh lines each lie one cover inside the band's faces.
                    N1 = CadAddLine(Cad1.hDwg, x0 + cuts(k), y0 - cover, 0, x0 + cuts(k + 1), y0 - cover, 0)
                    N1 = CadAddLine(Cad1.hDwg, x0 + cuts(k), y0 - tf + cover, 0, x0 + cuts(k + 1), y0 - tf + cover, 0)
                End If
            Next
        Next

        ' No layer is set before the beams, so they go on whichever layer was set last, which is
        ' ECD_slab if this cut drew a band.
        For i As Integer = 1 To _Data.nBeam
            If _Data.BeamLine(i, 2).ToUpper = StoryName Then
                Dim P1 As New Point(Val(_Data.BeamLine(i, 7)), Val(_Data.BeamLine(i, 8)))
                Dim P2 As New Point(Val(_Data.BeamLine(i, 9)), Val(_Data.BeamLine(i, 10)))
                If tow_line_segment_intersection(C1, C2, P1, P2, "is") = "True" Then
                    ' The beam hangs below the slab at the crossing, B wide and D deep.
                    Dim s As Double = tow_line_segment_intersection(C1, C2, P1, P2, "La")
                    ' Column 18 is read as the width and column 17 as the depth. The four vertices
                    ' run from the slab bottom yb down to D below the top and back, centred on the
                    ' crossing.
                    Dim b As Double = Val(_Data.BeamLine(i, 18))
                    Dim D As Double = Val(_Data.BeamLine(i, 17))
                    CadClearVertices()
                    CadAddVertex(x0 + s - b / 2, yb, 0)
                    CadAddVertex(x0 + s - b / 2, y0 - D, 0)
                    CadAddVertex(x0 + s + b / 2, y0 - D, 0)
                    CadAddVertex(x0 + s + b / 2, yb, 0)
                    N1 = CadAddPolyline(Cad1.hDwg, 0, 0)
                    ' Each beam crossing adds a tick to the dimension chain.
                    stations.Add(s)
                    D_max = Math.Max(D_max, D)
                End If
            End If
        Next

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_text")
        ' The title sits 60 above the slab top. In the mesh labels, %%C is the CAD text code for
        ' the diameter sign, and the diameter is shown times 10 to undo the division in draw_slab.
        N1 = CadAddText2(Cad1.hDwg, "Section " & SectionName & "-" & SectionName & " : " & StoryName, x0, y0 + 60, 0, 0, 25, 0.8, 0, 0)
        N1 = CadAddText2(Cad1.hDwg, "%%C" & f_dbartop * 10 & "@" & dis_bartop & "cm c/c (Top)", x0, y0 + 35, 0, 0, 10, 0.8, 0, 0)
        N1 = CadAddText2(Cad1.hDwg, "%%C" & f_dbarbot * 10 & "@" & dis_barbot & "cm c/c (Bot.)", x0, y0 - D_max - 45, 0, 0, 10, 0.8, 0, 0)

        ' k = 0 takes the top records, k = 1 the bottom ones.
        For k As Integer = 0 To 1
            ' Selects the top or bottom table by reference; nothing is copied.
            Dim bars(,) As String = If(k = 0, slab_ConcSlabDesign2_top, slab_ConcSlabDesign2_Bot)
            ' Top dots and lines lie one bar diameter below the top mesh line. Bottom ones lie one
            ' diameter above the bottom mesh line of the thickest area. The dot radius is half the
            ' diameter.
            Dim yBar As Double = If(k = 0, y0 - cover - f_dbartop, yb + cover + f_dbarbot)
            ' Labels of dots sit next to the slab face, labels of lines one text row further out.
            Dim yText As Double = If(k = 0, y0 + 5, yb - 15)
            Dim yText2 As Double = If(k = 0, y0 + 20, yb - 30)
            For i As Integer = 1 To If(k = 0, slab_nConcSlabDesign2_top, slab_nConcSlabDesign2_bot)
                ' AndAlso keeps column 11 from being read when column 1 is Nothing.
                If bars(i, 1) IsNot Nothing AndAlso bars(i, 11).ToUpper = StoryName Then
                    Dim P1 As New Point(Val(bars(i, 4)), Val(bars(i, 5)))
                    Dim P2 As New Point(Val(bars(i, 6)), Val(bars(i, 7)))
                    Dim label As String = If(k = 0, "Top:" & bars(i, 9), "Bot.:" & bars(i, 10))
                    ' Results other than True and parallel draw nothing.
                    Dim is1 As String = tow_line_segment_intersection(C1, C2, P1, P2, "is")
                    If is1 = "True" Then
                        Dim s As Double = tow_line_segment_intersection(C1, C2, P1, P2, "La")
                        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab")
                        N1 = CadAddCircle(Cad1.hDwg, x0 + s, yBar, 0, If(k = 0, f_dbartop, f_dbarbot) / 2)
                        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_text")
                        N1 = CadAddText2(Cad1.hDwg, label, x0 + s, yText, 0, 0, 10, 0.8, 0, 0)
                    ElseIf is1 = "parallel" Then
                        Dim w As Double = 0
                        ' The strip width w comes from column 3 of the slab_ConcSlabDesign record
                        ' with the same column 1 and a column 13 equal to the storey. The last
                        ' match wins; with no match w stays 0, so only a strip lying exactly on
                        ' the cut is drawn.
                        For j As Integer = 1 To slab_nConcSlabDesign
                            If slab_ConcSlabDesign(j, 1) = bars(i, 1) And slab_ConcSlabDesign(j, 13).ToUpper = StoryName Then w = Val(slab_ConcSlabDesign(j, 3))
                        Next
                        ' Distance of the strip from the cut, and its ends as distances along the cut.
                        Dim off As Double = Math.Abs((C2.X - C1.X) * (P1.Y - C1.Y) - (C2.Y - C1.Y) * (P1.X - C1.X)) / L
                        ' off is the perpendicular distance of P1 from the cut (cross product over
                        ' L), and s1 and s2 are P1 and P2 projected onto it (dot product over L).
                        ' For example, with cut (0,0)-(1000,0), strip (100,40)-(600,40) and width
                        ' 100, off = 40, which is at most 50. A line is drawn from 100 to 600,
                        ' labelled L=5.
                        Dim s1 As Double = ((P1.X - C1.X) * (C2.X - C1.X) + (P1.Y - C1.Y) * (C2.Y - C1.Y)) / L
                        Dim s2 As Double = ((P2.X - C1.X) * (C2.X - C1.X) + (P2.Y - C1.Y) * (C2.Y - C1.Y)) / L
                        If off <= w / 2 Then
                            CadSetCurLayerByName(Cad1.hDwg, "ECD_slab")
                            N1 = CadAddLine(Cad1.hDwg, x0 + s1, yBar, 0, x0 + s2, yBar, 0)
                            CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_text")
                            N1 = CadAddText2(Cad1.hDwg, label & ",L=" & Math.Round(Math.Abs(s2 - s1) * 0.01, 1), x0 + (s1 + s2) / 2, yText2, 0, 0, 10, 0.8, 0, 0)
                        End If
                    End If
                End If
            Next
        Next

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_dimension")
        ' Vertical dimension of the thickest thickness t on the section's left edge, placed 20 to
        ' the left, with its text set to t.
        CadAddDimPoint(0, x0, yb, 0)
        CadAddDimPoint(1, x0, y0, 0)
        CadAddDimPoint(2, x0 - 20, yb, 0)
        N1 = CadAddDim(Cad1.hDwg, 2)
        CadDimPutText(N1, t)
        ' The chain runs along the deepest beam line, with one dimension per gap between sorted
        ' stations, 20 below and to one decimal. Stations 0, 300 and 1000 read 300 and 700, and
        ' two beams at one distance give a 0 dimension.
        stations.Sort()
        For j As Integer = 0 To stations.Count - 2
            CadAddDimPoint(0, x0 + stations(j), y0 - D_max, 0)
            CadAddDimPoint(1, x0 + stations(j + 1), y0 - D_max, 0)
            CadAddDimPoint(2, x0 + stations(j), y0 - D_max - 20, 0)
            N1 = CadAddDim(Cad1.hDwg, 1)
            CadDimPutText(N1, Math.Round(stations(j + 1) - stations(j), 1))
        Next
    End Sub

    ''' <summary>
    ''' For each slab layer in turn, the layer is made current, its entities are selected, the
    ''' selection is scaled by Sc about (0,0), and the selection is cleared. Only the layers listed
    ''' here are scaled.
    ''' </summary>
    Sub Scale1_slab(Sc As Single)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_slab")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_openinghatch")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_dimension")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_axe")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_sectionline")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_text")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_BarTOP_A")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_BarBOT_A")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_BarTOP_B")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_BarBOT_B")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_BarTOP_O")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_BarBOT_O")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)

    End Sub


    ''' <summary>
    ''' The same select, scale and clear step for the single layer ECD_slab_section.
    ''' </summary>
    Sub Scale_section_slab(Sc As Single)

        CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_section")
        CadSelectByLayer(Cad1.hDwg, -1)
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)
    End Sub
    ''' <summary>
    ''' Distance between two points, rounded to two decimals; (0,0) to (3,4) gives 5.
    ''' </summary>
    Private Function Length(x1 As Double, y1 As Double, x2 As Double, y2 As Double) As Double
        Return Math.Round(Math.Sqrt(((y2 - y1) ^ 2 + (x2 - x1) ^ 2)), 2)

    End Function
    ''' <summary>
    ''' Returns one coordinate, chosen by Output, of the points Distance away from a segment's ends
    ''' and perpendicular to it. Names ending in _s are at (x1, y1) and _e at (x2, y2), with 1 and 2
    ''' being the two sides. The return type is Object, and an unknown name returns the string err,
    ''' which a Double variable such as d1 cannot take. Callers ask for one coordinate at a time, so
    ''' the whole computation repeats for each.
    ''' </summary>
    Function safe_circle_line_intersection(x1 As Double, y1 As Double, x2 As Double, y2 As Double, Distance As Double, Output As String)
        '' First point x1_s-y1_s               second point  x1_e-y1_e

        Dim x1_s, x1_e, x2_s, x2_e As Double
        Dim y1_s, y1_e, y2_s, y2_e As Double
        ' Segments within 10 units of vertical or horizontal skip the general branch, which
        ' divides by x2 - x1 and by the slope. In that branch both differences exceed 10, so
        ' neither division is by zero.
        If Abs(x1 - x2) <= 10 Or Abs(y1 - y2) <= 10 Then

        Else

            ' The general branch intersects the line through (x1, y1) perpendicular to the
            ' segment, with slope -1/m and intercept c, with a circle of radius Distance about
            ' that point. This gives a quadratic A x² + B x + C = 0, computed in Single precision.
            ' Since the line passes through the centre, delta is positive for any nonzero
            ' Distance.
            Dim r As Single = Distance
            Dim a As Single = x1
            Dim b As Single = y1
            Dim m As Single = (y2 - y1) / (x2 - x1)
            m = -1 / m
            Dim c As Single = -m * x1 + y1
            ' circle line intersection from here 
            Dim A_eq As Single = (1 + m ^ 2)
            Dim B_eq As Single = (2 * m * (c - b) - 2 * a)
            Dim C_eq As Single = a ^ 2 + (c - b) ^ 2 - r ^ 2
            Dim delta As Single = (B_eq) ^ 2 - 4 * A_eq * C_eq

            'Then calculate x as follow:
            x1_s = (-B_eq + Math.Sqrt(delta)) / (2 * A_eq)
            y1_s = m * x1_s + c
            x2_s = (-B_eq - Math.Sqrt(delta)) / (2 * A_eq)
            y2_s = m * x2_s + c

            ' With A_eq positive, the + root has the larger x, and the swap for a falling segment
            ' makes point 1 the lower one (smaller y). For example, with (0,0)-(100,100) and
            ' Distance 30, m = -1, c = 0 and delta = 7200. Point 1 is (21.21, -21.21) and point 2
            ' is (-21.21, 21.21), each 30 from the start.
            If (y2 - y1) / (x2 - x1) < 0 Then
                x1_s = (-B_eq - Math.Sqrt(delta)) / (2 * A_eq)
                y1_s = m * x1_s + c
                x2_s = (-B_eq + Math.Sqrt(delta)) / (2 * A_eq)
                y2_s = m * x2_s + c

            End If

            ' second point 

            r = Distance
            ' The same construction at the segment's end; for the example above, point 1 is
            ' (121.21, 78.79).
            a = x2
            b = y2
            m = (y2 - y1) / (x2 - x1)
            m = -1 / m
            c = -m * x2 + y2
            ' circle line intersection from here 
            A_eq = (1 + m ^ 2)
            B_eq = (2 * m * (c - b) - 2 * a)
            C_eq = a ^ 2 + (c - b) ^ 2 - r ^ 2
            delta = (B_eq) ^ 2 - 4 * A_eq * C_eq

            'Then calculate x as follow:
            x1_e = (-B_eq + Math.Sqrt(delta)) / (2 * A_eq)
            y1_e = m * x1_e + c
            x2_e = (-B_eq - Math.Sqrt(delta)) / (2 * A_eq)
            y2_e = m * x2_e + c

            If (y2 - y1) / (x2 - x1) < 0 Then
                x1_e = (-B_eq - Math.Sqrt(delta)) / (2 * A_eq)
                y1_e = m * x1_e + c
                x2_e = (-B_eq + Math.Sqrt(delta)) / (2 * A_eq)
                y2_e = m * x2_e + c

            End If
        End If


        ' For a near-vertical segment, point 1 is Distance to the right (+x) at each end and point
        ' 2 is Distance to the left.
        If Abs(x1 - x2) <= 10 Then
            x1_s = x1 + Distance
            y1_s = y1
            x2_s = x1 - Distance
            y2_s = y1
            x1_e = x2 + Distance
            y1_e = y2
            x2_e = x2 - Distance
            y2_e = y2
        End If

        ' For a near-horizontal segment, point 1 is below (-y) and point 2 above. This test comes
        ' last, so a segment within 10 units in both directions takes these values.
        If Abs(y1 - y2) <= 10 Then

            x1_s = x1
            y1_s = y1 - Distance
            x2_s = x1
            y2_s = y1 + Distance

            x1_e = x2
            y1_e = y2 - Distance
            x2_e = x2
            y2_e = y2 + Distance
        End If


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

    ''' <summary>
    ''' The framing plan of every storey of slab.DG_story under its slab plan: row k at x0 less
    ''' (k + 1) frame widths and gaps, as draw_slab places the plans, at y0. On each: the outlines
    ''' of the storey's floor areas, its openings hatched as the foundation plan hatches them, and
    ''' the cuts A1-A2 and B1-B2 of the sections, each lettered beyond both ends.
    ''' </summary>
    Sub DrawAx1_tirrizi_slab(x0 As Double, y0 As Double)
        DrawM1.stories1()
        For i As Integer = 0 To slab.DG_story.RowCount - 1
            Dim xp As Double = x0 - (i + 1) * (S_Wkadr + disbetweenboarde)
            ' story keeps its case for draw_story_plan, while the floor test below upper-cases
            ' both sides.
            Dim story As String = slab.DG_story.Rows(i).HeaderCell.Value.ToString
            DrawM1.draw_story_plan(story, xp, y0)
            ' Vertex k of a floor area is in columns 20+2k (x) and 21+2k (y).
            For j As Integer = 1 To _Data.nFloor
                If _Data.Floor(j, 2).ToUpper <> story.ToUpper Then Continue For
                CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_slab")
                CadClearVertices()
                ' Column 21 is the vertex count; k counts from 1, so the first vertex is in
                ' columns 22 and 23.
                For k As Integer = 1 To Val(_Data.Floor(j, 21))
                    CadAddVertex(xp + Val(_Data.Floor(j, 20 + 2 * k)), y0 + Val(_Data.Floor(j, 21 + 2 * k)), 0)
                Next
                Dim hEnt As Integer = CadAddPolyline(Cad1.hDwg, 0, 1)
                ' An opening is hatched with the ANSI31 pattern from hatches.pat in the
                ' application folder, using the outline just added as its boundary.
                If _Data.Floor(j, 3) = "OPENING" Then
                    CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_openinghatch")
                    CadAddHatchPath(Cad1.hDwg, hEnt)
                    hEnt = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "ANSI31", 10, 0)
                End If
            Next
            CadSetCurLayerByName(Cad1.hDwg, "ECD_slab_sectionline")
            For Each name As String In {"A", "B"}
                Dim C1 As Point = If(name = "A", A1, B1)
                Dim C2 As Point = If(name = "A", A2, B2)
                ' One text height (25) along the cut beyond each end.
                Dim dx As Double = 25 * (C2.X - C1.X) / length_line(C1, C2)
                ' For a cut from (-50, 640) to (1050, 640), the length is 1100, dx = 25 and dy =
                ' 0. The letters go at x = -75 and 1075 from the plan's origin.
                Dim dy As Double = 25 * (C2.Y - C1.Y) / length_line(C1, C2)
                CadAddLine(Cad1.hDwg, xp + C1.X, y0 + C1.Y, 0, xp + C2.X, y0 + C2.Y, 0)
                CadAddText2(Cad1.hDwg, name, xp + C1.X - dx, y0 + C1.Y - dy, 0, 4, 25, 0.8, 0, 0)
                CadAddText2(Cad1.hDwg, name, xp + C2.X + dx, y0 + C2.Y + dy, 0, 4, 25, 0.8, 0, 0)
            Next
        Next
    End Sub

End Module
