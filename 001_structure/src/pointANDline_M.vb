''' <summary>
''' Plane-geometry helpers on integer points: a rounded distance between two points, and the
''' crossing of two lines. Line A is always given by two points; line B is given either by two
''' points or by a point and an angle in degrees. Both intersection functions turn each line into a
''' slope, using 1523 as the slope of a vertical line, then solve the point-slope equations and
''' round the crossing to whole coordinates. Each first clears the shared flag
''' tie_beam.is_cross_intersection_tie and then may set it, so a caller must read the flag right
''' after the call.
''' </summary>
Module pointANDline_M

    ''' <summary>
    ''' Euclidean distance rounded to two decimals: (0,0) to (3,4) gives 5, and (0,0) to (1,1) gives
    ''' 1.41.
    ''' </summary>
    Public Function Length_two_point(ByVal P1 As Point, ByVal P2 As Point) As Double
        Dim X1 As Double = P1.X
        Dim Y1 As Double = P1.Y
        Dim X2 As Double = P2.X
        Dim Y2 As Double = P2.Y
        Dim DeltaX As Double = X2 - X1
        Dim DeltaY As Double = Y2 - Y1
        Return Math.Round(Math.Sqrt(Math.Pow(DeltaY, 2) + Math.Pow(DeltaX, 2)), 2)
    End Function

    Function tow_line_intersection(ByVal A_start As Point, ByVal A_end As Point, ByVal B_start As Point, ByVal B_end As Point) As Point
        Dim CrossPoint As Point = New Point
        CrossPoint = Nothing
        ' The flag is cleared first so that a previous call's result never carries over, including
        ' through the early return below.
        tie_beam.is_cross_intersection_tie = False
        Dim slope_A As Double

        If A_start.X = A_end.X Then
            slope_A = 1523
        Else
            ' The slope is compared unrounded, so only equal slopes count as parallel.
            slope_A = (A_end.Y - A_start.Y) / (A_end.X - A_start.X)
        End If


        Dim slope_B As Double

        If B_start.X = B_end.X Then
            slope_B = 1523
        Else
            slope_B = (B_end.Y - B_start.Y) / (B_end.X - B_start.X)
        End If


        ' Lines with equal slopes have no single crossing, so the fixed point (777666, 777666) is
        ' returned and the flag stays False.
        If slope_A = slope_B Then
            Dim x As Double = 777666
            Dim y As Double = 777666
            CrossPoint = New Point(CInt(x), CInt(y))
            Return CrossPoint
        End If

        ' A vertical line fixes x, and y then comes from the other line's point-slope form y = m(x
        ' - x0) + y0.
        If (slope_A = 1523) Or (slope_B = 1523) Then

            If slope_A = 1523 Then 'A_Vertical_line
                Dim x4 As Double = A_start.X
                Dim y4 As Double = slope_B * x4 - slope_B * B_start.X + B_start.Y
                CrossPoint = New Point(CInt(x4), CInt(y4))
            ElseIf slope_B = 1523 Then 'B_Vertical_line
                Dim x3 As Double = B_start.X
                Dim y3 As Double = slope_A * x3 - slope_A * A_start.X + A_start.Y
                CrossPoint = New Point(CInt(x3), CInt(y3))

            End If

        Else
            ' Setting both point-slope forms equal gives x. For A (0,0)-(10,10) and B
            ' (0,10)-(10,0), with slopes 1 and -1, x = (0 - 0 + 0 + 10) / 2 = 5 and y = 5.
            Dim x2 As Double = (slope_A * A_start.X - A_start.Y - slope_B * B_start.X + B_start.Y) / (slope_A - slope_B)
            Dim y2 As Double = slope_A * x2 - slope_A * A_start.X + A_start.Y
            CrossPoint = New Point(CInt(x2), CInt(y2))
        End If


        ' The test uses the rounded point and only A's bounding box. In the example, (5,5) lies
        ' within 0..10, so the flag becomes True; B's extent is not checked.
        If ((CrossPoint.X >= Math.Min(A_start.X, A_end.X)) And (CrossPoint.X <= Math.Max(A_start.X, A_end.X)) And
                (CrossPoint.Y >= Math.Min(A_start.Y, A_end.Y)) And (CrossPoint.Y <= Math.Max(A_start.Y, A_end.Y))) Then
            tie_beam.is_cross_intersection_tie = True
        End If

        Return CrossPoint
    End Function

    ''' <summary>
    ''' Line B passes through point B at angle teta in degrees, measured the way Math.Tan reads it
    ''' after conversion to radians.
    ''' </summary>
    Public Function tow_line_intersection_teta(ByVal A_start As Point, ByVal A_end As Point, ByVal B As Point, ByVal teta As Double) As Point
        Dim CrossPoint As Point = New Point
        CrossPoint = Nothing
        tie_beam.is_cross_intersection_tie = False
        Dim slope_A As Double

        If A_start.X = A_end.X Then
            slope_A = 1523
        Else
            slope_A = (A_end.Y - A_start.Y) / (A_end.X - A_start.X)
        End If


        Dim slope_B As Double

        ' The tangent of these exact angles is finite in floating point, so they are mapped to the
        ' vertical marker by hand; teta 45 gives a slope of about 1.
        If (Math.Abs(teta) = 90) Or (Math.Abs(teta) = 270) Or (Math.Abs(teta) = 450) Then
            slope_B = 1523
        Else
            slope_B = Math.Tan(teta * Math.PI / 180)
        End If


        ' When the slopes are less than 0.000001 apart this returns B itself, and the flag stays
        ' False.
        If Math.Abs(slope_A - slope_B) < 0.000001 Then
            Dim x As Double = B.X
            Dim y As Double = B.Y
            CrossPoint = New Point(CInt(x), CInt(y))
            Return CrossPoint
        End If

        If (slope_A = 1523) Or (slope_B = 1523) Then

            If (slope_A = 1523) Then 'A_Vertical_line
                Dim x4 As Double = A_start.X
                Dim y4 As Double = slope_B * x4 - slope_B * B.X + B.Y
                CrossPoint = New Point(CInt(x4), CInt(y4))
            ElseIf slope_B = 1523 Then 'B_Vertical_line
                Dim x3 As Double = B.X
                Dim y3 As Double = slope_A * x3 - slope_A * A_start.X + A_start.Y
                CrossPoint = New Point(CInt(x3), CInt(y3))

            End If

        Else
            ' This is the same solution as in tow_line_intersection, with B as the known point on
            ' the second line.
            Dim x2 As Double = (slope_A * A_start.X - A_start.Y - slope_B * B.X + B.Y) / (slope_A - slope_B)
            Dim y2 As Double = slope_A * x2 - slope_A * A_start.X + A_start.Y
            CrossPoint = New Point(CInt(x2), CInt(y2))
        End If


        ' As above, only the rounded crossing within segment A's bounding box sets the flag.
        If ((CrossPoint.X >= Math.Min(A_start.X, A_end.X)) And (CrossPoint.X <= Math.Max(A_start.X, A_end.X)) And
                (CrossPoint.Y >= Math.Min(A_start.Y, A_end.Y)) And (CrossPoint.Y <= Math.Max(A_start.Y, A_end.Y))) Then
            tie_beam.is_cross_intersection_tie = True
        End If

        Return CrossPoint
    End Function
End Module
