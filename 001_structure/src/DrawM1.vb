' Turns the column rows held in the shared tables into a CAD drawing, either as stacked elevations
' with one section per story (DrawColumn1) or as a schedule of sections by story
' (DrawColumn1_malaysia), followed by a bar list and a concrete volume list. Both drawings start
' with col_prepare and end with col_finish. col_prepare recomputes the option-dependent fields,
' clears the list arrays, reads the factors into the module fields and opens a new drawing with
' its layers. While each row is drawn, col_list stores its concrete data in Listofer_Col and its
' bar lengths through col_help. col_finish then merges those bar rows by diameter, draws both
' lists and scales everything by 0.01, so anything drawn after that stays at cm size. Coordinate
' rotation, beam end-edge points and beam-layer scaling helpers are also kept here.
Imports Microsoft.Win32
Imports System.Threading.Thread
Module DrawM1
    Public n_coltype As Integer
    ''' <summary>
    ''' Number of distinct diameters held in Sum_Li_col, recounted from zero by each
    ''' Sum_Li_col_calc.
    ''' </summary>
    Public N_sum_Li_col As Integer
    ''' <summary>
    ''' Number of rows filled in Sum_Li_col_help: col_prepare sets it to zero and each col_help call
    ''' adds one.
    ''' </summary>
    Public N_sum_Li_col_help As Integer
    Public nRefplan As Integer
    ''' <summary>
    ''' Level of the story named BASE, set by stories1; DrawColumn1 measures every elevation from
    ''' it, so a story table without BASE keeps whatever value it held before.
    ''' </summary>
    Dim BaseElev As Single
    ''' <summary>
    ''' Border height and width in cm, columns per page, the gap between column slots and the gap
    ''' between pages; col_prepare reads all five from the dialog before each drawing.
    ''' </summary>
    Dim ckadr_H As Double
    Dim ckadr_W As Double
    Dim ckadr_n As Double
    Dim ckadr_d As Double
    Dim ckadr_d2 As Double

    ''' <summary>
    ''' Bar list by diameter, rows 1 to N_sum_Li_col: field 1 is the diameter in cm, 2 the total
    ''' length in m rounded to 2 places, 3 the weight in kg.
    ''' </summary>
    Dim Sum_Li_col(999, 5) As String
    ''' <summary>
    ''' One row per col_help call, with diameter, length in m and weight in kg; Sum_Li_col_calc adds
    ''' these rows up by diameter.
    ''' </summary>
    Dim Sum_Li_col_help(199999, 5) As String
    'رسم پلان
    Public Xdirection_axe(99999, 10) As String
    Public Ydirection_axe(99999, 10) As String
    Public Refplan(999, 9) As String
    Public zarib_fasele_planes As Double = 2.2
    Public zarib_fasele_y As Double = 2.2
    'geometry
    Public Sub RefreshCad()
        CadApi2.CadUpdate(Cad1.hDwg)
        CadApi.CadExecute(Cad1.hDwg, Cad1.hVecWnd, 102)
    End Sub
    ''' <summary>
    ''' Scans every story, so if more than one is named BASE (any case), the last one sets BaseElev.
    ''' </summary>
    Public Sub stories1()
        For i22 = 1 To nStory
            Application.DoEvents()
            If Story_name(i22, 1).ToUpper = "BASE" Then BaseElev = Story_name(i22, 3)
        Next
    End Sub
    ''' <summary>
    ''' Rotates (x, y) by Alpha degrees counter-clockwise about the point given by fields 18 and 19
    ''' of Floor row i_for_center_of_rotation, moved by (x0, y0), and returns the new x; Y_rotation
    ''' with the same arguments gives the matching y.
    ''' </summary>
    Public Function X_rotation(ByVal x, ByVal y, ByVal Alpha, ByVal i_for_center_of_rotation, ByVal x0, ByVal y0)
        '=X0+(x-X0)*COS(Alph)-(y-Y0)*SIN(Alph)
        Dim x2, x0_r, y0_r As Single
        Alpha = Alpha * (Math.PI / 180)
        x0_r = Val(Floor(i_for_center_of_rotation, 18)) + x0
        y0_r = Val(Floor(i_for_center_of_rotation, 19)) + y0
        ' Worked case with the centre at (0, 0) and Alpha 90: the point (1, 0) gives x2 = 0 + 1·0
        ' − 0·1 = 0, and Y_rotation gives 1, so the point moves to (0, 1).
        x2 = x0_r + (x - x0_r) * Math.Cos(Alpha) - (y - y0_r) * Math.Sin(Alpha)
        Return x2
    End Function
    ''' <summary>
    ''' The y half of the rotation in X_rotation; the centre is found the same way, so both calls
    ''' must get the same angle and centre.
    ''' </summary>
    Public Function Y_rotation(ByVal x, ByVal y, ByVal Alpha, ByVal i_for_center_of_rotation, ByVal x0, ByVal y0)
        Dim y1, x0_r, y0_r As Single
        Alpha = Alpha * (Math.PI / 180)
        x0_r = Val(Floor(i_for_center_of_rotation, 18)) + x0
        y0_r = Val(Floor(i_for_center_of_rotation, 19)) + y0
        y1 = y0_r + (x - x0_r) * Math.Sin(Alpha) + (y - y0_r) * Math.Cos(Alpha)
        Return y1
    End Function
    ''' <summary>
    ''' Same rotation as X_rotation, but about an explicit centre (x_center, y_center); the result
    ''' is held in a Single, so it keeps about seven significant digits.
    ''' </summary>
    Public Function X_rotation_ce(ByVal x, ByVal y, ByVal Alpha, ByVal x_center, ByVal y_center)
        '=X0+(x-X0)*COS(Alph)-(y-Y0)*SIN(Alph)
        Dim x2, y1 As Single
        Alpha = Alpha * (Math.PI / 180)
        x2 = x_center + (x - x_center) * Math.Cos(Alpha) - (y - y_center) * Math.Sin(Alpha)
        Return x2
    End Function
    ''' <summary>
    ''' The y half of X_rotation_ce; pass the same angle and centre to both.
    ''' </summary>
    Public Function Y_rotation_ce(ByVal x, ByVal y, ByVal Alpha, ByVal x_center, ByVal y_center)
        Dim x1, y1 As Single
        Alpha = Alpha * (Math.PI / 180)
        y1 = y_center + (x - x_center) * Math.Sin(Alpha) + (y - y_center) * Math.Cos(Alpha)
        Return y1
    End Function
    'intersect
    Public x1_s_intersection, x2_s_intersection, y1_s_intersection, y2_s_intersection As Single
    Public x1_e_intersection, x2_e_intersection, y1_e_intersection, y2_e_intersection As Single
    ''' <summary>
    ''' For beam row i2, finds the two points at half the width (field 18) on either side of the
    ''' left end of the axis, measured along its perpendicular. It does this by intersecting the
    ''' perpendicular line through that end with a circle of that radius centred there.
    ''' </summary>
    Public Sub circle_line_intersection_start(ByVal i2 As Single)
        Dim p_x1, p_y1, p_x2, p_y2 As Single
        Dim p2_x1, p2_y1, p2_x2, p2_y2, r As Single
        Dim mlp, x0p, y0p, haf As Single
        '------------===============------------------
        If (Val(BeamLine(i2, 7)) <= Val(BeamLine(i2, 9))) Then
            p_x1 = Val(BeamLine(i2, 7))
            p_y1 = Val(BeamLine(i2, 8))
            p_x2 = Val(BeamLine(i2, 9))
            p_y2 = Val(BeamLine(i2, 10))
        Else
            p_x1 = Val(BeamLine(i2, 9))
            p_y1 = Val(BeamLine(i2, 10))
            p_x2 = Val(BeamLine(i2, 7))
            p_y2 = Val(BeamLine(i2, 8))
        End If

        r = Val(BeamLine(i2, 18)) / 2
        '------------=#====
        p2_x1 = p_x1
        p2_y1 = p_y1
        ' Needs a sloped axis: a vertical axis divides by zero here, and a horizontal one divides
        ' by zero in the next line. circle_line_intersection_end sends axes within 10 units of
        ' either case to its own offsets instead.
        mlp = (p_y2 - p_y1) / (p_x2 - p_x1)
        mlp = -1 / mlp
        y0p = (-mlp * p_x1) + p_y1
        '= m*x + y0

        '============= a*t^2+b*t+c=0
        Dim a, b, c As Single
        ' Putting y = mlp·x + y0p into (x − px)² + (y − py)² = r² gives a·x² + b·x + c = 0 with
        ' these coefficients.
        a = 1 + (mlp ^ 2)
        b = (2 * mlp * (y0p - p2_y1)) - (2 * p2_x1)
        c = p2_x1 ^ 2 + (y0p - p2_y1) ^ 2 - (r ^ 2)
        '=============  delta=(b^2-4*a*c) ^0.5
        Dim del As Single
        ' The circle is centred on the line, so the discriminant is positive whenever r > 0.
        ' Example: end (0, 0), axis slope 1, r = 1 gives mlp = −1, y0p = 0, a = 2, b = 0, c = −1,
        ' del = 8, roots x = ±0.707.
        del = (b ^ 2) - 4 * a * c

        x1_s_intersection = (-b + Math.Sqrt(del)) / (2 * a)
        y1_s_intersection = (mlp * (x1_s_intersection)) + y0p
        x2_s_intersection = (-b - Math.Sqrt(del)) / (2 * a)
        y2_s_intersection = (mlp * (x2_s_intersection)) + y0p
        ' For a falling axis the roots are swapped. Either way, point 1 is the one with the lower
        ' y, on the right of the axis walked towards increasing x; for a rising axis it is (0.707,
        ' −0.707) in the example above.
        If (((p_y2 - p_y1) / (p_x2 - p_x1)) < 0) Then
            x1_s_intersection = (-b - Math.Sqrt(del)) / (2 * a)
            y1_s_intersection = (mlp * (x1_s_intersection)) + y0p
            x2_s_intersection = (-b + Math.Sqrt(del)) / (2 * a)
            y2_s_intersection = (mlp * (x2_s_intersection)) + y0p
        End If


    End Sub
    ''' <summary>
    ''' Fills both the start and the end pairs for beam row i2. The end pair is built like the start
    ''' pair but centred on the end with the larger x, and axes nearly vertical or horizontal get
    ''' plain axis-aligned offsets instead.
    ''' </summary>
    Public Sub circle_line_intersection_end(ByVal i2 As Single)
        Dim p_x1, p_y1, p_x2, p_y2 As Single
        Dim p2_x1, p2_y1, p2_x2, p2_y2, r As Single
        Dim mlp, x0p, y0p, haf As Single
        '------------===============------------------
        If ((Math.Abs(Val(BeamLine(i2, 7)) - Val(BeamLine(i2, 9))) <= 10) Or (Math.Abs(Val(BeamLine(i2, 8)) - Val(BeamLine(i2, 10))) <= 10)) Then GoTo ert
        ' The start pair is computed first, so one call leaves all eight fields set for a sloped
        ' beam.
        circle_line_intersection_start(i2)
        If (Val(BeamLine(i2, 7)) < Val(BeamLine(i2, 9))) Then
            p_x1 = Val(BeamLine(i2, 7))
            p_y1 = Val(BeamLine(i2, 8))
            p_x2 = Val(BeamLine(i2, 9))
            p_y2 = Val(BeamLine(i2, 10))
        Else
            p_x1 = Val(BeamLine(i2, 9))
            p_y1 = Val(BeamLine(i2, 10))
            p_x2 = Val(BeamLine(i2, 7))
            p_y2 = Val(BeamLine(i2, 8))
        End If


        r = Val(BeamLine(i2, 18)) / 2
        '------------=#====
        p2_x1 = p_x2
        p2_y1 = p_y2
        mlp = (p_y2 - p_y1) / (p_x2 - p_x1)
        mlp = -1 / mlp
        y0p = (-mlp * p_x2) + p_y2
        '= m*x + y0

        '============= a*t^2+b*t+c=0
        Dim a, b, c As Single
        a = 1 + (mlp ^ 2)
        b = (2 * mlp * (y0p - p2_y1)) - (2 * p2_x1)
        c = p2_x1 ^ 2 + (y0p - p2_y1) ^ 2 - (r ^ 2)
        '=============  delta=(b^2-4*a*c) ^0.5
        Dim del As Single
        del = (b ^ 2) - 4 * a * c

        x1_e_intersection = (-b + Math.Sqrt(del)) / (2 * a)
        y1_e_intersection = (mlp * (x1_e_intersection)) + y0p
        x2_e_intersection = (-b - Math.Sqrt(del)) / (2 * a)
        y2_e_intersection = (mlp * (x2_e_intersection)) + y0p
        If (((p_y2 - p_y1) / (p_x2 - p_x1)) < 0) Then
            x1_e_intersection = (-b - Math.Sqrt(del)) / (2 * a)
            y1_e_intersection = (mlp * (x1_e_intersection)) + y0p
            x2_e_intersection = (-b + Math.Sqrt(del)) / (2 * a)
            y2_e_intersection = (mlp * (x2_e_intersection)) + y0p
        End If
ert:
        ' Nearly vertical: each end is widened along x by half the width (point 1 to the right),
        ' using the stored endpoints without reordering.
        If (Math.Abs(Val(BeamLine(i2, 7)) - Val(BeamLine(i2, 9))) <= 10) Then
            x1_s_intersection = Val(BeamLine(i2, 7)) + Val(BeamLine(i2, 18)) / 2
            y1_s_intersection = Val(BeamLine(i2, 8))
            x2_s_intersection = Val(BeamLine(i2, 7)) - Val(BeamLine(i2, 18)) / 2
            y2_s_intersection = Val(BeamLine(i2, 8))

            x1_e_intersection = Val(BeamLine(i2, 9)) + Val(BeamLine(i2, 18)) / 2
            y1_e_intersection = Val(BeamLine(i2, 10))
            x2_e_intersection = Val(BeamLine(i2, 9)) - Val(BeamLine(i2, 18)) / 2
            y2_e_intersection = Val(BeamLine(i2, 10))
        End If

        ' Nearly horizontal: each end is widened along y (point 1 below). A beam within 10 of both
        ' runs both blocks, and this one, running last, decides the result.
        If (Math.Abs(Val(BeamLine(i2, 8)) - Val(BeamLine(i2, 10))) <= 10) Then
            x1_s_intersection = Val(BeamLine(i2, 7))
            y1_s_intersection = Val(BeamLine(i2, 8)) - Val(BeamLine(i2, 18)) / 2
            x2_s_intersection = Val(BeamLine(i2, 7))
            y2_s_intersection = Val(BeamLine(i2, 8)) + Val(BeamLine(i2, 18)) / 2

            x1_e_intersection = Val(BeamLine(i2, 9))
            y1_e_intersection = Val(BeamLine(i2, 10)) - Val(BeamLine(i2, 18)) / 2
            x2_e_intersection = Val(BeamLine(i2, 9))
            y2_e_intersection = Val(BeamLine(i2, 10)) + Val(BeamLine(i2, 18)) / 2
        End If
    End Sub
    ''' <summary>
    ''' For each pair of rows with equal field 5, copies field 1 across, so every row ends up with
    ''' field 1 of the highest-numbered row sharing its field 5; this takes nCol² comparisons.
    ''' </summary>
    Public Sub same_name_col_coordinate()
        For i1 = 1 To nCol
            Application.DoEvents()
            For i11 = 1 To nCol
                If (ColumnLine(i1, 5) = ColumnLine(i11, 5)) Then ColumnLine(i1, 1) = ColumnLine(i11, 1)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Clears fields 1–99 of Listofer_Col for rows 1 to nCol, and fields 1–5 of all 999 Sum_Li_col
    ''' rows. Sum_Li_col_calc depends on this, because its duplicate search reads every row.
    ''' </summary>
    Private Sub listo_make_empty()
        Dim i, i2 As Integer
        For i = 1 To nCol
            Application.DoEvents()
            i2 = 1
            Do While i2 <= 99
                Listofer_Col(i, i2) = ""
                i2 = i2 + 1
            Loop
        Next
        i = 1
        Do While i <= 999
            Application.DoEvents()
            i2 = 1
            Do While i2 <= 5
                Sum_Li_col(i, i2) = ""
                i2 = i2 + 1
            Loop
            i = i + 1
        Loop
    End Sub
    ''' <summary>
    ''' Collects the distinct non-zero diameters into Sum_Li_col field 1. It reads corner bars
    ''' (field 26) first, then main bars (13), then links (14), keeping the first-seen order. Then
    ''' it totals each diameter's length and weight from Sum_Li_col_help.
    ''' </summary>
    Private Sub Sum_Li_col_calc()
        N_sum_Li_col = 0
        Dim i, i2 As Integer
        Dim h1 As Double
        For i = 1 To nCol
            Application.DoEvents()
            h1 = Val(Listofer_Col(i, 26))
            If h1 <> 0 Then
                i2 = 1
                Do While i2 <= 999
                    ' A diameter already in the list jumps past the append. Both sides go through
                    ' Val, so a value stored as text compares equal to the same number read again.
                    If Val(Sum_Li_col(i2, 1)) = h1 Then GoTo ert
                    i2 = i2 + 1
                Loop
                N_sum_Li_col = N_sum_Li_col + 1
                Sum_Li_col(N_sum_Li_col, 1) = h1
            End If
ert:
        Next

        For i = 1 To nCol
            Application.DoEvents()
            h1 = Val(Listofer_Col(i, 13))
            If h1 <> 0 Then
                i2 = 1
                Do While i2 <= 999
                    If Val(Sum_Li_col(i2, 1)) = h1 Then GoTo ert2
                    i2 = i2 + 1
                Loop
                N_sum_Li_col = N_sum_Li_col + 1
                Sum_Li_col(N_sum_Li_col, 1) = h1
            End If
ert2:
        Next

        For i = 1 To nCol
            Application.DoEvents()
            h1 = Val(Listofer_Col(i, 14))
            If h1 <> 0 Then
                i2 = 1
                Do While i2 <= 999
                    If Val(Sum_Li_col(i2, 1)) = h1 Then GoTo ert3
                    i2 = i2 + 1
                Loop
                N_sum_Li_col = N_sum_Li_col + 1
                Sum_Li_col(N_sum_Li_col, 1) = h1
            End If
ert3:
        Next
        Dim Div As Double
        Dim Div2 As Single
        Dim Div3 As Single
        For i = 1 To N_sum_Li_col
            Application.DoEvents()
            ' Row i's diameter, read back from its string field.
            Div = Sum_Li_col(i, 1)
            Div2 = 0
            Div3 = 0

            For i2 = 1 To N_sum_Li_col_help
                Application.DoEvents()
                ' Example: help rows (2, 30, 7.4) and (2, 12, 2.96) give diameter 2 a length of 42
                ' m and a weight of 10.36 kg.
                If Val(Sum_Li_col_help(i2, 1)) = Div Then
                    Div2 = Div2 + Val(Sum_Li_col_help(i2, 2))
                    Div3 = Div3 + Val(Sum_Li_col_help(i2, 3))
                End If
            Next
            ' Only the length is rounded here; the bar list rounds the weight when it draws it.
            Div2 = Math.Round(Div2, 2)
            Sum_Li_col(i, 2) = Div2
            Sum_Li_col(i, 3) = Div3
        Next
    End Sub
    ''' <summary>
    ''' Draws the concrete table from (X0, Y0): a title, a header row, one row per filled
    ''' Listofer_Col entry grouped in Story_name_withref order, and the total volume under the last
    ''' column.
    ''' </summary>
    Public Sub Listofer_col_draw_concrete(ByVal X0 As Single, ByVal Y0 As Single)
        Dim Rst As Integer
        Dim i1, ir, i2, x1, y1 As Integer
        Dim text1 As String
        Dim pi1, sang As Single
        Dim sog As Boolean
        ir = ColOption.Comlisto8.Text
        CadApi.CadAddTStyle(Cad1.hDwg, "style_list", "italic.vcf")
        CadApi.CadSetCurTStyleByName(Cad1.hDwg, "style_list")
        Rst = CadApi.CadAddText2(Cad1.hDwg, "Concrete Volume (Columns)", X0, Y0, 0, 3, 9, 0.8, 0, 0)
        Rst = CadApi.CadAddText2(Cad1.hDwg, "Easy Concrete Detaling (ECD)", X0, Y0 - 12, 0, 3, 6, 0.8, 0, 0)
        i2 = 1
        pi1 = 0
        x1 = X0
        ' y1 is reused as the right x of the current cell, not as a y value.
        y1 = X0 + 40
        text1 = "Story"
        ' Each cell is four lines plus centred text. Row i2 spans from Y0 − 10 − 10·i2 down to Y0
        ' − 20 − 10·i2, so the header (i2 = 1) sits under the titles and each later row is 10
        ' lower.
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)
        x1 = X0 + 40
        y1 = X0 + 80
        text1 = "Name"
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)
        x1 = X0 + 80
        y1 = X0 + 100
        text1 = "No."
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)
        x1 = X0 + 100
        y1 = X0 + 130
        text1 = "B (m)"
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)
        x1 = X0 + 130
        y1 = X0 + 160
        text1 = "D (m)"
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)
        x1 = X0 + 160
        y1 = X0 + 190
        text1 = "H (m)"
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)
        x1 = X0 + 190
        y1 = X0 + 240
        text1 = "Total (m^3)"
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)


        ' Stories come in Story_name_withref order and rows in index order within each story. A
        ' row whose story field matches no listed story is left out of the table and out of the
        ' total.
        For i1 = 1 To nStory_withref
            Application.DoEvents()
            For i = 1 To nCol

                If Listofer_Col(i, 1) = Story_name_withref(i1, 1) Then
                    i2 = i2 + 1
                    x1 = X0
                    y1 = X0 + 40
                    text1 = Listofer_Col(i, 1)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)
                    x1 = X0 + 40
                    y1 = X0 + 80
                    text1 = Listofer_Col(i, 2)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)

                    x1 = X0 + 80
                    y1 = X0 + 100
                    text1 = Listofer_Col(i, 3)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)

                    x1 = X0 + 100
                    y1 = X0 + 130
                    ' B, D and H are stored in cm and shown in m.
                    text1 = Math.Round(Val(Listofer_Col(i, 4)) / 100, 3)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)
                    x1 = X0 + 130
                    y1 = X0 + 160
                    text1 = Math.Round(Val(Listofer_Col(i, 5)) / 100, 3)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)
                    x1 = X0 + 160
                    y1 = X0 + 190
                    text1 = Math.Round(Val(Listofer_Col(i, 6)) / 100, 3)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)
                    x1 = X0 + 190
                    y1 = X0 + 240
                    ' Field 27 holds the shape that col_list copied from ColumnLine field 14.
                    If (Listofer_Col(i, 27).ToUpper() = "RECTANGULAR") Or (Listofer_Col(i, 27).ToUpper() = "CONCRETE RECTANGULAR") Then
                        ' Count × B × D × H in m³. Example: 2 columns of 40 × 50 cm, 300 cm high:
                        ' 2 × 0.4 × 0.5 × 3 = 1.2.
                        text1 = Math.Round(Val(Listofer_Col(i, 3)) * (Val(Listofer_Col(i, 4)) / 100 * (Val(Listofer_Col(i, 5)) / 100) * (Val(Listofer_Col(i, 6)) / 100)), 3)
                    ElseIf (Listofer_Col(i, 27).ToUpper() = "CIRCLE") Or (Listofer_Col(i, 27).ToUpper() = "CONCRETE CIRCLE") Then
                        ' Count × π/4 × B² × H, with B as the diameter. Example: one column of 50
                        ' cm, 300 cm high: 0.25 × 0.7854 × 3 = 0.589.
                        text1 = Math.Round(Val(Listofer_Col(i, 3)) * ((((Val(Listofer_Col(i, 4)) / 100) ^ 2) * 0.7853981633974483) * (Val(Listofer_Col(i, 6)) / 100)), 3)
                    Else
                        ' Any other shape is listed with volume 0 and adds nothing to the total.
                        text1 = 0
                    End If

                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)
                    ' Adds the rounded row volume, converted back from text, to the running total.
                    pi1 = pi1 + text1
                End If
            Next
        Next
        ' The total goes one row below the last listed row, in the volume column only.
        i2 = i2 + 1
        x1 = X0 + 190
        y1 = X0 + 240
        text1 = Math.Round(pi1, 3)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
        Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)

    End Sub
    '==========================

    Public Sub Ertebat_col()
        ' Draws each column row as a line from its fields 7–8 to its fields 9–10, with x scaled by
        ' txthf and y by txtvf. A text is placed at the first point, colour 52 is set on the line
        ' entity, and each pass lets the UI process pending events.
        Dim fscale1, fscale2 As Single
        Dim ent1 As String
        Dim Rst As Integer
        fscale1 = Val(ColOption.txthf.Text)
        fscale2 = Val(ColOption.txtvf.Text)
        X0 = 0
        Y0 = 0
        Dim i22, i2 As Single
        For i22 = 1 To nCol
            Application.DoEvents()
            X0 = X0 + (Val(ColumnLine(i22, 16)) * 17 * fscale1)
            CadApi.CadAddText(Cad1.hDwg, ColumnLine(i22, 1) & ColumnLine(i22, 2) & " Story_name(i)", ColumnLine(i22, 7) * fscale1, ColumnLine(i22, 8) * fscale2, 0)


            ent1 = CadApi.CadAddLine(Cad1.hDwg, (ColumnLine(i22, 7) * fscale1), (ColumnLine(i22, 8) * fscale2), 0, (ColumnLine(i22, 9) * fscale1), (ColumnLine(i22, 10) * fscale2), 0)
            CadApi.CadEntityPutColor(ent1, 52) 'point to point
        Next
    End Sub

    ''' <summary>
    ''' Adds name and story (fields 1 and 2) of every column row to the list main.l1.
    ''' </summary>
    Public Sub column_type()
        Dim i11 As Integer
        Dim i, i2, i3, i4, i5 As Integer
        Dim s1(9999, 100) As String
        Dim pl(1) As String
        For i = 1 To nCol
            Application.DoEvents()
            s1(i11, 1) = ColumnLine(i, 1) & ColumnLine(i, 2)
            main.l1.Items.Add(s1(i11, 1))

        Next
    End Sub
    ''' <summary>
    ''' Weight in kg per metre of a bar of the given diameter in mm: the bar's cross-section in m²
    ''' times 7850. Example: 20 mm gives 3.1416e-4 × 7850 = 2.466.
    ''' </summary>
    Public Function Bar_Weight(ByVal Diameter_mm As Single) As Single
        Diameter_mm = Diameter_mm / 1000
        Dim v1, bar_w As Single
        v1 = 7850
        bar_w = Math.PI * (Diameter_mm ^ 2) / 4 * v1
        Return bar_w
    End Function
    ''' <summary>
    ''' Scales the entities of layer 0 and of each listed beam layer about the origin by Sc. Each
    ''' block makes one layer current, selects by layer, scales the selection and then clears it.
    ''' </summary>
    Public Sub Scale1_beam(ByVal Sc As Single)
        CadApi.CadSetCurLayerByName(Cad1.hDwg, "0")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_Beam")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_column")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_column_name")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_beam_name")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_Bars")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_Bars_toptext")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_Bars_bottext")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_Bars_dim")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_Links")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_Dimension")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_Listofer")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_Text")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_Text_dimention")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_axe")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_axe2")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_tie")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_Beam_dir")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)
    End Sub

    ''' <summary>
    ''' Same procedure for layer 0 and the seven layers col_prepare creates, which are the layers
    ''' the column drawing draws on. col_finish passes 0.01 to turn the cm geometry into m.
    ''' </summary>
    Public Sub Scale1_col(ByVal Sc As Single)
        CadApi.CadSetCurLayerByName(Cad1.hDwg, "0")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Column")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Bars")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Links")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Dimension")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Listofer")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Text")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)

        CadApi.CadSetCurLayerByName(Cad1.hDwg, "ECD_col_axe")
        CadApi2.CadSelectByLayer(Cad1.hDwg, -1)
        CadApi2.CadSelScale(Cad1.hDwg, 0, 0, 0, Sc)
        CadApi2.CadSelectByLayer(Cad1.hDwg, 0)
    End Sub

    '========================== columns
    ''' <summary>
    ''' Factors of the column drawing read from ColOption: horizontal and vertical factors of the
    ''' elevations, the section factor and the text height (14 at print scale 100 and size 1).
    ''' </summary>
    Dim col_hf, col_vf, col_sf, col_txt As Single

    ''' <summary>
    ''' Draws every column stack of the loaded project: the elevation over its stories with the
    ''' bars, laps, starter bars and link zones, one section per story beside it, the names, levels
    ''' and dimensions, then the borders, the bar list and the concrete list. Columns typed as
    ''' similar ("T" in field 34) are drawn with their type leader, whose name lists them.
    ''' </summary>
    Public Sub DrawColumn1()
        Dim t, i, iu, j, n, nDrawn, side As Integer
        Dim xa, xs, W, Wmax, Bmax, yb, yt, ytop, ymax, ylow, c, cu, db, x, xu, yf, lap As Single
        Dim rows As New List(Of Integer)
        col_prepare()
        ' Lowest y of the drawing: the foundation depth (txttp) below the base level, plus 300
        ' more for the axis labels.
        ylow = -(Val(ColOption.txttp.Text) * col_vf + 300)
        ' Type_Col(2, t) holds the name of type t; each type's stack is drawn in the next free
        ' slot.
        For t = 1 To N_Col_Type
            ' The stack's rows from the lowest story up; Story_name runs from the top down.
            rows.Clear()
            For k = nStory To 1 Step -1
                i = col_row(Type_Col(2, t), Story_name(k, 1))
                If i > 0 Then rows.Add(i)
            Next
            ' Types with no rows and types whose lowest row is marked "T" in field 34 are skipped,
            ' so similar columns appear only through their leader's name.
            If rows.Count = 0 OrElse ColumnLine(rows(0), 34) = "T" Then Continue For
            Wmax = 0
            Bmax = 0
            For Each i In rows
                ' The widest side field 15 of the stack, scaled for the elevation (Wmax) and
                ' unscaled for the section offset (Bmax).
                Wmax = Math.Max(Wmax, Val(ColumnLine(i, 15)) * col_hf)
                Bmax = Math.Max(Bmax, Val(ColumnLine(i, 15)))
            Next
            ' Example: slot 0, Wmax 60, Bmax 60 and col_sf 1 put the axis at 180 and the sections
            ' at 180 + 30 + 120 + 30 = 360.
            xa = col_slot(nDrawn) + 150 + Wmax / 2
            xs = xa + Wmax / 2 + 120 + Bmax * col_sf / 2
            ' The slot index is taken before the count goes up, so the first stack uses slot 0 and
            ' nDrawn ends as the number of stacks drawn.
            nDrawn = nDrawn + 1
            For Each i In rows
                W = Val(ColumnLine(i, 15)) * col_hf
                ' Field 24 is the story's top level and field 23 its height. Example: level 320,
                ' BaseElev 0, height 320, col_vf 1 gives yt = 320 and yb = 0.
                yt = (Val(ColumnLine(i, 24)) - BaseElev) * col_vf
                yb = yt - Val(ColumnLine(i, 23)) * col_vf
                c = col_cover(i) * col_hf
                db = Val(ColumnLine(i, 21))
                lap = Val(ColumnLine(i, 35)) * col_vf
                ' Row of the same column one story up, 0 on the top story; it decides between a
                ' top hook and a lap.
                iu = col_up(i)
                ' Rows go upward, so after the loop ytop is the top of the highest story.
                ytop = yt
                ' Body, the floor at its top and, under a column that starts on the foundation,
                ' the foundation.
                CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Column")
                CadAddLine(Cad1.hDwg, xa - W / 2, yb, 0, xa - W / 2, yt, 0)
                CadAddLine(Cad1.hDwg, xa + W / 2, yb, 0, xa + W / 2, yt, 0)
                CadAddLine(Cad1.hDwg, xa - W / 2 - 30 * col_hf, yt, 0, xa + W / 2 + 30 * col_hf, yt, 0)
                ' Bar feet sit at the story's foot, except on a row marked "printinfo" in field
                ' 38, where they go txttp − 5 into the foundation.
                yf = yb
                If ColumnLine(i, 38) = "printinfo" Then
                    yf = yb - (Val(ColOption.txttp.Text) - 5) * col_vf
                    CadClearVertices()
                    ' The foundation outline is twice the column width wide (xa − W to xa + W) and
                    ' txttp deep.
                    CadAddVertex(xa - W, yb, 0)
                    CadAddVertex(xa - W, yb - Val(ColOption.txttp.Text) * col_vf, 0)
                    CadAddVertex(xa + W, yb - Val(ColOption.txttp.Text) * col_vf, 0)
                    CadAddVertex(xa + W, yb, 0)
                    CadAddPolyline(Cad1.hDwg, 0, 1)
                End If
                ' Bars seen on the face: a starter with a 90° hook outward into the foundation, a
                ' 90° hook inward under the roof, else the lap into the column above, cranked to
                ' one bar inside that column's bars.
                CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Bars")
                ' n bars spaced evenly between the covers; the spacing divides by n − 1, so field
                ' 17 must be at least 2 for the elevation to have a valid spacing.
                n = col_nview(i)
                For j = 0 To n - 1
                    ' Example: W 40, c 5, n 4 puts the bars at xa − 15, xa − 5, xa + 5 and xa +
                    ' 15.
                    x = xa - W / 2 + c + j * (W - 2 * c) / (n - 1)
                    ' -1 for the bars of the left half, 1 for the others.
                    side = Math.Sign(j - (n - 1) / 2 + 0.1)
                    CadClearVertices()
                    ' Only bars running down into the foundation get the outward hook at their
                    ' foot.
                    If yf < yb Then CadAddVertex(x + side * col_hook90(db) * col_hf, yf, 0)
                    CadAddVertex(x, yf, 0)
                    ' On the top story the bar stops 5 cm (scaled) under the top and turns inward
                    ' by the hook length.
                    If iu = 0 Then
                        CadAddVertex(x, yt - 5 * col_vf, 0)
                        CadAddVertex(x - side * col_hook90(db) * col_hf, yt - 5 * col_vf, 0)
                    ElseIf lap = 0 Then
                        CadAddVertex(x, yt, 0)
                    Else
                        ' The bar's place in the upper column, moved inward by one upper bar
                        ' diameter, then cranked at 1 in 6. Example: x 15 and xu 10 start the
                        ' crank at yt − 30, reach xu at yt and run up the lap.
                        cu = col_cover(iu) * col_hf
                        xu = xa - Val(ColumnLine(iu, 15)) * col_hf / 2 + cu + j * (Val(ColumnLine(iu, 15)) * col_hf - 2 * cu) / (n - 1)
                        xu = xu - side * Val(ColumnLine(iu, 21)) * col_hf
                        CadAddVertex(x, yt - 6 * Math.Abs(xu - x), 0)
                        CadAddVertex(xu, yt, 0)
                        CadAddVertex(xu, yt + lap, 0)
                    End If
                    CadAddPolyline(Cad1.hDwg, 0, 0)
                Next
                ' The lap is dimensioned left of the body only where a column above exists and the
                ' lap is non-zero.
                If iu > 0 And lap > 0 Then col_dim(xa - W / 2 - 20, yt, xa - W / 2 - 20, yt + lap, 2, Val(ColumnLine(i, 35)))
                ' Links of each zone, with the zone's count, spacing and length.
                For Each z In col_zones(i)
                    ' Zones of zero or negative length give n < 1 and are skipped; this happens
                    ' when the end zones meet or overlap.
                    n = Math.Ceiling((z(1) - z(0)) / z(2))
                    If n < 1 Then Continue For
                    CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Links")
                    For j = 0 To n - 1
                        ' Link k is at z(0) + s/2 + k·s above the foot and reaches one bar
                        ' diameter past the bar lines on each side.
                        CadAddLine(Cad1.hDwg, xa - W / 2 + c - db * col_hf, yb + (z(0) + z(2) / 2 + j * z(2)) * col_vf, 0, xa + W / 2 - c + db * col_hf, yb + (z(0) + z(2) / 2 + j * z(2)) * col_vf, 0)
                    Next
                    col_dim(xa + W / 2 + 60, yb + z(0) * col_vf, xa + W / 2 + 60, yb + z(1) * col_vf, 2, z(1) - z(0))
                    CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Text")
                    ' With Radio_ver the text runs up along the zone at +40; otherwise it stands
                    ' level at +80.
                    If ColOption.Radio_ver.Checked = True Then
                        CadAddText2(Cad1.hDwg, col_link_text(n, z(2)), xa + W / 2 + 40, yb + (z(0) + z(1)) / 2 * col_vf, 0, 4, col_txt, 0.8, Math.PI / 2, 0)
                    Else
                        CadAddText2(Cad1.hDwg, col_link_text(n, z(2)), xa + W / 2 + 80, yb + (z(0) + z(1)) / 2 * col_vf, 0, 0, col_txt, 0.8, 0, 0)
                    End If
                Next
                ' Bars, level and story height, then the section.
                CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Text")
                CadAddText2(Cad1.hDwg, col_bar_text(i), xa - W / 2 - 20, (yb + yt) / 2, 0, 4, col_txt, 0.8, Math.PI / 2, 0)
                ' The top level is shown in m with two decimals, followed by the story name.
                CadAddText2(Cad1.hDwg, "+" & Format(Val(ColumnLine(i, 24)) / 100, "0.00") & "  " & ColumnLine(i, 2), xa - W / 2 - 60 * col_hf, yt + col_txt / 2, 0, 0, col_txt, 0.8, 0, 0)
                col_dim(xa - W / 2 - 50, yb, xa - W / 2 - 50, yt, 2, Val(ColumnLine(i, 23)))
                ' The section is centred at the story's mid-height. col_list records the row's
                ' quantities here, so the lists hold exactly the rows drawn.
                draw_col_section(i, xs, (yb + yt) / 2, ColumnLine(i, 1) & " - " & ColumnLine(i, 2))
                col_list(i)
            Next
            CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Text")
            ' Names go 100 above the top story, and the type label, when chosen, goes two text
            ' heights below them.
            CadAddText2(Cad1.hDwg, col_names(t), xa, ytop + 100, 0, 4, col_txt * 1.5, 0.8, 0, 0)
            If ColOption.Chk_type_col.Checked = True Then CadAddText2(Cad1.hDwg, "Type " & Type_Col(1, t), xa, ytop + 100 - col_txt * 2, 0, 4, col_txt, 0.8, 0, 0)
            CadSetCurLayerByName(Cad1.hDwg, "ECD_col_axe")
            CadAddLine(Cad1.hDwg, xa, ylow + 100, 0, xa, ytop + 50, 0)
            ' The axis label is fields 11 and 12 of the stack's lowest row.
            CadAddText2(Cad1.hDwg, ColumnLine(rows(0), 11) & "-" & ColumnLine(rows(0), 12), xa, ylow + 100 - col_txt, 0, 4, col_txt, 0.8, 0, 0)
            ymax = Math.Max(ymax, ytop)
        Next
        ' One border per page of txtkadrn columns, or one around them all.
        ytop = Math.Max(ckadr_H, ymax + 300 - ylow)
        If ColOption.chkuserkadr.Checked = True Then
            ' One border per page of ckadr_n slots. Example: 7 stacks at 3 per page draw borders
            ' at slots 0, 3 and 6.
            For j = 0 To (nDrawn - 1) \ ckadr_n
                col_border(col_slot(j * ckadr_n), ylow, ckadr_W, ytop)
            Next
            ' The lists start at the first slot after the last page, e.g. slot 9 for 7 stacks at 3
            ' per page.
            x = col_slot(((nDrawn - 1) \ ckadr_n + 1) * ckadr_n)
        Else
            x = col_slot(nDrawn)
            col_border(0, ylow, x, ytop)
            x = x + ckadr_d2
        End If
        ' The lists start at the top edge of the borders.
        col_finish(x, ylow + ytop)
    End Sub

    ''' <summary>
    ''' Draws the column schedule: a TYPE and a NAME row with one column per type (similar columns
    ''' named under their leader), then one row per story, top story first, whose cells hold the
    ''' section with its bar and link texts, or "As below" where field 43 says so.
    ''' </summary>
    Public Sub DrawColumn1_malaysia()
        Dim t, i, r, nT As Integer
        Dim cw, ch, hh, x, y As Single
        Dim ks As New List(Of Integer)
        col_prepare()
        For i = 1 To nCol
            ' Every cell gets the size of the largest section plus room for the texts, so all rows
            ' and columns line up.
            cw = Math.Max(cw, Val(ColumnLine(i, 15)) * col_sf + 12 * col_txt)
            ch = Math.Max(ch, Val(ColumnLine(i, 16)) * col_sf + 10 * col_txt)
        Next
        hh = 3 * col_txt
        ' The rows of Type_Col whose story holds columns.
        For k = 3 To nStory + 2
            For i = 1 To nCol
                If ColumnLine(i, 2) = Type_Col(k, 0) Then
                    ks.Add(k)
                    Exit For
                End If
            Next
        Next
        ' Column 0 holds the row titles; rows go downward from y = 0, with two header rows of
        ' height hh and then one row of height ch per story.
        col_cell(0, 0, cw, hh, "TYPE", col_txt)
        col_cell(0, -hh, cw, hh, "NAME", col_txt)
        For r = 0 To ks.Count - 1
            col_cell(0, -2 * hh - r * ch, cw, ch, Type_Col(ks(r), 0), col_txt)
        Next
        For t = 1 To N_Col_Type
            i = 0
            ' Any row with this name is enough to test for existence and the "T" mark; the last
            ' such row is the one checked.
            For k = 1 To nCol
                If ColumnLine(k, 1) = Type_Col(2, t) Then i = k
            Next
            If i = 0 OrElse ColumnLine(i, 34) = "T" Then Continue For
            nT = nT + 1
            ' nT counts the columns drawn, so skipped types leave no gap.
            x = nT * cw
            ' Untyped, each column is a type of its own.
            col_cell(x, 0, cw, hh, If(ColOption.Chk_type_col.Checked, Type_Col(1, t), CStr(nT)), col_txt)
            col_cell(x, -hh, cw, hh, col_names(t), col_txt)
            For r = 0 To ks.Count - 1
                y = -2 * hh - r * ch
                ' 0 when the column has no row on this story; the cell is then drawn empty.
                i = col_row(Type_Col(2, t), Type_Col(ks(r), 0))
                If i > 0 AndAlso ColumnLine(i, 43) = "As below" Then
                    col_cell(x, y, cw, ch, "As below", col_txt)
                Else
                    col_cell(x, y, cw, ch, "", col_txt)
                    ' The section sits 2 text heights above the cell's middle, leaving room for
                    ' its texts below.
                    If i > 0 Then draw_col_section(i, x + cw / 2, y - ch / 2 + 2 * col_txt, "")
                End If
                ' Rows shown as "As below" are still listed, so the quantities count every story.
                If i > 0 Then col_list(i)
            Next
        Next
        ' Overall width and height of the schedule plus a 200 margin; the border is never smaller
        ' than the user's size.
        x = (nT + 1) * cw + 200
        y = 2 * hh + ks.Count * ch + 200
        col_border(-100, 100 - y, Math.Max(ckadr_W, x), Math.Max(ckadr_H, y))
        col_finish(Math.Max(ckadr_W, x), 0)
    End Sub

    ''' <summary>
    ''' Shared first steps of both column drawings. The lap (35), foundation (38), type (32, 34)
    ''' and story fields depend on the dialog's options, so they are worked out here, each time.
    ''' Then a new drawing with the chosen font and the ECD_col layers in the chosen colours.
    ''' </summary>
    Private Sub col_prepare()
        ' BaseElev must be set before DrawColumn1 uses it, and the fields below are recomputed on
        ' every run because they depend on the options.
        stories1()
        check_is_col_first_col()
        story_Up_overlap()
        For i = 1 To nCol
            ' Example: with chk_no_overlap_1 ticked, only rows marked "printinfo" lose their lap.
            If ColOption.chk_no_overlap_all.Checked Or (ColOption.chk_no_overlap_1.Checked And ColumnLine(i, 38) = "printinfo") Then ColumnLine(i, 35) = 0
        Next
        Make_Type_col()
        ' Clearing the lists and the help count means a second drawing does not add to the first
        ' one's quantities.
        listo_make_empty()
        N_sum_Li_col_help = 0
        With ColOption
            col_hf = Val(.txthf.Text)
            col_vf = Val(.txtvf.Text)
            col_sf = Val(.txtsf.Text)
            ' Example: font size 1 and scale 100 give 14 × 1 × 100 / 100 = 14.
            col_txt = 14 * Val(.txt_fontsize.Text) * Val(.txtsc.Text) / 100
            ' Border sizes and gaps are given in m and drawn in cm.
            ckadr_H = Val(.txtkadrh.Text) * 100
            ckadr_W = Val(.txtkadrw.Text) * 100
            ckadr_n = Val(.txtkadrn.Text)
            ckadr_d = Val(.txtcoldist.Text) * 100
            ckadr_d2 = Val(.txtkadrdist.Text) * 100
            ' A new drawing is opened, so the earlier one and its layers are discarded before the
            ' layers below are added.
            CadFileNew(Cad1.hDwg, Cad1.hVecWnd)
            CadAddTStyle(Cad1.hDwg, "Style_ECD", .comffont.Text)
            CadSetCurTStyleByName(Cad1.hDwg, "Style_ECD")
            ' Dimension texts keep the style's height, given for the drawing once it is in m.
            CadAddDimStyle(Cad1.hDwg, "ECD_col_dim")
            CadSetCurDimStyleByName(Cad1.hDwg, "ECD_col_dim")
            CadDimStylePutTextHeight(CadGetCurDimStyle(Cad1.hDwg), col_txt / 100)
            CadDimStylePutArrowSize(CadGetCurDimStyle(Cad1.hDwg), col_txt / 200)
            CadAddLayer(Cad1.hDwg, "ECD_col_Column", .comcolc8.Text, 1, .comcolt88.Text)
            CadAddLayer(Cad1.hDwg, "ECD_col_Bars", .combarlc8.Text, 1, .combarlt88.Text)
            CadAddLayer(Cad1.hDwg, "ECD_col_Links", .combardc8.Text, 1, .combardt88.Text)
            CadAddLayer(Cad1.hDwg, "ECD_col_Dimension", .comdimc8.Text)
            CadAddLayer(Cad1.hDwg, "ECD_col_Listofer", .Comlisto8.Text)
            CadAddLayer(Cad1.hDwg, "ECD_col_Text", .comfc8.Text)
            CadAddLayer(Cad1.hDwg, "ECD_col_axe", 150)
        End With
    End Sub

    ''' <summary>
    ''' Shared last steps: the bar list (when chk_list_bars is ticked) and the concrete list from
    ''' (x, y), then cm to m, regeneration and refresh.
    ''' </summary>
    Private Sub col_finish(ByVal x As Single, ByVal y As Single)
        ' This must run after every col_list call, since it totals what they stored.
        Sum_Li_col_calc()
        CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Listofer")
        If ColOption.chk_list_bars.Checked = True Then
            Sum_Li_col_draw(x, y)
            ' The bar list is three cells of 40 (120 wide), so the concrete list starts 150 to its
            ' right.
            x = x + 150
        End If
        Listofer_col_draw_concrete(x, y)
        ' Scaling comes after the lists so that they shrink too; anything drawn after this stays
        ' at cm size.
        Scale1_col(0.01)
        CadRegen(Cad1.hDwg)
        RefreshCad()
    End Sub

    ''' <summary>
    ''' Left x of the j-th column drawn: txtkadrn columns txtcoldist apart on each page, the pages
    ''' txtkadrdist apart; without the advanced border all in one row.
    ''' </summary>
    Private Function col_slot(ByVal j As Integer) As Single
        ' Example with pages: ckadr_n 3, ckadr_W 4200, ckadr_d2 500, ckadr_d 600 puts j = 4 at 1 ×
        ' 4700 + 1 × 600 = 5300.
        If ColOption.chkuserkadr.Checked = False Then Return j * ckadr_d
        Return (j \ ckadr_n) * (ckadr_W + ckadr_d2) + (j Mod ckadr_n) * ckadr_d
    End Function

    ''' <summary>
    ''' The row of column "name" on "story", or 0.
    ''' </summary>
    Private Function col_row(ByVal name As String, ByVal story As String) As Integer
        ' The first row matching both name and story wins.
        For i = 1 To nCol
            If ColumnLine(i, 1) = name And ColumnLine(i, 2) = story Then Return i
        Next
        Return 0
    End Function

    ''' <summary>
    ''' The row of the same column on the story above, or 0.
    ''' </summary>
    Private Function col_up(ByVal i As Integer) As Integer
        ' Story_name runs from the top down, so k − 1 is the story above. The top story (k = 1)
        ' and stories not in the table give 0.
        For k = 2 To nStory
            If Story_name(k, 1) = ColumnLine(i, 2) Then Return col_row(ColumnLine(i, 1), Story_name(k - 1, 1))
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Type leader t's name, followed by its similar columns' names when columns are typed.
    ''' </summary>
    Private Function col_names(ByVal t As Integer) As String
        col_names = Type_Col(2, t)
        If ColOption.Chk_type_col.Checked = False Then Exit Function
        For j = 1 To N_Col_Type
            ' A similar type is found by its type field being the leader's followed by "similar",
            ' e.g. "C1" and "C1similar".
            If Type_Col(1, j) = Type_Col(1, t) & "similar" Then col_names = col_names & " , " & Type_Col(2, j)
        Next
    End Function

    ''' <summary>
    ''' Distance in cm from the face to the centre of the bars. Field 20 is taken as the cover to
    ''' the links (Rb_cover1) or to the bar centre (Rb_cover2), and rounded up by txt_c_round.
    ''' </summary>
    Private Function col_cover(ByVal i As Integer) As Single
        col_cover = Val(ColumnLine(i, 20))
        ' Example: cover 4 cm with Rb_cover1, 10 mm links and a 2 cm bar gives 4 + 1 + 1 = 6 cm to
        ' the bar centre.
        If ColOption.Rb_cover1.Checked = True Then col_cover = col_cover + Val(ColOption.txtphikh.Text) / 10 + Val(ColumnLine(i, 21)) / 2
        If Val(ColOption.txt_c_round.Text) <> 0 Then col_cover = Mazrab_B_UP(col_cover, Val(ColOption.txt_c_round.Text))
    End Function

    ''' <summary>
    ''' Length in cm of a 90° hook of a bar of db cm: for db up to txt_db90_m mm the larger of
    ''' k1 × db and k2 mm, else the larger of k3 × db and k4 mm.
    ''' </summary>
    Private Function col_hook90(ByVal db As Single) As Single
        With ColOption
            ' db is in cm while the limit and k2/k4 are in mm. Example: db 2 is 20 mm; if the
            ' limit is 25, the hook is max(k1 × 2, k2 / 10).
            If db * 10 <= Val(.txt_db90_m.Text) Then Return Math.Max(Val(.txt_1_db90.Text) * db, Val(.txt_2_db90.Text) / 10)
            Return Math.Max(Val(.txt_3_db90.Text) * db, Val(.txt_4_db90.Text) / 10)
        End With
    End Function

    ''' <summary>
    ''' Bars seen in the elevation: those of one face of a rectangle, about half of a circle's.
    ''' </summary>
    Private Function col_nview(ByVal i As Integer) As Integer
        ' Example: 12 bars round a circle show as 12 \ 2 + 1 = 7 in the elevation.
        If ColumnLine(i, 14).ToUpper.Contains("CIRCLE") Then Return Val(ColumnLine(i, 17)) \ 2 + 1
        Return Val(ColumnLine(i, 17))
    End Function

    ''' <summary>
    ''' The link zones of column row i as {from, to, spacing} in cm above the column's foot: the
    ''' bottom zone, the middle (split by an extra zone at a mid-height beam, field 39), the top
    ''' zone. The lengths and spacings follow the chosen rules, or the story's row of DG_story in
    ''' the manual mode; spacings are rounded down by txt_kh_round and lengths up by txt_khl_round.
    ''' A zone of length L at spacing s holds Ceiling(L / s) links, the first s/2 from its start.
    ''' </summary>
    Private Function col_zones(ByVal i As Integer) As List(Of Single())
        Dim L, db, dt, hmax, hmin, Lb, sb, Lt, st, sm, yv As Single
        L = Val(ColumnLine(i, 23))
        db = Val(ColumnLine(i, 21))
        dt = Val(ColOption.txtphikh.Text) / 10
        hmax = Math.Max(Val(ColumnLine(i, 15)), Val(ColumnLine(i, 16)))
        hmin = Math.Min(Val(ColumnLine(i, 15)), Val(ColumnLine(i, 16)))
        With ColOption
            If .RB_karbar.Checked = True Then
                ' Each length is its factor times 1, the story height or the larger side, and each
                ' spacing is its factor times the smaller side or 1, depending on the chosen
                ' options.
                Lt = Val(.txtkh3.Text) * If(.RB_mostaghim.Checked, 1, If(.RB_ertefa.Checked, L, hmax))
                Lb = Val(.txtkh1.Text) * If(.RB_mostaghim2.Checked, 1, If(.RB_ertefa2.Checked, L, hmax))
                st = Val(.txtlh3.Text) * If(.Rb_dkh_d_1.Checked, hmin, 1)
                sm = Val(.txtlh2.Text) * If(.Rb_dkh_d_v.Checked, hmin, 1)
                sb = Val(.txtlh1.Text) * If(.Rb_dkh_d_2.Checked, hmin, 1)
            Else
                ' Critical zones: the largest of L/6, the larger side and 45 cm.
                Lb = Math.Max(Math.Max(L / 6, hmax), 45)
                Lt = Lb
                If .RB_motevaset.Checked = True Then
                    ' Medium plasticity (txt_zavabet): the least of half the smaller side, 8 db,
                    ' 24 link diameters and 30 cm in the zones; of the smaller side, 12 db, 36
                    ' link diameters and 25 cm between them.
                    sb = Math.Min(Math.Min(hmin / 2, 8 * db), Math.Min(24 * dt, 30))
                    sm = Math.Min(Math.Min(hmin, 12 * db), Math.Min(36 * dt, 25))
                Else
                    ' High plasticity: the least of a quarter of the smaller side, 6 db and 10 cm
                    ' in the zones; of 6 db and 15 cm between them.
                    sb = Math.Min(Math.Min(hmin / 4, 6 * db), 10)
                    sm = Math.Min(6 * db, 15)
                End If
                st = sb
            End If
            If .chk_khamut_dasti.Checked = True Then
                ' The row whose header equals the story name overrides the lengths and spacings;
                ' its cells are end length, end spacing and middle spacing.
                For Each r As DataGridViewRow In .DG_story.Rows
                    If CStr(r.HeaderCell.Value) = ColumnLine(i, 2) Then
                        Lb = Val(r.Cells(0).Value)
                        Lt = Lb
                        sb = Val(r.Cells(1).Value)
                        st = sb
                        sm = Val(r.Cells(2).Value)
                    End If
                Next
            End If
            If Val(.txt_kh_round.Text) <> 0 Then
                sb = Mazrab_B(sb, Val(.txt_kh_round.Text))
                st = Mazrab_B(st, Val(.txt_kh_round.Text))
                sm = Mazrab_B(sm, Val(.txt_kh_round.Text))
            End If
            If Val(.txt_khl_round.Text) <> 0 Then
                Lb = Mazrab_B_UP(Lb, Val(.txt_khl_round.Text))
                Lt = Mazrab_B_UP(Lt, Val(.txt_khl_round.Text))
            End If
        End With
        ' Without a mid-height beam, the example above gives {0, 50, 16}, {50, 250, 24} and {250,
        ' 300, 16}, which hold 4, 9 and 4 links.
        col_zones = New List(Of Single()) From {New Single() {0, Lb, sb}}
        If ColumnLine(i, 39) = "yes" Then
            ' The beam's level above the column's foot.
            yv = Val(ColumnLine(i, 40)) - Val(ColumnLine(i, 24)) + L
            ' These middle zones can come out of zero or negative length; their users skip any
            ' zone whose end is not above its start.
            col_zones.Add(New Single() {Lb, yv - Lt, sm})
            col_zones.Add(New Single() {yv - Lt, yv + Lt, st})
            col_zones.Add(New Single() {yv + Lt, L - Lt, sm})
        Else
            col_zones.Add(New Single() {Lb, L - Lt, sm})
        End If
        col_zones.Add(New Single() {L - Lt, L, st})
    End Function

    ''' <summary>
    ''' The bars of column row i as text, e.g. "12%%C20", or "4%%C25+8%%C20" with corner bars.
    ''' </summary>
    Private Function col_bar_text(ByVal i As Integer) As String
        Dim n As Integer = Val(ColumnLine(i, 17))
        Dim sign As String = ColOption.co_mainbar_sign.Text
        ' A rectangle's count runs round its perimeter from the per-face counts. Example: 4 and 3
        ' give 8 + 6 − 4 = 10 bars.
        If Not ColumnLine(i, 14).ToUpper.Contains("CIRCLE") Then n = 2 * n + 2 * Val(ColumnLine(i, 18)) - 4
        ' "NO", an empty field 31 or a circle means all bars are one size; the diameter is stored
        ' in cm and shown in mm.
        If ColumnLine(i, 31) = "NO" Or ColumnLine(i, 31) = "" Or ColumnLine(i, 14).ToUpper.Contains("CIRCLE") Then Return n & sign & Val(ColumnLine(i, 21)) * 10
        ' Example: 2.5 cm corners and 10 bars of 2 cm give "4" + sign + "25+6" + sign + "20".
        Return "4" & sign & Val(ColumnLine(i, 31)) * 10 & "+" & n - 4 & sign & Val(ColumnLine(i, 21)) * 10
    End Function

    ''' <summary>
    ''' A link zone's text, e.g. "%%C10@10", with the number of links first when Cfk_nkh is ticked.
    ''' </summary>
    Private Function col_link_text(ByVal n As Integer, ByVal s As Single) As String
        ' The spacing is shown in cm as stored in the zone, without rounding.
        col_link_text = ColOption.co_shearbar_sign.Text & ColOption.txtphikh.Text & "@" & s
        If ColOption.Cfk_nkh.Checked = True Then col_link_text = n & " " & col_link_text
    End Function

    ''' <summary>
    ''' Draws the section of column row i centred on (x, y) at the section factor: outline, hoop
    ''' with its 135° hooks, inner ties (one closed link over the inner bars of each direction when
    ''' chk_kh_lozi is ticked), hatched bars (corner bars of field 31), the two dimensions, the
    ''' title above and the bar and link texts below.
    ''' </summary>
    Private Sub draw_col_section(ByVal i As Integer, ByVal x As Single, ByVal y As Single, ByVal title As String)
        Dim B, D, c, r, hk, db, dbc, bx, by As Single
        Dim n1, n2, j1, j2, h As Integer
        ' Only the first two zones are used here, for the link text at the bottom.
        Dim z As List(Of Single()) = col_zones(i)
        Dim circle As Boolean = ColumnLine(i, 14).ToUpper.Contains("CIRCLE")
        B = Val(ColumnLine(i, 15)) * col_sf
        D = Val(ColumnLine(i, 16)) * col_sf
        c = col_cover(i) * col_sf
        db = Val(ColumnLine(i, 21))
        dbc = db
        If ColumnLine(i, 31) <> "NO" And ColumnLine(i, 31) <> "" Then dbc = Val(ColumnLine(i, 31))
        n1 = Val(ColumnLine(i, 17))
        n2 = Val(ColumnLine(i, 18))
        ' From the face to the hoop's centre line, and the hook's run along each axis.
        r = c - (db / 2 + Val(ColOption.txtphikh.Text) / 20) * col_sf
        ' The hook length is the larger of k × link diameter and the minimum in mm. Dividing by √2
        ' gives its run along each axis at 45°.
        hk = Math.Max(Val(ColOption.txt_1_db135.Text) * Val(ColOption.txtphikh.Text) / 10, Val(ColOption.txt_2_db135.Text) / 10) * col_sf / Math.Sqrt(2)
        CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Column")
        If circle Then
            CadAddCircle(Cad1.hDwg, x, y, 0, B / 2)
        Else
            CadAddRect(Cad1.hDwg, x, y, 0, B, D, 0)
        End If
        If ColOption.chk_col_in_box.Checked = True Then CadAddRect(Cad1.hDwg, x, y - 2 * col_txt, 0, B + 8 * col_txt, D + 10 * col_txt, 0)
        CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Links")
        If circle Then
            CadAddCircle(Cad1.hDwg, x, y, 0, B / 2 - r)
        Else
            CadClearVertices()
            ' The hoop starts at one hook's end inside the top-left corner, goes round the four
            ' corners and returns to that corner, then ends with the second hook.
            CadAddVertex(x - B / 2 + r + hk, y + D / 2 - r - hk, 0)
            CadAddVertex(x - B / 2 + r, y + D / 2 - r, 0)
            CadAddVertex(x + B / 2 - r, y + D / 2 - r, 0)
            CadAddVertex(x + B / 2 - r, y - D / 2 + r, 0)
            CadAddVertex(x - B / 2 + r, y - D / 2 + r, 0)
            CadAddVertex(x - B / 2 + r, y + D / 2 - r, 0)
            CadAddVertex(x - B / 2 + r + 2 * hk, y + D / 2 - r - hk, 0)
            CadAddPolyline(Cad1.hDwg, 0, 0)
            If ColOption.chk_kh_lozi.Checked = True And n1 > 3 Then
                ' The closed tie spans from the second to the last-but-one bar, plus one bar
                ' diameter. Example: 5 bars over 40 cm between covers give 40 × 2 / 4 = 20 + db.
                CadAddRect(Cad1.hDwg, x, y, 0, (B - 2 * c) * (n1 - 3) / (n1 - 1) + db * col_sf, D - 2 * r, 0)
            Else
                ' Otherwise one straight tie crosses the section through each inner bar.
                For j1 = 1 To n1 - 2
                    CadAddLine(Cad1.hDwg, x - B / 2 + c + j1 * (B - 2 * c) / (n1 - 1), y + D / 2 - r, 0, x - B / 2 + c + j1 * (B - 2 * c) / (n1 - 1), y - D / 2 + r, 0)
                Next
            End If
            If ColOption.chk_kh_lozi.Checked = True And n2 > 3 Then
                CadAddRect(Cad1.hDwg, x, y, 0, B - 2 * r, (D - 2 * c) * (n2 - 3) / (n2 - 1) + db * col_sf, 0)
            Else
                For j2 = 1 To n2 - 2
                    CadAddLine(Cad1.hDwg, x - B / 2 + r, y - D / 2 + c + j2 * (D - 2 * c) / (n2 - 1), 0, x + B / 2 - r, y - D / 2 + c + j2 * (D - 2 * c) / (n2 - 1), 0)
                Next
            End If
        End If
        CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Bars")
        If circle Then
            For j1 = 0 To n1 - 1
                ' Circle bars lie evenly on the radius B/2 − c, the first at angle 0.
                h = CadAddCircle(Cad1.hDwg, x + (B / 2 - c) * Math.Cos(2 * Math.PI * j1 / n1), y + (B / 2 - c) * Math.Sin(2 * Math.PI * j1 / n1), 0, db / 2 * col_sf)
                CadAddHatchPath(Cad1.hDwg, h)
            Next
        Else
            For j1 = 0 To n1 - 1
                For j2 = 0 To n2 - 1
                    ' Only perimeter positions get a bar. The four corners take the corner
                    ' diameter dbc, the rest the main diameter.
                    If j1 = 0 Or j1 = n1 - 1 Or j2 = 0 Or j2 = n2 - 1 Then
                        bx = x - B / 2 + c + j1 * (B - 2 * c) / (n1 - 1)
                        by = y - D / 2 + c + j2 * (D - 2 * c) / (n2 - 1)
                        If (j1 = 0 Or j1 = n1 - 1) And (j2 = 0 Or j2 = n2 - 1) Then
                            h = CadAddCircle(Cad1.hDwg, bx, by, 0, dbc / 2 * col_sf)
                        Else
                            h = CadAddCircle(Cad1.hDwg, bx, by, 0, db / 2 * col_sf)
                        End If
                        CadAddHatchPath(Cad1.hDwg, h)
                    End If
                Next
            Next
        End If
        ' A single solid fill is applied to all the bar circles collected as hatch paths above,
        ' using hatches.pat from the program folder.
        CadAddHatch(Cad1.hDwg, My.Application.Info.DirectoryPath & "\hatches.pat", "Solid", 20, 0)
        col_dim(x - B / 2, y - D / 2 - 15, x + B / 2, y - D / 2 - 15, 1, Val(ColumnLine(i, 15)))
        If Not circle Then col_dim(x - B / 2 - 15, y - D / 2, x - B / 2 - 15, y + D / 2, 2, Val(ColumnLine(i, 16)))
        CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Text")
        If title <> "" Then CadAddText2(Cad1.hDwg, title, x, y + D / 2 + 2 * col_txt, 0, 4, col_txt, 0.8, 0, 0)
        CadAddText2(Cad1.hDwg, col_bar_text(i), x, y - D / 2 - 15 - 2 * col_txt, 0, 4, col_txt, 0.8, 0, 0)
        ' Link text shows the bottom zone's spacing, then the next zone's: the middle one, or the
        ' lower middle one when there is a mid-height beam.
        CadAddText2(Cad1.hDwg, ColOption.co_shearbar_sign.Text & ColOption.txtphikh.Text & "@" & z(0)(2) & "/" & z(1)(2), x, y - D / 2 - 15 - 3.5 * col_txt, 0, 4, col_txt, 0.8, 0, 0)
    End Sub

    ''' <summary>
    ''' A dimension from (x1, y1) to (x2, y2), horizontal (1) or vertical (2), showing "value". It
    ''' leaves ECD_col_Dimension the current layer.
    ''' </summary>
    Private Sub col_dim(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal kind As Integer, ByVal value As Single)
        CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Dimension")
        CadAddDimPoint(0, x1, y1, 0)
        CadAddDimPoint(1, x2, y2, 0)
        ' The third point, midway between the ends, is passed as the dimension's third point.
        CadAddDimPoint(2, (x1 + x2) / 2, (y1 + y2) / 2, 0)
        CadDimPutText(CadAddDim(Cad1.hDwg, kind), Math.Round(value, 1))
    End Sub

    ''' <summary>
    ''' Enters column row i in the concrete list and its bars in Sum_Li_col_help, for its field-34
    ''' count of columns: the main and corner bars over the story with the lap, the starter into
    ''' the foundation and the hooks, and the links (hoop and inner ties) of every zone.
    ''' </summary>
    Private Sub col_list(ByVal i As Integer)
        Dim B, D, H, c, db, dt, hk, Lbar, Ltie, cnt As Single
        Dim n, nc, nt, n1, n2 As Integer
        B = Val(ColumnLine(i, 15))
        D = Val(ColumnLine(i, 16))
        H = Val(ColumnLine(i, 23))
        c = col_cover(i)
        db = Val(ColumnLine(i, 21))
        dt = Val(ColOption.txtphikh.Text) / 10
        hk = Math.Max(Val(ColOption.txt_1_db135.Text) * dt, Val(ColOption.txt_2_db135.Text) / 10)
        n1 = Val(ColumnLine(i, 17))
        n2 = Val(ColumnLine(i, 18))
        ' Field 34 is read as the number of identical columns; every length and the listed count
        ' are multiplied by it.
        cnt = Val(ColumnLine(i, 34))
        Listofer_Col(i, 1) = ColumnLine(i, 2)
        Listofer_Col(i, 2) = ColumnLine(i, 1)
        Listofer_Col(i, 3) = ColumnLine(i, 34)
        Listofer_Col(i, 4) = B
        Listofer_Col(i, 5) = D
        Listofer_Col(i, 6) = H
        Listofer_Col(i, 27) = ColumnLine(i, 14)
        Listofer_Col(i, 13) = db
        Listofer_Col(i, 14) = dt
        ' Example: H 300 and lap 60 give 360 cm per bar on a middle story. A starter adds txttp −
        ' 5 plus a hook, and the top story gives up 5 cm but gains a hook.
        Lbar = H + Val(ColumnLine(i, 35))
        If ColumnLine(i, 38) = "printinfo" Then Lbar = Lbar + Val(ColOption.txttp.Text) - 5 + col_hook90(db)
        If col_up(i) = 0 Then Lbar = Lbar - 5 + col_hook90(db)
        For Each z In col_zones(i)
            If z(1) > z(0) Then nt = nt + Math.Ceiling((z(1) - z(0)) / z(2))
        Next
        If ColumnLine(i, 14).ToUpper.Contains("CIRCLE") Then
            n = n1
            ' The bar centres lie on a circle of diameter B − 2c; the hoop is taken one bar
            ' diameter wider, plus two 135° hooks.
            Ltie = Math.PI * (B - 2 * c + db) + 2 * hk
        Else
            n = 2 * n1 + 2 * n2 - 4
            ' The hoop runs round a rectangle set in c − db/2 from each face: 2(B + D) − 8(c −
            ' db/2). Each inner tie crosses the section and has two hooks. Example: 40 × 40, c 6,
            ' db 2 gives 160 − 40 = 120 plus the hooks.
            Ltie = 2 * (B + D) - 8 * (c - db / 2) + 2 * hk + Math.Max(n1 - 2, 0) * (D - 2 * c + 2 * hk) + Math.Max(n2 - 2, 0) * (B - 2 * c + 2 * hk)
            If ColumnLine(i, 31) <> "NO" And ColumnLine(i, 31) <> "" Then
                nc = 4
                Listofer_Col(i, 26) = Val(ColumnLine(i, 31))
                ' The four corner bars are entered under their own diameter and subtracted from
                ' the main bar count below.
                col_help(Val(ColumnLine(i, 31)), nc * Lbar * cnt)
            End If
        End If
        col_help(db, (n - nc) * Lbar * cnt)
        col_help(dt, nt * Ltie * cnt)
    End Sub

    ''' <summary>
    ''' One row of Sum_Li_col_help: diameter d in cm, length in m from L in cm, weight in kg.
    ''' </summary>
    Private Sub col_help(ByVal d As Single, ByVal L As Single)
        N_sum_Li_col_help = N_sum_Li_col_help + 1
        Sum_Li_col_help(N_sum_Li_col_help, 1) = d
        Sum_Li_col_help(N_sum_Li_col_help, 2) = L / 100
        ' Example: d 2 cm and L 3600 cm give 36 m and 2.466 × 36 = 88.8 kg.
        Sum_Li_col_help(N_sum_Li_col_help, 3) = Bar_Weight(d * 10) * L / 100
    End Sub

    ''' <summary>
    ''' Draws the bar list from (X0, Y0) in the cell sizes of the concrete list: per diameter its
    ''' total length and weight, then the total weight.
    ''' </summary>
    Private Sub Sum_Li_col_draw(ByVal X0 As Single, ByVal Y0 As Single)
        Dim w As Single
        Dim cells() As Object
        CadAddText2(Cad1.hDwg, "Bar List (Columns)", X0, Y0, 0, 3, 9, 0.8, 0, 0)
        ' Row 0 is the header, rows 1 to N_sum_Li_col the diameters, and the last row the total
        ' weight, each 10 high starting 20 below Y0.
        For i = 0 To N_sum_Li_col + 1
            If i = 0 Then
                cells = {"Dia (mm)", "Length (m)", "Weight (kg)"}
            ElseIf i <= N_sum_Li_col Then
                ' Diameter in mm; the length is shown as stored, already rounded, and the weight
                ' to 0.1 kg.
                cells = {Val(Sum_Li_col(i, 1)) * 10, Sum_Li_col(i, 2), Math.Round(Val(Sum_Li_col(i, 3)), 1)}
                w = w + Val(Sum_Li_col(i, 3))
            Else
                cells = {"Total", "", Math.Round(w, 1)}
            End If
            For k = 0 To 2
                col_cell(X0 + 40 * k, Y0 - 20 - 10 * i, 40, 10, cells(k), 5)
            Next
        Next
    End Sub

    ''' <summary>
    ''' A table cell on ECD_col_Listofer with its top-left corner at (x, y) and its text in the middle.
    ''' </summary>
    Private Sub col_cell(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal text As String, ByVal th As Single)
        CadSetCurLayerByName(Cad1.hDwg, "ECD_col_Listofer")
        ' The rectangle is centred on the cell's middle, so (x, y) is its top-left corner and the
        ' text is centred on the same point.
        CadAddRect(Cad1.hDwg, x + w / 2, y - h / 2, 0, w, h, 0)
        If text <> "" Then CadAddText2(Cad1.hDwg, text, x + w / 2, y - h / 2, 0, 4, th, 0.8, 0, 0)
    End Sub

    ''' <summary>
    ''' A border with its bottom-left corner at (x, y): a rectangle for "Default", else the chosen
    ''' drawing of the Borders folder inserted there, as the foundation drawing does.
    ''' </summary>
    Private Sub col_border(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single)
        CadSetCurLayerByName(Cad1.hDwg, "0")
        If ColOption.combokadrcol.Text = "" Or ColOption.combokadrcol.Text = "Default" Then
            CadAddRect(Cad1.hDwg, x + w / 2, y + h / 2, 0, w, h, 0)
        Else
            ' The file is loaded as a block, named with the ECD_ prefix and inserted at (x, y) at
            ' scale 1; w and h only size the default rectangle.
            CadBlockPutName(CadAddBlockFile(Cad1.hDwg, My.Application.Info.DirectoryPath & "\Borders\" & ColOption.combokadrcol.Text), "ECD_" & ColOption.combokadrcol.Text)
            CadAddInsBlock(Cad1.hDwg, 1, x, y, 0, 1, 0)
        End If
    End Sub

End Module
