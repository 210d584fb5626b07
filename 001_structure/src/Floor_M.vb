''' <summary>
''' Reads floor slabs and openings from the text lines in E2kL into the shared Floor table, then
''' computes each area's centroid. floor_m_load_data runs four passes in a fixed order. Property
''' rows fill proptype_1, and assign rows become Floor rows tagged with those properties.
''' Connectivity rows then add each area's point names, and point coordinate rows replace those
''' names with coordinates and set story values. Each pass finds its section by a "$" header,
''' tokenizes it into the shared E2kw grid and reuses i1F and i2E as bounds, overwriting the grid
''' left by the pass before.
''' </summary>
Module Floor_M

    ''' <summary>
    ''' Count of filled rows in proptype_1; rows start at 1, and the 2013 readers append after this
    ''' count.
    ''' </summary>
    Dim n_proptype_1 As Integer
    ''' <summary>
    ''' Property table with untyped cells and room for rows up to 99: column 1 holds the property
    ''' name, column 2 its type (SLAB or DECK), and columns 3 and 4 values read from the property
    ''' rows.
    ''' </summary>
    Dim proptype_1(99, 10)
    ''' <summary>
    ''' Each step needs the one before: assigns are matched against proptype_1, connectivities
    ''' against the Floor names the assigns create, and coordinates against the point names the
    ''' connectivities store. Setting SelectedIndex to the last item scrolls the log to the newest
    ''' message.
    ''' </summary>
    Public Sub floor_m_load_data()
        filepath1.ListLog.Items.Add("loading Floor property ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Floor_propType()

        filepath1.ListLog.Items.Add("loading area assign ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Floor_Area_Assign_1()

        filepath1.ListLog.Items.Add("loading area connectivity ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Floor_area_connectivities()

        filepath1.ListLog.Items.Add("loading area point coordinate ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Floor_point_cordinate()

    End Sub
    ''' <summary>
    ''' Collects slab and deck properties into proptype_1, then, when Etabs2013 is True, appends the
    ''' separate slab and deck sections; n_proptype_1 is set before those calls because they append
    ''' after it.
    ''' </summary>
    Public Sub Floor_propType()

        'find location first
        Dim i, j, countA As Integer
        Dim b(999) As String
        Dim temp As String
        Dim temp_array As Object = ""
        countA = 0
        ' A line whose first token is "$" and whose next two tokens name the section marks its
        ' start in i1F; Split with no delimiter breaks on single spaces, so the empty tokens from
        ' repeated spaces are skipped.
        For i = 0 To Ne2k
            ' DoEvents keeps the window responsive during these long loops.
            Application.DoEvents()
            temp_array = Split(E2kL(i))
            j = 0
            For Each temp In temp_array
                If temp <> "" Then
                    j = j + 1
                    b(j) = temp
                End If
            Next
            If b(1) = "$" Then
                If (b(2) = "WALL.SLAB.DECK" Or b(2) = "WALL/SLAB/DECK") And b(3) = "PROPERTIES" Then
                    i1F = i
                    Exit For
                End If
            End If
        Next

        ' The section ends at the first later line containing a "$" token; GoTo leaves both loops
        ' at once with i2E holding that line.
        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            temp_array = Split(E2kL(i))
            For Each temp In temp_array
                If temp <> "" Then
                    If temp = "$" Then
                        i2E = i
                        GoTo end_found
                    End If
                End If
            Next
        Next
end_found:

        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) <> "" Then
                ' The capturing group makes Regex.Split return each quoted string as one token, so
                ' a name with spaces stays whole, while whitespace splits leave empty strings that
                ' the loop drops. For example SHELLPROP "SLAB 1" TYPE "Slab" gives SHELLPROP, SLAB
                ' 1, TYPE and Slab once quotes are trimmed.
                temp_array = System.Text.RegularExpressions.Regex.Split(E2kL(i), "(""[^""]*"")|\s")
                j = 0
                For Each temp In temp_array
                    '*********this part is check for each element of array, if empty then skip*************
                    If temp <> "" Then
                        j = j + 1
                        If countA < j Then
                            countA = j
                        End If
                        b(j) = temp.Trim(Chr(34))
                        ' E2kw row 1 is the first line after the header, and column j is its jth
                        ' non-empty token; columns past a short line's last token keep earlier
                        ' values.
                        E2kw(i - i1F, j) = b(j)
                    End If
                Next
            End If
        Next
        Dim n_store As Integer
        n_store = 0
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            ' A row counts when column 6 or 4 reads SLAB, or column 4 reads DECK, compared after
            ' uppercasing.
            If E2kw(i, 6).Trim(Chr(34)).ToUpper = "SLAB" Or E2kw(i, 4).Trim(Chr(34)).ToUpper = "SLAB" Or E2kw(i, 4).Trim(Chr(34)).ToUpper = "DECK" Then
                n_store = n_store + 1
                ' Column 2 is the property name that Floor_Area_Assign_1 later matches against
                ' assign rows.
                proptype_1(n_store, 1) = E2kw(i, 2).Trim(Chr(34))

                If E2kw(i, 6).Trim(Chr(34)).ToUpper = "SLAB" Or E2kw(i, 4).Trim(Chr(34)).ToUpper = "SLAB" Then
                    proptype_1(n_store, 2) = E2kw(i, 6).Trim(Chr(34)).ToUpper
                    ' Slab rows take value 3 from column 12 of the same row.
                    proptype_1(n_store, 3) = E2kw(i, 12).Trim(Chr(34))
                ElseIf E2kw(i, 4).Trim(Chr(34)).ToUpper = "DECK" Then
                    proptype_1(n_store, 2) = E2kw(i, 4).Trim(Chr(34)).ToUpper


                    ' Deck rows take their values from the two rows after the deck's own row:
                    ' column 8 of the next one and column 6 of the one after that.
                    proptype_1(n_store, 3) = E2kw(i + 1, 8).Trim(Chr(34))
                    proptype_1(n_store, 4) = E2kw(i + 2, 6).Trim(Chr(34))
                End If
            End If
        Next
        n_proptype_1 = n_store

        If Etabs2013 = True Then
            Call slab_2013()
            Call deck_2013()
        End If
    End Sub
    ''' <summary>
    ''' Reads the "$ SLAB PROPERTIES" section and appends rows whose column 4 is SLAB after the
    ''' n_proptype_1 rows already stored, updating the count as it goes.
    ''' </summary>
    Public Sub slab_2013()
        'find location first
        Dim i, j, countA As Integer
        Dim b(999) As String
        Dim temp As String
        Dim temp_array As Object = ""
        countA = 0
        For i = 0 To Ne2k
            Application.DoEvents()
            temp_array = Split(E2kL(i))
            j = 0
            For Each temp In temp_array
                If temp <> "" Then
                    j = j + 1
                    b(j) = temp
                End If
            Next
            If b(1) = "$" Then
                If b(2) = "SLAB" And b(3) = "PROPERTIES" Then
                    i1F = i
                    Exit For
                End If
            End If
        Next

        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            temp_array = Split(E2kL(i))
            For Each temp In temp_array
                If temp <> "" Then
                    If temp = "$" Then
                        i2E = i
                        GoTo end_found
                    End If
                End If
            Next
        Next
end_found:

        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) <> "" Then
                temp_array = System.Text.RegularExpressions.Regex.Split(E2kL(i), "(""[^""]*"")|\s")
                j = 0
                For Each temp In temp_array
                    '*********this part is check for each element of array, if empty then skip*************
                    If temp <> "" Then
                        j = j + 1
                        If countA < j Then
                            countA = j
                        End If
                        b(j) = temp.Trim(Chr(34))
                        E2kw(i - i1F, j) = b(j)
                    End If
                Next
            End If
        Next
        Dim n_store As Integer
        n_store = n_proptype_1
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            If E2kw(i, 4).Trim(Chr(34)).ToUpper = "SLAB" Then
                n_store = n_store + 1
                proptype_1(n_store, 1) = E2kw(i, 2).Trim(Chr(34))
                proptype_1(n_store, 2) = E2kw(i, 4).Trim(Chr(34)).ToUpper
                ' The value is the token that follows the SLABTHICKNESS keyword, checked at column
                ' 11 and then 13; if both match the later one wins, and if neither matches value 3
                ' is left as the row held.
                If E2kw(i, 11).Trim(Chr(34)).ToUpper = "SLABTHICKNESS" Then
                    proptype_1(n_store, 3) = E2kw(i, 12).Trim(Chr(34))
                End If
                If E2kw(i, 13).Trim(Chr(34)).ToUpper = "SLABTHICKNESS" Then
                    proptype_1(n_store, 3) = E2kw(i, 14).Trim(Chr(34))
                End If
                n_proptype_1 = n_store
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same pattern for the "$ DECK PROPERTIES" section, appending DECK rows with columns 12 and 18
    ''' as values 3 and 4.
    ''' </summary>
    Public Sub deck_2013()
        'find location first
        Dim i, j, countA As Integer
        Dim b(999) As String
        Dim temp As String
        Dim temp_array As Object = ""
        countA = 0
        For i = 0 To Ne2k
            Application.DoEvents()
            temp_array = Split(E2kL(i))
            j = 0
            For Each temp In temp_array
                If temp <> "" Then
                    j = j + 1
                    b(j) = temp
                End If
            Next
            If b(1) = "$" Then
                If b(2) = "DECK" And b(3) = "PROPERTIES" Then
                    i1F = i
                    Exit For
                End If
            End If
        Next

        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            temp_array = Split(E2kL(i))
            For Each temp In temp_array
                If temp <> "" Then
                    If temp = "$" Then
                        i2E = i
                        GoTo end_found
                    End If
                End If
            Next
        Next
end_found:

        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) <> "" Then
                temp_array = System.Text.RegularExpressions.Regex.Split(E2kL(i), "(""[^""]*"")|\s")
                j = 0
                For Each temp In temp_array
                    '*********this part is check for each element of array, if empty then skip*************
                    If temp <> "" Then
                        j = j + 1
                        If countA < j Then
                            countA = j
                        End If
                        b(j) = temp.Trim(Chr(34))
                        E2kw(i - i1F, j) = b(j)
                    End If
                Next
            End If
        Next
        Dim n_store As Integer
        n_store = n_proptype_1
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            If E2kw(i, 4).Trim(Chr(34)).ToUpper = "DECK" Then
                n_store = n_store + 1
                proptype_1(n_store, 1) = E2kw(i, 2).Trim(Chr(34))
                proptype_1(n_store, 2) = E2kw(i, 4).Trim(Chr(34)).ToUpper
                proptype_1(n_store, 3) = E2kw(i, 12).Trim(Chr(34))
                proptype_1(n_store, 4) = E2kw(i, 18).Trim(Chr(34))
                n_proptype_1 = n_store
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds the Floor rows from the "$ AREA ASSIGNS" section: slab and deck areas first, then
    ''' openings, with nFloor counting both.
    ''' </summary>
    Public Sub Floor_Area_Assign_1()

        'find location first
        Dim i, j, countA As Integer
        Dim b(999) As String
        Dim temp As String
        Dim temp_array As Object = ""
        countA = 0
        For i = 0 To Ne2k
            Application.DoEvents()
            temp_array = Split(E2kL(i))
            j = 0
            For Each temp In temp_array
                If temp <> "" Then
                    j = j + 1
                    b(j) = temp
                End If
            Next
            If b(1) = "$" Then
                If b(2) = "AREA" And b(3) = "ASSIGNS" Then
                    i1F = i
                    Exit For
                End If
            End If
        Next

        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            temp_array = Split(E2kL(i))
            For Each temp In temp_array
                If temp <> "" Then
                    If temp = "$" Then
                        i2E = i
                        GoTo end_found
                    End If
                End If
            Next
        Next
end_found:

        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) <> "" Then
                temp_array = System.Text.RegularExpressions.Regex.Split(E2kL(i), "(""[^""]*"")|\s")
                j = 0
                For Each temp In temp_array
                    '*********this part is check for each element of array, if empty then skip*************
                    If temp <> "" Then
                        j = j + 1
                        If countA < j Then
                            countA = j
                        End If
                        b(j) = temp.Trim(Chr(34))
                        E2kw(i - i1F, j) = b(j)
                    End If
                Next
            End If
        Next

        Dim countB As Integer
        Dim temp_prop As String
        ' Rows are grouped by property in proptype_1 order. Each assign row whose column 5 equals
        ' a property name becomes one Floor row, so one area name can produce several rows with
        ' different column 3 values, and a property name listed twice adds its matches twice.
        For j = 1 To n_proptype_1
            Application.DoEvents()
            temp_prop = proptype_1(j, 1)
            For i = 1 To i2E - 1 - (i1F + 1)
                If E2kw(i, 5).Trim(Chr(34)) = temp_prop Then
                    ' countB is an Integer local starting at 0, so Floor rows start at 1.
                    countB = countB + 1
                    Floor(countB, 1) = E2kw(i, 2).Trim(Chr(34))
                    Floor(countB, 2) = E2kw(i, 3).Trim(Chr(34))
                    Floor(countB, 3) = temp_prop
                    If Etabs2013 = True Then
                        ' The angle is the token after ANG: with Etabs2013 it is looked for at
                        ' column 8 and then 6, otherwise only at 6, and column 4 becomes "0" if it
                        ' is absent. Tokens ANG 30 at columns 6 and 7 give "30".
                        If E2kw(i, 8) = "ANG" Then
                            Floor(countB, 4) = E2kw(i, 9).Trim(Chr(34))
                        ElseIf E2kw(i, 6) = "ANG" Then
                            Floor(countB, 4) = E2kw(i, 7).Trim(Chr(34))
                        Else
                            Floor(countB, 4) = "0"
                        End If
                    Else
                        If E2kw(i, 6) = "ANG" Then
                            Floor(countB, 4) = E2kw(i, 7).Trim(Chr(34))
                        Else
                            Floor(countB, 4) = "0"
                        End If
                    End If
                    ' The property's type and two values are copied onto the Floor row, so later
                    ' code reads them without looking up proptype_1 again.
                    Floor(countB, 5) = proptype_1(j, 2)
                    Floor(countB, 8) = proptype_1(j, 3)
                    Floor(countB, 9) = proptype_1(j, 4)
                End If
            Next
        Next

        nFloor = countB

        'openinsgs
        temp_prop = "OPENING"
        ' Openings are rows with OPENING in column 4 and YES in column 5, the YES compared after
        ' uppercasing; they are appended after the slab and deck rows and carry no angle or
        ' property values.
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            If E2kw(i, 4).Trim(Chr(34)) = temp_prop And E2kw(i, 5).Trim(Chr(34)).ToUpper = "YES" Then
                countB = countB + 1
                Floor(countB, 1) = E2kw(i, 2).Trim(Chr(34))
                Floor(countB, 2) = E2kw(i, 3).Trim(Chr(34))
                Floor(countB, 3) = temp_prop
                Floor(countB, 5) = "YES"
            End If
        Next
        nFloor = countB


    End Sub

    ''' <summary>
    ''' Reads "$ AREA CONNECTIVITIES" and attaches each area's point list to every Floor row with
    ''' the same name.
    ''' </summary>
    Public Sub Floor_area_connectivities()
        Try
            Dim i, j, countA As Integer
            Dim b(999) As String
            Dim temp As String
            Dim temp_array As Object = ""
            Dim m As Integer
            countA = 0
            For i = 0 To Ne2k
                Application.DoEvents()
                temp_array = Split(E2kL(i))
                j = 0
                For Each temp In temp_array
                    If temp <> "" Then
                        j = j + 1
                        b(j) = temp
                    End If
                Next
                If b(1) = "$" Then
                    If b(2) = "AREA" And b(3) = "CONNECTIVITIES" Then
                        i1F = i
                        Exit For
                    End If
                End If
            Next

            For i = i1F + 1 To Ne2k
                Application.DoEvents()
                temp_array = Split(E2kL(i))
                For Each temp In temp_array
                    If temp <> "" Then
                        If temp = "$" Then
                            i2E = i
                            GoTo end_found
                        End If
                    End If
                Next
            Next
end_found:

            For i = i1F + 1 To i2E - 1
                Application.DoEvents()
                If E2kL(i) <> "" Then
                    temp_array = System.Text.RegularExpressions.Regex.Split(E2kL(i), "(""[^""]*"")|\s")
                    j = 0
                    For Each temp In temp_array
                        '*********this part is check for each element of array, if empty then skip*************
                        If temp <> "" Then
                            j = j + 1
                            If countA < j Then
                                countA = j
                            End If
                            b(j) = temp.Trim(Chr(34))
                            E2kw(i - i1F, j) = b(j)
                        End If
                    Next
                End If
            Next

            ' Every Floor row whose column 1 equals this row's column 2 gets the data, so all rows
            ' sharing an area name share one point list. Column 20 takes column 3, and column 21
            ' takes column 4, the point count.
            For i = 1 To i2E - 1 - (i1F + 1)
                Application.DoEvents()
                For j = 1 To nFloor
                    If Floor(j, 1) = E2kw(i, 2).Trim(Chr(34)) Then
                        Floor(j, 20) = E2kw(i, 3).Trim(Chr(34))
                        Floor(j, 21) = E2kw(i, 4).Trim(Chr(34))

                        ' Point names go to the even columns 22, 24 and so on; for 4 points they
                        ' fill 22, 24, 26 and 28. The odd columns stay empty for
                        ' Floor_point_cordinate to fill.
                        For m = 1 To Floor(j, 21)
                            Floor(j, 2 * m + 20) = E2kw(i, m + 4).Trim(Chr(34))
                        Next
                    End If
                Next
            Next
        Catch ex As Exception
            ' An exception shows its message and ends this pass only; floor_m_load_data still runs
            ' the next one.
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Reads "$ POINT COORDINATES", replaces each Floor point name with its coordinates, derives
    ''' story values and finally computes centroids.
    ''' </summary>
    Public Sub Floor_point_cordinate()
        Try
            Dim i, j, countA As Integer
            Dim b(999) As String
            Dim temp As String
            Dim temp_array As Object = ""
            Dim m, n As Integer
            countA = 0
            ' Columns 1 to 5 are cleared on every row first, so a point row with fewer than five
            ' tokens reads "" instead of a token left by an earlier section.
            For i = 0 To Ne2k
                Application.DoEvents()
                E2kw(i, 1) = ""
                E2kw(i, 2) = ""
                E2kw(i, 3) = ""
                E2kw(i, 4) = ""
                E2kw(i, 5) = ""
            Next
            For i = 0 To Ne2k
                Application.DoEvents()
                temp_array = Split(E2kL(i))
                j = 0
                For Each temp In temp_array
                    If temp <> "" Then
                        j = j + 1
                        b(j) = temp
                    End If
                Next
                If b(1) = "$" Then
                    If b(2) = "POINT" And b(3) = "COORDINATES" Then
                        i1F = i
                        Exit For
                    End If
                End If
            Next

            For i = i1F + 1 To Ne2k
                Application.DoEvents()
                temp_array = Split(E2kL(i))
                For Each temp In temp_array
                    If temp <> "" Then
                        If temp = "$" Then
                            i2E = i
                            GoTo end_found
                        End If
                    End If
                Next
            Next
end_found:

            For i = i1F + 1 To i2E - 1
                Application.DoEvents()
                If E2kL(i) <> "" Then
                    temp_array = System.Text.RegularExpressions.Regex.Split(E2kL(i), "(""[^""]*"")|\s")
                    j = 0
                    For Each temp In temp_array
                        '*********this part is check for each element of array, if empty then skip*************
                        If temp <> "" Then
                            j = j + 1
                            If countA < j Then
                                countA = j
                            End If
                            b(j) = temp.Trim(Chr(34))
                            E2kw(i - i1F, j) = b(j)
                        End If
                    Next
                End If
            Next
            Dim a(9999) As String
            Dim b1(9999) As String
            Dim c(9999) As String
            Dim d(9999) As String
            ' Columns 2 to 5 of each point row go into a (the name), b1, c and d. n ends as the
            ' last row index and stays 0 when the section is empty, so then no names are replaced.
            For i = 1 To i2E - 1 - (i1F + 1)
                Application.DoEvents()
                a(i) = E2kw(i, 2).Trim(Chr(34))
                b1(i) = E2kw(i, 3).Trim(Chr(34))
                c(i) = E2kw(i, 4).Trim(Chr(34))
                d(i) = E2kw(i, 5).Trim(Chr(34))

                n = i

            Next
            filepath1.ListLog.Items.Add("Number of floors:" & nFloor)
            filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
            For m = 1 To nFloor
                Application.DoEvents()
                For j = 1 To Floor(m, 21)
                    For i = 1 To n
                        ' A name slot is replaced only while its odd partner is still empty, so
                        ' each slot converts once. If Floor(m,22) is "P1", it becomes P1's column
                        ' 3 value and Floor(m,23) its column 4 value. Column 6 takes column 5 of
                        ' the last point matched for the area.
                        If Floor(m, 20 + 2 * j) = a(i) And Floor(m, 20 + 2 * j + 1) = "" Then
                            Floor(m, 20 + 2 * j) = b1(i)
                            Floor(m, 20 + 2 * j + 1) = c(i)
                            Floor(m, 6) = d(i)
                        End If
                    Next
                Next
            Next
            For m = 1 To nFloor
                Application.DoEvents()
                For i = 1 To nStory
                    If Story_name(i, 1) = Floor(m, 2) Then
                        ' Column 7 is the column 3 value of the story named in Floor column 2,
                        ' minus column 6; 3.5 and 0.5 give 3. Val turns text that is not numeric
                        ' into 0.
                        Floor(m, 7) = Val(Story_name(i, 3)) - Val(Floor(m, 6))
                    End If
                Next

            Next
            For m = 1 To nFloor
                Application.DoEvents()
                For i = 1 To nStory_withref
                    ' Areas whose column 6 is 0 keep their story. Others move to the
                    ' Story_name_withref row whose column 3 equals column 7, and if several rows
                    ' match, the last one wins.
                    If Val(Floor(m, 6)) = 0 Then
                    Else
                        If Story_name_withref(i, 3) = Floor(m, 7) Then
                            Floor(m, 2) = Story_name_withref(i, 1)
                        End If
                    End If
                Next
            Next


            ' Runs inside the Try, so an exception earlier in this pass also skips the centroids.
            center_of_polygon()

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub
    ''' <summary>
    ''' For each Floor row, loads its coordinates from column 22 onward into zero-based arrays and
    ''' stores the centroid in columns 18 and 19.
    ''' </summary>
    Public Sub center_of_polygon()
        Dim i As Integer, j As Integer
        ' Both arrays are Double with indexes 0 to 99 and are reused across floors without
        ' clearing; each calculation rewrites index N, so leftovers beyond it are never read.
        Dim x_coor(99), y_coor(99) As Double
        For i = 1 To nFloor
            Application.DoEvents()
            For j = 1 To Floor(i, 21)
                x_coor(j - 1) = Val(Floor(i, 20 + 2 * j))
                y_coor(j - 1) = Val(Floor(i, 20 + 2 * j + 1))
            Next
            ' area_calc is evaluated once for each centroid coordinate, and its result is the
            ' divisor in both sums.
            Floor(i, 18) = Centeroid_X_calc(Val(Floor(i, 21)), area_calc(Floor(i, 21), x_coor, y_coor), x_coor, y_coor)
            Floor(i, 19) = Centeroid_Y_calc(Val(Floor(i, 21)), area_calc(Floor(i, 21), x_coor, y_coor), x_coor, y_coor)
        Next
    End Sub
    ''' <summary>
    ''' Shoelace area: sums x(i)*y(i+1) - x(i+1)*y(i) around the closed polygon, halves it and
    ''' rounds to 3 decimals. The square (0,0), (2,0), (2,2), (0,2) gives 0+4+4+0 = 8, so area 4;
    ''' listing the points clockwise gives -4.
    ''' </summary>
    Private Function area_calc(ByVal N As Integer, ByVal x_coor() As Double, ByVal Y_coor() As Double) As Double
        'N = number of node
        ' X_coor = array of x coordinate
        ' Y_coor = array of y coordinate
        Dim i As Integer
        Dim a As Double
        Dim A1 As Double

        Try
            'adding the first coordinate at saem as last coordinate
            x_coor(N) = x_coor(0)
            Y_coor(N) = Y_coor(0)
            For i = 0 To N - 1
                Application.DoEvents()
                a = x_coor(i) * Y_coor(i + 1) - x_coor(i + 1) * Y_coor(i)
                A1 = a + A1
            Next
            A1 = A1 / 2
            A1 = Math.Round(A1, 3)
            area_calc = A1
        Catch
            area_calc = 0
        End Try
    End Function

    ''' <summary>
    ''' Sums (x(i)+x(i+1)) times the same cross product and divides by 6 times the area. For the
    ''' square above the terms are 0, 16, 8 and 0, so 24/(6*4) = 1. The area's sign cancels the
    ''' sums' sign, so point order does not matter.
    ''' </summary>
    Private Function Centeroid_X_calc(ByVal N As Integer, ByVal area As Double, ByVal x_coor() As Double, ByVal Y_coor() As Double) As Double
        'N = number of node
        ' X_coor = array of x coordinate
        ' Y_coor = array of y coordinate
        ' C_x = centroid of x coordinate
        Dim i As Integer
        Dim b As Double
        Dim C_x As Double
        Try
            'adding the first coordinate at same as last coordinate
            x_coor(N) = x_coor(0)
            Y_coor(N) = Y_coor(0)
            For i = 0 To N - 1
                Application.DoEvents()
                b = (x_coor(i) + x_coor(i + 1)) * (x_coor(i) * Y_coor(i + 1) - x_coor(i + 1) * Y_coor(i))
                C_x = b + C_x
            Next
            ' Double division does not throw, so an area of 0 gives an infinite or NaN result here
            ' rather than reaching the Catch.
            C_x = C_x / (6 * area)
            C_x = Math.Round(C_x, 3)
            Centeroid_X_calc = C_x
        Catch
            Centeroid_X_calc = 0
        End Try
    End Function
    ''' <summary>
    ''' Same as Centeroid_X_calc but weighting by y; for the square the terms are 0, 8, 16 and 0,
    ''' again giving 24/24 = 1.
    ''' </summary>
    Private Function Centeroid_Y_calc(ByVal N As Integer, ByVal area As Double, ByVal x_coor() As Double, ByVal Y_coor() As Double) As Double
        'N = number of node
        ' X_coor = array of x coordinate
        ' Y_coor = array of y coordinate
        ' C_y = centroid of y coordinate
        Dim i As Integer
        Dim b As Double
        Dim C_y As Double
        Try
            'adding the first coordinate at same as last coordinate
            x_coor(N) = x_coor(0)
            Y_coor(N) = Y_coor(0)
            For i = 0 To N - 1
                Application.DoEvents()
                b = (Y_coor(i) + Y_coor(i + 1)) * (x_coor(i) * Y_coor(i + 1) - x_coor(i + 1) * Y_coor(i))
                C_y = b + C_y
            Next
            C_y = C_y / (6 * area)
            C_y = Math.Round(C_y, 3)
            Centeroid_Y_calc = C_y
        Catch
            Centeroid_Y_calc = 0
        End Try
    End Function
End Module
