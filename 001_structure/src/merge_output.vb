' Merges two structural design outputs of the same model into one result by keeping the larger of
' each pair of numeric values. The user picks two input files and an output folder. For text
' input, read_text loads both files into class-level line and word arrays, and merge_text then
' compares them line by line and writes the merged file. For Access input, copy_mdb_1 first copies
' the first database to the output path, and merg_access then rewrites the column and beam summary
' tables in that copy. The arrays are shared between the reading and merging steps, so reading
' must finish before merging starts.
Imports System.IO
Imports System.Data.OleDb
Imports System.IO.File

Public Class merge_output
    ''' <summary>
    ''' Paths set by the pickers; Button4 refuses to run while any of them is empty.
    ''' </summary>
    Dim strFileName1, strFileName2, strsavepath As String
    ''' <summary>
    ''' Lines are stored from index 1, so line n of a file sits at index n and index 0 stays unused.
    ''' </summary>
    Dim file1_line(99999), file2_line(99999) As String
    ''' <summary>
    ''' The first index is the line or row number, counted from 1, and the second is the word or
    ''' column position, from 1 to 99.
    ''' </summary>
    Dim file1_word(99999, 99), file2_word(99999, 99) As String
    ''' <summary>
    ''' filesave_line is built by appending words, so it has to start empty before each text merge.
    ''' </summary>
    Dim filesave_line(99999), filesave_word(99999, 99) As String
    ''' <summary>
    ''' Number of lines or rows actually filled in the matching arrays; the merge loops stop at
    ''' these counts.
    ''' </summary>
    Dim nlinefile1, nlinefile2, nlinefilesave As Integer

    ''' <summary>
    ''' Full names of the summary tables, found by their leading words in the first database's
    ''' schema.
    ''' </summary>
    Dim column_string, beam_string, wall_string As String
    Dim etabs_version As String


    ''' <summary>
    ''' Picks the first input file; the dialog filter follows the version combo, with index 0 for
    ''' text files and 1 for Access databases.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Select Case combo_etabsversion.SelectedIndex
            Case 0
                OpenFileDialog1.Title = "Open Etabs 9 Design text File"
                OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt"
                OpenFileDialog1.FileName = ""
            Case 1
                OpenFileDialog1.Title = "Open Etabs 2017 Ms Access (mdb) File"
                OpenFileDialog1.Filter = "Ms Access Files (*.mdb)|*.mdb"
                OpenFileDialog1.FileName = ""
        End Select
        ' If the dialog is cancelled, the earlier path is kept.
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            strFileName1 = OpenFileDialog1.FileName
            txt_file1.Text = strFileName1
        Else

        End If
    End Sub

    ''' <summary>
    ''' Picks the second input file, with the same filter rules as Button1.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Select Case combo_etabsversion.SelectedIndex
            Case 0
                OpenFileDialog1.Title = "Open Etabs Design text File"
                OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt"
                OpenFileDialog1.FileName = ""
            Case 1
                OpenFileDialog1.Title = "Open Etabs 2017 Ms Access (mdb) File"
                OpenFileDialog1.Filter = "Ms Access Files (*.mdb)|*.mdb"
                OpenFileDialog1.FileName = ""
        End Select
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            strFileName2 = OpenFileDialog1.FileName
            txt_file2.Text = strFileName2
        Else

        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disables the button while working, because the DoEvents calls inside the merge let the form
    ''' handle clicks, and a second click could start an overlapping merge.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.UseWaitCursor = True
        Button4.Enabled = False
        ' In VB an unset String compares equal to "", so a path never picked also fails this
        ' check.
        If strFileName1 = "" Or strFileName2 = "" Or strsavepath = "" Then
            MsgBox("Complete all data")
        Else
            Select Case combo_etabsversion.SelectedIndex
                Case 0
                    ' merge_text runs only when both files were read without an exception.
                    If read_text() Then merge_text()
                Case 1
                    ' The copy must exist before merg_access opens its connection to the output
                    ' path.
                    copy_mdb_1()
                    merg_access()

            End Select
        End If

        Me.UseWaitCursor = False
        Button4.Enabled = True
    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        combo_etabsversion.SelectedIndex = 0

        If Val(_Data.Language) = 0 Then
        ElseIf Val(_Data.Language) = 1 Then
            Button1.Text = "انتخاب"
            Button2.Text = "انتخاب"
            Button3.Text = "انتخاب"
            Button5.Text = "انصراف"
            Button4.Text = "ترکیب"
            Label1.Text = "نسخه ایتبس"
            Label2.Text = "فایل %100 "
            Label3.Text = "فایل %25 "
            Label4.Text = "مسیر ذخیره"

        End If

    End Sub

    ''' <summary>
    ''' Chooses the folder where merged output is written.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim strfilename3 As String = OpenFileDialog1.FileName
        ' The folder dialog starts in the folder of the last file picked, if a file was picked.
        If strfilename3 <> "" Then
            Dim newFile As New IO.FileInfo(strfilename3)
            Dim filenewpath As String
            filenewpath = newFile.DirectoryName
            FolderBrowserDialog1.SelectedPath = filenewpath
        End If
        ' The dialog result is not checked, so on cancel the previous or preset SelectedPath
        ' becomes the save path.
        FolderBrowserDialog1.ShowDialog()
        strsavepath = FolderBrowserDialog1.SelectedPath
        txt_savepath.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' Reads both text files into the line and word arrays and returns False after showing the
    ''' error if anything throws. Split with no delimiter splits on single spaces, so runs of spaces
    ''' yield empty entries, which are skipped. For example, "C1  400 500" becomes words 1 to 3: C1,
    ''' 400, 500.
    ''' </summary>
    Private Function read_text() As Boolean
        ' Each merge starts from empty lines and words.
        ReDim file1_line(99999), file2_line(99999), file1_word(99999, 99), file2_word(99999, 99), filesave_line(99999)
        Try
            Dim path As String
            Dim sLine, w As String
            Dim arrStr1(), arrStr2() As String
            path = strFileName1
            Dim nline, nword As Integer
            nline = 0
            nword = 0
            Dim objReader As New System.IO.StreamReader(path)
            sLine = objReader.ReadLine()
            Do While Not sLine Is Nothing
                Application.DoEvents()
                nline = nline + 1
                file1_line(nline) = sLine
                arrStr1 = Microsoft.VisualBasic.Split(sLine)

                For Each w In arrStr1
                    If w <> "" Then
                        nword = nword + 1
                        If nword > 99 Then MsgBox("This text file is not supported. Please contact info@vendor.example")
                        file1_word(nline, nword) = w
                    End If
                Next
                ' The word position restarts at 1 for every line.
                nword = 0
                sLine = objReader.ReadLine()
            Loop
            nlinefile1 = nline
            objReader.Close()

            ' The second file goes through the same steps into the file2 arrays.
            path = strFileName2
            nline = 0
            nword = 0
            Dim objReader2 = New System.IO.StreamReader(path)
            sLine = objReader2.ReadLine()
            Do While Not sLine Is Nothing
                Application.DoEvents()
                nline = nline + 1
                file2_line(nline) = sLine
                arrStr1 = Microsoft.VisualBasic.Split(sLine)

                For Each w In arrStr1
                    If w <> "" Then
                        nword = nword + 1
                        If nword > 99 Then MsgBox("This text file is not supported. Please contact info@vendor.example")
                        file2_word(nline, nword) = w
                    End If
                Next
                nword = 0
                sLine = objReader2.ReadLine()
            Loop
            nlinefile2 = nline

            objReader2.Close()
            Return True
        Catch ex As Exception
            MsgBox(Err.Description)
            Return False
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Builds each output line. Lines that match exactly are copied unchanged. Otherwise, at each
    ''' word position where either file has a word, the larger numeric value is kept, or file 1's
    ''' word if neither is numeric. For example, "B1 12.5 300" and "B1 14 300" give " B1 14 300",
    ''' with a leading space and the original spacing lost.
    ''' </summary>
    Private Sub merge_text()
        Try
            Dim n, nmax As Integer
            ' Covers the longer file; lines missing from the shorter one are unset, so those lines
            ' are rebuilt from the words alone.
            nmax = Math.Max(nlinefile1, nlinefile2)
            For n = 1 To nmax
                Dim NN As Integer
                If file1_line(n) = file2_line(n) Then
                    filesave_line(n) = file1_line(n)
                Else
                    For NN = 1 To 99
                        If file1_word(n, NN) <> "" Or file2_word(n, NN) <> "" Then
                            If IsNumeric(file1_word(n, NN)) Or IsNumeric(file2_word(n, NN)) Then
                                ' Val turns a non-numeric or empty word into 0, so "abc" against
                                ' "20" gives 20. The Double result is turned back into text by the
                                ' concatenation.
                                filesave_line(n) = filesave_line(n) & " " & Math.Max(Val(file1_word(n, NN)), Val(file2_word(n, NN)))
                            Else
                                filesave_line(n) = filesave_line(n) & " " & file1_word(n, NN)
                            End If
                        End If
                    Next
                End If
            Next
            nlinefilesave = Math.Max(nlinefile1, nlinefile2)
            Dim newFile As New IO.FileInfo(strFileName1)
            Dim save_path As String
            ' For an input named des.txt, the output is des.txt prefixed with "ECD-merge_",
            ' written in the chosen save folder.
            save_path = strsavepath & "\ECD-merge_" & newFile.Name
            Dim objWriter As New System.IO.StreamWriter(save_path, False)
            For n = 1 To nlinefilesave
                objWriter.WriteLine(filesave_line(n))
            Next
            ' A blank line separates the merged data from the trailing signature line.
            objWriter.WriteLine()
            objWriter.Write("Etabs - Easy Concrete Detailing (ECD) --> This file is generated by ECD - https://vendor.example")
            objWriter.Close()
            MsgBox("File is created successfully:" & vbNewLine & save_path, MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Copies the first database to the output path, so every table not rewritten later keeps file
    ''' 1's content. AllDialogs shows the system progress and overwrite prompts, and DoNothing means
    ''' a user cancel returns quietly.
    ''' </summary>
    Private Sub copy_mdb_1()
        Dim newFile As New IO.FileInfo(strFileName1)
        Dim save_path As String
        save_path = strsavepath & "\ECD-merge_" & newFile.Name
        My.Computer.FileSystem.CopyFile(strFileName1, save_path, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)
    End Sub

    ''' <summary>
    ''' Merges the column and beam summary tables of both databases into the copy made by
    ''' copy_mdb_1. Each table is read into the word arrays, merged cell by cell, and then fully
    ''' replaced in the output.
    ''' </summary>
    Private Sub merg_access()
        Dim newFile As New IO.FileInfo(strFileName1)
        Dim save_path As String
        save_path = strsavepath & "\ECD-merge_" & newFile.Name


        Dim conn1, conn2, connout As New OleDbConnection
        Dim connstring1, connstring2, connstringout As String

        connstring1 = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strFileName1
        connstring2 = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strFileName2
        connstringout = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & save_path

        conn1 = New OleDbConnection(connstring1)
        conn2 = New OleDbConnection(connstring2)
        connout = New OleDbConnection(connstringout)

        conn1.Open()
        conn2.Open()
        connout.Open()

        Dim cmd1 As New OleDbCommand
        Dim LeaderRow1 As OleDbDataReader = Nothing

        cmd1.Connection = conn1

        Dim cmd2 As New OleDbCommand
        Dim LeaderRow2 As OleDbDataReader = Nothing

        cmd2.Connection = conn2

        Dim cmdout As New OleDbCommand
        Dim LeaderRowout As OleDbDataReader = Nothing

        cmdout.Connection = connout


        Dim tables(99) As String
        Dim strSQL As String
        Dim oDT As New DataTable
        Dim m, j, k, ncol, nrow As Integer

        ' The restriction array is catalog, schema, table name and type, so only user tables are
        ' listed, without system tables or views.
        oDT = conn1.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

        For m = 0 To oDT.Rows.Count - 1
            If oDT.Rows(m).Item("TABLE_TYPE").ToString = "TABLE" Then
                ' tables is indexed by schema row, so non-matching rows leave empty slots, which
                ' the next loop skips.
                tables(m) = oDT.Rows(m).Item("TABLE_NAME").ToString
            End If
        Next

        For m = 0 To oDT.Rows.Count - 1
            If tables(m) <> "" Then
                ' split_line(..., 0) joins the first three words, so any table whose name starts
                ' with "Concrete Column Summary" matches. The wall table also needs "Summary" as
                ' its fifth word.
                If split_line(tables(m), 0) = "Concrete Column Summary" Then column_string = tables(m)
                If split_line(tables(m), 0) = "Concrete Beam Summary" Then beam_string = tables(m)
                If split_line(tables(m), 0) = "Shear Wall Pier" And split_line(tables(m), 4) = "Summary" Then wall_string = tables(m)
            End If
        Next

        ' read column table
        cmd1.CommandText = "SELECT *  FROM [" & column_string & "]"
        LeaderRow1 = cmd1.ExecuteReader()
        ' The column count from file 2's reader replaces this value, and that later count drives
        ' the merge and insert loops.
        ncol = LeaderRow1.FieldCount
        nrow = 0
        While (LeaderRow1.Read())
            nrow = nrow + 1
            For k = 1 To ncol
                file1_word(nrow, k) = LeaderRow1.GetValue(k - 1).ToString()
            Next
            ' Set inside the loop, so it changes only when at least one row is read.
            nlinefile1 = nrow
        End While
        LeaderRow1.Close()


        cmd2.CommandText = "SELECT *  FROM [" & column_string & "]"
        LeaderRow2 = cmd2.ExecuteReader()
        ncol = LeaderRow2.FieldCount
        nrow = 0
        While (LeaderRow2.Read())
            nrow = nrow + 1
            For k = 1 To ncol
                file2_word(nrow, k) = LeaderRow2.GetValue(k - 1).ToString()
            Next
            nlinefile2 = nrow
        End While
        LeaderRow2.Close()

        ' merge values
        If nlinefile1 <> nlinefile2 Then
            MsgBox("The input files are from different projects.")
            ' Leaves both tables unmerged and goes straight to closing the connections, so the
            ' output keeps file 1's data.
            GoTo close_all
        End If
        For j = 1 To nlinefile1
            For k = 1 To ncol
                If IsNumeric(file1_word(j, k)) Or IsNumeric(file2_word(j, k)) Then
                    ' Same rule as the text merge: if either cell is numeric, the larger Val wins;
                    ' otherwise file 1's text is kept.
                    filesave_word(j, k) = Math.Max(Val(file1_word(j, k)), Val(file2_word(j, k)))
                Else
                    filesave_word(j, k) = file1_word(j, k)
                End If
            Next
        Next
        ' save merged values
        cmdout.CommandText = "DELETE FROM [" & column_string & "]"
        ' Empties the table in the copy so the merged rows replace file 1's rows instead of being
        ' added to them.
        cmdout.ExecuteNonQuery()
        Dim strline As String
        For j = 1 To nlinefile1
            Application.DoEvents()
            strline = ""
            For k = 1 To ncol
                ' Empty cells are sent as 0, so every placeholder gets a value.
                If filesave_word(j, k) = "" Then filesave_word(j, k) = 0
                If k = 1 Then
                    strline = strline & "?"
                Else
                    strline = strline & ",?"
                End If
                ' OLE DB binds "?" placeholders by position, so the order in which parameters are
                ' added must match the column order. The @p names only keep them distinct.
                cmdout.Parameters.AddWithValue("@p" & k, filesave_word(j, k))
            Next
            cmdout.CommandText = "INSERT INTO [" & column_string & "] VALUES (" & strline & ")"
            cmdout.ExecuteNonQuery()
            ' Clears the parameters so the next row again has exactly ncol of them.
            cmdout.Parameters.Clear()
        Next

        ' read beam table
        cmd1.CommandText = "SELECT *  FROM [" & beam_string & "]"
        LeaderRow1 = cmd1.ExecuteReader()
        ncol = LeaderRow1.FieldCount
        nrow = 0
        While (LeaderRow1.Read())
            nrow = nrow + 1
            For k = 1 To ncol
                file1_word(nrow, k) = LeaderRow1.GetValue(k - 1).ToString()
            Next
            nlinefile1 = nrow
        End While
        LeaderRow1.Close()


        ' Beam rows from file 2 are read exactly like the column rows above.
        cmd2.CommandText = "SELECT *  FROM [" & beam_string & "]"
        LeaderRow2 = cmd2.ExecuteReader()
        ncol = LeaderRow2.FieldCount
        nrow = 0
        While (LeaderRow2.Read())
            nrow = nrow + 1
            For k = 1 To ncol
                file2_word(nrow, k) = LeaderRow2.GetValue(k - 1).ToString()
            Next
            nlinefile2 = nrow
        End While
        LeaderRow2.Close()

        ' merge values
        If nlinefile1 <> nlinefile2 Then
            MsgBox("The input files are from different projects.")
            ' A row-count mismatch here keeps the column table already merged and leaves the beam
            ' table as copied.
            GoTo close_all
        End If
        For j = 1 To nlinefile1
            For k = 1 To ncol
                If IsNumeric(file1_word(j, k)) Or IsNumeric(file2_word(j, k)) Then
                    filesave_word(j, k) = Math.Max(Val(file1_word(j, k)), Val(file2_word(j, k)))
                Else
                    filesave_word(j, k) = file1_word(j, k)
                End If
            Next
        Next
        ' save merged values
        cmdout.CommandText = "DELETE FROM [" & beam_string & "]"
        cmdout.ExecuteNonQuery()

        For j = 1 To nlinefile1
            Application.DoEvents()
            strline = ""
            For k = 1 To ncol
                If filesave_word(j, k) = "" Then filesave_word(j, k) = 0
                If k = 1 Then
                    strline = strline & "?"
                Else
                    strline = strline & ",?"
                End If
                cmdout.Parameters.AddWithValue("@p" & k, filesave_word(j, k))
            Next
            cmdout.CommandText = "INSERT INTO [" & beam_string & "] VALUES (" & strline & ")"
            cmdout.ExecuteNonQuery()
            cmdout.Parameters.Clear()
        Next

' Both the normal path and the mismatch jumps end here, so all three connections are closed.
close_all:
        conn1.Close()
        conn2.Close()
        connout.Close()

    End Sub
    ''' <summary>
    ''' Returns the windex-th non-empty space-separated word, counted from 1, or the first three
    ''' words joined by spaces when windex is 0. Missing words are unset and concatenate as empty.
    ''' For example, "Concrete Beam Summary ACI" with 0 gives "Concrete Beam Summary", and with 4
    ''' gives "ACI".
    ''' </summary>
    Private Function split_line(ByVal linestring As String, ByVal windex As Integer) As String
        Dim listStr() As String
        Dim arrStr(), w As String
        Dim j As Integer
        ReDim arrStr(99)
        If linestring <> "" Then
            Dim Words
            Words = Split(linestring)
            j = 0

            For Each w In Words
                If w <> "" Then
                    j = j + 1
                    arrStr(j) = w
                End If
            Next
        End If

        If windex = 0 Then
            split_line = arrStr(1) & " " & arrStr(2) & " " & arrStr(3)
        Else
            split_line = arrStr(windex)
        End If
    End Function
End Class
