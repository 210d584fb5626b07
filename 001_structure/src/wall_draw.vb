' Builds the shear-wall drawing sheet in the CAD canvas from _Data.ShearWall, a table whose
' numbered columns hold each wall's geometry, story, section names and rebar results. Draw_wall_1
' sets the order of work. It fills placeholder rebar text (31–34) and plan length (35), then calls
' shear_main_rebars_1, which derives bar sizes and spacings from the result tables and the story
' grid and then calls Wall_secton_bandi to group matching walls into named sections. Next it draws
' each wall elevation through Draw_wall_Body and the section views through Draw_wall_section1, and
' scales layer 0 with Scale1_wall. Column 30 is a scratch "already handled" flag that Draw_wall_1,
' Wall_secton_bandi and Draw_wall_section1 each reset before use, so their steps must not be
' interleaved. Rebar_Def_wall replaces bar names in wall columns 13–14 and SDshape columns 5–6
' with numeric sizes from the model text lines, and Draw_wall_in_axe draws wall axes in plan.
Imports Etabs2017ksoft.ETABSv1
Module wall_draw


    ''' <summary>
    ''' Draws one line per wall along its plan axis, from the end points in columns 22–23 and 24–25.
    ''' Each point is shifted by _Data.X0 in X and scaled by the horizontal and vertical factors
    ''' typed on the form, and column 3 is written at the midpoint. For example, with X0 = 100, a
    ''' horizontal factor of 1 and ends (0,0)–(400,0), the line runs from x = 100 to x = 500 and the
    ''' label sits at x = 300. Nothing is cleared first, so the lines are added to whatever the
    ''' drawing already holds.
    ''' </summary>
    Public Sub Draw_wall_in_axe()

        Dim Bnum As Integer
        Dim sheet As Integer = Cad1.hDwg
        Dim sh_id As String

        ' The text style is created from the font chosen on the form and made current, so every
        ' CadAddText2 call below uses that font.
        CadAddTStyle(sheet, "Style_ECD", wall1.comffont.Text)
        CadSetCurTStyleByName(Cad1.hDwg, "Style_ECD")

        Dim X(999), Y(999) As Single
        Dim LWall As Single
        Dim Color_Dim, Color_Text As Single
        Dim Zx0, Zy0 As Single
        Dim DXf, DYF, Scale_S As Single

        ' Fixed colour indexes are used: 5 for the axis lines and 6 for the labels. These do not
        ' follow the colour combos that Draw_wall_Body reads.
        Color_Dim = 5
        Color_Text = 6
        Zx0 = _Data.X0
        Zy0 = 0

        CadPutLwDisplay(Cad1.hDwg, -1)

        ' Val returns 0 for an empty or non-numeric box, so an empty factor multiplies every
        ' point's coordinate on that axis by 0.
        DXf = Val(wall1.txthf.Text)
        DYF = Val(wall1.txtvf.Text)
        Scale_S = Val(wall1.txtsf.Text)

        For Bnum = 1 To _Data.nShearWall

            ' Only entries 1 and 2 are filled from the wall row. The arrays are declared fresh on
            ' each call, so the other entries start at 0.
            X(1) = Val(_Data.ShearWall(Bnum, 22))
            Y(1) = Val(_Data.ShearWall(Bnum, 23))

            X(2) = Val(_Data.ShearWall(Bnum, 24))
            Y(2) = Val(_Data.ShearWall(Bnum, 25))

            LWall = (((Y(2) - Y(1)) ^ 2 + (X(2) - X(1)) ^ 2) ^ 0.5)

            ' The point is shifted by Zx0 first and then scaled. With X0 = 100 and a factor of 2,
            ' an end at x = 50 lands at (50 + 100) × 2 = 300.
            X(1) = (X(1) + Zx0) * DXf
            Y(1) = (Y(1) + Zy0) * DYF

            X(2) = (X(2) + Zx0) * DXf
            Y(2) = (Y(2) + Zy0) * DYF

            X(3) = (X(3) + Zx0) * DXf
            Y(3) = (Y(3) + Zy0) * DYF

            X(4) = (X(4) + Zx0) * DXf
            Y(4) = (Y(4) + Zy0) * DYF

            X(5) = (X(5) + Zx0) * DXf
            Y(5) = (Y(5) + Zy0) * DYF

            X(6) = (X(6) + Zx0) * DXf
            Y(6) = (Y(6) + Zy0) * DYF

            X(7) = (X(7) + Zx0) * DXf
            Y(7) = (Y(7) + Zy0) * DYF

            X(8) = (X(8) + Zx0) * DXf
            Y(8) = (Y(8) + Zy0) * DYF

            X(9) = (X(9) + Zx0) * DXf
            Y(9) = (Y(9) + Zy0) * DYF

            X(10) = (X(10) + Zx0) * DXf
            Y(10) = (Y(10) + Zy0) * DYF


            ' Line weight 50 applies only to the axis line and is returned to -1 straight after,
            ' so the label and later entities are not drawn heavy.
            CadSetCurLweight(Cad1.hDwg, 50)
            sh_id = CadAddLine(Cad1.hDwg, X(1), Y(1), 0, X(2), Y(2), 0)
            CadEntityPutColor(sh_id, Color_Dim)


            CadSetCurLweight(Cad1.hDwg, -1)

            ' The label is placed at the midpoint of the already scaled axis, so it follows the
            ' same shift and factors as the line.
            sh_id = CadAddText2(Cad1.hDwg, _Data.ShearWall(Bnum, 3), (X(1) + X(2)) / 2, (Y(1) + Y(2)) / 2, 0, 4, 10, 0.8, 0, 0)
            CadEntityPutColor(sh_id, Color_Text)

        Next

    End Sub
    ''' <summary>
    ''' Produces the whole wall sheet in a fixed order. First come placeholder rebar text, plan
    ''' length in column 35, and rebar sizes plus section grouping via shear_main_rebars_1. Then a
    ''' fresh drawing is started, with one elevation per wall laid out left to right, a footer line,
    ''' and the section views to the right of the last elevation. Finally layer 0 is scaled by 0.01
    ''' and the view regenerated. Column 35 must be filled before shear_main_rebars_1 runs, because
    ''' Wall_secton_bandi, called at its end, compares walls by that length.
    ''' </summary>
    Public Sub Draw_wall_1()

        Dim no, X0_wall, Y0_wall, nsh, nsh2, sw1, sw2 As Single
        Dim i, nnn1 As Integer
        Dim XX1, YY1, XX2, YY2, no1 As Single
        Dim n As Integer

        ' Every wall starts with these four placeholder strings in columns 31–34.
        ' shear_main_rebars_1 overwrites them only when it finds a matching result row, so
        ' unmatched walls keep them, and Val reads them as 0 wherever they are later used as
        ' numbers.
        For i = 1 To _Data.nShearWall
            _Data.ShearWall(i, 31) = "Err1."
            _Data.ShearWall(i, 32) = "Error1"
            _Data.ShearWall(i, 33) = "Err2."
            _Data.ShearWall(i, 34) = "Error2"

        Next

        ' Column 35 keeps each wall's plan length for the grouping in
        ' shear_main_rebars_1 and for Draw_wall_section1.
        For i = 1 To _Data.nShearWall
            sw1 = Val(_Data.ShearWall(i, 22))
            sw2 = Val(_Data.ShearWall(i, 23))
            nsh = Val(_Data.ShearWall(i, 24))
            nsh2 = Val(_Data.ShearWall(i, 25))
            ' Plan length is the distance between the two end points: ends (0,0) and (300,400)
            ' give (400² + 300²)^0.5 = 500.
            no = (((nsh2 - sw2) ^ 2 + (nsh - sw1) ^ 2) ^ 0.5)
            _Data.ShearWall(i, 35) = no
        Next

        Call shear_main_rebars_1()
        ' CadFileNew is called only after the rebar pass, so the new drawing receives just the
        ' entities added from here on.
        CadFileNew(Cad1.hDwg, Cad1.hVecWnd)
        CadAddTStyle(Cad1.hDwg, "style_wall", wall1.comffont.Text)
        CadSetCurTStyleByName(Cad1.hDwg, "style_wall")

        X0_wall = 0
        Y0_wall = 0
        ' Wall_secton_bandi, run inside shear_main_rebars_1, has left its own values in column 30.
        ' The column must therefore be cleared before this layout loop reads it as a drawn flag.
        For i = 1 To _Data.nShearWall
            _Data.ShearWall(i, 30) = 0
        Next

        For i = 1 To _Data.nShearWall
            ' Walls already drawn as a repeat of an earlier wall carry 1 and are skipped, so a
            ' repeated set of end coordinates never gets a horizontal slot of its own.
            If _Data.ShearWall(i, 30) = 0 Then

                sw1 = Val(_Data.ShearWall(i, 22))
                sw2 = Val(_Data.ShearWall(i, 23))
                nsh = Val(_Data.ShearWall(i, 24))
                nsh2 = Val(_Data.ShearWall(i, 25))

                no = (((nsh2 - sw2) ^ 2 + (nsh - sw1) ^ 2) ^ 0.5)
                ' For the first wall the previous-wall values are set to -11 only so they hold
                ' something; the first branch below places this wall at 0 and never reads them.
                If i = 1 Then
                    XX1 = -11
                    YY1 = -11
                    XX2 = -11
                    YY2 = -11
                    no1 = -11
                Else
                    ' For later walls the spacing is based on row i − 1, the row just above, even
                    ' when that row was skipped as a repeat.
                    XX1 = Val(_Data.ShearWall(i - 1, 22))
                    YY1 = Val(_Data.ShearWall(i - 1, 23))
                    XX2 = Val(_Data.ShearWall(i - 1, 24))
                    YY2 = Val(_Data.ShearWall(i - 1, 25))

                    no1 = (((YY2 - YY1) ^ 2 + (XX2 - XX1) ^ 2) ^ 0.5)
                End If


                ' X0_wall advances by a multiple of the previous row's length. It moves 2.5 times
                ' that length when this wall's start equals the previous wall's end, otherwise 3
                ' times. With a previous length of 500, a connected wall moves the origin by 1250
                ' and an unconnected one by 1500.
                If i = 1 Then
                    X0_wall = 0

                ElseIf sw1 = XX2 And sw2 = YY2 Then
                    X0_wall = X0_wall + no1 * 2.5
                Else
                    X0_wall = X0_wall + no1 * 3
                End If

                ' Draw_wall_Body draws wall i with its left edge at X0_wall; its vertical position
                ' comes from the wall's own level columns 18 and 19.
                Draw_wall_Body(i, X0_wall)


                ' Every other row with exactly the same four end coordinates is drawn in the same
                ' slot and flagged 1, so the outer loop does not give it a slot. The test on
                ' column 30 of row i always passes here, because the enclosing If already required
                ' it.
                For nnn1 = 1 To _Data.nShearWall
                    If i <> nnn1 And Val(_Data.ShearWall(i, 30)) = 0 And Val(_Data.ShearWall(i, 22)) = Val(_Data.ShearWall(nnn1, 22)) And Val(_Data.ShearWall(i, 23)) = Val(_Data.ShearWall(nnn1, 23)) And Val(_Data.ShearWall(i, 24)) = Val(_Data.ShearWall(nnn1, 24)) And Val(_Data.ShearWall(i, 25)) = Val(_Data.ShearWall(nnn1, 25)) Then
                        _Data.ShearWall(nnn1, 30) = 1
                        Draw_wall_Body(nnn1, X0_wall)

                    End If
                Next


            End If

        Next

        ' The footer line is written 100 below the origin in colour 33 with line weight 20, and
        ' the weight is reset to -1 afterwards.
        CadPutLwDisplay(Cad1.hDwg, -1)
        CadSetCurLweight(Cad1.hDwg, 20)
        n = CadAddText2(Cad1.hDwg, "ECD - http://vendor.example   E-mail:info@vendor.example", 0, -100, 0, 0, 10, 0.5, 0, 0)
        CadEntityPutColor(n, 33)
        CadSetCurLweight(Cad1.hDwg, -1)
        ' Draw_wall_section1 adds three times the longest plan length to the X0_wall reached here,
        ' so the sections start to the right of the last elevation slot.
        Draw_wall_section1(X0_wall)

        ' Scaling runs last so that it reaches everything drawn on layer 0 in this sheet,
        ' elevations and sections alike.
        Call Scale1_wall(0.01)
        CadRegen(Cad1.hDwg)
        RefreshCad()



    End Sub
    ''' <summary>
    ''' Draws wall i_1 as an elevation. Its rectangle is one plan length wide (ends in columns
    ''' 22–25) and spans from column 19 minus column 18 up to column 19. Column 6 serves as the
    ''' thickness for the dashed offsets and bar insets. All points are built in the X/Y arrays in
    ''' unscaled units, scaled together by the horizontal and vertical factors, and only then sent
    ''' to the CAD calls. Text heights come from the font-size box and are not scaled. Labels show
    ''' the level, the story name, the section marks, the thickness and the bar texts held in
    ''' columns 31–34.
    ''' </summary>
    Public Sub Draw_wall_Body(ByVal i_1 As Integer, ByVal X0_waLL As Single)

        Dim sw1, sw2, nsh, nsh2, no As Single
        Dim sh_id As String
        Dim Dxf, Dyf, Scale_S As Single

        Dim X(999), Y(999) As Single
        Dim Color_Bon, Color_Dim, Color_Az, Color_Bar1, Barf1, Size1, sizeX As Single
        Dim i As Integer
        Dim dd As String

        ' Colours and line weight are read straight from combo box text. Assigning text to a
        ' Single converts it, so a non-numeric entry raises an exception here.
        Color_Bon = wall1.comcolc8.Text
        Color_Az = wall1.comfc8.Text
        Color_Bar1 = wall1.combarlc8.Text
        Barf1 = wall1.combarlt88.Text
        Color_Dim = wall1.comdimc8.Text
        ' Text height is 14 times the font-size entry, so an entry of 1 gives 14. Most text
        ' offsets below use a tenth of that value.
        sizeX = 14 * Val(wall1.txt_fontsize.Text)

        ' With the box ticked, Size1 scales with column 18, the height of the rectangle; for
        ' example, an entry of 0.3 and a height of 300 give 90 before Mazrab_B_UP is applied. With
        ' the box unticked, the entry itself is used.
        If wall1.CheckBox1.Checked = True Then
            Size1 = Val(wall1.txtlrishe.Text) * Val(_Data.ShearWall(i_1, 18))
        Else
            Size1 = Val(wall1.txtlrishe.Text)
        End If
        Size1 = Mazrab_B_UP(Size1, 2.5) 'UP

        Dxf = Val(wall1.txthf.Text)
        Dyf = Val(wall1.txtvf.Text)
        Scale_S = Val(wall1.txtsf.Text)


        sw1 = Val(_Data.ShearWall(i_1, 22))
        sw2 = Val(_Data.ShearWall(i_1, 23))
        nsh = Val(_Data.ShearWall(i_1, 24))
        nsh2 = Val(_Data.ShearWall(i_1, 25))

        no = (((nsh2 - sw2) ^ 2 + (nsh - sw1) ^ 2) ^ 0.5)

        ' Y(1) is the bottom edge. With column 19 = 600 and column 18 = 300, the rectangle spans y
        ' = 300 to 600.
        X(1) = X0_waLL
        Y(1) = Val(_Data.ShearWall(i_1, 19)) - Val(_Data.ShearWall(i_1, 18))


        X(2) = X(1) + no
        Y(2) = Y(1)

        X(3) = X(2)
        Y(3) = Val(_Data.ShearWall(i_1, 19))

        X(4) = X(1)
        Y(4) = Y(3)


        ' Points 15–16 lie one thickness below the top edge. Points 34–37 lie one thickness either
        ' side of the left and right bottom corners. Together they anchor the dashed lines drawn
        ' at the end.
        X(15) = X(3)
        Y(15) = Y(3) - Val(_Data.ShearWall(i_1, 6))

        X(16) = X(4)
        Y(16) = Y(4) - Val(_Data.ShearWall(i_1, 6))

        X(34) = X(1) + Val(_Data.ShearWall(i_1, 6))
        Y(34) = Y(1)

        X(35) = X(1) - Val(_Data.ShearWall(i_1, 6))
        Y(35) = Y(1)

        X(36) = X(2) - Val(_Data.ShearWall(i_1, 6))
        Y(36) = Y(2)

        X(37) = X(2) + Val(_Data.ShearWall(i_1, 6))
        Y(37) = Y(2)


        ' Points 5–10 describe a bar one third of the way along the wall. It rises Size1 from the
        ' bottom edge, shifts over by Size1/20 while climbing a further Size1/10, then runs to the
        ' top edge. Segment 5–6 is a second straight leg beside the lower part, at the shifted x.
        X(7) = X(1) + (X(2) - X(1)) / 3
        Y(7) = Y(1)

        X(8) = X(7)
        Y(8) = Y(7) + Size1

        X(5) = X(7) + Size1 / 20
        Y(5) = Y(7)

        X(6) = X(5)
        Y(6) = Y(8)

        X(9) = X(5)
        Y(9) = Y(6) + Size1 / 10

        X(10) = X(5)
        Y(10) = Y(4)


        ' Points 11–14 form a horizontal bar a third of the way up. It is inset one fifth of the
        ' thickness from each end, and its ends are turned up by thickness − 2. For a thickness of
        ' 20, the inset is 4 and the ends rise 18.
        X(12) = X(1) + Val(_Data.ShearWall(i_1, 6)) / 5
        Y(12) = Y(1) + (Y(4) - Y(1)) / 3

        X(11) = X(12)
        Y(11) = Y(12) + (Val(_Data.ShearWall(i_1, 6)) - 2)

        X(13) = X(2) - Val(_Data.ShearWall(i_1, 6)) / 5
        Y(13) = Y(12)

        X(14) = X(13)
        Y(14) = Y(11)


        ' Points 17–23 build the level marker beyond the top-right corner, starting thickness + 15
        ' to its right. The marker has a 30-long base, a triangle whose tip is the base midpoint
        ' and whose top edge is 7 higher, and a leader rising 20 to a 30-long shelf that carries
        ' the level text.
        X(17) = Val(_Data.ShearWall(i_1, 6)) + X(3) + 15
        Y(17) = Y(3)

        X(18) = X(17) + 30
        Y(18) = Y(17)

        X(19) = (X(18) + X(17)) / 2
        Y(19) = Y(17)

        X(20) = X(19) - 7
        Y(20) = Y(19) + 7

        X(21) = X(19) + 7
        Y(21) = Y(19) + 7

        X(22) = X(19)
        Y(22) = Y(19) + 20

        X(23) = X(22) + 30
        Y(23) = Y(22)


        ' Points 24–27 and 28–31 are two section marks at one third and two thirds of the height.
        ' Each is a run of 96 from its start, with a triangle of base 16 and height 16 standing
        ' over its last 16.
        X(24) = Val(_Data.ShearWall(i_1, 6)) + X(2) + 30
        Y(24) = Y(2) + (Y(3) - Y(2)) * (1 / 3)


        X(25) = X(24) + 80
        Y(25) = Y(24)

        X(26) = X(25) + 16
        Y(26) = Y(24)

        X(27) = (X(26) + X(25)) / 2
        Y(27) = Y(24) + 16


        X(28) = Val(_Data.ShearWall(i_1, 6)) + X(2) + 30
        Y(28) = Y(3) - (Y(3) - Y(2)) * (1 / 3)

        X(29) = X(28) + 80
        Y(29) = Y(28)

        X(30) = X(29) + 16
        Y(30) = Y(28)

        X(31) = (X(30) + X(29)) / 2
        Y(31) = Y(28) + 16

        ' Points 32–33 sit 50 above the top corners. They carry the axis extension lines, the
        ' length text and the bubbles drawn for the reference story.
        X(32) = X(3)
        Y(32) = Y(3) + 50

        X(33) = X(4)
        Y(33) = Y(32)

        X(38) = X(4) + (X(3) - X(4)) / 4
        Y(38) = Y(16)

        X(39) = X(34)
        Y(39) = Y(1) + (Y(4) - Y(1)) / 2

        X(40) = X(36)
        Y(40) = Y(39)


        ' Only points 1–40 are scaled, so any new point must use an index in that range. Text
        ' heights and the fixed 4-unit arrow ticks drawn below are not scaled.
        For i = 1 To 40
            X(i) = X(i) * Dxf
            Y(i) = Y(i) * Dyf
        Next

        ' Every polyline in this module follows the same sequence: CadClearVertices, then its own
        ' vertices, then CadAddPolyline. The rectangle closes by repeating vertex 1. Reordering
        ' these calls would merge vertex lists.
        CadClearVertices()
        CadAddVertex(X(1), Y(1), 0)
        CadAddVertex(X(2), Y(2), 0)
        CadAddVertex(X(3), Y(3), 0)
        CadAddVertex(X(4), Y(4), 0)
        CadAddVertex(X(1), Y(1), 0)
        sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
        CadEntityPutColor(sh_id, Color_Bon)

        ' Bar polylines use the line weight chosen on the form and are reset to -1 afterwards, so
        ' text and dashed lines are not drawn at that weight.
        CadSetCurLweight(Cad1.hDwg, Barf1)
        CadClearVertices()
        CadAddVertex(X(7), Y(7), 0)
        CadAddVertex(X(8), Y(8), 0)
        CadAddVertex(X(9), Y(9), 0)
        CadAddVertex(X(10), Y(10), 0)
        sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)

        CadEntityPutColor(sh_id, Color_Bar1)

        sh_id = CadAddLine(Cad1.hDwg, X(5), Y(5), 0, X(6), Y(6), 0)
        CadEntityPutColor(sh_id, Color_Bar1)

        CadSetCurLweight(Cad1.hDwg, -1)


        CadSetCurLweight(Cad1.hDwg, Barf1)
        CadClearVertices()
        CadAddVertex(X(11), Y(11), 0)
        CadAddVertex(X(12), Y(12), 0)
        CadAddVertex(X(13), Y(13), 0)
        CadAddVertex(X(14), Y(14), 0)
        sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
        CadEntityPutColor(sh_id, Color_Bar1)
        CadSetCurLweight(Cad1.hDwg, -1)


        CadClearVertices()
        CadAddVertex(X(17), Y(17), 0)
        CadAddVertex(X(18), Y(18), 0)
        CadAddVertex(X(19), Y(19), 0)
        CadAddVertex(X(20), Y(20), 0)
        CadAddVertex(X(21), Y(21), 0)
        CadAddVertex(X(19), Y(19), 0)
        CadAddVertex(X(22), Y(22), 0)
        CadAddVertex(X(23), Y(23), 0)
        sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
        CadEntityPutColor(sh_id, Color_Dim)

        ' Level text divides column 19 by 100, so a value of 600 prints "6m".
        sh_id = CadAddText2(Cad1.hDwg, _Data.ShearWall(i_1, 19) / 100 & "m", X(22), Y(22) + sizeX / 10, 0, 0, sizeX, 0.8, 0, 0)
        CadEntityPutColor(sh_id, Color_Az)

        ' Column 2 is printed just past the end of the marker base. Column 3 is printed at 0.4 of
        ' the text height under the base's start.
        sh_id = CadAddText2(Cad1.hDwg, _Data.ShearWall(i_1, 2), X(18) + sizeX / 10, Y(18), 0, 0, sizeX, 0.8, 0, 0)
        CadEntityPutColor(sh_id, Color_Az)


        sh_id = CadAddText2(Cad1.hDwg, _Data.ShearWall(i_1, 3), X(17), Y(17) - sizeX / 10, 0, 6, sizeX * 0.4, 0.8, 0, 0)
        CadEntityPutColor(sh_id, Color_Az)

        CadClearVertices()
        CadAddVertex(X(24), Y(24), 0)
        CadAddVertex(X(26), Y(26), 0)
        CadAddVertex(X(27), Y(27), 0)
        CadAddVertex(X(25), Y(25), 0)
        sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
        CadEntityPutColor(sh_id, Color_Dim)

        ' The first section mark is labelled with column 11, and the thickness from column 6 is
        ' written below it.
        sh_id = CadAddText2(Cad1.hDwg, _Data.ShearWall(i_1, 11), X(25), Y(24) + sizeX / 10, 0, 2, sizeX, 0.8, 0, 0)
        CadEntityPutColor(sh_id, Color_Az)


        sh_id = CadAddText2(Cad1.hDwg, "Thickness:" & _Data.ShearWall(i_1, 6) & "cm", X(24), Y(24) - sizeX / 10, 0, 6, sizeX, 0.8, 0, 0)
        CadEntityPutColor(sh_id, Color_Az)

        Try
            ' Remove(1, Length − 1) keeps only the first character of column 17, so "CHECK"
            ' becomes "[C]". An empty column 17 makes Remove throw, and the Catch then skips this
            ' whole label line.
            dd = "[" + _Data.ShearWall(i_1, 17).ToString.Remove(1, _Data.ShearWall(i_1, 17).ToString.Length - 1).ToUpper() + "]"
            sh_id = CadAddText2(Cad1.hDwg, _Data.ShearWall(i_1, 9) & "(" & _Data.ShearWall(i_1, 10) & dd & ")", X(24), Y(24) - sizeX - 2 * (sizeX / 10), 0, 6, sizeX * 0.5, 0.8, 0, 0)
            CadEntityPutColor(sh_id, Color_Az)
        Catch ex As Exception

        End Try


        ' The second mark at two thirds of the height is drawn only when the two section names in
        ' columns 11 and 12 differ as text. Wall_secton_bandi sets both to the same name, so walls
        ' it groups show a single mark.
        If CStr(_Data.ShearWall(i_1, 11)) <> CStr(_Data.ShearWall(i_1, 12)) Then
            CadClearVertices()
            CadAddVertex(X(28), Y(28), 0)
            CadAddVertex(X(30), Y(30), 0)
            CadAddVertex(X(31), Y(31), 0)
            CadAddVertex(X(29), Y(29), 0)
            sh_id = CadAddPolyline(Cad1.hDwg, 0, 0) 'Section number
            CadEntityPutColor(sh_id, Color_Dim)

            sh_id = CadAddText2(Cad1.hDwg, _Data.ShearWall(i_1, 12), X(29), Y(28) + sizeX / 10, 0, 2, sizeX, 0.8, 0, 0)
            CadEntityPutColor(sh_id, Color_Az)
            sh_id = CadAddText2(Cad1.hDwg, "Thickness:" & _Data.ShearWall(i_1, 6) & "cm", X(28), Y(28) - sizeX / 10, 0, 6, sizeX, 0.8, 0, 0)
            CadEntityPutColor(sh_id, Color_Az)

            sh_id = CadAddText2(Cad1.hDwg, _Data.ShearWall(i_1, 9) & "(" & _Data.ShearWall(i_1, 10) & ")", X(28), Y(28) - sizeX - 2 * (sizeX / 10), 0, 6, sizeX * 0.5, 0.8, 0, 0)
            CadEntityPutColor(sh_id, Color_Az)

        End If

        ' Only walls whose column 2 equals Story_name_withref(1, 1) get the axis extension lines,
        ' the length text and the four bubbles.
        If _Data.ShearWall(i_1, 2) = _Data.Story_name_withref(1, 1) Then
            sh_id = CadAddLine(Cad1.hDwg, X(4), Y(4), 0, X(33), Y(33), 0)
            CadEntityPutColor(sh_id, Color_Dim)

            sh_id = CadAddLine(Cad1.hDwg, X(3), Y(3), 0, X(32), Y(32), 0)
            CadEntityPutColor(sh_id, Color_Dim)

            sh_id = CadAddLine(Cad1.hDwg, X(4), Y(4) + ((Y(33) - Y(4)) / 2), 0, X(3), Y(3) + ((Y(32) - Y(3)) / 2), 0) 'axe wall
            CadEntityPutColor(sh_id, Color_Dim)

            ' Each end dot is registered as a hatch path before the single solid hatch call below.
            ' Its radius is a fifth of the text height.
            sh_id = CadAddCircle(Cad1.hDwg, X(4), Y(4) + ((Y(33) - Y(4)) / 2), 0, sizeX / 5)
            CadAddHatchPath(Cad1.hDwg, sh_id)
            CadEntityPutColor(sh_id, Color_Dim)

            sh_id = CadAddCircle(Cad1.hDwg, X(3), Y(3) + ((Y(32) - Y(3)) / 2), 0, sizeX / 5)
            CadAddHatchPath(Cad1.hDwg, sh_id)
            CadEntityPutColor(sh_id, Color_Dim)

            sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
            CadEntityPutColor(sh_id, Color_Dim)

            ' The length text is the plan length over 100, so a length of 500 prints "5m".
            sh_id = CadAddText2(Cad1.hDwg, no / 100 & "m", (X(32) + X(33)) / 2, (Y(32) + Y(3)) / 2 + sizeX / 10, 0, 1, sizeX, 0.8, 0, 0)
            CadEntityPutColor(sh_id, Color_Az)

            ' Two bubbles are stacked above each end. The first centre is one radius (1.2 × text
            ' height) above point 33 or 32 and the second is three radii up, so the two circles
            ' just touch. The left end shows columns 26 and 27, the right end columns 28 and 29.
            sh_id = CadAddCircle(Cad1.hDwg, X(33), Y(33) + sizeX * 1.2, 0, sizeX * 1.2)
            CadEntityPutColor(sh_id, Color_Dim)

            sh_id = CadAddText2(Cad1.hDwg, _Data.ShearWall(i_1, 26), X(33), Y(33) + sizeX * 1.2, 0, 4, sizeX, 0.8, 0, 0)
            CadEntityPutColor(sh_id, Color_Az)

            sh_id = CadAddCircle(Cad1.hDwg, X(33), Y(33) + 3 * (sizeX * 1.2), 0, sizeX * 1.2)
            CadEntityPutColor(sh_id, Color_Dim)

            sh_id = CadAddText2(Cad1.hDwg, _Data.ShearWall(i_1, 27), X(33), Y(33) + 3 * (sizeX * 1.2), 0, 4, sizeX, 0.8, 0, 0)
            CadEntityPutColor(sh_id, Color_Az)

            sh_id = CadAddCircle(Cad1.hDwg, X(32), Y(32) + sizeX * 1.2, 0, sizeX * 1.2)
            CadEntityPutColor(sh_id, Color_Dim)

            sh_id = CadAddText2(Cad1.hDwg, _Data.ShearWall(i_1, 28), X(32), Y(32) + sizeX * 1.2, 0, 4, sizeX, 0.8, 0, 0)
            CadEntityPutColor(sh_id, Color_Az)

            sh_id = CadAddCircle(Cad1.hDwg, X(32), Y(32) + 3 * (sizeX * 1.2), 0, sizeX * 1.2)
            CadEntityPutColor(sh_id, Color_Dim)

            sh_id = CadAddText2(Cad1.hDwg, _Data.ShearWall(i_1, 29), X(32), Y(32) + 3 * (sizeX * 1.2), 0, 4, sizeX, 0.8, 0, 0)
            CadEntityPutColor(sh_id, Color_Az)

        End If

        ' The vertical callout runs from the dashed level 15–16 down to the bottom edge at the x
        ' of point 38. It ends in a 4-unit chevron pointing up at the top and one pointing down at
        ' the bottom.
        CadClearVertices()
        CadAddVertex(X(38) - 4, Y(38) - 4, 0)
        CadAddVertex(X(38), Y(38), 0)
        CadAddVertex(X(38) + 4, Y(38) - 4, 0)
        CadAddVertex(X(38), Y(38), 0)
        CadAddVertex(X(38), Y(1), 0)
        CadAddVertex(X(38) - 4, Y(1) + 4, 0)
        CadAddVertex(X(38), Y(1), 0)
        CadAddVertex(X(38) + 4, Y(1) + 4, 0)
        sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
        CadEntityPutColor(sh_id, Color_Dim)


        sh_id = CadAddCircle(Cad1.hDwg, X(38), Y(12), 0, 4)
        CadEntityPutColor(sh_id, Color_Dim)

        sh_id = CadAddText2(Cad1.hDwg, "2X%%c" & Math.Round(Val(_Data.ShearWall(i_1, 31)), 1) * 10 & "@" & _Data.ShearWall(i_1, 32) & "cm.c/c", X(38) - 2, (Y(38) + Y(1)) / 2, 0, 0, sizeX * 0.8, 0.8, Math.PI / 2, 0)
        CadEntityPutColor(sh_id, Color_Az)


        ' The horizontal callout spans between the inner dashed verticals at mid-height, with
        ' chevrons pointing outward at both ends. The small circle marks where it crosses the bar
        ' drawn at the x of point 10.
        CadClearVertices()
        CadAddVertex(X(39) + 4, Y(39) + 4, 0)
        CadAddVertex(X(39), Y(39), 0)
        CadAddVertex(X(39) + 4, Y(39) - 4, 0)
        CadAddVertex(X(39), Y(39), 0)
        CadAddVertex(X(40), Y(40), 0)
        CadAddVertex(X(40) - 4, Y(40) + 4, 0)
        CadAddVertex(X(40), Y(40), 0)
        CadAddVertex(X(40) - 4, Y(40) - 4, 0)
        sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
        CadEntityPutColor(sh_id, Color_Dim)

        sh_id = CadAddCircle(Cad1.hDwg, X(10), Y(39), 0, 4)
        CadEntityPutColor(sh_id, Color_Dim)

        ' Walls whose column 17 is exactly "CHECK" get a fixed caption here. All other walls show
        ' column 33 × 10 and column 34 in the same format as the vertical callout.
        If _Data.ShearWall(i_1, 17) = "CHECK" Then
            sh_id = CadAddText2(Cad1.hDwg, "Vertical Rebars", (X(39) + X(40)) / 2, Y(39) + 2, 0, 0, sizeX * 0.8, 0.8, 0, 0)
            CadEntityPutColor(sh_id, Color_Az)
        Else
            sh_id = CadAddText2(Cad1.hDwg, "2X%%c" & Math.Round(Val(_Data.ShearWall(i_1, 33)), 1) * 10 & "@" & _Data.ShearWall(i_1, 34) & "cm.c/c", (X(39) + X(40)) / 2, Y(39) + 2, 0, 0, sizeX * 0.8, 0.8, 0, 0)
            CadEntityPutColor(sh_id, Color_Az)
        End If

        'Surface
        Dim temp As String = "0.1,-0.1,0.1,-0.1"

        ' The dash pattern "P1" is added on every call. Switching it current, then to ByLayer and
        ' straight back, leaves P1 current for all the dashed lines that follow.
        CadAddLinetype(Cad1.hDwg, "P1", temp, "-  -  -")
        CadSetCurLinetypeByName(Cad1.hDwg, "P1")

        sh_id = CadAddLine(Cad1.hDwg, X(15), Y(15), 0, X(16), Y(16), 0)
        CadEntityPutColor(sh_id, Color_Bon)

        CadSetCurLinetypeByName(Cad1.hDwg, "ByLayer")
        CadSetCurLinetypeByName(Cad1.hDwg, "P1")

        ' The four dashed verticals stand one thickness inside and outside each end. The short
        ' lines that follow join the outer ones to the rectangle's bottom and top corners.
        sh_id = CadAddLine(Cad1.hDwg, X(34), Y(34), 0, X(34), Y(4), 0)
        CadEntityPutColor(sh_id, Color_Bon)

        sh_id = CadAddLine(Cad1.hDwg, X(36), Y(36), 0, X(36), Y(3), 0)
        CadEntityPutColor(sh_id, Color_Bon)

        sh_id = CadAddLine(Cad1.hDwg, X(35), Y(35), 0, X(35), Y(4), 0)
        CadEntityPutColor(sh_id, Color_Bon)

        sh_id = CadAddLine(Cad1.hDwg, X(37), Y(37), 0, X(37), Y(3), 0)
        CadEntityPutColor(sh_id, Color_Bon)

        sh_id = CadAddLine(Cad1.hDwg, X(35), Y(35), 0, X(1), Y(1), 0)
        CadEntityPutColor(sh_id, Color_Bon)

        sh_id = CadAddLine(Cad1.hDwg, X(35), Y(4), 0, X(4), Y(4), 0)
        CadEntityPutColor(sh_id, Color_Bon)

        sh_id = CadAddLine(Cad1.hDwg, X(37), Y(37), 0, X(2), Y(2), 0)
        CadEntityPutColor(sh_id, Color_Bon)


        sh_id = CadAddLine(Cad1.hDwg, X(37), Y(3), 0, X(3), Y(3), 0)
        CadEntityPutColor(sh_id, Color_Bon)
        ' The linetype goes back to ByLayer so that entities drawn after this call are not dashed.
        CadSetCurLinetypeByName(Cad1.hDwg, "ByLayer")

    End Sub
    ''' <summary>
    ''' Gives walls with method SIMPLIFIED or UNIFORM in column 10 a shared section name in columns
    ''' 11 and 12. Walls are grouped when they match on thickness (6), column 9, plan length (35)
    ''' and all four rebar columns 31–34. Column 30 marks walls already named; walls with any other
    ''' method are set to 1 up front, so they are never named or used as a match. The method must
    ''' run after columns 31–35 are filled, which is why shear_main_rebars_1 calls it last. Group
    ''' numbers count up in the order of each group's first wall.
    ''' </summary>
    Public Sub Wall_secton_bandi()
        Dim i, j, sh1 As Integer
        Dim no1, no2 As Single

        For i = 1 To _Data.nShearWall
            If _Data.ShearWall(i, 10) = "SIMPLIFIED" Or _Data.ShearWall(i, 10) = "UNIFORM" Then
                _Data.ShearWall(i, 30) = 0
            Else
                _Data.ShearWall(i, 30) = 1

            End If
        Next


        For i = 1 To _Data.nShearWall

            If _Data.ShearWall(i, 10) = "SIMPLIFIED" Or _Data.ShearWall(i, 10) = "UNIFORM" Then
                no1 = Val(_Data.ShearWall(i, 35))

                ' The first unnamed wall opens a new group. The inner loop then visits every wall,
                ' including this one, so this wall is also renamed and flagged 1 there.
                If Val(_Data.ShearWall(i, 30)) = 0 Then
                    sh1 = sh1 + 1
                    _Data.ShearWall(i, 11) = "Section" & sh1
                    _Data.ShearWall(i, 12) = _Data.ShearWall(i, 11)

                    For j = 1 To _Data.nShearWall
                        no2 = Val(_Data.ShearWall(j, 35))
                        If Val(_Data.ShearWall(j, 30)) = 0 Then
                            ' Column 9 is compared as text and the rest numerically through Val.
                            ' Lengths must be exactly equal as Singles. For example, two 20-thick
                            ' walls 500 long with identical bar columns join the first group,
                            ' while a third wall 480 long opens the next group.
                            If (Val(_Data.ShearWall(j, 6)) = Val(_Data.ShearWall(i, 6)) And _Data.ShearWall(j, 9) = _Data.ShearWall(i, 9) And no1 = no2 _
                               And Val(_Data.ShearWall(j, 31)) = Val(_Data.ShearWall(i, 31)) And Val(_Data.ShearWall(j, 32)) = Val(_Data.ShearWall(i, 32)) _
                               And Val(_Data.ShearWall(j, 33)) = Val(_Data.ShearWall(i, 33)) And Val(_Data.ShearWall(j, 34)) = Val(_Data.ShearWall(i, 34))) Then
                                _Data.ShearWall(j, 11) = "Section " & sh1
                                _Data.ShearWall(j, 12) = _Data.ShearWall(j, 11)

                                _Data.ShearWall(j, 30) = 1
                            End If

                        End If
                    Next

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws cross sections to the right of the elevations, starting at X0_wall plus three times
    ''' the longest plan length. First it draws one rectangular section per named group of
    ''' SIMPLIFIED/UNIFORM walls, stacked upward. Then, for each section-designer entry that some
    ''' wall names, it draws that entry's SDshape rows, moving 2.8 times the longest length further
    ''' right each time. Rectangles and polygon vertices are multiplied by the scale-factor box
    ''' (DYf), not by the horizontal/vertical factors used for elevations. Column 30 is reset and
    ''' reused so each group is drawn once.
    ''' </summary>
    Public Sub Draw_wall_section1(ByVal X0_wall As Single)

        Dim sh_id, outline_id As String
        Dim SZZ(999), SZZZ(999) As Single

        Dim Color_Bon, Color_Dim, Color_Az, Color_Bar1, Color_Bar2, sizeX As Single
        Dim Point1, Point2, Point3, Point4 As Point
        Dim Dim_As, Dim_As1, Dim_X, Dim_Y As Double
        Dim X0_wall1, Y0_wall1, Lmax_wall, Lmax_wall_Th, DYf As Single
        Dim i, j, k, ii, nn As Integer
        Dim Num_bar1, dd1, dd2 As Double
        Dim Point1_x, Point1_y, Point2_x, Point2_y As Single
        Dim Point1_x1, Point1_y1 As Double
        Dim Dim_X1, Dim_Y1, Dim_X2, Dim_Y2, mm As Single


        Color_Bon = wall1.comcolc8.Text
        Color_Az = wall1.comfc8.Text
        Color_Bar1 = wall1.combarlt88.Text
        Color_Bar2 = wall1.combarlt88.Text
        Color_Dim = wall1.comdimc8.Text
        sizeX = 14 * Val(wall1.txt_fontsize.Text)

        X0_wall1 = X0_wall
        DYf = Val(wall1.txtsf.Text)
        ' One pass clears the flags and finds the longest plan length and the largest thickness.
        ' Both values start at 0 and only grow, so with no walls they stay 0.
        For i = 1 To _Data.nShearWall

            _Data.ShearWall(i, 30) = 0
            If Val(_Data.ShearWall(i, 35)) > Lmax_wall Then
                Lmax_wall = Val(_Data.ShearWall(i, 35))
            End If
            If Val(_Data.ShearWall(i, 6)) > Lmax_wall_Th Then
                Lmax_wall_Th = Val(_Data.ShearWall(i, 6))
            End If
        Next
        ' For example, with X0_wall = 3000 and a longest wall of 500, the sections start at x =
        ' 4500 before DYf is applied.
        X0_wall1 = X0_wall + Lmax_wall * 3

        For i = 1 To _Data.nShearWall
            If _Data.ShearWall(i, 30) = 0 Then
                If _Data.ShearWall(i, 10) = "SIMPLIFIED" Or _Data.ShearWall(i, 10) = "UNIFORM" Then
                    ' The outline measures plan length (column 35) by thickness (column 6). It is
                    ' placed at the current X0_wall1/Y0_wall1 and then scaled by DYf.
                    SZZZ(1) = X0_wall1
                    SZZ(1) = Y0_wall1

                    SZZZ(2) = SZZZ(1) + Val(_Data.ShearWall(i, 35))
                    SZZ(2) = SZZ(1)

                    SZZZ(3) = SZZZ(2)
                    SZZ(3) = SZZ(2) + Val(_Data.ShearWall(i, 6))

                    SZZZ(4) = SZZZ(1)
                    SZZ(4) = SZZ(3)

                    For k = 1 To 40
                        SZZZ(k) = SZZZ(k) * DYf
                        SZZ(k) = SZZ(k) * DYf
                    Next


                    CadClearVertices()
                    CadAddVertex(SZZZ(1), SZZ(1), 0)
                    CadAddVertex(SZZZ(2), SZZ(2), 0)
                    CadAddVertex(SZZZ(3), SZZ(3), 0)
                    CadAddVertex(SZZZ(4), SZZ(4), 0)
                    CadAddVertex(SZZZ(1), SZZ(1), 0)
                    sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
                    CadEntityPutColor(sh_id, Color_Bon)
                    outline_id = sh_id

                    ' SIMPLIFIED walls have their column 16 overwritten with "3", so the inset
                    ' below uses 3 for them. UNIFORM walls keep their own column 16.
                    If _Data.ShearWall(i, 10) = "SIMPLIFIED" Then
                        _Data.ShearWall(i, 16) = "3"
                    End If

                    ' The bar rectangle is inset on every side by column 16 + column 31 + half of
                    ' column 14. For example, 3 + 1 + 0.6 = 4.6, so with DYf = 1 a 500 × 20
                    ' outline gives a bar rectangle of 490.8 × 10.8.
                    Point1.X = SZZZ(1) + Val(_Data.ShearWall(i, 16)) + Val(_Data.ShearWall(i, 31)) + (1 / 2 * Val(_Data.ShearWall(i, 14)))
                    Point1.Y = SZZ(1) + Val(_Data.ShearWall(i, 16)) + Val(_Data.ShearWall(i, 31)) + (1 / 2 * Val(_Data.ShearWall(i, 14)))

                    Point2.X = SZZZ(2) - Val(_Data.ShearWall(i, 16)) - Val(_Data.ShearWall(i, 31)) - (1 / 2 * Val(_Data.ShearWall(i, 14)))
                    Point2.Y = Point1.Y

                    Point3.X = Point2.X
                    Point3.Y = SZZ(3) - Val(_Data.ShearWall(i, 16)) - Val(_Data.ShearWall(i, 31)) - (1 / 2 * Val(_Data.ShearWall(i, 14)))

                    Point4.X = Point1.X
                    Point4.Y = Point3.Y

                    CadClearVertices()
                    CadAddVertex(Point1.X, Point1.Y, 0)
                    CadAddVertex(Point2.X, Point2.Y, 0)
                    CadAddVertex(Point3.X, Point3.Y, 0)
                    CadAddVertex(Point4.X, Point4.Y, 0)
                    CadAddVertex(Point1.X, Point1.Y, 0)
                    sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
                    CadEntityPutColor(sh_id, 56)

                    CadClearVertices()
                    ' The leader starts at the midpoint of the top bar line, rises 50 and turns 20
                    ' to the right, where the bar text is written.
                    Dim_As = 0.5 * (Point4.X + Point3.X)
                    Dim_As1 = 0.5 * (Point4.Y + Point3.Y)
                    CadAddVertex(Dim_As - 2, Dim_As1 + 4, 0)
                    CadAddVertex(Dim_As, Dim_As1, 0)
                    CadAddVertex(Dim_As + 2, Dim_As1 + 4, 0)
                    CadAddVertex(Dim_As, Dim_As1, 0)
                    CadAddVertex(Dim_As, Dim_As1 + 50, 0)
                    CadAddVertex(Dim_As + 20, Dim_As1 + 50, 0)
                    sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
                    CadEntityPutColor(sh_id, Color_Dim)

                    ' UNIFORM walls in CHECK mode are labelled with column 14 as the bar size and
                    ' column 15 as the spacing, plus a corner-bar note when column 13 differs from
                    ' column 14. All other walls use columns 33 and 34.
                    If _Data.ShearWall(i, 10) = "UNIFORM" And _Data.ShearWall(i, 17) = "CHECK" Then
                        sh_id = CadAddText2(Cad1.hDwg, "%%C" & Math.Round(Val(_Data.ShearWall(i, 14)), 1) * 10 & "@" & Val(_Data.ShearWall(i, 15)) & "cm", Dim_As + 20 + 2, Dim_As1 + 50, 0, 3, sizeX * 0.8, 0.8, 0, 0)
                        CadEntityPutColor(sh_id, Color_Az)

                        If Val(_Data.ShearWall(i, 13)) <> Val(_Data.ShearWall(i, 14)) Then
                            sh_id = CadAddText2(Cad1.hDwg, "Corner bars:%%C" & Math.Round(Val(_Data.ShearWall(i, 13)), 1) * 10, Dim_As + 20 + 2, Dim_As1 + 50 - sizeX, 0, 3, sizeX * 0.8, 0.8, 0, 0)
                            CadEntityPutColor(sh_id, Color_Az)
                        End If
                    Else
                        sh_id = CadAddText2(Cad1.hDwg, "%%C" & Math.Round(Val(_Data.ShearWall(i, 33)), 1) * 10 & "@" & Val(_Data.ShearWall(i, 34)) & "cm", Dim_As + 20 + 2, Dim_As1 + 50, 0, 3, sizeX * 0.8, 0.8, 0, 0)
                        CadEntityPutColor(sh_id, Color_Az)
                    End If

                    ' Corner bars take their size from column 13 for UNIFORM CHECK and from column
                    ' 33 otherwise. Each corner bar is a circle of half that size with a solid
                    ' hatch.
                    If _Data.ShearWall(i, 10) = "UNIFORM" And _Data.ShearWall(i, 17) = "CHECK" Then
                        dd1 = Val(_Data.ShearWall(i, 13))
                    Else
                        dd1 = Val(_Data.ShearWall(i, 33))
                    End If
                    sh_id = CadAddCircle(Cad1.hDwg, Point1.X, Point1.Y, 0, dd1 / 2)
                    CadAddHatchPath(Cad1.hDwg, sh_id)
                    CadEntityPutColor(sh_id, Color_Bar2)

                    sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                    CadEntityPutColor(sh_id, Color_Bar2)

                    sh_id = CadAddCircle(Cad1.hDwg, Point2.X, Point2.Y, 0, dd1 / 2)
                    CadAddHatchPath(Cad1.hDwg, sh_id)
                    CadEntityPutColor(sh_id, Color_Bar2)

                    sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                    CadEntityPutColor(sh_id, Color_Bar2)

                    sh_id = CadAddCircle(Cad1.hDwg, Point3.X, Point3.Y, 0, dd1 / 2)
                    CadAddHatchPath(Cad1.hDwg, sh_id)
                    CadEntityPutColor(sh_id, Color_Bar2)

                    sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                    CadEntityPutColor(sh_id, Color_Bar2)

                    sh_id = CadAddCircle(Cad1.hDwg, Point4.X, Point4.Y, 0, dd1 / 2)
                    CadAddHatchPath(Cad1.hDwg, sh_id)
                    CadEntityPutColor(sh_id, Color_Bar2)

                    sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                    CadEntityPutColor(sh_id, Color_Bar2)


                    ' Intermediate bars along the long sides number Int((bar-line length − corner
                    ' size) / spacing). For example, 490.8 long with corner 1.2 and spacing 20
                    ' gives (490.8 − 1.2)/20 = 24.48 → 24 bars, at 20, 40 … 480 from the left
                    ' corner on both the bottom and top lines. A zero spacing in column 34 falls
                    ' back to one bar.
                    If _Data.ShearWall(i, 10) = "UNIFORM" And _Data.ShearWall(i, 17) = "CHECK" Then
                        Num_bar1 = ((Point2.X - Point1.X) - Val(_Data.ShearWall(i, 13))) / Val(_Data.ShearWall(i, 15))
                    Else
                        If Val(_Data.ShearWall(i, 34)) = 0 Then
                            Num_bar1 = 1
                        Else
                            Num_bar1 = ((Point2.X - Point1.X) - Val(_Data.ShearWall(i, 33))) / Val(_Data.ShearWall(i, 34))
                        End If
                    End If

                    Num_bar1 = Int(Num_bar1)

                    For ii = 1 To Num_bar1

                        If _Data.ShearWall(i, 10) = "UNIFORM" And _Data.ShearWall(i, 17) = "CHECK" Then
                            dd1 = Val(_Data.ShearWall(i, 14)) / 2
                            dd2 = Val(_Data.ShearWall(i, 15))
                        Else
                            dd1 = Val(_Data.ShearWall(i, 33)) / 2
                            dd2 = Val(_Data.ShearWall(i, 34))
                        End If
                        sh_id = CadAddCircle(Cad1.hDwg, Point1.X + ii * dd2, Point1.Y, 0, dd1)
                        CadAddHatchPath(Cad1.hDwg, sh_id)
                        CadEntityPutColor(sh_id, Color_Bar2)

                        sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                        CadEntityPutColor(sh_id, Color_Bar2)

                        sh_id = CadAddCircle(Cad1.hDwg, Point4.X + ii * dd2, Point4.Y, 0, dd1)
                        CadAddHatchPath(Cad1.hDwg, sh_id)
                        CadEntityPutColor(sh_id, Color_Bar2)

                        sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                        CadEntityPutColor(sh_id, Color_Bar2)

                    Next


                    ' The same rule applies to the short sides, measured from Point2 to Point3. A
                    ' 10.8-high bar line with spacing 20 gives Int((10.8 − 1.2)/20) = 0, so no
                    ' bars are drawn between the corners.
                    If _Data.ShearWall(i, 10) = "UNIFORM" And _Data.ShearWall(i, 17) = "CHECK" Then
                        Num_bar1 = ((Point3.Y - Point2.Y) - Val(_Data.ShearWall(i, 13))) / Val(_Data.ShearWall(i, 15))
                    Else
                        If Val(_Data.ShearWall(i, 34)) = 0 Then
                            Num_bar1 = 1
                        Else
                            Num_bar1 = ((Point3.Y - Point2.Y) - Val(_Data.ShearWall(i, 33))) / Val(_Data.ShearWall(i, 34))
                        End If
                    End If

                    Num_bar1 = Int(Num_bar1)

                    For ii = 1 To Num_bar1
                        If _Data.ShearWall(i, 10) = "UNIFORM" And _Data.ShearWall(i, 17) = "CHECK" Then
                            dd1 = Val(_Data.ShearWall(i, 14)) / 2
                            dd2 = Val(_Data.ShearWall(i, 15))
                        Else
                            dd1 = Val(_Data.ShearWall(i, 33)) / 2
                            dd2 = Val(_Data.ShearWall(i, 34))
                        End If

                        sh_id = CadAddCircle(Cad1.hDwg, Point1.X, Point1.Y + ii * dd2, 0, dd1)
                        CadAddHatchPath(Cad1.hDwg, sh_id)
                        CadEntityPutColor(sh_id, Color_Bar2)

                        sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                        CadEntityPutColor(sh_id, Color_Bar2)

                        sh_id = CadAddCircle(Cad1.hDwg, Point2.X, Point2.Y + ii * dd2, 0, dd1)
                        CadAddHatchPath(Cad1.hDwg, sh_id)
                        CadEntityPutColor(sh_id, Color_Bar2)

                        sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                        CadEntityPutColor(sh_id, Color_Bar2)
                    Next

                    ' Only UNIFORM CHECK sections get a hatched outline, which reuses the outline
                    ' id kept when the outline was drawn.
                    If _Data.ShearWall(i, 10) = "UNIFORM" And _Data.ShearWall(i, 17) = "CHECK" Then
                        CadAddHatchPath(Cad1.hDwg, outline_id)
                        sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "ANSI31", 50, 0)
                        CadEntityPutColor(sh_id, 251)
                    Else
                    End If

                    ' The title and its double underline sit 50 right of and 50 below the
                    ' outline's lower-left corner. These offsets are not scaled.
                    sh_id = CadAddText2(Cad1.hDwg, "Shear Wall Section: " & _Data.ShearWall(i, 11), SZZZ(1) + 50, SZZ(1) - 50, 0, 0, sizeX * 0.8, 0.8, 0, 0)
                    CadEntityPutColor(sh_id, Color_Az)

                    sh_id = CadAddLine(Cad1.hDwg, SZZZ(1) + 50, SZZ(1) - 53, 0, SZZZ(1) + 300, SZZ(1) - 53, 0)
                    sh_id = CadAddLine(Cad1.hDwg, SZZZ(1) + 50, SZZ(1) - 55, 0, SZZZ(1) + 300, SZZ(1) - 55, 0)


                    ' The next group starts higher by 20 times the largest thickness times DYf.
                    ' With thickness 30 and DYf 1, that is 600.
                    Y0_wall1 = Y0_wall1 + 20 * (Lmax_wall_Th * DYf)

                    ' Every wall carrying this section name is flagged, so each group is drawn
                    ' once, from the first wall of the group in row order.
                    For nn = 1 To _Data.nShearWall
                        If CStr(_Data.ShearWall(i, 11)) = CStr(_Data.ShearWall(nn, 11)) Then
                            _Data.ShearWall(nn, 30) = 1
                        End If
                    Next

                ElseIf _Data.ShearWall(i, 10) = "UNIFORM" Then
                    If _Data.ShearWall(i, 17) = "DESIGN" Then
                        For k = 1 To 40
                            SZZZ(k) = SZZZ(k) * DYf
                            SZZ(k) = SZZ(k) * DYf
                        Next
                    ElseIf _Data.ShearWall(i, 17) = "CHECK" Then
                        For k = 1 To 40
                            SZZZ(k) = SZZZ(k) * DYf
                            SZZ(k) = SZZ(k) * DYf
                        Next
                    End If

                End If

            End If
        Next

        ' Columns 6–10 of each section-designer row are cleared, then rebuilt from the walls that
        ' name the section in column 11 or 12.
        For i = 1 To _Data.nSectionDesigner
            _Data.SectionDesigner(i, 7) = 0
            _Data.SectionDesigner(i, 8) = 0
            _Data.SectionDesigner(i, 9) = 0
            _Data.SectionDesigner(i, 10) = 0
            _Data.SectionDesigner(i, 6) = 0
        Next
        For j = 1 To _Data.nShearWall
            For i = 1 To _Data.nSectionDesigner
                ' Across all matching walls, column 7 keeps the largest column 31 and column 9 the
                ' largest column 33. Columns 8 and 10 keep the smallest column 32 and 34, with 0
                ' treated as not yet set; walls with spacings 25 and 20 leave 20. Column 6 = 1
                ' records that at least one wall uses the section.
                If _Data.ShearWall(j, 11) = _Data.SectionDesigner(i, 1) Or _Data.ShearWall(j, 12) = _Data.SectionDesigner(i, 1) Then
                    If Val(_Data.SectionDesigner(i, 7)) < Val(_Data.ShearWall(j, 31)) Then _Data.SectionDesigner(i, 7) = _Data.ShearWall(j, 31)
                    If Val(_Data.SectionDesigner(i, 8)) > Val(_Data.ShearWall(j, 32)) Or Val(_Data.SectionDesigner(i, 8)) = 0 Then _Data.SectionDesigner(i, 8) = _Data.ShearWall(j, 32)

                    If Val(_Data.SectionDesigner(i, 9)) < Val(_Data.ShearWall(j, 33)) Then _Data.SectionDesigner(i, 9) = _Data.ShearWall(j, 33)
                    If Val(_Data.SectionDesigner(i, 10)) > Val(_Data.ShearWall(j, 34)) Or Val(_Data.SectionDesigner(i, 10)) = 0 Then _Data.SectionDesigner(i, 10) = _Data.ShearWall(j, 34)
                    _Data.SectionDesigner(i, 6) = 1
                End If
            Next
        Next

        ' Only rows with column 6 = 1 are drawn, and each one moves the origin right by 2.8 times
        ' the longest plan length. Point1_x1/Point1_y1 start at 1e10, so the first vertex read
        ' becomes the lower-left corner used to place the title.
        For i = 1 To _Data.nSectionDesigner
            If _Data.SectionDesigner(i, 3) = "DESIGN" Then
                If _Data.SectionDesigner(i, 6) = 1 Then
                    X0_wall1 = X0_wall1 + 2 * Lmax_wall * 1.4
                    Point1_x1 = 10000000000.0
                    Point1_y1 = 10000000000.0


                    For j = 1 To _Data.nSDshape
                        If _Data.SDshape(j, 1) = _Data.SectionDesigner(i, 1) Then
                            CadClearVertices()
                            ' Column 9 holds the vertex count. Vertex k takes x from column 8 + 3k
                            ' and y from column 9 + 3k, so vertex 1 reads columns 11 and 12 and
                            ' vertex 2 reads columns 14 and 15. Points are offset by X0_wall1 and
                            ' scaled by DYf.
                            For k = 1 To Val(_Data.SDshape(j, 9))
                                Point1_x = Val(_Data.SDshape(j, 8 + k * 3))
                                Point1_y = Val(_Data.SDshape(j, 9 + k * 3))
                                Point1_x = (Point1_x + X0_wall1) * DYf
                                Point1_y = Point1_y * DYf
                                CadAddVertex(Point1_x, Point1_y, 0)

                                If Point1_x < Point1_x1 Then
                                    Point1_x1 = Point1_x
                                End If
                                If Point1_y < Point1_y1 Then
                                    Point1_y1 = Point1_y
                                End If
                            Next
                            ' Unlike the rectangles, the first vertex is not repeated, and the
                            ' polyline call here passes 1 rather than 0 as its last argument.
                            sh_id = CadAddPolyline(Cad1.hDwg, 0, 1)
                            CadEntityPutColor(sh_id, Color_Bon)
                            ' A failure while hatching is swallowed so that the title and note
                            ' below are still written.
                            Try
                                CadAddHatchPath(Cad1.hDwg, sh_id)
                                sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "ANSI31", 50, 0)
                                CadEntityPutColor(sh_id, 251)
                            Catch ex As Exception

                            End Try

                            sh_id = CadAddText2(Cad1.hDwg, "Shear Wall Section: " & _Data.SDshape(j, 1), Point1_x1 + 50, Point1_y1 - 50, 0, 0, sizeX * 0.8, 0.8, 0, 0)
                            CadEntityPutColor(sh_id, Color_Az)

                            sh_id = CadAddLine(Cad1.hDwg, Point1_x1 + 50, Point1_y1 - 53, 0, Point1_x1 + 300, Point1_y1 - 53, 0)
                            sh_id = CadAddLine(Cad1.hDwg, Point1_x1 + 50, Point1_y1 - 55, 0, Point1_x1 + 300, Point1_y1 - 55, 0)

                            ' DESIGN sections get only the outline, hatch, title and this note;
                            ' bars are drawn only for CHECK rows.
                            sh_id = CadAddText2(Cad1.hDwg, "To view  section details, reinforcement should be on checked", Point1_x1 + 50, Point1_y1 - 50 - (sizeX * 1.2), 0, 0, sizeX * 0.6, 0.8, 0, 0)
                            CadEntityPutColor(sh_id, Color_Az)

                        End If
                    Next
                End If
            ElseIf _Data.SectionDesigner(i, 3) = "CHECK" Then
                If _Data.SectionDesigner(i, 6) = 1 Then
                    Point1_x1 = 10000000000.0
                    Point1_y1 = 10000000000.0

                    X0_wall1 = X0_wall1 + 2 * Lmax_wall * 1.4
                    For j = 1 To _Data.nSDshape
                        If _Data.SDshape(j, 1) = _Data.SectionDesigner(i, 1) Then

                            If _Data.SDshape(j, 4) = "POLYGON" Then
                                CadClearVertices()
                                ' The offset helper's vertex list is cleared here and refilled
                                ' with the scaled vertices one by one, so n_vertex_offset ends
                                ' equal to this shape's vertex count.
                                Call offset.clear_offset_data()

                                For k = 1 To Val(_Data.SDshape(j, 9))
                                    Point1_x = Val(_Data.SDshape(j, 8 + k * 3))
                                    Point1_y = Val(_Data.SDshape(j, 9 + k * 3))
                                    Point1_x = (Point1_x + X0_wall1) * DYf
                                    Point1_y = Point1_y * DYf
                                    If Point1_x < Point1_x1 Then
                                        Point1_x1 = Point1_x
                                    End If
                                    If Point1_y < Point1_y1 Then
                                        Point1_y1 = Point1_y
                                    End If

                                    offset.P_M_offset(k).X = Point1_x
                                    offset.P_M_offset(k).Y = Point1_y
                                    offset.n_vertex_offset = k

                                    CadAddVertex(Point1_x, Point1_y, 0)

                                Next

                                sh_id = CadAddPolyline(Cad1.hDwg, 0, 1)
                                CadEntityPutColor(sh_id, Color_Bon)

                                ' Inner bar lines are built only when the shape has a bar size in
                                ' column 6. offset.g is passed the section's largest column 31
                                ' value (its column 7) plus SDshape column 8 plus half of column
                                ' 6, for example 1 + 3 + 0.8 = 4.8.
                                If Val(_Data.SDshape(j, 6)) <> 0 Then
                                    Call offset.g(Val(_Data.SectionDesigner(i, 7)) + Val(_Data.SDshape(j, 8)) + 1 / 2 * Val(_Data.SDshape(j, 6)))
                                    ' Inner vertex 1 is copied to slot n + 1. This closes the
                                    ' polyline and lets the edge loop below read k + 1 for the
                                    ' last edge.
                                    offset.P_In_offset(offset.n_vertex_offset + 1).X = offset.P_In_offset(1).X
                                    offset.P_In_offset(offset.n_vertex_offset + 1).Y = offset.P_In_offset(1).Y

                                    CadClearVertices()
                                    For k = 1 To offset.n_vertex_offset + 1
                                        Point1_x = offset.P_In_offset(k).X
                                        Point1_y = offset.P_In_offset(k).Y
                                        CadAddVertex(Point1_x, Point1_y, 0)

                                    Next k
                                    sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
                                    CadEntityPutColor(sh_id, 56)

                                    CadClearVertices()
                                    ' The leader starts halfway between the first and last inner
                                    ' vertices.
                                    Dim_As = (1 / 2) * (offset.P_In_offset(1).X + offset.P_In_offset(offset.n_vertex_offset).X)
                                    Dim_As1 = (1 / 2) * (offset.P_In_offset(1).Y + offset.P_In_offset(offset.n_vertex_offset).Y)
                                    CadAddVertex(Dim_As - 2, Dim_As1 + 4, 0)
                                    CadAddVertex(Dim_As, Dim_As1, 0)
                                    CadAddVertex(Dim_As + 2, Dim_As1 + 4, 0)
                                    CadAddVertex(Dim_As, Dim_As1, 0)
                                    CadAddVertex(Dim_As, Dim_As1 + 50, 0)
                                    CadAddVertex(Dim_As + 20, Dim_As1 + 50, 0)
                                    sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
                                    CadEntityPutColor(sh_id, Color_Dim)

                                    sh_id = CadAddText2(Cad1.hDwg, "%%C" & Val(_Data.SDshape(j, 6)) * 10 & "@" & Val(_Data.SDshape(j, 7)) & "cm", Dim_As + 20 + 2, Dim_As1 + 50, 0, 3, sizeX * 0.8, 0.8, 0, 0)
                                    CadEntityPutColor(sh_id, Color_Az)

                                    ' The corner-bar note appears only when the corner size in
                                    ' column 5 differs from the bar size in column 6.
                                    If Val(_Data.SDshape(j, 5)) <> Val(_Data.SDshape(j, 6)) Then
                                        sh_id = CadAddText2(Cad1.hDwg, "Corner bars:%%C" & Val(_Data.SDshape(j, 5)) * 10, Dim_As + 20 + 2, Dim_As1 + 50 - sizeX, 0, 3, sizeX * 0.8, 0.8, 0, 0)
                                        CadEntityPutColor(sh_id, Color_Az)
                                    End If

                                    ' For each inner edge, a corner bar of column-5 size goes on
                                    ' the edge's first vertex. Intermediate bars of column-6 size
                                    ' are then spaced column 7 apart from the edge's left end.
                                    For k = 1 To offset.n_vertex_offset
                                        Dim_X1 = Val(offset.P_In_offset(k).X)
                                        Dim_Y1 = Val(offset.P_In_offset(k).Y)
                                        Dim_X2 = Val(offset.P_In_offset(k + 1).X)
                                        Dim_Y2 = Val(offset.P_In_offset(k + 1).Y)
                                        dd1 = Val(_Data.SDshape(j, 5) / 2)

                                        sh_id = CadAddCircle(Cad1.hDwg, Dim_X1, Dim_Y1, 0, dd1)
                                        CadAddHatchPath(Cad1.hDwg, sh_id)
                                        CadEntityPutColor(sh_id, Color_Bar2)

                                        sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                        CadEntityPutColor(sh_id, Color_Bar2)

                                        ' Edges are turned to run left to right, so the direction
                                        ' taken from the arctangent of the slope has a positive
                                        ' cosine and steps from the first point toward the second.
                                        If Dim_X1 > Dim_X2 Then 'reverse
                                            Dim_X1 = Val(offset.P_In_offset(k + 1).X)
                                            Dim_Y1 = Val(offset.P_In_offset(k + 1).Y)
                                            Dim_X2 = Val(offset.P_In_offset(k).X)
                                            Dim_Y2 = Val(offset.P_In_offset(k).Y)
                                        End If

                                        ' A vertical edge would divide by zero, so 9252 is stored
                                        ' as a marker. The first branch of the bar loop below then
                                        ' steps straight up from the lower end instead.
                                        If Dim_X1 = Dim_X2 Then
                                            mm = 9252
                                        Else
                                            mm = (Dim_Y2 - Dim_Y1) / (Dim_X2 - Dim_X1)
                                        End If

                                        ' The bar count is Int((edge length − corner size) /
                                        ' spacing). For example, edge (0,0)–(30,40) is 50 long,
                                        ' and with corner 2 and spacing 10 gives Int(4.8) = 4
                                        ' bars.
                                        Num_bar1 = ((((Dim_X2 - Dim_X1) ^ 2 + (Dim_Y2 - Dim_Y1) ^ 2) ^ 0.5) - Val(_Data.SDshape(j, 5))) / Val(_Data.SDshape(j, 7))
                                        Num_bar1 = Int(Num_bar1)

                                        For ii = 1 To Num_bar1

                                            dd1 = Val(_Data.SDshape(j, 6) / 2)
                                            If mm = 9252 Then
                                                sh_id = CadAddCircle(Cad1.hDwg, Dim_X1, Math.Min(Dim_Y1, Dim_Y2) + ii * Val(_Data.SDshape(j, 7)), 0, dd1)
                                                CadAddHatchPath(Cad1.hDwg, sh_id)
                                                CadEntityPutColor(sh_id, Color_Bar2)

                                                sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                                CadEntityPutColor(sh_id, Color_Bar2)

                                            ElseIf mm >= 0 Then
                                                ' Each bar steps along the edge by the spacing. A
                                                ' slope of 4/3 gives cos 0.6 and sin 0.8, so with
                                                ' spacing 10 bar 1 sits 6 right and 8 up from the
                                                ' start. The mm < 0 branch uses the same formula,
                                                ' with the sine then negative.
                                                sh_id = CadAddCircle(Cad1.hDwg, Dim_X1 + ii * Val(_Data.SDshape(j, 7)) * Math.Cos(Math.Atan(mm)), Dim_Y1 + ii * Val(_Data.SDshape(j, 7)) * Math.Sin(Math.Atan(mm)), 0, dd1)
                                                CadAddHatchPath(Cad1.hDwg, sh_id)
                                                CadEntityPutColor(sh_id, Color_Bar2)

                                                sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                                CadEntityPutColor(sh_id, Color_Bar2)

                                            ElseIf mm < 0 Then

                                                sh_id = CadAddCircle(Cad1.hDwg, Dim_X1 + ii * Val(_Data.SDshape(j, 7)) * Math.Cos(Math.Atan(mm)), Dim_Y1 + ii * Val(_Data.SDshape(j, 7)) * Math.Sin(Math.Atan(mm)), 0, dd1)
                                                CadAddHatchPath(Cad1.hDwg, sh_id)
                                                CadEntityPutColor(sh_id, Color_Bar2)

                                                sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                                CadEntityPutColor(sh_id, Color_Bar2)

                                            End If

                                        Next
                                    Next

                                End If

                            End If

                            ' RECT rows give the centre in columns 12–13, the height in 10 and the
                            ' width in 11. The bar rectangle is inset by half the bar size in
                            ' column 6. These points get X0_wall1 added but are not multiplied by
                            ' DYf, unlike the polygon vertices.
                            If _Data.SDshape(j, 4) = "RECT" Then
                                Point1.X = Val(_Data.SDshape(j, 12)) - Val(_Data.SDshape(j, 11)) / 2 + Val(_Data.SDshape(j, 6)) / 2
                                Point1.X = Point1.X + X0_wall1
                                Point1.Y = Val(_Data.SDshape(j, 13)) - Val(_Data.SDshape(j, 10)) / 2 + Val(_Data.SDshape(j, 6)) / 2

                                Point2.X = Val(_Data.SDshape(j, 12)) + Val(_Data.SDshape(j, 11)) / 2 - Val(_Data.SDshape(j, 6)) / 2
                                Point2.X = Point2.X + X0_wall1
                                Point2.Y = Point1.Y

                                Point3.X = Point2.X
                                Point3.Y = Val(_Data.SDshape(j, 13)) + Val(_Data.SDshape(j, 10)) / 2 - Val(_Data.SDshape(j, 6)) / 2

                                Point4.X = Point1.X
                                Point4.Y = Point3.Y
                                ' Math.Min keeps the running lower-left corner that places this
                                ' section's title.
                                Point1_x1 = Math.Min(Point1_x1, Point1.X)
                                Point1_y1 = Math.Min(Point1_y1, Point1.Y)


                                CadClearVertices()
                                CadAddVertex(Point1.X, Point1.Y, 0)
                                CadAddVertex(Point2.X, Point2.Y, 0)
                                CadAddVertex(Point3.X, Point3.Y, 0)
                                CadAddVertex(Point4.X, Point4.Y, 0)
                                CadAddVertex(Point1.X, Point1.Y, 0)
                                sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
                                CadEntityPutColor(sh_id, 56)

                                CadClearVertices()
                                Dim_X = 0.5 * (Point4.X + Point3.X)
                                Dim_Y = 0.5 * (Point4.Y + Point3.Y)
                                CadAddVertex(Dim_X - 2, Dim_Y + 4, 0)
                                CadAddVertex(Dim_X, Dim_Y, 0)
                                CadAddVertex(Dim_X + 2, Dim_Y + 4, 0)
                                CadAddVertex(Dim_X, Dim_Y, 0)
                                CadAddVertex(Dim_X, Dim_Y + 50, 0)
                                CadAddVertex(Dim_X + 20, Dim_Y + 50, 0)
                                sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
                                CadEntityPutColor(sh_id, Color_Dim)


                                sh_id = CadAddText2(Cad1.hDwg, "%%C" & Val(_Data.SDshape(j, 6)) * 10 & "@" & Val(_Data.SDshape(j, 7)) & "cm", Dim_X + 20 + 2, Dim_Y + 50, 0, 3, sizeX * 0.8, 0.8, 0, 0)
                                CadEntityPutColor(sh_id, Color_Az)

                                If Val(_Data.SDshape(j, 5)) <> Val(_Data.SDshape(j, 6)) Then
                                    sh_id = CadAddText2(Cad1.hDwg, "Corner bars:%%C" & Val(_Data.SDshape(j, 5)) * 10, Dim_X + 20 + 2, Dim_Y + 50 - sizeX, 0, 3, sizeX * 0.8, 0.8, 0, 0)
                                    CadEntityPutColor(sh_id, Color_Az)
                                End If

                                sh_id = CadAddCircle(Cad1.hDwg, Point1.X, Point1.Y, 0, Val(_Data.SDshape(j, 5) / 2))
                                CadAddHatchPath(Cad1.hDwg, sh_id)
                                CadEntityPutColor(sh_id, Color_Bar2)

                                sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                CadEntityPutColor(sh_id, Color_Bar2)

                                sh_id = CadAddCircle(Cad1.hDwg, Point2.X, Point2.Y, 0, Val(_Data.SDshape(j, 5)) / 2)
                                CadAddHatchPath(Cad1.hDwg, sh_id)
                                CadEntityPutColor(sh_id, Color_Bar2)

                                sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                CadEntityPutColor(sh_id, Color_Bar2)

                                sh_id = CadAddCircle(Cad1.hDwg, Point3.X, Point3.Y, 0, Val(_Data.SDshape(j, 5)) / 2)
                                CadAddHatchPath(Cad1.hDwg, sh_id)
                                CadEntityPutColor(sh_id, Color_Bar2)

                                sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                CadEntityPutColor(sh_id, Color_Bar2)

                                sh_id = CadAddCircle(Cad1.hDwg, Point4.X, Point4.Y, 0, Val(_Data.SDshape(j, 5)) / 2)
                                CadAddHatchPath(Cad1.hDwg, sh_id)
                                CadEntityPutColor(sh_id, Color_Bar2)

                                sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                CadEntityPutColor(sh_id, Color_Bar2)


                                ' Bars on the bottom and top lines, and then on the two sides,
                                ' follow the same count rule as the wall sections. For example, a
                                ' bar-line width of 58.4 with corner 2 and spacing 15 gives
                                ' Int(56.4/15) = 3.
                                Num_bar1 = (Point2.X - Point1.X - Val(_Data.SDshape(j, 5))) / Val(_Data.SDshape(j, 7))
                                Num_bar1 = Int(Num_bar1)

                                For ii = 1 To Num_bar1
                                    dd1 = Val(_Data.SDshape(j, 6) / 2)
                                    sh_id = CadAddCircle(Cad1.hDwg, Point1.X + ii * Val(_Data.SDshape(j, 7)), Point1.Y, 0, dd1)
                                    CadAddHatchPath(Cad1.hDwg, sh_id)
                                    CadEntityPutColor(sh_id, Color_Bar2)

                                    sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                    CadEntityPutColor(sh_id, Color_Bar2)

                                    sh_id = CadAddCircle(Cad1.hDwg, Point4.X + ii * Val(_Data.SDshape(j, 7)), Point4.Y, 0, dd1)
                                    CadAddHatchPath(Cad1.hDwg, sh_id)
                                    CadEntityPutColor(sh_id, Color_Bar2)

                                    sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                    CadEntityPutColor(sh_id, Color_Bar2)

                                Next

                                Num_bar1 = (Point3.Y - Point2.Y - Val(_Data.SDshape(j, 5))) / Val(_Data.SDshape(j, 7))
                                Num_bar1 = Int(Num_bar1)

                                For ii = 1 To Num_bar1
                                    dd1 = Val(_Data.SDshape(j, 6) / 2)

                                    sh_id = CadAddCircle(Cad1.hDwg, Point1.X, Point1.Y + ii * Val(_Data.SDshape(j, 7)), 0, dd1)
                                    CadAddHatchPath(Cad1.hDwg, sh_id)
                                    CadEntityPutColor(sh_id, Color_Bar2)

                                    sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                    CadEntityPutColor(sh_id, Color_Bar2)

                                    sh_id = CadAddCircle(Cad1.hDwg, Point2.X, Point2.Y + ii * Val(_Data.SDshape(j, 7)), 0, dd1)
                                    CadAddHatchPath(Cad1.hDwg, sh_id)
                                    CadEntityPutColor(sh_id, Color_Bar2)

                                    sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                    CadEntityPutColor(sh_id, Color_Bar2)

                                Next

                            End If

                            ' LINE rows give their ends in columns 10–11 and 12–13, the bar size
                            ' in column 5 and the spacing in column 7. The end bars are drawn only
                            ' when column 9 is "YES".
                            If _Data.SDshape(j, 4) = "LINE" Then
                                Point1_x = Val(_Data.SDshape(j, 10)) + X0_wall1
                                Point1_y = Val(_Data.SDshape(j, 11))
                                Point2_x = Val(_Data.SDshape(j, 12)) + X0_wall1
                                Point2_y = Val(_Data.SDshape(j, 13))
                                Point1_x1 = Math.Min(Point1_x1, Math.Min(Point1_x, Point2_x))
                                Point1_y1 = Math.Min(Point1_y1, Math.Min(Point1_y, Point2_y))
                                sh_id = CadAddLine(Cad1.hDwg, Point1_x, Point1_y, 0, Point2_x, Point2_y, 0)
                                CadEntityPutColor(sh_id, 56)

                                CadClearVertices()
                                Dim_X = 0.5 * (Point1_x + Point2_x)
                                Dim_Y = 0.5 * (Point1_y + Point2_y)
                                CadAddVertex(Dim_X - 2, Dim_Y + 4, 0)
                                CadAddVertex(Dim_X, Dim_Y, 0)
                                CadAddVertex(Dim_X + 2, Dim_Y + 4, 0)
                                CadAddVertex(Dim_X, Dim_Y, 0)
                                CadAddVertex(Dim_X, Dim_Y + 60, 0)
                                CadAddVertex(Dim_X + 20, Dim_Y + 60, 0)
                                sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
                                CadEntityPutColor(sh_id, Color_Dim)


                                sh_id = CadAddText2(Cad1.hDwg, "%%C" & Val(_Data.SDshape(j, 5)) * 10 & "@" & Val(_Data.SDshape(j, 7)) & "cm", Dim_X + 20 + 2, Dim_Y + 60, 0, 3, sizeX * 0.8, 0.8, 0, 0)
                                CadEntityPutColor(sh_id, Color_Az)


                                dd1 = Val(_Data.SDshape(j, 5) / 2)

                                If _Data.SDshape(j, 9) = "YES" Then

                                    ' Both end circles are added as hatch paths before the single
                                    ' solid hatch call that follows them.
                                    sh_id = CadAddCircle(Cad1.hDwg, Point1_x, Point1_y, 0, dd1)

                                    CadAddHatchPath(Cad1.hDwg, sh_id)
                                    CadEntityPutColor(sh_id, Color_Bar2)

                                    sh_id = CadAddCircle(Cad1.hDwg, Point2_x, Point2_y, 0, dd1)

                                    CadAddHatchPath(Cad1.hDwg, sh_id)
                                    CadEntityPutColor(sh_id, Color_Bar2)

                                    sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                    CadEntityPutColor(sh_id, Color_Bar2)

                                End If

                                ' The same left-to-right ordering and vertical marker are used as
                                ' for polygon edges. When the ends are swapped, they are re-read
                                ' from the row with X0_wall1 added again.
                                If Point1_x > Point2_x Then 'reverse
                                    Point1_x = Val(_Data.SDshape(j, 12)) + X0_wall1
                                    Point1_y = Val(_Data.SDshape(j, 13))
                                    Point2_x = Val(_Data.SDshape(j, 10)) + X0_wall1
                                    Point2_y = Val(_Data.SDshape(j, 11))
                                End If
                                If Point1_x = Point2_x Then
                                    mm = 9252
                                Else
                                    mm = (Point2_y - Point1_y) / (Point2_x - Point1_x)
                                End If

                                Num_bar1 = ((((Point2_x - Point1_x) ^ 2 + (Point2_y - Point1_y) ^ 2) ^ 0.5) - Val(_Data.SDshape(j, 5))) / Val(_Data.SDshape(j, 7))
                                Num_bar1 = Int(Num_bar1)

                                For ii = 1 To Num_bar1
                                    If mm = 9252 Then
                                        sh_id = CadAddCircle(Cad1.hDwg, Point1_x, Math.Min(Point1_y, Point2_y) + ii * Val(_Data.SDshape(j, 7)), 0, dd1)
                                        CadAddHatchPath(Cad1.hDwg, sh_id)
                                        CadEntityPutColor(sh_id, Color_Bar2)

                                        sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                        CadEntityPutColor(sh_id, Color_Bar2)

                                    ElseIf mm >= 0 Then
                                        sh_id = CadAddCircle(Cad1.hDwg, Point1_x + ii * Val(_Data.SDshape(j, 7)) * Math.Cos(Math.Atan(mm)), Point1_y + ii * Val(_Data.SDshape(j, 7)) * Math.Sin(Math.Atan(mm)), 0, dd1)
                                        CadAddHatchPath(Cad1.hDwg, sh_id)
                                        CadEntityPutColor(sh_id, Color_Bar2)

                                        sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                        CadEntityPutColor(sh_id, Color_Bar2)

                                    ElseIf mm < 0 Then

                                        sh_id = CadAddCircle(Cad1.hDwg, Point1_x + ii * Val(_Data.SDshape(j, 7)) * Math.Cos(Math.Atan(mm)), Point1_y + ii * Val(_Data.SDshape(j, 7)) * Math.Sin(Math.Atan(mm)), 0, dd1)
                                        CadAddHatchPath(Cad1.hDwg, sh_id)
                                        CadEntityPutColor(sh_id, Color_Bar2)

                                        sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                        CadEntityPutColor(sh_id, Color_Bar2)

                                    End If
                                Next
                            End If


                            ' REBAR rows place a single bar at columns 10–11 with size column 5. A
                            ' 50-long leader rises from the bar, and the size text is rotated a
                            ' quarter turn at its top.
                            If _Data.SDshape(j, 4) = "REBAR" Then
                                Point1.X = Val(_Data.SDshape(j, 10)) + X0_wall1
                                Point1.Y = Val(_Data.SDshape(j, 11))
                                Point1_x1 = Math.Min(Point1_x1, Point1.X)
                                Point1_y1 = Math.Min(Point1_y1, Point1.Y)

                                dd1 = Val(_Data.SDshape(j, 5) / 2)
                                sh_id = CadAddCircle(Cad1.hDwg, Point1.X, Point1.Y, 0, dd1)
                                CadAddHatchPath(Cad1.hDwg, sh_id)
                                CadEntityPutColor(sh_id, Color_Bar2)

                                sh_id = CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
                                CadEntityPutColor(sh_id, Color_Bar2)

                                CadClearVertices()


                                Dim_X = Point1.X
                                Dim_Y = Point1.Y
                                CadAddVertex(Dim_X, Dim_Y, 0)
                                CadAddVertex(Dim_X, Dim_Y + 50, 0)
                                sh_id = CadAddPolyline(Cad1.hDwg, 0, 0)
                                CadEntityPutColor(sh_id, Color_Dim)

                                sh_id = CadAddText2(Cad1.hDwg, "%%C" & Val(_Data.SDshape(j, 5)) * 10, Dim_X, Dim_Y + 50 + 2, 0, 3, sizeX * 0.8, 0.8, Math.PI / 2, 0)
                                CadEntityPutColor(sh_id, Color_Az)

                            End If


                            ' The title is written after every shape at the running minimum
                            ' corner. A section with several shapes therefore gets one title per
                            ' shape, each placed by the lowest point seen so far.
                            sh_id = CadAddText2(Cad1.hDwg, "Shear Wall Section: " & _Data.SDshape(j, 1), Point1_x1 + 50, Point1_y1 - 50, 0, 0, sizeX * 0.8, 0.8, 0, 0)
                            CadEntityPutColor(sh_id, Color_Az)

                            sh_id = CadAddLine(Cad1.hDwg, Point1_x1 + 50, Point1_y1 - 53, 0, Point1_x1 + 300, Point1_y1 - 53, 0)
                            sh_id = CadAddLine(Cad1.hDwg, Point1_x1 + 50, Point1_y1 - 55, 0, Point1_x1 + 300, Point1_y1 - 55, 0)

                        End If
                    Next
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills columns 31–34 of every wall with two bar sizes and spacings. Columns 31/32 come from
    ''' the larger of two result values (sh_R2); columns 33/34 come from a ratio (sh_R1) applied
    ''' over the wall's length and thickness. The result table is chosen by the method in column 10
    ''' (SIMPLIFIED, UNIFORM, GENERAL) and the mode in column 17 (DESIGN or CHECK). Rows are matched
    ''' on column 2 and column 9, plus both section names for GENERAL. Bar sizes and maximum
    ''' spacings come from the DG_story grid, and Wall_secton_bandi is called at the end because it
    ''' compares these columns.
    ''' </summary>
    Public Sub shear_main_rebars_1()

        Dim i, j As Integer
        ' Coordinates and length are Integer, so assigning Val results rounds them to whole
        ' numbers. Lmm is the rounded distance: ends (0,0) and (100,100) give 141.42 → 141.
        Dim Dim_X, Dim_Y, Dim_X1, Dim_Y1, Lmm As Integer
        Dim Sh_name, s_d, sh_m, Sec1_name, Sec2_name, sh_dc As String
        Dim Th_wall, sh_R1, sh_R2, Num_bar1, Num_bar2, Area2 As Single
        Dim hs1, hs2, hc1, hc2 As Single

        For i = 1 To _Data.nShearWall

            Dim_X = Val(_Data.ShearWall(i, 22))
            Dim_Y = Val(_Data.ShearWall(i, 23))
            Dim_X1 = Val(_Data.ShearWall(i, 24))
            Dim_Y1 = Val(_Data.ShearWall(i, 25))

            Lmm = ((Dim_Y1 - Dim_Y) ^ 2 + (Dim_X1 - Dim_X) ^ 2) ^ 0.5

            Sh_name = _Data.ShearWall(i, 2)
            s_d = _Data.ShearWall(i, 9)
            sh_m = _Data.ShearWall(i, 10)
            Sec1_name = _Data.ShearWall(i, 11)
            Sec2_name = _Data.ShearWall(i, 12)
            sh_dc = _Data.ShearWall(i, 17)
            Th_wall = Val(_Data.ShearWall(i, 6))

            ' The grid row whose header equals column 2 (ignoring case) supplies the sizes. Cell 1
            ' ÷ 10 is the size for columns 31–32 and cell 3 its maximum spacing; cell 0 ÷ 10 and
            ' cell 2 do the same for columns 33–34. A cell value of 12 gives 1.2. If no row
            ' matches, the previous wall's values are kept, since these variables live outside the
            ' loop; for the first wall they are 0.
            For j = 0 To wall1.DG_story.RowCount - 1
                If _Data.ShearWall(i, 2).ToUpper = CStr(wall1.DG_story.Rows(j).HeaderCell.Value).ToUpper Then
                    hs1 = Val(wall1.DG_story.Rows(j).Cells(1).Value)
                    hs1 = hs1 / 10
                    hs2 = Val(wall1.DG_story.Rows(j).Cells(3).Value)

                    hc1 = (Val(wall1.DG_story.Rows(j).Cells(0).Value))
                    hc1 = hc1 / 10
                    hc2 = Val(wall1.DG_story.Rows(j).Cells(2).Value)

                End If
            Next


            If sh_m = "SIMPLIFIED" Then
                For j = 1 To _Data.nSimpl_Out_1

                    ' When several rows match, each one overwrites the previous results, so the
                    ' last match wins.
                    If _Data.Simpl_Out_1(j, 1) = Sh_name And _Data.Simpl_Out_1(j, 2) = s_d Then
                        sh_R2 = Math.Max(Val(_Data.Simpl_Out_1(j, 7)), Val(_Data.Simpl_Out_1(j, 13)))
                        ' The count is Round(5 × sh_R2 / bar area) + 1, and the spacing is 100
                        ' divided by that count. For example, sh_R2 = 0.5 with size 1.2 (area
                        ' 1.131) gives 2.21 → 2, +1 → 3, so 100/3 = 33.3. That value is then
                        ' passed through Mazrab_B with 2.5 and capped by the grid spacing.
                        Num_bar1 = Math.Round((5 * sh_R2) / (Math.PI * hs1 ^ 2 / 4), 0)
                        Num_bar1 = Num_bar1 + 1
                        Num_bar2 = Math.Round(100 / Num_bar1, 1)
                        Num_bar2 = Mazrab_B(Num_bar2, 2.5) 'DOWN
                        If Num_bar2 > hs2 Then
                            Num_bar2 = hs2
                        End If

                        _Data.ShearWall(i, 31) = hs1
                        _Data.ShearWall(i, 32) = Num_bar2

                        ' For SIMPLIFIED, sh_R1 is the largest of four values divided by the
                        ' smaller of columns 3 and 4 times the thickness. The UNIFORM and GENERAL
                        ' DESIGN branches take the largest value directly.
                        sh_R1 = Math.Max(Math.Max(Val(_Data.Simpl_Out_1(j, 5)), Val(_Data.Simpl_Out_1(j, 6))), Math.Max(Val(_Data.Simpl_Out_1(j, 11)), Val(_Data.Simpl_Out_1(j, 12)))) / (Math.Min(Val(_Data.Simpl_Out_1(j, 3)), Val(_Data.Simpl_Out_1(j, 4))) * Th_wall)

                        ' The area is halved before dividing by one bar's area. For example, sh_R1
                        ' 0.0025, Lmm 300 and thickness 20 give 300 × 20 × 0.0025 / 2 = 7.5;
                        ' 7.5/1.131 = 6.63 → 7, +1 = 8 bars, and a spacing of Round(300/8, 1) =
                        ' 37.5 before Mazrab_B and the cap.
                        Area2 = sh_R1 * Lmm * Th_wall

                        Area2 = Area2 / 2

                        Num_bar1 = Math.Round(Area2 / (Math.PI * hc1 ^ 2 / 4), 0)
                        Num_bar1 = Num_bar1 + 1

                        Num_bar2 = Math.Round(Lmm / Num_bar1, 1)
                        Num_bar2 = Mazrab_B(Num_bar2, 2.5) 'DOWN

                        If Num_bar2 > hc2 Then
                            Num_bar2 = hc2
                        End If

                        _Data.ShearWall(i, 33) = hc1
                        _Data.ShearWall(i, 34) = Num_bar2
                    End If
                Next


            ElseIf sh_m = "UNIFORM" Then
                If sh_dc = "DESIGN" Then
                    For j = 1 To _Data.nUniform_Out_1_D
                        If _Data.Uniform_Out_1_D(j, 1) = Sh_name And _Data.Uniform_Out_1_D(j, 2) = s_d Then
                            sh_R2 = Math.Max(Val(_Data.Uniform_Out_1_D(j, 8)), Val(_Data.Uniform_Out_1_D(j, 15)))
                            Num_bar1 = Math.Round((5 * sh_R2) / (Math.PI * hs1 ^ 2 / 4), 0)
                            Num_bar1 = Num_bar1 + 1
                            Num_bar2 = Math.Round(100 / Num_bar1, 1)

                            Num_bar2 = Mazrab_B(Num_bar2, 2.5) 'DOWN

                            If Num_bar2 > hs2 Then
                                Num_bar2 = hs2
                            End If

                            _Data.ShearWall(i, 31) = hs1
                            _Data.ShearWall(i, 32) = Num_bar2

                            sh_R1 = Math.Max(Math.Max(Val(_Data.Uniform_Out_1_D(j, 6)), Val(_Data.Uniform_Out_1_D(j, 7))), Math.Max(Val(_Data.Uniform_Out_1_D(j, 13)), Val(_Data.Uniform_Out_1_D(j, 14))))


                            Area2 = sh_R1 * Lmm * Th_wall

                            Area2 = Area2 / 2
                            Num_bar1 = Math.Round(Area2 / (Math.PI * hc1 ^ 2 / 4), 0)
                            Num_bar1 = Num_bar1 + 1

                            Num_bar2 = Math.Round(Lmm / Num_bar1, 1)

                            Num_bar2 = Mazrab_B(Num_bar2, 2.5) 'DOWN

                            If Num_bar2 > hc2 Then
                                Num_bar2 = hc2
                            End If

                            _Data.ShearWall(i, 33) = hc1
                            _Data.ShearWall(i, 34) = Num_bar2
                        End If

                    Next
                ElseIf sh_dc = "CHECK" Then
                    For j = 1 To _Data.nUniform_Out_1_C
                        If _Data.Uniform_Out_1_C(j, 1) = Sh_name And _Data.Uniform_Out_1_C(j, 2) = s_d Then
                            sh_R2 = Math.Max(Val(_Data.Uniform_Out_1_C(j, 8)), Val(_Data.Uniform_Out_1_C(j, 15)))
                            Num_bar1 = Math.Round((5 * sh_R2) / (Math.PI * hs1 ^ 2 / 4), 0)
                            Num_bar1 = Num_bar1 + 1
                            Num_bar2 = Math.Round(100 / Num_bar1, 1)

                            Num_bar2 = Mazrab_B(Num_bar2, 2.5) 'DOWN

                            If Num_bar2 > hs2 Then
                                Num_bar2 = hs2
                            End If

                            _Data.ShearWall(i, 31) = hs1
                            _Data.ShearWall(i, 32) = Num_bar2

                            ' UNIFORM CHECK copies column 14 as the size and twice column 15 as
                            ' the spacing, instead of deriving them from the results.
                            _Data.ShearWall(i, 33) = _Data.ShearWall(i, 14)
                            _Data.ShearWall(i, 34) = Val(_Data.ShearWall(i, 15)) * 2


                        End If
                    Next
                End If
            ElseIf sh_m = "GENERAL" Then
                If sh_dc = "DESIGN" Then
                    For j = 1 To _Data.nGeneral_Out_1_D

                        If _Data.General_Out_1_D(j, 1) = Sh_name And _Data.General_Out_1_D(j, 2) = s_d And _Data.General_Out_1_D(j, 3) = Sec1_name And _Data.General_Out_1_D(j, 9) = Sec2_name Then
                            sh_R2 = Math.Max(Val(_Data.General_Out_1_D(j, 7)), Val(_Data.General_Out_1_D(j, 13)))
                            Num_bar1 = Math.Round((5 * sh_R2) / (Math.PI * hs1 ^ 2 / 4), 0)
                            Num_bar1 = Num_bar1 + 1
                            Num_bar2 = Math.Round(100 / Num_bar1, 1)
                            Num_bar2 = Mazrab_B(Num_bar2, 2.5) 'DOWN

                            If Num_bar2 > hs2 Then
                                Num_bar2 = hs2
                            End If

                            _Data.ShearWall(i, 31) = hs1
                            _Data.ShearWall(i, 32) = Num_bar2

                            sh_R1 = Math.Max(Math.Max(Val(_Data.General_Out_1_D(j, 4)), Val(_Data.General_Out_1_D(j, 5))), Math.Max(Val(_Data.General_Out_1_D(j, 10)), Val(_Data.General_Out_1_D(j, 11))))

                            Area2 = sh_R1 * Lmm * Th_wall

                            Area2 = Area2 / 2
                            Num_bar1 = Math.Round(Area2 / (Math.PI * hc1 ^ 2 / 4), 0)
                            Num_bar1 = Num_bar1 + 1

                            Num_bar2 = Math.Round(Lmm / Num_bar1, 1)

                            Num_bar2 = Mazrab_B(Num_bar2, 2.5) 'DOWN

                            If Num_bar2 > hc2 Then
                                Num_bar2 = hc2
                            End If

                            _Data.ShearWall(i, 33) = hc1
                            _Data.ShearWall(i, 34) = Num_bar2
                        End If
                    Next
                ElseIf sh_dc = "CHECK" Then
                    For j = 1 To _Data.nGeneral_Out_1_C

                        If _Data.General_Out_1_C(j, 1) = Sh_name And _Data.General_Out_1_C(j, 2) = s_d And _Data.General_Out_1_C(j, 3) = Sec1_name And _Data.General_Out_1_C(j, 8) = Sec2_name Then
                            sh_R2 = Math.Max(Val(_Data.General_Out_1_C(j, 6)), Val(_Data.General_Out_1_C(j, 11)))
                            Num_bar1 = Math.Round((5 * sh_R2) / (Math.PI * hs1 ^ 2 / 4), 0)
                            Num_bar1 = Num_bar1 + 1
                            Num_bar2 = Math.Round(100 / Num_bar1, 1)
                            Num_bar2 = Mazrab_B(Num_bar2, 2.5) 'DOWN

                            If Num_bar2 > hs2 Then
                                Num_bar2 = hs2
                            End If

                            _Data.ShearWall(i, 31) = hs1
                            _Data.ShearWall(i, 32) = Num_bar2
                            ' GENERAL CHECK stores text placeholders that Val reads as 0. The pass
                            ' after this loop replaces them from the section-designer shapes.
                            _Data.ShearWall(i, 33) = "SD D check"
                            _Data.ShearWall(i, 34) = "SD S check"


                        End If
                    Next
                End If
            End If
        Next

        ' For GENERAL CHECK walls, each SDshape row named in column 11 or 12 may raise column 33
        ' to its bar size (column 6) and replace column 34 with its spacing (column 7). VB
        ' evaluates And before Or, so column 34 is replaced when it reads 0, or when the shape's
        ' spacing is nonzero and smaller. With the placeholders reading 0, the first matching
        ' shape's values are taken.
        For i = 1 To _Data.nShearWall
            If _Data.ShearWall(i, 10) = "GENERAL" And _Data.ShearWall(i, 17) = "CHECK" Then
                For j = 1 To _Data.nSDshape
                    If _Data.ShearWall(i, 11) = _Data.SDshape(j, 1) Or _Data.ShearWall(i, 12) = _Data.SDshape(j, 1) Then 'for closed section
                        If Val(_Data.ShearWall(i, 33)) < Val(_Data.SDshape(j, 6)) Then
                            _Data.ShearWall(i, 33) = _Data.SDshape(j, 6)
                        End If
                        If Val(_Data.SDshape(j, 7)) <> 0 And Val(_Data.ShearWall(i, 34)) > Val(_Data.SDshape(j, 7)) Or Val(_Data.ShearWall(i, 34)) = 0 Then
                            _Data.ShearWall(i, 34) = _Data.SDshape(j, 7)

                        End If

                    End If
                Next
            End If
        Next
        ' Grouping has to come after this point, because it compares columns 31–34 as filled above
        ' together with column 35.
        Wall_secton_bandi()

    End Sub

    ''' <summary>
    ''' Reads the rebar definition block from the text lines in _Data.E2kL (indexes 0 to Ne2k). The
    ''' block starts at the line whose first tokens are "$ REBAR DEFINITIONS" and ends at the next
    ''' line holding a "$" token. Each line in between becomes a row of _Data.E2kw. Every wall
    ''' column 13/14 and SDshape column 5/6 whose text equals a row's name in column 2 is replaced
    ''' by that row's column 6 value rounded to one decimal. Any error shows its message in a box
    ''' and ends the method.
    ''' </summary>
    Public Sub Rebar_Def_wall()
        On Error GoTo L1

        Dim i, j, k As Integer
        Dim r As Integer
        Dim max1 As Integer
        Dim obj1 As Object
        Dim Li(999) As String
        Dim E2kL_1 As String
        Dim SecName As String
        Dim dD, dB As Single
        max1 = 0
        obj1 = ""
        ' Lines are split on single spaces with empty tokens dropped. If no header is found,
        ' _Data.i1F keeps whatever value it held before this call.
        For j = 0 To _Data.Ne2k
            obj1 = Split(_Data.E2kL(j), " ")
            k = 0
            For Each E2kL_1 In obj1
                If E2kL_1 <> "" Then
                    k = k + 1
                    Li(k) = E2kL_1
                End If
            Next

            If Li(1) = "$" Then
                If Li(2) = "REBAR" And Li(3) = "DEFINITIONS" Then
                    _Data.i1F = j
                    Exit For
                End If
            End If

        Next

        ' The first line after the header that contains a "$" token sets i2E, and the GoTo leaves
        ' both loops at once.
        For i = _Data.i1F + 1 To _Data.Ne2k
            obj1 = Split(_Data.E2kL(i), " ")
            For Each E2kL_1 In obj1
                If E2kL_1 <> "" Then
                    If E2kL_1 = "$" Then
                        _Data.i2E = i
                        GoTo 333
                    End If
                End If
            Next
        Next
333:


        For i = _Data.i1F + 1 To _Data.i2E - 1

            If _Data.E2kL(i) <> "" Then

                ' Regex.Split with a capturing group returns each captured quoted text as its own
                ' element, so a quoted name containing spaces stays one token. The whitespace
                ' splits leave empty strings, which are skipped, and quotes are trimmed before
                ' storing.
                obj1 = System.Text.RegularExpressions.Regex.Split(_Data.E2kL(i), "(""[^""]*"")|\s")
                k = 0
                For Each E2kL_1 In obj1
                    If E2kL_1 <> "" Then
                        k = k + 1
                        If max1 < k Then
                            max1 = k
                        End If
                        Li(k) = E2kL_1.Trim(""""c)
                        ' Row 1 is the line right after the header, and column k is the k-th
                        ' non-empty token on that line.
                        _Data.E2kw(i - (_Data.i1F), k) = Li(k) 'ro, colonm
                    End If
                Next
            End If

        Next

        For r = 1 To _Data.i2E - 1 - (_Data.i1F + 1)
            SecName = _Data.E2kw(r, 2).Trim(""""c)
            ' dD and dB are Singles assigned from token text, and only dB is written back to the
            ' tables below.
            dD = _Data.E2kw(r, 4)
            dB = _Data.E2kw(r, 6)

            For j = 1 To _Data.nShearWall
                ' Names are compared as exact text. After replacement a cell holds a number, which
                ' no longer equals the rebar name text on a later run.
                If CStr(_Data.ShearWall(j, 13)) = SecName Then
                    _Data.ShearWall(j, 13) = Math.Round(Val(dB), 1)
                End If
                If CStr(_Data.ShearWall(j, 14)) = SecName Then
                    _Data.ShearWall(j, 14) = Math.Round(Val(dB), 1)
                End If
            Next

            For j = 1 To _Data.nSDshape
                If _Data.SDshape(j, 5) = SecName Then
                    _Data.SDshape(j, 5) = Math.Round(Val(dB), 1)
                End If
                If _Data.SDshape(j, 6) = SecName Then
                    _Data.SDshape(j, 6) = Math.Round(Val(dB), 1)
                End If

            Next

        Next

        ' A normal run jumps past the message box; L1 is reached only through On Error.
        GoTo True1
L1:
        MsgBox(Err.Description)
True1:

    End Sub

    ''' <summary>
    ''' Makes layer 0 current, selects its entities, passes 0,0,0 and Sc to CadSelScale, and then
    ''' calls the layer selection again with 0. Draw_wall_1 calls this with 0.01 after everything
    ''' has been drawn.
    ''' </summary>
    Public Sub Scale1_wall(ByVal Sc As Single)

        CadSetCurLayerByName(Cad1.hDwg, "0")
        CadSelectByLayer(Cad1.hDwg, -1) 'layer armature selected
        CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadSelectByLayer(Cad1.hDwg, 0)
    End Sub

End Module
