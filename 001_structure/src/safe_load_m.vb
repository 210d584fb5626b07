' Reads a slab model database through one shared OleDbConnection into the module's String arrays,
' then merges slab design rows into top and bottom reinforcement segments. conection_to_db must
' run first to create con. s_safeload then calls the table readers in a fixed order. Each of them
' opens con, most choose between two possible table names with check_TableExists, copies rows from
' index 1 up, and closes con again. Later readers depend on earlier ones: point_to_coordinate
' searches S_PointCoordinates, and area rows are joined to slab assignments and slab properties.
' S_ConcSlabDesign2_top_sub and S_ConcSlabDesign2_Bot_sub are called separately and also read
' reinforcement options from safe_frmsafe.
Imports System.Data.OleDb
''' <summary>
''' Loads one exported slab model into module-level arrays. State persists between loads: arrays are
''' never cleared, and each count except the point-load count is set only while rows are read. A
''' table with no rows therefore leaves the previous count and data in place.
''' </summary>
Module safe_load_m

    ''' <summary>
    ''' Shared by every routine here. conection_to_db creates it and leaves it closed, and each
    ''' reader opens and closes it around its own query. OleDbConnection.Open throws on a connection
    ''' that is already open, so a reader that returns with con still open makes the next reader's
    ''' Open fail.
    ''' </summary>
    Dim con As OleDbConnection
    Dim dAdapt As OleDbDataAdapter
    Dim dSet As DataSet
    ''' <summary>
    ''' Row counts for the arrays below. Readers fill from index 1, so a count of n means rows 1 to
    ''' n hold the loaded data.
    ''' </summary>
    Public s_nReinforcingBarSizes As Integer
    Public s_nSlabprosolidslab As Integer
    Public S_nSlabProAssignments As Integer
    Public S_nLoadAssignPoint As Integer
    Public S_nGridLines As Integer
    Public S_nPointCoordinates As Integer
    Public S_nAreaGeneral As Integer
    ''' <summary>
    ''' The reader fills row 1 from the first table row: columns 1 to 3 take fields 0, 1 and 4, and
    ''' column 4 takes the concrete code found under either of two column names.
    ''' </summary>
    Public s_ProgramControl(1, 10) As String
    ''' <summary>
    ''' VB bounds are upper indices, so this holds rows 0 to 50; the reader pre-increments its index
    ''' and never writes row 0.
    ''' </summary>
    Public s_ReinforcingBarSizes(50, 10) As String
    Public s_Slabprosolidslab(20, 10) As String
    ''' <summary>
    ''' Column 1 is the area name the area readers match on, column 2 the property name matched
    ''' against s_Slabprosolidslab column 1, and column 3 the third field or "None".
    ''' </summary>
    Public S_SlabProAssignments(9999, 5) As String
    ''' <summary>
    ''' Columns 1 to 3 are the point name and fields 8 and 9 of a dead-load row; columns 4 and 5 are
    ''' that point's x and y from S_PointCoordinates, or 0 when the point is not listed.
    ''' </summary>
    Public S_LoadAssignPoint(9999, 5) As String
    ''' <summary>
    ''' Columns 1 to 5 are fields 0 to 4 of rows with a non-blank field 2, with the " (Cartesian)"
    ''' suffix removed from column 2.
    ''' </summary>
    Public S_GridLines(999, 10) As String
    ''' <summary>
    ''' Column 1 is the name point_to_coordinate searches for; columns 2 and 3 are x and y kept as
    ''' text and converted with Val on lookup.
    ''' </summary>
    Public S_PointCoordinates(9999, 5) As String
    ''' <summary>
    ''' Per area: 1 name, 2 a field or fixed type text, 3 another field, 4 and 5 the slab
    ''' assignment, 6 to 8 the matched slab property, 10 the vertex count. From 11 on, vertex v
    ''' stores x at 10 + 2v - 1 and y at 10 + 2v, so vertex 40, the highest handled, uses columns 89
    ''' and 90.
    ''' </summary>
    Public S_AreaGeneral(9999, 99) As String
    ''' <summary>
    ''' Columns 1 to 10 are copied from the design table. S_ConcSlabDesign2_top_sub later writes the
    ''' top excess area into column 11, and S_ConcSlabDesign2_Bot_sub writes the bottom excess into
    ''' column 12.
    ''' </summary>
    Public S_ConcSlabDesign(9999, 20) As String
    ''' <summary>
    ''' One segment per row: 1 strip name, 2 largest excess area, 4 and 5 start x and y, 6 and 7 end
    ''' x and y, 8 the design column 10 value, 9 the label. Row 0 can be written by the top routine,
    ''' which is why its clearing loop starts at 0.
    ''' </summary>
    Public S_ConcSlabDesign2_top(9999, 20) As String
    ''' <summary>
    ''' Same layout as the top array, except the largest excess is kept in column 3 and the label in
    ''' column 10.
    ''' </summary>
    Public S_ConcSlabDesign2_Bot(9999, 20) As String

    ''' <summary>
    ''' Builds con from db_path and opens it once, so a bad path or absent provider is reported here
    ''' before any reader runs, then closes it again.
    ''' </summary>
    Public Sub conection_to_db(ByVal db_path As String)
        Try
            con = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & db_path)
            con.Open()
        Catch ex As Exception
            ' Error number 5 gets a fixed message instead of the exception text; every other
            ' failure shows the full exception string.
            If Err.Number = 5 Then
                MsgBox("لطفا ابتدا فایل خواندن پایگاه داده اکسس را از آدرس زیر دانلود کنید: " & vbCrLf & "http://downloads.example/AccessDatabaseEngine")
            Else
                MsgBox(ex.ToString)
            End If

        End Try
        ' Leaves the connection closed, which every reader expects because each one calls con.Open
        ' itself.
        con.Close()

    End Sub
    ''' <summary>
    ''' The order is a dependency chain. S_PointCoordinates_sub runs before S_LoadAssignPoint_sub
    ''' and S_AreaGeneral_sub, which resolve point names. The assignment and slab-property readers
    ''' run before S_AreaGeneral_sub, which joins to them. Only the first three readers catch
    ''' errors, so an exception in any later one stops the remaining steps and reaches the caller.
    ''' </summary>
    Public Sub s_safeload()
        s_ProgramControl_sub()
        s_ReinforcingBarSizes_sub()
        s_Slabprosolidslab_sub()
        S_SlabProAssignments_sub()
        S_PointCoordinates_sub()

        S_LoadAssignPoint_sub()
        S_GridLines_sub()
        S_AreaGeneral_sub()
        ' Runs last and only loads design rows; the top and bottom segment routines are not called
        ' from here.
        S_ConcSlabDesign_sub()

    End Sub
    ''' <summary>
    ''' Finds a column by name rather than position, for tables whose field layout varies. The loop
    ''' compares each column name, trimmed of spaces, with col_name and sets columnNotFound to True
    ''' on a match. The value is then fetched through GetOrdinal and converted with CStr. The text
    ''' "null" comes back when no column matches, and callers test for that text.
    ''' </summary>
    Private Function Get_value_by_name(ByRef rdr As OleDbDataReader, col_name As String) As String
        Dim ordinal As Integer
        Dim columnNotFound As Boolean = False


        For iCol = 0 To rdr.FieldCount - 1
            ' Exact, case-sensitive comparison; only the column name is trimmed, not col_name.
            If rdr.GetName(iCol).Trim(" ") = col_name Then
                columnNotFound = True
                Exit For
            End If
        Next


        If columnNotFound Then
            ordinal = rdr.GetOrdinal(col_name)
            If ordinal >= 0 Then
                Return CStr(rdr.GetValue(ordinal))
            End If
        End If
        ' A text sentinel, not Nothing, so callers compare against it or store it as it stands.
        Return "null"
    End Function
    ''' <summary>
    ''' Compares every TABLE_NAME in the provider's "Tables" schema with tableName exactly.
    ''' GetSchema needs an open connection, so each caller checks while con is open.
    ''' </summary>
    Public Function check_TableExists(con As OleDbConnection, tableName As String) As Boolean
        Dim tableExists As Boolean = False
        Dim dt As DataTable = con.GetSchema("Tables")
        For Each row As DataRow In dt.Rows
            ' Check if the table name is equal to the specified table name
            If row("TABLE_NAME").ToString() = tableName Then
                tableExists = True
                Exit For
            End If
        Next
        Return tableExists


    End Function
    ''' <summary>
    ''' Fills s_ProgramControl from [Program Control] and checks radio_safe8 when the first field
    ''' matches the literal tested below. That radio later switches S_AreaGeneral_sub to vertex
    ''' cells holding "x,y" text.
    ''' </summary>
    Public Sub s_ProgramControl_sub()
        ' Lineassignm1.dorvonor_soft runs only when Lbl1 shows exactly this text, and before any
        ' database access.
        If frmA.Lbl1.Text = "ECD Serial :" Then
            Lineassignm1.dorvonor_soft()
        End If

        Try

            '    '-------------------
            Dim cmd As New OleDbCommand
            Dim rdr As OleDbDataReader = Nothing
            Dim index_1 As Integer
            cmd.Connection = con
            con.Open()
            cmd.CommandText = "SELECT *  FROM [Program Control]"
            rdr = cmd.ExecuteReader()


            While rdr.Read = True
                index_1 += 1
                ' GetValue returns Object, so this Trim is late-bound and needs a text cell. A
                ' null cell raises an error that the Catch shows in a message box.
                s_ProgramControl(index_1, 1) = rdr.GetValue(0).Trim(" ")
                s_ProgramControl(index_1, 2) = rdr.GetValue(1).Trim(" ")
                s_ProgramControl(index_1, 3) = rdr.GetValue(4).Trim(" ")
                ' The code column appears under either of two names: ConcCode is tried first, and
                ' ConcSlbCode only when the first lookup returns the "null" sentinel.
                s_ProgramControl(index_1, 4) = Get_value_by_name(rdr, "ConcCode")
                If s_ProgramControl(index_1, 4) = "null" Then
                    s_ProgramControl(index_1, 4) = Get_value_by_name(rdr, "ConcSlbCode")
                End If
            End While
            con.Close()

            ' On a first load with an empty table this element is still Nothing, and Trim raises
            ' an error that the Catch reports.
            If s_ProgramControl(1, 1).Trim(" ") = "SAFE ECD" Then
                ' The radio is only ever checked here, never cleared, so any other value leaves it
                ' as the form already had it.
                safe_frmsafe.radio_safe8.Checked = True
            End If

        Catch ex As Exception
            MsgBox(Err.Description)
            ' Closing in the Catch keeps the next reader's con.Open from failing when an error
            ' stops this one partway.
            con.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Copies fields 0 to 2 of each bar-size row as text; ToString turns null cells into empty text
    ''' instead of failing. Errors, including more than 50 rows, end in the Catch.
    ''' </summary>
    Public Sub s_ReinforcingBarSizes_sub()
        Try

            '------------------
            Dim cmd As New OleDbCommand
            Dim rdr As OleDbDataReader = Nothing
            Dim index_1 As Integer
            cmd.Connection = con
            con.Open()
            cmd.CommandText = "SELECT *  FROM [Reinforcing Bar Sizes]"
            rdr = cmd.ExecuteReader()
            While rdr.Read = True
                index_1 += 1
                s_nReinforcingBarSizes = index_1
                s_ReinforcingBarSizes(index_1, 1) = rdr.GetValue(0).ToString.Trim(" ")
                s_ReinforcingBarSizes(index_1, 2) = rdr.GetValue(1).ToString.Trim(" ")
                s_ReinforcingBarSizes(index_1, 3) = rdr.GetValue(2).ToString.Trim(" ")
            End While
            con.Close()
            '-------------------

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Reads slab properties from whichever of two tables exists, preferring the first name. Both
    ''' layouts keep the name in field 0, but the three values sit in fields 1 to 3 in the first and
    ''' in fields 2 to 4 in the second.
    ''' </summary>
    Public Sub s_Slabprosolidslab_sub()
        Try
            '-------------------
            Dim cmd As New OleDbCommand
            Dim rdr As OleDbDataReader = Nothing
            Dim index_1 As Integer
            cmd.Connection = con
            con.Open()


            Dim table_name = "Slab Properties 02 - Solid Slabs"
            Dim table_exists As Boolean = check_TableExists(con, table_name)


            Dim other_table_name = "Slab Property Definitions"
            Dim other_table_exists As Boolean = check_TableExists(con, other_table_name)

            ' When neither table exists this stays empty, the query names "[]" and fails, and the
            ' Catch reports it.
            Dim found_table_name As Object = ""
            If table_exists Then
                found_table_name = table_name
            ElseIf other_table_exists Then
                found_table_name = other_table_name
            End If

            cmd.CommandText = "SELECT *  FROM [" & found_table_name & "]"

            rdr = cmd.ExecuteReader()
            While rdr.Read = True
                index_1 += 1
                s_nSlabprosolidslab = index_1
                ' table_exists is tested again per row so the column mapping matches the table
                ' chosen for the query.
                If table_exists = True Then
                    s_Slabprosolidslab(index_1, 1) = rdr.GetValue(0).Trim(" ")
                    s_Slabprosolidslab(index_1, 2) = rdr.GetValue(1).Trim(" ")
                    s_Slabprosolidslab(index_1, 3) = rdr.GetValue(2).Trim(" ")
                    s_Slabprosolidslab(index_1, 4) = rdr.GetValue(3).ToString.Trim(" ")
                ElseIf other_table_exists = True Then
                    s_Slabprosolidslab(index_1, 1) = rdr.GetValue(0).Trim(" ")
                    s_Slabprosolidslab(index_1, 2) = rdr.GetValue(2).Trim(" ")
                    s_Slabprosolidslab(index_1, 3) = rdr.GetValue(3).Trim(" ")
                    s_Slabprosolidslab(index_1, 4) = rdr.GetValue(4).ToString.Trim(" ")

                End If

            End While
            con.Close()
            '-------------------
        Catch ex As Exception
            MsgBox(Err.Description)
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try block: a missing table, which leaves the query naming "[]", or a null cell read
    ''' with the late-bound Trim raises an error that reaches s_safeload's caller.
    ''' </summary>
    Public Sub S_SlabProAssignments_sub()
        '==============================================
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader = Nothing
        Dim index_1 As Integer
        cmd.Connection = con
        con.Open()

        Dim table_name = "Slab Property Assignments"
        Dim table_exists As Boolean = check_TableExists(con, table_name)
        Dim other_table_name = "Area Assignments - Section Properties"
        Dim other_table_exists As Boolean = check_TableExists(con, other_table_name)
        Dim found_table_name As Object = ""
        If table_exists Then
            found_table_name = table_name
        ElseIf other_table_exists Then
            found_table_name = other_table_name
        End If
        cmd.CommandText = "SELECT *  FROM [" & found_table_name & "]"
        rdr = cmd.ExecuteReader()

        While rdr.Read = True
            index_1 += 1
            S_nSlabProAssignments = index_1
            S_SlabProAssignments(index_1, 1) = rdr.GetValue(0).Trim(" ")
            S_SlabProAssignments(index_1, 2) = rdr.GetValue(1).Trim(" ")
            ' A two-column table has no third value, so column 3 gets the text "None".
            If rdr.FieldCount = 2 Then
                S_SlabProAssignments(index_1, 3) = "None"
            Else
                S_SlabProAssignments(index_1, 3) = rdr.GetValue(2).Trim(" ")
            End If

        End While

        con.Close()


        '==============================================
    End Sub

    ''' <summary>
    ''' Keeps only rows whose field 1 contains DEAD in any letter case, for example "Dead" or
    ''' "SDEAD", and packs them densely from row 1, so skipped rows take no index.
    ''' </summary>
    Public Sub S_LoadAssignPoint_sub()
        '==============================================
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader = Nothing
        Dim index_1 As Integer
        cmd.Connection = con
        con.Open()

        Dim table_name = "Load Assignments - Point Loads"
        Dim table_exists As Boolean = check_TableExists(con, table_name)
        Dim other_table_name = "Joint Loads Assignments - Force"
        Dim other_table_exists As Boolean = check_TableExists(con, other_table_name)
        Dim found_table_name As Object = ""
        If table_exists Then
            found_table_name = table_name
        ElseIf other_table_exists Then
            found_table_name = other_table_name
        End If

        ' With neither table present nothing is read, and the earlier points and count stay as
        ' they were.
        If found_table_name = "" Then
            Console.WriteLine("table_name is empty")
            con.Close()


        Else

            cmd.CommandText = "SELECT *  FROM [" & found_table_name & "]"
            rdr = cmd.ExecuteReader()

            While rdr.Read = True

                If rdr.GetValue(1).ToString.Trim(" ").ToUpper.Contains("DEAD") = True Then

                    index_1 += 1
                    S_nLoadAssignPoint = index_1
                    S_LoadAssignPoint(index_1, 1) = rdr.GetValue(0).Trim(" ")
                    ' ToString keeps null cells in fields 8 and 9 as empty text rather than
                    ' raising an error.
                    S_LoadAssignPoint(index_1, 2) = rdr.GetValue(8).ToString.Trim(" ")
                    S_LoadAssignPoint(index_1, 3) = rdr.GetValue(9).ToString.Trim(" ")
                    ' Relies on S_PointCoordinates being loaded first; an unknown point name gives
                    ' 0 for both x and y.
                    S_LoadAssignPoint(index_1, 4) = point_to_coordinate(S_LoadAssignPoint(index_1, 1), "x")
                    S_LoadAssignPoint(index_1, 5) = point_to_coordinate(S_LoadAssignPoint(index_1, 1), "y")


                End If


            End While
            S_nLoadAssignPoint = index_1
            con.Close()
        End If



    End Sub
    ''' <summary>
    ''' Rows with a blank field 2 are skipped without taking a row index, so S_nGridLines counts
    ''' only kept rows.
    ''' </summary>
    Public Sub S_GridLines_sub()
        '==============================================
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader = Nothing
        Dim index_1 As Integer
        cmd.Connection = con
        con.Open()


        Dim table_name = "Grid Lines"
        Dim table_exists As Boolean = check_TableExists(con, table_name)
        Dim other_table_name = "Grid Definitions - Grid Lines"
        Dim other_table_exists As Boolean = check_TableExists(con, other_table_name)
        Dim found_table_name As Object = ""
        If table_exists Then
            found_table_name = table_name
        ElseIf other_table_exists Then
            found_table_name = other_table_name
        End If


        cmd.CommandText = "SELECT *  FROM [" & found_table_name & "]"
        rdr = cmd.ExecuteReader()

        While rdr.Read = True

            If rdr.GetValue(2).ToString.Trim(" ") <> "" Then

                index_1 += 1
                S_nGridLines = index_1
                S_GridLines(index_1, 1) = rdr.GetValue(0).Trim(" ")
                ' Example: a field of "X (Cartesian)" is stored as "X".
                S_GridLines(index_1, 2) = rdr.GetValue(1).Trim(" ").Replace(" (Cartesian)", "")
                S_GridLines(index_1, 3) = rdr.GetValue(2).ToString.Trim(" ")
                S_GridLines(index_1, 4) = rdr.GetValue(3).ToString.Trim(" ")
                ' ToString turns a null cell into "", so column 5 is written only for non-empty
                ' cells; otherwise it keeps whatever an earlier load left in that row.
                If rdr.GetValue(4).ToString <> "" Then
                    S_GridLines(index_1, 5) = CStr(rdr.GetValue(4).Trim(" "))
                End If
            End If


        End While
        con.Close()

        '==============================================
    End Sub
    ''' <summary>
    ''' The first layout holds x and y in fields 1 and 2, the second in fields 3 and 4. Both are
    ''' kept as text, and point_to_coordinate converts them with Val when a name is looked up.
    ''' </summary>
    Public Sub S_PointCoordinates_sub()
        '==============================================
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader = Nothing
        Dim index_1 As Integer
        cmd.Connection = con
        con.Open()

        Dim table_name = "Object Geometry - Point Coordinates"
        Dim table_exists As Boolean = check_TableExists(con, table_name)
        Dim other_table_name = "Point Object Connectivity"
        Dim other_table_exists As Boolean = check_TableExists(con, other_table_name)
        Dim found_table_name As Object = ""
        If table_exists Then
            found_table_name = table_name
        ElseIf other_table_exists Then
            found_table_name = other_table_name
        End If
        cmd.CommandText = "SELECT *  FROM [" & found_table_name & "]"
        rdr = cmd.ExecuteReader()

        While rdr.Read = True
            index_1 += 1
            S_nPointCoordinates = index_1
            If table_exists Then
                S_PointCoordinates(index_1, 1) = rdr.GetValue(0).Trim(" ")
                S_PointCoordinates(index_1, 2) = rdr.GetValue(1).ToString.Trim(" ")
                S_PointCoordinates(index_1, 3) = rdr.GetValue(2).ToString.Trim(" ")
            ElseIf other_table_exists Then
                S_PointCoordinates(index_1, 1) = rdr.GetValue(0).Trim(" ")
                S_PointCoordinates(index_1, 2) = rdr.GetValue(3).ToString.Trim(" ")
                S_PointCoordinates(index_1, 3) = rdr.GetValue(4).ToString.Trim(" ")
            End If


        End While
        con.Close()

        '==============================================
    End Sub
    ''' <summary>
    ''' Builds one S_AreaGeneral row from the first row of each area record and adds further
    ''' vertices from its continuation rows. When only "Floor Object Connectivity" exists, the work
    ''' goes to the two v20 routines instead.
    ''' </summary>
    Public Sub S_AreaGeneral_sub()
        '==============================================
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader = Nothing
        Dim index_1 As Integer
        cmd.Connection = con
        con.Open()

        Dim table_name = "Object Geometry - Areas 01 - General"
        Dim table_exists As Boolean = check_TableExists(con, table_name)
        Dim other_table_name = "Floor Object Connectivity"
        Dim other_table_exists As Boolean = check_TableExists(con, other_table_name)
        Dim found_table_name As Object = ""
        If table_exists Then
            found_table_name = table_name
        ElseIf other_table_exists Then
            ' Both routines use the connection opened above without opening it themselves, and
            ' S_AreaGeneral_sub_v20_Null_Area closes it. The order matters because the null-area
            ' routine appends after the count the floor routine leaves.
            Call S_AreaGeneral_sub_v20_floor()
            Call S_AreaGeneral_sub_v20_Null_Area()
            ' Skips the query below, which would otherwise name an empty table.
            Exit Sub
        End If

        cmd.CommandText = "SELECT *  FROM [" & found_table_name & "]"
        rdr = cmd.ExecuteReader()

        ' Declared outside the row loop so the value a For loop leaves carries into the next row,
        ' where the continuation branches test it.
        Dim vertex As Integer
        While rdr.Read = True
            Dim point_column As Integer
            ' A non-blank field 1, the vertex count, marks the first row of an area; rows where it
            ' is blank or null go to the continuation handling further down.
            If rdr.GetValue(1).ToString.Trim(" ") <> "" Then
                index_1 += 1
                S_nAreaGeneral = index_1
                ' In this layout fields 8 and 7 fill columns 2 and 3.
                S_AreaGeneral(index_1, 1) = rdr.GetValue(0).Trim(" ")
                S_AreaGeneral(index_1, 2) = rdr.GetValue(8).ToString.Trim(" ")
                S_AreaGeneral(index_1, 3) = rdr.GetValue(7).ToString.Trim(" ")
                ' Example: a field 1 of " 6 " becomes 6 and is stored as the text "6"; later code
                ' reads it back with Val.
                S_AreaGeneral(index_1, 10) = Val(rdr.GetValue(1).ToString.Trim(" "))

                ' Takes the first assignment whose area name matches; with no match, columns 4 and
                ' 5 keep whatever that row held before.
                For index9 = 1 To S_nSlabProAssignments
                    If S_SlabProAssignments(index9, 1) = S_AreaGeneral(index_1, 1) Then
                        S_AreaGeneral(index_1, 4) = S_SlabProAssignments(index9, 2)
                        S_AreaGeneral(index_1, 5) = S_SlabProAssignments(index9, 3)
                        Exit For
                    End If
                Next

                ' Joins through the property name just copied into column 4, so this loop depends
                ' on the one before it.
                For index8 = 1 To s_nSlabprosolidslab
                    If s_Slabprosolidslab(index8, 1) = S_AreaGeneral(index_1, 4) Then
                        S_AreaGeneral(index_1, 6) = s_Slabprosolidslab(index8, 2)
                        S_AreaGeneral(index_1, 7) = s_Slabprosolidslab(index8, 3)
                        S_AreaGeneral(index_1, 8) = s_Slabprosolidslab(index8, 4)

                        Exit For
                    End If
                Next

                ' The checked radio decides the cell format. Under radio_safe14, cells hold point
                ' names resolved through point_to_coordinate; under radio_safe8, cells hold "x,y"
                ' text. With neither checked, the row gets no coordinates, and continuation rows
                ' are ignored too.
                If safe_frmsafe.radio_safe14.Checked = True Then
                    ' The first row is read for at most four vertices; larger counts take four
                    ' here and leave the rest to continuation rows.
                    If Val(S_AreaGeneral(index_1, 10)) <= 4 Then
                        point_column = 0
                        For vertex = 1 To Val(S_AreaGeneral(index_1, 10))
                            point_column += 1
                            ' In this format point names sit in columns 2 to 5, hence point_column +
                            ' 1. Example: with a count of 6, vertices 1 to 4 fill fields 11 to 18,
                            ' and the loop leaves vertex at 5 for the next row.
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column + 1), "x")
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column + 1), "y")
                        Next
                    Else
                        point_column = 0
                        For vertex = 1 To 4

                            point_column += 1
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column + 1), "x")
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column + 1), "y")
                        Next
                    End If

                ElseIf safe_frmsafe.radio_safe8.Checked = True Then
                    ' Same vertex ranges as the radio_safe14 branch, but each cell is split into x
                    ' and y text instead of looked up by name.
                    If Val(S_AreaGeneral(index_1, 10)) <= 4 Then
                        point_column = 0
                        For vertex = 1 To Val(S_AreaGeneral(index_1, 10))
                            point_column += 1
                            ' The text is split at its first comma. Example: "12.5,3" gives InStr
                            ' 5, value1 = Substring(0, 4) = "12.5" and value2 = Substring(5) =
                            ' "3". A cell without a comma makes InStr return 0, and Substring(0,
                            ' -1) then raises an error that nothing here catches.
                            Dim strr As String = rdr.GetValue(point_column + 1).trim(" ")
                            Dim StartIndex As Integer
                            Dim Search_Text As String
                            Dim value1 As String
                            Dim value2 As String
                            Search_Text = ","
                            StartIndex = InStr(strr, Search_Text)
                            value1 = strr.Substring(0, StartIndex - 1)
                            value2 = strr.Substring(StartIndex + Search_Text.Length - 1)
                            ' Stored as the split text, whereas the radio_safe14 path stores the
                            ' numbers returned by point_to_coordinate.
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = value1
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = value2
                        Next
                    Else
                        point_column = 0
                        For vertex = 1 To 4
                            point_column += 1
                            Dim strr As String = rdr.GetValue(point_column + 1).trim(" ")
                            Dim StartIndex As Integer
                            Dim Search_Text As String
                            Dim value1 As String
                            Dim value2 As String
                            Search_Text = ","
                            StartIndex = InStr(strr, Search_Text)
                            value1 = strr.Substring(0, StartIndex - 1)
                            value2 = strr.Substring(StartIndex + Search_Text.Length - 1)
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = value1
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = value2

                        Next
                    End If
                End If

            End If

            ' Continuation rows write into index_1, the most recent area. They are matched by
            ' vertex values 5, 9, ... 37, so up to 40 vertices are supported.
            If safe_frmsafe.radio_safe14.Checked = True Then
                ' In this format a continuation row has a null field 1. A blank but non-null field
                ' 1 is neither a first row nor a continuation, so such a row is passed over.
                If rdr.IsDBNull(1) = True Then
                    ' Example: a six-vertex area leaves 5 after its first row. This row fills
                    ' vertices 5 and 6, stops at the first null cell and leaves vertex at 7. Any
                    ' further continuation row then matches no branch. An area with four or fewer
                    ' vertices also leaves a value that matches no branch.
                    If vertex = 5 Then
                        point_column = 0
                        For vertex = 5 To 8
                            point_column += 1
                            ' Stops at the first null cell, so a partly filled row ends the area's
                            ' vertices there and leaves vertex below the next branch start.
                            If rdr.IsDBNull(point_column + 1) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column + 1), "x")
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column + 1), "y")
                        Next

                    ElseIf vertex = 9 Then
                        point_column = 0
                        For vertex = 9 To 12
                            point_column += 1
                            If rdr.IsDBNull(point_column + 1) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column + 1), "x")
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column + 1), "y")
                        Next

                    ElseIf vertex = 13 Then
                        point_column = 0
                        For vertex = 13 To 16
                            point_column += 1
                            If rdr.IsDBNull(point_column + 1) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column + 1), "x")
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column + 1), "y")
                        Next

                    ElseIf vertex = 17 Then
                        point_column = 0
                        For vertex = 17 To 20
                            point_column += 1
                            If rdr.IsDBNull(point_column + 1) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column + 1), "x")
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column + 1), "y")
                        Next

                    ElseIf vertex = 21 Then
                        point_column = 0
                        For vertex = 21 To 24
                            point_column += 1
                            If rdr.IsDBNull(point_column + 1) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column + 1), "x")
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column + 1), "y")
                        Next

                    ElseIf vertex = 25 Then
                        point_column = 0
                        For vertex = 25 To 28
                            point_column += 1
                            If rdr.IsDBNull(point_column + 1) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column + 1), "x")
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column + 1), "y")
                        Next

                    ElseIf vertex = 29 Then
                        point_column = 0
                        For vertex = 29 To 32
                            point_column += 1
                            If rdr.IsDBNull(point_column + 1) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column + 1), "x")
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column + 1), "y")
                        Next

                    ElseIf vertex = 33 Then
                        point_column = 0
                        For vertex = 33 To 36
                            point_column += 1
                            If rdr.IsDBNull(point_column + 1) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column + 1), "x")
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column + 1), "y")
                        Next

                    ElseIf vertex = 37 Then
                        point_column = 0
                        ' A full pass here leaves vertex at 41, which no branch matches, so later
                        ' continuation rows of the same area add nothing.
                        For vertex = 37 To 40
                            point_column += 1
                            If rdr.IsDBNull(point_column + 1) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column + 1), "x")
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column + 1), "y")
                        Next

                    End If
                Else
                End If
            ElseIf safe_frmsafe.radio_safe8.Checked = True Then
                ' This format tests blank text instead of IsDBNull, so a null and an empty field 1
                ' are treated the same.
                If rdr.GetValue(1).ToString.Trim(" ") = "" Then
                    If vertex = 5 Then
                        point_column = 0
                        For vertex = 5 To 8
                            point_column += 1
                            ' Blank or null cells stop the loop before the comma split, which
                            ' would fail on an empty string.
                            If rdr.GetValue(point_column + 1).ToString.Trim(" ") = "" Then
                                Exit For
                            End If
                            Dim strr As String = rdr.GetValue(point_column + 1).trim(" ")
                            Dim StartIndex As Integer
                            Dim Search_Text As String
                            Dim value1 As String
                            Dim value2 As String
                            Search_Text = ","
                            StartIndex = InStr(strr, Search_Text)
                            value1 = strr.Substring(0, StartIndex - 1)
                            value2 = strr.Substring(StartIndex + Search_Text.Length - 1)
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = value1
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = value2
                        Next

                    ElseIf vertex = 9 Then
                        point_column = 0
                        For vertex = 9 To 12
                            point_column += 1
                            If rdr.GetValue(point_column + 1).ToString.Trim(" ") = "" Then
                                Exit For
                            End If
                            Dim strr As String = rdr.GetValue(point_column + 1).trim(" ")
                            Dim StartIndex As Integer
                            Dim Search_Text As String
                            Dim value1 As String
                            Dim value2 As String
                            Search_Text = ","
                            StartIndex = InStr(strr, Search_Text)
                            value1 = strr.Substring(0, StartIndex - 1)
                            value2 = strr.Substring(StartIndex + Search_Text.Length - 1)
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = value1
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = value2
                        Next

                    ElseIf vertex = 13 Then
                        point_column = 0
                        For vertex = 13 To 16
                            point_column += 1
                            If rdr.GetValue(point_column + 1).ToString.Trim(" ") = "" Then
                                Exit For
                            End If
                            Dim strr As String = rdr.GetValue(point_column + 1).trim(" ")
                            Dim StartIndex As Integer
                            Dim Search_Text As String
                            Dim value1 As String
                            Dim value2 As String
                            Search_Text = ","
                            StartIndex = InStr(strr, Search_Text)
                            value1 = strr.Substring(0, StartIndex - 1)
                            value2 = strr.Substring(StartIndex + Search_Text.Length - 1)
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = value1
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = value2
                        Next

                    ElseIf vertex = 17 Then
                        point_column = 0
                        For vertex = 17 To 20
                            point_column += 1
                            If rdr.GetValue(point_column + 1).ToString.Trim(" ") = "" Then
                                Exit For
                            End If
                            Dim strr As String = rdr.GetValue(point_column + 1).trim(" ")
                            Dim StartIndex As Integer
                            Dim Search_Text As String
                            Dim value1 As String
                            Dim value2 As String
                            Search_Text = ","
                            StartIndex = InStr(strr, Search_Text)
                            value1 = strr.Substring(0, StartIndex - 1)
                            value2 = strr.Substring(StartIndex + Search_Text.Length - 1)
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = value1
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = value2
                        Next

                    ElseIf vertex = 21 Then
                        point_column = 0
                        For vertex = 21 To 24
                            point_column += 1
                            If rdr.GetValue(point_column + 1).ToString.Trim(" ") = "" Then
                                Exit For
                            End If
                            Dim strr As String = rdr.GetValue(point_column + 1).trim(" ")
                            Dim StartIndex As Integer
                            Dim Search_Text As String
                            Dim value1 As String
                            Dim value2 As String
                            Search_Text = ","
                            StartIndex = InStr(strr, Search_Text)
                            value1 = strr.Substring(0, StartIndex - 1)
                            value2 = strr.Substring(StartIndex + Search_Text.Length - 1)
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = value1
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = value2
                        Next

                    ElseIf vertex = 25 Then
                        point_column = 0
                        For vertex = 25 To 28
                            point_column += 1
                            If rdr.GetValue(point_column + 1).ToString.Trim(" ") = "" Then
                                Exit For
                            End If
                            Dim strr As String = rdr.GetValue(point_column + 1).trim(" ")
                            Dim StartIndex As Integer
                            Dim Search_Text As String
                            Dim value1 As String
                            Dim value2 As String
                            Search_Text = ","
                            StartIndex = InStr(strr, Search_Text)
                            value1 = strr.Substring(0, StartIndex - 1)
                            value2 = strr.Substring(StartIndex + Search_Text.Length - 1)
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = value1
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = value2
                        Next

                    ElseIf vertex = 29 Then
                        point_column = 0
                        For vertex = 29 To 32
                            point_column += 1
                            If rdr.GetValue(point_column + 1).ToString.Trim(" ") = "" Then
                                Exit For
                            End If
                            Dim strr As String = rdr.GetValue(point_column + 1).trim(" ")
                            Dim StartIndex As Integer
                            Dim Search_Text As String
                            Dim value1 As String
                            Dim value2 As String
                            Search_Text = ","
                            StartIndex = InStr(strr, Search_Text)
                            value1 = strr.Substring(0, StartIndex - 1)
                            value2 = strr.Substring(StartIndex + Search_Text.Length - 1)
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = value1
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = value2
                        Next

                    ElseIf vertex = 33 Then
                        point_column = 0
                        For vertex = 33 To 36
                            point_column += 1
                            If rdr.GetValue(point_column + 1).ToString.Trim(" ") = "" Then
                                Exit For
                            End If
                            Dim strr As String = rdr.GetValue(point_column + 1).trim(" ")
                            Dim StartIndex As Integer
                            Dim Search_Text As String
                            Dim value1 As String
                            Dim value2 As String
                            Search_Text = ","
                            StartIndex = InStr(strr, Search_Text)
                            value1 = strr.Substring(0, StartIndex - 1)
                            value2 = strr.Substring(StartIndex + Search_Text.Length - 1)
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = value1
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = value2
                        Next

                    ElseIf vertex = 37 Then
                        point_column = 0
                        ' The last branch in this chain also ends at vertex 40; any row after it
                        ' leaves the area unchanged.
                        For vertex = 37 To 40
                            point_column += 1
                            If rdr.GetValue(point_column + 1).ToString.Trim(" ") = "" Then
                                Exit For
                            End If
                            Dim strr As String = rdr.GetValue(point_column + 1).trim(" ")
                            Dim StartIndex As Integer
                            Dim Search_Text As String
                            Dim value1 As String
                            Dim value2 As String
                            Search_Text = ","
                            StartIndex = InStr(strr, Search_Text)
                            value1 = strr.Substring(0, StartIndex - 1)
                            value2 = strr.Substring(StartIndex + Search_Text.Length - 1)
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = value1
                            S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = value2
                        Next

                    End If
                Else
                End If
            End If
        End While
        ' Closes con, which this routine opened; the early exit above leaves the closing to
        ' S_AreaGeneral_sub_v20_Null_Area instead.
        con.Close()


    End Sub

    ''' <summary>
    ''' Reads "Floor Object Connectivity" in two passes over the same query. The first pass totals,
    ''' per area name, the non-blank point cells in fields 1 to 4 across all of that area's rows.
    ''' The second pass fills S_AreaGeneral from row 1, using those totals as vertex counts. Cells
    ''' are always resolved through point_to_coordinate, whatever radio is checked.
    ''' </summary>
    Public Sub S_AreaGeneral_sub_v20_floor()
        '==============================================
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader = Nothing
        Dim index_1 As Integer

        ' Uses con as S_AreaGeneral_sub left it, open. The table is not checked here because the
        ' caller has already found it.
        cmd.Connection = con



        Dim other_table_name As Object = "Floor Object Connectivity"
        cmd.CommandText = "SELECT *  FROM [" & other_table_name & "]"
        rdr = cmd.ExecuteReader()
        Dim vertex As Integer

        Dim point_column As Integer
        ' Keys are area names and values are running vertex totals. Example: an area "F1" with one
        ' row of 4 point names and a continuation row of 2 ends at 6.
        Dim ds As New Dictionary(Of String, Integer)()

        While rdr.Read = True
            Dim str As String = ""
            Dim ccc As Integer = 0
            str = rdr.GetValue(0).Trim(" ")
            ' Totals are found by name rather than by position, so an area's rows are summed
            ' wherever they appear in the table.
            If ds.ContainsKey(str) Then
                ccc = ds(str)
            Else
                ds.Add(str, ccc) ' Add name and occurrence.
            End If
            For iii = 1 To 4
                If rdr.GetValue(iii).ToString.TRIM(" ") <> "" Then ccc += 1
            Next
            ds(str) = ccc
        End While
        rdr.Close()
        ' A data reader only moves forward, so the query is executed again to read the rows a
        ' second time.
        rdr = cmd.ExecuteReader

        While rdr.Read = True
            ' A non-blank column 6 starts a new area. Point names are in columns 1 to 4, so
            ' point_column is used without an offset.
            If rdr.GetValue(6).ToString.TRIM(" ") <> "" Then

                ' index_1 starts at 0, so floor areas overwrite S_AreaGeneral from row 1 whatever
                ' an earlier load stored.
                index_1 += 1
                S_nAreaGeneral = index_1
                S_AreaGeneral(index_1, 1) = rdr.GetValue(0).Trim(" ")
                ' Column 2 gets fixed type text instead of a field, and column 3 takes field 6.
                S_AreaGeneral(index_1, 2) = "Floor Object"
                S_AreaGeneral(index_1, 3) = rdr.GetValue(6).ToString.TRIM(" ")
                ' The vertex count comes from the first-pass total, not from a field of this row.
                S_AreaGeneral(index_1, 10) = ds(rdr.GetValue(0).Trim(" "))
                For index9 = 1 To S_nSlabProAssignments
                    If S_SlabProAssignments(index9, 1) = S_AreaGeneral(index_1, 1) Then
                        S_AreaGeneral(index_1, 4) = S_SlabProAssignments(index9, 2)
                        S_AreaGeneral(index_1, 5) = S_SlabProAssignments(index9, 3)
                        Exit For
                    End If
                Next
                For index8 = 1 To s_nSlabprosolidslab
                    If s_Slabprosolidslab(index8, 1) = S_AreaGeneral(index_1, 4) Then
                        S_AreaGeneral(index_1, 6) = s_Slabprosolidslab(index8, 2)
                        S_AreaGeneral(index_1, 7) = s_Slabprosolidslab(index8, 3)
                        S_AreaGeneral(index_1, 8) = s_Slabprosolidslab(index8, 4)
                        Exit For
                    End If
                Next
                If Val(S_AreaGeneral(index_1, 10)) <= 4 Then
                    point_column = 0
                    For vertex = 1 To Val(S_AreaGeneral(index_1, 10))
                        point_column += 1
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                    Next
                Else
                    point_column = 0
                    For vertex = 1 To 4
                        point_column += 1
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                    Next
                End If

            End If
            ' A null column 6 marks a continuation row. The same carried-over vertex scheme
            ' applies as in S_AreaGeneral_sub.
            If rdr.IsDBNull(6) = True Then
                If vertex = 5 Then
                    point_column = 0
                    For vertex = 5 To 8
                        point_column += 1
                        ' A continuation row stops at its first null point cell, leaving vertex at
                        ' the value the chain tests on the next row.
                        If rdr.IsDBNull(point_column) = True Then
                            Exit For
                        End If
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                    Next

                ElseIf vertex = 9 Then
                    point_column = 0
                    For vertex = 9 To 12
                        point_column += 1
                        If rdr.IsDBNull(point_column) = True Then
                            Exit For
                        End If
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                    Next

                ElseIf vertex = 13 Then
                    point_column = 0
                    For vertex = 13 To 16
                        point_column += 1
                        If rdr.IsDBNull(point_column) = True Then
                            Exit For
                        End If
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                    Next

                ElseIf vertex = 17 Then
                    point_column = 0
                    For vertex = 17 To 20
                        point_column += 1
                        If rdr.IsDBNull(point_column) = True Then
                            Exit For
                        End If
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                    Next

                ElseIf vertex = 21 Then
                    point_column = 0
                    For vertex = 21 To 24
                        point_column += 1
                        If rdr.IsDBNull(point_column) = True Then
                            Exit For
                        End If
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                    Next

                ElseIf vertex = 25 Then
                    point_column = 0
                    For vertex = 25 To 28
                        point_column += 1
                        If rdr.IsDBNull(point_column) = True Then
                            Exit For
                        End If
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                    Next

                ElseIf vertex = 29 Then
                    point_column = 0
                    For vertex = 29 To 32
                        point_column += 1
                        If rdr.IsDBNull(point_column) = True Then
                            Exit For
                        End If
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                    Next

                ElseIf vertex = 33 Then
                    point_column = 0
                    For vertex = 33 To 36
                        point_column += 1
                        If rdr.IsDBNull(point_column) = True Then
                            Exit For
                        End If
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                    Next

                ElseIf vertex = 37 Then
                    point_column = 0
                    For vertex = 37 To 40
                        point_column += 1
                        If rdr.IsDBNull(point_column) = True Then
                            Exit For
                        End If
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                        S_AreaGeneral(index_1, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                    Next

                End If
            Else
            End If


        End While



    End Sub
    ''' <summary>
    ''' Appends areas from "Null Area Object Connectivity" after those already in S_AreaGeneral,
    ''' using the same two-pass vertex counting as the floor routine. It must run after
    ''' S_AreaGeneral_sub_v20_floor, whose S_nAreaGeneral it continues from.
    ''' </summary>
    Public Sub S_AreaGeneral_sub_v20_Null_Area()
        '==============================================
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader = Nothing
        Dim vertex As Integer
        cmd.Connection = con


        Dim other_table_name As Object = "Null Area Object Connectivity"
        ' GetSchema here also relies on con still being open from S_AreaGeneral_sub.
        Dim other_table_exists As Boolean = check_TableExists(con, other_table_name)
        If other_table_exists = False Then
            Console.WriteLine("table_name is empty")
            ' Missing table: the connection opened by S_AreaGeneral_sub is closed, and the floor
            ' areas stay as the full set.
            con.Close()
        Else

            cmd.CommandText = "SELECT *  FROM [" & other_table_name & "]"
            rdr = cmd.ExecuteReader()
            Dim index2 As Integer
            ' Example: after 12 floor areas, the first null area goes into row 13.
            index2 = S_nAreaGeneral
            Dim point_column As Integer
            ' A fresh dictionary, so vertex totals here count only this table's rows.
            Dim ds As New Dictionary(Of String, Integer)()

            While rdr.Read = True
                Dim str As String = ""
                Dim ccc As Integer = 0
                str = rdr.GetValue(0).Trim(" ")
                If ds.ContainsKey(str) Then
                    ccc = ds(str)
                Else
                    ds.Add(str, ccc) ' Add name and occurrence.
                End If
                For iii = 1 To 4
                    If rdr.GetValue(iii).ToString.TRIM(" ") <> "" Then ccc += 1
                Next
                ds(str) = ccc
            End While
            rdr.Close()
            rdr = cmd.ExecuteReader

            While rdr.Read = True
                If rdr.GetValue(6).ToString.TRIM(" ") <> "" Then

                    index2 += 1
                    S_nAreaGeneral = index2
                    S_AreaGeneral(index2, 1) = rdr.GetValue(0).Trim(" ")
                    ' Fixed type text separates these rows from floor objects in column 2.
                    S_AreaGeneral(index2, 2) = "Null Area"
                    S_AreaGeneral(index2, 3) = rdr.GetValue(6).ToString.TRIM(" ")
                    S_AreaGeneral(index2, 10) = ds(rdr.GetValue(0).Trim(" "))
                    For index9 = 1 To S_nSlabProAssignments
                        If S_SlabProAssignments(index9, 1) = S_AreaGeneral(index2, 1) Then
                            S_AreaGeneral(index2, 4) = S_SlabProAssignments(index9, 2)
                            S_AreaGeneral(index2, 5) = S_SlabProAssignments(index9, 3)
                            Exit For
                        End If
                    Next
                    For index8 = 1 To s_nSlabprosolidslab
                        If s_Slabprosolidslab(index8, 1) = S_AreaGeneral(index2, 4) Then
                            S_AreaGeneral(index2, 6) = s_Slabprosolidslab(index8, 2)
                            S_AreaGeneral(index2, 7) = s_Slabprosolidslab(index8, 3)
                            S_AreaGeneral(index2, 8) = s_Slabprosolidslab(index8, 4)
                            Exit For
                        End If
                    Next
                    If Val(S_AreaGeneral(index2, 10)) <= 4 Then
                        point_column = 0
                        For vertex = 1 To Val(S_AreaGeneral(index2, 10))
                            point_column += 1
                            S_AreaGeneral(index2, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                            S_AreaGeneral(index2, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                        Next
                    Else
                        point_column = 0
                        For vertex = 1 To 4
                            point_column += 1
                            S_AreaGeneral(index2, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                            S_AreaGeneral(index2, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                        Next
                    End If

                End If
                ' Continuation rows extend index2, the null area most recently started.
                If rdr.IsDBNull(6) = True Then
                    If vertex = 5 Then
                        point_column = 0
                        For vertex = 5 To 8
                            point_column += 1
                            If rdr.IsDBNull(point_column) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index2, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                            S_AreaGeneral(index2, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                        Next

                    ElseIf vertex = 9 Then
                        point_column = 0
                        For vertex = 9 To 12
                            point_column += 1
                            If rdr.IsDBNull(point_column) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index2, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                            S_AreaGeneral(index2, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                        Next

                    ElseIf vertex = 13 Then
                        point_column = 0
                        For vertex = 13 To 16
                            point_column += 1
                            If rdr.IsDBNull(point_column) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index2, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                            S_AreaGeneral(index2, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                        Next

                    ElseIf vertex = 17 Then
                        point_column = 0
                        For vertex = 17 To 20
                            point_column += 1
                            If rdr.IsDBNull(point_column) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index2, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                            S_AreaGeneral(index2, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                        Next

                    ElseIf vertex = 21 Then
                        point_column = 0
                        For vertex = 21 To 24
                            point_column += 1
                            If rdr.IsDBNull(point_column) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index2, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                            S_AreaGeneral(index2, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                        Next

                    ElseIf vertex = 25 Then
                        point_column = 0
                        For vertex = 25 To 28
                            point_column += 1
                            If rdr.IsDBNull(point_column) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index2, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                            S_AreaGeneral(index2, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                        Next

                    ElseIf vertex = 29 Then
                        point_column = 0
                        For vertex = 29 To 32
                            point_column += 1
                            If rdr.IsDBNull(point_column) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index2, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                            S_AreaGeneral(index2, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                        Next

                    ElseIf vertex = 33 Then
                        point_column = 0
                        For vertex = 33 To 36
                            point_column += 1
                            If rdr.IsDBNull(point_column) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index2, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                            S_AreaGeneral(index2, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                        Next

                    ElseIf vertex = 37 Then
                        point_column = 0
                        For vertex = 37 To 40
                            point_column += 1
                            If rdr.IsDBNull(point_column) = True Then
                                Exit For
                            End If
                            S_AreaGeneral(index2, 10 + 2 * vertex - 1) = point_to_coordinate(rdr.GetValue(point_column), "x")
                            S_AreaGeneral(index2, 10 + 2 * vertex - 0) = point_to_coordinate(rdr.GetValue(point_column), "y")
                        Next

                    End If
                Else
                End If


            End While
            ' Closes the connection that S_AreaGeneral_sub opened.
            con.Close()
        End If

    End Sub

    ''' <summary>
    ''' Loads design rows in table order. The segment routines compare each row only with the next
    ''' one, so rows of one strip pair up only where they are adjacent in the table.
    ''' </summary>
    Public Sub S_ConcSlabDesign_sub()
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader = Nothing
        Dim index_1 As Integer
        cmd.Connection = con
        con.Open()

        Dim table_name = "Concrete Slab Design 01 - Flexural And Shear Data"
        Dim table_exists As Boolean = check_TableExists(con, table_name)

        Dim other_table_name = "Concrete Slab Design - Flexure and Shear Data"
        Dim other_table_exists As Boolean = check_TableExists(con, other_table_name)
        Dim found_table_name As Object = ""
        If table_exists Then
            found_table_name = table_name
        ElseIf other_table_exists Then
            found_table_name = other_table_name
        End If
        ' No Try block: with neither table present the query names "[]", and the error goes to the
        ' caller.
        cmd.CommandText = "SELECT *  FROM [" & found_table_name & "]"
        rdr = cmd.ExecuteReader()
        While rdr.Read = True
            index_1 += 1
            S_nConcSlabDesign = index_1
            S_ConcSlabDesign(index_1, 1) = rdr.GetValue(0).trim(" ")
            S_ConcSlabDesign(index_1, 2) = rdr.GetValue(1).ToString.Trim(" ")
            S_ConcSlabDesign(index_1, 3) = rdr.GetValue(2).ToString.Trim(" ")
            ' Fields 5 and 6 feed the top calculation and fields 9 and 10 the bottom one, through
            ' columns 4 to 7.
            S_ConcSlabDesign(index_1, 4) = rdr.GetValue(5).ToString.Trim(" ")
            S_ConcSlabDesign(index_1, 5) = rdr.GetValue(6).ToString.Trim(" ")
            S_ConcSlabDesign(index_1, 6) = rdr.GetValue(9).ToString.Trim(" ")
            S_ConcSlabDesign(index_1, 7) = rdr.GetValue(10).ToString.Trim(" ")

            If table_exists = True Then
                S_ConcSlabDesign(index_1, 8) = rdr.GetValue(16).ToString.Trim(" ")
                S_ConcSlabDesign(index_1, 9) = rdr.GetValue(17).ToString.Trim(" ")
                ' The late-bound Trim needs field 18 to hold text; a null cell raises an error
                ' here.
                S_ConcSlabDesign(index_1, 10) = rdr.GetValue(18).trim(" ")
            ElseIf other_table_exists = True Then

                ' The second layout is read by column name, so an absent column stores the text
                ' "null", which Val later reads as 0.
                S_ConcSlabDesign(index_1, 8) = Get_value_by_name(rdr, "GlobalX")
                S_ConcSlabDesign(index_1, 9) = Get_value_by_name(rdr, "GlobalY")
                S_ConcSlabDesign(index_1, 10) = Get_value_by_name(rdr, "Layer")

            End If
        End While


        con.Close()

    End Sub
    Public S_nConcSlabDesign As Integer

    ''' <summary>
    ''' Segment counts. Each count equals the last slot index used, so it can include slots that a
    ''' gap skipped and left empty.
    ''' </summary>
    Public S_nConcSlabDesign2_top As Integer
    Public S_nConcSlabDesign2_bot As Integer

    ''' <summary>
    ''' Recomputes the top segments from S_ConcSlabDesign on every call. For each row,
    ''' rebardistancetop and AStop1 set an amount subtracted from the larger of columns 4 and 5; the
    ''' remainder goes in column 11. Consecutive rows of the same strip are then merged into slots
    ''' wherever that remainder is positive.
    ''' </summary>
    Public Sub S_ConcSlabDesign2_top_sub(rebardistancetop As Double, AStop1 As Double)
        ' Clears rows 0 to the old count. Row 0 is included because a positive pair met before any
        ' increment writes there. A Nothing in column 4 is what later marks a slot as unused.
        For index1 As Integer = 0 To S_nConcSlabDesign2_top
            For index3 As Integer = 1 To 10
                S_ConcSlabDesign2_top(index1, index3) = Nothing
            Next
        Next
        S_nConcSlabDesign2_top = 0

        Dim rebardistance As Double = 0
        Dim ASconc2 As Double = 0
        For index = 1 To S_nConcSlabDesign
            ' Example: column 3 = 100, rebardistancetop = 20 and AStop1 = 1.13 give 5.65. With
            ' columns 4 and 5 at 6 and 8, the remainder is 8 - 5.65 = 2.35, stored as text in
            ' column 11.
            rebardistance = Val(S_ConcSlabDesign(index, 3)) / rebardistancetop * AStop1
            ASconc2 = Math.Max(Val(S_ConcSlabDesign(index, 4)), Val(S_ConcSlabDesign(index, 5))) - rebardistance
            S_ConcSlabDesign(index, 11) = ASconc2
            ' A zero column 3 forces the remainder to 0, so that row never counts as positive.
            If Val(S_ConcSlabDesign(index, 3)) = 0 Then
                S_ConcSlabDesign(index, 11) = 0
            End If
        Next index
        Dim index2 As Integer
        index2 = 0
        ' Example: strip rows with column 2 values 0, 1, 2 and remainders -1, 2, 3. Pair (1,2) is
        ' positive and its first row has column 2 = 0, so index2 becomes 1 and slot 1 starts at
        ' row 1 with 2. Pair (2,3) then extends slot 1 to row 3 and raises it to 3.
        For index = 1 To S_nConcSlabDesign - 1
            If S_ConcSlabDesign(index, 1) = S_ConcSlabDesign(index + 1, 1) Then
                ' A pair with no positive remainder advances index2 so the next positive pair
                ' opens a fresh slot. Two such pairs in a row leave an empty slot that still
                ' counts.
                If Val(S_ConcSlabDesign(index, 11)) <= 0 And Val(S_ConcSlabDesign(index + 1, 11)) <= 0 Then
                    index2 += 1

                End If

                If Val(S_ConcSlabDesign(index, 11)) > 0 Or Val(S_ConcSlabDesign(index + 1, 11)) > 0 Then
                    ' A zero column 2 on the first row of a positive pair also opens a new slot,
                    ' even right after a gap has advanced index2.
                    If Val(S_ConcSlabDesign(index, 2)) = 0 Then
                        index2 += 1
                    End If

                    ' An unused slot takes its start point from the first row and its end point
                    ' from the second. Val stores numbers, so a start x of 0 becomes the text "0"
                    ' and the slot still reads as used afterwards.
                    If S_ConcSlabDesign2_top(index2, 4) Is Nothing Then
                        S_ConcSlabDesign2_top(index2, 1) = S_ConcSlabDesign(index, 1)
                        S_ConcSlabDesign2_top(index2, 2) = Math.Max(Val(S_ConcSlabDesign2_top(index2, 2)), Math.Max(Val(S_ConcSlabDesign(index, 11)), Val(S_ConcSlabDesign(index + 1, 11))))
                        ' The label is rebuilt from the slot's current largest remainder each time
                        ' that value is updated.
                        S_ConcSlabDesign2_top(index2, 9) = Area_to_areatext_taghviat_safe(Val(S_ConcSlabDesign2_top(index2, 2)), "T")
                        S_ConcSlabDesign2_top(index2, 8) = S_ConcSlabDesign(index, 10)
                        S_ConcSlabDesign2_top(index2, 4) = Val(S_ConcSlabDesign(index, 8))
                        S_ConcSlabDesign2_top(index2, 5) = Val(S_ConcSlabDesign(index, 9))

                        S_ConcSlabDesign2_top(index2, 6) = Val(S_ConcSlabDesign(index + 1, 8))
                        S_ConcSlabDesign2_top(index2, 7) = Val(S_ConcSlabDesign(index + 1, 9))
                    Else
                        ' Extends the current slot: keeps the larger remainder and moves the end
                        ' point to the second row of this pair.
                        S_ConcSlabDesign2_top(index2, 2) = Math.Max(Val(S_ConcSlabDesign2_top(index2, 2)), Math.Max(Val(S_ConcSlabDesign(index, 11)), Val(S_ConcSlabDesign(index + 1, 11))))
                        S_ConcSlabDesign2_top(index2, 9) = Area_to_areatext_taghviat_safe(Val(S_ConcSlabDesign2_top(index2, 2)), "T")
                        S_ConcSlabDesign2_top(index2, 6) = Val(S_ConcSlabDesign(index + 1, 8))
                        S_ConcSlabDesign2_top(index2, 7) = Val(S_ConcSlabDesign(index + 1, 9))
                    End If
                End If
            End If
        Next
        ' The count is the last slot index reached, empty slots included.
        S_nConcSlabDesign2_top = index2

    End Sub
    ''' <summary>
    ''' Mirrors the top routine for the bottom face. It uses columns 6 and 7, writes the remainder
    ''' to column 12, and keeps each slot's largest value in column 3 with its label in column 10.
    ''' </summary>
    Public Sub S_ConcSlabDesign2_Bot_sub(rebardistanceBot As Double, ASBot1 As Double)
        For index1 As Integer = 0 To S_nConcSlabDesign2_bot
            For index3 As Integer = 1 To 10
                S_ConcSlabDesign2_Bot(index1, index3) = Nothing
            Next
        Next
        S_nConcSlabDesign2_bot = 0

        Dim rebardistance As Double = 0
        Dim ASconc2 As Double = 0

        For index = 1 To S_nConcSlabDesign
            ' Same scaling as the top routine, with rebardistanceBot and ASBot1; a zero column 3
            ' again forces the remainder to 0.
            rebardistance = Val(S_ConcSlabDesign(index, 3)) / rebardistanceBot * ASBot1
            ASconc2 = Math.Max(Val(S_ConcSlabDesign(index, 6)), Val(S_ConcSlabDesign(index, 7))) - rebardistance
            S_ConcSlabDesign(index, 12) = ASconc2
            If Val(S_ConcSlabDesign(index, 3)) = 0 Then
                S_ConcSlabDesign(index, 12) = 0
            End If
        Next

        Dim index2 As Integer
        index2 = 0
        For index = 1 To S_nConcSlabDesign - 1
            If S_ConcSlabDesign(index, 1) = S_ConcSlabDesign(index + 1, 1) Then
                If Val(S_ConcSlabDesign(index, 12)) <= 0 And Val(S_ConcSlabDesign(index + 1, 12)) <= 0 Then
                    index2 += 1

                End If

                If Val(S_ConcSlabDesign(index, 12)) > 0 Or Val(S_ConcSlabDesign(index + 1, 12)) > 0 Then
                    If Val(S_ConcSlabDesign(index, 2)) = 0 Then
                        index2 += 1
                    End If
                    If S_ConcSlabDesign2_Bot(index2, 4) Is Nothing Then
                        S_ConcSlabDesign2_Bot(index2, 1) = S_ConcSlabDesign(index, 1)
                        S_ConcSlabDesign2_Bot(index2, 3) = Math.Max(Val(S_ConcSlabDesign2_Bot(index2, 3)), Math.Max(Val(S_ConcSlabDesign(index, 12)), Val(S_ConcSlabDesign(index + 1, 12))))
                        ' "B" makes the label use the diameter in txt_taghviat_Bot.
                        S_ConcSlabDesign2_Bot(index2, 10) = Area_to_areatext_taghviat_safe(Val(S_ConcSlabDesign2_Bot(index2, 3)), "B")
                        S_ConcSlabDesign2_Bot(index2, 8) = S_ConcSlabDesign(index, 10)
                        S_ConcSlabDesign2_Bot(index2, 4) = Val(S_ConcSlabDesign(index, 8))
                        S_ConcSlabDesign2_Bot(index2, 5) = Val(S_ConcSlabDesign(index, 9))

                        S_ConcSlabDesign2_Bot(index2, 6) = Val(S_ConcSlabDesign(index + 1, 8))
                        S_ConcSlabDesign2_Bot(index2, 7) = Val(S_ConcSlabDesign(index + 1, 9))
                    Else
                        S_ConcSlabDesign2_Bot(index2, 3) = Math.Max(Val(S_ConcSlabDesign2_Bot(index2, 3)), Math.Max(Val(S_ConcSlabDesign(index, 12)), Val(S_ConcSlabDesign(index + 1, 12))))
                        S_ConcSlabDesign2_Bot(index2, 10) = Area_to_areatext_taghviat_safe(Val(S_ConcSlabDesign2_Bot(index2, 3)), "B")
                        S_ConcSlabDesign2_Bot(index2, 6) = Val(S_ConcSlabDesign(index + 1, 8))
                        S_ConcSlabDesign2_Bot(index2, 7) = Val(S_ConcSlabDesign(index + 1, 9))
                    End If
                End If
            End If

        Next
        ' As with the top routine, the count is the last slot index, so skipped empty slots are
        ' included.
        S_nConcSlabDesign2_bot = index2
    End Sub

    ''' <summary>
    ''' Turns a required area into label text in one of three styles picked by radio buttons: bar
    ''' count with diameter, the area itself, or a match from the user table. The diameter is read
    ''' from the top or bottom text box for "T" or "B"; any other code leaves it at 0.
    ''' </summary>
    Private Function Area_to_areatext_taghviat_safe(As0 As Double, T_or_B As String) As String
        Dim bar_dia As Double
        If T_or_B = "T" Then
            bar_dia = Val(safe_frmsafe.txt_taghviat_top.Text)
        ElseIf T_or_B = "B" Then
            bar_dia = Val(safe_frmsafe.txt_taghviat_Bot.Text)
        End If
        ' Divided by 10 for the area formula and multiplied back by 10 when the label is built.
        bar_dia = bar_dia / 10
        Dim bar_count As Double
        Dim bar_count2 As Double
        Dim bar_dia2 As Double
        Dim bar_area As Double = Math.PI * (bar_dia / 2) ^ 2
        ' Example: diameter text "16" gives 1.6 and a bar area of 2.0106; As0 = 5 gives 2.49,
        ' which is raised to 3 and labelled "3T16". Rounding to two places first turns a ratio of
        ' 3.004 into 3.00, giving 3 bars rather than 4.
        bar_count = Math.Round(As0 / bar_area, 2)
        If Not Int(bar_count) = bar_count Then
            bar_count = Int(bar_count) + 1
        End If
        bar_count2 = bar_count
        bar_dia2 = bar_dia
        If safe_frmsafe.rb_taghviat_n.Checked Then
            Return CStr(bar_count2) & "T" & CStr(bar_dia2 * 10)
        ElseIf safe_frmsafe.rb_taghviat_area.Checked Then
            ' Example: 2.346 gives "2.35cm^2".
            Return CStr(Math.Round(As0, 2)) & "cm^2"
        ElseIf safe_frmsafe.rb_taghviat_user.Checked Then
            Return CStr(area_taghviat_user_safe(CSng(As0)))
        Else
            ' Returned when none of the three radios is checked.
            Return "Error"
        End If
    End Function

    ''' <summary>
    ''' Searches safe_frmsafe.Taghviati_user_safe, whose rows hold a lower bound, an upper bound, a
    ''' count and a diameter in columns 0 to 3. The first row whose range contains the area, both
    ''' ends included, gives "countTdiameter". Otherwise the text is the area with "cm^2", or "0"
    ''' when the area is below row 0's lower bound.
    ''' </summary>
    Private Function area_taghviat_user_safe(area As Single) As Object
        Dim index As Integer
        Dim area_text As String = CStr(area) & "cm^2"
        ' Checked before the loop, so a later row whose range covers the area still replaces the
        ' "0".
        If area < safe_frmsafe.Taghviati_user_safe(0, 0) Then
            area_text = CStr(0)
        End If
        For index = 0 To safe_frmsafe.nTaghviati_user_safe - 1
            ' Example: area 4.2 with a row of 4, 6, 4 and 12 gives "4T12".
            If area >= safe_frmsafe.Taghviati_user_safe(index, 0) And area <= safe_frmsafe.Taghviati_user_safe(index, 1) Then
                area_text = safe_frmsafe.Taghviati_user_safe(index, 2) & "T" & safe_frmsafe.Taghviati_user_safe(index, 3)
                Exit For
            End If
        Next
        Return area_text
    End Function

    ''' <summary>
    ''' Linear search of rows 1 to S_nPointCoordinates for an exact name match; the first match
    ''' wins. An unlisted name returns 0, and any Out_x_or_y other than "x" returns y. The whole
    ''' list may be scanned once per coordinate requested.
    ''' </summary>
    Private Function point_to_coordinate(Point_Name As String, Out_x_or_y As String) As Object
        Dim x_value As Double
        Dim y_value As Double
        Dim index As Integer
        For index = 1 To S_nPointCoordinates
            If Point_Name = S_PointCoordinates(index, 1) Then
                x_value = Val(S_PointCoordinates(index, 2))
                y_value = Val(S_PointCoordinates(index, 3))
                Exit For
            End If
        Next
        If Out_x_or_y = "x" Then
            Return x_value
        Else
            Return y_value
        End If
    End Function
End Module
