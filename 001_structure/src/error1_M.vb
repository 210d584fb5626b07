' Scans text tables and a model export held in shared arrays, and appends one row to the grid DG1
' on error1 for each problem it finds, giving the element kind, two identifying fields and a
' message. Four subs locate tables in TxtL. Each one finds a line whose first token is "ETABS",
' matches a title spelled one letter per token two lines below, and takes rows up to the next
' "ETABS" line. It splits those rows into Txtw and looks for keywords in field 4 or 5. Each of
' these subs calls the previous one first, and error1_check starts that chain before running the
' numeric limit checks on ColumnLine and BeamLine. Because the table scans share i1F, i2E and
' Txtw, they must run one after another, each overwriting the bounds and rows of the one before.
Imports System.Text.RegularExpressions

''' <summary>
''' None of the subs here declares TxtL, Txtw, E2kL, E2kw, ColumnLine, BeamLine, i1F, i2E, Ntxt,
''' Ne2k or Language, so all of these are shared state that other code fills before these checks
''' run.
''' </summary>
Module error1_M

    ''' <summary>
    ''' Lists column problems from the first table whose title has C, O, N at tokens 1-3, C, O, L at
    ''' 9-11, D, E, S at 15-17 and O, U, T at 21-23. Each table row adds at most one grid row. i1F
    ''' and i2E are left bounding this table.
    ''' </summary>
    Sub Conc_col_Design()

        Dim Iitem, Citem As Integer
        ' y holds the tokens of the line being read, from position 1. It is never cleared, so
        ' positions past the current line's word count still hold words from an earlier line.
        Dim ln, y(999) As String
        Dim Line1 As Object = ""
        Citem = 0
        Dim Itm As Integer

        For Iitem = 0 To Ntxt
            Line1 = Split(TxtL(Iitem), " ")
            Itm = 0

            ' Splitting on a single space gives an empty piece for each extra space. Only
            ' non-empty pieces are numbered, so y(1) is the first word of the line.
            For Each ln In Line1
                If ln <> "" Then
                    Itm = Itm + 1
                    y(Itm) = ln
                End If
            Next

            ' i1F is set on every "ETABS" line before its title is tested. If no title ever
            ' matches, i1F is left at the last such line in TxtL.
            If y(1) = "ETABS" Then

                i1F = Iitem
                ' The title is read two lines below the "ETABS" line.
                Line1 = Split(TxtL(Iitem + 2), " ")
                Itm = 0

                For Each ln In Line1
                    If ln <> "" Then
                        Itm = Itm + 1
                        y(Itm) = ln
                    End If
                Next

                ' Only these letter positions are compared, so another title with the same letters
                ' at these tokens would also match. Exit For keeps i1F on this table's "ETABS"
                ' line.
                If y(1) = "C" And y(2) = "O" And y(3) = "N" And y(9) = "C" And y(10) = "O" And y(11) = "L" And
                        y(15) = "D" And y(16) = "E" And y(17) = "S" And y(21) = "O" And y(22) = "U" And y(23) = "T" Then Exit For

            End If
        Next

        ' The table ends at the next line that has "ETABS" as any of its tokens, and the GoTo
        ' leaves both loops at once. If no later line has it, i2E keeps the value it held before
        ' this sub ran.
        For Iitem = i1F + 1 To Ntxt
            Line1 = Split(TxtL(Iitem), " ")

            For Each ln In Line1
                If ln = "ETABS" Then
                    i2E = Iitem
                    GoTo TableEndFound
                End If
            Next

        Next
TableEndFound:

        For Iitem = i1F + 2 To i2E - 1
            ' A blank line adds nothing, so its row in Txtw keeps whatever an earlier pass stored
            ' there.
            If TxtL(Iitem) <> "" Then

                ' The split is on whitespace, but the quoted-string alternative is a capture
                ' group, so a quoted text comes back as one piece with its spaces. Trim then
                ' strips the quotes. For example, C12 "Story 3" Joint gives the fields C12, Story
                ' 3 and Joint.
                Line1 = Regex.Split(TxtL(Iitem), "(""[^""]*"")|\s")
                Itm = 0

                For Each ln In Line1
                    If ln <> "" Then
                        Itm = Itm + 1
                        If Citem < Itm Then Citem = Itm
                        y(Itm) = ln.Trim(""""c)
                        ' The row index is the line's offset from the title line, so the title
                        ' becomes row 0 and the next line becomes row 1. Field numbers start at 1.
                        Txtw(Iitem - (i1F + 2), Itm) = y(Itm)
                    End If
                Next
            End If
        Next

        ' Rows start at 1, which skips the title row. Field 2 goes to cell 1 and field 1 to cell
        ' 2. The ElseIf chain reports only the first hit in the order Joint, Beam/Column,
        ' Reinforcing. So a row with Reinforcing in field 4 and Joint in field 5 gets only the
        ' joint message.
        For Iitem = 1 To (i2E - 1) - (i1F + 1)
                If Txtw(Iitem, 4) = "Joint" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Joint shear ratio exceeds limit"
                ElseIf Txtw(Iitem, 5) = "Joint" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Joint shear ratio exceeds limit"
                ElseIf Txtw(Iitem, 4) = "Beam/Column" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Beam/Column capacity ratio exceeds limit"
                ElseIf Txtw(Iitem, 5) = "Beam/Column" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Beam/Column capacity ratio exceeds limit"
                ElseIf Txtw(Iitem, 4) = "Reinforcing" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Reinforcing required exceeds maximum allowed"
                ElseIf Txtw(Iitem, 5) = "Reinforcing" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Reinforcing required exceeds maximum allowed"
                Else
                End If
        Next
    End Sub

    ''' <summary>
    ''' Runs Conc_col_Design first, so its rows appear above these. It then repeats the scan for the
    ''' title with C, O, N at 1-3, C, O, L at 9-11, C, H, E at 15-17 and O, U, T at 20-22.
    ''' </summary>
    Sub Conc_col_Check()
        Conc_col_Design()
        Dim Iitem, Citem As Integer
        Dim ln, y(999) As String
        Dim Line1 As Object = ""
        Citem = 0
        Dim Itm As Integer

        For Iitem = 0 To Ntxt
            Line1 = Split(TxtL(Iitem), " ")
            Itm = 0

            For Each ln In Line1
                If ln <> "" Then
                    Itm = Itm + 1
                    y(Itm) = ln
                End If
            Next

            If y(1) = "ETABS" Then

                ' As in the design scan, i1F follows each "ETABS" line until this title matches.
                i1F = Iitem
                Line1 = Split(TxtL(Iitem + 2), " ")
                Itm = 0

                For Each ln In Line1
                    If ln <> "" Then
                        Itm = Itm + 1
                        y(Itm) = ln
                    End If
                Next

                ' Token 15 must be C here but D in the design title, so the two titles can never
                ' match each other.
                If y(1) = "C" And y(2) = "O" And y(3) = "N" And y(9) = "C" And y(10) = "O" And y(11) = "L" And
                        y(15) = "C" And y(16) = "H" And y(17) = "E" And y(20) = "O" And y(21) = "U" And y(22) = "T" Then Exit For

            End If
        Next

        ' The end search starts after the new i1F, so i2E is worked out again for this table.
        For Iitem = i1F + 1 To Ntxt
            Line1 = Split(TxtL(Iitem), " ")

            For Each ln In Line1
                If ln = "ETABS" Then
                    i2E = Iitem
                    GoTo TableEndFound
                End If
            Next
        Next
TableEndFound:

        For Iitem = i1F + 2 To i2E - 1
            If TxtL(Iitem) <> "" Then

                Line1 = Regex.Split(TxtL(Iitem), "(""[^""]*"")|\s")
                Itm = 0

                For Each ln In Line1
                    If ln <> "" Then
                        Itm = Itm + 1
                        If Citem < Itm Then Citem = Itm
                        y(Itm) = ln.Trim(""""c)
                        ' Rows are written over those left by Conc_col_Design, starting again at
                        ' row 0 for the title line.
                        Txtw(Iitem - (i1F + 2), Itm) = y(Itm)
                    End If
                Next
            End If
        Next

        ' Keyword order and cell layout are the same as in the design scan, so one table row
        ' yields at most one grid row.
        For Iitem = 1 To (i2E - 1) - (i1F + 1)
                If Txtw(Iitem, 4) = "Joint" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Joint shear ratio exceeds limit"
                ElseIf Txtw(Iitem, 5) = "Joint" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Joint shear ratio exceeds limit"
                ElseIf Txtw(Iitem, 4) = "Beam/Column" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Beam/Column capacity ratio exceeds limit"
                ElseIf Txtw(Iitem, 5) = "Beam/Column" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Beam/Column capacity ratio exceeds limit"
                ElseIf Txtw(Iitem, 4) = "Reinforcing" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Reinforcing required exceeds maximum allowed"
                ElseIf Txtw(Iitem, 5) = "Reinforcing" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Reinforcing required exceeds maximum allowed"
                Else
                End If
        Next


    End Sub

    ''' <summary>
    ''' Calls Conc_col_Check, which itself calls Conc_col_Design. It then reports beams from the
    ''' table whose title has C, O, N at 1-3, B, E, A at 9-11, D, E, S at 13-15 and O, U, T at
    ''' 19-21, and whose line four below the "ETABS" line starts with FLEXURAL.
    ''' </summary>
    Sub Conc_Beam_Design1()
        Conc_col_Check()

        Dim Iitem, Citem As Integer
        Dim ln, y(999) As String
        Dim Line1 As Object = ""
        Dim beamwide As Single = 0.3
        Citem = 0
        Dim Itm As Integer

        For Iitem = 0 To Ntxt
            Line1 = Split(TxtL(Iitem), " ")
            Itm = 0

            For Each ln In Line1
                If ln <> "" Then
                    Itm = Itm + 1
                    y(Itm) = ln
                End If
            Next

            If y(1) = "ETABS" Then

                i1F = Iitem
                Line1 = Split(TxtL(Iitem + 2), " ")
                Itm = 0

                For Each ln In Line1
                    If ln <> "" Then
                        Itm = Itm + 1
                        y(Itm) = ln
                    End If
                Next

                ' A title match alone does not end the search. The line four below the "ETABS"
                ' line is split into y, and the search stops only when its first word is FLEXURAL.
                ' Otherwise the loop goes on and i1F moves to the next "ETABS" line.
                If y(1) = "C" And y(2) = "O" And y(3) = "N" And y(9) = "B" And y(10) = "E" And y(11) = "A" And
                        y(13) = "D" And y(14) = "E" And y(15) = "S" And y(19) = "O" And y(20) = "U" And y(21) = "T" Then
                    Line1 = Split(TxtL(Iitem + 4), " ")
                    Itm = 0
                    For Each ln In Line1
                        If ln <> "" Then
                            Itm = Itm + 1
                            y(Itm) = ln
                        End If
                    Next
                    If y(1) = "FLEXURAL" Then
                        Exit For
                    Else
                    End If
                End If
            End If
        Next

        ' The end marker is searched from the matched i1F, as in the column scans.
        For Iitem = i1F + 1 To Ntxt
            Line1 = Split(TxtL(Iitem), " ")

            For Each ln In Line1
                If ln = "ETABS" Then
                    i2E = Iitem
                    GoTo TableEndFound
                End If
            Next
        Next
TableEndFound:

        For Iitem = i1F + 2 To i2E - 1
            If TxtL(Iitem) <> "" Then

                Line1 = Regex.Split(TxtL(Iitem), "(""[^""]*"")|\s")
                Itm = 0

                For Each ln In Line1
                    If ln <> "" Then
                        Itm = Itm + 1
                        If Citem < Itm Then Citem = Itm
                        y(Itm) = ln.Trim(""""c)
                        ' The flexural rows overwrite the Txtw rows of the column check table.
                        Txtw(Iitem - (i1F + 2), Itm) = y(Itm)
                    End If
                Next
            End If
        Next

        ' For beams only field 5 is tested, in the order Joint, Beam/Column, Reinforcing. A
        ' keyword found only in field 4 adds no row here.
        For Iitem = 1 To (i2E - 1) - (i1F + 1)
                If Txtw(Iitem, 5) = "Joint" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Joint shear ratio exceeds limit"
                ElseIf Txtw(Iitem, 5) = "Beam/Column" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Beam/Column capacity ratio exceeds limit"
                ElseIf Txtw(Iitem, 5) = "Reinforcing" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Reinforcing required exceeds maximum allowed"
                Else
                End If

        Next

    End Sub

    ''' <summary>
    ''' Runs Conc_Beam_Design1 and everything it calls, then reads the beam table with the same
    ''' title whose subtitle starts with TORSION. One call therefore appends the rows of all four
    ''' table scans in this order: column design, column check, flexural, torsion.
    ''' </summary>
    Sub Conc_Beam_Design2()
        Conc_Beam_Design1()
        Dim Iitem, Citem As Integer
        Dim ln, y(999) As String
        Dim Line1 As Object = ""
        Citem = 0
        Dim Itm As Integer

        For Iitem = 0 To Ntxt
            Line1 = Split(TxtL(Iitem), " ")
            Itm = 0

            For Each ln In Line1
                If ln <> "" Then
                    Itm = Itm + 1
                    y(Itm) = ln
                End If
            Next

            If y(1) = "ETABS" Then

                ' i1F again moves with each "ETABS" line until both the title and the subtitle
                ' match.
                i1F = Iitem
                Line1 = Split(TxtL(Iitem + 2), " ")
                Itm = 0

                For Each ln In Line1
                    If ln <> "" Then
                        Itm = Itm + 1
                        y(Itm) = ln
                    End If
                Next

                If y(1) = "C" And y(2) = "O" And y(3) = "N" And y(9) = "B" And y(10) = "E" And y(11) = "A" And
                        y(13) = "D" And y(14) = "E" And y(15) = "S" And y(19) = "O" And y(20) = "U" And y(21) = "T" Then
                    Line1 = Split(TxtL(Iitem + 4), " ")
                    Itm = 0
                    For Each ln In Line1
                        If ln <> "" Then
                            Itm = Itm + 1
                            y(Itm) = ln
                        End If
                    Next
                    ' The subtitle word is the only difference from the flexural search. A title
                    ' match with any other subtitle is passed over.
                    If y(1) = "TORSION" Then
                        Exit For
                    Else
                    End If
                End If
            End If
        Next

        For Iitem = i1F + 1 To Ntxt
            Line1 = Split(TxtL(Iitem), " ")

            For Each ln In Line1
                If ln = "ETABS" Then
                    i2E = Iitem
                    GoTo TableEndFound
                End If
            Next
        Next
TableEndFound:

        For Iitem = i1F + 2 To i2E - 1
            If TxtL(Iitem) <> "" Then

                ' The same quote-aware split is used, so quoted names stay whole in Txtw.
                Line1 = Regex.Split(TxtL(Iitem), "(""[^""]*"")|\s")
                Itm = 0

                For Each ln In Line1
                    If ln <> "" Then
                        Itm = Itm + 1
                        If Citem < Itm Then Citem = Itm
                        y(Itm) = ln.Trim(""""c)
                        Txtw(Iitem - (i1F + 2), Itm) = y(Itm)
                    End If
                Next
            End If
        Next

        ' Rows are handled as in Conc_Beam_Design1: field 5 only, and at most one grid row per
        ' table row.
        For Iitem = 1 To (i2E - 1) - (i1F + 1)
                If Txtw(Iitem, 5) = "Joint" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Joint shear ratio exceeds limit"
                ElseIf Txtw(Iitem, 5) = "Beam/Column" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Beam/Column capacity ratio exceeds limit"
                ElseIf Txtw(Iitem, 5) = "Reinforcing" Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = Txtw(Iitem, 2)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = Txtw(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Reinforcing required exceeds maximum allowed"
                Else
                End If

        Next

    End Sub

    ''' <summary>
    ''' Flags each column whose field 22 is CHECK and whose field 27 is above 1; a value of exactly
    ''' 1 passes. Iitem is not declared in this sub, so the loop uses a variable declared outside
    ''' it.
    ''' </summary>
    Sub COL_INTERACTION_check()
        For Iitem = 1 To nCol
            If ColumnLine(Iitem, 22) = "CHECK" And ColumnLine(Iitem, 27) > 1 Then
                error1.DG1.Rows.Add()
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = ColumnLine(Iitem, 1)
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = ColumnLine(Iitem, 2)
                ' The ratio is copied into the message as the text of field 27.
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Interaction Ratio=" & ColumnLine(Iitem, 27) & " >1 - Exceeds maximum allowed"
            End If
        Next


    End Sub

    ''' <summary>
    ''' Compares column steel with 1% and 6% of the section, taking the section as the product of
    ''' fields 15 and 16. DESIGN rows take the steel from field 27, and CHECK rows work it out from
    ''' the bar layout. Example: fields 15 and 16 of 40 and 50 give 2000, so the bounds are 20 and
    ''' 120. A steel area of 130 is reported as over and 18 as under, while 20 and 120 themselves
    ''' pass.
    ''' </summary>
    Sub max_and_min_as_col()
        For Iitem = 1 To nCol

            If ColumnLine(Iitem, 22) = "DESIGN" Then
                ' Val reads the leading number of a field and gives 0 for empty text. So a DESIGN
                ' row with an empty field 27 is reported as under the minimum whenever the section
                ' product is positive. The lower test is reached only when the upper one passes,
                ' so each row adds at most one message.
                If Val(ColumnLine(Iitem, 27)) > 0.06 * Val(ColumnLine(Iitem, 15)) * Val(ColumnLine(Iitem, 16)) Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = ColumnLine(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = ColumnLine(Iitem, 2)
                    ' A Language value of 0 gives English text and 1 gives Persian. Any other
                    ' value still adds the row but leaves cell 3 empty.
                    If Val(Language) = 0 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Compression bar area =" & ColumnLine(Iitem, 27) & " > 0.06* Total section Area= " & 0.06 * Val(ColumnLine(Iitem, 15)) * Val(ColumnLine(Iitem, 16))
                    ElseIf Val(Language) = 1 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "سطح مقطع آرماتور فشاری =" & ColumnLine(Iitem, 27) & " > 0.06* سطح مقطع کل = " & 0.06 * Val(ColumnLine(Iitem, 15)) * Val(ColumnLine(Iitem, 16))
                    End If

                ElseIf Val(ColumnLine(Iitem, 27)) < 0.01 * Val(ColumnLine(Iitem, 15)) * Val(ColumnLine(Iitem, 16)) Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = ColumnLine(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = ColumnLine(Iitem, 2)
                    If Val(Language) = 0 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Compression bar area =" & ColumnLine(Iitem, 27) & " < 0.01* Total section Area = " & 0.01 * Val(ColumnLine(Iitem, 15)) * Val(ColumnLine(Iitem, 16))
                    ElseIf Val(Language) = 1 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "سطح مقطع آرماتور فشاری =" & ColumnLine(Iitem, 27) & " < 0.01* سطح مقطع کل = " & 0.01 * Val(ColumnLine(Iitem, 15)) * Val(ColumnLine(Iitem, 16))
                    End If

                End If
            End If
            ' On CHECK rows the steel is counted from the bar layout. Fields 17 and 18 are taken
            ' as bars along each face, counted on two faces each. The 4 corner bars counted twice
            ' are taken off, and the count is multiplied by the area of one bar of the field 21
            ' diameter. Example: 4 and 3 per face give 8 + 6 - 4 = 10 bars; a diameter of 2 gives
            ' 3.14 per bar, so 31.4.
            If ColumnLine(Iitem, 22) = "CHECK" Then

                ' The bar-count expression is written out again for each message. Any change to it
                ' has to be made in the two conditions and all four message lines.
                If ((Val(ColumnLine(Iitem, 17)) * 2 + Val(ColumnLine(Iitem, 18)) * 2) - 4) * circle_area(Val(ColumnLine(Iitem, 21))) > 0.06 * Val(ColumnLine(Iitem, 15)) * Val(ColumnLine(Iitem, 16)) Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = ColumnLine(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = ColumnLine(Iitem, 2)
                    If Val(Language) = 0 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Compression bar area =" & (Val(ColumnLine(Iitem, 17)) * 2 + Val(ColumnLine(Iitem, 18)) * 2 - 4) * circle_area(Val(ColumnLine(Iitem, 21))) & " > 0.06* Total section Area = " & 0.06 * Val(ColumnLine(Iitem, 15)) * Val(ColumnLine(Iitem, 16))
                    ElseIf Val(Language) = 1 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "سطح مقطع آرماتور فشاری =" & (Val(ColumnLine(Iitem, 17)) * 2 + Val(ColumnLine(Iitem, 18)) * 2 - 4) * circle_area(Val(ColumnLine(Iitem, 21))) & " > 0.06* سطح مقطع کل = " & 0.06 * Val(ColumnLine(Iitem, 15)) * Val(ColumnLine(Iitem, 16))
                    End If

                ElseIf ((Val(ColumnLine(Iitem, 17)) * 2 + Val(ColumnLine(Iitem, 18)) * 2) - 4) * circle_area(Val(ColumnLine(Iitem, 21))) < 0.01 * Val(ColumnLine(Iitem, 15)) * Val(ColumnLine(Iitem, 16)) Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = ColumnLine(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = ColumnLine(Iitem, 2)
                    If Val(Language) = 0 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Compression bar area =" & (Val(ColumnLine(Iitem, 17)) * 2 + Val(ColumnLine(Iitem, 18)) * 2 - 4) * circle_area(Val(ColumnLine(Iitem, 21))) & " < 0.01* Total section Area = " & 0.01 * Val(ColumnLine(Iitem, 15)) * Val(ColumnLine(Iitem, 16))
                    ElseIf Val(Language) = 1 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "سطح مقطع آرماتور فشاری =" & (Val(ColumnLine(Iitem, 17)) * 2 + Val(ColumnLine(Iitem, 18)) * 2 - 4) * circle_area(Val(ColumnLine(Iitem, 21))) & " < 0.01* سطح مقطع کل = " & 0.01 * Val(ColumnLine(Iitem, 15)) * Val(ColumnLine(Iitem, 16))
                    End If

                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Runs seven independent limit tests on each beam in BeamLine, so one beam can add several
    ''' grid rows. The messages label field 17 as D=, field 18 as B=, field 45 as As overall Top and
    ''' field 46 as As overall Bot.
    ''' </summary>
    Sub max_and_min_as_beam()
        For Iitem = 1 To nBeam

            ' Flags a beam when a quarter of the distance between fields 22 and 23 is no more than
            ' the gap between fields 17 and 20. The distance is rounded to two decimals before the
            ' quarter is taken. Example: 1.5 and 5.5 give 4.00, so the quarter is 1.0. A gap of
            ' 0.6 minus 0.05 is 0.55, and since 1.0 is more than 0.55, no row is added.
            If Math.Round(Math.Abs(Val(BeamLine(Iitem, 23)) - Val(BeamLine(Iitem, 22))), 2) * 0.25 <= Math.Abs(Val(BeamLine(Iitem, 17)) - Val(BeamLine(Iitem, 20))) Then
                error1.DG1.Rows.Add()
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = BeamLine(Iitem, 1)
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = BeamLine(Iitem, 2)
                ' Language works as in the column checks; the Persian text adds the two compared
                ' values.
                If Val(Language) = 0 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Geometry limitation is Not satisfied"
                ElseIf Val(Language) = 1 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "ارتفاع موثر مقطع نباید بیشتر از یک چهارم طول دهانه آزاد باشد  طول دهانه آزاد:" & Math.Round(Math.Abs(Val(BeamLine(Iitem, 23)) - Val(BeamLine(Iitem, 22))), 2) & " ارتفاع موثر:" & Math.Abs(Val(BeamLine(Iitem, 17)) - Val(BeamLine(Iitem, 20)))
                End If

            End If

            ' Flags a width at or below a quarter of the depth. With a depth of 60 the limit is
            ' 15, so a width of exactly 15 is reported.
            If Val(BeamLine(Iitem, 18)) <= 0.25 * Val(BeamLine(Iitem, 17)) Then
                error1.DG1.Rows.Add()
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = BeamLine(Iitem, 1)
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = BeamLine(Iitem, 2)
                If Val(Language) = 0 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Geometry limitation is Not satisfied"
                ElseIf Val(Language) = 1 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "D=" & BeamLine(Iitem, 17) & ",B=" & BeamLine(Iitem, 18) & " عرض مقطع نباید کمتر از یک چهارم ارتفاع آن باشد"
                End If

            End If

            ' This test is strict, unlike the quarter-depth test: a field 18 of exactly 25 passes.
            If Val(BeamLine(Iitem, 18)) < 25.0 Then
                error1.DG1.Rows.Add()
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = BeamLine(Iitem, 1)
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = BeamLine(Iitem, 2)
                If Val(Language) = 0 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Geometry limitation is Not satisfied"
                ElseIf Val(Language) = 1 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "B=" & BeamLine(Iitem, 18) & " عرض مقطع نباید کمتر از 250 میلیمتر اختیار شود"
                End If

            End If

            ' Top steel is tested against two factors of the depth-width product. With
            ' non-negative dimensions the second factor is the larger one and decides the result.
            ' Example: 50 by 30 gives 1500, with bounds 0.525 and about 1.359, so a field 45 of
            ' 1.2 is reported. The emptiness guard matters because Val of an empty field is 0,
            ' which would always fall under the bound.
            If (Val(BeamLine(Iitem, 45)) <= 0.00035 * Val(BeamLine(Iitem, 17)) * Val(BeamLine(Iitem, 18)) Or Val(BeamLine(Iitem, 45)) <= 0.0009057110466368399 * Val(BeamLine(Iitem, 17)) * Val(BeamLine(Iitem, 18))) And BeamLine(Iitem, 45) <> "" Then
                error1.DG1.Rows.Add()
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = BeamLine(Iitem, 1)
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = BeamLine(Iitem, 2)
                If Val(Language) = 0 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Minimum Rebar area is Not satisfied"
                ElseIf Val(Language) = 1 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "As overall Top=" & BeamLine(Iitem, 45) & " حداقل سطح مقطع میلگرد مورد نیاز سفره بالا در آرماتور های سراسری رعایت نشده است"
                End If

            End If

            ' Bottom steel in field 46 gets the same two-factor minimum and the same guard against
            ' an empty field.
            If (Val(BeamLine(Iitem, 46)) <= 0.00035 * Val(BeamLine(Iitem, 17)) * Val(BeamLine(Iitem, 18)) Or Val(BeamLine(Iitem, 46)) <= 0.0009057110466368399 * Val(BeamLine(Iitem, 17)) * Val(BeamLine(Iitem, 18))) And BeamLine(Iitem, 46) <> "" Then
                error1.DG1.Rows.Add()
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = BeamLine(Iitem, 1)
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = BeamLine(Iitem, 2)
                If Val(Language) = 0 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Minimum Rebar area is Not satisfied"
                ElseIf Val(Language) = 1 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "As overall Bot.=" & BeamLine(Iitem, 46) & " حداقل سطح مقطع میلگرد مورد نیاز سفره پایین در آرماتور های سراسری رعایت نشده است"
                End If

            End If

            ' Bottom steel at or above 2.5% of the depth-width product is flagged. With 50 by 30
            ' the limit is 37.5, so 37.5 itself is reported.
            If Val(BeamLine(Iitem, 46)) >= 0.025 * Val(BeamLine(Iitem, 17)) * Val(BeamLine(Iitem, 18)) And BeamLine(Iitem, 46) <> "" Then
                error1.DG1.Rows.Add()
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = BeamLine(Iitem, 1)
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = BeamLine(Iitem, 2)
                If Val(Language) = 0 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Minimum Rebar area is Not satisfied"
                ElseIf Val(Language) = 1 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "As overall Bot.=" & BeamLine(Iitem, 46) & " نسبت آرماتور کششی نباید بیشتر از 0.025 اختیار شود"
                End If

            End If

            ' Flags a beam when either layer is under 2.26, but only when both fields hold text. A
            ' beam with one empty layer skips this test entirely.
            If (Val(BeamLine(Iitem, 45)) < 2.26 Or Val(BeamLine(Iitem, 46)) < 2.26) And (BeamLine(Iitem, 45) <> "") And (BeamLine(Iitem, 46) <> "") Then
                error1.DG1.Rows.Add()
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = BeamLine(Iitem, 1)
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = BeamLine(Iitem, 2)
                If Val(Language) = 0 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Minimum Rebar area is Not satisfied"
                ElseIf Val(Language) = 1 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "حداقل دو میلگرد با قطر مساوی و یا بزرگتر از 12 میلیمتر باید هم در پایین و هم در بالای مقطع در سراسر طول ادامه یابند"
                End If

            End If

        Next


    End Sub

    ''' <summary>
    ''' Reports names that are too long. Column and beam section names (field 3) and load
    ''' combination names are checked only while Etabs2013 is False. Pier names from the
    ''' PIER/SPANDREL section are checked whatever Etabs2013 holds. error1_check does not call this
    ''' sub.
    ''' </summary>
    Sub check_char_lenght()
        Dim Iitem As Integer

        If Etabs2013 = False Then
            For Iitem = 1 To nCol
                ' Not Length < 10 means 10 or more characters, so a 9-character name passes, which
                ' matches the limit of 9 in the message.
                If Not ColumnLine(Iitem, 3).Length < 10 Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Column"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = ColumnLine(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = ColumnLine(Iitem, 2)
                    If Val(Language) = 0 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Character lenght of section " & ColumnLine(Iitem, 3) & " is more than maximum allowed. Maximum character allowed for section name is 9."
                    ElseIf Val(Language) = 1 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = " بیش از تعداد مجاز است. حداکثر تعداد حروف مجاز در نام گذاری مقاطع 9 حرف میباشد " & ColumnLine(Iitem, 3) & " تعداد کاراکتر های مقطع با نام "
                    End If

                End If
            Next

            ' Beam section names follow the same field 3 rule and the same limit as columns.
            For Iitem = 1 To nBeam
                If Not BeamLine(Iitem, 3).Length < 10 Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "Beam"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = BeamLine(Iitem, 1)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = BeamLine(Iitem, 2)
                    If Val(Language) = 0 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Character lenght of section " & BeamLine(Iitem, 3) & " is more than maximum allowed. Maximum character allowed for section name is 9."
                    ElseIf Val(Language) = 1 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = " بیش از تعداد مجاز است. حداکثر تعداد حروف مجاز در نام گذاری مقاطع 9 حرف میباشد " & BeamLine(Iitem, 3) & " تعداد کاراکتر های مقطع با نام "
                    End If

                End If
            Next

        End If
        '----- Combo

        Dim Citem As Integer
        Dim ln, y(999) As String
        Dim Line1 As Object = ""
        Citem = 0
        Dim Itm As Integer

        ' The combination list is read from the model export (E2kL), where a section opens with a
        ' line starting with "$". Without a "$ LOAD COMBINATIONS" line the section is read as empty.
        i1F = Ne2k : i2E = Ne2k + 1
        ' The section start is recognized only when "$" is the first token and the next two tokens
        ' are LOAD and COMBINATIONS.
        For Iitem = 0 To Ne2k
            Line1 = Split(E2kL(Iitem), " ")
            Itm = 0

            For Each ln In Line1
                If ln <> "" Then
                    Itm = Itm + 1
                    y(Itm) = ln
                End If
            Next

            If y(1) = "$" Then

                If y(2) = "LOAD" And y(3) = "COMBINATIONS" Then

                    i1F = Iitem

                    Exit For
                End If
            End If
        Next

        ' The section ends at the next line that has a "$" token anywhere on it. If none follows,
        ' i2E stays at Ne2k + 1.
        For Iitem = i1F + 1 To Ne2k
            Line1 = Split(E2kL(Iitem), " ")

            For Each ln In Line1
                If ln <> "" Then
                    If ln = "$" Then
                        i2E = Iitem
                        GoTo CombosEndFound
                    End If
                End If
            Next
        Next
CombosEndFound:

        For Iitem = i1F + 1 To i2E - 1
            If E2kL(Iitem) <> "" Then
                Line1 = Regex.Split(E2kL(Iitem), "(""[^""]*"")|\s")
                Itm = 0
                For Each ln In Line1
                    If ln <> "" Then
                        Itm = Itm + 1
                        If Citem < Itm Then Citem = Itm
                        y(Itm) = ln.Trim(""""c)
                        E2kw(Iitem - (i1F), Itm) = y(Itm)
                    End If
                Next
            End If
        Next

        ' E2kw holds the combination rows only until the pier pass below reuses the array, so the
        ' combination names must be checked here.
        If Etabs2013 = False Then
            For Iitem = 1 To (i2E - 1) - (i1F + 1)
                ' Field 2 is the name. A name of 8 or more characters is listed, against the limit
                ' of 7 in the message. A combination has one line per load case, so its name is
                ' listed on its first line only.
                If Not E2kw(Iitem, 2).Trim(""""c).Length < 8 And E2kw(Iitem, 2) <> E2kw(Iitem - 1, 2) Then
                    error1.DG1.Rows.Add()
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "COMBO"
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = E2kw(Iitem, 2).Trim(""""c)
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = "-"
                    If Val(Language) = 0 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Character lenght of Combo " & E2kw(Iitem, 2).Trim(""""c) & " is more than maximum allowed. Maximum character allowed for combo name is 7."
                    ElseIf Val(Language) = 1 Then
                        error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = " بیش از تعداد مجاز است. حداکثر تعداد حروف مجاز در نام گذاری کومبو 7 حرف میباشد " & E2kw(Iitem, 2).Trim(""""c) & " تعداد کاراکتر های کومبو با نام "
                    End If

                End If
            Next
        End If

        '-----Pier
        Citem = 0
        ' The pier pass repeats the combination steps on the "$ PIER/SPANDREL NAMES" section. It
        ' resets i1F and i2E first, so a missing section again gives empty loops, and it
        ' overwrites E2kw from row 1 up.
        i1F = Ne2k : i2E = Ne2k + 1
        For Iitem = 0 To Ne2k
            Line1 = Split(E2kL(Iitem), " ")
            Itm = 0

            For Each ln In Line1
                If ln <> "" Then
                    Itm = Itm + 1
                    y(Itm) = ln
                End If
            Next

            If y(1) = "$" Then

                ' As with combinations, "$" must be the first token, followed by these two words.
                If y(2) = "PIER/SPANDREL" And y(3) = "NAMES" Then

                    i1F = Iitem

                    Exit For
                End If
            End If
        Next

        For Iitem = i1F + 1 To Ne2k
            Line1 = Split(E2kL(Iitem), " ")

            For Each ln In Line1
                If ln <> "" Then
                    If ln = "$" Then
                        i2E = Iitem
                        GoTo PiersEndFound
                    End If
                End If
            Next
        Next
PiersEndFound:

        For Iitem = i1F + 1 To i2E - 1
            If E2kL(Iitem) <> "" Then
                Line1 = Regex.Split(E2kL(Iitem), "(""[^""]*"")|\s")
                Itm = 0
                For Each ln In Line1
                    If ln <> "" Then
                        Itm = Itm + 1
                        If Citem < Itm Then Citem = Itm
                        y(Itm) = ln.Trim(""""c)
                        E2kw(Iitem - (i1F), Itm) = y(Itm)
                    End If
                Next
            End If
        Next

        ' Pier names of 10 or more characters are listed. Each row is listed without comparing it
        ' with the row before, unlike the combination check.
        For Iitem = 1 To (i2E - 1) - (i1F + 1)
            If Not E2kw(Iitem, 2).Trim(""""c).Length < 10 Then
                error1.DG1.Rows.Add()
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(0).Value = "PIER"
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(1).Value = E2kw(Iitem, 2).Trim(""""c)
                error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(2).Value = "-"
                If Val(Language) = 0 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = "Character lenght of PIER " & E2kw(Iitem, 2).Trim(""""c) & " is more than maximum allowed. Maximum character allowed for PIER name is 9."
                ElseIf Val(Language) = 1 Then
                    error1.DG1.Rows(error1.DG1.RowCount - 1).Cells(3).Value = " بیش از تعداد مجاز است. حداکثر تعداد حروف مجاز در نام گذاری پایر 9 حرف میباشد " & E2kw(Iitem, 2).Trim(""""c) & " تعداد کاراکتر های پایر با نام "
                End If

            End If
        Next
    End Sub


    ''' <summary>
    ''' Fills DG1 in a fixed order. It calls Conc_Beam_Design2, which chains through all four table
    ''' scans, then runs the interaction, column steel and beam limit checks. Rows are only appended
    ''' and nothing here clears DG1, so running it twice lists every problem twice.
    ''' </summary>
    Sub error1_check()
        Conc_Beam_Design2()
        COL_INTERACTION_check()
        max_and_min_as_col()
        max_and_min_as_beam()
    End Sub

End Module
