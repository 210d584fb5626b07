' Holds the lines of two text inputs in fixed-size shared arrays and splits a chosen section of
' each into word grids. Callers fill E2kL or TxtL line by line, set Ne2k or Ntxt to the last
' filled index, and then call E2km1 or txtm1. Each routine finds a start heading and the next
' heading after it, then writes the words of every line in between into E2kw or Txtw. Both
' routines leave the section bounds in the shared i1F and i2E, so each call overwrites the bounds
' found by the one before.
Option Strict Off
Option Explicit On
Module _Data
    Public Language As String
    Public Etabs2013 As Boolean
    Public Ne2k, Ntxt, Ntxt2 As Integer
    ''' <summary>
    ''' E2kL and TxtL are read from index 0 up to Ne2k and Ntxt inclusive, so those counts are last
    ''' indices, not lengths.
    ''' </summary>
    Public E2kL(1999999) As String
    Public TxtL(1999999) As String
    Public Txt2L(99999) As String
    ''' <summary>
    ''' Word grids filled by E2km1 and txtm1. The first index is the line's position within the
    ''' section and the second is the 1-based word number. Column 0 is never written by those
    ''' routines, and a line can hold at most 99 words.
    ''' </summary>
    Public E2kw(199999, 99) As String
    Public Txtw(199999, 99) As String
    Public Txt2w(9999, 999) As String
    Public LineAssign(199999, 99), ColumnLine(199999, 99), BeamLine(199999, 99) As String
    ''' <summary>
    ''' Start and end line indices of the section most recently found. E2km1 leaves them unchanged
    ''' when its search finds nothing.
    ''' </summary>
    Public i1F As Integer, i2E As Integer

    Public nStory_withref, nStory As Integer
    Public Story_name_withref(999, 9), Story_name(999, 9) As String
    Public nLine, nCol, nBeam As Integer

    Public X0, Y0 As Single

    Public Type_Col(9999, 999) As String
    Public Listofer_Col(9999, 99) As String
    Public Listofer_Beam(9999, 99) As String
    Public N_Col_Type As Integer

    Public error_bottom_clicked As Boolean

    Public ShearWall(99999, 99) As Object
    Public nShearWall As Integer

    Public nSectionDesigner As Integer
    Public SectionDesigner(999, 99) As String
    Public nSDshape As Integer
    Public SDshape(9999, 999) As String
    Public nSimpl_Out_1 As Integer
    Public Simpl_Out_1(9999, 20) As String
    Public nUniform_Out_1_C As Integer
    Public Uniform_Out_1_C(9999, 20) As String
    Public nUniform_Out_1_D As Integer
    Public Uniform_Out_1_D(9999, 20) As String
    Public nGeneral_Out_1_C As Integer
    Public General_Out_1_C(9999, 20) As String
    Public nGeneral_Out_1_D As Integer
    Public General_Out_1_D(9999, 20) As String
    Public nFloor As Integer
    Public Floor(9999, 999) As String

    ''' <summary>
    ''' Components are not zero-padded, so 9:05:03 gives Time:9h:5m:3s.
    ''' </summary>
    Public Function currenttime() As String
        currenttime = "Time:" & Now().Hour & "h:" & Now().Minute & "m:" & Now().Second & "s"
    End Function

    ''' <summary>
    ''' Finds the line whose first three words are $, FRAME and SECTIONS, then the next line holding
    ''' a $ word. It stores the words of each line in between into E2kw, with row 1 for the line
    ''' right after the heading.
    ''' </summary>
    Public Sub E2km1()
        Dim Word As String, i As Integer
        Dim T(999) As String
        Dim Text As Object = ""
        Dim maxword As Integer = 0
        ' Words are packed into T from index 1, skipping the empty strings that runs of spaces
        ' leave between words.
        For i = 0 To Ne2k
            Text = Split(E2kL(i), " ")
            Dim wordCount As Integer = 0
            For Each Word In Text
                If Word <> "" Then
                    wordCount += 1
                    T(wordCount) = Word
                End If
            Next
            If T(1) = "$" Then
                If T(2) = "FRAME" And T(3) = "SECTIONS" Then
                    i1F = i
                    Exit For
                End If

            End If
        Next

        ' Any word equal to $ ends the section, not only a leading one.
        For i = i1F + 1 To Ne2k
            Text = Split(E2kL(i), " ")
            For Each Word In Text
                If Word <> "" Then
                    If Word = "$" Then
                        i2E = i
                        GoTo FoundSectionEnd
                    End If
                End If
            Next
        Next
FoundSectionEnd:
        For i = i1F + 1 To i2E - 1
            ' Regex.Split returns captured groups as items, so a quoted value containing spaces
            ' stays one word. For example, FRAMESECTION "B 20X40" gives FRAMESECTION and B 20X40
            ' once the quotes are trimmed. An empty line gets an empty string, so the loop yields
            ' nothing for it.
            Text = "" : If E2kL(i) <> "" Then Text = System.Text.RegularExpressions.Regex.Split(E2kL(i), "(""[^""]*"")|\s")
            Dim wordCount As Integer = 0
            For Each Word In Text
                If Word <> "" Then
                    wordCount += 1
                    If maxword < wordCount Then
                        maxword = wordCount
                    End If
                    T(wordCount) = Word.Trim(""""c)
                    ' Row i - i1F makes the first line after the heading row 1.
                    E2kw(i - i1F, wordCount) = T(wordCount)
                End If
            Next
        Next
    End Sub


    ''' <summary>
    ''' Looks for a line whose first word matches the marker below, where the line two further on
    ''' spells a heading in single letters separated by spaces. Those letters are checked at word
    ''' positions 1-3, 9-11, 15-17 and 20-22. The table runs from that heading to the next line
    ''' containing the marker word, or to the last line.
    ''' </summary>
    Public Sub txtm1()
        Dim Word As String, i As Integer
        Dim T(999) As String
        Dim Text As Object = ""
        Dim maxword As Integer = 0
        ' Starting i1F at Ntxt makes a failed search produce no rows. In that case i2E becomes
        ' Ntxt + 1, so the copy loop runs from Ntxt + 2 to Ntxt and does nothing.
        i1F = Ntxt
        For i = 0 To Ntxt
            Text = Split(TxtL(i), " ")
            Dim wordCount As Integer = 0
            For Each Word In Text
                If Word <> "" Then
                    wordCount += 1
                    T(wordCount) = Word
                End If
            Next
            If T(1) = "ETABS" Then

                Text = Split(TxtL(i + 2), " ")
                wordCount = 0
                For Each Word In Text
                    If Word <> "" Then
                        wordCount += 1
                        T(wordCount) = Word
                    End If
                Next
                If T(1) = "C" And T(2) = "O" And T(3) = "N" And T(9) = "C" And T(10) = "O" And T(11) = "L" And T(15) = "C" And T(16) = "H" And T(17) = "E" And T(20) = "O" And T(21) = "U" And T(22) = "T" Then
                    i1F = i
                    Exit For
                End If
            End If
        Next

        ' Without a later marker line, the table runs to the last line, Ntxt.
        i2E = Ntxt + 1
        For i = i1F + 1 To Ntxt
            Text = Split(TxtL(i), " ")
            For Each Word In Text
                If Word = "ETABS" Then
                    i2E = i
                    GoTo FoundTableEnd
                End If
            Next
        Next
FoundTableEnd:
        ' Copying starts at the heading line itself, i1F + 2, which becomes Txtw row 0, so data
        ' rows start at row 1.
        For i = i1F + 2 To i2E - 1
            Text = "" : If (TxtL(i) <> "") Then Text = System.Text.RegularExpressions.Regex.Split(TxtL(i), "(""[^""]*"")|\s")
            Dim wordCount As Integer = 0
            For Each Word In Text
                If Word <> "" Then
                    wordCount += 1
                    If maxword < wordCount Then
                        maxword = wordCount
                    End If
                    T(wordCount) = Word.Trim(""""c)
                    Txtw(i - (i1F + 2), wordCount) = T(wordCount)
                End If
            Next
        Next
    End Sub

End Module
