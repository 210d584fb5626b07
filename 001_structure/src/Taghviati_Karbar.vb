' Lets the user edit a custom reinforcement table in which each row gives an area range (from,
' to), a bar count and a bar diameter. On load, the grid gets four unsortable columns with English
' or Persian headers, chosen by the language setting. It then fills from the comma-separated file
' addbars.bravovia.ir in the application folder. Saving writes the grid back to that file in the
' same layout, so load and save must keep one format: the row header first, then the cells, each
' followed by a comma. The defaults button fills sample rows after a yes/no prompt.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports ecdcolor
Imports DevComponents.DotNetBar
Imports System.IO
Public Class taghviati_karbar
    Private Sub taghviati_karbar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' ButtonX1 is hidden here and its click handler is empty.
        ButtonX1.Visible = False
        DG_taghviat.ColumnCount = 4
        ' A language value of 0 gives English headers and 1 gives Persian headers. Any other value
        ' leaves the headers unset.
        If Val(_Data.Language) = 0 Then
            DG_taghviat.Columns(0).HeaderText = "From area"
            DG_taghviat.Columns(1).HeaderText = "To area"
            DG_taghviat.Columns(2).HeaderText = "Number"
            DG_taghviat.Columns(3).HeaderText = "Diameter"
            Me.Text = "Define custom reinforcement"
            Me.GroupBox1.Text = "Reinforcement for different areas"
        ElseIf Val(_Data.Language) = 1 Then
            DG_taghviat.Columns(0).HeaderText = "از سطح مقطع"
            DG_taghviat.Columns(1).HeaderText = "تا سطح مقطع"
            DG_taghviat.Columns(2).HeaderText = "تعداد"
            DG_taghviat.Columns(3).HeaderText = "قطر"
        End If
        DG_taghviat.Columns(0).Width = 100
        DG_taghviat.Columns(1).Width = 100
        DG_taghviat.Columns(2).Width = 50
        DG_taghviat.Columns(3).Width = 80
        DG_taghviat.RowHeadersWidth = 40
        DG_taghviat.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DG_taghviat.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DG_taghviat.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        DG_taghviat.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        ' A missing or unreadable file jumps to Error_load, which shows the error and keeps any
        ' rows already read.
        On Error GoTo Error_load
        Dim path_taghvi As String = My.Application.Info.DirectoryPath & "\addbars.bravovia.ir"
        Dim stream As New System.IO.StreamReader(path_taghvi)
        Dim lineinfile As String = stream.ReadLine()
        Dim strBuf As String
        Dim j As Integer
        Dim counter As Integer
        Dim data_table() As String
        While Not lineinfile Is Nothing
            i = i + 1
            ' The grid always holds one row past the line being filled. That spare row is removed
            ' after the loop.
            DG_taghviat.RowCount = i + 1
            data_table = Split(lineinfile, ",")
            counter = -1
            j = -1
            For Each strBuf In data_table
                j = j + 1
                ' Widens the grid so the cell at index j - 1 exists. For example, the sixth field
                ' (j = 5) goes to cell 4, so ColumnCount becomes 5.
                If DG_taghviat.ColumnCount < j Then
                    DG_taghviat.ColumnCount = j
                End If
                ' Because counter starts at -1, the first field of a line becomes the row header
                ' and later fields fill cells 0, 1, 2 and so on. For example, "1,0,0.5,1,12," puts
                ' 1 in the header, fills cells 0 to 3, and puts the empty trailing field in cell
                ' 4.
                If counter = -1 Then
                    DG_taghviat.Rows(i - 1).HeaderCell.Value = strBuf
                Else
                    DG_taghviat.Rows(i - 1).Cells(counter).Value = strBuf
                End If
                counter = counter + 1
            Next
            lineinfile = stream.ReadLine()
        End While
        stream.Close()
        DG_taghviat.RowCount = (DG_taghviat.RowCount - 1)
        ' Cuts the grid back to four columns, dropping the extra column created for the trailing
        ' comma of each saved line.
        DG_taghviat.ColumnCount = 4
        Exit Sub
Error_load:
        MsgBox(Err.Description)
    End Sub


    Private Sub ButtonX4_Click(sender As Object, e As EventArgs) Handles ButtonX4.Click
        Try
            Dim i As Integer, j As Integer
            Dim path_taghvi As String = My.Application.Info.DirectoryPath & "\addbars.bravovia.ir"
            Dim taghviati_stream As StreamWriter
            taghviati_stream = New System.IO.StreamWriter(path_taghvi)
            For i = 0 To DG_taghviat.RowCount - 1
                ' Writing a comma after every value, including the last cell, produces the
                ' trailing empty field that the load routine expects.
                taghviati_stream.Write(DG_taghviat.Rows.Item(i).HeaderCell.Value)
                taghviati_stream.Write(",")
                For j = 0 To DG_taghviat.ColumnCount - 1
                    taghviati_stream.Write(DG_taghviat.Rows.Item(i).Cells(j).Value)
                    taghviati_stream.Write(",")
                Next
                taghviati_stream.WriteLine()
            Next
            taghviati_stream.Close()
            ' This reloads the saved file into Beamstory so the new table takes effect. The dialog
            ' closes only when saving succeeded.
            Beamstory.Load_taghviati_beam_from_file()
        Catch ex As Exception
            ' On any failure the form stays open, so the edits remain in the grid.
            MsgBox(Err.Description)
            Exit Sub
        Finally
        End Try
        Me.Close()
    End Sub


    Private Sub ButtonX2_Click(sender As Object, e As EventArgs) Handles ButtonX2.Click
        Dim aa As MsgBoxResult
        aa = MsgBox("Do you want to load default values?", MsgBoxStyle.YesNo)
        If aa = MsgBoxResult.Yes Then
            '' call reinforce areas and bars used:
            DG_taghviat.RowCount = 5
            DG_taghviat.Rows(0).Cells(0).Value = "0"
            DG_taghviat.Rows(0).Cells(1).Value = "0.5"
            DG_taghviat.Rows(0).Cells(2).Value = "1"
            DG_taghviat.Rows(0).Cells(3).Value = "12"
            DG_taghviat.Rows(1).Cells(0).Value = "0.5"
            DG_taghviat.Rows(1).Cells(1).Value = "1.54"
            DG_taghviat.Rows(1).Cells(2).Value = "1"
            DG_taghviat.Rows(1).Cells(3).Value = "14"
            DG_taghviat.Rows(2).Cells(0).Value = "1.54"
            DG_taghviat.Rows(2).Cells(1).Value = "4.02"
            DG_taghviat.Rows(2).Cells(2).Value = "2"
            DG_taghviat.Rows(2).Cells(3).Value = "16"
            DG_taghviat.Rows(3).Cells(0).Value = "4.02"
            DG_taghviat.Rows(3).Cells(1).Value = "5.08"
            DG_taghviat.Rows(3).Cells(2).Value = "2"
            DG_taghviat.Rows(3).Cells(3).Value = "18"
        End If
    End Sub

    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click

    End Sub

    Private Sub SplitContainer1_Panel2_Paint(sender As Object, e As PaintEventArgs) Handles SplitContainer1.Panel2.Paint

    End Sub
End Class
