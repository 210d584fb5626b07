' Turns the design tables of a database file, read through OLE DB, into two fixed-layout text
' reports: one for frames (column check, column design and beam design) and one for shear wall
' piers. conection_to_db scans the table names and stores the chosen column, beam and pier table
' names in shared fields. read_write_db then reopens the same shared connection and calls the
' report writers in a fixed order. The first writer for each file overwrites it and every later
' writer reopens it in append mode, so the call order sets the page order. Every writer reads its
' whole table with SELECT * and picks rows in code, so conection_to_db must run before
' read_write_db.
Option Explicit On
Imports System.Text
Imports System.Data.OleDb
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms


''' <summary>
''' All members that do the work are Shared and share one connection and one set of table names and
''' paths, so a second conversion started before the first ends would overwrite those fields.
''' </summary>
Public Class Class_etabs2013_convert
    Dim dAdapt As OleDb.OleDbDataAdapter
    Dim dSet As DataSet
    Dim a As Integer = 0
    ''' <summary>
    ''' Opened by conection_to_db and again by read_write_db. Every reader in the class runs its
    ''' command on this connection, so each reader must be closed before the next command runs.
    ''' </summary>
    Shared con As OleDb.OleDbConnection
    ''' <summary>
    ''' save_path is a path prefix that gets "_frame.txt" or "_wall.txt" appended. The three
    ''' table-name fields are set by read_table_names and put inside brackets in the SELECT
    ''' statements.
    ''' </summary>
    Shared save_path, column_string, beam_string, wall_string As String
    ''' <summary>
    ''' Indexed by the schema row's position, so a database with more than 1000 schema rows would
    ''' raise IndexOutOfRangeException in read_table_names.
    ''' </summary>
    Shared tablesname(999) As String
    ''' <summary>
    ''' Set only by load_txt_file and printed in every page header, so any writer that runs before
    ''' load_txt_file prints an empty version.
    ''' </summary>
    Shared etabs_version As String

    ''' <summary>
    ''' The connection is opened and the table names are read only when access_key equals the fixed
    ''' string. The connection is then closed, so read_write_db has to open it again before it
    ''' queries anything.
    ''' </summary>
    Public Shared Sub conection_to_db(ByVal db_path As String, ByVal access_key As String)
        If access_key = "ACCESS_KEY_PLACEHOLDER" Then
            ' The ACE OLE DB 12.0 provider reads the database file given by db_path.
            con = New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & db_path)
            con.Open()
            ' GetOleDbSchemaTable needs an open connection, so the names are read here, before the
            ' Close below.
            read_table_names()
        End If
        con.Close()
    End Sub

    ''' <summary>
    ''' Fills column_string, beam_string and wall_string from the names of the user tables in the
    ''' open database. These shared fields are cleared first, so values from an earlier
    ''' database do not stay set if the new one lacks a matching table.
    ''' </summary>
    Private Shared Sub read_table_names()
        column_string = vbNullString
        beam_string = vbNullString
        wall_string = vbNullString
        Dim cmd As New OleDbCommand()
        Dim dr As OleDbDataReader = Nothing
        cmd.Connection = con
        Dim tds As New DataTable
        ' The fourth restriction value filters on TABLE_TYPE, so system tables and views are left
        ' out of the result.
        tds = con.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New [Object]() {Nothing, Nothing, Nothing, "TABLE"})
        For i As Integer = 0 To tds.Rows.Count - 1
            If tds.Rows(i)("TABLE_TYPE").ToString() = "TABLE" Then
                ' Each name is stored at the same index as its schema row, so the second loop can
                ' walk tablesname over the same range.
                tablesname(i) = tds.Rows(i)("TABLE_NAME").ToString()
            End If
        Next
        For i As Integer = 0 To tds.Rows.Count - 1
            ' Writes the index, the name and its first three words to the console for tracing.
            ' These lines have no effect on the result.
            Console.WriteLine(i)
            Console.WriteLine(tablesname(i))
            If tablesname(i) <> "" Then
                Console.WriteLine(split_line(tablesname(i), 0))
                ' split_line with index 0 gives the first three words, so any table whose name
                ' starts "Concrete Column Design" matches, whatever words follow. Both spellings
                ' set the same field, and a later match in schema order replaces an earlier one.
                If split_line(tablesname(i), 0) = "Concrete Column Design" Then
                    column_string = tablesname(i)
                End If
                '11.5----------------------------------
                If split_line(tablesname(i), 0) = "Concrete Column Summary" Then
                    column_string = tablesname(i)
                End If
                If split_line(tablesname(i), 0) = "Concrete Beam Design" Then
                    beam_string = tablesname(i)
                End If
                '11.5----------------------------------
                If split_line(tablesname(i), 0) = "Concrete Beam Summary" Then
                    beam_string = tablesname(i)
                End If

                ' The pier table needs "Shear Wall Pier" as its first three words and "Summary" as
                ' its fifth. For example, "Shear Wall Pier Design Summary" splits into words 1 to
                ' 5, and word 5 is "Summary".
                If split_line(tablesname(i), 0) = "Shear Wall Pier" And split_line(tablesname(i), 4) = "Summary" Then
                    wall_string = tablesname(i)
                End If
            End If
        Next
        ' Only a missing column or beam table shows this message. A missing pier table is not
        ' reported here, and the wall pages are later written with headers only.
        If column_string = vbNullString Or beam_string = vbNullString Then
            MessageBox.Show(vbCrLf & "Error: Design tables cannot be located. " & vbCrLf & "Please verify the access file or regenerate the output, " & vbCrLf & "ensuring that design information is included.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub
    ''' <summary>
    ''' Splits on single spaces and skips the empty pieces, so runs of spaces collapse. Words are
    ''' stored from index 1 upward. With windex 0 it joins words 1 to 3. For example, "Concrete
    ''' Beam Summary x" gives "Concrete Beam Summary". A name with fewer than three words leaves
    ''' Nothing slots, which join as empty text (for example "Concrete Beam "). A windex past the
    ''' word count returns Nothing, and a name of more than 99 words overflows the array.
    ''' </summary>
    Public Shared Function split_line(ByVal linestring As String, ByVal windex As Integer) As String
        Dim splited(99) As String
        If linestring <> "" Then
            Dim word = Split(linestring, " ")
            Dim i = 0
            For Each word1 As Object In word
                Dim str1 As String = CStr(word1)
                If str1 <> "" Then
                    i += 1
                    splited(i) = str1
                End If
            Next
        End If
        If windex = 0 Then
            Return splited(1) & " " & splited(2) & " " & splited(3)
        Else
            Return splited(windex)
        End If
    End Function
#Region "load mainvalues & frame design"

    ''' <summary>
    ''' Needs con to have been created by conection_to_db. The order of calls below sets the order
    ''' of the pages in each file, and the footer is appended only after all of them.
    ''' </summary>
    Public Shared Sub read_write_db(ByVal txt_save_path As String)
        con.Open()
        save_path = txt_save_path
        ' Must run first: it overwrites the frame file from any earlier run and sets
        ' etabs_version, which every later header uses.
        load_txt_file()
        ' column_design shows its own errors, so a failure there does not skip the later reports.
        column_design()
        ' Reads the column table a second time and writes the rows flagged "Check", so this page
        ' comes after the design page.
        column_check()
        BEAM_design()
        '----------------------------------------------------------------------
        '                   wall
        '----------------------------------------------------------------------
        wall_load_txt_file()
        wall_design()
        Dim path_of_file As String
        Dim ecd_frame, ecd_wall As StreamWriter
        path_of_file = save_path
        ' Append mode keeps the pages already written. The footer line holds the application's
        ' major, minor and revision numbers and the current date and time.
        ecd_frame = New StreamWriter(path_of_file & "_frame.txt", True)
        ecd_frame.WriteLine()
        ecd_frame.Write(" ETABS  -  Easy Concrete Detaling (ECD) -v." & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & " - www.bravovia.ir  " & DateTime.Now)
        ecd_frame.Close()
        ecd_wall = New StreamWriter(path_of_file & "_wall.txt", True)
        ecd_wall.WriteLine()
        ecd_wall.Write(" ETABS  -  Easy Concrete Detaling (ECD) -v." & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & " - www.bravovia.ir  " & DateTime.Now)
        ecd_wall.Close()
        ' Closes the connection that this method opened, so conection_to_db has to run again
        ' before another conversion.
        con.Close()

    End Sub
    ''' <summary>
    ''' Creates or truncates the frame file and writes its title header. Any error is shown in a
    ''' message box and swallowed, so read_write_db goes on to the next writer.
    ''' </summary>
    Private Shared Sub load_txt_file()
        Try

            Dim ecd_frame As StreamWriter
            ecd_frame = New StreamWriter(save_path & "_frame.txt", False)
            etabs_version = "17.0.0"

            ecd_frame.Write(" ETABS " & etabs_version & " File:ECD  Units:Kgf-cm")
            ' The hour and minute are written as plain integers with no padding. For example, 9:05
            ' prints as "9:5".
            ecd_frame.WriteLine("  ECD 15, " & System.DateTime.Now.Year & " " & System.DateTime.Now.TimeOfDay.Hours & ":" & System.DateTime.Now.TimeOfDay.Minutes & "  PAGE 0")
            ecd_frame.WriteLine(" ETABS Genereted By Easy Concrete Detailing (ECD) - www.bravovia.ir")
            ecd_frame.WriteLine()
            ' Closing releases the file so the next writer can open it in append mode.
            ecd_frame.Close()

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Appends the column check page. It keeps only the rows whose field 5 is "Check" and reads the
    ''' other fields by fixed position: 0, 1, 3 and 4 for story, line, section and station, 7 and 8
    ''' for ratio and combo, 14 and 13 for shear 22, and 16 and 15 for shear 33.
    ''' </summary>
    Private Shared Sub column_check()
        Try
            Dim ecd_frame As StreamWriter
            ecd_frame = New StreamWriter(save_path & "_frame.txt", True)
            ecd_frame.Write(" ETABS " & etabs_version & " File:ECD  Units:Kgf-cm")
            ecd_frame.WriteLine("  ECD 15, " & System.DateTime.Now.Year & " " & System.DateTime.Now.TimeOfDay.Hours & ":" & System.DateTime.Now.TimeOfDay.Minutes & "  PAGE 0")
            ecd_frame.WriteLine()
            ecd_frame.WriteLine(" C O N C R E T E   C O L U M N   C H E C K   O U T P U T ")
            ecd_frame.WriteLine()
            ecd_frame.WriteLine(" BIAXIAL P-M INTERACTION CAPACITY CHECK AND SHEAR DESIGN OF COLUMN-TYPE ELEMENTS")
            ecd_frame.WriteLine()
            ecd_frame.WriteLine("        STORY      COLUMN   SECTION     STATION   INTERACTION   COMBO     SHEAR22   COMBO     SHEAR33   COMBO")
            ecd_frame.WriteLine("           ID        LINE        ID          ID         RATIO      ID       REBAR      ID       REBAR      ID")
            ecd_frame.WriteLine()
            Dim cmd As New OleDb.OleDbCommand
            Dim rdr As OleDbDataReader
            cmd.Connection = con

            ' The brackets let a table name that contains spaces be used as it stands.
            cmd.CommandText = "SELECT *  FROM [" & column_string & "]"
            rdr = cmd.ExecuteReader
            ' Holds one double-quote character. Text fields are wrapped in quotes, and numeric
            ' fields are written bare.
            Dim txt_temp1 As String = """"
            ' The inner Finally closes the reader even when a field read throws, for example
            ' GetString on a null value. The shared connection then stays usable for the next
            ' writer's command.
            Try
            While rdr.Read
                ' Rows with any other value in field 5 are left for column_design or skipped.
                If rdr.GetString(5) = "Check" Then
                    ecd_frame.Write("       " & txt_temp1 & rdr.GetString(0) & txt_temp1 & "       ")
                    ecd_frame.Write(txt_temp1 & rdr.GetString(1) & txt_temp1 & "   ")
                    ecd_frame.Write(txt_temp1 & rdr.GetString(3) & txt_temp1 & "     ")
                    ' Math.Round keeps three decimals, so 0.12345 prints as 0.123. The number is
                    ' turned into text in the current culture.
                    ecd_frame.Write(Math.Round(rdr.GetDouble(4), 3) & "    ")
                    ecd_frame.Write(Math.Round(rdr.GetDouble(7), 3) & "    ")
                    ecd_frame.Write(txt_temp1 & rdr.GetString(8) & txt_temp1 & "    ")
                    ecd_frame.Write(Math.Round(rdr.GetDouble(14), 3) & "    ")
                    ecd_frame.Write(txt_temp1 & rdr.GetString(13) & txt_temp1 & "    ")
                    ecd_frame.Write(Math.Round(rdr.GetDouble(16), 3) & "    ")
                    ecd_frame.WriteLine(txt_temp1 & rdr.GetString(15) & txt_temp1 & "    ")
                End If
            End While
            Finally
                rdr.Close()
            End Try
            ecd_frame.WriteLine()
            ecd_frame.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Same table and layout as column_check, but it keeps the rows flagged "Design" and prints the
    ''' longitudinal rebar from field 10 where the check page prints the ratio from field 7. The
    ''' writer is opened before the Try so that the Finally can always close it.
    ''' </summary>
    Private Shared Sub column_design() 'Kol
        Dim ecd_frame As StreamWriter
        ecd_frame = New StreamWriter(save_path & "_frame.txt", True)
        Try
        ecd_frame.Write(" ETABS " & etabs_version & " File:ECD  Units:Kgf-cm")
        ecd_frame.WriteLine("  ECD 15, " & System.DateTime.Now.Year & " " & System.DateTime.Now.TimeOfDay.Hours & ":" & System.DateTime.Now.TimeOfDay.Minutes & "  PAGE 1")
        ecd_frame.WriteLine()
        ecd_frame.WriteLine(" C O N C R E T E   C O L U M N   D E S I G N   O U T P U T")
        ecd_frame.WriteLine()
        ecd_frame.WriteLine("        STORY      COLUMN   SECTION     STATION   <-------------------REQUIRED REINFORCING------------------->")
        ecd_frame.WriteLine("           ID        LINE        ID          ID  LONGITUDINAL   COMBO     SHEAR22   COMBO     SHEAR33   COMBO")
        ecd_frame.WriteLine()
        Dim cmd As New OleDb.OleDbCommand
        Dim rdr As OleDbDataReader
        cmd.Connection = con

        cmd.CommandText = "SELECT *  FROM [" & column_string & "]"
        Dim txt_temp1 As String = """"
        rdr = cmd.ExecuteReader
        Try
        While rdr.Read
            If rdr.GetString(5) = "Design" Then
                ecd_frame.Write("       " & txt_temp1 & rdr.GetString(0) & txt_temp1 & "       ")
                ecd_frame.Write(txt_temp1 & rdr.GetString(1) & txt_temp1 & "   ")
                ecd_frame.Write(txt_temp1 & rdr.GetString(3) & txt_temp1 & "     ")
                ecd_frame.Write(Math.Round(rdr.GetDouble(4), 3) & "    ")
                ' Field 10 fills the LONGITUDINAL column. The combo beside it is still taken from
                ' field 8.
                ecd_frame.Write(Math.Round(rdr.GetDouble(10), 3) & "    ")
                ecd_frame.Write(txt_temp1 & rdr.GetString(8) & txt_temp1 & "    ")

                ecd_frame.Write(Math.Round(rdr.GetDouble(14), 3) & "    ")
                ecd_frame.Write(txt_temp1 & rdr.GetString(13) & txt_temp1 & "    ")
                ecd_frame.Write(Math.Round(rdr.GetDouble(16), 3) & "    ")
                ecd_frame.WriteLine(txt_temp1 & rdr.GetString(15) & txt_temp1 & "    ")
            End If
        End While
        Finally
            rdr.Close()
        End Try
        ecd_frame.WriteLine()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closing in Finally releases the file on both the normal path and the error path, so
            ' BEAM_design can append after it.
            ecd_frame.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Appends the beam page. Unlike the column pages, there is no flag filter, so every row of the
    ''' beam table is written. In the table, each combo field sits before its value, but the report
    ''' prints the value first.
    ''' </summary>
    Private Shared Sub BEAM_design() 'TIR
        Dim ecd_frame As StreamWriter
        ecd_frame = New StreamWriter(save_path & "_frame.txt", True)
        Try
        ecd_frame.Write(" ETABS " & etabs_version & " File:ECD  Units:Kgf-cm")
        ecd_frame.WriteLine("  ECD 15, " & System.DateTime.Now.Year & " " & System.DateTime.Now.TimeOfDay.Hours & ":" & System.DateTime.Now.TimeOfDay.Minutes & "  PAGE 2")
        ecd_frame.WriteLine()
        ecd_frame.WriteLine(" C O N C R E T E   B E A M   D E S I G N   O U T P U T ")
        ecd_frame.WriteLine()
        ecd_frame.WriteLine(" FLEXURAL AND TORSION DESIGN OF BEAM-TYPE ELEMENTS")
        ecd_frame.WriteLine()
        ecd_frame.WriteLine("        STORY        BEAM   SECTION     STATION   <-------------------REQUIRED REINFORCING------------------->")
        ecd_frame.WriteLine("           ID         BAY        ID          ID           TOP   COMBO      BOTTOM   COMBO     TORSION   COMBO")
        ecd_frame.WriteLine()
        Dim cmd As New OleDb.OleDbCommand
        Dim rdr As OleDbDataReader
        Dim txt_temp1 As String = """"
        cmd.Connection = con

        ' Reuses the shared connection. This works only because column_design has already closed
        ' its reader.
        cmd.CommandText = "SELECT *  FROM [" & beam_string & "]"
        rdr = cmd.ExecuteReader
        Try
        While rdr.Read
            ecd_frame.Write("       " & txt_temp1 & rdr.GetString(0) & txt_temp1 & "       ") 'Story
            ecd_frame.Write(txt_temp1 & rdr.GetString(1) & txt_temp1 & "   ") 'beam
            ecd_frame.Write(txt_temp1 & rdr.GetString(3) & txt_temp1 & "     ") 'section
            ecd_frame.Write(Math.Round(rdr.GetDouble(4), 3) & "    ") 'station
            ecd_frame.Write(Math.Round(rdr.GetDouble(8), 3) & "    ") 'top rebar area
            ecd_frame.Write(txt_temp1 & rdr.GetString(6) & txt_temp1 & "    ") 'top combo
            ecd_frame.Write(Math.Round(rdr.GetDouble(11), 3) & "    ") 'bot rebar area
            ecd_frame.Write(txt_temp1 & rdr.GetString(9) & txt_temp1 & "    ") 'bot combo
            ecd_frame.Write(Math.Round(rdr.GetDouble(15), 3) & "    ") 'T Rebar
            ' The torsion combo comes from field 16, which follows the torsion value in field 15.
            ecd_frame.WriteLine(txt_temp1 & rdr.GetString(16) & txt_temp1 & "    ")

        End While
        Finally
            rdr.Close()
        End Try
        ecd_frame.WriteLine()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ecd_frame.Close()
        End Try
    End Sub
#End Region

#Region "Wall Design"
    ''' <summary>
    ''' Creates or truncates the wall file and writes its title header. It relies on etabs_version
    ''' having already been set by load_txt_file.
    ''' </summary>
    Private Shared Sub wall_load_txt_file()
        Try

            Dim ecd_frame As StreamWriter
            ecd_frame = New StreamWriter(save_path & "_wall.txt", False)
            ecd_frame.Write(" ETABS " & etabs_version & " File:ECD  Units:Kgf-cm")
            ecd_frame.WriteLine("  ECD 15, " & System.DateTime.Now.Year & " " & System.DateTime.Now.TimeOfDay.Hours & ":" & System.DateTime.Now.TimeOfDay.Minutes & "  PAGE 3")
            ecd_frame.WriteLine(" ETABS Genereted By Easy Concrete Detailing (ECD) - www.bravovia.ir")
            ecd_frame.WriteLine()
            ecd_frame.Close()

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Appends five pages, each with its own fresh query on the pier table. Rows are chosen by
    ''' DesignType and, for the uniform and section designer pages, by whether the check or design
    ''' value is filled. Fields are read by column name through GetOrdinal, so their order in the
    ''' table does not matter.
    ''' </summary>
    Private Shared Sub wall_design()
        Dim ecd_wall As StreamWriter
        ecd_wall = New StreamWriter(save_path & "_wall.txt", True)
        Dim txt_temp1 As String = """"
        ' Headers are written outside the Try, so each page heading appears even when the query
        ' fails.
        ecd_wall.Write(" ETABS " & etabs_version & " File:ECD  Units:Kgf-cm")
        ecd_wall.WriteLine("  ECD 16, " & System.DateTime.Now.Year & " " & System.DateTime.Now.TimeOfDay.Hours & ":" & System.DateTime.Now.TimeOfDay.Minutes & "  PAGE 4")
        ecd_wall.WriteLine()
        ecd_wall.WriteLine("  SUMMARY OUTPUT DATA - SIMPLIFIED PIER SECTION DESIGN")
        ecd_wall.WriteLine()
        ecd_wall.WriteLine("        Story        Pier     Station   Edge Memb   Edge Memb     As Left    As Right    Av Shear   B-Zone(L)   B-Zone(R)")
        ecd_wall.WriteLine("        Label       Label    Location        Left       Right         L^2         L^2      Area/L      Length      Length")
        ecd_wall.WriteLine()

        Try
            Dim cmd As New OleDb.OleDbCommand
            Dim rdr As OleDbDataReader

            cmd.Connection = con

            ' When no pier table was found, the brackets are empty and the query fails. The Catch
            ' then leaves this page with its header only.
            cmd.CommandText = "SELECT *  FROM [" & wall_string & "]"

            rdr = cmd.ExecuteReader
            Try
            While rdr.Read
                ' ToUpper makes the match ignore case, so "Simplified" and "SIMPLIFIED" both pass.
                If rdr.GetString(rdr.GetOrdinal("DesignType")).ToUpper = "SIMPLIFIED" Then
                    Dim i0 As Integer = rdr.GetOrdinal("Story") 'Story
                    ecd_wall.Write("       " & txt_temp1 & rdr.GetString(i0) & txt_temp1 & "       ")

                    Dim i1 As Integer = rdr.GetOrdinal("Pier") 'Pier
                    ecd_wall.Write(txt_temp1 & rdr.GetString(i1) & txt_temp1 & "        ")

                    Dim i2 As Integer = rdr.GetOrdinal("Station") 'Station---
                    ecd_wall.Write(rdr.GetString(i2) & "            ")

                    Dim i3 As Integer = rdr.GetOrdinal("EdgeLeft") 'LeftRebar
                    ' GetValue lets the field be numeric or text, and the & operator turns it into
                    ' text.
                    ecd_wall.Write(rdr.GetValue(i3) & "        ")

                    Dim i4 As Integer = rdr.GetOrdinal("EdgeRight") 'RightRebar
                    ecd_wall.Write(rdr.GetValue(i4) & "       ")

                    Dim i5 As Integer = rdr.GetOrdinal("AsLeft") 'ALRebar
                    ecd_wall.Write(rdr.GetValue(i5) & "       ")

                    Dim i6 As Integer = rdr.GetOrdinal("AsRight") 'ARRebar
                    ecd_wall.Write(rdr.GetValue(i6) & "       ")

                    Dim i7 As Integer = rdr.GetOrdinal("ShearAv")
                    ecd_wall.Write(rdr.GetValue(i7) & "       ")

                    Dim i8 As Integer = rdr.GetOrdinal("BZoneL")
                    ' A null field gives empty text, which equals vbNullString in a VB comparison,
                    ' so an empty boundary zone prints "Not Needed".
                    Dim bzonel As String = rdr.GetValue(i8).ToString
                    If bzonel = vbNullString Then bzonel = "Not Needed"
                    ecd_wall.Write(bzonel & "     ")

                    Dim i9 As Integer = rdr.GetOrdinal("BZoneR")
                    Dim bzoner As String = rdr.GetValue(i9).ToString
                    If bzoner = vbNullString Then bzoner = "Not Needed"
                    ecd_wall.WriteLine(bzoner & "     ")
                End If

            End While
            Finally
                rdr.Close()
            End Try
        Catch ex As Exception
            ' Errors here go only to the console, not to a message box, and the next page is still
            ' written. A failure partway through a row leaves that row without its line end.
            Console.WriteLine("an error occured (sytalin6464)")
        End Try
        ecd_wall.WriteLine()

        '----------------
        ecd_wall.Write(" ETABS " & etabs_version & " File:ECD  Units:Kgf-cm")
        ecd_wall.WriteLine("  ECD 16, " & System.DateTime.Now.Year & " " & System.DateTime.Now.TimeOfDay.Hours & ":" & System.DateTime.Now.TimeOfDay.Minutes & "  PAGE 5")
        ecd_wall.WriteLine()
        ecd_wall.WriteLine(" SUMMARY OUTPUT DATA - UNIFORM REINFORCING PIER SECTIONS - CHECK")
        ecd_wall.WriteLine()
        ecd_wall.WriteLine("        Story        Pier   Sta  Edge   End        Edge         D/C        Pier    Shear Av   B-Zone(L)   B-Zone(R)")
        ecd_wall.WriteLine("        Label       Label   Loc   Bar   Bar     Spacing       Ratio         Leg      Area/L      Length      Length")
        ecd_wall.WriteLine()
        Try
            Dim cmd As New OleDb.OleDbCommand
            Dim rdr As OleDbDataReader

            cmd.Connection = con

            cmd.CommandText = "SELECT *  FROM [" & wall_string & "]"

            rdr = cmd.ExecuteReader
            Try
            While rdr.Read
                ' Uniform rows are split across two pages: this page takes the rows with a DCRatio
                ' value (checks), and the next page takes the rows with a ReinfPercent value
                ' (designs).
                If rdr.GetString(rdr.GetOrdinal("DesignType")).ToUpper = "UNIFORM" Then
                    If rdr.GetValue(rdr.GetOrdinal("DCRatio")).ToString <> vbNullString Then
                        Dim i0 As Integer = rdr.GetOrdinal("Story") 'Story
                        ecd_wall.Write("       " & txt_temp1 & rdr.GetString(i0) & txt_temp1 & "       ")

                        Dim i1 As Integer = rdr.GetOrdinal("Pier") 'Pier 
                        ecd_wall.Write(txt_temp1 & rdr.GetString(i1) & txt_temp1 & "     ")

                        Dim i10 As Integer = rdr.GetOrdinal("Station")
                        ' A station of "BOTTOM" is shortened to "Bot" to fit the narrow Sta Loc
                        ' column. Any other station is printed as stored.
                        If rdr.GetString(i10).ToUpper = "BOTTOM" Then
                            ecd_wall.Write("Bot            ")
                        Else
                            Dim i2 As Integer = rdr.GetOrdinal("Station") 'Station---
                            ecd_wall.Write(rdr.GetString(i2) & "            ")
                        End If

                        Dim i3 As Integer = rdr.GetOrdinal("EdgeBar") 'edgebar
                        ecd_wall.Write(rdr.GetValue(i3) & "        ")

                        Dim i4 As Integer = rdr.GetOrdinal("EndBar") 'Endbar
                        ecd_wall.Write(rdr.GetValue(i4) & "       ")

                        Dim i5 As Integer = rdr.GetOrdinal("BarSpacing") 'barspace
                        ecd_wall.Write(rdr.GetValue(i5) & "       ")

                        Dim i6 As Integer = rdr.GetOrdinal("DCRatio") 'DC_Ratio
                        ecd_wall.Write(rdr.GetValue(i6) & "       ")

                        Dim i7 As Integer = rdr.GetOrdinal("PierLeg") 'wirloc
                        ecd_wall.Write(rdr.GetValue(i7) & "       ")

                        Dim i8 As Integer = rdr.GetOrdinal("ShearAv") 'avrebar
                        ecd_wall.Write(rdr.GetValue(i8) & "       ")

                        Dim i9 As Integer = rdr.GetOrdinal("BZoneL")
                        Dim bzonel As String = rdr.GetValue(i9).ToString
                        If bzonel = vbNullString Then bzonel = "Not Needed"
                        ecd_wall.Write(bzonel & "     ")

                        Dim i11 As Integer = rdr.GetOrdinal("BZoneR")
                        Dim bzoner As String = rdr.GetValue(i11).ToString
                        If bzoner = vbNullString Then bzoner = "Not Needed"
                        ecd_wall.WriteLine(bzoner & "     ")
                    End If

                End If

            End While
            Finally
                rdr.Close()
            End Try
        Catch ex As Exception
            Console.WriteLine("an error occured (sytalin6464)")
        End Try
        ecd_wall.WriteLine()

        '---------------------------------------------------------
        ecd_wall.Write(" ETABS " & etabs_version & " File:ECD  Units:Kgf-cm")
        ecd_wall.WriteLine("  ECD 16, " & System.DateTime.Now.Year & " " & System.DateTime.Now.TimeOfDay.Hours & ":" & System.DateTime.Now.TimeOfDay.Minutes & "  PAGE 6")
        ecd_wall.WriteLine()
        ecd_wall.WriteLine(" SUMMARY OUTPUT DATA - UNIFORM REINFORCING PIER SECTIONS - DESIGN")
        ecd_wall.WriteLine()
        ecd_wall.WriteLine("        Story        Pier   Sta  Edge   End        Edge    Required     Current  Pier    Shear Av   B-Zone(L)   B-Zone(R)")
        ecd_wall.WriteLine("        Label       Label   Loc   Bar   Bar     Spacing       Ratio       Ratio   Leg      Area/L      Length      Length")
        ecd_wall.WriteLine()
        Try
            Dim cmd As New OleDb.OleDbCommand
            Dim rdr As OleDbDataReader

            cmd.Connection = con

            cmd.CommandText = "SELECT *  FROM [" & wall_string & "]"

            rdr = cmd.ExecuteReader
            Try
            While rdr.Read
                If rdr.GetString(rdr.GetOrdinal("DesignType")).ToUpper = "UNIFORM" Then
                    ' Only rows with a required percentage belong on the design page. The others
                    ' were handled by the check page above.
                    If rdr.GetValue(rdr.GetOrdinal("ReinfPercent")).ToString <> vbNullString Then
                        Dim i0 As Integer = rdr.GetOrdinal("Story") 'Story
                        ecd_wall.Write("       " & txt_temp1 & rdr.GetString(i0) & txt_temp1 & "       ")

                        Dim i1 As Integer = rdr.GetOrdinal("Pier") 'Pier 
                        ecd_wall.Write(txt_temp1 & rdr.GetString(i1) & txt_temp1 & "     ")

                        Dim i10 As Integer = rdr.GetOrdinal("Station")
                        If rdr.GetString(i10).ToUpper = "BOTTOM" Then
                            ecd_wall.Write("Bot            ")
                        Else
                            ecd_wall.Write(rdr.GetString(i10) & "            ")
                        End If

                        Dim i3 As Integer = rdr.GetOrdinal("EdgeBar") 'edgebar
                        ecd_wall.Write(rdr.GetValue(i3) & "        ")

                        Dim i4 As Integer = rdr.GetOrdinal("EndBar") 'Endbar
                        ecd_wall.Write(rdr.GetValue(i4) & "       ")

                        Dim i5 As Integer = rdr.GetOrdinal("BarSpacing") 'barspace
                        ecd_wall.Write(rdr.GetValue(i5) & "       ")

                        Dim i6 As Integer = rdr.GetOrdinal("ReinfPercent")
                        ' Val reads the number and the division turns a percentage into a ratio to
                        ' match the "Ratio" header. For example, 1.25 prints as 0.0125.
                        ecd_wall.Write(CType(Val(rdr.GetValue(i6)) / 100, String) & "       ")

                        Dim i9 As Integer = rdr.GetOrdinal("CurrPercent")
                        ecd_wall.Write(CType(Val(rdr.GetValue(i9)) / 100, String) & "       ")

                        Dim i7 As Integer = rdr.GetOrdinal("PierLeg") 'wirloc
                        ecd_wall.Write(rdr.GetValue(i7) & "       ")

                        Dim i8 As Integer = rdr.GetOrdinal("ShearAv") 'avrebar
                        ecd_wall.Write(rdr.GetValue(i8) & "       ")

                        Dim i12 As Integer = rdr.GetOrdinal("BZoneL")
                        Dim bzonel As String = rdr.GetValue(i12).ToString
                        If bzonel = vbNullString Then bzonel = "Not Needed"
                        ecd_wall.Write(bzonel & "     ")

                        Dim i11 As Integer = rdr.GetOrdinal("BZoneR")
                        Dim bzoner As String = rdr.GetValue(i11).ToString
                        If bzoner = vbNullString Then bzoner = "Not Needed"
                        ecd_wall.WriteLine(bzoner & "     ")
                    End If

                End If

            End While
            Finally
                rdr.Close()
            End Try
        Catch ex As Exception
            Console.WriteLine("an error occured (sytalin6464)")
        End Try
        ecd_wall.WriteLine()
        ecd_wall.Write(" ETABS " & etabs_version & " File:ECD  Units:Kgf-cm")
        ecd_wall.WriteLine("  ECD 16, " & System.DateTime.Now.Year & " " & System.DateTime.Now.TimeOfDay.Hours & ":" & System.DateTime.Now.TimeOfDay.Minutes & "  PAGE 7")
        ecd_wall.WriteLine()
        ecd_wall.WriteLine(" SUMMARY OUTPUT DATA - GENERAL REINFORCING PIER SECTIONS - CHECK")
        ecd_wall.WriteLine()
        ecd_wall.WriteLine("        Story        Pier     Station        Pier         D/C        Pier    Shear Av   B-Zone(L)   B-Zone(R)")
        ecd_wall.WriteLine("        Label       Label    Location     Section       Ratio         Leg      Area/L      Length      Length")
        ecd_wall.WriteLine()
        Try
            Dim cmd As New OleDb.OleDbCommand
            Dim rdr As OleDbDataReader

            cmd.Connection = con
            ' This page and the last one test wall_string first. With no pier table, they write
            ' only their headers and issue no query.
            If wall_string <> vbNullString Then
                cmd.CommandText = "SELECT *  FROM [" & wall_string & "]"

                rdr = cmd.ExecuteReader
                Try
                While rdr.Read
                    ' Section designer rows are split the same way as the uniform ones: this page
                    ' takes the rows with a DCRatio value, and page 8 takes the rows with a
                    ' ReinfPercent value.
                    If rdr.GetString(rdr.GetOrdinal("DesignType")).ToUpper = "SECTION DESIGNER" Then
                        If rdr.GetValue(rdr.GetOrdinal("DCRatio")).ToString <> vbNullString Then
                            Dim i0 As Integer = rdr.GetOrdinal("Story") 'Story
                            ecd_wall.Write("       " & txt_temp1 & rdr.GetString(i0) & txt_temp1 & "       ")

                            Dim i1 As Integer = rdr.GetOrdinal("Pier") 'Pier 
                            ecd_wall.Write(txt_temp1 & rdr.GetString(i1) & txt_temp1 & "   ")

                            Dim i2 As Integer = rdr.GetOrdinal("Station") 'Station---
                            ecd_wall.Write(rdr.GetString(i2) & "     ")

                            Dim i3 As Integer = rdr.GetOrdinal("PierSec") 'piersec
                            ecd_wall.Write(txt_temp1 & rdr.GetString(i3) & txt_temp1 & "    ")

                            Dim i4 As Integer = rdr.GetOrdinal("DCRatio") 'DC_Ratio
                            ecd_wall.Write(rdr.GetValue(i4) & "    ")

                            Dim i5 As Integer = rdr.GetOrdinal("PierLeg") 'wirloc
                            ' PierLeg is read with GetString here, where the uniform pages use
                            ' GetValue, so on this page it has to be text.
                            ecd_wall.Write(rdr.GetString(i5) & "    ")

                            Dim i6 As Integer = rdr.GetOrdinal("ShearAv") 'avrebar
                            ecd_wall.Write(rdr.GetValue(i6) & "       ")

                            Dim i7 As Integer = rdr.GetOrdinal("BZoneL")
                            Dim bzonel As String = rdr.GetValue(i7).ToString
                            If bzonel = vbNullString Then bzonel = "Not Needed"
                            ecd_wall.Write(bzonel & "     ")

                            Dim i8 As Integer = rdr.GetOrdinal("BZoneR")
                            Dim bzoner As String = rdr.GetValue(i8).ToString
                            If bzoner = vbNullString Then bzoner = "Not Needed"
                            ecd_wall.WriteLine(bzoner & "     ")
                        End If

                    End If

                End While
                Finally
                    rdr.Close()
                End Try
            End If

        Catch ex As Exception
            Console.WriteLine("an error occured (sytalin6464)")
        End Try
        ecd_wall.WriteLine()
        '-----------------------------------
        ecd_wall.Write(" ETABS " & etabs_version & " File:ECD  Units:Kgf-cm")
        ecd_wall.WriteLine("  ECD 16, " & System.DateTime.Now.Year & " " & System.DateTime.Now.TimeOfDay.Hours & ":" & System.DateTime.Now.TimeOfDay.Minutes & "  PAGE 8")
        ecd_wall.WriteLine()
        ecd_wall.WriteLine(" SUMMARY OUTPUT DATA - GENERAL REINFORCING PIER SECTIONS - DESIGN")
        ecd_wall.WriteLine()
        ecd_wall.WriteLine("        Story        Pier     Station        Pier    Required     Current        Pier    Shear Av   B-Zone(L)   B-Zone(R)")
        ecd_wall.WriteLine("        Label       Label    Location     Section       Ratio       Ratio         Leg      Area/L      Length      Length")
        ecd_wall.WriteLine()
        Try
            Dim cmd As New OleDb.OleDbCommand
            Dim rdr As OleDbDataReader

            cmd.Connection = con
            If wall_string <> vbNullString Then
                cmd.CommandText = "SELECT *  FROM [" & wall_string & "]"

                rdr = cmd.ExecuteReader
                Try
                While rdr.Read
                    If rdr.GetString(rdr.GetOrdinal("DesignType")).ToUpper = "SECTION DESIGNER" Then
                        If rdr.GetValue(rdr.GetOrdinal("ReinfPercent")).ToString <> vbNullString Then
                            Dim i0 As Integer = rdr.GetOrdinal("Story") 'Story
                            ecd_wall.Write("       " & txt_temp1 & rdr.GetString(i0) & txt_temp1 & "       ")

                            Dim i1 As Integer = rdr.GetOrdinal("Pier") 'Pier 
                            ecd_wall.Write(txt_temp1 & rdr.GetString(i1) & txt_temp1 & "   ")

                            Dim i2 As Integer = rdr.GetOrdinal("Station") 'Station---
                            ecd_wall.Write(rdr.GetString(i2) & "     ")

                            Dim i3 As Integer = rdr.GetOrdinal("PierSec") 'piersec
                            ecd_wall.Write(txt_temp1 & rdr.GetString(i3) & txt_temp1 & "    ")

                            Dim i4 As Integer = rdr.GetOrdinal("ReinfPercent")
                            ' Same percent-to-ratio step as on the uniform design page. For
                            ' example, a current value of 2 prints as 0.02.
                            ecd_wall.Write(CType(Val(rdr.GetValue(i4)) / 100, String) & "    ")

                            Dim i9 As Integer = rdr.GetOrdinal("CurrPercent")
                            ecd_wall.Write(CType(Val(rdr.GetValue(i9)) / 100, String) & "    ")

                            Dim i5 As Integer = rdr.GetOrdinal("PierLeg") 'wirloc
                            ecd_wall.Write(rdr.GetString(i5) & "    ")

                            Dim i6 As Integer = rdr.GetOrdinal("ShearAv") 'avrebar
                            ecd_wall.Write(rdr.GetValue(i6) & "       ")

                            Dim i7 As Integer = rdr.GetOrdinal("BZoneL")
                            Dim bzonel As String = rdr.GetValue(i7).ToString
                            If bzonel = vbNullString Then bzonel = "Not Needed"
                            ecd_wall.Write(bzonel & "     ")

                            Dim i8 As Integer = rdr.GetOrdinal("BZoneR")
                            Dim bzoner As String = rdr.GetValue(i8).ToString
                            If bzoner = vbNullString Then bzoner = "Not Needed"
                            ecd_wall.WriteLine(bzoner & "     ")
                        End If

                    End If

                End While
                Finally
                    rdr.Close()
                End Try
            End If

        Catch ex As Exception
            Console.WriteLine("an error occured (sytalin6464)")
        End Try
        ecd_wall.WriteLine()

        ' Releases the wall file so read_write_db can reopen it in append mode for the footer.
        ecd_wall.Close()
    End Sub
#End Region

End Class
