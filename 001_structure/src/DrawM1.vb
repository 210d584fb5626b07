Imports Microsoft.Win32
Imports System.Threading.Thread
Module DrawM1
    Public n_coltype As Integer
    Public N_sum_Li_col As Integer
    Public N_sum_Li_col_help As Integer
    Public nRefplan As Integer
    Dim BaseElev As Single
    Dim ckadr_H As Double
    Dim ckadr_W As Double
    Dim ckadr_n As Double
    Dim ckadr_d As Double
    Dim ckadr_d2 As Double

    Dim Sum_Li_col(999, 5) As String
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
    Public Sub stories1()
        For i22 = 1 To nStory
            Application.DoEvents()
            ' The match is case-insensitive, and the last story named BASE wins. With no match,
            ' BaseElev keeps its earlier value.
            If Story_name(i22, 1).ToUpper = "BASE" Then BaseElev = Story_name(i22, 3)
        Next
    End Sub
    ''' <summary>
    ''' Rotates (x, y) counterclockwise by Alpha degrees about the point given by columns 18 and 19
    ''' of Floor row i_for_center_of_rotation, shifted by (x0, y0). Example: (10, 0) at 90° about
    ''' the origin gives x = 0.
    ''' </summary>
    Public Function X_rotation(ByVal x, ByVal y, ByVal Alpha, ByVal i_for_center_of_rotation, ByVal x0, ByVal y0)
        '=X0+(x-X0)*COS(Alph)-(y-Y0)*SIN(Alph)
        Dim x2, x0_r, y0_r As Single
        Alpha = Alpha * (Math.PI / 180)
        x0_r = Val(Floor(i_for_center_of_rotation, 18)) + x0
        y0_r = Val(Floor(i_for_center_of_rotation, 19)) + y0
        x2 = x0_r + (x - x0_r) * Math.Cos(Alpha) - (y - y0_r) * Math.Sin(Alpha)
        Return x2
    End Function
    ''' <summary>
    ''' This is the y counterpart of X_rotation with the same centre. Example: (10, 0) at 90° gives
    ''' y = 10. The centre is held as a Single, so large coordinates lose precision.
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
    ''' Same rotation as X_rotation, but about an explicit centre (x_center, y_center).
    ''' </summary>
    Public Function X_rotation_ce(ByVal x, ByVal y, ByVal Alpha, ByVal x_center, ByVal y_center)
        '=X0+(x-X0)*COS(Alph)-(y-Y0)*SIN(Alph)
        Dim x2, y1 As Single
        Alpha = Alpha * (Math.PI / 180)
        x2 = x_center + (x - x_center) * Math.Cos(Alpha) - (y - y_center) * Math.Sin(Alpha)
        Return x2
    End Function
    Public Function Y_rotation_ce(ByVal x, ByVal y, ByVal Alpha, ByVal x_center, ByVal y_center)
        Dim x1, y1 As Single
        Alpha = Alpha * (Math.PI / 180)
        y1 = y_center + (x - x_center) * Math.Sin(Alpha) + (y - y_center) * Math.Cos(Alpha)
        Return y1
    End Function
    'intersect
    Public x1_s_intersection, x2_s_intersection, y1_s_intersection, y2_s_intersection As Single
    Public x1_e_intersection, x2_e_intersection, y1_e_intersection, y2_e_intersection As Single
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

        ' r is half of column 18, so the two points lie half that value to each side of the axis.
        r = Val(BeamLine(i2, 18)) / 2
        '------------=#====
        p2_x1 = p_x1
        p2_y1 = p_y1
        ' mlp is first the beam slope and then the slope of the perpendicular through the start
        ' point. This divides by dx and then by dy, so the beam must be neither vertical nor
        ' horizontal. circle_line_intersection_end filters those cases out before calling.
        mlp = (p_y2 - p_y1) / (p_x2 - p_x1)
        mlp = -1 / mlp
        y0p = (-mlp * p_x1) + p_y1
        '= m*x + y0

        '============= a*t^2+b*t+c=0
        Dim a, b, c As Single
        ' Substituting y = mlp*x + y0p into the circle of radius r around (p2_x1, p2_y1) gives
        ' this quadratic. The line runs through the centre, so del is never negative while r > 0.
        ' Example: a beam from (0,0) to (100,100) with width 30 gives r = 15, mlp = -1 and roots x
        ' = ±10.61, which are the points (10.61,-10.61) and (-10.61,10.61).
        a = 1 + (mlp ^ 2)
        b = (2 * mlp * (y0p - p2_y1)) - (2 * p2_x1)
        c = p2_x1 ^ 2 + (y0p - p2_y1) ^ 2 - (r ^ 2)
        '=============  delta=(b^2-4*a*c) ^0.5
        Dim del As Single
        del = (b ^ 2) - 4 * a * c

        x1_s_intersection = (-b + Math.Sqrt(del)) / (2 * a)
        y1_s_intersection = (mlp * (x1_s_intersection)) + y0p
        x2_s_intersection = (-b - Math.Sqrt(del)) / (2 * a)
        y2_s_intersection = (mlp * (x2_s_intersection)) + y0p
        ' The roots are swapped when the beam slope is negative, so point 1 is always the one with
        ' the smaller y on either slope. A new caller must keep this pairing: point 1 and point 2
        ' lie on opposite sides of the beam axis.
        If (((p_y2 - p_y1) / (p_x2 - p_x1)) < 0) Then
            x1_s_intersection = (-b - Math.Sqrt(del)) / (2 * a)
            y1_s_intersection = (mlp * (x1_s_intersection)) + y0p
            x2_s_intersection = (-b + Math.Sqrt(del)) / (2 * a)
            y2_s_intersection = (mlp * (x2_s_intersection)) + y0p
        End If


    End Sub
    Public Sub circle_line_intersection_end(ByVal i2 As Single)
        Dim p_x1, p_y1, p_x2, p_y2 As Single
        Dim p2_x1, p2_y1, p2_x2, p2_y2, r As Single
        Dim mlp, x0p, y0p, haf As Single
        '------------===============------------------
        If ((Math.Abs(Val(BeamLine(i2, 7)) - Val(BeamLine(i2, 9))) <= 10) Or (Math.Abs(Val(BeamLine(i2, 8)) - Val(BeamLine(i2, 10))) <= 10)) Then GoTo ert
        ' The start points are filled first, so a single call to this sub sets all eight
        ' intersection values.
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
        ' This is the same swap as in the start case, so point 1 at the end is on the same side of
        ' the axis as point 1 at the start.
        If (((p_y2 - p_y1) / (p_x2 - p_x1)) < 0) Then
            x1_e_intersection = (-b - Math.Sqrt(del)) / (2 * a)
            y1_e_intersection = (mlp * (x1_e_intersection)) + y0p
            x2_e_intersection = (-b + Math.Sqrt(del)) / (2 * a)
            y2_e_intersection = (mlp * (x2_e_intersection)) + y0p
        End If
ert:
        ' In the near-vertical case the points are offset along x, with point 1 on the +x side.
        ' Here start and end follow the stored order of columns 7 to 10 and are not sorted by x.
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

        ' In the near-horizontal case the points are offset along y, with point 1 below. When both
        ' differences are within 10, this block runs last and its values win.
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
    ''' Every row that shares a column 5 value gets the column 1 value of the last such row. Rows
    ''' are compared in pairs, so the cost grows with nCol squared.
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
    ''' Clears Listofer_Col columns 1 to 99 for rows 1 to nCol, and every Sum_Li_col row from 1 to
    ''' 999. Index 0 is not touched.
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
    ''' Builds the distinct-value list in Sum_Li_col and its totals from Sum_Li_col_help, using rows
    ''' 1 to N_sum_Li_col_help.
    ''' </summary>
    Private Sub Sum_Li_col_calc()
        N_sum_Li_col = 0
        Dim i, i2 As Integer
        Dim h1 As Single
        For i = 1 To nCol
            Application.DoEvents()
            h1 = Val(Listofer_Col(i, 26))
            If h1 <> 0 Then
                i2 = 1
                Do While i2 <= 999
                    ' Empty slots read as 0 and h1 is never 0, so cleared rows never match. The
                    ' search scans all 999 rows, so listo_make_empty must run first.
                    If Val(Sum_Li_col(i2, 1)) = h1 Then GoTo ert
                    i2 = i2 + 1
                Loop
                ' Each distinct nonzero value is stored once, in order of first appearance: column
                ' 26 first, then 13, then 14. A 1000th distinct value falls outside the array
                ' bounds.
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
        Dim Div As Single
        Dim Div2 As Single
        Dim Div3 As Single
        ' For each distinct value, columns 2 and 3 of every Sum_Li_col_help row with the same key
        ' are summed. Only column 2 is rounded, to 2 decimals.
        For i = 1 To N_sum_Li_col
            Application.DoEvents()
            Div = Sum_Li_col(i, 1)
            Div2 = 0
            Div3 = 0

            For i2 = 1 To N_sum_Li_col_help
                Application.DoEvents()
                If Val(Sum_Li_col_help(i2, 1)) = Div Then
                    Div2 = Div2 + Val(Sum_Li_col_help(i2, 2))
                    Div3 = Div3 + Val(Sum_Li_col_help(i2, 3))
                End If
            Next
            Div2 = Math.Round(Div2, 2)
            Sum_Li_col(i, 2) = Div2
            Sum_Li_col(i, 3) = Div3
        Next
    End Sub
    ''' <summary>
    ''' Draws the column concrete table with its top-left corner at (X0, Y0). The columns are 40,
    ''' 40, 20, 30, 30, 30 and 50 units wide, 240 in all.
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
        y1 = X0 + 40
        text1 = "Story"
        ' Each cell is a box between x1 and y1, where y1 holds the right-edge x coordinate. Row i2
        ' spans from Y0-10-10*i2 down to Y0-20-10*i2, so each new row sits 10 units lower.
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


        ' Rows are grouped in the order of Story_name_withref, and within a story they follow the
        ' order of Listofer_Col. Rows whose story matches no entry are not drawn.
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
                    ' Dimensions are stored in hundredths of a metre and shown in metres to 3
                    ' decimals, so 40 is shown as 0.4.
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
                    ' A rectangular section gives count × B × D × H. Example: 2 columns of 40 × 50
                    ' cm, 300 cm high, give 2 × 0.4 × 0.5 × 3 = 1.2 m^3.
                    If (Listofer_Col(i, 27).ToUpper() = "RECTANGULAR") Or (Listofer_Col(i, 27).ToUpper() = "CONCRETE RECTANGULAR") Then
                        text1 = Math.Round(Val(Listofer_Col(i, 3)) * (Val(Listofer_Col(i, 4)) / 100 * (Val(Listofer_Col(i, 5)) / 100) * (Val(Listofer_Col(i, 6)) / 100)), 3)
                    ElseIf (Listofer_Col(i, 27).ToUpper() = "CIRCLE") Or (Listofer_Col(i, 27).ToUpper() = "CONCRETE CIRCLE") Then
                        ' A circular section uses column 4 as the diameter, and the factor is π/4.
                        ' Example: one column of D 50 cm and H 300 cm gives 0.7854 × 0.25 × 3 =
                        ' 0.589 m^3.
                        text1 = Math.Round(Val(Listofer_Col(i, 3)) * ((((Val(Listofer_Col(i, 4)) / 100) ^ 2) * 0.7853981633974483) * (Val(Listofer_Col(i, 6)) / 100)), 3)
                    End If

                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, x1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 10 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, y1, Y0 - 10 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * i2, 0, y1, Y0 - 20 - 10 * i2, 0)
                    Rst = CadApi.CadAddText2(Cad1.hDwg, text1, x1 + (y1 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * i2, 0, 7, 5, 0.8, 0, 0)
                    ' The total adds the rounded row figures, so it equals the sum of the values
                    ' shown in the table.
                    pi1 = pi1 + text1
                End If
            Next
        Next
        ' The total goes in one extra row under the last column only.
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
        ' The horizontal and vertical factors are applied separately. An empty or non-numeric box
        ' reads as 0 and collapses that axis.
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


            ' Each column is drawn as a line from columns 7 and 8 to columns 9 and 10, scaled the
            ' same way as the label.
            ent1 = CadApi.CadAddLine(Cad1.hDwg, (ColumnLine(i22, 7) * fscale1), (ColumnLine(i22, 8) * fscale2), 0, (ColumnLine(i22, 9) * fscale1), (ColumnLine(i22, 10) * fscale2), 0)
            CadApi.CadEntityPutColor(ent1, 52) 'point to point
        Next
    End Sub

    ''' <summary>
    ''' Adds one list entry per column row, made from columns 1 and 2 joined together. Duplicates
    ''' are kept.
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
    ''' Returns the mass per metre of a bar in kg/m, using a steel density of 7850 kg/m^3 on the bar
    ''' area. Example: 16 mm gives π × 0.016² / 4 × 7850 = 1.578.
    ''' </summary>
    Public Function Bar_Weight(ByVal Diameter_mm As Single) As Single
        Diameter_mm = Diameter_mm / 1000
        Dim v1, bar_w As Single
        v1 = 7850
        bar_w = Math.PI * (Diameter_mm ^ 2) / 4 * v1
        Return bar_w
    End Function
    ''' <summary>
    ''' Scales each listed layer by Sc about the origin, so entities that are not at the origin also
    ''' move. Example: Sc = 2 doubles every distance from (0,0,0).
    ''' </summary>
    Public Sub Scale1_beam(ByVal Sc As Single)
        CadApi.CadSetCurLayerByName(Cad1.hDwg, "0")
        ' Each layer is selected in full, scaled, and then deselected with 0 before the next layer
        ' is made current.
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
    ''' Same per-layer scaling for the column drawing. The current layer is left at ECD_col_axe
    ''' afterwards, so new entities go on that layer.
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

End Module
