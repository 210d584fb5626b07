' Reads wall data from the model text lines in E2kL and the design report lines in Txt2L, and
' builds the shared wall table ShearWall plus the section-shape and pier report tables.
' wall1_m_load_data runs the loaders in a fixed order. Each loader finds its block by a header
' line, stores the block bounds in the shared i1F and i2E, splits each line into tokens in a
' shared grid (E2kw, Txtw or Txt2w), then copies chosen tokens into its own table and sets a
' count. Later loaders match on columns that earlier ones filled, such as story, pier and point
' names, so the order matters. merge_mesh then drops duplicate wall pieces and joins pieces that
' meet end to start.
Imports System.Math
Imports System.Text.RegularExpressions
Imports Etabs2017ksoft
Module wall1_M
#Region "Wall1"
    ''' <summary>
    ''' Count of wall property rows that wall_propType stored in proptype_1. Area_Assign_1 loops
    ''' from 1 up to this value. It is set only when a wall property is found, so a load with none
    ''' keeps the value from before.
    ''' </summary>
    Dim n_proptype_1 As Integer
    ''' <summary>
    ''' Wall property table used from row 1, with room for 99 properties. Columns 1 to 5 hold the
    ''' property name, the type token, the kind token (MEMBRANE, SHELL and so on) and two thickness
    ''' values. Area_Assign_1 copies them unchanged into ShearWall columns 3 to 7.
    ''' </summary>
    Dim proptype_1(99, 10) As Object


    ''' <summary>
    ''' Each step appends a timed progress line to ListLog and selects its last item so the list
    ''' scrolls to the newest entry. The step order follows the data: each loader reads columns that
    ''' the earlier ones wrote.
    ''' </summary>
    Public Sub wall1_m_load_data()

        filepath1.ListLog.Items.Add("loading wall property ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ' Runs first because Area_Assign_1 walks proptype_1 and n_proptype_1, which are filled
        ' here.
        wall_propType()

        filepath1.ListLog.Items.Add("loading wall assign ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ' Creates the ShearWall rows and nShearWall. Every later wall step looks up rows through
        ' the columns filled here: area name in column 1, story in column 2 and pier in column 9.
        Area_Assign_1()

        filepath1.ListLog.Items.Add("loading pier design ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ' Matches pier overwrite rows by the story and pier columns that Area_Assign_1 wrote.
        Pier_Design_Overwrites()

        filepath1.ListLog.Items.Add("loading wall height ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ' Stamps story height and top elevation onto every wall whose story column matches a story
        ' row.
        story_Heigh_elev()

        filepath1.ListLog.Items.Add("loading section designer ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ' This step and the SD shape step read only the section designer block and fill their own
        ' tables. Neither reads nor writes ShearWall.
        Section_Designer()

        filepath1.ListLog.Items.Add("loading SD shape ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        SD_Shape1()

        filepath1.ListLog.Items.Add("loading wall connectivity ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ' Must run before point_cordinate. It writes the two point names into columns 22 and 24,
        ' and point_cordinate then replaces those names with coordinates.
        area_connectivities()

        filepath1.ListLog.Items.Add("loading wall point coordinate ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ' Must follow area_connectivities and come before Grids_Lable, which compares these
        ' columns as numbers.
        point_cordinate()

        filepath1.ListLog.Items.Add("loading wall grids ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ' Matches grid lines against the numeric end coordinates, so it needs point_cordinate to
        ' have run.
        Grids_Lable()

        filepath1.ListLog.Items.Add("loading wall simplified ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ' The five report loaders from here on read Txt2L rather than E2kL, and none of them
        ' touches ShearWall.
        Shearwall_output_simple()

        filepath1.ListLog.Items.Add("loading wall uniform design ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Shearwall_output_uniform_Design()

        filepath1.ListLog.Items.Add("loading uniform check ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Shearwall_output_uniform_Check()

        filepath1.ListLog.Items.Add("loading general design ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        Shearwall_output_General_Design()

        filepath1.ListLog.Items.Add("loading general check ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ' This loader also runs Rebar_Def_wall once its table is complete.
        Shearwall_output_General_Check()

        filepath1.ListLog.Items.Add("merging mesh ..." + currenttime())
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1
        ' Runs last because it compares story, property, pier and end coordinates and carries the
        ' grid labels in columns 28 and 29, all filled by the steps above.
        merge_mesh()

    End Sub

    ''' <summary>
    ''' Collects wall property definitions into proptype_1. It follows the three-phase scan that
    ''' every loader here repeats: find the header line, find the next "$" line, and tokenize the
    ''' lines between into E2kw. It then keeps only the rows whose type token says WALL.
    ''' </summary>
    Sub wall_propType()
        Dim i, ii, mx As Integer
        Dim temp As String
        ' Token buffer for one line, filled from slot 1. Slot 0 is never written, and up to 999
        ' tokens fit.
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        ' Header search. Split with no delimiter cuts at single spaces, so runs of spaces give
        ' empty pieces, which are skipped. The first line whose tokens read "$ WALL PROPERTIES" or
        ' "$ WALL/SLAB/DECK PROPERTIES" sets i1F and ends the search. i1F is shared, so if no
        ' header matches it keeps the value from the previous loader.
        For i = 0 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "$" Then
                If (tt(2) = "WALL/SLAB/DECK" Or tt(2) = "WALL") And tt(3) = "PROPERTIES" Then
                    i1F = i : Exit For
                End If
            End If
        Next
        ' Block end. The first later line holding a "$" token anywhere sets i2E, and the GoTo
        ' leaves both loops at once. If no such line exists, i2E keeps its earlier value.
        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            For Each temp In results
                If temp = "" Then Continue For
                If temp = "$" Then i2E = i : GoTo L0
            Next
        Next
L0:
        ' Tokenizes each block line. Because the pattern has a capture group, Regex.Split returns
        ' each quoted run as its own element. A quoted name with spaces, such as "F 1", therefore
        ' stays one token, and the whitespace around it yields empty elements, which are skipped.
        ' Quotes are then trimmed. Row i - i1F puts the first line after the header in row 1 of
        ' E2kw.
        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) = "" Then Continue For
            If E2kL(i) IsNot Nothing Then results = Regex.Split(E2kL(i), "(""[^""]*"")|\s")
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                E2kw(i - i1F, ii) = tt(ii)
            Next
        Next

        ' Number of wall properties stored so far. It is also the next free row in proptype_1.
        Dim it As Integer = 0
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            ' In VB, comparing a String with Nothing is also true for "", so rows whose sixth cell
            ' is empty are skipped here.
            If E2kw(i, 6) = Nothing Then Continue For
            ' A row counts as a wall property when token 6 is exactly WALL, or token 4 is WALL in
            ' any letter case.
            If E2kw(i, 6).Trim(""""c) = "WALL" Or E2kw(i, 4).Trim(""""c).ToUpper = "WALL" Then
                it = it + 1
                proptype_1(it, 1) = E2kw(i, 2).Trim(""""c)
                ' The two file formats keep the type token in different places: token 6 when
                ' Etabs2013 is set, otherwise token 4.
                If Etabs2013 Then
                    proptype_1(it, 2) = E2kw(i, 6).Trim(""""c)
                Else
                    proptype_1(it, 2) = E2kw(i, 4).Trim(""""c)
                End If

                proptype_1(it, 3) = E2kw(i, 8).Trim(""""c)
                ' Where the thickness pair sits depends on the kind. For MEMBRANE, the marker TM
                ' is at token 9 and the values are at 10 and 12. For SHELL, a TM at 11 gives
                ' values 12 and 14, and a TM at 13 gives 14 and 16. When both markers are present,
                ' the second one wins. For example, a SHELL row with TM at 13 and 0.25 at tokens
                ' 14 and 16 stores 0.25 in both columns.
                If proptype_1(it, 3) = "MEMBRANE" Then
                    If E2kw(i, 9).Trim(""""c) = "TM" Then
                        proptype_1(it, 4) = E2kw(i, 10).Trim(""""c)
                        proptype_1(it, 5) = E2kw(i, 12).Trim(""""c)
                    End If
                ElseIf proptype_1(it, 3) = "SHELL" Then
                    If E2kw(i, 11).Trim(""""c) = "TM" Then
                        proptype_1(it, 4) = E2kw(i, 12).Trim(""""c)
                        proptype_1(it, 5) = E2kw(i, 14).Trim(""""c)
                    End If
                    If E2kw(i, 13).Trim(""""c) = "TM" Then
                        proptype_1(it, 4) = E2kw(i, 14).Trim(""""c)
                        proptype_1(it, 5) = E2kw(i, 16).Trim(""""c)
                    End If
                End If

                ' A WALLTHICKNESS keyword supplies a single value, which is written to both
                ' thickness columns and replaces any TM pair read above.
                If Etabs2013 Then
                    If E2kw(i, 9).Trim(""""c) = "WALLTHICKNESS" Then
                        proptype_1(it, 4) = E2kw(i, 10).Trim(""""c)
                        proptype_1(it, 5) = E2kw(i, 10).Trim(""""c)
                    End If
                End If


                ' Set inside the match branch, so the count changes only when at least one wall
                ' property is found.
                n_proptype_1 = it
            End If
        Next
    End Sub


    ''' <summary>
    ''' Builds ShearWall from the area assign block, adding one row for each assign line whose token
    ''' 5 names a wall property. The outer loop runs over properties, so rows come out grouped in
    ''' proptype_1 order rather than file order.
    ''' </summary>
    Public Sub Area_Assign_1()
        Dim i, k, mx As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        ' Same header search as wall_propType; the header tokens here are "$ AREA ASSIGNS".
        For i = 0 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            k = 0
            For Each temp In results
                If temp = "" Then Continue For
                k = k + 1
                tt(k) = temp
            Next
            If tt(1) = "$" Then
                If tt(2) = "AREA" And tt(3) = "ASSIGNS" Then
                    i1F = i : Exit For
                End If
            End If
        Next


        ' Block end at the next line holding a "$" token, as in the other loaders.
        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            For Each temp In results
                If temp = "" Then Continue For
                If temp = "$" Then i2E = i : GoTo L0
            Next
        Next
L0:
        ' Tokenizes the assign lines into E2kw, overwriting the cells the previous loader left in
        ' the same rows.
        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) = "" Then Continue For
            If E2kL(i) IsNot Nothing Then results = Regex.Split(E2kL(i), "(""[^""]*"")|\s")
            k = 0
            For Each temp In results
                If temp = "" Then Continue For
                k = k + 1
                If mx < k Then mx = k
                tt(k) = temp.Trim(""""c)
                E2kw(i - i1F, k) = tt(k)
            Next
        Next

        Dim it As Integer = 0
        Dim j As Integer
        Dim mem_cd As String
        ' For each wall property in turn, scans every stored assign row for that property name.
        For j = 1 To n_proptype_1
            Application.DoEvents()
            mem_cd = proptype_1(j, 1)
            For i = 1 To i2E - 1 - (i1F + 1)

                ' Token 5 carries the property name. For example, with mem_cd "W20", every assign
                ' row whose token 5 is W20 becomes one new wall row.
                If E2kw(i, 5).Trim(""""c) = mem_cd Then
                    it = it + 1

                    ' Column 1 is the token that area_connectivities matches. Column 2 is the
                    ' token that story_Heigh_elev matches against story rows and that the pier and
                    ' merge steps compare.
                    ShearWall(it, 1) = E2kw(i, 2).Trim(""""c)
                    ShearWall(it, 2) = E2kw(i, 3).Trim(""""c)

                    ' Columns 3 to 7 copy the property name and its type, kind and thickness pair,
                    ' so merge_mesh can compare thickness without looking back at proptype_1.
                    ShearWall(it, 3) = mem_cd
                    ShearWall(it, 4) = proptype_1(j, 2)
                    ShearWall(it, 5) = proptype_1(j, 3)
                    ShearWall(it, 6) = proptype_1(j, 4)
                    ShearWall(it, 7) = proptype_1(j, 5)


                    '--- Pier name
                    If Etabs2013 Then
                        ' In this format, column 8 comes from token 9. The other format takes it
                        ' from token 7.
                        ShearWall(it, 8) = E2kw(i, 9).Trim(""""c)

                        ' Fixed-position guess for the pier name. The token scan below replaces it
                        ' when a PIER keyword appears anywhere.
                        If E2kw(i, 6) = "PIER" Then
                            ShearWall(it, 9) = E2kw(i, 7).Trim(""""c)
                        Else
                            ShearWall(it, 9) = "NO PIER ASSIGNED"
                        End If

                        ' Takes the token after the first PIER among tokens 1 to 30. For example,
                        ' PIER at token 12 and P1 at token 13 give pier P1, even if token 6 held
                        ' something else.
                        For x = 1 To 30
                            Application.DoEvents()
                            If E2kw(i, x) = "PIER" Then ShearWall(it, 9) = E2kw(i, x + 1).Trim(""""c) : Exit For
                        Next


                    Else
                        ' In the other format the pier keyword has one fixed place, token 8, with
                        ' its value at token 9. Without it the wall is marked "NO PIER ASSIGNED".
                        ShearWall(it, 8) = E2kw(i, 7).Trim(""""c)
                        If E2kw(i, 8) = "PIER" Then
                            ShearWall(it, 9) = E2kw(i, 9).Trim(""""c)
                        Else
                            ShearWall(it, 9) = "NO PIER ASSIGNED"
                        End If
                    End If

                End If

            Next
        Next
        ' Always set, so nShearWall is 0 when no assign matched any wall property.
        nShearWall = it

    End Sub

    ''' <summary>
    ''' Fills the pier design columns 10 to 17 of ShearWall from the pier design overwrite block.
    ''' Each PIERTYPE row is read together with the row that follows it.
    ''' </summary>
    Public Sub Pier_Design_Overwrites()

        Dim i, ii, mx As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        For i = 0 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "$" Then
                ' The header needs exactly the tokens "$ PIER DESIGN OVERWRITES".
                If tt(2) = "PIER" And tt(3) = "DESIGN" And tt(4) = "OVERWRITES" Then
                    i1F = i : Exit For
                End If
            End If
        Next
        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            For Each temp In results
                If temp = "" Then Continue For
                If temp = "$" Then i2E = i : GoTo L0
            Next
        Next
L0:
        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) = "" Then Continue For
            If E2kL(i) IsNot Nothing Then results = Regex.Split(E2kL(i), "(""[^""]*"")|\s")
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                E2kw(i - i1F, ii) = tt(ii)
            Next
            ' Blanks the rest of each stored row out to the last column of E2kw. Earlier rows and
            ' earlier loaders therefore leave no tokens behind, and the empty-cell test on token
            ' 11 and the DESIGNCHECK tests below depend on this.
            For x As Integer = ii + 1 To UBound(E2kw, 2)
                E2kw(i - i1F, x) = ""
            Next
        Next


        ' A row applies to a wall when its token 3 equals the wall's story and its token 2 equals
        ' the wall's pier. A wall marked "NO PIER ASSIGNED" matches only a row naming that exact
        ' pier, so its columns 10 to 17 normally stay unset.
        For i = 1 To nShearWall
            Application.DoEvents()
            For ll = 1 To i2E - 1 - (i1F + 1)
                If ShearWall(i, 2) = E2kw(ll, 3).Trim(""""c) And ShearWall(i, 9) = E2kw(ll, 2).Trim(""""c) Then

                    ' Only PIERTYPE rows are used. The design values are read from row ll + 1, so
                    ' the parameter line must directly follow its PIERTYPE line.
                    If E2kw(ll, 4) = "PIERTYPE" Then
                        ShearWall(i, 10) = E2kw(ll, 5).Trim(""""c)
                        ' GENERAL piers take two values from tokens 5 and 7 of the next row. The
                        ' design/check flag in column 17 comes from token 9 when token 8 is
                        ' DESIGNCHECK, and is "DESIGN" otherwise.
                        If E2kw(ll, 5).Trim(""""c) = "GENERAL" Then
                            ShearWall(i, 11) = E2kw(ll + 1, 5).Trim(""""c)   'pier Thickness
                            ShearWall(i, 12) = E2kw(ll + 1, 7).Trim(""""c)   'pier pvconc
                            If E2kw(ll + 1, 8) = "DESIGNCHECK" Then
                                ShearWall(i, 17) = E2kw(ll + 1, 9).Trim(""""c)
                            Else
                                ShearWall(i, 17) = "DESIGN"
                            End If

                        ElseIf E2kw(ll, 5).Trim(""""c) = "UNIFORM" Then
                            ' UNIFORM piers take tokens 5, 7 and 9 of the next row into columns 13
                            ' to 15.
                            ShearWall(i, 13) = E2kw(ll + 1, 5).Trim(""""c)   'pier Thickness
                            ShearWall(i, 14) = E2kw(ll + 1, 7).Trim(""""c)   'pier pvconc
                            ShearWall(i, 15) = E2kw(ll + 1, 9).Trim(""""c)   'pier angle
                            ' When token 11 is empty, column 16 gets 3. This empty test works
                            ' because trailing cells were blanked above.
                            If E2kw(ll + 1, 11) = "" Then
                                ShearWall(i, 16) = 3
                            Else
                                ShearWall(i, 16) = E2kw(ll + 1, 11).Trim(""""c)
                            End If


                            ' The DESIGNCHECKUNIFORM keyword may sit at token 12 or 14, and its
                            ' value is the following token. For example, the keyword at 14 with X
                            ' at 15 stores X. If the keyword is absent, "DESIGN" is stored.
                            If E2kw(ll + 1, 12) = "DESIGNCHECKUNIFORM" Then
                                ShearWall(i, 17) = E2kw(ll + 1, 13).Trim(""""c)

                            ElseIf E2kw(ll + 1, 14) = "DESIGNCHECKUNIFORM" Then

                                ShearWall(i, 17) = E2kw(ll + 1, 15).Trim(""""c)
                            Else
                                ShearWall(i, 17) = "DESIGN"
                            End If


                        ElseIf E2kw(ll, 5).Trim(""""c) = "SIMPLIFIED" Then

                            ' SIMPLIFIED piers set only the flag in column 17. Columns 11 to 16
                            ' are left as they were.
                            ShearWall(i, 17) = "DESIGN"
                        End If
                    End If

                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Gives each wall its story height (column 18) and the elevation of that story's top (column
    ''' 19), computed from the heights in the story block.
    ''' </summary>
    Public Sub story_Heigh_elev()
        Dim i, ii, mx, IL As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim elev As Single
        Dim results As Object = ""
        mx = 0
        For i = 0 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "$" Then
                ' The header is matched on token 2 STORIES and token 5 SEQUENCE only. Tokens 3 and
                ' 4 are not checked.
                If tt(2) = "STORIES" And tt(5) = "SEQUENCE" Then
                    i1F = i : Exit For
                End If
            End If
        Next
        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            For Each temp In results
                If temp = "" Then Continue For
                If temp = "$" Then i2E = i : GoTo L0
            Next
        Next
L0:
        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) = "" Then Continue For
            If E2kL(i) IsNot Nothing Then results = Regex.Split(E2kL(i), "(""[^""]*"")|\s")
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                E2kw(i - i1F, ii) = tt(ii)
            Next
        Next


        ' Adds up every story height (token 4) to get the elevation of the top of the first listed
        ' story. Val returns 0 for text that does not start with a number, so such a row adds
        ' nothing.
        elev = 0
        For IL = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            elev = Val(E2kw(IL, 4)) + elev
        Next

        ' Walks the stories in listed order and subtracts each height after it is used, so each
        ' story gets the elevation of its own top. For example, heights 3, 3 and 4 total 10, and
        ' the three stories get 10, 7 and 4.
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            For ll = 1 To nShearWall
                ' The inner loop does not stop at the first match, so every wall on this story
                ' gets the values.
                If ShearWall(ll, 2) = E2kw(i, 2).Trim(""""c) Then
                    ' Column 18 keeps the height as text. Column 19 gets the running Single
                    ' elevation.
                    ShearWall(ll, 18) = E2kw(i, 4).Trim(""""c)
                    ShearWall(ll, 19) = elev
                End If
            Next
            ' Subtracts this story's height only after all walls on it are stamped, so the next
            ' story receives the lower elevation.
            elev = elev - Val(E2kw(i, 4).Trim(""""c))
        Next


    End Sub

    ''' <summary>
    ''' Lists section designer sections in SectionDesigner when the file is not in the 2013 format.
    ''' A 2013 file fills nothing and only shows the warning.
    ''' </summary>
    Public Sub Section_Designer()
        Dim i, ii, mx, j As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        For i = 0 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "$" Then
                ' Uses the same header as SD_Shape1, which scans this block a second time for
                ' shape lines.
                If tt(2) = "SECTION" And tt(3) = "DESIGNER" Then
                    i1F = i : Exit For
                End If
            End If
        Next
        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            For Each temp In results
                If temp = "" Then Continue For
                If temp = "$" Then i2E = i : GoTo L0
            Next
        Next
L0:
        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) = "" Then Continue For
            If E2kL(i) IsNot Nothing Then results = Regex.Split(E2kL(i), "(""[^""]*"")|\s")
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                E2kw(i - i1F, ii) = tt(ii)
            Next
        Next
        ' For 2013 exports no sections are stored. The warning is shown once if any is listed,
        ' and nSectionDesigner ends at 0.
        If Etabs2013 Then
            Application.DoEvents()
            For i = 1 To i2E - 1 - (i1F + 1)
                If E2kw(i, 1) = "SDSECTION" Then
                    MsgBox("Wall section is not imported!!!!")
                    Exit For
                End If
            Next
        Else

            ' Each SDSECTION line with TYPE at token 3 adds one row. The values sit at every other
            ' token, starting at token 2.
            For i = 1 To i2E - 1 - (i1F + 1)
                Application.DoEvents()
                If E2kw(i, 1) = "SDSECTION" Then

                    If E2kw(i, 3) = "TYPE" Then
                        j = j + 1

                        SectionDesigner(j, 1) = E2kw(i, 2).Trim(""""c)
                        SectionDesigner(j, 2) = E2kw(i, 4).Trim(""""c)
                        SectionDesigner(j, 3) = E2kw(i, 6).Trim(""""c)
                        SectionDesigner(j, 4) = E2kw(i, 8).Trim(""""c)
                        SectionDesigner(j, 5) = E2kw(i, 10).Trim(""""c)



                    End If

                End If
            Next

        End If
        ' j is local and starts at 0, so the count is 0 for the 2013 format or when no TYPE line
        ' exists.
        nSectionDesigner = j

    End Sub

    ''' <summary>
    ''' Builds SDshape from the section designer block. A SHAPE line with MATERIAL at token 5 opens
    ''' a new shape row. Later SHAPE lines for the same section and shape add corners and bar
    ''' details to that row.
    ''' </summary>
    Public Sub SD_Shape1()
        Dim i, ii, mx, j, iit As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        For i = 0 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "$" Then
                If tt(2) = "SECTION" And tt(3) = "DESIGNER" Then
                    i1F = i : Exit For
                End If
            End If
        Next
        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            For Each temp In results
                If temp = "" Then Continue For
                If temp = "$" Then i2E = i : GoTo L0
            Next
        Next
L0:
        ' Re-tokenizes the section designer block into E2kw, because other loaders may have
        ' overwritten it since Section_Designer ran.
        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) = "" Then Continue For
            If E2kL(i) IsNot Nothing Then results = Regex.Split(E2kL(i), "(""[^""]*"")|\s")
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                E2kw(i - i1F, ii) = tt(ii)
            Next
        Next

        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            ' Only SDSECTION lines with SHAPE at token 3 are used. The MATERIAL test then chooses
            ' between opening a new shape and adding detail to the current one.
            If E2kw(i, 1) = "SDSECTION" Then
                If E2kw(i, 3) = "SHAPE" Then
                    If E2kw(i, 5) = "MATERIAL" Then
                        ' Columns 1 to 3 hold the section name, shape name and material. The
                        ' detail lines below compare against columns 1 and 2.
                        j = j + 1
                        SDshape(j, 1) = E2kw(i, 2).Trim(""""c)
                        SDshape(j, 2) = E2kw(i, 4).Trim(""""c)
                        SDshape(j, 3) = E2kw(i, 6).Trim(""""c)
                        ' In the 2013 format the shape type is token 10, and it may arrive joined
                        ' to the keyword NUMCORNERPTS. Removing the last 12 characters, the length
                        ' of that keyword, restores the type. For example, POLYGONNUMCORNERPTS
                        ' becomes POLYGON.
                        If Etabs2013 Then
                            SDshape(j, 4) = E2kw(i, 10).Trim(""""c)
                            If SDshape(j, 4).Contains("NUMCORNERPTS") Then
                                SDshape(j, 4) = SDshape(j, 4).Remove(SDshape(j, 4).Length - 12, 12)
                                SDshape(j, 4) = SDshape(j, 4).Trim(""""c)
                            End If

                        Else
                            SDshape(j, 4) = E2kw(i, 8).Trim(""""c)
                        End If

                        ' For polygons, column 9 holds the corner count. That is why corner data
                        ' starts at column 10. In the 2013 format the count follows NUMCORNERPTS
                        ' at token 12, or at token 11 when the keyword was joined to token 10.
                        If SDshape(j, 4) = "POLYGON" Then
                            If Etabs2013 Then
                                If E2kw(i, 11) = "NUMCORNERPTS" Then SDshape(j, 9) = E2kw(i, 12).Trim(""""c)
                                If E2kw(i, 10).Contains("NUMCORNERPTS") Then SDshape(j, 9) = E2kw(i, 11).Trim(""""c)
                            Else
                                If E2kw(i, 9) = "NUMCORNERPTS" Then SDshape(j, 9) = E2kw(i, 10).Trim(""""c)
                            End If

                        End If
                        ''''' RECT
                        If E2kw(i, 8).Trim(""""c) = "RECT" Then
                            ' Rectangle values are keyword/value pairs from token 10 onward: D, B,
                            ' XC and YC go to columns 10 to 13. This test reads token 8 in both
                            ' formats.
                            If E2kw(i, 10) = "D" Then SDshape(j, 10) = E2kw(i, 11).Trim(""""c)
                            If E2kw(i, 12) = "B" Then SDshape(j, 11) = E2kw(i, 13).Trim(""""c)
                            If E2kw(i, 14) = "XC" Then SDshape(j, 12) = E2kw(i, 15).Trim(""""c)
                            If E2kw(i, 16) = "YC" Then SDshape(j, 13) = E2kw(i, 17).Trim(""""c)
                        End If
                        ''''''line
                        If E2kw(i, 8).Trim(""""c) = "LINE" Then
                            ' Line shapes take bar size, spacing and end-bar value from
                            ' keyword/value pairs. The four values after the X1 keyword, at every
                            ' other token, go to columns 10 to 13.
                            If E2kw(i, 10) = "BARSIZE" Then SDshape(j, 5) = E2kw(i, 11).Trim(""""c)
                            If E2kw(i, 12) = "SPACING" Then SDshape(j, 7) = E2kw(i, 13).Trim(""""c)
                            If E2kw(i, 14) = "ENDBAR" Then SDshape(j, 9) = E2kw(i, 15).Trim(""""c)
                            If E2kw(i, 16) = "X1" Then
                                SDshape(j, 10) = E2kw(i, 17).Trim(""""c)
                                SDshape(j, 11) = E2kw(i, 19).Trim(""""c)
                                SDshape(j, 12) = E2kw(i, 21).Trim(""""c)
                                SDshape(j, 13) = E2kw(i, 23).Trim(""""c)
                            End If

                        End If
                        ''''' REBAR
                        If E2kw(i, 8).Trim(""""c) = "REBAR" Then
                            ' Single-bar shapes take the bar size from token 10 and two more
                            ' values from tokens 12 and 14.
                            If E2kw(i, 9) = "BARSIZE" Then
                                SDshape(j, 5) = E2kw(i, 10).Trim(""""c)
                                SDshape(j, 10) = E2kw(i, 12).Trim(""""c)
                                SDshape(j, 11) = E2kw(i, 14).Trim(""""c)
                            End If
                        End If

                        ''' corner  sdsection,       Sect1,           shape,             polygon,               polycorner, 3,      4,     8,    9,  10, 0,  12, 0,
                    ElseIf E2kw(i, 5) = "POLYCORNER" And E2kw(i, 2).Trim(""""c) = SDshape(j, 1) And E2kw(i, 4).Trim(""""c) = SDshape(j, 2) Then
                        ' Each polygon corner takes three columns, placed by corner number n at 3n
                        ' - 2. Corner 1 fills columns 10 to 12, corner 2 fills 13 to 15, and
                        ' corner 3 fills 16 to 18. The assignment turns the token into an Integer,
                        ' so a token that is not a number throws an exception.
                        iit = E2kw(i, 6).Trim(""""c)
                        iit = iit * 2 + (iit - 2)
                        SDshape(j, 9 + iit) = E2kw(i, 6).Trim(""""c)
                        SDshape(j, 10 + iit) = E2kw(i, 8).Trim(""""c)
                        SDshape(j, 11 + iit) = E2kw(i, 10).Trim(""""c)
                    ElseIf E2kw(i, 5) = "TYPCORNERBAR" And E2kw(i, 2).Trim(""""c) = SDshape(j, 1) And E2kw(i, 4).Trim(""""c) = SDshape(j, 2) Then
                        ' Detail lines apply only to shape j, the most recently opened one, and
                        ' only when its section and shape names match. They must therefore follow
                        ' their MATERIAL line.
                        SDshape(j, 5) = E2kw(i, 6).Trim(""""c)
                    ElseIf E2kw(i, 5) = "TYPEDGEBAR" And E2kw(i, 2).Trim(""""c) = SDshape(j, 1) And E2kw(i, 4).Trim(""""c) = SDshape(j, 2) Then
                        ' Edge bar data fills columns 6 and 7. Column 8 is filled only when a
                        ' token 10 exists.
                        SDshape(j, 6) = E2kw(i, 6).Trim(""""c)
                        SDshape(j, 7) = E2kw(i, 8).Trim(""""c)
                        If E2kw(i, 10) <> Nothing Then SDshape(j, 8) = E2kw(i, 10).Trim(""""c)

                    ElseIf E2kw(i, 5) = "CORNER" And E2kw(i, 2).Trim(""""c) = SDshape(j, 1) And E2kw(i, 4).Trim(""""c) = SDshape(j, 2) Then
                        ' This form keeps its values two tokens later than the TYP forms. Corner
                        ' bar size comes from token 8, and the edge values from tokens 8, 10 and
                        ' 12.
                        SDshape(j, 5) = E2kw(i, 8).Trim(""""c)
                    ElseIf E2kw(i, 5) = "EDGE" And E2kw(i, 2).Trim(""""c) = SDshape(j, 1) And E2kw(i, 4).Trim(""""c) = SDshape(j, 2) Then
                        SDshape(j, 6) = E2kw(i, 8).Trim(""""c)
                        SDshape(j, 7) = E2kw(i, 10).Trim(""""c)
                        If E2kw(i, 12) <> Nothing Then SDshape(j, 8) = E2kw(i, 12).Trim(""""c)
                    End If
                End If

            End If


        Next

        ' Count of shape rows opened by MATERIAL lines. Detail lines do not add to it.
        nSDshape = j
    End Sub

    ''' <summary>
    ''' Copies tokens 3 to 6 of each connectivity line onto every wall with the same area name.
    ''' Point names end up in columns 22 and 24 for point_cordinate.
    ''' </summary>
    Public Sub area_connectivities()
        Dim i, ii, mx, ix As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        For i = 0 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "$" Then
                ' The header needs "$ AREA CONNECTIVITIES" as its first three tokens.
                If tt(2) = "AREA" And tt(3) = "CONNECTIVITIES" Then
                    i1F = i : Exit For
                End If
            End If
        Next
        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            For Each temp In results
                If temp = "" Then Continue For
                If temp = "$" Then i2E = i : GoTo L0
            Next
        Next
L0:
        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) = "" Then Continue For
            If E2kL(i) IsNot Nothing Then results = Regex.Split(E2kL(i), "(""[^""]*"")|\s")
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                E2kw(i - i1F, ii) = tt(ii)
            Next
        Next



        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            For ix = 1 To nShearWall
                ' The wall loop does not stop at the first match, so several wall rows sharing one
                ' area name all get the same connectivity.
                If ShearWall(ix, 1) = E2kw(i, 2).Trim(""""c) Then
                    ' Token 5 goes to column 22 and token 6 to column 24. Columns 23 and 25 are
                    ' left free for the Y values that point_cordinate writes next to them.
                    ShearWall(ix, 20) = E2kw(i, 3).Trim(""""c)
                    ShearWall(ix, 21) = E2kw(i, 4).Trim(""""c)
                    ShearWall(ix, 22) = E2kw(i, 5).Trim(""""c)
                    ShearWall(ix, 24) = E2kw(i, 6).Trim(""""c)
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Replaces the two point names of each wall with the X and Y coordinates found in the point
    ''' coordinate block.
    ''' </summary>
    Public Sub point_cordinate()
        Dim i, ii, mx, ix As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        For i = 0 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "$" Then
                If tt(2) = "POINT" And tt(3) = "COORDINATES" Then
                    ' The header needs "$ POINT COORDINATES" as its first three tokens.
                    i1F = i : Exit For
                End If
            End If
        Next
        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            For Each temp In results
                If temp = "" Then Continue For
                If temp = "$" Then i2E = i : GoTo L0
            Next
        Next
L0:
        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) = "" Then Continue For
            If E2kL(i) IsNot Nothing Then results = Regex.Split(E2kL(i), "(""[^""]*"")|\s")
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                E2kw(i - i1F, ii) = tt(ii)
            Next
        Next

        ' Puts X in place of the point names in columns 22 and 24, and Y in 23 and 25. After this
        ' those columns hold coordinates, not names. Because of the ElseIf, a point matching
        ' column 22 is not also checked against column 24 on the same row. Each end is replaced
        ' once, so a later point named like a coordinate already written there does not match.
        Dim done22(nShearWall) As Boolean
        ' Both flag arrays are indexed by wall row from 1 to nShearWall. Each flag marks an end
        ' that already holds coordinates.
        Dim done24(nShearWall) As Boolean
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            For ix = 1 To nShearWall

                ' Token 2 of a coordinate row is the point name, and tokens 3 and 4 are the
                ' coordinates stored. The first row naming a point wins, and later rows for the
                ' same name are ignored at that end.
                If Not done22(ix) AndAlso ShearWall(ix, 22) = E2kw(i, 2).Trim(""""c) Then

                    ShearWall(ix, 22) = E2kw(i, 3).Trim(""""c)
                    ShearWall(ix, 23) = E2kw(i, 4).Trim(""""c)
                    done22(ix) = True
                ElseIf Not done24(ix) AndAlso ShearWall(ix, 24) = E2kw(i, 2).Trim(""""c) Then

                    ShearWall(ix, 24) = E2kw(i, 3).Trim(""""c)
                    ShearWall(ix, 25) = E2kw(i, 4).Trim(""""c)
                    done24(ix) = True

                End If
            Next
        Next



    End Sub

    ''' <summary>
    ''' Labels each wall end with the names of the X and Y grid lines that pass through it, writing
    ''' columns 26 to 29.
    ''' </summary>
    Public Sub Grids_Lable()
        Dim i, ii, mx, ix As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        For i = 0 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "$" Then
                ' This header is matched on the GRIDS token alone.
                If tt(2) = "GRIDS" Then
                    i1F = i : Exit For
                End If
            End If
        Next
        For i = i1F + 1 To Ne2k
            Application.DoEvents()
            results = Split(E2kL(i))
            For Each temp In results
                If temp = "" Then Continue For
                If temp = "$" Then i2E = i : GoTo L0
            Next
        Next
L0:
        For i = i1F + 1 To i2E - 1
            Application.DoEvents()
            If E2kL(i) = "" Then Continue For
            If E2kL(i) IsNot Nothing Then results = Regex.Split(E2kL(i), "(""[^""]*"")|\s")
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                E2kw(i - i1F, ii) = tt(ii)
            Next
        Next

        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            ' Only GRID lines count. Token 4 is the label, token 6 the direction, and token 8 the
            ' coordinate. A later grid at the same coordinate replaces an earlier label.
            If E2kw(i, 1) = "GRID" Then
                For ix = 1 To nShearWall
                    ' Val compares numbers, so "5" and "5.0" match, but the values must be exactly
                    ' equal. For example, a wall from (0,0) to (6,0) with X grids A at 0 and B at
                    ' 6 and Y grid 1 at 0 gets A, 1, B, 1 in columns 26 to 29.
                    If Val(ShearWall(ix, 22)) = Val(E2kw(i, 8)) Then
                        If E2kw(i, 6).Trim(""""c) = "X" Then ShearWall(ix, 26) = E2kw(i, 4).Trim(""""c)
                    End If

                    ' The end X coordinate in column 24 is matched against X grids and labels
                    ' column 28, which merge_mesh moves across when it joins pieces.
                    If Val(ShearWall(ix, 24)) = Val(E2kw(i, 8)) Then
                        If E2kw(i, 6).Trim(""""c) = "X" Then ShearWall(ix, 28) = E2kw(i, 4).Trim(""""c)
                    End If

                    ' Y grids are tested against the Y coordinates in columns 23 and 25 and label
                    ' columns 27 and 29.
                    If Val(ShearWall(ix, 23)) = Val(E2kw(i, 8)) Then
                        If E2kw(i, 6).Trim(""""c) = "Y" Then ShearWall(ix, 27) = E2kw(i, 4).Trim(""""c)

                    End If

                    If Val(ShearWall(ix, 25)) = Val(E2kw(i, 8)) Then
                        If E2kw(i, 6).Trim(""""c) = "Y" Then ShearWall(ix, 29) = E2kw(i, 4).Trim(""""c)

                    End If

                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds the general-check report table in Txt2L and writes every token of it, by row and
    ''' position, to main.l1 and main.T1 for display. Nothing is stored for later steps.
    ''' </summary>
    Public Sub Design_1()
        Dim i, ii, mx As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        ' Each line whose first token is the report title word sets i1F, and the line two below it
        ' is tested for the table heading. The loop stops at the first match. If nothing matches,
        ' i1F ends at the last title line.
        For i = 0 To Ntxt2
            Application.DoEvents()
            results = Split(Txt2L(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "ETABS" Then

                i1F = i
                results = Split(Txt2L(i + 2))
                ii = 0
                For Each temp In results
                    If temp = "" Then Continue For
                    ii = ii + 1
                    tt(ii) = temp
                Next


                If tt(1) = "SUMMARY" And tt(2) = "OUTPUT" And tt(3) = "DATA" And tt(5) = "GENERAL" And tt(6) = "REINFORCING" And tt(7) = "PIER" And tt(8) = "SECTIONS" And tt(10) = "CHECK" Then
                    Exit For
                End If


            End If
        Next

        ' The table ends at the next line that holds the title word anywhere.
        For i = i1F + 1 To Ntxt2
            Application.DoEvents()
            results = Split(Txt2L(i))
            For Each temp In results
                If temp = "ETABS" Then
                    i2E = i
                    GoTo L0

                End If
            Next
        Next
L0:
        ' Rows are stored from the heading line onward. Row i - (i1F + 2) puts the heading in row
        ' 0 and the first following line in row 1.
        For i = i1F + 2 To i2E - 1
            Application.DoEvents()

            If Txt2L(i) = "" Then Continue For
            If Txt2L(i) IsNot Nothing Then results = Regex.Split(Txt2L(i), "(""[^""]*"")|\s")

            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)

                Txt2w(i - (i1F + 2), ii) = tt(ii)


            Next
        Next


        ' Prints each row as "row,column---token" in the list and as "(column-token)" groups in
        ' the text box, one line per row, up to the widest row width mx.
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            For ii = 1 To mx
                main.l1.Items.Add(i & "," & ii & "---" & Txt2w(i, ii))
                main.T1.Text = main.T1.Text & "(" & ii & "-" & Txt2w(i, ii) & ")"
            Next
            main.T1.Text = main.T1.Text & vbNewLine

        Next

    End Sub

    ''' <summary>
    ''' Reads the simplified pier design table from the report into Simpl_Out_1, one entry per pier,
    ''' combining its Top line with the Bottom line that follows.
    ''' </summary>
    Public Sub Shearwall_output_simple()
        Dim i, ii, mx As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        For i = 0 To Ntxt2
            Application.DoEvents()
            results = Split(Txt2L(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "ETABS" Then

                i1F = i
                results = Split(Txt2L(i + 2))
                ii = 0
                For Each temp In results
                    If temp = "" Then Continue For
                    ii = ii + 1
                    tt(ii) = temp
                Next


                ' Heading check for the simplified table. Tokens 4 and 9 are not compared.
                If tt(1) = "SUMMARY" And tt(2) = "OUTPUT" And tt(3) = "DATA" And tt(5) = "SIMPLIFIED" And tt(6) = "PIER" And tt(7) = "SECTION" And tt(8) = "DESIGN" Then
                    Exit For
                End If
            End If

        Next
        For i = i1F + 1 To Ntxt2

            Application.DoEvents()
            results = Split(Txt2L(i))
            For Each temp In results
                If temp = "ETABS" Then
                    i2E = i
                    GoTo L0
                End If
            Next
        Next
L0:

        ' Stored so that the heading is row 0 of Txtw and its data rows start at row 1. Txtw is
        ' shared by all report loaders and is overwritten each time.
        For i = i1F + 2 To i2E - 1
            Application.DoEvents()

            If Txt2L(i) = "" Then Continue For
            If Txt2L(i) IsNot Nothing Then results = Regex.Split(Txt2L(i), "(""[^""]*"")|\s")
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                Txtw(i - (i1F + 2), ii) = tt(ii)
            Next
        Next

        Dim it As Integer = 0

        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()

            ' A line with Top at token 3 opens a new entry. Its first two tokens and tokens 4 to 9
            ' go to columns 1 to 8.
            If Txtw(i, 3) = "Top" Then
                it = it + 1
                Simpl_Out_1(it, 1) = Txtw(i, 1)
                Simpl_Out_1(it, 2) = Txtw(i, 2)
                Simpl_Out_1(it, 3) = Txtw(i, 4)
                Simpl_Out_1(it, 4) = Txtw(i, 5)
                Simpl_Out_1(it, 5) = Txtw(i, 6)
                Simpl_Out_1(it, 6) = Txtw(i, 7)
                Simpl_Out_1(it, 7) = Txtw(i, 8)
                Simpl_Out_1(it, 8) = Txtw(i, 9)

                ' In the 2013 layout the Bottom line repeats the two leading tokens, so its label
                ' is token 3 and values start at token 4. In the other layout the label is token 1
                ' and values start at token 2. When the next line is not a Bottom line, columns 9
                ' to 14 keep any earlier content.
                If Etabs2013 Then
                    If Txtw(i + 1, 3) = "Bottom" Or Txtw(i + 1, 3) = "Bot" Then
                        Simpl_Out_1(it, 9) = Txtw(i + 1, 4)
                        Simpl_Out_1(it, 10) = Txtw(i + 1, 5)
                        Simpl_Out_1(it, 11) = Txtw(i + 1, 6)
                        Simpl_Out_1(it, 12) = Txtw(i + 1, 7)
                        Simpl_Out_1(it, 13) = Txtw(i + 1, 8)
                        Simpl_Out_1(it, 14) = Txtw(i + 1, 9)
                    End If

                Else
                    If Txtw(i + 1, 1) = "Bottom" Or Txtw(i + 1, 1) = "Bot" Then
                        Simpl_Out_1(it, 9) = Txtw(i + 1, 2)
                        Simpl_Out_1(it, 10) = Txtw(i + 1, 3)
                        Simpl_Out_1(it, 11) = Txtw(i + 1, 4)
                        Simpl_Out_1(it, 12) = Txtw(i + 1, 5)
                        Simpl_Out_1(it, 13) = Txtw(i + 1, 6)
                        Simpl_Out_1(it, 14) = Txtw(i + 1, 7)
                    End If
                End If


            End If

        Next
        ' Number of Top lines found. Entries are numbered from 1.
        nSimpl_Out_1 = it

    End Sub


    ''' <summary>
    ''' Reads the uniform pier design table into Uniform_Out_1_D, one entry per Top line, adding
    ''' values from the following Bottom line.
    ''' </summary>
    Public Sub Shearwall_output_uniform_Design()
        Dim i, ii, mx As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        For i = 0 To Ntxt2
            Application.DoEvents()
            results = Split(Txt2L(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "ETABS" Then

                i1F = i
                results = Split(Txt2L(i + 2))
                ii = 0
                For Each temp In results
                    Application.DoEvents()
                    If temp = "" Then Continue For
                    ii = ii + 1
                    tt(ii) = temp
                Next


                ' Heading check for the uniform design table, with DESIGN at token 10.
                If tt(1) = "SUMMARY" And tt(2) = "OUTPUT" And tt(3) = "DATA" And tt(5) = "UNIFORM" And tt(6) = "REINFORCING" And tt(7) = "PIER" And tt(8) = "SECTIONS" And tt(10) = "DESIGN" Then
                    Exit For
                End If
            End If

        Next

        For i = i1F + 1 To Ntxt2
            Application.DoEvents()
            results = Split(Txt2L(i))
            For Each temp In results
                If temp = "ETABS" Then
                    i2E = i
                    GoTo L0
                End If
            Next
        Next
L0:
        For i = i1F + 2 To i2E - 1
            Application.DoEvents()

            If Txt2L(i) = "" Then Continue For
            If Txt2L(i) IsNot Nothing Then results = Regex.Split(Txt2L(i), "(""[^""]*"")|\s")

            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                Txtw(i - (i1F + 2), ii) = tt(ii)
            Next
        Next

        Dim it As Integer
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            If Txtw(i, 3) = "Top" Then
                it = it + 1
                Uniform_Out_1_D(it, 1) = Txtw(i, 1)
                Uniform_Out_1_D(it, 2) = Txtw(i, 2)
                Uniform_Out_1_D(it, 3) = Txtw(i, 4)
                Uniform_Out_1_D(it, 4) = Txtw(i, 5)
                Uniform_Out_1_D(it, 5) = Txtw(i, 6)
                Uniform_Out_1_D(it, 6) = Txtw(i, 7)
                Uniform_Out_1_D(it, 7) = Txtw(i, 8)
                ' Tokens 9 and 10 of the Top line are skipped, and tokens 11 and 12 fill columns 8
                ' and 9.
                Uniform_Out_1_D(it, 8) = Txtw(i, 11)
                Uniform_Out_1_D(it, 9) = Txtw(i, 12)

                If Etabs2013 Then
                    If Txtw(i + 1, 3) = "Bot" Or Txtw(i + 1, 3) = "Bottom" Then
                        Uniform_Out_1_D(it, 10) = Txtw(i + 1, 4)
                        Uniform_Out_1_D(it, 11) = Txtw(i + 1, 5)
                        Uniform_Out_1_D(it, 12) = Txtw(i + 1, 6)
                        Uniform_Out_1_D(it, 13) = Txtw(i + 1, 7)
                        Uniform_Out_1_D(it, 14) = Txtw(i + 1, 8)
                        Uniform_Out_1_D(it, 15) = Txtw(i + 1, 11)
                        Uniform_Out_1_D(it, 16) = Txtw(i + 1, 12)
                    End If
                Else
                    ' The Bottom line in this layout has two fewer tokens, so each index is two
                    ' lower than on the Top line. For example, Top token 11 corresponds to Bottom
                    ' token 9, both landing in matching columns 8 and 15.
                    If Txtw(i + 1, 1) = "Bot" Or Txtw(i + 1, 1) = "Bottom" Then
                        Uniform_Out_1_D(it, 10) = Txtw(i + 1, 2)
                        Uniform_Out_1_D(it, 11) = Txtw(i + 1, 3)
                        Uniform_Out_1_D(it, 12) = Txtw(i + 1, 4)
                        Uniform_Out_1_D(it, 13) = Txtw(i + 1, 5)
                        Uniform_Out_1_D(it, 14) = Txtw(i + 1, 6)
                        Uniform_Out_1_D(it, 15) = Txtw(i + 1, 9)
                        Uniform_Out_1_D(it, 16) = Txtw(i + 1, 10)
                    End If

                End If

            End If

        Next
        ' Count of uniform design entries.
        nUniform_Out_1_D = it

    End Sub

    ''' <summary>
    ''' Reads the uniform pier check table into Uniform_Out_1_C, pairing each Top line with the
    ''' Bottom line directly after it.
    ''' </summary>
    Public Sub Shearwall_output_uniform_Check()
        Dim i, ii, mx As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        For i = 0 To Ntxt2
            Application.DoEvents()
            results = Split(Txt2L(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "ETABS" Then

                i1F = i
                results = Split(Txt2L(i + 2))
                ii = 0
                For Each temp In results
                    If temp = "" Then Continue For
                    ii = ii + 1
                    tt(ii) = temp
                Next


                ' Same heading as the uniform design table except for CHECK at token 10.
                If tt(1) = "SUMMARY" And tt(2) = "OUTPUT" And tt(3) = "DATA" And tt(5) = "UNIFORM" And tt(6) = "REINFORCING" And tt(7) = "PIER" And tt(8) = "SECTIONS" And tt(10) = "CHECK" Then
                    Exit For
                End If
            End If
        Next

        For i = i1F + 1 To Ntxt2
            Application.DoEvents()
            results = Split(Txt2L(i))
            For Each temp In results
                If temp = "ETABS" Then
                    i2E = i
                    GoTo L0
                End If
            Next
        Next
L0:
        For i = i1F + 2 To i2E - 1
            Application.DoEvents()

            If Txt2L(i) = "" Then Continue For
            If Txt2L(i) IsNot Nothing Then results = Regex.Split(Txt2L(i), "(""[^""]*"")|\s")

            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                Txtw(i - (i1F + 2), ii) = tt(ii)
            Next
        Next

        Dim it As Integer
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            If Txtw(i, 3) = "Top" Then
                it = it + 1
                Uniform_Out_1_C(it, 1) = Txtw(i, 1)
                Uniform_Out_1_C(it, 2) = Txtw(i, 2)
                Uniform_Out_1_C(it, 3) = Txtw(i, 4)
                Uniform_Out_1_C(it, 4) = Txtw(i, 5)
                Uniform_Out_1_C(it, 5) = Txtw(i, 6)
                Uniform_Out_1_C(it, 6) = Txtw(i, 7)
                ' Tokens 8 and 9 of the Top line are skipped, and tokens 10 to 12 fill columns 7
                ' to 9.
                Uniform_Out_1_C(it, 7) = Txtw(i, 10)
                Uniform_Out_1_C(it, 8) = Txtw(i, 11)
                Uniform_Out_1_C(it, 9) = Txtw(i, 12)

                If Etabs2013 Then
                    If Txtw(i + 1, 3) = "Bot" Or Txtw(i + 1, 3) = "Bottom" Then
                        Uniform_Out_1_C(it, 10) = Txtw(i + 1, 4)
                        Uniform_Out_1_C(it, 11) = Txtw(i + 1, 5)
                        Uniform_Out_1_C(it, 12) = Txtw(i + 1, 6)
                        Uniform_Out_1_C(it, 13) = Txtw(i + 1, 7)
                        Uniform_Out_1_C(it, 14) = Txtw(i + 1, 10)
                        Uniform_Out_1_C(it, 15) = Txtw(i + 1, 11)
                        Uniform_Out_1_C(it, 16) = Txtw(i + 1, 12)
                    End If
                Else
                    ' This layout is two tokens shorter again: tokens 2 to 5 and 8 to 10 fill
                    ' columns 10 to 16.
                    If Txtw(i + 1, 1) = "Bot" Or Txtw(i + 1, 1) = "Bottom" Then
                        Uniform_Out_1_C(it, 10) = Txtw(i + 1, 2)
                        Uniform_Out_1_C(it, 11) = Txtw(i + 1, 3)
                        Uniform_Out_1_C(it, 12) = Txtw(i + 1, 4)
                        Uniform_Out_1_C(it, 13) = Txtw(i + 1, 5)
                        Uniform_Out_1_C(it, 14) = Txtw(i + 1, 8)
                        Uniform_Out_1_C(it, 15) = Txtw(i + 1, 9)
                        Uniform_Out_1_C(it, 16) = Txtw(i + 1, 10)
                    End If

                End If

            End If

        Next
        ' Count of uniform check entries.
        nUniform_Out_1_C = it

    End Sub

    ''' <summary>
    ''' Reads the general pier design table into General_Out_1_D, pairing each Top line with the
    ''' next line when that line is a Bottom line.
    ''' </summary>
    Public Sub Shearwall_output_General_Design()
        Dim i, ii, mx As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        For i = 0 To Ntxt2
            Application.DoEvents()
            results = Split(Txt2L(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "ETABS" Then

                i1F = i
                results = Split(Txt2L(i + 2))
                ii = 0
                For Each temp In results
                    If temp = "" Then Continue For
                    ii = ii + 1
                    tt(ii) = temp
                Next


                ' Heading check with GENERAL at token 5 and DESIGN at token 10.
                If tt(1) = "SUMMARY" And tt(2) = "OUTPUT" And tt(3) = "DATA" And tt(5) = "GENERAL" And tt(6) = "REINFORCING" And tt(7) = "PIER" And tt(8) = "SECTIONS" And tt(10) = "DESIGN" Then

                    Exit For
                End If
            End If
        Next

        For i = i1F + 1 To Ntxt2
            Application.DoEvents()
            results = Split(Txt2L(i))
            For Each temp In results
                If temp = "ETABS" Then
                    i2E = i
                    GoTo L0
                End If
            Next
        Next
L0:
        For i = i1F + 2 To i2E - 1
            Application.DoEvents()
            If Txt2L(i) = "" Then Continue For
            If Txt2L(i) IsNot Nothing Then results = Regex.Split(Txt2L(i), "(""[^""]*"")|\s")

            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                Txtw(i - (i1F + 2), ii) = tt(ii)
            Next
        Next

        Dim it As Integer
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            If Txtw(i, 3) = "Top" Then
                it = it + 1
                General_Out_1_D(it, 1) = Txtw(i, 1)
                General_Out_1_D(it, 2) = Txtw(i, 2)
                General_Out_1_D(it, 3) = Txtw(i, 4)
                General_Out_1_D(it, 4) = Txtw(i, 5)
                General_Out_1_D(it, 5) = Txtw(i, 6)
                ' Tokens 7 and 8 are skipped, and tokens 9 to 11 fill columns 6 to 8.
                General_Out_1_D(it, 6) = Txtw(i, 9)
                General_Out_1_D(it, 7) = Txtw(i, 10)
                General_Out_1_D(it, 8) = Txtw(i, 11)
                If Etabs2013 Then
                    If Txtw(i + 1, 3) = "Bottom" Or Txtw(i + 1, 3) = "Bot" Then
                        General_Out_1_D(it, 9) = Txtw(i + 1, 4)
                        General_Out_1_D(it, 10) = Txtw(i + 1, 5)
                        General_Out_1_D(it, 11) = Txtw(i + 1, 6)
                        General_Out_1_D(it, 12) = Txtw(i + 1, 9)
                        General_Out_1_D(it, 13) = Txtw(i + 1, 10)
                        General_Out_1_D(it, 14) = Txtw(i + 1, 11)
                    End If
                Else
                    ' Bottom values come from tokens 2 to 4 and 7 to 9, two lower than the 2013
                    ' positions.
                    If Txtw(i + 1, 1) = "Bottom" Or Txtw(i + 1, 1) = "Bot" Then
                        General_Out_1_D(it, 9) = Txtw(i + 1, 2)
                        General_Out_1_D(it, 10) = Txtw(i + 1, 3)
                        General_Out_1_D(it, 11) = Txtw(i + 1, 4)
                        General_Out_1_D(it, 12) = Txtw(i + 1, 7)
                        General_Out_1_D(it, 13) = Txtw(i + 1, 8)
                        General_Out_1_D(it, 14) = Txtw(i + 1, 9)
                    End If

                End If

            End If

        Next

        ' Count of general design entries.
        nGeneral_Out_1_D = it

    End Sub

    ''' <summary>
    ''' Reads the general pier check table into General_Out_1_C and then runs Rebar_Def_wall. The
    ''' two layouts find the Bottom values in different ways.
    ''' </summary>
    Public Sub Shearwall_output_General_Check()
        Dim i, ii, mx As Integer
        Dim temp As String
        Dim tt(999) As String
        Dim results As Object = ""
        mx = 0
        For i = 0 To Ntxt2
            Application.DoEvents()
            results = Split(Txt2L(i))
            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                tt(ii) = temp
            Next
            If tt(1) = "ETABS" Then

                i1F = i
                results = Split(Txt2L(i + 2))
                ii = 0
                For Each temp In results
                    If temp = "" Then Continue For
                    ii = ii + 1
                    tt(ii) = temp
                Next


                ' Heading check with GENERAL at token 5 and CHECK at token 10.
                If tt(1) = "SUMMARY" And tt(2) = "OUTPUT" And tt(3) = "DATA" And tt(5) = "GENERAL" And tt(6) = "REINFORCING" And tt(7) = "PIER" And tt(8) = "SECTIONS" And tt(10) = "CHECK" Then
                    Exit For
                End If
            End If
        Next

        For i = i1F + 1 To Ntxt2
            Application.DoEvents()
            results = Split(Txt2L(i))
            For Each temp In results
                If temp = "ETABS" Then
                    i2E = i
                    GoTo L0
                End If
            Next
        Next
L0:
        For i = i1F + 2 To i2E - 1
            Application.DoEvents()
            If Txt2L(i) = "" Then Continue For
            If Txt2L(i) IsNot Nothing Then results = Regex.Split(Txt2L(i), "(""[^""]*"")|\s")

            ii = 0
            For Each temp In results
                If temp = "" Then Continue For
                ii = ii + 1
                If mx < ii Then mx = ii
                tt(ii) = temp.Trim(""""c)
                Txtw(i - (i1F + 2), ii) = tt(ii)
            Next
        Next

        Dim it As Integer
        For i = 1 To i2E - 1 - (i1F + 1)
            Application.DoEvents()
            ' In the 2013 layout every line carries its own label at token 3. A Bottom line fills
            ' columns 8 to 12 of the entry opened by the latest Top line, wherever it falls after
            ' it. A Bottom line before any Top writes to entry 0.
            If Etabs2013 Then
                If Txtw(i, 3) = "Top" Then
                    it = it + 1
                    General_Out_1_C(it, 1) = Txtw(i, 1)
                    General_Out_1_C(it, 2) = Txtw(i, 2)
                    General_Out_1_C(it, 3) = Txtw(i, 4)
                    General_Out_1_C(it, 4) = Txtw(i, 5)
                    General_Out_1_C(it, 5) = Txtw(i, 8)
                    General_Out_1_C(it, 6) = Txtw(i, 9)
                    General_Out_1_C(it, 7) = Txtw(i, 10)
                End If
                If Txtw(i, 3) = "Bottom" Or Txtw(i, 3) = "Bot" Then
                    General_Out_1_C(it, 8) = Txtw(i, 4)
                    General_Out_1_C(it, 9) = Txtw(i, 5)
                    General_Out_1_C(it, 10) = Txtw(i, 8)
                    General_Out_1_C(it, 11) = Txtw(i, 9)
                    General_Out_1_C(it, 12) = Txtw(i, 10)
                End If
            Else

                ' In the other layout the Top line is labelled at token 3 and the Bottom line at
                ' token 1.
                If Txtw(i, 3) = "Top" Then
                    it = it + 1
                    General_Out_1_C(it, 1) = Txtw(i, 1)
                    General_Out_1_C(it, 2) = Txtw(i, 2)
                    General_Out_1_C(it, 3) = Txtw(i, 4)
                    General_Out_1_C(it, 4) = Txtw(i, 5)
                    General_Out_1_C(it, 5) = Txtw(i, 8)
                    General_Out_1_C(it, 6) = Txtw(i, 9)
                    General_Out_1_C(it, 7) = Txtw(i, 10)
                    ' Looks up to four lines ahead for the Bottom line and uses the first one
                    ' found. If none appears within four lines, columns 8 to 12 are left as they
                    ' were.
                    If Txtw(i + 1, 1) = "Bottom" Or Txtw(i + 1, 1) = "Bot" Then
                        General_Out_1_C(it, 8) = Txtw(i + 1, 2)
                        General_Out_1_C(it, 9) = Txtw(i + 1, 3)
                        General_Out_1_C(it, 10) = Txtw(i + 1, 6)
                        General_Out_1_C(it, 11) = Txtw(i + 1, 7)
                        General_Out_1_C(it, 12) = Txtw(i + 1, 8)
                    ElseIf Txtw(i + 2, 1) = "Bottom" Or Txtw(i + 2, 1) = "Bot" Then
                        General_Out_1_C(it, 8) = Txtw(i + 2, 2)
                        General_Out_1_C(it, 9) = Txtw(i + 2, 3)
                        General_Out_1_C(it, 10) = Txtw(i + 2, 6)
                        General_Out_1_C(it, 11) = Txtw(i + 2, 7)
                        General_Out_1_C(it, 12) = Txtw(i + 2, 8)

                    ElseIf Txtw(i + 3, 1) = "Bottom" Or Txtw(i + 3, 1) = "Bot" Then
                        General_Out_1_C(it, 8) = Txtw(i + 3, 2)
                        General_Out_1_C(it, 9) = Txtw(i + 3, 3)
                        General_Out_1_C(it, 10) = Txtw(i + 3, 6)
                        General_Out_1_C(it, 11) = Txtw(i + 3, 7)
                        General_Out_1_C(it, 12) = Txtw(i + 3, 8)

                    ElseIf Txtw(i + 4, 1) = "Bottom" Or Txtw(i + 4, 1) = "Bot" Then
                        General_Out_1_C(it, 8) = Txtw(i + 4, 2)
                        General_Out_1_C(it, 9) = Txtw(i + 4, 3)
                        General_Out_1_C(it, 10) = Txtw(i + 4, 6)
                        General_Out_1_C(it, 11) = Txtw(i + 4, 7)
                        General_Out_1_C(it, 12) = Txtw(i + 4, 8)
                    End If
                End If

            End If


        Next
        nGeneral_Out_1_C = it
        ' Runs only after every general check entry is stored and counted.
        Rebar_Def_wall()

    End Sub
    ''' <summary>
    ''' Cleans up ShearWall in four passes. It clears duplicate pieces, compacts the table, joins
    ''' pieces that continue one another, and compacts again. nShearWall ends as the number of rows
    ''' left.
    ''' </summary>
    Public Sub merge_mesh()

        Dim i, ii, iit, iti As Integer

        ' Local scratch table for compaction, 100000 rows by 100 columns, of which columns 1 to 50
        ' are used. Unwritten cells are Nothing.
        Dim sumsw0(99999, 99) As String

        ' Duplicate pass. When another row has the same story, property, pier and all four end
        ' coordinates as row i, that row is cleared. For example, if rows 1 and 2 are the same,
        ' row 1 keeps its data and row 2 is cleared. A cleared row has an empty column 1.
        For i = 1 To nShearWall
            Application.DoEvents()
            For ii = 1 To nShearWall
                If i <> ii And
                        ShearWall(ii, 2) = ShearWall(i, 2) And
                        ShearWall(ii, 3) = ShearWall(i, 3) And
                        ShearWall(ii, 9) = ShearWall(i, 9) And
                        ShearWall(ii, 22) = ShearWall(i, 22) And
                        ShearWall(ii, 23) = ShearWall(i, 23) And
                        ShearWall(ii, 24) = ShearWall(i, 24) And
                        ShearWall(ii, 25) = ShearWall(i, 25) Then


                    For iti = 1 To 50
                        ShearWall(ii, iti) = ""
                    Next
                End If
            Next
        Next
        ' Copies rows with a non-empty column 1 into sumsw0 in their original order, so the kept
        ' rows end up packed from row 1.
        For i = 1 To nShearWall
            Application.DoEvents()
            If ShearWall(i, 1) <> "" Then
                iit = iit + 1
                For iti = 1 To 50
                    sumsw0(iit, iti) = ShearWall(i, iti)
                Next
            End If
        Next

        ' Copies back all nShearWall rows. Rows past the kept count receive whatever sumsw0 holds
        ' there.
        For i = 1 To nShearWall
            Application.DoEvents()
            For iti = 1 To 50
                ShearWall(i, iti) = sumsw0(i, iti)
            Next
        Next

        ' Resets the scratch rows to "" so the second compaction copies blanks, not leftovers,
        ' into rows past its count.
        For i = 1 To nShearWall
            Application.DoEvents()
            For iti = 1 To 50
                sumsw0(i, iti) = ""
            Next
        Next

        nShearWall = iit

        ' Logs the wall count after duplicates are removed and before pieces are joined.
        filepath1.ListLog.Items.Add("Number of shear walls:" + CStr(nShearWall))
        filepath1.ListLog.SelectedIndex = filepath1.ListLog.Items.Count - 1

        ' Join pass. With more than 2000 walls it exits at once and no pieces are joined.
        For i = 1 To nShearWall
            If nShearWall > 2000 Then Exit For
            Application.DoEvents()
            For ii = 1 To nShearWall

                ' When a ColumnLine row's columns 7 and 8 equal both wall i's end point and wall
                ' ii's start point, the GoTo skips all remaining candidates for wall i. A column
                ' at that point therefore stops wall i from growing further.
                For iti = 1 To nCol
                    Application.DoEvents()
                    If Val(ColumnLine(iti, 7)) = Val(ShearWall(i, 24)) And
                        Val(ColumnLine(iti, 8)) = Val(ShearWall(i, 25)) And
                        (Val(ColumnLine(iti, 7)) = Val(ShearWall(ii, 22)) And
                    Val(ColumnLine(iti, 8)) = Val(ShearWall(ii, 23))) Then
                        GoTo L0
                    End If
                Next

                ' The end-to-start test compares the coordinate text, so "5" and "5.0" do not meet
                ' here even though Val would treat them as equal.
                If ShearWall(i, 24) = ShearWall(ii, 22) And
                ShearWall(i, 25) = ShearWall(ii, 23) Then

                    ' Only pieces on the same story with the same property, both thickness values
                    ' and the same pier, that both keep X or both keep Y from start to end, are
                    ' joined. A change of pier, thickness or direction keeps the pieces apart.
                    If ShearWall(i, 2) = ShearWall(ii, 2) And
                            ShearWall(i, 3) = ShearWall(ii, 3) And
                            ShearWall(i, 6) = ShearWall(ii, 6) And
                            ShearWall(i, 7) = ShearWall(ii, 7) And
                            ShearWall(i, 9) = ShearWall(ii, 9) And
                            (Val(ShearWall(i, 22)) = Val(ShearWall(i, 24))) = (Val(ShearWall(ii, 22)) = Val(ShearWall(ii, 24))) And
                            (Val(ShearWall(i, 23)) = Val(ShearWall(i, 25))) = (Val(ShearWall(ii, 23)) = Val(ShearWall(ii, 25))) Then
                        ' Wall i takes over ii's end point and end grid labels, and ii is cleared.
                        ' Candidates are tried in one forward pass over ii, so the chain grows
                        ' only in row order. For example, with A (0→3), C (6→9) and B (3→6) stored
                        ' in that order, A absorbs B and ends at 6, but C is checked before that
                        ' and stays separate.
                        ShearWall(i, 24) = ShearWall(ii, 24)
                        ShearWall(i, 25) = ShearWall(ii, 25)
                        ShearWall(i, 28) = ShearWall(ii, 28)
                        ShearWall(i, 29) = ShearWall(ii, 29)
                        For iti = 1 To 50
                            ShearWall(ii, iti) = ""
                        Next

                    End If
                End If

            Next
L0:
        Next

        ' Second compaction, which squeezes out the rows cleared by joins. It starts from row 1 of
        ' the same scratch table.
        iit = 0

        For i = 1 To nShearWall
            Application.DoEvents()
            If ShearWall(i, 1) <> "" Then
                iit = iit + 1
                For iti = 1 To 50
                    sumsw0(iit, iti) = ShearWall(i, iti)
                Next
            End If
        Next

        For i = 1 To nShearWall
            Application.DoEvents()
            For iti = 1 To 50
                ShearWall(i, iti) = sumsw0(i, iti)
            Next
        Next

        ' Final wall count. Rows past it keep the blanks copied in from the reset scratch table.
        nShearWall = iit

    End Sub
#End Region


End Module
