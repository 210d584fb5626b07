' Reads the slab flexure and shear table of an Access database into a module-wide string array.
' Then, for one story at a time, it works out how much top or bottom steel each row needs beyond
' the bars the caller supplies. Adjacent rows with the same column 1 value are merged into runs,
' kept in separate top and bottom arrays. load_etabs_slab must run first: it sets the shared
' connection and fills Slab_ConcSlabDesign, which both *_sub routines read and write into columns
' 11 and 12. Each call appends after earlier runs, so calling once per story builds one list for
' all stories.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb


Module slab_m


    ''' <summary>
    ''' Shared connection: set by conection_to_db_slab and opened again by Slab_ConcSlabDesign_sub,
    ''' which is why the first routine closes it after its test open.
    ''' </summary>
    Dim con As OleDbConnection
    Dim dAdapt As OleDbDataAdapter
    Dim dSet As DataSet

    Public Slab_nConcSlabDesign As Integer
    ''' <summary>
    ''' Row 0 is never filled; rows 1 to Slab_nConcSlabDesign hold table rows, so at most 999 fit.
    ''' Columns 1 to 10 and 13 come from the table, while 11 and 12 hold the top and bottom excess
    ''' written by the *_sub routines.
    ''' </summary>
    Public Slab_ConcSlabDesign(999, 20) As String
    Public Slab_nConcSlabDesign2_top As Integer
    Public Slab_nConcSlabDesign2_bot As Integer
    ''' <summary>
    ''' One run per slot from 1 to the matching count. Columns 1 and 11 copy the row's columns 1 and
    ''' 13, 8 its column 10, 4 and 5 the first row's columns 8 and 9, and 6 and 7 the last row's.
    ''' Top keeps the largest excess in 2 and its bar text in 9.
    ''' </summary>
    Public Slab_ConcSlabDesign2_top(999, 20) As String
    Public Slab_ConcSlabDesign2_Bot(999, 20) As String
    Dim a As Integer = 0

    ''' <summary>
    ''' Opens the file only as a test; a failure is swallowed and con is closed either way, leaving
    ''' a closed connection that Slab_ConcSlabDesign_sub opens again.
    ''' </summary>
    Public Sub conection_to_db_slab(ByVal db_path As String)
        Try
            con = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & db_path)
            con.Open()

        Catch ex As Exception

        End Try
        con.Close()
    End Sub
    Public Sub load_etabs_slab()

        Dim aasyy As String
        ' The database path is whatever file was picked in the dialog on filepath1.
        aasyy = filepath1.OpenFileDialog1.FileName


        Call conection_to_db_slab(aasyy)
        Call Slab_ConcSlabDesign_sub()

    End Sub
    Public Sub Slab_ConcSlabDesign_sub()
        Try
            Dim cmd As OleDbCommand
            Dim reader As OleDbDataReader
            Dim counter As Integer = 1
            ' A table that is missing or empty leaves no rows of an earlier project.
            Slab_nConcSlabDesign = 0
            cmd = New OleDbCommand()
            reader = Nothing
            cmd.Connection = con
            con.Open()
            cmd.CommandText = "SELECT *  FROM [Concrete Slab Design - Flexure and Shear Data]"
            reader = cmd.ExecuteReader


            While reader.Read
                ' Rows are stored from 1 and the counter before it is incremented, so this holds
                ' both the index of the last row read and the row count; loops run
                ' "1 To Slab_nConcSlabDesign" inclusive.
                Slab_nConcSlabDesign = counter
                ' Table fields 4, 5, 8, 9 and 12 to 16 are skipped; array columns 11 and 12 are
                ' left for the computed excess, and field 0 goes to column 13, the value the story
                ' filters compare against.
                Slab_ConcSlabDesign(counter, 1) = reader.GetValue(1).trim(" ")
                Slab_ConcSlabDesign(counter, 2) = reader.GetValue(2).ToString.Trim(" ")
                Slab_ConcSlabDesign(counter, 3) = reader.GetValue(3).ToString.Trim(" ")
                Slab_ConcSlabDesign(counter, 4) = reader.GetValue(6).ToString.Trim(" ")
                Slab_ConcSlabDesign(counter, 5) = reader.GetValue(7).ToString.Trim(" ")
                Slab_ConcSlabDesign(counter, 6) = reader.GetValue(10).ToString.Trim(" ")
                Slab_ConcSlabDesign(counter, 7) = reader.GetValue(11).ToString.Trim(" ")
                Slab_ConcSlabDesign(counter, 8) = reader.GetValue(17).ToString.Trim(" ")
                Slab_ConcSlabDesign(counter, 9) = reader.GetValue(18).ToString.Trim(" ")
                Slab_ConcSlabDesign(counter, 10) = reader.GetValue(19).trim(" ")

                Slab_ConcSlabDesign(counter, 13) = reader.GetValue(0).trim(" ")
                counter = counter + 1
            End While
            con.Close()
        Catch ex As Exception
            ' Shown also when conection_to_db_slab could not open the database, since con.Open
            ' fails here again.
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub Slab_ConcSlabDesign2_top_sub(ByVal rebardistancetop As Double, ByVal AStop1 As Double, ByVal storyname As String, ByVal dia_taghviat_top As Double)
        Dim mm1 As Integer
        Dim dd As Integer
        Dim y As Double = 0
        Dim ff As Double
        For mm1 = 1 To Slab_nConcSlabDesign
            ' Only an uppercase storyname can match, since the stored value is uppercased but
            ' storyname is compared as passed.
            If Slab_ConcSlabDesign(mm1, 13).ToUpper = storyname Then

                ' Provided steel y is column 3 divided by the spacing, times the area per bar. For
                ' example, column 3 = 2, rebardistancetop = 0.2 and AStop1 = 0.5 give y = 5; with
                ' columns 4 and 5 at 6 and 4, ff is 6 - 5 = 1. A negative ff means the given bars
                ' suffice.
                y = (Val(Slab_ConcSlabDesign(mm1, 3)) / rebardistancetop) * AStop1

                ff = Math.Max(Val(Slab_ConcSlabDesign(mm1, 4)), Val(Slab_ConcSlabDesign(mm1, 5))) - y

                Slab_ConcSlabDesign(mm1, 11) = ff
                ' A zero column 3 makes y zero and would report the whole demand, so the row's
                ' excess is forced to 0 instead.
                If Val(Slab_ConcSlabDesign(mm1, 3)) = 0 Then Slab_ConcSlabDesign(mm1, 11) = 0

            End If
        Next mm1
        ' Starting from the previous count makes each call append after runs stored for earlier
        ' stories.
        dd = Slab_nConcSlabDesign2_top
        ' Neighbouring rows are compared in pairs, so a row contributes only when its neighbour
        ' has the same story and the same column 1 value; a row with no such neighbour is never
        ' stored.
        For mm1 = 1 To Slab_nConcSlabDesign - 1
            If Slab_ConcSlabDesign(mm1, 13).ToUpper = storyname And Slab_ConcSlabDesign(mm1 + 1, 13).ToUpper = storyname Then
                If Slab_ConcSlabDesign(mm1, 1) = Slab_ConcSlabDesign(mm1 + 1, 1) Then
                    If Val(Slab_ConcSlabDesign(mm1, 11)) <= 0 And Val(Slab_ConcSlabDesign(mm1 + 1, 11)) <= 0 Then
                        ' A pair with no excess moves on to a fresh slot, ending the current run;
                        ' that slot is filled by the next pair with excess or stays Nothing.
                        dd = dd + 1
                    End If
                    If Val(Slab_ConcSlabDesign(mm1, 11)) > 0 Or Val(Slab_ConcSlabDesign(mm1 + 1, 11)) > 0 Then
                        ' A zero in column 2 of the first row also starts a new slot.
                        If Val(Slab_ConcSlabDesign(mm1, 2)) = 0 Then dd = dd + 1
                        ' Column 4 being Nothing marks an unused slot, which starts a run.
                        ' Otherwise the pair extends the run: the largest excess is kept and the
                        ' end values in 6 and 7 move to the later row.
                        If Slab_ConcSlabDesign2_top(dd, 4) Is Nothing Then
                            Slab_ConcSlabDesign2_top(dd, 1) = Slab_ConcSlabDesign(mm1, 1)
                            Slab_ConcSlabDesign2_top(dd, 11) = Slab_ConcSlabDesign(mm1, 13)
                            Slab_ConcSlabDesign2_top(dd, 2) = Math.Max(Val(Slab_ConcSlabDesign2_top(dd, 2)), Math.Max(Val(Slab_ConcSlabDesign(mm1, 11)), Val(Slab_ConcSlabDesign(mm1 + 1, 11))))
                            Slab_ConcSlabDesign2_top(dd, 9) = Area_to_areatext_taghviat_slab(Val(Slab_ConcSlabDesign2_top(dd, 2)), dia_taghviat_top, storyname)
                            Slab_ConcSlabDesign2_top(dd, 8) = Slab_ConcSlabDesign(mm1, 10)
                            Slab_ConcSlabDesign2_top(dd, 4) = Val(Slab_ConcSlabDesign(mm1, 8))
                            Slab_ConcSlabDesign2_top(dd, 5) = Val(Slab_ConcSlabDesign(mm1, 9))
                            Slab_ConcSlabDesign2_top(dd, 6) = Val(Slab_ConcSlabDesign(mm1 + 1, 8))
                            Slab_ConcSlabDesign2_top(dd, 7) = Val(Slab_ConcSlabDesign(mm1 + 1, 9))
                        Else
                            Slab_ConcSlabDesign2_top(dd, 2) = Math.Max(Val(Slab_ConcSlabDesign2_top(dd, 2)), Math.Max(Val(Slab_ConcSlabDesign(mm1, 11)), Val(Slab_ConcSlabDesign(mm1 + 1, 11))))
                            Slab_ConcSlabDesign2_top(dd, 9) = Area_to_areatext_taghviat_slab(Val(Slab_ConcSlabDesign2_top(dd, 2)), dia_taghviat_top, storyname)
                            Slab_ConcSlabDesign2_top(dd, 6) = Val(Slab_ConcSlabDesign(mm1 + 1, 8))
                            Slab_ConcSlabDesign2_top(dd, 7) = Val(Slab_ConcSlabDesign(mm1 + 1, 9))

                        End If

                    End If
                End If
            End If
        Next mm1
        Slab_nConcSlabDesign2_top = dd

    End Sub
    Public Sub Slab_ConcSlabDesign2_Bot_sub(ByVal rebardistanceBot As Double, ByVal ASBot1 As Double, ByVal storyname As String, ByVal dia_taghviat_bot As Double)
        Dim mm1 As Integer
        Dim dd As Integer
        Dim y As Double = 0
        Dim ff As Double
        For mm1 = 1 To Slab_nConcSlabDesign
            If Slab_ConcSlabDesign(mm1, 13).ToUpper = storyname Then

                ' Same calculation as the top routine, but using columns 6 and 7 and writing
                ' column 12.
                y = (Val(Slab_ConcSlabDesign(mm1, 3)) / rebardistanceBot) * ASBot1

                ff = Math.Max(Val(Slab_ConcSlabDesign(mm1, 6)), Val(Slab_ConcSlabDesign(mm1, 7))) - y

                Slab_ConcSlabDesign(mm1, 12) = ff
                If Val(Slab_ConcSlabDesign(mm1, 3)) = 0 Then Slab_ConcSlabDesign(mm1, 12) = 0

            End If
        Next mm1
        dd = Slab_nConcSlabDesign2_bot
        For mm1 = 1 To Slab_nConcSlabDesign - 1
            If Slab_ConcSlabDesign(mm1, 13).ToUpper = storyname And Slab_ConcSlabDesign(mm1 + 1, 13).ToUpper = storyname Then
                If Slab_ConcSlabDesign(mm1, 1) = Slab_ConcSlabDesign(mm1 + 1, 1) Then
                    If Val(Slab_ConcSlabDesign(mm1, 12)) <= 0 And Val(Slab_ConcSlabDesign(mm1 + 1, 12)) <= 0 Then
                        dd = dd + 1
                    End If
                    If Val(Slab_ConcSlabDesign(mm1, 12)) > 0 Or Val(Slab_ConcSlabDesign(mm1 + 1, 12)) > 0 Then
                        If Val(Slab_ConcSlabDesign(mm1, 2)) = 0 Then dd = dd + 1
                        If Slab_ConcSlabDesign2_Bot(dd, 4) Is Nothing Then
                            Slab_ConcSlabDesign2_Bot(dd, 1) = Slab_ConcSlabDesign(mm1, 1)
                            Slab_ConcSlabDesign2_Bot(dd, 11) = Slab_ConcSlabDesign(mm1, 13)
                            ' Bottom runs keep the excess in column 3 and the bar text in column
                            ' 10, not 2 and 9.
                            Slab_ConcSlabDesign2_Bot(dd, 3) = Math.Max(Val(Slab_ConcSlabDesign2_Bot(dd, 3)), Math.Max(Val(Slab_ConcSlabDesign(mm1, 12)), Val(Slab_ConcSlabDesign(mm1 + 1, 12))))
                            Slab_ConcSlabDesign2_Bot(dd, 10) = Area_to_areatext_taghviat_slab((Val(Slab_ConcSlabDesign2_Bot(dd, 3))), dia_taghviat_bot, storyname)
                            Slab_ConcSlabDesign2_Bot(dd, 8) = Slab_ConcSlabDesign(mm1, 10)
                            Slab_ConcSlabDesign2_Bot(dd, 4) = Val(Slab_ConcSlabDesign(mm1, 8))
                            Slab_ConcSlabDesign2_Bot(dd, 5) = Val(Slab_ConcSlabDesign(mm1, 9))
                            Slab_ConcSlabDesign2_Bot(dd, 6) = Val(Slab_ConcSlabDesign(mm1 + 1, 8))
                            Slab_ConcSlabDesign2_Bot(dd, 7) = Val(Slab_ConcSlabDesign(mm1 + 1, 9))
                        Else

                            Slab_ConcSlabDesign2_Bot(dd, 3) = Math.Max(Val(Slab_ConcSlabDesign2_Bot(dd, 3)), Math.Max(Val(Slab_ConcSlabDesign(mm1, 12)), Val(Slab_ConcSlabDesign(mm1 + 1, 12))))
                            Slab_ConcSlabDesign2_Bot(dd, 10) = Area_to_areatext_taghviat_slab((Val(Slab_ConcSlabDesign2_Bot(dd, 3))), dia_taghviat_bot, storyname)
                            Slab_ConcSlabDesign2_Bot(dd, 6) = Val(Slab_ConcSlabDesign(mm1 + 1, 8))
                            Slab_ConcSlabDesign2_Bot(dd, 7) = Val(Slab_ConcSlabDesign(mm1 + 1, 9))
                        End If
                    End If
                End If
            End If
        Next mm1
        Slab_nConcSlabDesign2_bot = dd

    End Sub
    ''' <summary>
    ''' Turns a steel area into a bar label: the count of dia_taghviat bars, rounded up, then "T",
    ''' then the diameter times 10. For As0 = 10 and diameter 2, the bar area is pi, 10 / 3.1416 =
    ''' 3.18 is raised to 4, giving "4T20".
    ''' </summary>
    Private Function Area_to_areatext_taghviat_slab(ByVal As0 As Double, ByVal dia_taghviat As Double, ByVal story As String) As String


        Dim db_Dia As Double = dia_taghviat
        Dim nbars0 As Double
        Dim nbars0x As Double
        Dim area As Double = Math.PI * (db_Dia / 2) ^ 2
        ' Rounding to two places first means a ratio of 3.004 becomes 3.00 and stays 3 bars, while
        ' 3.006 becomes 4.
        nbars0 = Math.Round(As0 / area, 2)
        If Not Int(nbars0) = nbars0 Then nbars0 = Int(nbars0) + 1
        nbars0x = nbars0
        Return nbars0x & "T" & db_Dia * 10

    End Function

End Module
