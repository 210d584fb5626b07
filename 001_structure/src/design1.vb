' Pulls design results out of the text lines in TxtL and rebar definitions out of E2kL, and stores
' per-member values into numbered columns of ColumnLine and BeamLine. design1_load_data runs the
' steps in a fixed order, because later steps read columns that earlier ones wrote. Each table
' reader finds a header line whose first word is "ETABS" and whose line two below holds a title
' spelled in single letters. It ends the section at the next line carrying an "ETABS" word, splits
' the rows into the shared Txtw grid and then scans that grid for each member. The readers all
' reuse i1F, i2E and Txtw, so each reader's rows must be consumed before the next reader runs.
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.Application

''' <summary>
''' The routines read and write state kept outside this module: TxtL/Ntxt, E2kL/Ne2k, the Txtw and
''' E2kw grids, the section bounds i1F and i2E, ColumnLine/nCol and BeamLine/nBeam. Every loop over
''' members starts at index 1.
''' </summary>
Module design1

    ''' <summary>
    ''' Runs the readers and checks in sequence, writing a timestamped line to Filepath1.ListLog
    ''' before each and selecting that last item so the list scrolls to it. Nothing here catches
    ''' exceptions, so an exception thrown from a step without its own Try block stops the rest of
    ''' the sequence.
    ''' </summary>
    Sub design1_load_data()
        Filepath1.ListLog.Items.Add("loading concrete column design ..." & currenttime())
        Filepath1.ListLog.SelectedIndex = Filepath1.ListLog.Items.Count - 1
        Conc_col_Design()

        Filepath1.ListLog.Items.Add("loading concrete column check ..." & currenttime())
        Filepath1.ListLog.SelectedIndex = Filepath1.ListLog.Items.Count - 1
        Conc_col_Check()

        Filepath1.ListLog.Items.Add("loading column sap2000 ..." & currenttime())
        Filepath1.ListLog.SelectedIndex = Filepath1.ListLog.Items.Count - 1
        ' Must follow both column readers. It lowers column 26 where they left it equal to column
        ' 23, then copies columns 5 and 6 across columns sharing columns 7 and 8.
        CONC_COL_sap_H0H1()

        Filepath1.ListLog.Items.Add("loading beam design ..." & currenttime())
        Filepath1.ListLog.SelectedIndex = Filepath1.ListLog.Items.Count - 1
        Conc_Beam_Design1()

        Filepath1.ListLog.Items.Add("loading beam xy ..." & currenttime())
        Filepath1.ListLog.SelectedIndex = Filepath1.ListLog.Items.Count - 1
        Beamxy()

        Filepath1.ListLog.Items.Add("loading beam sap2000 ..." & currenttime())
        Filepath1.ListLog.SelectedIndex = Filepath1.ListLog.Items.Count - 1
        ' Needs columns 22 and 23 from Conc_Beam_Design1 and replaces their edge values.
        CONC_BEAM_sap_H0H1()

        Filepath1.ListLog.Items.Add("loading beam intersection ..." & currenttime())
        Filepath1.ListLog.SelectedIndex = Filepath1.ListLog.Items.Count - 1
        Check_Beam_Tudeli()

        Filepath1.ListLog.Items.Add("loading column middle story ..." & currenttime())
        Filepath1.ListLog.SelectedIndex = Filepath1.ListLog.Items.Count - 1
        Check_col_Nimtabaghe()

        Filepath1.ListLog.Items.Add("loading beam design rebar ..." & currenttime())
        Filepath1.ListLog.SelectedIndex = Filepath1.ListLog.Items.Count - 1
        Conc_Beam_Design2()

        Filepath1.ListLog.Items.Add("loading rebar definition ..." & currenttime())
        Filepath1.ListLog.SelectedIndex = Filepath1.ListLog.Items.Count - 1
        ' Rebar_Def turns rebar names in ColumnLine columns 21 and 31 into numbers, and
        ' Rebar_Patern1 then divides by column 21. Swapping these two calls would leave a name
        ' where a number is converted, and Rebar_Patern1's Try block would end at the first such
        ' row.
        Rebar_Def()

        Filepath1.ListLog.Items.Add("loading rebar patern ..." & currenttime())
        Filepath1.ListLog.SelectedIndex = Filepath1.ListLog.Items.Count - 1
        Rebar_Patern1()

    End Sub

    ''' <summary>
    ''' Reads the column design table and, for every column row marked DESIGN in column 22, scans
    ''' the table rows whose key words equal that column's key. It stores the smallest and largest
    ''' value of one word position in columns 25 and 26, and the largest of the next position in
    ''' column 27. Column 28 gets the larger of two further positions, maximised over the matching
    ''' rows.
    ''' </summary>
    Public Sub Conc_col_Design()
        Try
            ' TxtArr1 receives the words of a line at positions from 1 upward and is not cleared
            ' between lines, so a position beyond the current line's word count still holds a word
            ' from an earlier line.
            Dim TxtArr1(999) As String
            Dim TxtArr2() As String
            Dim Nexplode As Object = ""
            Dim str As String
            Dim MaximumWords As Integer = 0
            Dim Words As Integer
            Dim j As Integer
            Dim J1 As Integer
            Dim J2 As Integer
            Dim rowline As Integer
            Dim GhotrC As Single
            Dim MaxM2P As Single
            Dim MaxM3P As Single
            Dim AsMaxP As Single

            Dim tabname As String
            Dim ReadeDown As Boolean

            ' i1F takes the first line whose first word is "ETABS" and whose title line, two lines
            ' below, has the expected single letters at fixed word positions. If none matches, i1F
            ' is Ntxt and no rows are read.
            i1F = Ntxt
            For J1 = 0 To Ntxt
                DoEvents()
                Nexplode = Strings.Split(TxtL(J1), " ")
                Words = 0

                ' Strings.Split on a single space yields empty strings for runs of spaces.
                ' Skipping them numbers only the real words, so a line of two spaces, ETABS, two
                ' spaces and x gives ETABS at position 1 and x at position 2.
                For Each str In Nexplode
                    If str <> "" Then
                        Words = Words + 1
                        TxtArr1(Words) = str
                    End If
                Next

                If TxtArr1(1) = "ETABS" Then
                    Nexplode = Strings.Split(TxtL(J1 + 2), " ")
                    Words = 0
                    For Each str In Nexplode
                        If str <> "" Then
                            Words = Words + 1
                            TxtArr1(Words) = str
                        End If
                    Next

                    ' Each letter of the title is its own word. The test checks only the letters
                    ' at positions 1-3, 9-11, 15-17 and 21-23, so the other positions may hold
                    ' anything.
                    If TxtArr1(1) = "C" And TxtArr1(2) = "O" And TxtArr1(3) = "N" And TxtArr1(9) = "C" And TxtArr1(10) = "O" And TxtArr1(11) = "L" And TxtArr1(15) = "D" And TxtArr1(16) = "E" And TxtArr1(17) = "S" And TxtArr1(21) = "O" And TxtArr1(22) = "U" And TxtArr1(23) = "T" Then
                        i1F = J1
                        Exit For
                    End If
                End If
            Next

            ' The section ends at the next line holding an "ETABS" word anywhere on it. If none is
            ' found, it runs to the end of the text.
            i2E = Ntxt + 1
            For J1 = i1F + 1 To Ntxt
                DoEvents()
                Nexplode = Strings.Split(TxtL(J1), " ")
                For Each str In Nexplode
                    If str = "ETABS" Then
                        i2E = J1
                        GoTo endsearch
                    End If
                Next
            Next
endsearch:

            For J1 = i1F + 2 To i2E - 1
                DoEvents()
                If Not TxtL(J1) = "" Then
                    ' The capturing group makes Regex.Split return each quoted run as a single
                    ' token with its quotes, while whitespace matches only separate tokens. The
                    ' blank pieces between adjacent matches are dropped at the next test and the
                    ' quotes are trimmed, so a quoted "C 1" followed by 12.5 becomes the two words
                    ' C 1 and 12.5.
                    Nexplode = Regex.Split(TxtL(J1), "(""[^""]*"")|\s")
                    Words = 0

                    For Each str In Nexplode
                        If Not str = "" Then
                            Words = Words + 1
                            If MaximumWords < Words Then
                                MaximumWords = Words
                            End If
                            TxtArr1(Words) = str.Trim(""""c)
                            Txtw(J1 - (i1F + 2), Words) = TxtArr1(Words)
                        End If

                    Next
                End If
            Next

            ReDim TxtArr2(9999)

            For rowline = 1 To nCol
                DoEvents()
                ' Only rows whose column 22 reads DESIGN in any letter case are processed; the
                ' rest are skipped without touching their result columns.
                If ColumnLine(rowline, 22).ToUpper = "DESIGN" Then
                    ' The key is columns 2, 1 and 3 joined. Outside Etabs2013 mode, a column 3
                    ' value of ten or more characters is cut to its first ten, so ABCDEFGHIJKL
                    ' becomes ABCDEFGHIJ. ReadeDown then makes the scan match against words 1 and
                    ' 2 only and read values from positions 3, 4, 6 and 8 instead of 4, 5, 7 and
                    ' 9.
                    If Not Etabs2013 Then
                        If ColumnLine(rowline, 3).Length >= 10 Then
                            tabname = ColumnLine(rowline, 2) & ColumnLine(rowline, 1) & ColumnLine(rowline, 3).Remove(10, ColumnLine(rowline, 3).Length - 10)
                            ReadeDown = True
                        Else
                            tabname = ColumnLine(rowline, 2) & ColumnLine(rowline, 1) & ColumnLine(rowline, 3)
                            ReadeDown = False
                        End If
                    Else
                        tabname = ColumnLine(rowline, 2) & ColumnLine(rowline, 1) & ColumnLine(rowline, 3)
                        ReadeDown = False
                    End If
                Else
                    Continue For
                End If

                For J = 1 To nCol
                    DoEvents()
                    If TxtArr2(J) = tabname Then
                        GoTo pg8
                    End If
                Next

                TxtArr2(J) = tabname

                ' GhotrC starts at 1000 as a running minimum and the others start at 0 as running
                ' maxima. A column with no matching table row therefore stores 1000, 0, 0 and 0,
                ' and a minimum above 1000 is never recorded.
                GhotrC = 1000
                MaxM2P = 0
                MaxM3P = 0
                AsMaxP = 0

                ' Scans from Txtw row 1, so row 0, the line two below the header, never takes part
                ' in the match.
                For J2 = 1 To i2E - 1 - (i1F + 1)
                    DoEvents()
                    ' In both branches the same word feeds MaxM2P and GhotrC, giving the largest
                    ' and smallest of that value. The tests use >= and <=, so an equal later row
                    ' simply rewrites the same number.
                    If ReadeDown Then
                        If Txtw(J2, 1) & Txtw(J2, 2) = tabname Then
                            If Val(Txtw(J2, 3)) >= MaxM2P Then
                                MaxM2P = CSng(Val(Txtw(J2, 3)))
                            End If
                            If Val(Txtw(J2, 3)) <= GhotrC Then
                                GhotrC = CSng(Val(Txtw(J2, 3)))
                            End If

                            If Val(Txtw(J2, 4)) >= MaxM3P Then
                                MaxM3P = CSng(Val(Txtw(J2, 4)))
                            End If

                            ' The larger of two words is compared on each row, so column 28 ends
                            ' with the greatest value found in either position across all matching
                            ' rows.
                            If Math.Max(Val(Txtw(J2, 6)), Val(Txtw(J2, 8))) >= AsMaxP Then
                                AsMaxP = CSng(Math.Max(Val(Txtw(J2, 6)), Val(Txtw(J2, 8))))
                            End If
                        End If
                    Else


                        If Txtw(J2, 1) & Txtw(J2, 2) & Txtw(J2, 3) = tabname Then
                            If Val(Txtw(J2, 4)) >= MaxM2P Then
                                MaxM2P = CSng(Val(Txtw(J2, 4)))
                            End If
                            If Val(Txtw(J2, 4)) <= GhotrC Then
                                GhotrC = CSng(Val(Txtw(J2, 4)))
                            End If

                            If Val(Txtw(J2, 5)) >= MaxM3P Then
                                MaxM3P = CSng(Val(Txtw(J2, 5)))
                            End If

                            If Math.Max(Val(Txtw(J2, 7)), Val(Txtw(J2, 9))) >= AsMaxP Then
                                AsMaxP = CSng(Math.Max(Val(Txtw(J2, 7)), Val(Txtw(J2, 9))))
                            End If
                        End If
                    End If

                Next
                ColumnLine(rowline, 25) = GhotrC
                ColumnLine(rowline, 26) = MaxM2P
                ' Caps column 26 near column 23. When it exceeds column 23 minus the larger of
                ' columns 15 and 16, plus 5, it becomes column 23 minus 15. With column 23 = 300
                ' and columns 15 and 16 = 40 and 50, the limit is 255, so a stored 280 is replaced
                ' by 285.
                If Val(ColumnLine(rowline, 26)) > Val(ColumnLine(rowline, 23)) - Math.Max(Val(ColumnLine(rowline, 15)), Val(ColumnLine(rowline, 16))) + 5 Then
                    ColumnLine(rowline, 26) = Val(ColumnLine(rowline, 23)) - 5 - 10
                End If
                ColumnLine(rowline, 27) = MaxM3P
                ColumnLine(rowline, 28) = AsMaxP
pg8:
            Next
        Catch ex As Exception
            ' Any exception shows its message and abandons the remaining columns; columns already
            ' processed keep their new values.
            MsgBox(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same parsing and scan as Conc_col_Design, applied to column rows marked CHECK. The
    ''' table title is tested for C O N, C O L, C H E and O U T at positions 1-3, 9-11, 15-17 and
    ''' 20-22. There is no Try block, so parse or conversion errors propagate to the caller.
    ''' </summary>
    Public Sub Conc_col_Check()
        Dim TxtArr1(999) As String
        Dim TxtArr2() As String
        Dim Nexplode As Object = ""
        Dim str As String
        Dim MaximumWords As Integer = 0
        Dim Words As Integer
        Dim j As Integer
        Dim J1 As Integer
        Dim J2 As Integer
        Dim rowline As Integer
        Dim GhotrC As Single
        Dim MaxM2P As Single
        Dim MaxM3P As Single
        Dim AsMaxP As Single
        Dim tabname As String
        Dim ReadeDown As Boolean

        i1F = Ntxt
        For J1 = 0 To Ntxt
            DoEvents()
            Nexplode = Strings.Split(TxtL(J1), " ")
            Words = 0

            For Each str In Nexplode
                If str <> "" Then
                    Words = Words + 1
                    TxtArr1(Words) = str
                End If
            Next

            If TxtArr1(1) = "ETABS" Then
                Nexplode = Strings.Split(TxtL(J1 + 2), " ")
                Words = 0
                For Each str In Nexplode
                    If str <> "" Then
                        Words = Words + 1
                        TxtArr1(Words) = str
                    End If
                Next

                If TxtArr1(1) = "C" And TxtArr1(2) = "O" And TxtArr1(3) = "N" And TxtArr1(9) = "C" And TxtArr1(10) = "O" And TxtArr1(11) = "L" And TxtArr1(15) = "C" And TxtArr1(16) = "H" And TxtArr1(17) = "E" And TxtArr1(20) = "O" And TxtArr1(21) = "U" And TxtArr1(22) = "T" Then
                    i1F = J1
                    Exit For
                End If
            End If
        Next

        i2E = Ntxt + 1
        For J1 = i1F + 1 To Ntxt
            DoEvents()
            Nexplode = Strings.Split(TxtL(J1), " ")
            For Each str In Nexplode
                If str = "ETABS" Then
                    i2E = J1
                    GoTo endsearch
                End If
            Next
        Next
endsearch:

        For J1 = i1F + 2 To i2E - 1
            DoEvents()
            If Not TxtL(J1) = "" Then
                Nexplode = Regex.Split(TxtL(J1), "(""[^""]*"")|\s")
                Words = 0

                For Each str In Nexplode
                    If Not str = "" Then
                        Words = Words + 1
                        If MaximumWords < Words Then
                            MaximumWords = Words
                        End If
                        TxtArr1(Words) = str.Trim(""""c)
                        Txtw(J1 - (i1F + 2), Words) = TxtArr1(Words)
                    End If

                Next
            End If
        Next

        ReDim TxtArr2(9999)

        For rowline = 1 To nCol
            DoEvents()
            ' Unlike the DESIGN test, this comparison is case-sensitive, so a row marked check in
            ' lower case is skipped.
            If ColumnLine(rowline, 22) = "CHECK" Then
                ' In Etabs2013 mode the full key is used and ReadeDown is left unchanged. The scan
                ' below tests Etabs2013 first, so ReadeDown is not consulted in that mode.
                If Etabs2013 Then
                    tabname = ColumnLine(rowline, 2) & ColumnLine(rowline, 1) & ColumnLine(rowline, 3)
                Else
                    If ColumnLine(rowline, 3).Length >= 10 Then
                        tabname = ColumnLine(rowline, 2) & ColumnLine(rowline, 1) & ColumnLine(rowline, 3).Remove(10, ColumnLine(rowline, 3).Length - 10)
                        ReadeDown = True
                    Else
                        tabname = ColumnLine(rowline, 2) & ColumnLine(rowline, 1) & ColumnLine(rowline, 3)
                        ReadeDown = False
                    End If
                End If
            Else
                Continue For
            End If

            For J = 1 To nCol
                DoEvents()
                If TxtArr2(J) = tabname Then
                    GoTo pg8
                End If
            Next

            TxtArr2(J) = tabname

            GhotrC = 1000
            MaxM2P = 0
            MaxM3P = 0
            AsMaxP = 0
            For J2 = 1 To i2E - 1 - (i1F + 1)
                DoEvents()
                If Etabs2013 Then
                    If Txtw(J2, 1) & Txtw(J2, 2) & Txtw(J2, 3) = tabname Then
                        If Val(Txtw(J2, 4)) >= MaxM2P Then
                            MaxM2P = CSng(Val(Txtw(J2, 4)))
                        End If
                        If Val(Txtw(J2, 4)) <= GhotrC Then
                            GhotrC = CSng(Val(Txtw(J2, 4)))
                        End If

                        If Val(Txtw(J2, 5)) >= MaxM3P Then
                            MaxM3P = CSng(Val(Txtw(J2, 5)))
                        End If

                        If Math.Max(Val(Txtw(J2, 7)), Val(Txtw(J2, 9))) >= AsMaxP Then
                            AsMaxP = CSng(Math.Max(Val(Txtw(J2, 7)), Val(Txtw(J2, 9))))
                        End If
                    End If
                Else
                    If ReadeDown Then
                        If Txtw(J2, 1) & Txtw(J2, 2) = tabname Then
                            If Val(Txtw(J2, 3)) >= MaxM2P Then
                                MaxM2P = CSng(Val(Txtw(J2, 3)))
                            End If
                            If Val(Txtw(J2, 3)) <= GhotrC Then
                                GhotrC = CSng(Val(Txtw(J2, 3)))
                            End If

                            If Val(Txtw(J2, 4)) >= MaxM3P Then
                                MaxM3P = CSng(Val(Txtw(J2, 4)))
                            End If

                            If Math.Max(Val(Txtw(J2, 6)), Val(Txtw(J2, 8))) >= AsMaxP Then
                                AsMaxP = CSng(Math.Max(Val(Txtw(J2, 6)), Val(Txtw(J2, 8))))
                            End If
                        End If
                    Else


                        If Txtw(J2, 1) & Txtw(J2, 2) & Txtw(J2, 3) = tabname Then
                            If Val(Txtw(J2, 4)) >= MaxM2P Then
                                MaxM2P = CSng(Val(Txtw(J2, 4)))
                            End If
                            If Val(Txtw(J2, 4)) <= GhotrC Then
                                GhotrC = CSng(Val(Txtw(J2, 4)))
                            End If

                            If Val(Txtw(J2, 5)) >= MaxM3P Then
                                MaxM3P = CSng(Val(Txtw(J2, 5)))
                            End If

                            If Math.Max(Val(Txtw(J2, 7)), Val(Txtw(J2, 9))) >= AsMaxP Then
                                AsMaxP = CSng(Math.Max(Val(Txtw(J2, 7)), Val(Txtw(J2, 9))))
                            End If
                        End If
                    End If
                End If
            Next
            ColumnLine(rowline, 25) = GhotrC
            ColumnLine(rowline, 26) = MaxM2P
            ' Raises column 26 instead of capping it. When it is more than 5 below column 23 minus
            ' the larger of columns 15 and 16, it is set to column 23 itself. With column 23 = 300
            ' and a larger value of 50, any value under 245, say 200, becomes 300.
            If Val(ColumnLine(rowline, 26)) < Val(ColumnLine(rowline, 23)) - Math.Max(Val(ColumnLine(rowline, 15)), Val(ColumnLine(rowline, 16))) - 5 Then
                ColumnLine(rowline, 26) = Val(ColumnLine(rowline, 23)) - 0
            End If
            ColumnLine(rowline, 27) = MaxM3P
            ColumnLine(rowline, 28) = AsMaxP
pg8:
        Next

    End Sub

    ''' <summary>
    ''' Runs two passes over the columns. The first pulls column 26 back by 25 wherever it equals
    ''' column 23. The second makes every column that shares columns 7 and 8 with another carry the
    ''' same columns 5 and 6.
    ''' </summary>
    Sub conc_col_sap_h0h1()
        Dim rowline As Integer
        Dim row As Integer

        For rowline = 1 To nCol
            DoEvents()
            ' Only exact equality triggers the change, so the 300 set by the check reader becomes
            ' 275, while 299 would stay.
            If ColumnLine(rowline, 26) = ColumnLine(rowline, 23) Then
                ColumnLine(rowline, 26) = Val(ColumnLine(rowline, 26)) - 25
            End If
        Next

        ' Each outer row copies its columns 5 and 6 onto every row with the same columns 7 and 8,
        ' including itself. Later outer rows overwrite earlier ones, so every row in a group ends
        ' with the values of the highest-numbered row in that group. The pass costs nCol squared
        ' comparisons.
        For rowline = 1 To nCol
            DoEvents()
            For row = 1 To nCol
                If ColumnLine(rowline, 7) = ColumnLine(row, 7) And ColumnLine(rowline, 8) = ColumnLine(row, 8) Then
                    ColumnLine(row, 5) = ColumnLine(rowline, 5)
                    ColumnLine(row, 6) = ColumnLine(rowline, 6)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads the beam flexural table, found by its title letters and by FLEXURAL as the first word
    ''' four lines below the header. Each matching row's station in word 4 places it in a zone of
    ''' the beam length L (BeamLine column 21), using CoefM = 0.3. The zones are start up to 0.3 L,
    ''' middle from 0.3 L to 0.7 L, and end from 0.7 L. With L = 500 these are 0-150, 150-350 and
    ''' 350-500, and a station of exactly 150 or 350 counts in both adjacent zones.
    ''' </summary>
    Public Sub Conc_Beam_Design1()
        Dim TxtArr1(999) As String
        Dim Nexplode As Object = ""
        Dim str As String
        Dim MaximumWords As Integer = 0
        Dim Words As Integer
        Dim J1 As Integer
        Dim rowline As Integer
        Dim CoefM As Single = 0.3
        Dim L1b As Single
        Dim L2b As Single
        Dim L3b As Single
        Dim L4b As Single
        Dim L5b As Single

        Dim L1 As Single
        Dim L2 As Single
        Dim L3 As Single
        Dim L4 As Single
        Dim L5 As Single
        Dim L1m As Single
        Dim L2m As Single
        Dim L3m As Single
        Dim L4m As Single
        Dim L5m As Single

        Dim JhDesign As Single

        i1F = Ntxt
        For J1 = 0 To Ntxt
            DoEvents()
            Nexplode = Strings.Split(TxtL(J1), " ")
            Words = 0

            For Each str In Nexplode
                If str <> "" Then
                    Words = Words + 1
                    TxtArr1(Words) = str
                End If
            Next

            If TxtArr1(1) = "ETABS" Then
                Nexplode = Strings.Split(TxtL(J1 + 2), " ")
                Words = 0
                For Each str In Nexplode
                    If str <> "" Then
                        Words = Words + 1
                        TxtArr1(Words) = str
                    End If
                Next

                ' The beam torsion reader uses the same title test; the first word of the line
                ' four below the header, FLEXURAL here, tells the two tables apart.
                If TxtArr1(1) = "C" And TxtArr1(2) = "O" And TxtArr1(3) = "N" And TxtArr1(9) = "B" And TxtArr1(10) = "E" And TxtArr1(11) = "A" And TxtArr1(13) = "D" And TxtArr1(14) = "E" And TxtArr1(15) = "S" And TxtArr1(19) = "O" And TxtArr1(20) = "U" And TxtArr1(21) = "T" Then
                    Nexplode = Strings.Split(TxtL(J1 + 4), " ")
                    Words = 0
                    For Each str In Nexplode
                        If str <> "" Then
                            Words = Words + 1
                            TxtArr1(Words) = str
                        End If
                    Next
                    If TxtArr1(1) = "FLEXURAL" Then
                        i1F = J1
                        Exit For
                    End If
                End If
            End If
        Next

        i2E = Ntxt + 1
        For J1 = i1F + 1 To Ntxt
            DoEvents()
            Nexplode = Strings.Split(TxtL(J1), " ")
            For Each str In Nexplode
                If str = "ETABS" Then
                    i2E = J1
                    GoTo endsearch
                End If
            Next
        Next
endsearch:

        For J1 = i1F + 2 To i2E - 1
            DoEvents()
            If Not TxtL(J1) = "" Then
                Nexplode = Regex.Split(TxtL(J1), "(""[^""]*"")|\s")
                Words = 0

                For Each str In Nexplode
                    If Not str = "" Then
                        Words = Words + 1
                        If MaximumWords < Words Then
                            MaximumWords = Words
                        End If
                        TxtArr1(Words) = str.Trim(""""c)
                        Txtw(J1 - (i1F + 2), Words) = TxtArr1(Words)
                    End If

                Next
            End If
        Next

        ' The outer loop runs over table rows and the inner loop over beams. A row whose first
        ' word is empty stops the beam search for that row only, and the next table row is still
        ' tried.
        For J1 = 1 To i2E - 1 - (i1F + 1)
            DoEvents()
            For rowline = 1 To nBeam
                If Txtw(J1, 1) = "" Then
                    Exit For
                End If
                ' A row belongs to a beam when word 1 equals BeamLine column 2 and word 2 equals
                ' BeamLine column 1.
                If (Txtw(J1, 1) = BeamLine(rowline, 2)) Then
                    If (Txtw(J1, 2) = BeamLine(rowline, 1)) Then
                        ' Consecutive rows with the same word 2 form one run. Only the first row
                        ' of a run resets the accumulators; later rows jump past the reset and
                        ' keep adding to them. The test looks back one Txtw row, so row 1 is
                        ' compared with row 0.
                        If Txtw(J1, 2) = Txtw(J1 - 1, 2) Then
                            GoTo nd45
                        End If

                        ' The suffixes b, none and m mark the start, middle and end zones. In each
                        ' zone, L1 is the smallest station (seeded 1000), L2 the largest station,
                        ' L3 and L4 the largest values of words 5 and 7, and L5 the largest value
                        ' of word 9.
                        L1b = 1000
                        L2b = 0
                        L3b = 0
                        L4b = 0
                        L5b = 0
                        L1 = 1000
                        L2 = 0
                        L3 = 0
                        L4 = 0
                        L5 = 0
                        L1m = 1000
                        L2m = 0
                        L3m = 0
                        L4m = 0
                        L5m = 0
nd45:
                        If Val(Txtw(J1, 4)) <= CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 4)) <= L1b Then
                            L1b = Val(Txtw(J1, 4))
                        End If

                        If Val(Txtw(J1, 4)) <= CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 4)) >= L2b Then
                            L2b = Val(Txtw(J1, 4))
                        End If

                        If Val(Txtw(J1, 4)) <= CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 5)) >= L3b Then
                            L3b = Val(Txtw(J1, 5))
                        End If

                        If Val(Txtw(J1, 4)) <= CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 7)) >= L4b Then
                            L4b = Val(Txtw(J1, 7))
                        End If

                        If Val(Txtw(J1, 4)) <= CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 9)) >= L5b Then
                            L5b = Val(Txtw(J1, 9))
                        End If

                        If Val(Txtw(J1, 4)) >= CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 4)) <= Val(BeamLine(rowline, 21)) - CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 4)) <= L1 Then
                            L1 = Val(Txtw(J1, 4))
                        End If

                        If Val(Txtw(J1, 4)) >= CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 4)) <= Val(BeamLine(rowline, 21)) - CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 4)) >= L2 Then
                            L2 = Val(Txtw(J1, 4))
                        End If

                        If Val(Txtw(J1, 4)) >= CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 4)) <= Val(BeamLine(rowline, 21)) - CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 5)) >= L3 Then
                            L3 = Val(Txtw(J1, 5))
                        End If

                        If Val(Txtw(J1, 4)) >= CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 4)) <= Val(BeamLine(rowline, 21)) - CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 7)) >= L4 Then
                            L4 = Val(Txtw(J1, 7))
                        End If

                        If Val(Txtw(J1, 4)) >= CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 4)) <= Val(BeamLine(rowline, 21)) - CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 9)) >= L5 Then
                            L5 = Val(Txtw(J1, 9))
                        End If

                        If Val(Txtw(J1, 4)) >= Val(BeamLine(rowline, 21)) - CoefM * Val(BeamLine(rowline, 21)) And
                           Val(Txtw(J1, 4)) <= L1m Then
                            L1m = Val(Txtw(J1, 4))
                        End If

                        If Val(Txtw(J1, 4)) >= Val(BeamLine(rowline, 21)) - CoefM * Val(BeamLine(rowline, 21)) And
                           Val(Txtw(J1, 4)) >= L2m Then
                            L2m = Val(Txtw(J1, 4))
                        End If

                        If Val(Txtw(J1, 4)) >= Val(BeamLine(rowline, 21)) - CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 5)) >= L3m Then
                            L3m = Val(Txtw(J1, 5))
                        End If

                        If Val(Txtw(J1, 4)) >= Val(BeamLine(rowline, 21)) - CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 7)) >= L4m Then
                            L4m = Val(Txtw(J1, 7))
                        End If

                        If Val(Txtw(J1, 4)) >= Val(BeamLine(rowline, 21)) - CoefM * Val(BeamLine(rowline, 21)) And
                            Val(Txtw(J1, 9)) >= L5m Then
                            L5m = Val(Txtw(J1, 9))
                        End If

                        ' Results are rewritten after every matching row, so the values left when
                        ' a run ends are the ones that stay. Column 22 gets the smallest
                        ' start-zone station and column 23 the largest end-zone station. For
                        ' example, stations 0, 100, 250, 400 and 500 on a 500 beam give 0 and 500,
                        ' and word 5 values 3, 2, 1, 2 and 4 at those stations give columns 24, 26
                        ' and 28 = 3, 1 and 4.
                        BeamLine(rowline, 22) = L1b
                        BeamLine(rowline, 23) = L2m

                        BeamLine(rowline, 24) = Math.Round(L3b, 2)
                        BeamLine(rowline, 25) = Math.Round(L4b, 2)

                        BeamLine(rowline, 26) = Math.Round(L3, 2)
                        BeamLine(rowline, 27) = Math.Round(L4, 2)

                        BeamLine(rowline, 28) = Math.Round(L3m, 2)
                        BeamLine(rowline, 29) = Math.Round(L4m, 2)

                        ' Column 30 takes the largest word 9 value over all three zones, rounded
                        ' to three places. Columns 48 to 50 keep each zone's own maximum, rounded
                        ' to two.
                        JhDesign = Math.Max(Val(L5b), Val(L5))
                        BeamLine(rowline, 30) = Math.Max(Val(JhDesign), Val(L5m))
                        BeamLine(rowline, 30) = Math.Round(Val(BeamLine(rowline, 30)), 3)

                        BeamLine(rowline, 48) = Math.Round(Val(L5b), 2)
                        BeamLine(rowline, 49) = Math.Round(Val(L5), 2)
                        BeamLine(rowline, 50) = Math.Round(Val(L5m), 2)
                    End If

                End If
            Next

        Next

    End Sub

    ''' <summary>
    ''' Replaces edge stations from Conc_Beam_Design1. A start station of 0 becomes 10, and an end
    ''' station equal to the beam length in column 21 becomes the length minus 10, so the 0 and 500
    ''' of a 500 beam turn into 10 and 490.
    ''' </summary>
    Sub CONC_BEAM_sap_H0H1()
        Dim rowline As Integer
        For rowline = 1 To nBeam
            DoEvents()
            If BeamLine(rowline, 22) = 0 Then
                BeamLine(rowline, 22) = 10
            End If
            If BeamLine(rowline, 23) = BeamLine(rowline, 21) Then
                BeamLine(rowline, 23) = Val(BeamLine(rowline, 23)) - 10
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads the beam torsion table, located like the flexural one but with TORSION as the first
    ''' word four lines below the header. For each run of rows matching a beam, it stores the
    ''' largest word 5 value in column 31 and the largest word 7 value in column 32.
    ''' </summary>
    Public Sub Conc_Beam_Design2()

        Dim TxtArr1(999) As String
        Dim Nexplode As Object = ""
        Dim str As String
        Dim MaximumWords As Integer = 0
        Dim Words As Integer
        Dim J1 As Integer
        Dim rowline As Integer

        Dim M11 As Single
        Dim M12 As Single

        i1F = Ntxt
        For J1 = 0 To Ntxt
            DoEvents()
            Nexplode = Strings.Split(TxtL(J1), " ")
            Words = 0

            For Each str In Nexplode
                If str <> "" Then
                    Words = Words + 1
                    TxtArr1(Words) = str
                End If
            Next

            If TxtArr1(1) = "ETABS" Then
                Nexplode = Strings.Split(TxtL(J1 + 2), " ")
                Words = 0
                For Each str In Nexplode
                    If str <> "" Then
                        Words = Words + 1
                        TxtArr1(Words) = str
                    End If
                Next

                If TxtArr1(1) = "C" And TxtArr1(2) = "O" And TxtArr1(3) = "N" And TxtArr1(9) = "B" And TxtArr1(10) = "E" And TxtArr1(11) = "A" And TxtArr1(13) = "D" And TxtArr1(14) = "E" And TxtArr1(15) = "S" And TxtArr1(19) = "O" And TxtArr1(20) = "U" And TxtArr1(21) = "T" Then
                    Nexplode = Strings.Split(TxtL(J1 + 4), " ")
                    Words = 0
                    For Each str In Nexplode
                        If str <> "" Then
                            Words = Words + 1
                            TxtArr1(Words) = str
                        End If
                    Next
                    If TxtArr1(1) = "TORSION" Then
                        i1F = J1
                        Exit For
                    End If
                End If
            End If
        Next

        ' The section ends at the next line holding an "ETABS" word anywhere on it. If none is
        ' found, every row to the end of the text is parsed. Only rows whose first two words
        ' match a beam are used below.
        i2E = Ntxt + 1
        For J1 = i1F + 1 To Ntxt
            DoEvents()
            Nexplode = Strings.Split(TxtL(J1), " ")
            For Each str In Nexplode
                If str = "ETABS" Then
                    i2E = J1
                    GoTo endsearch
                End If
            Next
        Next
endsearch:

        For J1 = i1F + 2 To i2E - 1
            DoEvents()
            If Not TxtL(J1) = "" Then
                Nexplode = Regex.Split(TxtL(J1), "(""[^""]*"")|\s")
                Words = 0

                For Each str In Nexplode
                    If Not str = "" Then
                        Words = Words + 1
                        If MaximumWords < Words Then
                            MaximumWords = Words
                        End If
                        TxtArr1(Words) = str.Trim(""""c)
                        Txtw(J1 - (i1F + 2), Words) = TxtArr1(Words)
                    End If

                Next
            End If
        Next

        For J1 = 1 To i2E - 1 - (i1F + 1)
            DoEvents()
            For rowline = 1 To nBeam
                If Txtw(J1, 1) = "" Then
                    Exit For
                End If
                If (Txtw(J1, 1) = BeamLine(rowline, 2)) Then
                    If (Txtw(J1, 2) = BeamLine(rowline, 1)) Then
                        ' As in Conc_Beam_Design1, only the first row of a run of equal word 2
                        ' resets M11 and M12 to 0, so a run whose values are all negative stores
                        ' 0.
                        If Txtw(J1, 2) = Txtw(J1 - 1, 2) Then
                            GoTo nd45
                        End If
                        M11 = 0
                        M12 = 0
nd45:
                        If Val(Txtw(J1, 5)) >= M11 Then
                            M11 = Val(Txtw(J1, 5))
                        End If
                        If Val(Txtw(J1, 7)) >= M12 Then
                            M12 = Val(Txtw(J1, 7))
                        End If

                        BeamLine(rowline, 31) = M11
                        BeamLine(rowline, 32) = M12
                    End If

                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Finds the E2kL line whose words start with $, REBAR and DEFINITIONS, and takes the lines up
    ''' to the next line holding a $ word. For each definition, it replaces any ColumnLine column 21
    ''' or 31 entry equal to the name in word 2 with the number in word 6.
    ''' </summary>
    Sub Rebar_Def()
        Try
            Dim TxtArr1(999) As String
            Dim Nexplode As Object = ""
            Dim str As String
            Dim MaximumWords As Integer = 0
            Dim Words As Integer
            Dim J1 As Integer
            Dim rowline As Integer

            For J1 = 0 To Ne2k
                DoEvents()
                Nexplode = Strings.Split(E2kL(J1), " ")
                Words = 0

                For Each str In Nexplode
                    If str <> "" Then
                        Words = Words + 1
                        TxtArr1(Words) = str
                    End If
                Next

                If TxtArr1(1) = "$" Then
                    If TxtArr1(2) = "REBAR" And TxtArr1(3) = "DEFINITIONS" Then
                        i1F = J1
                        Exit For
                    End If
                End If
            Next

            For J1 = i1F + 1 To Ne2k
                DoEvents()
                Nexplode = Strings.Split(E2kL(J1), " ")
                For Each str In Nexplode
                    If Not str = "" Then
                        If str = "$" Then
                            i2E = J1
                            GoTo endsearch
                        End If
                    End If
                Next
            Next
endsearch:

            For J1 = i1F + 1 To i2E - 1
                DoEvents()
                If Not E2kL(J1) = "" Then
                    Nexplode = Regex.Split(E2kL(J1), "(""[^""]*"")|\s")
                    Words = 0

                    For Each str In Nexplode
                        If Not str = "" Then
                            Words = Words + 1
                            If MaximumWords < Words Then
                                MaximumWords = Words
                            End If
                            TxtArr1(Words) = str.Trim(""""c)
                            ' E2kw rows start at 1 for the first line after the header, unlike the
                            ' Txtw readers, which start at row 0 two lines below.
                            E2kw(J1 - i1F, Words) = TxtArr1(Words)
                        End If

                    Next
                End If
            Next

            Dim Name As String
            Dim Value_D As Single
            Dim Value_Fy As Single
            For J1 = 1 To i2E - 1 - (i1F + 1)
                DoEvents()
                ' Words 4 and 6 are converted to Single on assignment, so a non-numeric word there
                ' throws and the Catch shows the message, ending the routine. A name that appears
                ' in several columns is replaced in all of them.
                Name = E2kw(J1, 2).Trim(""""c)
                Value_D = E2kw(J1, 4)
                Value_Fy = E2kw(J1, 6)
                For rowline = 1 To nCol
                    If ColumnLine(rowline, 21) = Name Then
                        ColumnLine(rowline, 21) = Value_Fy
                    End If
                    If ColumnLine(rowline, 31) = Name Then
                        ColumnLine(rowline, 31) = Value_Fy
                    End If
                Next

            Next
            ' story_down_ghotrearmator is called only after every definition has been applied,
            ' inside the same Try.
            story_down_ghotrearmator()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' For each DESIGN column, derives a bar count from the area in column 27 and a bar diameter in
    ''' column 21, where one bar's area is pi times the square of half the diameter. Rectangular
    ''' sections round the count up to a multiple of four and store count / 4 + 1 in columns 17 and
    ''' 18. Circular sections store the count in column 17 and 0 in column 18, and other shapes are
    ''' left unchanged.
    ''' </summary>
    Sub Rebar_Patern1()
        Try
            Dim As_i As Single
            Dim n As Single
            Dim As1 As Single
            Dim D_Ghotr As Single
            Dim i As Single
            For i = 1 To nCol
                DoEvents()
                If Not ColumnLine(i, 22).ToUpper = "DESIGN" Then
                    Continue For
                End If
                If ColumnLine(i, 14).ToUpper = "RECTANGULAR" Or ColumnLine(i, 14).ToUpper = "CONCRETE RECTANGULAR" Then
                    As_i = ColumnLine(i, 27)
                    D_Ghotr = ColumnLine(i, 21)
                    As1 = Math.PI * ((D_Ghotr / 2) ^ 2)
                    ' The count is always one more than the whole part of the ratio, even when it
                    ' divides exactly. With column 27 = 1500 and column 21 = 20, one bar is 314.16
                    ' and the ratio 4.77 gives 5.
                    n = As_i / As1
                    n = Int(n) + 1
                    ' Steps n up until n / 4 equals its integer quotient, which is the next
                    ' multiple of four. So 5 becomes 8, giving 8 / 4 + 1 = 3 in each of columns 17
                    ' and 18.
                    Do
                        If n / 4 - n \ 4 = 0 Then Exit Do
                        n = n + 1
                    Loop
                    ColumnLine(i, 17) = n / 4 + 1
                    ColumnLine(i, 18) = n / 4 + 1
                ElseIf ColumnLine(i, 14).ToUpper = "CIRCLE" Or ColumnLine(i, 14).ToUpper = "CONCRETE CIRCLE" Then
                    As_i = ColumnLine(i, 27)
                    D_Ghotr = ColumnLine(i, 21)
                    As1 = Math.PI * ((D_Ghotr / 2) ^ 2)
                    n = As_i / As1
                    n = Int(n) + 1
                    ' A circular section keeps the raw count, so the same numbers give 5 in column
                    ' 17.
                    ColumnLine(i, 17) = n
                    ColumnLine(i, 18) = 0
                End If
            Next

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' For each beam, looks at every beam at the same level in column 47, including itself. It asks
    ''' tow_line_segment_intersection whether their plan segments, from columns 7-10, cross. If they
    ''' do and the value returned for La lies between column 17 and column 21 minus column 17 of the
    ''' first beam, column 80 is marked yes and columns 81 to 83 get that value and the other beam's
    ''' columns 18 and 17.
    ''' </summary>
    Sub check_Beam_tudeli()
        Dim point11 As Point
        Dim point12 As Point
        Dim point21 As Point
        Dim point22 As Point

        Dim rowj As Integer
        Dim row As Integer
        Dim lenarzi As Double

        For rowj = 1 To nBeam
            DoEvents()
            point11 = New Point(Val(BeamLine(rowj, 7)), Val(BeamLine(rowj, 8)))
            point12 = New Point(Val(BeamLine(rowj, 9)), Val(BeamLine(rowj, 10)))
            For row = 1 To nBeam
                If Val(BeamLine(rowj, 47)) = Val(BeamLine(row, 47)) Then
                    point21 = New Point(Val(BeamLine(row, 7)), Val(BeamLine(row, 8)))
                    point22 = New Point(Val(BeamLine(row, 9)), Val(BeamLine(row, 10)))
                    If tow_line_segment_intersection(point11, point12, point21, point22, "is") = "True" Then
                        lenarzi = tow_line_segment_intersection(point11, point12, point21, point22, "La")
                        ' With length 500 in column 21 and 30 in column 17, only values from 30 to
                        ' 470 qualify. Later qualifying beams overwrite earlier ones, and a beam
                        ' with no match keeps whatever column 80 already held.
                        If lenarzi >= Val(BeamLine(rowj, 17)) And lenarzi <= Val(BeamLine(rowj, 21) - Val(BeamLine(rowj, 17))) Then
                            BeamLine(rowj, 80) = "yes"
                            BeamLine(rowj, 81) = lenarzi
                            BeamLine(rowj, 82) = BeamLine(row, 18)
                            BeamLine(rowj, 83) = BeamLine(row, 17)
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Flags a column with yes in column 39 when some beam ends at its plan point and the beam's
    ''' level lies strictly inside the column's height, keeping a margin of column 15 at both ends.
    ''' </summary>
    Sub check_col_nimtabaghe()
        Dim rowj As Integer
        Dim row As Integer

        For rowj = 1 To nCol
            DoEvents()
            ' Column 39 is reset to no on every call, so the flag reflects only the current beams.
            ColumnLine(rowj, 39) = "no"
            For row = 1 To nBeam
                ' The window runs from column 24 minus column 23 plus column 15 up to column 24
                ' minus column 15, both ends excluded. With 3000, 300 and 40 it is 2740 to 2960,
                ' so a beam at 2800 counts and one at 2960 does not.
                If Val(BeamLine(row, 47)) < Val(ColumnLine(rowj, 24)) - Val(ColumnLine(rowj, 15)) And
                    Val(BeamLine(row, 47)) > Val(ColumnLine(rowj, 24)) - Val(ColumnLine(rowj, 23)) + Val(ColumnLine(rowj, 15)) Then

                    ' And binds tighter than Or, so either beam end, given by columns 7-8 or 9-10,
                    ' must match the column's columns 7 and 8 exactly. The last beam that
                    ' qualifies supplies the level in column 40.
                    If Val(BeamLine(row, 7)) = Val(ColumnLine(rowj, 7)) And Val(BeamLine(row, 8)) = Val(ColumnLine(rowj, 8)) Or
                        Val(BeamLine(row, 9)) = Val(ColumnLine(rowj, 7)) And Val(BeamLine(row, 10)) = Val(ColumnLine(rowj, 8)) Then
                        ColumnLine(rowj, 39) = "yes"
                        ColumnLine(rowj, 40) = BeamLine(row, 47)
                    End If
                End If
            Next
        Next

    End Sub

End Module
