' Turns the table-formatted model text held in S2kL into a keyword-based e2k model file through
' sap_s2k_to_e2k, and into a fixed-layout text report of concrete design results through
' sap_s2k_to_txt. Both files are written in the folder named by sap_to_etabs.txtsavepath.Text.
' Each step finds one table by its TABLE: header and splits that table's rows into S2kw. It then
' appends its output by streaming the current file into a $-prefixed copy, adding lines, deleting
' the original and renaming the copy back. The steps pass results on through module arrays:
' grid_stories fills storiessap, points_sap reads it to fill pointsap, and line_connectivity reads
' pointsap to fill Framestory, which line_assignsap and both report tables read. So the call order
' inside each entry point matters, and the report's story column is filled only after
' sap_s2k_to_e2k has run.
Option Explicit On

Imports System.IO


Module sapconverter
    ''' <summary>
    ''' Index of the last line in S2kL, not a count: every scan runs from 0 through Ns2k inclusive.
    ''' </summary>
    Public Ns2k As Integer
    ''' <summary>
    ''' Input text, one line per element. The table steps edit it in place, turning each '=' inside
    ''' the table they read into a space, and filename() rewrites the File line; these edits persist
    ''' for every later step.
    ''' </summary>
    Public S2kL(1999999) As String
    ''' <summary>
    ''' Token grid for the table being handled: row r holds the r-th line after the table header and
    ''' column f its f-th token, both counted from 1, so the store loops never write row 0 or column
    ''' 0. Each step overwrites only the cells its own table reaches, so cells past a shorter table
    ''' or a shorter row keep what an earlier step put there.
    ''' </summary>
    Public S2kw(19999, 999) As String
    ''' <summary>
    ''' Stories from grid_stories, filled from index 1 in the order they are written: column 1 is
    ''' the story name, column 2 its elevation text exactly as read. nstorysap holds how many rows
    ''' are filled.
    ''' </summary>
    Dim storiessap(999, 3) As String
    Dim nstorysap As Integer
    ''' <summary>
    ''' Joints from points_sap, filled from index 1: column 1 is the joint name, 2 to 4 the three
    ''' coordinates as text, and 5 the story whose elevation text equals the third coordinate.
    ''' npointsap holds the last filled index.
    ''' </summary>
    Dim pointsap(999999, 5) As String
    Dim npointsap As Integer
    ''' <summary>
    ''' One row per connectivity-table row: column 1 is the frame name, 2 the story found from its
    ''' higher end, 3 "C" when both ends share X and Y text or "B" otherwise. Later steps look rows
    ''' up by frame name, not by index.
    ''' </summary>
    Dim Framestory(999999, 3) As String
    ''' <summary>
    ''' Set to the exit value of the connectivity loop, which is the frame row count plus one.
    ''' </summary>
    Dim nFramestory As Integer

    '==Convert=========================================================
    Public Sub sap_s2k_to_e2k()
        ' file_Load must come first because it creates the working file that every later step
        ' copies from, and end_etabs must come last. grid_stories has to precede points_sap, which
        ' precedes line_connectivity, which precedes line_assignsap, because each reads the arrays
        ' the one before fills. The order of the section steps is also the order of their sections
        ' in the output.
        file_Load()
        filename()
        p_control()
        grid_stories()
        material()
        frame_section_general()
        rebar()
        frame_section_Concrete_col()
        frame_section_Concrete_beam()
        points_sap()
        line_connectivity()
        line_assignsap()
        end_etabs()
    End Sub

#Region "SapToEtabs"

    ''' <summary>
    ''' Creates the working e2k file in the chosen folder with one $ comment line and two blank
    ''' lines. The StreamWriter path constructor truncates, so any existing file of that name is
    ''' replaced. Every later step expects this file to exist.
    ''' </summary>
    Private Sub file_Load()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim objWriter As New System.IO.StreamWriter(filename_to_save)
        objWriter.Write("$ Genereted By Easy Concrete Detailing (ECD) - www.vendor.example")
        objWriter.WriteLine()
        objWriter.WriteLine()
        ' Closing flushes the text and releases the file so the next step can open it for reading.
        objWriter.Close()

    End Sub

    ''' <summary>
    ''' Appends the closing end-of-model line with the same copy-and-swap steps the table methods
    ''' use.
    ''' </summary>
    Private Sub end_etabs()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        ' A file can't be read and rewritten in place through these two streams, so each appending
        ' step streams the current file line by line into the $-prefixed copy. ReadLine drops each
        ' line ending and WriteLine writes the writer's own, so all line endings come out the
        ' same.
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.WriteLine("$ END OF MODEL FILE")
        objWriter.WriteLine()
        ' Both streams must be closed before Kill: the writer so the copy is flushed, and the
        ' reader because the original can't be deleted while it is still open.
        objWriter.Close()
        objReader.Close()
        ' Kill deletes the original and Rename moves the copy onto its name. If Kill fails both
        ' files remain; if Rename fails only the $-prefixed copy is left.
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

    ''' <summary>
    ''' Copies the input's File line, after blanking some substrings, into the output as a $
    ''' comment. It finds the first line whose first token is File, using the quote-aware tokenizer
    ''' described below.
    ''' </summary>
    Private Sub filename()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename_txt As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            ' The pattern splits on single whitespace characters. A double-quoted run is matched
            ' whole and, being a captured group, comes back as one token with its quotes. So A "b
            ' c"  d gives the tokens A, "b c" and d. Runs of spaces yield empty strings, which the
            ' loop skips, so fld counts only real tokens. Every step tokenizes its rows this way;
            ' the header searches split on single spaces, so a quoted title gives one token a word.
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            ' s2k is not cleared between lines. A blank line leaves s2k(1) as the first token of
            ' the last non-blank line, and slots past the current token count keep earlier tokens;
            ' the same holds in every header search in this module.
            If s2k(1) = "File" Then
                ' These are plain substring replacements, so matching letters inside longer words
                ' are replaced too, each by a single space.
                S2kL(ii) = S2kL(ii).Replace("was", " ")
                S2kL(ii) = S2kL(ii).Replace("at", " ")
                S2kL(ii) = S2kL(ii).Replace("on", " ")
                ' Exit For leaves ii on the File line, which the write below uses. When no line
                ' matches, the loop finishes with ii at Ns2k + 1, and that element is written
                ' instead.
                Exit For
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        ' The File line is prefixed like the other $ lines, and a blank line separates it from the
        ' next section.
        objWriter.Write("$ ")
        objWriter.WriteLine(S2kL(ii))
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

    ''' <summary>
    ''' Writes one REBARDEFINITION line per RebarID row of the REBAR SIZES table, taking the bar
    ''' name and the values of the row's second and third key=value pairs.
    ''' </summary>
    Private Sub rebar()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        ' Header search: lines are split on single spaces, empty pieces from runs of spaces are
        ' skipped, and each token is stripped of double quotes. So TABLE: "REBAR SIZES" yields
        ' REBAR and SIZES as tokens two and three. The first matching line sets i1F; if none
        ' matches, i1F keeps its earlier value.
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl.Trim(""""c)
                End If
            Next
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "REBAR") And (s2k(3).Trim(""""c) = "SIZES") Then
                    i1F = ii
                    Exit For
                End If
            End If
        Next
        ' The table ends at the next line holding a TABLE: token anywhere on it, not only as its
        ' first token, or at END TABLE DATA; i2E gets that line's index. If there is no such line,
        ' the loop runs out and i2E keeps its earlier value.
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Or S2kL(ii) = "END TABLE DATA" Then
                        i2E = ii
                        ' GoTo leaves the token loop and the line loop together, which a single
                        ' Exit For can't do.
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        ' Turning '=' into a space makes each key=value pair two tokens, so a row reads key,
        ' value, key, value from field 1. A row RebarID=N10 K=0.8 L=10 splits into RebarID, N10,
        ' K, 0.8, L and 10, putting the values in fields 2, 4 and 6.
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        ' Each non-blank row is stored at S2kw row ii - i1F, so the first line after the header is
        ' row 1. A blank line stores nothing but still uses up its row number. maxs2kc ends as the
        ' most tokens on any stored row and stays zero if nothing was stored.
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        ' The section heading goes straight after the copied text.
        objWriter.WriteLine("$ REBAR DEFINITIONS")
        For ii = 1 To i2E - 1 - (i1F + 1)
            ' The test below doesn't depend on jj, so Exit For makes each matching row write once.
            ' The inner loop runs only when maxs2kc is at least 1, so a table with no stored rows
            ' writes only the heading.
            For jj As Integer = 1 To maxs2kc
                ' Only rows whose first key is RebarID are written. Concatenating "" turns a field
                ' that was never set into an empty string.
                If S2kw(ii, 1) = "RebarID" Then
                    objWriter.Write("  REBARDEFINITION  ")
                    objWriter.Write("""" & S2kw(ii, 2) & """")
                    objWriter.Write("  AREA  ")
                    objWriter.Write(S2kw(ii, 4) & "")
                    objWriter.Write("  DIA  ")
                    objWriter.Write(S2kw(ii, 6) & "")
                    objWriter.WriteLine()
                    Exit For
                End If
            Next
        Next
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

    ''' <summary>
    ''' Writes one MATERIAL line per Material row of the MATERIAL PROPERTIES table whose sixth
    ''' header token is GENERAL, giving the name and the upper-cased value of the second pair as
    ''' DESIGNTYPE.
    ''' </summary>
    Private Sub material()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            ' Unlike rebar(), the tokens here keep their quotes, so the first token must be TABLE:
            ' exactly, and each later token is trimmed of quotes only when it is compared.
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "MATERIAL") And (s2k(3).Trim(""""c) = "PROPERTIES") Then
                    If (s2k(6) IsNot DBNull.Value) And (s2k(6).Trim(""""c) = "GENERAL") Then
                        i1F = ii
                        Exit For
                    End If
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Or S2kL(ii) = "END TABLE DATA" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        ' Only lines strictly between the header and the end line are edited; lines before the
        ' header, and from the end line on, keep their '=' signs.
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.WriteLine("$ MATERIAL PROPERTIES")
        For ii = 1 To i2E - 1 - (i1F + 1)
            For jj As Integer = 1 To maxs2kc
                If S2kw(ii, 1) = "Material" Then
                    objWriter.Write("  MATERIAL  ")
                    objWriter.Write("""" & S2kw(ii, 2) & """")
                    objWriter.Write("  DESIGNTYPE  ")
                    ' ToUpper changes only the design type, so Concrete becomes CONCRETE; the name
                    ' in field 2 is written as read.
                    objWriter.Write("""" & S2kw(ii, 4).ToUpper & """")
                    objWriter.WriteLine()
                    Exit For
                End If
            Next
        Next
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

    ''' <summary>
    ''' Writes FRAMESECTION lines from the FRAME SECTION PROPERTIES table whose seventh header token
    ''' is GENERAL, for rows whose shape is Rectangular.
    ''' </summary>
    Private Sub frame_section_general()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "FRAME") And (s2k(3).Trim(""""c) = "SECTION") And (s2k(4).Trim(""""c) = "PROPERTIES") Then
                    ' The general, column and beam variants of this table share their first four
                    ' header tokens, so this seventh-token test decides which one this step reads.
                    If (s2k(7).Trim(""""c) = "GENERAL") Then
                        i1F = ii
                        Exit For
                    End If
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Or S2kL(ii) = "END TABLE DATA" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.WriteLine("$ FRAME SECTIONS")
        For ii = 1 To i2E - 1 - (i1F + 1)
            For jj As Integer = 1 To maxs2kc
                ' The shape test is an exact, case-sensitive match, so rows of any other shape
                ' write nothing. Fields 2, 4, 6, 8 and 10 hold the values of the first five pairs,
                ' in the order they are written below.
                If (S2kw(ii, 1) = "SectionName") And (S2kw(ii, 6) = "Rectangular") Then
                    objWriter.Write("  FRAMESECTION  ")
                    objWriter.Write("""" & S2kw(ii, 2) & """")
                    objWriter.Write("  MATERIAL  ")
                    objWriter.Write("""" & S2kw(ii, 4) & """")
                    objWriter.Write("  SHAPE  ")
                    objWriter.Write("""" & S2kw(ii, 6) & """")
                    objWriter.Write("  D  ")
                    objWriter.Write(S2kw(ii, 8) & "")
                    objWriter.Write("  B  ")
                    objWriter.Write(S2kw(ii, 10) & "")
                    objWriter.WriteLine()
                    Exit For
                End If
            Next
        Next
        ' A blank line closes the section.
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

    ''' <summary>
    ''' Writes a CONCRETESECTION line of type COLUMN for every SectionName row of the FRAME SECTION
    ''' PROPERTIES table whose eighth header token is COLUMN. It leaves the section open so
    ''' frame_section_Concrete_beam can add beam lines under the same heading.
    ''' </summary>
    Private Sub frame_section_Concrete_col()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "FRAME") And (s2k(3).Trim(""""c) = "SECTION") And (s2k(4).Trim(""""c) = "PROPERTIES") Then
                    If (s2k(7) IsNot DBNull.Value) And (s2k(8).Trim(""""c) = "COLUMN") Then
                        i1F = ii
                        Exit For
                    End If
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Or S2kL(ii) = "END TABLE DATA" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        ' Finally closes both streams even if a write throws. Kill and Rename come after the Try,
        ' so on an exception they don't run: the original file stays as it was and a partial
        ' $-prefixed copy remains beside it.
        Try
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.WriteLine("$ CONCRETE SECTIONS")
        For ii = 1 To i2E - 1 - (i1F + 1)
            For jj As Integer = 1 To maxs2kc
                If (S2kw(ii, 1) = "SectionName") Then
                    objWriter.Write("  CONCRETESECTION  ")
                    objWriter.Write("""" & S2kw(ii, 2) & """")
                    objWriter.Write("  TYPE  ")
                    objWriter.Write("""COLUMN""")
                    ' PATTERN joins the values of the eighth and seventh pairs as R-a-b, so with
                    ' field 16 = 3 and field 14 = 4 it writes "R-3-4". Fields 10, 12, 18 and 28
                    ' are the values of the fifth, sixth, ninth and fourteenth pairs.
                    objWriter.Write("  PATTERN  ""R-")
                    objWriter.Write(S2kw(ii, 16) & "-" & S2kw(ii, 14) & """")
                    objWriter.Write("  TRANSREINF  ")
                    objWriter.Write("""" & S2kw(ii, 10) & """")
                    objWriter.Write("  COVER  ")
                    objWriter.Write("""" & S2kw(ii, 12) & """")
                    objWriter.Write("  REBAR  ")
                    objWriter.Write("""" & S2kw(ii, 18) & """")
                    objWriter.Write("  DESIGNCHECK  ")
                    objWriter.Write("""" & S2kw(ii, 28).ToUpper & """")
                    objWriter.WriteLine()
                    Exit For
                End If
            Next
        Next
        Finally
        objWriter.Close()
        objReader.Close()
        End Try
        ' No blank line is written at the end here, so the beam lines added next land directly
        ' under the CONCRETE SECTIONS heading.
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

    ''' <summary>
    ''' Adds CONCRETESECTION lines of type BEAM, taken from the FRAME SECTION PROPERTIES table whose
    ''' eighth header token is BEAM, under the heading frame_section_Concrete_col wrote. It then
    ''' closes the section with a blank line.
    ''' </summary>
    Private Sub frame_section_Concrete_beam()
        ' Without a BEAM table these leave every range below empty.
        i1F = Ns2k
        i2E = Ns2k
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "FRAME") And (s2k(3).Trim(""""c) = "SECTION") And (s2k(4).Trim(""""c) = "PROPERTIES") Then
                    If (s2k(7) IsNot DBNull.Value) And (s2k(8).Trim(""""c) = "BEAM") Then
                        i1F = ii
                        Exit For
                    End If
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Or S2kL(ii) = "END TABLE DATA" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        For ii = 1 To i2E - 1 - (i1F + 1)
            For jj As Integer = 1 To maxs2kc
                If (S2kw(ii, 1) = "SectionName") Then
                    objWriter.Write("  CONCRETESECTION  ")
                    objWriter.Write("""" & S2kw(ii, 2) & """")
                    objWriter.Write("  TYPE  ")
                    objWriter.Write("""BEAM""")
                    ' COVERTOP and COVERBOTTOM take the values of the fourth and fifth pairs, in
                    ' fields 8 and 10.
                    objWriter.Write("  COVERTOP  ")
                    objWriter.Write("""" & S2kw(ii, 8) & """")
                    objWriter.Write("  COVERBOTTOM  ")
                    objWriter.Write("""" & S2kw(ii, 10) & """")
                    objWriter.WriteLine()
                    Exit For
                End If
            Next
        Next
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

    ''' <summary>
    ''' Writes the program line and the controls section. Only the units come from the PROGRAM
    ''' CONTROL table; the other control lines are fixed text.
    ''' </summary>
    Private Sub p_control()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "PROGRAM") And (s2k(3).Trim(""""c) = "CONTROL") Then
                    i1F = ii
                    Exit For
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Or S2kL(ii) = "END TABLE DATA" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.WriteLine("$ PROGRAM INFORMATION")
        objWriter.WriteLine("  PROGRAM  ""ETABS""  VERSION ""9.0.0"" ")
        objWriter.WriteLine()
        objWriter.WriteLine("$ CONTROLS")
        For ii = 1 To i2E - 1 - (i1F + 1)
            For jj As Integer = 1 To maxs2kc
                ' Every field of every row is searched for CurrUnits, and the two tokens after it
                ' are written, each stripped of quotes, then commas, then upper-cased. A row
                ' CurrUnits=Kgf, cm, C splits into CurrUnits, then Kgf and cm each with a trailing
                ' comma, then C, and writes "KGF" "CM". A quoted value stays one token, so "Kgf,
                ' cm, C" would be written whole as "KGF, CM, C".
                If S2kw(ii, jj) = "CurrUnits" Then
                    ' The UNITS text has no line break of its own. The WriteLine after the loop
                    ' ends it, or writes a blank line when no CurrUnits was found, and several
                    ' matches would all share one line.
                    objWriter.Write("  UNITS  ")
                    objWriter.Write("""" & S2kw(ii, jj + 1).Trim(""""c).Trim(","c).ToUpper() & """  ")
                    objWriter.Write("""" & S2kw(ii, jj + 2).Trim(""""c).Trim(","c).ToUpper() & """")
                End If
            Next
        Next
        objWriter.WriteLine()
        ' Merge tolerance and live-load reduction lines are written the same whatever the input
        ' holds.
        objWriter.WriteLine("  PREFERENCE  MERGETOL 1")
        objWriter.WriteLine("  RLLF  METHOD ""TRIBAREAUBC97""  USEDEFAULTMIN ""YES""")
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

    ''' <summary>
    ''' Writes the story list and the X and Y grid lines from the GRID LINES table. It also records
    ''' each story's name and elevation in storiessap for points_sap and line_connectivity.
    ''' </summary>
    Private Sub grid_stories()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "GRID") And (s2k(3).Trim(""""c) = "LINES") Then
                    i1F = ii
                    Exit For
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Or S2kL(ii) = "END TABLE DATA" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.WriteLine("$ STORIES - IN SEQUENCE FROM TOP")
        Dim nstory As Integer
        ' Rows are walked from last to first, and only rows whose fourth field is Z become
        ' stories. A Z row with another Z row just above it is written with HEIGHT equal to its
        ' coordinate minus that row's; the first Z row in the table becomes BASE with ELEV. For Z
        ' rows A, B, C at 0, 300, 600 the output is C height 300, B height 300, then BASE elev 0,
        ' and storiessap gets C 600, B 300, BASE 0.
        For ii = i2E - 1 - (i1F + 1) To 1 Step -1
            For jj As Integer = 1 To maxs2kc
                If S2kw(ii, 4) = "Z" Then
                    ' Row 0 of S2kw is never written, so a Z row stored as row 1 always counts as
                    ' having no Z row above it and becomes BASE.
                    If S2kw(ii - 1, 4) <> "Z" Then
                        objWriter.Write("  STORY  ")
                        objWriter.Write("""BASE""" & "  ")
                        objWriter.Write("ELEV" & "  ")
                        objWriter.Write("""" & S2kw(ii, 8) & """")
                        objWriter.WriteLine()
                        nstory = nstory + 1
                        storiessap(nstory, 1) = "BASE"
                        storiessap(nstory, 2) = S2kw(ii, 8)
                    Else
                        objWriter.Write("  STORY  ")
                        objWriter.Write("""" & S2kw(ii, 6) & """" & "  ")
                        objWriter.Write("HEIGHT" & "  ")
                        ' Subtraction binds tighter than &, so the difference is computed first
                        ' and then quoted. Val reads only the leading number and always takes a
                        ' period as the decimal point.
                        objWriter.Write("""" & Val(S2kw(ii, 8)) - Val(S2kw(ii - 1, 8)) & """")
                        objWriter.WriteLine()
                        nstory = nstory + 1
                        storiessap(nstory, 1) = S2kw(ii, 6)
                        storiessap(nstory, 2) = S2kw(ii, 8)
                    End If
                    Exit For
                End If
            Next
        Next
        ' nstory started at zero, so nstorysap is the number of stories written.
        nstorysap = nstory
        objWriter.WriteLine()
        objWriter.WriteLine("$ GRIDS")
        objWriter.WriteLine("  COORDSYSTEM ""GLOBAL""  TYPE ""CARTESIAN""  BUBBLESIZE 125")
        For ii = 1 To i2E - 1 - (i1F + 1)
            For jj As Integer = 1 To maxs2kc
                ' Grid rows are those in the GLOBAL system with direction X or Y; the Z rows serve
                ' only as stories above. Field 6 gives the label and field 8 the coordinate.
                If (S2kw(ii, 2) = "GLOBAL") And ((S2kw(ii, 4) = "X") Or (S2kw(ii, 4) = "Y")) Then
                    objWriter.Write("  GRID ""GLOBAL""  LABEL ")
                    objWriter.Write("""" & S2kw(ii, 6) & """" & "  ")
                    objWriter.Write("DIR" & "  ")
                    objWriter.Write("""" & S2kw(ii, 4) & """")
                    objWriter.Write("  COORD" & "  ")
                    objWriter.Write("""" & S2kw(ii, 8) & """")
                    objWriter.Write("  GRIDTYPE  ""PRIMARY""    BUBBLELOC ""DEFAULT""  GRIDHIDE ""NO""")
                    objWriter.WriteLine()
                    Exit For
                End If
            Next
        Next
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

    ''' <summary>
    ''' Reads the JOINT COORDINATES table into pointsap, tags each joint with the story at its third
    ''' coordinate, and writes a POINT line with the joint name and its first two coordinates.
    ''' </summary>
    Private Sub points_sap()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "JOINT") And (s2k(3).Trim(""""c) = "COORDINATES") Then
                    i1F = ii
                    Exit For
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Or S2kL(ii) = "END TABLE DATA" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        ' Fields 2, 8, 10 and 12 are the values of the first, fourth, fifth and sixth pairs. They
        ' are used below as the joint name and its three coordinates.
        For ii = 1 To i2E - 1 - (i1F + 1)
            pointsap(ii, 1) = S2kw(ii, 2)
            pointsap(ii, 2) = S2kw(ii, 8)
            pointsap(ii, 3) = S2kw(ii, 10)
            pointsap(ii, 4) = S2kw(ii, 12)
        Next
        ' After the loop ii is one past the last row filled, so npointsap is the last filled
        ' index; with no rows it is zero.
        npointsap = ii - 1
        ' Stories are matched by exact text, so a coordinate written 300 matches a story elevation
        ' 300 but not 300.0. When several stories match, the last one wins.
        For ii = 1 To npointsap
            For jj As Integer = 1 To nstorysap
                If storiessap(jj, 2) = pointsap(ii, 4) Then
                    pointsap(ii, 5) = storiessap(jj, 1)
                End If
            Next
        Next
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.WriteLine("$ POINT COORDINATES")
        ' The third coordinate is not written here; line_connectivity uses it to place each frame
        ' on a story.
        For ii = 1 To npointsap
            objWriter.Write("  POINT  ")
            objWriter.Write("""" & pointsap(ii, 1) & """")
            objWriter.Write("  ")
            objWriter.Write(pointsap(ii, 2))
            objWriter.Write("  ")
            objWriter.Write(pointsap(ii, 3))
            objWriter.WriteLine()
        Next
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

    ''' <summary>
    ''' Writes LINE lines from the frame CONNECTIVITY table. It decides from each frame's end
    ''' coordinates whether it is a column or a beam, and fills Framestory with each frame's story
    ''' and prefix.
    ''' </summary>
    Private Sub line_connectivity()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            If s2k(1) = "TABLE:" Then
                ' For this table the matched words are the second and fourth header tokens,
                ' CONNECTIVITY and FRAME.
                If (s2k(2).Trim(""""c) = "CONNECTIVITY") And (s2k(4).Trim(""""c) = "FRAME") Then
                    i1F = ii
                    Exit For
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Or S2kL(ii) = "END TABLE DATA" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.WriteLine("$ LINE CONNECTIVITIES")
        ' Field 4 holds the first end joint and field 6 the second. Their coordinates from
        ' pointsap are written into fields 7 to 9 and 10 to 12 of the same S2kw row, replacing
        ' whatever tokens the row had there.
        For ii = 1 To i2E - 1 - (i1F + 1)
            For jj As Integer = 1 To npointsap
                If S2kw(ii, 4) = pointsap(jj, 1) Then
                    S2kw(ii, 7) = pointsap(jj, 2)
                    S2kw(ii, 8) = pointsap(jj, 3)
                    S2kw(ii, 9) = pointsap(jj, 4)
                End If
                If S2kw(ii, 6) = pointsap(jj, 1) Then
                    S2kw(ii, 10) = pointsap(jj, 2)
                    S2kw(ii, 11) = pointsap(jj, 3)
                    S2kw(ii, 12) = pointsap(jj, 4)
                End If
            Next
        Next
        For ii = 1 To i2E - 1 - (i1F + 1)
            For jj As Integer = 1 To nstorysap
                ' The frame is placed on the story whose elevation equals the higher end's
                ' coordinate, compared through Val, so a column from 0 to 300 goes to the story at
                ' 300. A frame that matches no story leaves its Framestory row unset by this pass.
                If (Math.Max(Val(S2kw(ii, 9)), Val(S2kw(ii, 12))) = Val(storiessap(jj, 2))) Then
                    Framestory(ii, 1) = S2kw(ii, 2)
                    Framestory(ii, 2) = storiessap(jj, 1)
                    ' Ends with the same X text and the same Y text make a vertical member, tagged
                    ' C; anything else is tagged B. The comparison is on text, not on numbers.
                    If (S2kw(ii, 7) = S2kw(ii, 10)) And (S2kw(ii, 8) = S2kw(ii, 11)) Then
                        Framestory(ii, 3) = "C"
                    Else
                        Framestory(ii, 3) = "B"
                    End If
                End If
            Next
        Next
        nFramestory = ii
        For ii = 1 To i2E - 1 - (i1F + 1)
            For jj As Integer = 1 To maxs2kc
                If S2kw(ii, 1) = "Frame" Then
                    objWriter.Write("  LINE  ")
                    ' A column is written as C plus the frame name, with its first end joint named
                    ' twice. A beam is written as B plus the name, with both end joints. The
                    ' number at the end is 1 for columns and 0 for beams, chosen by the same test.
                    If (S2kw(ii, 7) = S2kw(ii, 10)) And (S2kw(ii, 8) = S2kw(ii, 11)) Then
                        objWriter.Write("""C" & S2kw(ii, 2) & """")
                        objWriter.Write("  COLUMN  ")
                        objWriter.Write("""" & S2kw(ii, 4) & """")
                        objWriter.Write("  ")
                        objWriter.Write("""" & S2kw(ii, 4) & """")
                    Else
                        objWriter.Write("""B" & S2kw(ii, 2) & """")
                        objWriter.Write("  BEAM  ")
                        objWriter.Write("""" & S2kw(ii, 4) & """")
                        objWriter.Write("  ")
                        objWriter.Write("""" & S2kw(ii, 6) & """")
                    End If
                    If (S2kw(ii, 7) = S2kw(ii, 10)) And (S2kw(ii, 8) = S2kw(ii, 11)) Then
                        objWriter.Write("  1  ")
                    Else
                        objWriter.Write("  0  ")
                    End If
                    objWriter.WriteLine()
                    Exit For
                End If
            Next
        Next
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

    ''' <summary>
    ''' Writes one LINEASSIGN line per Frame row of the FRAME SECTION ASSIGNMENTS table. It gives
    ''' the prefixed line name and story from Framestory and the section from field 10.
    ''' </summary>
    Private Sub line_assignsap()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "FRAME") And (s2k(3).Trim(""""c) = "SECTION") And (s2k(4).Trim(""""c) = "ASSIGNMENTS") Then
                    i1F = ii
                    Exit For
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Or S2kL(ii) = "END TABLE DATA" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.WriteLine("$ LINE ASSIGNS")
        ' maxs2kc bounds only the inner loop; Exit For writes each Frame row once.
        For ii = 1 To i2E - 1 - (i1F + 1)
            For jj As Integer = 1 To maxs2kc
                If S2kw(ii, 1) = "Frame" Then
                    objWriter.Write("  LINEASSIGN  ")
                    ' Frames are matched by name, so this table may list them in a different order
                    ' than the connectivity table. A frame 12 stored as 12, S1, C yields "C12"
                    ' "S1". With no match, the name and story are left out, and several matches
                    ' are all written.
                    For i As Integer = 1 To nFramestory
                        If S2kw(ii, 2) = Framestory(i, 1) Then
                            objWriter.Write("""" & Framestory(i, 3) & S2kw(ii, 2) & """")
                            objWriter.Write("  ")
                            objWriter.Write("""" & Framestory(i, 2) & """")
                        End If
                    Next
                    objWriter.Write("  SECTION  ")
                    ' Field 10 is the value of the fifth pair; the angle, station count and mesh
                    ' are fixed text.
                    objWriter.Write("""" & S2kw(ii, 10) & """")
                    objWriter.Write("  ANG  0  MINNUMSTA 3  MESH ""POINTSANDLINES""  ")
                    objWriter.WriteLine()
                    Exit For
                End If
            Next
        Next
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

#End Region
#Region "s2ktxt"
    ''' <summary>
    ''' txt_file_Load must run first to create the report file, and end_etabs_text must run last.
    ''' Both table steps take story names from Framestory, which only line_connectivity fills, so
    ''' sap_s2k_to_e2k must have run before for that column to be filled.
    ''' </summary>
    Public Sub sap_s2k_to_txt()
        txt_file_Load()
        s2ktxt_column_design_check()
        s2ktxt_beam_design()
        end_etabs_text()
    End Sub

    ''' <summary>
    ''' Creates the text report afresh, replacing any earlier one, with a page header line, a
    ''' generator line and three blank lines.
    ''' </summary>
    Private Sub txt_file_Load()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim objWriter As New System.IO.StreamWriter(filename)

        objWriter.Write(" ETABS v9.0.0  File:ECD  Units:Kgf-cm")
        ' The header carries the current year and the hour and minute as plain numbers, so 9:05 is
        ' written as 9:5.
        objWriter.WriteLine(
        "  ECD 10, " & Date.Now.Year & " " & Date.Now.TimeOfDay.Hours & ":" & Date.Now.TimeOfDay.Minutes & "  PAGE 0")
        objWriter.WriteLine(" ETABS Genereted By Easy Concrete Detailing (ECD) - www.vendor.example")
        objWriter.WriteLine()
        objWriter.WriteLine()
        objWriter.WriteLine()
        objWriter.Close()
    End Sub

    ''' <summary>
    ''' Appends the closing line to the text report with the copy-and-swap steps. The copy goes
    ''' through the same $-prefixed e2k path the model steps use, so the two chains must not run at
    ''' the same time.
    ''' </summary>
    Private Sub end_etabs_text()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim objReader As New System.IO.StreamReader(filename)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.WriteLine(" ETABS  -  Easy Concrete Detaling (ECD) www.vendor.example")
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename)
        Rename(itab, filename)
    End Sub

    ''' <summary>
    ''' Writes two report tables from the CONCRETE DESIGN table whose sixth header token is COLUMN.
    ''' The first covers rows whose eighth field is Check; the second covers rows whose eighth field
    ''' is Design.
    ''' </summary>
    Private Sub s2ktxt_column_design_check()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, jj As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            ' The header must read TABLE:, then CONCRETE and DESIGN as the second and third
            ' tokens, and COLUMN as the sixth.
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "CONCRETE") Then
                    If (s2k(3).Trim(""""c) = "DESIGN") Then
                        If (s2k(6).Trim(""""c) = "COLUMN") Then
                            i1F = ii
                            Exit For
                        End If
                    End If
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Or S2kL(ii) = "END TABLE DATA" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        ' The report steps read and rewrite the text report, not the e2k file.
        Dim objReader As New System.IO.StreamReader(filename)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.Write(" ETABS v9.0.0  File:ECD  Units:Kgf-cm")
        objWriter.WriteLine(
        "  ECD 10, " & Date.Now.Year & " " & Date.Now.TimeOfDay.Hours & ":" & Date.Now.TimeOfDay.Minutes & "  PAGE 0")
        objWriter.WriteLine()
        objWriter.WriteLine(" C O N C R E T E   C O L U M N   C H E C K   O U T P U T ")
        objWriter.WriteLine()
        objWriter.WriteLine(" BIAXIAL P-M INTERACTION CAPACITY CHECK AND SHEAR DESIGN OF COLUMN-TYPE ELEMENTS")
        objWriter.WriteLine()
        objWriter.WriteLine(
            "        STORY      COLUMN   SECTION     STATION   INTERACTION   COMBO     SHEAR22   COMBO     SHEAR33   COMBO")
        objWriter.WriteLine(
            "           ID        LINE        ID          ID         RATIO      ID       REBAR      ID       REBAR      ID")
        objWriter.WriteLine()
        For ii = 1 To i2E - 1 - (i1F + 1)
            ' Row filter: the first field must be Frame and the eighth field must be Check.
            If S2kw(ii, 1) = "Frame" And S2kw(ii, 8) = "Check" Then
                ' Values are separated by fixed runs of spaces without padding, so the columns
                ' line up only when the values have matching widths.
                objWriter.Write("        ")
                ' The story comes from Framestory by frame name. With no match nothing is written
                ' here, and the later values shift left.
                For i As Integer = 1 To nFramestory
                    If S2kw(ii, 2) = Framestory(i, 1) Then
                        objWriter.Write(Framestory(i, 2))
                    End If
                Next
                objWriter.Write("     C")
                objWriter.Write(S2kw(ii, 2))
                ' Unlike the model steps, these loops find each key anywhere in the first 30
                ' fields and write the token after it, so the key order within a row doesn't
                ' matter. Every occurrence is written, and a missing key writes nothing.
                For j As Integer = 1 To 30
                    If Not S2kw(ii, j) Is DBNull.Value Then
                        If S2kw(ii, j) = "DesignSect" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, j + 1))
                        End If
                    End If
                Next
                For j As Integer = 1 To 30
                    If Not S2kw(ii, j) Is DBNull.Value Then
                        If S2kw(ii, j) = "Location" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, j + 1))
                        End If
                    End If
                Next
                For j As Integer = 1 To 30
                    If Not S2kw(ii, j) Is DBNull.Value Then
                        If S2kw(ii, j) = "PMMRatio" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, j + 1))
                        End If
                    End If
                Next
                For j As Integer = 1 To 30
                    If Not S2kw(ii, j) Is DBNull.Value Then
                        If S2kw(ii, j) = "PMMCombo" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, j + 1))
                        End If
                    End If
                Next

                ' The shear columns are filled with fixed zero values and a fixed combo name.
                objWriter.Write("       0.000  DCON       0.000  DCON")
                objWriter.WriteLine()
            End If
        Next
        objWriter.WriteLine()
        objWriter.Write(" ETABS v9.0.0  File:ECD  Units:Kgf-cm")
        objWriter.WriteLine(
        "  ECD 10, " & Date.Now.Year & " " & Date.Now.TimeOfDay.Hours & ":" & Date.Now.TimeOfDay.Minutes & "  PAGE 0")
        objWriter.WriteLine()
        objWriter.WriteLine(" C O N C R E T E   C O L U M N   D E S I G N   O U T P U T")
        objWriter.WriteLine()
        objWriter.WriteLine(
        "        STORY      COLUMN   SECTION     STATION   <-------------------REQUIRED REINFORCING------------------->")
        objWriter.WriteLine(
        "           ID        LINE        ID          ID  LONGITUDINAL   COMBO     SHEAR22   COMBO     SHEAR33   COMBO")
        objWriter.WriteLine()

        For ii = 1 To i2E - 1 - (i1F + 1)

            ' Second pass over the same rows for the Design rows. Only the keys differ: PMMArea
            ' takes the place of PMMRatio.
            If S2kw(ii, 1) = "Frame" And S2kw(ii, 8) = "Design" Then
                objWriter.Write("        ")
                For i As Integer = 1 To nFramestory
                    If S2kw(ii, 2) = Framestory(i, 1) Then
                        objWriter.Write(Framestory(i, 2))
                    End If
                Next
                objWriter.Write("     C")
                objWriter.Write(S2kw(ii, 2))
                For jj = 1 To 30
                    If Not S2kw(ii, jj) Is DBNull.Value Then
                        If S2kw(ii, jj) = "DesignSect" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, jj + 1))
                        End If
                    End If
                Next
                For jj = 1 To 30
                    If Not S2kw(ii, jj) Is DBNull.Value Then
                        If S2kw(ii, jj) = "Location" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, jj + 1))
                        End If
                    End If
                Next
                For jj = 1 To 30
                    If Not S2kw(ii, jj) Is DBNull.Value Then
                        If S2kw(ii, jj) = "PMMArea" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, jj + 1))
                        End If
                    End If
                Next
                For jj = 1 To 30
                    If Not S2kw(ii, jj) Is DBNull.Value Then
                        If S2kw(ii, jj) = "PMMCombo" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, jj + 1))
                        End If
                    End If
                Next

                objWriter.Write("       0.000  DCON       0.000  DCON")
                objWriter.WriteLine()
            End If
        Next
        objWriter.WriteLine()
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename)
        Rename(itab, filename)
    End Sub

    ''' <summary>
    ''' Writes the beam design report table from the CONCRETE DESIGN table whose sixth header token
    ''' is BEAM, one line for each Frame row.
    ''' </summary>
    Private Sub s2ktxt_beam_design()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, jj As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "CONCRETE") Then
                    If (s2k(3).Trim(""""c) = "DESIGN") Then
                        If (s2k(6).Trim(""""c) = "BEAM") Then
                            i1F = ii
                            Exit For
                        End If
                    End If
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Or S2kL(ii) = "END TABLE DATA" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.Write(" ETABS v9.0.0  File:ECD  Units:Kgf-cm")
        objWriter.WriteLine(
        "  ECD 10, " & Date.Now.Year & " " & Date.Now.TimeOfDay.Hours & ":" & Date.Now.TimeOfDay.Minutes & "  PAGE 0")
        objWriter.WriteLine()
        objWriter.WriteLine(" C O N C R E T E   B E A M   D E S I G N   O U T P U T ")
        objWriter.WriteLine()
        objWriter.WriteLine(" FLEXURAL AND TORSION DESIGN OF BEAM-TYPE ELEMENTS")
        objWriter.WriteLine()
        objWriter.WriteLine(
            "        STORY        BEAM   SECTION     STATION   <-------------------REQUIRED REINFORCING------------------->")
        objWriter.WriteLine(
            "           ID         BAY        ID          ID           TOP   COMBO      BOTTOM   COMBO     TORSION   COMBO")
        objWriter.WriteLine()

        For ii = 1 To i2E - 1 - (i1F + 1)
            ' Every Frame row is written, without the Check or Design filter the column table
            ' uses. Keys are searched in fields 1 to 27 in the order DesignSect, Location,
            ' FTopArea, FTopCombo, FBotArea, FBotCombo, so the output order follows this code, not
            ' the row.
            If S2kw(ii, 1) = "Frame" Then
                objWriter.Write("         ")
                For i As Integer = 1 To nFramestory
                    If S2kw(ii, 2) = Framestory(i, 1) Then
                        objWriter.Write(Framestory(i, 2))
                    End If
                Next
                objWriter.Write("     B")
                objWriter.Write(S2kw(ii, 2))
                For jj = 1 To 27
                    If Not S2kw(ii, jj) Is DBNull.Value Then
                        If S2kw(ii, jj) = "DesignSect" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, jj + 1))
                        End If
                    End If
                Next
                For jj = 1 To 27
                    If Not S2kw(ii, jj) Is DBNull.Value Then
                        If S2kw(ii, jj) = "Location" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, jj + 1))
                        End If
                    End If
                Next
                For jj = 1 To 27
                    If Not S2kw(ii, jj) Is DBNull.Value Then
                        If S2kw(ii, jj) = "FTopArea" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, jj + 1))
                        End If
                    End If
                Next
                For jj = 1 To 27
                    If Not S2kw(ii, jj) Is DBNull.Value Then
                        If S2kw(ii, jj) = "FTopCombo" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, jj + 1))
                        End If
                    End If
                Next
                For jj = 1 To 27
                    If Not S2kw(ii, jj) Is DBNull.Value Then
                        If S2kw(ii, jj) = "FBotArea" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, jj + 1))
                        End If
                    End If
                Next
                For jj = 1 To 27
                    If Not S2kw(ii, jj) Is DBNull.Value Then
                        If S2kw(ii, jj) = "FBotCombo" Then
                            objWriter.Write("       ")
                            objWriter.Write(S2kw(ii, jj + 1))
                        End If
                    End If
                Next
                ' Only the torsion column is fixed text here; the top and bottom values come from
                ' the row.
                objWriter.Write("       0.000  DCON")
                objWriter.WriteLine()
            End If
        Next
        objWriter.WriteLine()

        objWriter.Close()
        objReader.Close()
        Kill(filename)
        Rename(itab, filename)

    End Sub

#End Region
#Region "obsolete"

    ''' <summary>
    ''' Reads REBAR SIZES rows and appends REBARDEFINITION lines to the text report rather than the
    ''' e2k file. Unlike rebar(), the header search splits with the quote-aware pattern, so a quoted
    ''' title arrives as one token with its quotes. The table ends only at a line holding a TABLE:
    ''' token.
    ''' </summary>
    Private Sub S2ktxtm1()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "REBAR") And (s2k(3).Trim(""""c) = "SIZES") Then
                    i1F = ii
                    Exit For
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.WriteLine(" ETABS ")
        For ii = 1 To i2E - 1 - (i1F + 1)
            For jj As Integer = 1 To maxs2kc
                If S2kw(ii, 1) = "RebarID" Then
                    objWriter.Write("  REBARDEFINITION  ")
                    objWriter.Write("""" & S2kw(ii, 2) & """")
                    objWriter.Write("  AREA  ")
                    objWriter.Write(S2kw(ii, 4) & "")
                    objWriter.Write("  DIA  ")
                    objWriter.Write(S2kw(ii, 6) & "")
                    objWriter.WriteLine()
                    Exit For
                End If
            Next
        Next
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename)
        Rename(itab, filename)
    End Sub

    ''' <summary>
    ''' Works like rebar(), except that the end search splits on single spaces and stops only at a
    ''' TABLE: token. So an END TABLE DATA line is read as a row of the table.
    ''' </summary>
    Private Sub S2km1()
        Dim filename_to_save As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.e2k"
        Dim itab As String = sap_to_etabs.txtsavepath.Text & "\$ECD_temp.e2k"
        Dim filename As String = sap_to_etabs.txtsavepath.Text & "\ECD_temp.txt"
        Dim fld As Integer, ii As Integer, stl As String
        Dim maxs2kc As Integer
        Dim s2k(999) As String, s2ksplit As Object = ""
        maxs2kc = 0
        For ii = 0 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            fld = 0
            For Each stl In s2ksplit
                If stl <> "" Then
                    fld = fld + 1
                    s2k(fld) = stl
                End If
            Next
            If s2k(1) = "TABLE:" Then
                If (s2k(2).Trim(""""c) = "REBAR") And (s2k(3).Trim(""""c) = "SIZES") Then
                    i1F = ii
                    Exit For
                End If
            End If
        Next
        For ii = i1F + 1 To Ns2k
            s2ksplit = Split(S2kL(ii), " ")
            For Each stl In s2ksplit
                If stl <> "" Then
                    If stl = "TABLE:" Then
                        i2E = ii
                        GoTo TableEnd
                    End If
                End If
            Next
        Next
TableEnd:
        For ii = i1F + 1 To i2E - 1
            S2kL(ii) = S2kL(ii).Replace("=", " ") 'Remove '='
        Next
        For ii = i1F + 1 To i2E - 1
            If S2kL(ii) <> "" Then
                s2ksplit = Text.RegularExpressions.Regex.Split(S2kL(ii), "(""[^""]*"")|\s")
                fld = 0
                For Each stl In s2ksplit
                    If stl <> "" Then
                        fld = fld + 1
                        If maxs2kc < fld Then maxs2kc = fld
                        s2k(fld) = stl
                        S2kw(ii - i1F, fld) = s2k(fld)
                    End If
                Next
            End If
        Next
        Dim objReader As New System.IO.StreamReader(filename_to_save)
        Dim objWriter As New System.IO.StreamWriter(itab)
        Dim aLine As String
        aLine = objReader.ReadLine()
        Do Until aLine Is Nothing
            objWriter.Write(aLine)
            objWriter.WriteLine()
            aLine = objReader.ReadLine()
        Loop
        objWriter.WriteLine("$ REBAR DEFINITIONS")
        For ii = 1 To i2E - 1 - (i1F + 1)
            For jj As Integer = 1 To maxs2kc
                If S2kw(ii, 1) = "RebarID" Then
                    objWriter.Write("  REBARDEFINITION  ")
                    objWriter.Write("""" & S2kw(ii, 2) & """")
                    objWriter.Write("  AREA  ")
                    objWriter.Write(S2kw(ii, 4) & "")
                    objWriter.Write("  DIA  ")
                    objWriter.Write(S2kw(ii, 6) & "")
                    objWriter.WriteLine()
                    Exit For
                End If
            Next
        Next
        objWriter.WriteLine()
        objWriter.Close()
        objReader.Close()
        Kill(filename_to_save)
        Rename(itab, filename_to_save)
    End Sub

#End Region

End Module
