Module tie_beam
    Public is_cross_intersection_tie As Boolean
    ''' <summary>
    ''' Line A is a segment and line B is an infinite line through B at angle teta, in degrees.
    ''' is_cross_intersection_tie is true only when the result lies within A's bounding box.
    ''' </summary>
    Function tow_line_intersection_tie(A_start As Point, A_end As Point, B As Point, teta As Double) As Point
        tow_line_intersection_tie = New Point
        is_cross_intersection_tie = False
        Dim ma As Double, mb As Double
        Dim xa As Double, ya As Double
        If A_start.X = A_end.X Then
            ' 1523 marks a vertical line. Slopes less than 0.000001 apart count as parallel, so
            ' the tangent's rounding error gives no far crossing.
            ma = 1523 ''line A is parallel to Y
        Else
            ma = (A_end.Y - A_start.Y) / (A_end.X - A_start.X)
        End If

        If Math.Abs(teta) = 90 Or Math.Abs(teta) = 270 Or Math.Abs(teta) = 450 Or Math.Abs(teta) = 630 Or Math.Abs(teta) = 810 Or Math.Abs(teta) = 990 Then
            mb = 1523 '; line B is parallel to Y 
        Else
            mb = Math.Tan(teta * 3.141592653589793 / 180)
        End If

        '; Check if the lines are parallel.
        If Math.Abs(ma - mb) < 0.000001 Then
            ' For parallel lines the function returns B and leaves the flag false.
            xa = B.X
            ya = B.Y
            tow_line_intersection_tie = New Point(xa, ya)
            Exit Function
        End If

        If ma = 1523 Or mb = 1523 Then
            If ma = 1523 Then
                xa = A_start.X
            ElseIf mb = 1523 Then
                xa = B.X
            End If
            If ma = 1523 Then
                ya = mb * xa - mb * B.X + B.Y
            ElseIf mb = 1523 Then
                ya = ma * xa - ma * A_start.X + A_start.Y
            End If
        Else
            '''supposing that the intersection point of a and b are open to infinite lines and they are not line
            xa = (ma * A_start.X - A_start.Y - mb * B.X + B.Y) / (ma - mb)
            ya = ma * xa - ma * A_start.X + A_start.Y
        End If
        ' Coordinates become whole numbers when the Point is built.
        tow_line_intersection_tie = New Point(xa, ya)
        If ((tow_line_intersection_tie.X >= Math.Min(A_start.X, A_end.X)) And (tow_line_intersection_tie.X <= Math.Max(A_start.X, A_end.X)) And (tow_line_intersection_tie.Y >= Math.Min(A_start.Y, A_end.Y)) And (tow_line_intersection_tie.Y <= Math.Max(A_start.Y, A_end.Y))) Then
            is_cross_intersection_tie = True
        End If

    End Function

    ''' <summary>
    ''' The line passes through the centre at line_teta, rounded to whole degrees. The discriminant
    ''' k is therefore never negative for a non-negative radius.
    ''' </summary>
    Public Function circle_line_intersection_tie(ByVal center_point As Point, ByVal line_teta As Double, ByVal Circle_radius As Single, ByVal output_Type As String)
        Dim a As Double, b As Double, c As Double, d As Double, e As Double, h As Double, i As Double, j As Double, k As Double
        line_teta = Math.Round(line_teta, 0)
        a = Circle_radius
        b = center_point.X
        c = center_point.Y
        Dim x1_s As Double, y1_s As Double
        x1_s = center_point.X
        y1_s = center_point.Y
        ''الف. معادله دايره با مركز نقطه شروع
        If Math.Abs(line_teta) = 90 Or Math.Abs(line_teta) = 270 Or Math.Abs(line_teta) = 450 Or Math.Abs(line_teta) = 630 Or Math.Abs(line_teta) = 810 Then
            ' Both points are stored in DrawM1 whatever output_Type is. Any type other than "P1"
            ' or "P2" returns 0.
            DrawM1.x1_s_intersection = x1_s
            DrawM1.y1_s_intersection = y1_s + a
            DrawM1.x2_s_intersection = x1_s
            DrawM1.y2_s_intersection = y1_s - a
        ElseIf line_teta = 0 Then
            DrawM1.x1_s_intersection = x1_s + a
            DrawM1.y1_s_intersection = y1_s
            DrawM1.x2_s_intersection = x1_s - a
            DrawM1.y2_s_intersection = y1_s
        Else
            ''ب. معادله خط گذرنده از نقاط شروع و پايان:

            d = Math.Tan(line_teta * (Math.PI / 180))
            e = -d * x1_s + y1_s

            ''ج. از حل دو معادله الف و ب نتايج زير حاصل مي شود:

            h = 1 + d ^ 2
            i = 2 * d * (e - c) - 2 * b
            j = b ^ 2 + (e - c) ^ 2 - a ^ 2

            ''نقاط برخورد دايره متحرک با خط شماره دو که از نقاط ازاد بدست اورده شده اند به صورت زير هستند:

            k = i ^ 2 - 4 * h * j
            ' For centre (0,0), radius 5 and angle 45, k is 200, giving P1 (3.54,3.54) and P2
            ' (-3.54,-3.54).
            DrawM1.x1_s_intersection = (-i + Math.Sqrt(k)) / (2 * h)
            DrawM1.y1_s_intersection = d * DrawM1.x1_s_intersection + e ' y start
            DrawM1.x2_s_intersection = (-i - Math.Sqrt(k)) / (2 * h)
            DrawM1.y2_s_intersection = d * DrawM1.x2_s_intersection + e ' y end
        End If

        Select Case output_Type
            Case "P1"
                Return New Point(DrawM1.x1_s_intersection, DrawM1.y1_s_intersection)
            Case "P2"
                Return New Point(DrawM1.x2_s_intersection, DrawM1.y2_s_intersection)
            Case Else
                Return 0
        End Select
    End Function

    Function length_line_tie(P1 As Point, P2 As Point) As Double
        ' For (0,0) to (3,4) this gives 5.
        Return Math.Sqrt((P2.Y - P1.Y) ^ 2 + (P2.X - P1.X) ^ 2)
    End Function
End Module
