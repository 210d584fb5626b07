' Offsets a closed polygon by a given distance. The caller loads vertices 1 to n_vertex_offset
' into P_M_offset, sets n_vertex_offset, calls g with the distance and reads the result from
' P_In_offset. For each vertex, line_equation builds lines parallel to the two adjacent edges on
' both sides, intersects them and keeps two candidate corners. g then reorders the candidates so
' neighbouring corners stay on one side of each edge, and keeps the set whose polygon encloses
' less area than the input. The helpers share module arrays and pass results through ptemp and
' DrawM1, so each call overwrites what the previous call left there.
Option Strict Off
Option Explicit On

Module offset
    Public n_vertex_offset As Integer
    ''' <summary>
    ''' P_In_offset(i) holds the offset corner for vertex i + 1 of P_M_offset, so
    ''' P_In_offset(n_vertex_offset) belongs to vertex 1.
    ''' </summary>
    Public P_In_offset(99) As XY
    Public P_M_offset(99) As XY
    Dim P_tempIn(99), P_tempOut(99) As XY
    Dim ptemp(5) As XY
    Dim P_out(99) As XY
    Public Structure XY
        Dim X As Double
        Dim Y As Double
    End Structure

    ''' <summary>
    ''' Zeroes slots 1 to 99 of the offset buffers before a new polygon. The routines here never
    ''' read or write slot 0.
    ''' </summary>
    Public Sub clear_offset_data()
        For i = 1 To 99
            P_M_offset(i).X = 0
            P_M_offset(i).Y = 0
            P_tempIn(i).X = 0
            P_tempOut(i).X = 0
            P_In_offset(i).X = 0
            P_out(i).Y = 0
            P_In_offset(i).Y = 0
            P_out(i).Y = 0
            P_tempIn(i).Y = 0
            P_tempOut(i).Y = 0
        Next i
    End Sub

    Private Sub temp_clear()
        For i = 1 To 5
            ptemp(i).X = 0
            ptemp(i).Y = 0
        Next i
    End Sub


    ''' <summary>
    ''' n_vertex_offset can be at most 97, because slots n + 1 and n + 2 receive copies of vertices
    ''' 1 and 2. Those copies let every vertex i see the wrapped edge pair (i, i + 1, i + 2).
    ''' </summary>
    Public Sub g(ByVal offset_dist As Single)
        P_M_offset(n_vertex_offset + 1).X = P_M_offset(1).X
        P_M_offset(n_vertex_offset + 1).Y = P_M_offset(1).Y
        P_M_offset(n_vertex_offset + 2).X = P_M_offset(2).X
        P_M_offset(n_vertex_offset + 2).Y = P_M_offset(2).Y
        ' P_tempIn(i) and P_tempOut(i) get the two corners line_equation kept at vertex i + 1, in
        ' the order it found them, not yet sorted by side.
        For i = 1 To n_vertex_offset
            line_equation(P_M_offset(i).X, P_M_offset(i).Y, P_M_offset(i + 1).X, P_M_offset(i + 1).Y, P_M_offset(i + 1).X, P_M_offset(i + 1).Y, P_M_offset(i + 2).X, P_M_offset(i + 2).Y, offset_dist)
            P_tempIn(i).X = ptemp(1).X
            P_tempIn(i).Y = ptemp(1).Y
            P_tempOut(i).X = ptemp(2).X
            P_tempOut(i).Y = ptemp(2).Y
        Next
        Dim P0, P1, P2, P3, Pintersection As Point
        Dim P11, P22 As XY
        ' If the line through P_tempIn(i) and P_tempIn(i + 1) meets edge (i + 1, i + 2) within
        ' that edge's bounding box, the two corners are taken to lie on opposite sides of the
        ' edge. The pair at i + 1 is then swapped so it follows P_tempIn(i). Parallel lines give
        ' (11111, 11111), which fails the box test unless the edge reaches that point.
        For i = 1 To n_vertex_offset - 1
            P1.X = P_M_offset(i + 1).X
            P1.Y = P_M_offset(i + 1).Y
            P2.X = P_M_offset(i + 2).X
            P2.Y = P_M_offset(i + 2).Y
            P0.X = P_tempIn(i).X
            P0.Y = P_tempIn(i).Y
            P3.X = P_tempIn(i + 1).X
            P3.Y = P_tempIn(i + 1).Y
            Pintersection = intersection_lines_altitude(P1, P2, P0, P3)
            If Pintersection.X >= Math.Min(P1.X, P2.X) And Pintersection.X <= Math.Max(P1.X, P2.X) And Pintersection.Y >= Math.Min(P1.Y, P2.Y) And Pintersection.Y <= Math.Max(P1.Y, P2.Y) Then
                P11 = P_tempOut(i + 1)
                P22 = P_tempIn(i + 1)
                P_tempIn(i + 1) = P11
                P_tempOut(i + 1) = P22
            End If
        Next
        ' The areas are stored as Integer, so both are rounded to whole units before comparing.
        ' For example, 10.4 and 10.2 both become 10, the test fails, and the Out set is chosen.
        Dim area_tempIn, area_tempOut As Integer
        ' area_2 measures the input polygon, so the test asks whether the In set encloses less
        ' than the input shape. A 2 by 2 square offset by 0.5 gives an In area of 1 if those
        ' corners lie inside, which is less than 4, so P_tempIn is kept.
        area_tempIn = Math.Abs(area_1(n_vertex_offset))
        area_tempOut = Math.Abs(area_2(n_vertex_offset))
        If area_tempIn < area_tempOut Then
            For i = 1 To n_vertex_offset
                P_In_offset(i) = P_tempIn(i)
            Next i
        Else
            For i = 1 To n_vertex_offset
                P_In_offset(i) = P_tempOut(i)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Shoelace formula over P_tempIn(1..n), closing from vertex n back to 1. The sign follows
    ''' vertex order, hence the Math.Abs in g. For (0,0), (2,0), (2,2), (0,2) the cross terms are 0,
    ''' 4 and 4 with a closing term of 0, giving 8 / 2 = 4.
    ''' </summary>
    Private Function area_1(ByVal n_vertex_polygon As Double) As Double
        Dim sum_area As Double
        Dim xvertex_offset(999) As Double
        Dim yvertex_offset(999) As Double

        For i As Integer = 1 To n_vertex_polygon - 1
            xvertex_offset(i) = P_tempIn(i).X
            yvertex_offset(i) = P_tempIn(i).Y
            xvertex_offset(i + 1) = P_tempIn(i + 1).X
            yvertex_offset(i + 1) = P_tempIn(i + 1).Y
            sum_area = sum_area + xvertex_offset(i) * yvertex_offset(i + 1) - yvertex_offset(i) * xvertex_offset(i + 1)
        Next

        sum_area = sum_area + xvertex_offset(n_vertex_polygon) * yvertex_offset(1) - _
            yvertex_offset(n_vertex_polygon) * xvertex_offset(1)
        sum_area = sum_area / 2.0

        area_1 = sum_area

    End Function

    ''' <summary>
    ''' Same shoelace sum as area_1, but over the input vertices in P_M_offset.
    ''' </summary>
    Private Function area_2(ByVal n_vertex_polygon As Double) As Double
        Dim sum_area As Double
        Dim xvertex_offset(999) As Double
        Dim yvertex_offset(999) As Double

        For i As Integer = 1 To n_vertex_polygon - 1
            xvertex_offset(i) = P_M_offset(i).X
            yvertex_offset(i) = P_M_offset(i).Y
            xvertex_offset(i + 1) = P_M_offset(i + 1).X
            yvertex_offset(i + 1) = P_M_offset(i + 1).Y
            sum_area = sum_area + xvertex_offset(i) * yvertex_offset(i + 1) - yvertex_offset(i) * xvertex_offset(i + 1)
        Next

        sum_area = sum_area + xvertex_offset(n_vertex_polygon) * yvertex_offset(1) - _
            yvertex_offset(n_vertex_polygon) * xvertex_offset(1)
        sum_area = sum_area / 2.0
        area_2 = sum_area
    End Function

    ''' <summary>
    ''' Finds the two offset corners at the vertex shared by edge (x1,y1)-(x2,y2) and edge
    ''' (x3,y3)-(x4,y4), as g passes them, and leaves those corners in ptemp(1) and ptemp(2).
    ''' </summary>
    Private Sub line_equation(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal x3 As Single, ByVal y3 As Single, ByVal x4 As Single, ByVal y4 As Single, ByVal offset_dist As Single)
        Call temp_clear()
        Dim m1 As Double, m2 As Double
        Dim Am, Bm, Cm, Dm, An, Bn, Cn, Dn As Double

        Dim p0, p1, p2, p3 As Point


        ' Rounding to two decimals makes edges that differ only past the second decimal count as
        ' exactly vertical or horizontal in the equality tests below.
        p0.X = Math.Round(Val(x1), 2) : p0.Y = Math.Round(Val(y1), 2)
        p1.X = Math.Round(Val(x2), 2) : p1.Y = Math.Round(Val(y2), 2)
        p2.X = Math.Round(Val(x3), 2) : p2.Y = Math.Round(Val(y2), 2)
        p3.X = Math.Round(Val(x4), 2) : p3.Y = Math.Round(Val(y4), 2)
        x1 = Math.Round(Val(x1), 2) : y1 = Math.Round(Val(y1), 2)
        x2 = Math.Round(Val(x2), 2) : y2 = Math.Round(Val(y2), 2)
        x3 = Math.Round(Val(x3), 2) : y3 = Math.Round(Val(y3), 2)
        x4 = Math.Round(Val(x4), 2) : y4 = Math.Round(Val(y4), 2)

        ' (Cm, Dm) and (Am, Bm) are the two points at offset_dist from the first edge's start, one
        ' on each side of it. (Cn, Dn) and (An, Bn) are the same for the second edge's start. Each
        ' offset line passes through one of these points with its edge's slope.
        Cm = circle_line_intersection_start_offset(x1, y1, x2, y2, offset_dist, "x1")
        Dm = circle_line_intersection_start_offset(x1, y1, x2, y2, offset_dist, "y1")
        Am = circle_line_intersection_start_offset(x1, y1, x2, y2, offset_dist, "x2")
        Bm = circle_line_intersection_start_offset(x1, y1, x2, y2, offset_dist, "y2")
        Cn = circle_line_intersection_start_offset(x3, y3, x4, y4, offset_dist, "x1")
        Dn = circle_line_intersection_start_offset(x3, y3, x4, y4, offset_dist, "y1")
        An = circle_line_intersection_start_offset(x3, y3, x4, y4, offset_dist, "x2")
        Bn = circle_line_intersection_start_offset(x3, y3, x4, y4, offset_dist, "y2")


        ' 1523 marks a vertical slope. tow_line_intersection checks for this exact value, so the
        ' two must stay in step.
        If x1 = x2 Then
            m1 = 1523
        ElseIf y1 = y2 Then
            m1 = 0
        Else
            m1 = (y2 - y1) / (x2 - x1)
        End If
        If x3 = x4 Then
            m2 = 1523
        ElseIf y3 = y4 Then
            m2 = 0
        Else
            m2 = (y4 - y3) / (x4 - x3)
        End If

        Dim P11, P12, P21, P22, Pinter1 As Point
        ' Four candidate corners, one for each pairing of sides. P11 joins the first-point sides
        ' of both edges and P21 joins the second-point sides, while P12 and P22 are the mixed
        ' pairs.
        P11.X = tow_line_intersection(Cm, Dm, m1, Cn, Dn, m2).X
        P11.Y = tow_line_intersection(Cm, Dm, m1, Cn, Dn, m2).Y
        P12.X = tow_line_intersection(Cm, Dm, m1, An, Bn, m2).X
        P12.Y = tow_line_intersection(Cm, Dm, m1, An, Bn, m2).Y
        P21.X = tow_line_intersection(Am, Bm, m1, An, Bn, m2).X
        P21.Y = tow_line_intersection(Am, Bm, m1, An, Bn, m2).Y
        P22.X = tow_line_intersection(Am, Bm, m1, Cn, Dn, m2).X
        P22.Y = tow_line_intersection(Am, Bm, m1, Cn, Dn, m2).Y

        ' Each test intersects the line through two candidates with an input edge and asks whether
        ' the hit lies within that edge's bounding box. The resulting flag is shared by both
        ' candidates the line joins.
        Pinter1 = intersection_lines_altitude(p0, p1, P12, P21)
        Dim s11, s12, s21, s22 As Boolean
        If Pinter1.X >= Math.Min(p1.X, p0.X) And Pinter1.X <= Math.Max(p1.X, p0.X) And Pinter1.Y >= Math.Min(p1.Y, p0.Y) And Pinter1.Y <= Math.Max(p1.Y, p0.Y) Then
            s12 = True
            s21 = True
        Else
            s12 = False : s21 = False
        End If

        Pinter1 = intersection_lines_altitude(p0, p1, P11, P22)
        If Pinter1.X >= Math.Min(p1.X, p0.X) And Pinter1.X <= Math.Max(p1.X, p0.X) And Pinter1.Y >= Math.Min(p1.Y, p0.Y) And Pinter1.Y <= Math.Max(p1.Y, p0.Y) Then
            s11 = True
            s22 = True
        Else
            s11 = False : s22 = False
        End If

        Pinter1 = intersection_lines_altitude(p2, p3, P11, P12)
        Dim s111, s112, s221, s222 As Boolean
        If Pinter1.X >= Math.Min(p3.X, p2.X) And Pinter1.X <= Math.Max(p3.X, p2.X) And Pinter1.Y >= Math.Min(p3.Y, p2.Y) And Pinter1.Y <= Math.Max(p3.Y, p2.Y) Then
            s112 = True
            s221 = True
        Else
            s112 = False : s221 = False
        End If

        Pinter1 = intersection_lines_altitude(p2, p3, P21, P22)
        If Pinter1.X >= Math.Min(p3.X, p2.X) And Pinter1.X <= Math.Max(p3.X, p2.X) And Pinter1.Y >= Math.Min(p3.Y, p2.Y) And Pinter1.Y <= Math.Max(p3.Y, p2.Y) Then
            s111 = True
            s222 = True
        Else
            s111 = False : s222 = False
        End If

        Dim tem1, tem2 As Point
        tem1.X = 47587496 : tem1.Y = 54547874
        ' A candidate is kept when its test against the first edge and its test against the second
        ' edge agree. tem1's X starts at a marker meaning empty, so the first kept candidate fills
        ' tem1 and any later ones overwrite tem2. If only one candidate is kept, tem2 stays (0,
        ' 0), and if none is kept, tem1 keeps the marker coordinates.
        If (s112 = False And s11 = False) Or (s112 = True And s11 = True) Then
            If tem1.X = 47587496 Then
                tem1 = P11
            Else
                tem2 = P11
            End If
        End If

        If (s12 = False And s221 = False) Or (s12 = True And s221 = True) Then
            If tem1.X = 47587496 Then
                tem1 = P12
            Else
                tem2 = P12
            End If
        End If

        If (s21 = False And s111 = False) Or (s21 = True And s111 = True) Then
            If tem1.X = 47587496 Then
                tem1 = P21
            Else
                tem2 = P21
            End If
        End If

        If (s22 = False And s222 = False) Or (s22 = True And s222 = True) Then
            If tem1.X = 47587496 Then
                tem1 = P22
            Else
                tem2 = P22
            End If
        End If

        ptemp(1).X = tem1.X : ptemp(1).Y = tem1.Y
        ptemp(2).X = tem2.X : ptemp(2).Y = tem2.Y
    End Sub

    ''' <summary>
    ''' Intersects the infinite lines AB and CD. Parallel or degenerate lines, where yd0 * xd equals
    ''' yd * xd0 (this also covers A = B), return (11111, 11111). Past that test, if AB is vertical
    ''' then CD cannot be, so yd / xd never divides by zero, and the same holds the other way round.
    ''' </summary>
    Private Function intersection_lines_altitude(ByVal A As Point, ByVal B As Point, ByVal C As Point, ByVal D As Point) As Point
        Dim M1 As Point
        Dim m1dbl, m2dbl As Double
        Dim yd0, xd0, yd, xd As Double

        yd0 = B.Y - A.Y
        xd0 = B.X - A.X
        yd = D.Y - C.Y
        xd = D.X - C.X

        If yd0 * xd = yd * xd0 Then
            ' trường hợp 2 đường thẳng song song
            M1 = New Point(11111, 11111)
            intersection_lines_altitude = M1

        ElseIf A.X = B.X Or C.X = D.X Then

            ' PT đường thẳng có vector chỉ phương (a,b) là (x-x0)/a=(y-y0)/b với (x0,y0) nằm trên đường thẳng đó

            If A.X = B.X Then
                Dim x_d As Double = A.X
                Dim y_d As Double = C.Y + (yd / xd) * (x_d - C.X)
                M1 = New Point(x_d, y_d)
                intersection_lines_altitude = M1


            ElseIf C.X = D.X Then
                Dim x_d As Double = C.X
                Dim y_d As Double = A.Y + (yd0 / xd0) * (x_d - A.X)
                M1 = New Point(x_d, y_d)
                intersection_lines_altitude = M1

            Else
                ' trường hợp 2 đường thẳng song song hoặc trùng nhau thì bỏ qua
            End If

        Else
            ' Tung do giao diem
            ' PT đường thẳng có vector chỉ phương (a,b) là (x-x0)/a=(y-y0)/b với (x0,y0) nằm trên đường thẳng đó


            Dim x_d As Double = ((C.Y - A.Y) * xd0 * xd + yd0 * xd * A.X - yd * xd0 * C.X) / (yd0 * xd - yd * xd0)
            ' x_d comes from equating both slope forms and clearing the denominators xd0 and xd.
            ' For A(0,0), B(2,2), C(0,2), D(2,0) the denominator is 2*2 - (-2)*2 = 8 and the
            ' numerator is 8, so x_d = 1 and y_d = 1.
            Dim y_d As Double = A.Y + (yd0 / xd0) * (x_d - A.X)


            M1 = New Point(x_d, y_d)
            intersection_lines_altitude = M1

        End If

    End Function

    ''' <summary>
    ''' Intersects the line through (Ax, Ay) with slope m1 and the line through (Bx, By) with slope
    ''' m2, where 1523 marks a vertical line. Equal slopes return (Bx, By) unchanged. For slope 1
    ''' through (0,0) and slope -1 through (0,2), x = (0 - 0 - 0 + 2) / 2 = 1 and y = 1.
    ''' </summary>
    Private Function tow_line_intersection(ByVal Ax As Double, ByVal Ay As Double, ByVal m1 As Single, ByVal Bx As Double, ByVal By As Double, ByVal m2 As Single) As Point
        Dim M As Point
        Dim x As Double, y As Double
        M = New Point(x, y)

        If m1 = m2 Then
            x = Bx
            y = By
            M = New Point(x, y)
            tow_line_intersection = M
        ElseIf m1 = 1523 Or m2 = 1523 Then

            If m1 = 1523 Then
                x = Ax
                y = m2 * x - m2 * Bx + By
                M = New Point(x, y)
                tow_line_intersection = M
            ElseIf m2 = 1523 Then
                x = Bx
                y = m1 * x - m1 * Ax + Ay
                M = New Point(x, y)
                tow_line_intersection = M
            Else
            End If
        Else
            x = (m1 * Ax - Ay - m2 * Bx + By) / (m1 - m2)
            y = m1 * x - m1 * Ax + Ay
            M = New Point(x, y)
            tow_line_intersection = M
        End If

    End Function

    ''' <summary>
    ''' Returns one coordinate of the two points at offset_distance from (x1, y1) along the
    ''' perpendicular to the segment. output_Type x1, y1, x2 or y2 picks the coordinate, and any
    ''' other key returns 0. Both points are recomputed and stored in DrawM1 on every call. For a
    ''' positive distance, point 1 has the larger x, or the larger y for a horizontal segment, so
    ''' which side comes first depends on coordinates alone.
    ''' </summary>
    Private Function circle_line_intersection_start_offset(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal offset_distance As Single, ByVal output_Type As String)

        Dim r As Double = offset_distance
        Dim c1 As Double = x1
        Dim c2 As Double = y1
        Dim a As Double
        Dim b As Double
        Dim a1 As Double
        Dim b1 As Double
        Dim c As Double


        If x1 = x2 Then
            DrawM1.x1_s_intersection = x1 + r
            DrawM1.y1_s_intersection = y1
            DrawM1.x2_s_intersection = x1 - r
            DrawM1.y2_s_intersection = y1
        ElseIf y1 = y2 Then
            DrawM1.x1_s_intersection = x1
            DrawM1.y1_s_intersection = y1 + r
            DrawM1.x2_s_intersection = x1
            DrawM1.y2_s_intersection = y1 - r

        Else

            ' Substituting the perpendicular y = a x + b into the circle (x - c1)^2 + (y - c2)^2 =
            ' r^2 gives a1 x^2 + b1 x + c = 0. That line passes through the centre, so deta is
            ' positive for any nonzero r. For segment (0,0)-(2,2) with r = √2: a = -1, b = 0, a1 =
            ' 2, b1 = 0, c = -2 and deta = 16, so the points are (1, -1) and (-1, 1).
            a = (y2 - y1) / (x2 - x1)
            a = -1 / a
            b = -a * x1 + y1
            a1 = 1 + a ^ 2
            b1 = 2 * a * (b - c2) - 2 * c1
            c = c1 ^ 2 + (b - c2) ^ 2 - r ^ 2
            ' tính tìm giá trị deta 
            Dim deta As Double = b1 ^ 2 - 4 * a1 * c
            ' tính tìm điểm A, B
            DrawM1.x1_s_intersection = (-b1 + Math.Sqrt(deta)) / (2 * a1)
            DrawM1.y1_s_intersection = a * DrawM1.x1_s_intersection + b
            DrawM1.x2_s_intersection = (-b1 - Math.Sqrt(deta)) / (2 * a1)
            DrawM1.y2_s_intersection = a * DrawM1.x2_s_intersection + b

        End If
        Select Case output_Type
            Case "x1"
                circle_line_intersection_start_offset = DrawM1.x1_s_intersection
            Case "y1"
                circle_line_intersection_start_offset = DrawM1.y1_s_intersection
            Case "x2"
                circle_line_intersection_start_offset = DrawM1.x2_s_intersection
            Case "y2"
                circle_line_intersection_start_offset = DrawM1.y2_s_intersection
            Case Else
                circle_line_intersection_start_offset = 0
        End Select
    End Function

End Module
