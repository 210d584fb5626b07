''' <summary>
''' Reads a structural model held as text lines in E2kL (0 to Ne2k) and turns its sections into
''' shared tables: stories and reference planes, grid lines, line assignments with their end points,
''' frame and concrete section data, and then column rows in ColumnLine and beam rows in BeamLine.
''' load_line_assignment runs the readers in a fixed order, because each step fills columns that
''' later steps read. Every section reader works the same way: it finds the "$ NAME" header line,
''' takes the next line holding a "$" token as the end, and tokenises the rows between them into
''' E2kw by offset from the header. E2kw, i1F and i2E are shared and overwritten by each reader, so
''' a reader must consume E2kw before the next section is parsed. Later helpers group columns into
''' types, mark repeated storeys, work out lap lengths and beam end data, and provide geometry, CRC
''' and licence-check routines.
''' </summary>
Module Lineassignm1
    ''' <summary>
    ''' Runs the import in a required order. story_1 must run before Grids_Lable_n_Coordinate, which
    ''' places reference planes between its stories. assign1 must run before Grid1, which splits
    ''' LineAssign into columns and beams and sets nCol and nBeam. The section, height, length and
    ''' top-column steps then read those rows. col_axes_change runs last, so every earlier step sees
    ''' columns 15 to 18 in their unswapped order.
    ''' </summary>
    Public Sub load_line_assignment()
        filepath1.ListLog.Items.Add("loading stories ..." & currenttime())
        ' Selecting the last item after each Add keeps the newest log entry scrolled into view.
        ' The same two-line pattern comes before every step below.
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        story_1()
        filepath1.ListLog.Items.Add("loading gride coordinates ..." & currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Grids_Lable_n_Coordinate()
        filepath1.ListLog.Items.Add("loading line assignments ..." & currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        assign1()
        filepath1.ListLog.Items.Add("Set grid lines ..." & currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Grid1()
        filepath1.ListLog.Items.Add("loading column sections ..." & currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Section1()
        filepath1.ListLog.Items.Add("loading beam sections ..." & currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Section2()
        filepath1.ListLog.Items.Add("loading story elevations..." & currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        stories1()
        filepath1.ListLog.Items.Add("loading column heights ..." & currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ColHeight1()
        filepath1.ListLog.Items.Add("Sort columns ..." & currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        sort_columnline1()
        filepath1.ListLog.Items.Add("loading Beams' lenght ..." & currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        BeamLength1()
        filepath1.ListLog.Items.Add("loading beams' top column ..." & currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Beam_top_col()
        filepath1.ListLog.Items.Add("loading column axes ..." & currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        col_axes_change()

    End Sub
    ''' <summary>
    ''' Reads the STORIES section into Story_name_withref: column 1 holds the name, column 2 the
    ''' height rounded to an integer, and column 3 the cumulative top elevation. The same rows are
    ''' then copied into Story_name, which stays free of the reference planes added later.
    ''' </summary>
    Public Sub story_1()

        Dim K As Integer
        Dim K_max As Integer
        Dim Temp As Object
        Dim temp1 As String
        Dim temp2(999) As String
        Temp = ""
        Dim i As Integer


        K_max = 0
        For i1 = 0 To Ne2k
            Application.DoEvents()

            ' Splitting on a single space leaves empty strings for runs of spaces, so only
            ' non-empty tokens are counted into temp2 from slot 1. The header test below reads
            ' only the first two slots.
            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            ' The header is a line whose first two tokens are "$" and "STORIES". i1F keeps its
            ' index, and the data rows start on the next line.
            If temp2(1) = "$" Then
                If temp2(2) = "STORIES" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        ' The end of the section is the first later line that has a "$" token anywhere, meaning
        ' the next header. GoTo leaves both loops at once. If no such line exists, i2E keeps
        ' whatever value the last reader left in it.
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then
                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 1
                    End If
                End If
            Next temp1
        Next i1
1:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then

                ' Splitting with a capturing group keeps a quoted string such as "2 F" as one
                ' token, including its spaces. Plain whitespace separates the other tokens. Empty
                ' pieces are skipped and surrounding quotes are trimmed, so STORY "ROOF" HEIGHT
                ' 3000 becomes STORY, ROOF, HEIGHT, 3000.
                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        ' The row index is the offset from the header, so the first line after the
                        ' header is row 1. Blank lines leave their E2kw row as it was.
                        E2kw(i2 - i1F, K) = temp2(K)
                    End If
                Next temp1

            End If
        Next i2
        nStory_withref = 0
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()

            Story_name_withref(i, 1) = E2kw(i, 2).Trim(""""c)
            ' Val of a non-numeric token gives 0, so a row without a number here gets height 0.
            Story_name_withref(i, 2) = (Math.Round(Val(E2kw(i, 4).Trim(""""c)), 0))
            nStory_withref = nStory_withref + 1
        Next i
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()

            ' Token 3 must be the keyword HEIGHT or ELEV. Any other value means the name was split
            ' by a space into two tokens and every later field moved one place to the right. Only
            ' a message is shown, and loading carries on.
            If E2kw(i, 3).Trim(""""c) <> "HEIGHT" Then
                If E2kw(i, 3).Trim(""""c) <> "ELEV" Then
                    ' Language 0 selects English text and 1 selects Persian. Any other value shows
                    ' nothing.
                    If Val(Language) = 0 Then

                        MsgBox("You should NOT use space in story name, please change the story name in Etabs first")
                        mainform.ToolStripStatusLabel3.Text = "Error: Invalid story name"
                    ElseIf Val(Language) = 1 Then
                        MsgBox("در نامگذاری طبقه از فاصله استفاده نکنید، ابتدا نام را در ایتبز اصلاح نموده سپس ادامه دهید")
                        mainform.ToolStripStatusLabel3.Text = "Error: نامگذاری غیرمجاز طبقه"
                    End If
                End If

            End If
        Next i
        ' Rows run from the top storey down, so this loop walks upward from the bottom row and
        ' adds each row's height to the elevation of the row below it. For ROOF 3000, 2F 3200 and
        ' BASE 0, column 3 becomes 0, 3200 and 6200. The row past the last one is read as the
        ' base, and if it is empty Val gives 0.
        For i = nStory_withref To 1 Step -1
            Application.DoEvents()

            Story_name_withref(i, 3) = Val(Story_name_withref(i + 1, 3)) + Val(Story_name_withref(i, 2))
        Next i
        nStory = nStory_withref
        filepath1.ListLog.Items.Add("Number of stories:" & nStory)
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ' Story_name is later used for columns and storey tables, while Story_name_withref also
        ' gains reference planes and is used for beams.
        For i = 1 To nStory_withref
            Application.DoEvents()

            Story_name(i, 1) = Story_name_withref(i, 1)
            Story_name(i, 2) = Story_name_withref(i, 2)
            Story_name(i, 3) = Story_name_withref(i, 3)
        Next i

    End Sub
    ''' <summary>
    ''' Reads the GRIDS section. X and Y grid lines go into Xdirection_axe and Ydirection_axe. Z
    ''' reference planes are turned into extra storey rows and merged into Story_name_withref, which
    ''' is then re-sorted by elevation from highest to lowest. It relies on story_1 having filled
    ''' Story_name_withref and nStory_withref.
    ''' </summary>
    Public Sub Grids_Lable_n_Coordinate()
        Dim K As Integer
        Dim K_max As Integer
        Dim Temp As Object
        Dim temp1 As String
        Dim temp2(999) As String
        Temp = ""
        Dim i, i1, i2 As Integer
        K_max = 0
        Dim temp_item As Integer
        Dim list_index = 0
        For i1 = 0 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            If temp2(1) = "$" Then
                If temp2(2) = "GRIDS" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then
                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 1
                    End If
                End If
            Next temp1
        Next i1
1:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then


                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp

                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        E2kw(i2 - i1F, K) = temp2(K)

                    End If
                Next temp1

            End If
        Next i2

        Dim X_dire = 1
        Dim Y_dire = 1
        Dim Ref_Plan_List = 1


        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()

            ' In a GRID row, token 4 is the label, token 6 the direction, token 8 the coordinate
            ' (rounded to an integer here) and token 10 is stored as it is in column 4. X_dire and
            ' Y_dire start at 1 and count the rows written for each direction.
            If E2kw(i, 1) = "GRID" Then
                If E2kw(i, 6).Trim(""""c) = "X" Then

                    Xdirection_axe(X_dire, 1) = E2kw(i, 4).Trim(""""c)
                    Xdirection_axe(X_dire, 2) = E2kw(i, 6).Trim(""""c)
                    Xdirection_axe(X_dire, 3) = Math.Round(Val(E2kw(i, 8).Trim(""""c)), 0)
                    Xdirection_axe(X_dire, 4) = E2kw(i, 10).Trim(""""c)
                    X_dire = X_dire + 1
                End If
                If E2kw(i, 6).Trim(""""c) = "Y" Then

                    Ydirection_axe(Y_dire, 1) = E2kw(i, 4).Trim(""""c)
                    Ydirection_axe(Y_dire, 2) = E2kw(i, 6).Trim(""""c)
                    Ydirection_axe(Y_dire, 3) = Math.Round(Val(E2kw(i, 8).Trim(""""c)), 0)
                    Ydirection_axe(Y_dire, 4) = E2kw(i, 10).Trim(""""c)
                    Y_dire = Y_dire + 1
                End If

            End If
            ' ToUpper makes the keyword test ignore case. When Etabs2013 is True the axis and
            ' value sit one token later, at 3 and 4 instead of 2 and 3.
            If E2kw(i, 1).ToUpper = "REFERENCEPLANE" Then
                If Etabs2013 = True Then
                    If E2kw(i, 3).Trim(""""c) = "Z" Then
                        Refplan(Ref_Plan_List, 1) = "Ref.plan-"
                        Refplan(Ref_Plan_List, 3) = Math.Round(Val(E2kw(i, 4).Trim(""""c)), 0)
                        ' nRefplan is the index of the last plane written. If the file has no Z
                        ' planes it keeps its earlier value.
                        nRefplan = Ref_Plan_List
                        Ref_Plan_List = Ref_Plan_List + 1
                    End If
                Else
                    If E2kw(i, 2).Trim(""""c) = "Z" Then
                        Refplan(Ref_Plan_List, 1) = "Ref.plan-"
                        Refplan(Ref_Plan_List, 3) = Math.Round(Val(E2kw(i, 3).Trim(""""c)), 0)
                        nRefplan = Ref_Plan_List
                        Ref_Plan_List = Ref_Plan_List + 1
                    End If
                End If
            End If
        Next i

        ' A plane takes the storey whose top is above it and whose next-lower top is below it,
        ' with both bounds strict. Its label gets that storey's name, and column 2 gets its height
        ' above the storey's bottom. A plane at 4500 inside ROOF (top 6200, height 3000) gets 4500
        ' - (6200 - 3000) = 1300. A plane exactly at a storey top matches no storey and keeps the
        ' bare prefix.
        For i1 = 1 To nRefplan
            Application.DoEvents()

            For i = 1 To nStory_withref
                If Val(Refplan(i1, 3)) < Val(Story_name_withref(i, 3)) And Val(Refplan(i1, 3)) > Val(Story_name_withref(i + 1, 3)) Then
                    Refplan(i1, 1) = Refplan(i1, 1) & Story_name_withref(i, 1)
                    Refplan(i1, 2) = Val(Refplan(i1, 3)) - (Val(Story_name_withref(i, 3)) - Val(Story_name_withref(i, 2)))
                End If
            Next i
        Next i1
        ' Planes are appended after the real storeys, and the sort below puts them in elevation
        ' order.
        For i1 = 1 To nRefplan
            Application.DoEvents()

            nStory_withref = nStory_withref + 1
            Story_name_withref(nStory_withref, 1) = Refplan(i1, 1)
            Story_name_withref(nStory_withref, 2) = Refplan(i1, 2)
            Story_name_withref(nStory_withref, 3) = Refplan(i1, 3)

        Next i1
        Dim NewStoryName_ = New String(999, 9) {}

        ' Elevations are stored as integers, sorted ascending and then reversed, so the list runs
        ' from highest to lowest. Each position is then filled from the row with that elevation.
        Dim H_list2 As New List(Of Integer)

        For i = 1 To nStory_withref
            Application.DoEvents()

            H_list2.Add(Val(Story_name_withref(i, 3)))
        Next i
        H_list2.Sort() : H_list2.Reverse()

        For Each temp_item In H_list2
            Application.DoEvents()

            list_index = list_index + 1
            For i = 1 To nStory_withref
                Application.DoEvents()

                ' When two rows share an elevation, the last matching row wins for both positions,
                ' so the other row's name and height are lost.
                If Val(temp_item) = Val(Story_name_withref(i, 3)) Then
                    NewStoryName_(list_index, 1) = Story_name_withref(i, 1)
                    NewStoryName_(list_index, 2) = Story_name_withref(i, 2)
                    NewStoryName_(list_index, 3) = Story_name_withref(i, 3)
                End If
            Next i
        Next

        For i = 1 To nStory_withref
            Application.DoEvents()

            Story_name_withref(i, 1) = NewStoryName_(i, 1)
            Story_name_withref(i, 2) = NewStoryName_(i, 2)
            Story_name_withref(i, 3) = NewStoryName_(i, 3)

        Next i

    End Sub
    ''' <summary>
    ''' Builds LineAssign from three sections in turn. LINE ASSIGNS gives name, storey, section,
    ''' release and angle. LINE CONNECTIVITIES adds the element type and the two end point names.
    ''' POINT COORDINATES adds x, y and the third coordinate of each end. Row i of LineAssign is row
    ''' i of the assign section, and the later passes fill in rows by matching names.
    ''' </summary>
    Public Sub assign1()

        Dim K As Integer
        Dim K_max As Integer
        Dim Temp As Object
        Dim temp1 As String
        Dim temp2(999) As String
        Temp = ""
        Dim i As Integer
        Dim i2E_assign As Integer


        K_max = 0
        For i1 = 0 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            If temp2(1) = "$" Then
                If temp2(2) = "LINE" And temp2(3) = "ASSIGNS" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then
                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 1
                    End If
                End If
            Next temp1
        Next i1
1:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then


                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        E2kw(i2 - i1F, K) = temp2(K)
                    End If
                Next temp1

            End If
        Next i2

        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()

            For j = 1 To K_max

                ' Rows never written by the tokeniser hold Nothing, so they are skipped before
                ' Trim is called on them.
                If E2kw(i, 4) = Nothing Then
                Else
                    ' In a SECTION row, token 2 is the line name, token 3 the storey and token 5
                    ' the section name.
                    If E2kw(i, 4).Trim(""""c) = "SECTION" Then
                        LineAssign(i, 1) = E2kw(i, 2).Trim(""""c)
                        LineAssign(i, 2) = E2kw(i, 3).Trim(""""c)
                        LineAssign(i, 3) = E2kw(i, 5).Trim(""""c)

                        If E2kw(i, 10) = Nothing Then
                        Else
                            ' A RELEASE keyword at token 10 or 12 sets column 11 to "PINNED".
                            ' Grid1 later copies this flag into beam column 73.
                            If E2kw(i, 10).Trim(""""c) = "RELEASE" Then
                                LineAssign(i, 11) = "PINNED"
                            End If
                        End If
                        If E2kw(i, 12) = Nothing Then
                        Else


                            If E2kw(i, 12).Trim(""""c) = "RELEASE" Then
                                LineAssign(i, 11) = "PINNED"
                            End If
                        End If
                        ' The position of the ANG keyword depends on the Etabs2013 flag: token 12
                        ' or 10 with the value just after it, or token 6 with the value at 7. When
                        ' both the 10 and 12 forms appear, the token-10 test runs last and its
                        ' value is kept.
                        If Etabs2013 = True Then
                            If E2kw(i, 13) Is Nothing Then
                            Else
                                If E2kw(i, 12).Trim(""""c) = "ANG" Then
                                    LineAssign(i, 13) = E2kw(i, 13)
                                End If
                            End If
                            If E2kw(i, 11) Is Nothing Then
                            Else
                                If E2kw(i, 10).Trim(""""c) = "ANG" Then
                                    LineAssign(i, 13) = E2kw(i, 11)
                                End If
                            End If
                        Else
                            If E2kw(i, 6).Trim(""""c) = "ANG" Then
                                LineAssign(i, 13) = E2kw(i, 7)
                            End If
                        End If
                    End If
                End If
            Next j
        Next i
        ' After a For loop the counter is one past its last value, so i2E_assign is the assign row
        ' count plus one. Later passes use it as the upper bound when they scan LineAssign.
        i2E_assign = i
        K_max = 0
        For i1 = 0 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            If temp2(1) = "$" Then
                If temp2(2) = "LINE" And temp2(3) = "CONNECTIVITIES" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then
                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 2
                    End If
                End If
            Next temp1
        Next i1
2:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then


                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        E2kw(i2 - i1F, K) = temp2(K)
                    End If
                Next temp1

            End If
        Next i2

        ' A connectivity row gives the element type at token 3 (COLUMN, BEAM or BRACE, as Grid1
        ' tests), the start and end point names at 4 and 5, and token 6, which is stored in column
        ' 12. Every LineAssign row with the same line name gets these values, so a line assigned
        ' on several storeys shares them.
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()

            For k = 1 To K_max

                For j = 1 To i2E_assign

                    If LineAssign(j, 1) = E2kw(i, 2).Trim(""""c) Then


                        LineAssign(j, 4) = E2kw(i, 3)
                        LineAssign(j, 5) = E2kw(i, 4).Trim(""""c)
                        LineAssign(j, 6) = E2kw(i, 5).Trim(""""c)
                        LineAssign(j, 12) = E2kw(i, 6).Trim(""""c)

                    End If
                Next j
            Next k
        Next i
        K_max = 0

        For i1 = 0 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            If temp2(1) = "$" Then
                If temp2(2) = "POINT" And temp2(3) = "COORDINATES" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then
                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 3
                    End If
                End If
            Next temp1
        Next i1
3:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then

                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        E2kw(i2 - i1F, K) = temp2(K)
                    End If
                Next temp1

            End If
        Next i2
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()

            For k = 1 To K_max

                For j = 1 To i2E_assign


                    ' Point rows give the name at token 2 and the coordinates at 3, 4 and 5,
                    ' rounded to 3 decimals. The start point fills columns 7, 8 and 14, and the
                    ' end point fills 9, 10 and 15.
                    If LineAssign(j, 5) = E2kw(i, 2).Trim(""""c) Then
                        LineAssign(j, 7) = Math.Round(Val(E2kw(i, 3)), 3)
                        LineAssign(j, 8) = Math.Round(Val(E2kw(i, 4)), 3)
                        LineAssign(j, 14) = (Math.Round(Val(E2kw(i, 5)), 3))
                    End If

                    If LineAssign(j, 6) = E2kw(i, 2).Trim(""""c) Then

                        LineAssign(j, 9) = Math.Round(Val(E2kw(i, 3)), 3)
                        LineAssign(j, 10) = Math.Round(Val(E2kw(i, 4)), 3)
                        LineAssign(j, 15) = Math.Round(Val(E2kw(i, 5)), 3)

                    End If

                Next j
            Next k
        Next i
    End Sub
    ''' <summary>
    ''' A reduced form of assign1. It first collects storey names from STORIES, then fills name,
    ''' storey and section for assign rows whose storey is one of those names, and then adds
    ''' connectivity and x, y coordinates. Rows keep their section index, so the storey order does
    ''' not change where a row lands. Release, angle and the third coordinate are not set here.
    ''' </summary>
    Public Sub asign_up_to_down()

        Dim K As Integer
        Dim K_max As Integer
        Dim Temp As Object
        Dim temp1 As String
        Dim temp2(999) As String
        Dim grid_names_temp(999) As String
        Temp = ""
        Dim i As Integer
        Dim i2E_assign As Integer
        Dim dddd As Integer


        K_max = 0
        For i1 = 0 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            If temp2(1) = "$" Then
                If temp2(2) = "STORIES" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then
                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 1
                    End If
                End If
            Next temp1
        Next i1
1:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then


                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        E2kw(i2 - i1F, K) = temp2(K)
                    End If
                Next temp1

            End If
        Next i2
        Dim gr_lo = 0

        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()

            ' grid_names_temp holds the storey names in file order, from the top storey down, and
            ' gr_lo counts them.
            grid_names_temp(i) = E2kw(i, 2).Trim(""""c)
            gr_lo = gr_lo + 1

        Next i
        K_max = 0
        For i1 = 0 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            If temp2(1) = "$" Then
                If temp2(2) = "LINE" And temp2(3) = "ASSIGNS" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then
                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 2
                    End If
                End If
            Next temp1
        Next i1
2:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then


                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        E2kw(i2 - i1F, K) = temp2(K)
                    End If
                Next temp1

            End If
        Next i2

        For dddd = 1 To gr_lo
            Application.DoEvents()

            For i = 1 To i2E - 1 - (i1F + 1)

                ' Only rows whose storey token matches a name collected above, and whose fourth
                ' token is SECTION, are written.
                If (E2kw(i, 3).Trim(""""c)) = (grid_names_temp(dddd)) Then

                    If (E2kw(i, 4).Trim(""""c)) = "SECTION" Then

                        LineAssign(i, 1) = E2kw(i, 2).Trim(""""c)
                        LineAssign(i, 2) = E2kw(i, 3).Trim(""""c)
                        LineAssign(i, 3) = E2kw(i, 5).Trim(""""c)

                    End If
                End If
            Next i
        Next dddd
        ' i still holds one past the last row of the inner loop, so this bound equals the assign
        ' row count plus one, as in assign1.
        i2E_assign = i
        K_max = 0

        For i1 = 0 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            If temp2(1) = "$" Then
                If temp2(2) = "LINE" And temp2(3) = "CONNECTIVITIES" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then
                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 3
                    End If
                End If
            Next temp1
        Next i1
3:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then


                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        E2kw(i2 - i1F, K) = temp2(K)
                    End If
                Next temp1

            End If
        Next i2
        For i = 1 To i2E - 1 - (i1F + 1)

            For k = 1 To K_max
                Application.DoEvents()

                For j = 1 To i2E_assign

                    If LineAssign(j, 1) = E2kw(i, 2).Trim(""""c) Then
                        LineAssign(j, 4) = E2kw(i, 3)
                        LineAssign(j, 5) = E2kw(i, 4).Trim(""""c)
                        LineAssign(j, 6) = E2kw(i, 5).Trim(""""c)
                    End If
                Next j
            Next k
        Next i
        K_max = 0

        For i1 = 0 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            If temp2(1) = "$" Then
                If temp2(2) = "POINT" And temp2(3) = "COORDINATES" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then
                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 4
                    End If
                End If
            Next temp1
        Next i1
4:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then

                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        E2kw(i2 - i1F, K) = temp2(K)
                    End If
                Next temp1

            End If
        Next i2
        For i = 1 To i2E - 1 - (i1F + 1)
            For k = 1 To K_max
                Application.DoEvents()

                For j = 1 To i2E_assign

                    If LineAssign(j, 5) = E2kw(i, 2).Trim(""""c) Then
                        LineAssign(j, 7) = Math.Round(Val(E2kw(i, 3)), 3)
                        LineAssign(j, 8) = Math.Round(Val(E2kw(i, 4)), 3)
                    End If

                    If LineAssign(j, 6) = E2kw(i, 2).Trim(""""c) Then

                        LineAssign(j, 9) = Math.Round(Val(E2kw(i, 3)), 3)
                        LineAssign(j, 10) = Math.Round(Val(E2kw(i, 4)), 3)

                    End If

                Next j
            Next k
        Next i
    End Sub


    ''' <summary>
    ''' Counts the filled LineAssign rows, splits them into compact ColumnLine and BeamLine tables,
    ''' runs the licence check, and then labels each end with the names of the X and Y grid lines it
    ''' sits on.
    ''' </summary>
    Public Sub Grid1()
        Dim K As Integer
        Dim K_max As Integer
        Dim Temp As Object
        Dim temp1 As String
        Dim temp2(999) As String
        Temp = ""
        Dim i As Integer
        Dim j As Integer

        ' ENTER TOTAL NUMBER OF LINES AND NUMBER OF ROWS OF LINE ASSIGNMENT TABLE
        i = 1
        ' The count stops at the first row with an empty name, so a gap in LineAssign cuts off
        ' every row after it. The loop runs at most 99999 times.
        Do
            Application.DoEvents()
            If LineAssign(i, 1) = "" Then Exit Do

            nLine = i
            i = i + 1
        Loop Until i > 99999
        For i = 1 To nLine
            Application.DoEvents()
            If LineAssign(i, 4) = "COLUMN" Then
                ColumnLine(i, j) = LineAssign(i, 4)
            End If
        Next i
        'NOW SEPERATE COLUMNS FROM BEAMS AND STORE THIER NUMBER
        '-----------------------------
        Dim i_column, i_beam As Integer
        i_column = 1 : i_beam = 1
        ' Column and beam rows are packed without gaps, so their indices no longer match
        ' LineAssign rows. Fields 1 to 10 are copied as they are. Columns also take LineAssign 12
        ' (connectivity token 6) into 36 and the angle into 37. Beams and braces take the release
        ' flag into 73.
        For i = 1 To nLine
            Application.DoEvents()
            If LineAssign(i, 4) = "COLUMN" Then
                For j = 1 To 10
                    ColumnLine(i_column, j) = LineAssign(i, j)
                    ColumnLine(i_column, 36) = LineAssign(i, 12)
                    ColumnLine(i_column, 37) = LineAssign(i, 13)
                Next j
                i_column = i_column + 1
            ElseIf LineAssign(i, 4) = "BEAM" Or LineAssign(i, 4) = "BRACE" Then
                For j = 1 To 10
                    Application.DoEvents()
                    BeamLine(i_beam, j) = LineAssign(i, j)
                    BeamLine(i_beam, 73) = LineAssign(i, 11)

                Next j
                i_beam = i_beam + 1
            End If
        Next i
        ' The counters start at 1 and step after each copy, so subtracting 1 gives the number of
        ' rows filled.
        nCol = i_column - 1 : nBeam = i_beam - 1

        'ONE TIME I EXECUTE GRID AND STORE NEEDED INFORMATION
        '----------------

        K_max = 0

        For i1 = 0 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            If temp2(1) = "$" Then
                If temp2(2) = "GRIDS" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then
                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 1
                    End If
                End If
            Next temp1
        Next i1
1:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then


                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        E2kw(i2 - i1F, K) = temp2(K)
                    End If
                Next temp1

            End If
        Next i2

        ' The licence check runs here, in the middle of the import. If it fails, the program ends
        ' before any grid labels are set.
        dorvonor_soft()

        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()

            If E2kw(i, 1) = "GRID" Then


                For j = 1 To nCol

                    ' A column whose start x equals a grid's coordinate gets that X grid label in
                    ' column 11, and one whose start y matches gets the Y label in column 12. Only
                    ' exact numeric equality counts, so a point slightly off a grid line keeps its
                    ' earlier value.
                    If Val(ColumnLine(j, 7)) = Val(E2kw(i, 8)) Then
                        If E2kw(i, 6).Trim(""""c) = "X" Then
                            ColumnLine(j, 11) = (E2kw(i, 4).Trim(""""c))

                        End If
                    End If
                    If Val(ColumnLine(j, 8)) = Val(E2kw(i, 8)) Then
                        If E2kw(i, 6).Trim(""""c) = "Y" Then
                            ColumnLine(j, 12) = (E2kw(i, 4).Trim(""""c))

                        End If
                    End If
                Next j
                For j = 1 To nBeam
                    Application.DoEvents()

                    ' A beam's start x and end x are compared with X grids and set columns 11 and
                    ' 13. The next loop compares start y and end y with Y grids and sets 12 and
                    ' 14.
                    If Val(BeamLine(j, 7)) = Val(E2kw(i, 8)) Then
                        If E2kw(i, 6).Trim(""""c) = "X" Then
                            BeamLine(j, 11) = (E2kw(i, 4).Trim(""""c))

                        End If
                    End If
                    If Val(BeamLine(j, 9)) = Val(E2kw(i, 8)) Then
                        If E2kw(i, 6).Trim(""""c) = "X" Then
                            BeamLine(j, 13) = (E2kw(i, 4).Trim(""""c))

                        End If
                    End If
                Next j

                For j = 1 To nBeam
                    Application.DoEvents()

                    If Val(BeamLine(j, 8)) = Val(E2kw(i, 8)) Then
                        If E2kw(i, 6).Trim(""""c) = "Y" Then
                            BeamLine(j, 12) = (E2kw(i, 4).Trim(""""c))

                        End If
                    End If
                    If Val(BeamLine(j, 10)) = Val(E2kw(i, 8)) Then
                        If E2kw(i, 6).Trim(""""c) = "Y" Then
                            BeamLine(j, 14) = (E2kw(i, 4).Trim(""""c))

                        End If
                    End If
                Next j
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Reads FRAME SECTIONS and copies the data of each section into every column and beam that
    ''' uses it. A section is matched by name against field 3, the section name from LINE ASSIGNS,
    ''' and only rows whose token 3 is MATERIAL are used.
    ''' </summary>
    Public Sub Section1()
        '## Read frame section for columns
        filepath1.ListLog.Items.Add("Number of columns:" & nCol)
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Dim K As Integer
        Dim K_max As Integer
        Dim Temp As Object
        Dim temp1 As String
        Dim temp2(999) As String
        Temp = ""
        Dim i As Integer
        K_max = 0
        For i1 = 0 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            If temp2(1) = "$" Then
                If temp2(2) = "FRAME" And temp2(3) = "SECTIONS" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then
                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 1
                    End If
                End If
            Next temp1
        Next i1
1:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then


                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        E2kw(i2 - i1F, K) = temp2(K)
                    End If
                Next temp1

            End If
        Next i2

        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()

            For k = 1 To nCol
                Application.DoEvents()

                If (ColumnLine(k, 3) = E2kw(i, 2).Trim(""""c) And E2kw(i, 3).Trim(""""c) = "MATERIAL") Then
                    ' Columns get the material at 13, the shape at 14 and the two dimensions at 15
                    ' and 16, rounded to 3 decimals. col_axes_change later swaps 15 and 16.
                    ColumnLine(k, 13) = E2kw(i, 4).Trim(""""c)
                    ColumnLine(k, 14) = E2kw(i, 6).Trim(""""c)
                    ColumnLine(k, 15) = (Math.Round(Val(E2kw(i, 8).Trim(""""c)), 3))

                    ' A circle has one dimension, so the second dimension copies the first instead
                    ' of reading token 10.
                    If ColumnLine(k, 14).ToUpper() = "CIRCLE" Or ColumnLine(k, 14).ToUpper() = "CONCRETE CIRCLE" Then
                        ColumnLine(k, 16) = ColumnLine(k, 15)
                    Else
                        ColumnLine(k, 16) = (Math.Round(Val(E2kw(i, 10).Trim(""""c)), 3))
                    End If

                End If
            Next k

            For k = 1 To nBeam
                Application.DoEvents()

                If (BeamLine(k, 3) = E2kw(i, 2).Trim(""""c) And E2kw(i, 3).Trim(""""c) = "MATERIAL") Then

                    ' Beams store the same four values one place further on, at 15 to 18.
                    BeamLine(k, 15) = E2kw(i, 4).Trim(""""c)
                    BeamLine(k, 16) = E2kw(i, 6).Trim(""""c)
                    BeamLine(k, 17) = (Math.Round(Val(E2kw(i, 8).Trim(""""c)), 3))
                    BeamLine(k, 18) = (Math.Round(Val(E2kw(i, 10).Trim(""""c)), 3))


                End If
            Next k
        Next i
    End Sub
    ''' <summary>
    ''' Reads CONCRETE SECTIONS, the reinforcement data for each column and beam section. Fields are
    ''' read from different token positions depending on Etabs2013. Any exception is caught, shown
    ''' in a message box, and loading goes on with whatever was filled so far.
    ''' </summary>
    Public Sub Section2()
        Try
            filepath1.ListLog.Items.Add("Number of beams:" & nBeam)
            filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
            ' now list and seperate concrete section name of column and beam'

            Dim K As Integer
            Dim K_max As Integer
            Dim iPart As Integer
            Dim Temp As Object
            Dim temp1, temp3 As String
            Dim temp2(999) As String

            Temp = ""
            Dim i As Integer
            K_max = 0
            For i1 = 0 To Ne2k
                Application.DoEvents()

                Temp = Split(E2kL(i1), " ")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        temp2(K) = temp1
                    End If
                Next temp1

                If temp2(1) = "$" Then
                    If temp2(2) = "CONCRETE" And temp2(3) = "SECTIONS" Then
                        i1F = i1
                        Exit For
                    End If
                End If
            Next i1
            For i1 = i1F + 1 To Ne2k
                Application.DoEvents()

                Temp = Split(E2kL(i1), " ")
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        If temp1 = "$" Then
                            i2E = i1
                            GoTo 1
                        End If
                    End If
                Next temp1
            Next i1
1:
            '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
            For i2 = i1F + 1 To i2E - 1
                Application.DoEvents()

                If E2kL(i2) <> "" Then


                    Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                    K = 0
                    For Each temp1 In Temp
                        If temp1 <> "" Then
                            K = K + 1
                            If K_max < K Then K_max = K
                            temp2(K) = temp1.Trim(""""c)
                            E2kw(i2 - i1F, K) = temp2(K)
                        End If
                    Next temp1

                End If
            Next i2

            For i = 1 To i2E - 1 - (i1F + 1)
                Application.DoEvents()


                For k = 1 To nCol
                    Application.DoEvents()


                    If (ColumnLine(k, 3) = E2kw(i, 2).Trim(""""c)) Then

                        If Etabs2013 = True Then
                            temp3 = E2kw(i, 10).Trim(""""c)
                        Else
                            temp3 = E2kw(i, 6).Trim(""""c)
                        End If

                        ' The bar pattern token is split on "-", and its second and third parts go
                        ' into columns 17 and 18. For "X-4-6" these are 4 and 6. A token with
                        ' fewer parts leaves the missing columns unchanged.
                        Temp = Split(temp3, "-")
                        iPart = 1
                        For Each temp1 In Temp
                            If iPart = 2 Then
                                ColumnLine(k, 17) = (temp1)
                            ElseIf iPart = 3 Then
                                ColumnLine(k, 18) = (temp1)
                            End If
                            iPart = iPart + 1
                        Next temp1

                        If Etabs2013 = True Then
                            ' With the Etabs2013 flag, bar sizes arrive as areas and are turned
                            ' into diameters with d = sqrt(4A/π). An area of 314.16 gives 20.
                            ' Column 20 adds token 16, half of that bar diameter, and the diameter
                            ' worked out from the area at token 20.
                            ColumnLine(k, 19) = (E2kw(i, 12).Trim(""""c))
                            ColumnLine(k, 21) = (E2kw(i, 18).Trim(""""c))
                            ColumnLine(k, 21) = (Math.Sqrt(4 * Val(ColumnLine(k, 21)) / Math.PI))
                            ColumnLine(k, 21) = (Math.Round(Val(ColumnLine(k, 21)), 2))
                            ColumnLine(k, 20) = (E2kw(i, 16).Trim(""""c)) + ColumnLine(k, 21) / 2 + (Math.Sqrt(4 * Val(E2kw(i, 20).Trim(""""c)) / Math.PI))
                            ColumnLine(k, 20) = (Math.Round(Val(ColumnLine(k, 20)), 2))

                        Else
                            ColumnLine(k, 19) = (E2kw(i, 8).Trim(""""c))
                            ColumnLine(k, 20) = (E2kw(i, 10).Trim(""""c))
                            ColumnLine(k, 21) = (E2kw(i, 12).Trim(""""c))
                        End If
                        If Etabs2013 = True Then

                            ' With a CORNERBARAREA keyword, column 31 gets the corner bar diameter
                            ' from the area at token 20. Without it, column 31 is "NO". Either
                            ' way, column 22 takes token 14.
                            If E2kw(i, 19).Trim(""""c) = "CORNERBARAREA" Then
                                ColumnLine(k, 22) = E2kw(i, 14).Trim(""""c)
                                ColumnLine(k, 31) = E2kw(i, 20).Trim(""""c)
                                ColumnLine(k, 31) = (Math.Sqrt(4 * Val(ColumnLine(k, 31)) / Math.PI))
                            Else
                                ColumnLine(k, 22) = E2kw(i, 14).Trim(""""c)
                                ColumnLine(k, 31) = "NO"
                            End If

                        Else

                            ' In the other layout, a CORNERREBAR keyword at token 13 moves the
                            ' column 22 value to token 16 and puts token 14 in column 31 as it is.
                            If E2kw(i, 13).Trim(""""c) = "CORNERREBAR" Then
                                ColumnLine(k, 22) = E2kw(i, 16).Trim(""""c)
                                ColumnLine(k, 31) = E2kw(i, 14).Trim(""""c)

                            Else
                                ColumnLine(k, 22) = E2kw(i, 14).Trim(""""c)
                                ColumnLine(k, 31) = "NO"
                            End If
                        End If
                    End If
                Next k

                For k = 1 To nBeam
                    Application.DoEvents()

                    ' Beams keep two numeric fields in 19 and 20, read from tokens 10 and 12, or 6
                    ' and 8 without the flag.
                    If (BeamLine(k, 3) = E2kw(i, 2).Trim(""""c)) Then
                        If Etabs2013 = True Then
                            BeamLine(k, 19) = Val(E2kw(i, 10).Trim(""""c))
                            BeamLine(k, 20) = Val(E2kw(i, 12).Trim(""""c))
                        Else
                            BeamLine(k, 19) = Val(E2kw(i, 6).Trim(""""c))
                            BeamLine(k, 20) = Val(E2kw(i, 8).Trim(""""c))
                        End If

                    End If
                Next k
            Next i

        Catch ex As Exception
            MsgBox(Err.Description)

        End Try
    End Sub
    ''' <summary>
    ''' Sets column heights and top elevations, and beam levels. It first reads the STORIES header
    ''' that also has SEQUENCE as its fifth token, then reads POINT COORDINATES to lower each beam
    ''' by the offset of its start point, and finally moves each beam to the storey or reference
    ''' plane that contains its level.
    ''' </summary>
    Public Sub ColHeight1()
        Dim K As Integer
        Dim K_max As Integer
        Dim Temp As Object
        Dim temp1 As String
        Dim temp2(999) As String
        Temp = ""
        Dim i As Integer
        Dim StoryLevel As Single
        K_max = 0
        For i1 = 0 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            If temp2(1) = "$" Then
                If temp2(2) = "STORIES" And temp2(5) = "SEQUENCE" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then
                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 1
                    End If
                End If
            Next temp1
        Next i1
1:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then


                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        E2kw(i2 - i1F, K) = temp2(K)
                    End If
                Next temp1

            End If
        Next i2

        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()

            For j = 1 To nCol
                Application.DoEvents()

                If ColumnLine(j, 2) = E2kw(i, 2).Trim(""""c) Then

                    ' Column 23 gets the height of the column's storey. When column 36
                    ' (connectivity token 6) is 2, the height of the next listed row, the storey
                    ' below, is added. For 3000 and 3200 that gives 6200.
                    ColumnLine(j, 23) = E2kw(i, 4).Trim(""""c)
                    If ColumnLine(j, 36) = 2 Then

                        ColumnLine(j, 23) = (Val(E2kw(i, 4).Trim(""""c)) + Val(E2kw(i + 1, 4).Trim(""""c)))
                    End If

                End If
            Next j
            StoryLevel = StoryLevel - Val(E2kw(i, 4).Trim(""""c))
        Next i
        ' Column 24 gets the top elevation of the column's storey. The loop stops at nStory - 1,
        ' so a column on the last listed row, the base, gets nothing here.
        For j = 1 To nCol
            Application.DoEvents()

            For k = 1 To nStory - 1

                If ColumnLine(j, 2) = Story_name(k, 1) Then
                    StoryLevel = Val(Story_name(k, 3))
                    ColumnLine(j, 24) = StoryLevel
                End If
            Next k
        Next j
        For j = 1 To nBeam

            Application.DoEvents()

            ' Beams use the list that includes reference planes, with the level rounded to 1
            ' decimal.
            For k = 1 To nStory_withref - 1

                If BeamLine(j, 2) = Story_name_withref(k, 1) Then
                    StoryLevel = Math.Round(Val(Story_name_withref(k, 3)), 1)
                    BeamLine(j, 47) = StoryLevel
                End If
            Next k
        Next j

        ' Columns 1 to 5 of E2kw are cleared so that storey rows left from the last parse cannot
        ' match point names below. Wider columns keep their old values.
        For i = 0 To Ne2k
            Application.DoEvents()

            E2kw(i, 1) = ""
            E2kw(i, 2) = ""
            E2kw(i, 3) = ""
            E2kw(i, 4) = ""
            E2kw(i, 5) = ""
        Next i

        K_max = 0
        For i1 = 0 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            K = 0
            For Each temp1 In Temp
                If temp1 <> "" Then
                    K = K + 1
                    temp2(K) = temp1
                End If
            Next temp1

            If temp2(1) = "$" Then
                If temp2(2) = "POINT" And temp2(3) = "COORDINATES" Then
                    i1F = i1
                    Exit For
                End If
            End If
        Next i1
        For i1 = i1F + 1 To Ne2k
            Application.DoEvents()

            Temp = Split(E2kL(i1), " ")
            For Each temp1 In Temp
                If temp1 <> "" Then

                    If temp1 = "$" Then
                        i2E = i1
                        GoTo 2
                    End If
                End If
            Next temp1
        Next i1
2:
        '   NOW WE ARE GOING TO READ EACH ROW INFORMATION
        For i2 = i1F + 1 To i2E - 1
            Application.DoEvents()

            If E2kL(i2) <> "" Then


                Temp = System.Text.RegularExpressions.Regex.Split(E2kL(i2), "(""[^""]*"")|\s")
                K = 0
                For Each temp1 In Temp
                    If temp1 <> "" Then
                        K = K + 1
                        If K_max < K Then K_max = K
                        temp2(K) = temp1.Trim(""""c)
                        E2kw(i2 - i1F, K) = temp2(K)
                    End If
                Next temp1

            End If
        Next i2

        ' A beam's level drops by the third coordinate of its start point and is then rounded to
        ' an integer. With a storey top of 6200 and a point value of 1300 the result is 4900.
        For j = 1 To nBeam
            Application.DoEvents()

            For i = 1 To i2E - 1 - (i1F + 1)

                If BeamLine(j, 5) = E2kw(i, 2).Trim(""""c) Then
                    BeamLine(j, 47) = Val(BeamLine(j, 47)) - Math.Round(Val(E2kw(i, 5)), 1)
                    BeamLine(j, 47) = Math.Round(Val(BeamLine(j, 47)), 0)
                End If
            Next i
        Next j
        For i = 1 To nBeam
            Application.DoEvents()

            For j = 1 To nStory_withref

                ' A beam is given to the row whose top is at or above its level and whose
                ' next-lower top is below it. With ROOF 6200, Ref.plan 4500 and 2F 3200, a level
                ' of 4900 goes to ROOF and a level of 4500 goes to the reference plane.
                If Val(BeamLine(i, 47)) <= Val(Story_name_withref(j, 3)) And Val(BeamLine(i, 47)) > Val(Story_name_withref(j + 1, 3)) Then
                    BeamLine(i, 2) = (Story_name_withref(j, 1))
                End If
            Next j
        Next i
    End Sub
    ''' <summary>
    ''' Makes every beam point one way. A steep beam (over 45°) is flipped so that its start has the
    ''' smaller y, and a shallow beam (under 45°) so that its start has the smaller x. When it flips
    ''' a beam, every start and end field swaps with its partner. It then stores face positions in
    ''' columns 76 to 79.
    ''' </summary>
    Public Sub Beamxy()
        Dim I As Integer
        Dim Rx1, Ry1, Rx2, Ry2, Tt As Single
        Dim x, y, L5, L6, L8, l9 As String
        Dim C1inv, C2inv, C3inv, C4inv, Kc1inv, Kc2inv As String
        Dim LnA, LnAinv, LnB, LnBinv, Supinv, SupTheigh As String
        Dim group1, group1inv, group2, group2inv As String
        Dim K1, K2, K1inv, K2inv As String
        Dim Hd As Single
        '-----Order of inversion-----

        For I = 1 To nBeam
            Application.DoEvents()
            Rx1 = BeamLine(I, 7) : Ry1 = BeamLine(I, 8) : Rx2 = BeamLine(I, 9) : Ry2 = BeamLine(I, 10)
            x = BeamLine(I, 5) : y = BeamLine(I, 6) : L5 = BeamLine(I, 11) : L6 = BeamLine(I, 12) : L8 = BeamLine(I, 13) : l9 = BeamLine(I, 14)
            C1inv = BeamLine(I, 24) : C2inv = BeamLine(I, 25) : C3inv = BeamLine(I, 28) : C4inv = BeamLine(I, 29)

            Kc1inv = BeamLine(I, 31) : Kc2inv = BeamLine(I, 30)

            SupTheigh = BeamLine(I, 48) : Supinv = BeamLine(I, 50)

            LnA = BeamLine(I, 33) : LnB = BeamLine(I, 34) : LnBinv = BeamLine(I, 35) : LnAinv = BeamLine(I, 36)
            group2 = BeamLine(I, 37) : group2inv = BeamLine(I, 38) : group1 = BeamLine(I, 39) : group1inv = BeamLine(I, 40)
            K1 = BeamLine(I, 41) : K1inv = BeamLine(I, 42) : K2 = BeamLine(I, 43) : K2inv = BeamLine(I, 44)

            ' The ends are read again through Val, so the slope is worked out from numbers rather
            ' than from text converted on assignment.
            Rx1 = Val(BeamLine(I, 7)) : Ry1 = Val(BeamLine(I, 8)) : Rx2 = Val(BeamLine(I, 9)) : Ry2 = Val(BeamLine(I, 10))

            ' A vertical beam would divide by zero, so it gets slope 1443.1. Its atan is about
            ' 89.96°, which makes it count as steep. A beam at exactly 45° matches neither pass
            ' and is left as it is.
            If Rx1 = Rx2 Then
                Hd = 1443.1
            Else
                Hd = Math.Round((Ry2 - Ry1) / (Rx2 - Rx1), 3)
            End If
            Tt = Math.Abs(Val(Math.Atan(Hd) * (180 / Math.PI)))

            ' Example: start (0,5000) and end (0,0) is steep with the start above the end, so the
            ' coordinates, point names, grid labels and columns 24 to 50 change places between the
            ' two ends.
            If Ry1 > Ry2 And Tt > 45 Then
                BeamLine(I, 7) = Rx2 : BeamLine(I, 8) = Ry2 : BeamLine(I, 9) = Rx1 : BeamLine(I, 10) = Ry1
                BeamLine(I, 5) = y : BeamLine(I, 6) = x : BeamLine(I, 11) = L8 : BeamLine(I, 12) = l9 : BeamLine(I, 13) = L5 : BeamLine(I, 14) = L6
                BeamLine(I, 24) = C3inv : BeamLine(I, 25) = C4inv : BeamLine(I, 28) = C1inv : BeamLine(I, 29) = C2inv : BeamLine(I, 30) = Kc1inv : BeamLine(I, 31) = Kc2inv
                BeamLine(I, 33) = LnBinv : BeamLine(I, 34) = LnAinv : BeamLine(I, 35) = LnA : BeamLine(I, 36) = LnB
                BeamLine(I, 37) = group1 : BeamLine(I, 38) = group1inv : BeamLine(I, 39) = group2 : BeamLine(I, 40) = group2inv
                BeamLine(I, 41) = K2 : BeamLine(I, 42) = K2inv : BeamLine(I, 43) = K1 : BeamLine(I, 44) = K1inv
                BeamLine(I, 48) = Supinv : BeamLine(I, 50) = SupTheigh
            End If
        Next I

        For I = 1 To nBeam
            Application.DoEvents()
            Rx1 = BeamLine(I, 7) : Ry1 = BeamLine(I, 8) : Rx2 = BeamLine(I, 9) : Ry2 = BeamLine(I, 10)
            x = BeamLine(I, 5) : y = BeamLine(I, 6) : L5 = BeamLine(I, 11) : L6 = BeamLine(I, 12) : L8 = BeamLine(I, 13) : l9 = BeamLine(I, 14)
            C1inv = BeamLine(I, 24) : C2inv = BeamLine(I, 25) : C3inv = BeamLine(I, 28) : C4inv = BeamLine(I, 29)
            Kc1inv = BeamLine(I, 31) : Kc2inv = BeamLine(I, 30)
            LnA = BeamLine(I, 33) : LnB = BeamLine(I, 34) : LnBinv = BeamLine(I, 35) : LnAinv = BeamLine(I, 36)
            group2 = BeamLine(I, 37) : group2inv = BeamLine(I, 38) : group1 = BeamLine(I, 39) : group1inv = BeamLine(I, 40)
            K1 = BeamLine(I, 41) : K1inv = BeamLine(I, 42) : K2 = BeamLine(I, 43) : K2inv = BeamLine(I, 44)

            Supinv = BeamLine(I, 50) : SupTheigh = BeamLine(I, 48)

            If Rx1 = Rx2 Then
                Hd = 1443.1
            Else
                Hd = Math.Round((Ry2 - Ry1) / (Rx2 - Rx1), 3)
            End If
            Tt = Math.Abs(Val(Math.Atan(Hd) * (180 / Math.PI)))

            ' The second pass rereads the rows, so a beam flipped in the first pass is tested
            ' again with its new ends. Shallow beams whose start x is larger than their end x are
            ' flipped.
            If Rx1 > Rx2 And Tt < 45 Then



                BeamLine(I, 7) = Rx2 : BeamLine(I, 8) = Ry2 : BeamLine(I, 9) = Rx1 : BeamLine(I, 10) = Ry1
                BeamLine(I, 5) = y : BeamLine(I, 6) = x : BeamLine(I, 11) = L8 : BeamLine(I, 12) = l9 : BeamLine(I, 13) = L5 : BeamLine(I, 14) = L6
                BeamLine(I, 24) = C3inv : BeamLine(I, 25) = C4inv : BeamLine(I, 28) = C1inv : BeamLine(I, 29) = C2inv : BeamLine(I, 30) = Kc1inv : BeamLine(I, 31) = Kc2inv
                BeamLine(I, 33) = LnBinv : BeamLine(I, 34) = LnAinv : BeamLine(I, 35) = LnA : BeamLine(I, 36) = LnB
                BeamLine(I, 37) = group1 : BeamLine(I, 38) = group1inv : BeamLine(I, 39) = group2 : BeamLine(I, 40) = group2inv
                BeamLine(I, 41) = K2 : BeamLine(I, 42) = K2inv : BeamLine(I, 43) = K1 : BeamLine(I, 44) = K1inv
                BeamLine(I, 48) = Supinv : BeamLine(I, 50) = SupTheigh
            End If
        Next I

        For I = 1 To nBeam
            Application.DoEvents()

            ' Columns 76 to 79 take 24, 25, 28 and 29, then add half of column 48 (start side) or
            ' 50 (end side). With 400 and 300 the result is 550.
            BeamLine(I, 76) = BeamLine(I, 24)
            BeamLine(I, 77) = BeamLine(I, 25)
            BeamLine(I, 78) = BeamLine(I, 28)
            BeamLine(I, 79) = BeamLine(I, 29)

            BeamLine(I, 76) = BeamLine(I, 76) + (0.5 * Val(BeamLine(I, 48)))
            BeamLine(I, 77) = BeamLine(I, 77) + (0.5 * Val(BeamLine(I, 48)))
            BeamLine(I, 78) = BeamLine(I, 78) + (0.5 * Val(BeamLine(I, 50)))
            BeamLine(I, 79) = BeamLine(I, 79) + (0.5 * Val(BeamLine(I, 50)))
        Next I
    End Sub
    ''' <summary>
    ''' For each beam end, looks for a column whose first or second end point has the same x and y
    ''' and whose bottom-to-top range holds the beam's level. The matching slot flag (33 and 34 for
    ''' the start, 35 and 36 for the end) is set to 1, and that column's two dimensions are copied
    ''' into the partner fields (37 to 44). It runs before col_axes_change, so columns 15 and 16 are
    ''' still unswapped.
    ''' </summary>
    Public Sub Beam_top_col()
        Dim J As Integer
        Dim Rx1, Ry1, Rx2, Ry2, Rx3 As Single
        Dim Rx2cent, Ry2cent, Rx3col, Ry3col, Rx4col, Ry4col, Rcoltopachieve As Single
        Dim bb As String
        Dim Rcenter As Single
        For i = 1 To nBeam
            Application.DoEvents()

            Rx1 = BeamLine(i, 7) : Ry1 = BeamLine(i, 8) : Rx2 = BeamLine(i, 9) : Ry2 = BeamLine(i, 10)
            Rx3 = BeamLine(i, 47)
            For j = 1 To nCol

                Rx2cent = ColumnLine(j, 7) : Ry2cent = ColumnLine(j, 8)
                ' Column 24 is the top elevation and 23 the height, so their difference is the
                ' bottom elevation. A column with top 6200 and height 3000 spans 3200 to 6200.
                Rcenter = ColumnLine(j, 24) - ColumnLine(j, 23)
                Rcoltopachieve = ColumnLine(j, 24)
                Rx3col = ColumnLine(j, 9) : Ry3col = ColumnLine(j, 10)
                Rx4col = ColumnLine(j, 15) : Ry4col = ColumnLine(j, 16)

                ' The first four tests need the beam level to equal exactly the column bottom
                ' (first point) or top (second point). The next four accept a level strictly
                ' between them. When several columns match, the last one in the loop wins.
                If Val(Rx1) = Val(Rx2cent) And Val(Ry1) = Val(Ry2cent) And Rx3 = Rcenter Then
                    'this condition is applicable at a common node with down and up of column
                    BeamLine(i, 33) = 1 : BeamLine(i, 37) = Rx4col : BeamLine(i, 41) = Ry4col
                End If
                If Val(Rx1) = Val(Rx3col) And Val(Ry1) = Val(Ry3col) And Rx3 = Rcoltopachieve Then
                    'this condition is applicable at a common node with down and up of column
                    BeamLine(i, 34) = 1 : BeamLine(i, 38) = Rx4col : BeamLine(i, 42) = Ry4col
                End If
                If Val(Rx2) = Val(Rx2cent) And Val(Ry2) = Val(Ry2cent) And Rx3 = Rcenter Then
                    'this condition is applicable at a common node with down and up of column
                    BeamLine(i, 35) = 1 : BeamLine(i, 39) = Rx4col : BeamLine(i, 43) = Ry4col
                End If
                If Val(Rx2) = Val(Rx3col) And Val(Ry2) = Val(Ry3col) And Rx3 = Rcoltopachieve Then
                    'this condition is applicable at a common node with down and up of column
                    BeamLine(i, 36) = 1 : BeamLine(i, 40) = Rx4col : BeamLine(i, 44) = Ry4col
                End If
                ' in 4 below conditions the beam lies between the bottom and the top of the column
                If Val(Rx1) = Val(Rx2cent) And Val(Ry1) = Val(Ry2cent) And Rx3 > Rcenter And Rx3 < Rcoltopachieve Then
                    bb = BeamLine(i, 1)
                    BeamLine(i, 33) = 1 : BeamLine(i, 37) = Rx4col : BeamLine(i, 41) = Ry4col
                End If
                If Val(Rx1) = Val(Rx3col) And Val(Ry1) = Val(Ry3col) And Rx3 > Rcenter And Rx3 < Rcoltopachieve Then
                    BeamLine(i, 34) = 1 : BeamLine(i, 38) = Rx4col : BeamLine(i, 42) = Ry4col
                End If
                If Val(Rx2) = Val(Rx2cent) And Val(Ry2) = Val(Ry2cent) And Rx3 > Rcenter And Rx3 < Rcoltopachieve Then
                    BeamLine(i, 35) = 1 : BeamLine(i, 39) = Rx4col : BeamLine(i, 43) = Ry4col
                End If
                If Val(Rx2) = Val(Rx3col) And Val(Ry2) = Val(Ry3col) And Rx3 > Rcenter And Rx3 < Rcoltopachieve Then
                    BeamLine(i, 36) = 1 : BeamLine(i, 40) = Rx4col : BeamLine(i, 44) = Ry4col
                End If

            Next j
            ' A slot with no match still has flag 0 (empty text gives 0 through Val), so its two
            ' dimension fields are set to 0 and no value from an earlier run stays.
            If Val(BeamLine(i, 33)) = 0 Then BeamLine(i, 37) = 0 : BeamLine(i, 41) = 0

            If Val(BeamLine(i, 34)) = 0 Then BeamLine(i, 38) = 0 : BeamLine(i, 42) = 0
            If Val(BeamLine(i, 35)) = 0 Then BeamLine(i, 39) = 0 : BeamLine(i, 43) = 0
            If Val(BeamLine(i, 36)) = 0 Then BeamLine(i, 40) = 0 : BeamLine(i, 44) = 0

        Next i
    End Sub
    ''' <summary>
    ''' Reorders ColumnLine so that columns are grouped by storey in Story_name order, from the top
    ''' down, keeping file order within each storey. Only fields 1 to 99 are copied. A column whose
    ''' storey is not in Story_name is left out, and the last rows are then filled from empty slots
    ''' of the scratch table. The scratch table is 100000 by 100 strings and is allocated on every
    ''' call.
    ''' </summary>
    Public Sub sort_columnline1()
        Dim j As Integer
        Dim h As Integer
        Dim String_grid_name As String
        Dim worksheets(99999, 99) As String, i As Integer
        Dim ui As Integer
        i = 0
        For ui = 1 To nStory
            Application.DoEvents()

            String_grid_name = Story_name(ui, 1)
            For j = 1 To nCol
                Application.DoEvents()

                If ColumnLine(j, 2) = Story_name(ui, 1) Then
                    i = i + 1
                    For h = 1 To 99
                        Application.DoEvents()

                        worksheets(i, h) = ColumnLine(j, h)
                    Next h
                End If

            Next j
        Next ui
        For j = 1 To nCol

            For h = 1 To 99
                Application.DoEvents()

                ColumnLine(j, h) = worksheets(j, h)
            Next h
        Next j

    End Sub
    ''' <summary>
    ''' Column 21 gets the plan length of each beam from its end x and y. Ends at (0,0) and
    ''' (3000,4000) give 5000. Level differences are not included.
    ''' </summary>
    Public Sub BeamLength1()
        Dim Px1, py1, Px2, Py2, Len1 As Single
        Dim J As Integer
        For J = 1 To nBeam
            Application.DoEvents()

            Px1 = BeamLine(J, 7) : py1 = BeamLine(J, 8) : Px2 = BeamLine(J, 9) : Py2 = BeamLine(J, 10)
            Len1 = (((Py2 - py1) ^ 2) + ((Px2 - Px1) ^ 2)) ^ 0.5
            BeamLine(J, 21) = Math.Abs(Len1)
        Next J
    End Sub
    ''' <summary>
    ''' Swaps the two section dimensions (15 and 16) and the two bar counts (17 and 18) of every
    ''' column. Running it twice puts them back, so it must run exactly once after the steps that
    ''' read those fields.
    ''' </summary>
    Public Sub col_axes_change()
        Dim X16, X15, i As Single
        For i = 1 To nCol
            Application.DoEvents()

            X16 = ColumnLine(i, 16)
            X15 = ColumnLine(i, 15)

            ColumnLine(i, 16) = X15
            ColumnLine(i, 15) = X16

            X16 = ColumnLine(i, 17)
            X15 = ColumnLine(i, 18)

            ColumnLine(i, 17) = X15
            ColumnLine(i, 18) = X16
        Next i

    End Sub

    ''' <summary>
    ''' Uses the COM Scripting.FileSystemObject to get the drive that holds the application's
    ''' startup folder and returns its volume serial number as text. A drive that is not ready
    ''' returns "-1".
    ''' </summary>
    Function GetDriveSerialNumber() As String
        Dim SerialNumber As Integer
        '##  Part 1. Initialize.
        Dim oFileSys As Object = CreateObject("Scripting.FileSystemObject")
        Dim oSysDrive As Object = oFileSys.GetDrive(oFileSys.GetDriveName(Application.StartupPath))
        '##  Part 2. Read the serial number.
        If oSysDrive.IsReady Then SerialNumber = oSysDrive.SerialNumber Else SerialNumber = -1
        oSysDrive = Nothing
        Return SerialNumber
    End Function
    ''' <summary>
    ''' Shows a wait message and runs the registration check. If mainform.kamya is still
    ''' False, Register opens; if it is False after that dialog too, the message is shown and
    ''' End stops the program.
    ''' </summary>
    Public Sub dorvonor_soft()
        Dim MSG1 As String = ""
        If Val(Language) = 0 Then
            mainform.Lblhelp.Text = "Please wait ...."
            MSG1 = ("ECD cannot verify the license")
        ElseIf Val(Language) = 1 Then
            mainform.Lblhelp.Text = "....لطفا چند لحظه صبر کنید "
            MSG1 = ("لایسنس نرم افزار ای سی دی یافت نشد")
        End If
        mainform.Text = "please wait..."
        Register.kam_se_ch_ini() 'checks the license by the serial number of the hard disk
        mainform.Text = "Easy Concrete Detailing (ECD)"
        ' Register.SerkecdECD1 is appended to the text already in frmA.Lbl1, so each call adds it
        ' again.
        frmA.Lbl1.Text = frmA.Lbl1.Text & Register.SerkecdECD1
        Register.kam_se_ch_last()
        If mainform.kamya = False Then Register.ShowDialog()
        If mainform.kamya = False Then
            ' The only button in this message box is OK, so showing it always reaches End, which
            ' stops the whole program.
            If MsgBox(MSG1, MsgBoxStyle.Critical, "Error") = MsgBoxResult.Ok Then
                End
            End If
        End If
    End Sub
    Sub dorvonor()

        frmA.Lbl1.Text = "ECD Serial :"
        ' Any runtime error below jumps to label 1, where End stops the program.
        On Error GoTo 1

        Dim SerkecdECD1(100) As String
        SerkecdECD1(0) = "SERIAL_HASH_PLACEHOLDER_01"
        SerkecdECD1(1) = "SERIAL_HASH_PLACEHOLDER_02"
        SerkecdECD1(2) = "SERIAL_HASH_PLACEHOLDER_03"
        SerkecdECD1(3) = "SERIAL_HASH_PLACEHOLDER_04"
        SerkecdECD1(4) = "SERIAL_HASH_PLACEHOLDER_05"
        SerkecdECD1(5) = "SERIAL_HASH_PLACEHOLDER_06"
        SerkecdECD1(6) = "SERIAL_HASH_PLACEHOLDER_07"
        SerkecdECD1(7) = "SERIAL_HASH_PLACEHOLDER_08"
        SerkecdECD1(8) = "SERIAL_HASH_PLACEHOLDER_09"
        SerkecdECD1(9) = "SERIAL_HASH_PLACEHOLDER_10"
        SerkecdECD1(10) = "SERIAL_HASH_PLACEHOLDER_11"
        SerkecdECD1(11) = "SERIAL_HASH_PLACEHOLDER_12"
        SerkecdECD1(12) = "SERIAL_HASH_PLACEHOLDER_13"
        SerkecdECD1(13) = "SERIAL_HASH_PLACEHOLDER_14"
        SerkecdECD1(14) = "SERIAL_HASH_PLACEHOLDER_15"
        SerkecdECD1(15) = "SERIAL_HASH_PLACEHOLDER_16"
        SerkecdECD1(16) = "SERIAL_HASH_PLACEHOLDER_17"
        SerkecdECD1(17) = "SERIAL_HASH_PLACEHOLDER_18"
        SerkecdECD1(18) = "SERIAL_HASH_PLACEHOLDER_19"
        SerkecdECD1(19) = "SERIAL_HASH_PLACEHOLDER_20"
        SerkecdECD1(20) = "SERIAL_HASH_PLACEHOLDER_21"
        SerkecdECD1(21) = "SERIAL_HASH_PLACEHOLDER_22"
        SerkecdECD1(22) = "SERIAL_HASH_PLACEHOLDER_23"
        SerkecdECD1(23) = "SERIAL_HASH_PLACEHOLDER_24"
        SerkecdECD1(24) = "SERIAL_HASH_PLACEHOLDER_25"
        SerkecdECD1(25) = "SERIAL_HASH_PLACEHOLDER_26"

        ' Only the wait texts depend on Language, with 0 for English and 1 for Persian. The form
        ' title is always set in English.
        If Val(Language) = 0 Then
            mainform.Lblhelp.Text = "Please wait ...."

        ElseIf Val(Language) = 1 Then
            mainform.Lblhelp.Text = "....لطفا چند لحظه صبر کنید "

        End If

        mainform.Text = "please wait..."

        Exit Sub
1:
        End
    End Sub
    ''' <summary>
    ''' Turns a lock status code into text. Codes 0 to 10 have fixed messages. Code 1 is in English
    ''' or Persian; with any other Language it falls out of the Select and returns "Unknown Lock",
    ''' as any unlisted code does.
    ''' </summary>
    Public Function GetSuitableMsg(ByVal iErrNbr As Int32) As String

        Select Case iErrNbr
            Case 0 : Return ("Error None")
            Case 1
                If Val(Language) = 0 Then
                    Return ("Lock NOT Found!")
                ElseIf Val(Language) = 1 Then
                    Return ("قفل سخت افزاری پیدا نشد")

                End If
            Case 2 : Return ("Error Missing Key User")
            Case 3 : Return ("Lock Change")
            Case 4 : Return ("Error Writing")
            Case 5 : Return ("Error Network Init")
            Case 6 : Return ("Error Send Recieve")
            Case 7 : Return ("Error Login Permission")
            Case 8 : Return ("Error ActiveX Listening")
            Case 9 : Return ("Error Invalid Data")
            Case 10 : Return ("Error Invalid Lock")
        End Select
        Return ("Unknown Lock")

    End Function

    ''' <summary>
    ''' Works out the CRC-32 of a file with a 256-entry lookup table: the start value has all bits
    ''' set, the file is processed byte by byte, and the result is inverted. It returns uppercase
    ''' hex from Hex, with no leading zeros. Any failure, such as a missing file, returns "".
    ''' </summary>
    Function GetCRC32(sFileName As String) As String
        Try

            Dim fs As System.IO.FileStream =
               New System.IO.FileStream(sFileName, System.IO.FileMode.Open,
                System.IO.FileAccess.Read, IO.FileShare.Read, 8192)

            ' &HFFFFFFFF as an Int32 is -1, meaning all 32 bits set, which is the standard CRC-32
            ' start value.
            Dim CRC32Result As Int32 = &HFFFFFFFF

            ' The array bounds give 4097 bytes, but reads ask for at most 4096.
            Dim Buffer(4096) As Byte

            Dim ReadSize As Int32 = 4096

            Dim Count As Int32 = fs.Read(Buffer, 0, ReadSize)

            Dim i As Int32

            Dim iLookup As Int32

            Dim CRC32Table(256) As Int32

            Dim CRC32DwordBuffer As Int32

            Dim Dwi As Int32 = 0

            Dim Dwy As Int32 = &HEDB88320

            '##  This is where the table of CRC values is

            '##  derived ... once only, at very beginning.

            For Dwi = 0 To 255
                Application.DoEvents()

                ' Each table entry is the byte value shifted right eight times. Whenever the bit
                ' shifted out is 1, the polynomial in Dwy is XORed in.
                CRC32DwordBuffer = Dwi


                For i = 8 To 1 Step -1

                    If (CRC32DwordBuffer And 1) <> 0 Then

                        ' Int32 has no unsigned shift, so the code clears bit 0 so that halving is
                        ' exact, divides by 2, then clears the sign bit. For &H80000000 this gives
                        ' &HC0000000, which the mask turns into &H40000000: a true logical shift
                        ' right by one.
                        CRC32DwordBuffer = CInt(((CRC32DwordBuffer And &HFFFFFFFE) \ 2&) And &H7FFFFFFF&)

                        CRC32DwordBuffer = CRC32DwordBuffer Xor Dwy

                    Else

                        CRC32DwordBuffer = CInt(((CRC32DwordBuffer And &HFFFFFFFE) \ 2&) And &H7FFFFFFF&)

                    End If

                Next i


                CRC32Table(Dwi) = CRC32DwordBuffer

            Next Dwi

            ' Count is the number of bytes fs.Read actually returned. The loop ends when a read
            ' returns 0 at end of file, and an empty file gives the inverted start value.
            Do While Count > 0

                For i = 0 To Count - 1
                    Application.DoEvents()

                    '##  For each byte in the buffer ...
                    iLookup = CInt(CRC32Result And &HFF) Xor Buffer(i)

                    ' The same signed-shift method moves the running value right by eight bits.
                    ' Masking with &HFFFFFF clears the top byte before the table entry is XORed
                    ' in.
                    CRC32Result = CInt(((CInt(CRC32Result) And &HFFFFFF00) \ &H100) And &HFFFFFF)
                    CRC32Result = CInt(CRC32Result) Xor CRC32Table(iLookup)

                Next i

                Count = fs.Read(Buffer, 0, ReadSize)

            Loop

            GetCRC32 = Hex(Not (CRC32Result))

        Catch

            GetCRC32 = ""

        End Try

    End Function
    ''' <summary>
    ''' Pairs each column with the column of the same name on the next Story_name row, the storey
    ''' below. From the lower column it records the bar diameter, the number of perimeter bars and
    ''' their total area. Then it marks the upper column "As below" when both use the same mode and
    ''' their compared section and bar fields are equal.
    ''' </summary>
    Public Sub story_down_ghotrearmator()

        Dim Taj As Integer
        Dim Sut, Sut2 As Integer


        For Taj = 1 To nStory
            Application.DoEvents()

            For Sut = 1 To nCol
                Application.DoEvents()


                If ColumnLine(Sut, 2) = Story_name(Taj, 1) Then
                    For Sut2 = 1 To nCol
                        Application.DoEvents()

                        If (ColumnLine(Sut, 1) = ColumnLine(Sut2, 1)) And ColumnLine(Sut2, 2) = Story_name(Taj + 1, 1) Then
                            ' The perimeter bar count is 2×(col17) + 2×(col18) - 4, so corner bars
                            ' are counted once. With 4 and 6 this is 16. With a 20 diameter, each
                            ' bar has area 314.16, and column 42 gets 5026.56.
                            ColumnLine(Sut, 33) = ColumnLine(Sut2, 21)
                            ColumnLine(Sut, 41) = (((Val(ColumnLine(Sut2, 17)) * 2) + (Val(ColumnLine(Sut2, 18)) * 2)) - 4)
                            ColumnLine(Sut, 42) = (Val(ColumnLine(Sut, 41)) * circle_area(Val(ColumnLine(Sut2, 21))))

                        End If
                    Next Sut2
                End If
            Next Sut

        Next Taj

        For Taj = 1 To nStory
            Application.DoEvents()

            For Sut = 1 To nCol

                If ColumnLine(Sut, 2) = Story_name(Taj, 1) Then
                    For Sut2 = 1 To nCol

                        If (ColumnLine(Sut, 1) = ColumnLine(Sut2, 1)) And ColumnLine(Sut2, 2) = Story_name(Taj + 1, 1) Then
                            ' In "check" mode the comparison includes field 17 and field 18. In
                            ' "design" mode it uses field 27 instead. Both need the same diameter
                            ' (21), corner bar (31), field 28, dimensions (15 and 16), shape (14)
                            ' and section name (3).
                            If ColumnLine(Sut, 22).ToLower = "check" And ColumnLine(Sut2, 22).ToLower = "check" Then
                                If (ColumnLine(Sut, 21) = ColumnLine(Sut2, 21)) And (ColumnLine(Sut, 31) = ColumnLine(Sut2, 31)) And (ColumnLine(Sut, 28) = ColumnLine(Sut2, 28)) Then
                                    If (ColumnLine(Sut, 17) = ColumnLine(Sut2, 17)) And (ColumnLine(Sut, 15) = ColumnLine(Sut2, 15)) And (ColumnLine(Sut, 16) = ColumnLine(Sut2, 16)) Then
                                        If (ColumnLine(Sut, 14) = ColumnLine(Sut2, 14)) And (ColumnLine(Sut, 3) = ColumnLine(Sut2, 3)) And (ColumnLine(Sut, 18) = ColumnLine(Sut2, 18)) Then
                                            If (ColumnLine(Sut, 15) = ColumnLine(Sut2, 15)) Then
                                                ColumnLine(Sut, 43) = "As below"
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            If ColumnLine(Sut, 22).ToLower = "design" And ColumnLine(Sut2, 22).ToLower = "design" Then
                                If (ColumnLine(Sut, 21) = ColumnLine(Sut2, 21)) And (ColumnLine(Sut, 31) = ColumnLine(Sut2, 31)) And (ColumnLine(Sut, 28) = ColumnLine(Sut2, 28)) Then
                                    If (ColumnLine(Sut, 27) = ColumnLine(Sut2, 27)) And (ColumnLine(Sut, 15) = ColumnLine(Sut2, 15)) And (ColumnLine(Sut, 16) = ColumnLine(Sut2, 16)) Then
                                        If (ColumnLine(Sut, 14) = ColumnLine(Sut2, 14)) And (ColumnLine(Sut, 3) = ColumnLine(Sut2, 3)) And (ColumnLine(Sut, 15) = ColumnLine(Sut2, 15)) Then
                                            ColumnLine(Sut, 43) = "As below"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next Sut2
                End If
            Next Sut
        Next Taj


    End Sub
    ''' <summary>
    ''' Returns the area of a circle, πd²/4, rounded to 2 decimals. A diameter of 20 gives 314.16.
    ''' </summary>
    Public Function circle_area(ByVal Diameter As Double) As Double
        circle_area = Math.Round(Math.PI * Diameter ^ 2 / 4, 2)
    End Function
    ''' <summary>
    ''' Works out the lap length of each column and stores it in column 35. It first gives each
    ''' lower column the height (98) and bar diameter (99) of the same-named column one Story_name
    ''' row above it. Columns whose top elevation is the highest get 0. The others use the option
    ''' chosen in ColOption, and the result is rounded up to the step set in txt_o_round.
    ''' </summary>
    Public Sub story_Up_overlap()

        Dim Taj, Sut, Sut2 As Integer
        Dim OverL1, OverLAP_MAX1 As Single

        For Taj = 1 To nStory
            Application.DoEvents()

            For Sut = 1 To nCol
                If ColumnLine(Sut, 2) = Story_name(Taj, 1) Then
                    For Sut2 = 1 To nCol

                        If (ColumnLine(Sut, 1) = ColumnLine(Sut2, 1)) And ColumnLine(Sut2, 2) = Story_name(Taj + 1, 1) Then
                            ColumnLine(Sut2, 98) = ColumnLine(Sut, 23)
                            ColumnLine(Sut2, 99) = ColumnLine(Sut, 21)
                        End If
                    Next Sut2
                End If
            Next Sut
        Next Taj
        For Sut = 1 To nCol
            Application.DoEvents()

            ' OverLAP_MAX1 starts at 0 and ends as the highest top elevation found in column 24.
            ' If every elevation is negative, it stays 0.
            If ColumnLine(Sut, 24) >= OverLAP_MAX1 Then

                OverLAP_MAX1 = (ColumnLine(Sut, 24))

            End If
        Next Sut
        For Sut = 1 To nCol
            Application.DoEvents()

            If Val(ColumnLine(Sut, 24)) = OverLAP_MAX1 Then
                OverL1 = 0
            Else

                ' Option 1 is a fixed length. Option 2 multiplies the factor by the height of the
                ' column above. Option 3 takes the larger of its own bar diameter and the one
                ' above, then multiplies it by txt_overlap2 if that is at most 2, or by
                ' txt_overlap3 otherwise. For example, 20 and 25 with a factor of 40 give 1000.
                If ColOption.R_lap1.Checked = True Then

                    OverL1 = Val(ColOption.txt_overlap1.Text)
                ElseIf ColOption.R_lap2.Checked = True Then
                    OverL1 = (Val(ColOption.txt_overlap1.Text)) * (Val(ColumnLine(Sut, 98)))
                ElseIf ColOption.R_lap3.Checked = True Then
                    OverL1 = (Math.Max(Val(ColumnLine(Sut, 21)), Val(ColumnLine(Sut, 99))))
                    If OverL1 <= 2 Then
                        OverL1 = OverL1 * (Val(ColOption.txt_overlap2.Text))
                    Else
                        OverL1 = OverL1 * (Val(ColOption.txt_overlap3.Text))
                    End If
                End If
                ' A step of 0 skips rounding. This also stops Mazrab_B_UP from being called with a
                ' zero divisor.
                If (Val(ColOption.txt_o_round.Text)) = 0 Then

                Else
                    OverL1 = Mazrab_B_UP(OverL1, Val(ColOption.txt_o_round.Text))
                End If

            End If
            ColumnLine(Sut, 35) = OverL1

        Next Sut


    End Sub
    ''' <summary>
    ''' Marks each column "notfirst" if a column with the same four end coordinates exists on the
    ''' next Story_name row, and "printinfo" otherwise. It also stores in column 44 the number of
    ''' Story_name rows below the column's storey.
    ''' </summary>
    Public Sub check_is_col_first_col()
        Dim i, j, k As Integer
        Dim Ntor, NtorUp As String
        NtorUp = ""
        For j = 1 To nCol
            Application.DoEvents()

            For i = 1 To nStory
                ' NtorUp is not reset for each column, so a column whose storey is not in
                ' Story_name compares against the previous column's result.
                Ntor = ColumnLine(j, 2)
                If Ntor = Story_name(i, 1) Then
                    NtorUp = Story_name(i + 1, 1)
                    Exit For
                End If
            Next i
            For k = 1 To nCol
                Application.DoEvents()

                If (Val(ColumnLine(j, 7)) = Val(ColumnLine(k, 7))) And (Val(ColumnLine(j, 8)) = Val(ColumnLine(k, 8))) And (Val(ColumnLine(j, 9)) = Val(ColumnLine(k, 9))) And (Val(ColumnLine(j, 10)) = Val(ColumnLine(k, 10))) Then
                    If (ColumnLine(k, 2) = NtorUp) Then
                        ColumnLine(j, 38) = "notfirst"
                    End If
                End If
            Next k
            If ColumnLine(j, 38) IsNot "notfirst" Then
                ColumnLine(j, 38) = "printinfo"
            End If
        Next j
        For i = 1 To nCol

            For k = 1 To nStory
                Application.DoEvents()

                If Story_name(k, 1) = ColumnLine(i, 2) Then
                    ' Rows run from the top down, so the last row k = nStory gives 0. With five
                    ' storeys, a column on row 2 gets 3.
                    ColumnLine(i, 44) = nStory - k
                End If
            Next k
        Next
    End Sub
    ''' <summary>
    ''' Builds the Type_Col table. Row 0 holds the headers, row 2 the unique line names, and rows 3
    ''' onward one row per storey. Each cell joins the section, the two bar counts, the diameter and
    ''' field 39 with "$". Columns whose cells match on every storey get the same type number. It
    ''' then writes the type to column 32 and, in column 34, a count of the same-type columns on
    ''' each storey.
    ''' </summary>
    Public Sub Make_Type_col()
        Dim NN As Integer

        ' This preset stays only when no unique name is found. Otherwise the first name overwrites
        ' it.
        Type_Col(2, 1) = "sytalin"

        Dim i, j, k As Integer
        Dim xx, yy As String

        For i = 1 To nCol
            Application.DoEvents()

            xx = ColumnLine(i, 1)
            For j = i + 1 To nCol

                yy = ColumnLine(j, 1)
                ' Every later column with a name seen before is marked "yes", so each line name is
                ' counted once below.
                If xx = yy Then
                    ColumnLine(j, 32) = "yes"
                End If
            Next j
        Next i

        Type_Col(2, 0) = "NAME"
        N_Col_Type = 0
        For i = 1 To nCol
            Application.DoEvents()

            If ColumnLine(i, 32) <> "yes" Then
                N_Col_Type = N_Col_Type + 1
                Type_Col(2, N_Col_Type) = ColumnLine(i, 1)
            End If
        Next i
        For i = 1 To nStory
            Application.DoEvents()

            Type_Col(2 + i, 0) = Story_name(i, 1)

        Next i
        For i = 1 To N_Col_Type
            Application.DoEvents()

            For j = 1 To nCol

                If (ColumnLine(j, 1) = Type_Col(2, i)) Then

                    For k = 3 To nStory + 2

                        If (Type_Col(k, 0) = ColumnLine(j, 2)) Then
                            Type_Col(k, i) = ColumnLine(j, 3) & "$" & ColumnLine(j, 17) & "$" & ColumnLine(j, 18) & "$" & ColumnLine(j, 21) & "$" & ColumnLine(j, 39)
                        End If
                    Next k
                End If
            Next j
        Next i

        Type_Col(1, 0) = "TYPE"
        For i = 1 To N_Col_Type
            Application.DoEvents()

            Type_Col(1, i) = "NOT"
        Next i

        For i = 1 To N_Col_Type
            Application.DoEvents()

            ' The first unmarked name takes the next type number NN, starting from 1. A later name
            ' whose cells match on every storey becomes, for example, "1similar" and is skipped
            ' here. For A, B and C with C equal to A, the result is 1, 2 and "1similar".
            If Type_Col(1, i) = "NOT" Then
                NN = NN + 1
                Type_Col(1, i) = NN
                For j = i + 1 To N_Col_Type
                    Application.DoEvents()

                    For k = 3 To nStory + 2
                        If Type_Col(k, i) <> Type_Col(k, j) Then
                            ' The first differing storey jumps past the marking straight to the
                            ' next j.
                            GoTo 1
                        End If
                    Next k
                    Type_Col(1, j) = NN & "similar"
1:                  Next j

            End If
        Next i
        For i = 1 To nCol
            Application.DoEvents()

            For j = 1 To N_Col_Type
                If ColumnLine(i, 1) = Type_Col(2, j) Then
                    ColumnLine(i, 32) = Type_Col(1, j)

                End If
            Next j
        Next i

        For i = 1 To N_Col_Type
            Application.DoEvents()

            For j = 1 To nCol
                ' A column with plain type i gets count 1, plus one for each "isimilar" column on
                ' the same storey. Those similar columns get "T" in column 34.
                If ColumnLine(j, 32) = CStr(i) Then
                    ColumnLine(j, 34) = 1
                    For k = 1 To nCol
                        If ColumnLine(k, 2) = ColumnLine(j, 2) And ColumnLine(k, 32) = i & "similar" Then
                            ColumnLine(j, 34) = Val(ColumnLine(j, 34)) + 1
                            ColumnLine(k, 34) = "T"
                        End If
                    Next k
                End If
            Next j
        Next i
        ' With column typing switched off, every column's count is reset to 1.
        If ColOption.Chk_type_col.Checked = False Then
            For i = 1 To nCol
                Application.DoEvents()

                ColumnLine(i, 34) = 1

            Next i
        End If

    End Sub
    ''' <summary>
    ''' Steps a down by 0.1, rounding to one decimal each time, until a Mod b is zero, which gives
    ''' the nearest multiple of b at or below a. a = 1037 and b = 50 gives 1000. The loop stops
    ''' early once a drops below 0.
    ''' </summary>
    Public Function Mazrab_B(ByVal a As Single, ByVal b As Single) As Double
        While a Mod b <> 0
            a = a - 0.1
            a = Math.Round(a, 1)
            If a < Nothing Then
                Exit While
            End If
        End While
        Return a
    End Function
    ''' <summary>
    ''' Same as Mazrab_B but steps upward, so a = 1003 and b = 50 gives 1050. The number of steps is
    ''' ten times the gap, and an exact multiple is returned unchanged.
    ''' </summary>
    Public Function Mazrab_B_UP(ByVal a As Single, ByVal b As Single) As Double
        While a Mod b <> 0
            a = a + 0.1
            a = Math.Round(a, 1)
            If a < Nothing Then
                Exit While
            End If
        End While
        Return a
    End Function
    ''' <summary>
    ''' Returns the distance between two integer points, rounded to 2 decimals. (0,0) and (3,4) give
    ''' 5.
    ''' </summary>
    Public Function length_line(ByVal P1 As Point, ByVal P2 As Point) As Double
        length_line = Math.Round(Math.Sqrt(((P2.Y - P1.Y) ^ 2) + ((P2.X - P1.X) ^ 2)), 2)
    End Function
    Public Function Angle_line(ByVal P1 As Point, ByVal P2 As Point) As Double
        ' Returns atan of the slope in radians, between -π/2 and π/2. The direction of travel is
        ' lost. A vertical line divides by zero in floating point and gives ±π/2.
        Angle_line = Math.Atan(((P2.Y - P1.Y) / (P2.X - P1.X)))
    End Function
    Function tow_line_segment_intersection(ByVal A1 As Point, ByVal A2 As Point, ByVal B1 As Point, ByVal B2 As Point,
    ByVal Outputkind As String) As Object
        ' Solves the two line equations y = m x + b and checks that the intersection lies on both segments
        Dim A As Point
        Dim Adir As Double
        Dim Bdir As Double
        ' Slopes are rounded to one decimal. Any line whose x values differ by less than 3 counts
        ' as vertical and gets the sentinel slope 1523. So a slope of 0.04 rounds to 0 and equals
        ' a horizontal line.
        If A1.X = A2.X Then
            Adir = 1523 'big postive value
        ElseIf Math.Abs(A1.X - A2.X) < 3 Then
            Adir = 1523 'big postive value
        Else
            Adir = Math.Round((A2.Y - A1.Y) / (A2.X - A1.X), 1)

        End If
        If B1.X = B2.X Then
            Bdir = 1523
        ElseIf Math.Abs(B1.X - B2.X) < 3 Then
            Bdir = 1523
        Else
            Bdir = Math.Round((B2.Y - B1.Y) / (B2.X - B1.X), 1)

        End If
        Dim is1 As String
        is1 = "False"
        Dim La As Double
        Dim Lb As Double


        ' Equal rounded slopes, including two vertical lines, count as parallel. Then A stays
        ' (0,0) and La and Lb stay 0.
        If Adir = Bdir Then
            'lines are parallel
            is1 = "parallel"
        ElseIf Adir = 1523 Or Bdir = 1523 Then
            ' For a vertical line, x is taken from its first point and y from the other line's
            ' equation at that x.
            If Adir = 1523 Then

                Dim mX As Double = A1.X
                Dim mY = (Bdir * mX) - (Bdir * B1.X) + B1.Y
                A = New Point(CType(mX, Integer), CType(mY, Integer)) 'intersection point
            ElseIf Bdir = 1523 Then
                Dim mX As Double = B1.X
                Dim mY = (Adir * mX) - (Adir * A1.X) + A1.Y
                A = New Point(CType(mX, Integer), CType(mY, Integer))
            End If
        Else

            'lines are not parallel
            Dim X = ((Adir * A1.X) - A1.Y - (Bdir * B1.X) + B1.Y) / (Adir - Bdir)
            ' Solving m1(x - x1) + y1 = m2(x - x2) + y2 gives x. For (0,0)-(10,10) and
            ' (0,10)-(10,0) the slopes are 1 and -1, giving x = 10/2 = 5 and y = 5. The point is
            ' then cut to integers.
            Dim Y = (Adir * X) - (Adir * A1.X) + A1.Y
            A = New Point(CType(X, Integer), CType(Y, Integer))  'point of intersection
        End If
        If is1 <> "parallel" Then
            ' The point lies on both segments when, for each segment, the distances from its two
            ' ends to the point add up to the segment length within ±1. In the example, 7.07 +
            ' 7.07 matches 14.14, so the result is "True" and La is 7.1.
            If length_line(A1, A2) - 1 <= (length_line(A1, A)) + (length_line(A2, A)) _
                And length_line(A1, A2) + 1 >= (length_line(A1, A)) + (length_line(A2, A)) _
            And length_line(B1, B2) - 1 <= (length_line(B1, A)) + (length_line(B2, A)) _
            And length_line(B1, B2) + 1 >= (length_line(B1, A)) + (length_line(B2, A)) Then 'means the segments intersect
                is1 = "True"
                La = length_line(A1, A)
                Lb = length_line(B1, A)
            End If
        End If
        ' The caller picks the output with a key: "x" or "y" for the point, "is" for "True",
        ' "False" or "parallel", and "La" or "Lb" for the distance from each segment's first
        ' point. Any other key returns 0.
        If Outputkind = "x" Then
            Return A.X
        ElseIf Outputkind = "y" Then
            Return A.Y
        ElseIf Outputkind = "is" Then
            Return is1
        ElseIf Outputkind = "La" Then
            Return Math.Round(La, 1)
        ElseIf Outputkind = "Lb" Then
            Return Math.Round(Lb, 1)
        Else
            Return 0
        End If

    End Function
End Module
