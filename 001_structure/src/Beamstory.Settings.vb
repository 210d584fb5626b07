' Saves the form's settings to a text file beside the program, one value per line, and the overlap
' grid to a second comma-separated file. It also loads user-defined extra bars from a third
' comma-separated file into Taghviati_user_beam, and wires a few buttons. ButtonX1 writes the
' settings file and closes it, then calls overlap_save, then reports success. The user-bars option
' reloads the bars file each time it becomes checked. The toolbar buttons only forward to menu
' items, so the menu handlers hold that logic.
Imports System.IO
Partial Public Class Beamstory
    Inherits System.Windows.Forms.Form

    Private first_time_load As Boolean = True
    ''' <summary>
    ''' VB array bounds are upper indexes, so this holds 1000 rows of 6 strings, indexes 0 to 999
    ''' and 0 to 5.
    ''' </summary>
    Public Sum_Li_beam(999, 5) As String
    ''' <summary>
    ''' Holds 200000 rows of 6 strings.
    ''' </summary>
    Public Sum_Li_beam_help(199999, 5) As String
    ''' <summary>
    ''' Holds 100 rows of 7 strings. Load_taghviati_beam_from_file fills it, one file line per row,
    ''' with the line's first field dropped.
    ''' </summary>
    Public Taghviati_user_beam(99, 6) As String
    ''' <summary>
    ''' Holds 100 rows of 6 strings.
    ''' </summary>
    Public overlap_beam(99, 5) As String

    ''' <summary>
    ''' Writes every setting to beam.bravovia.ir beside the program, one value per line. The line
    ''' order is the file format, so any code reading this file must use the same order. Add new
    ''' values only at the end.
    ''' </summary>
    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        Try
            Dim dirpath As String = My.Application.Info.DirectoryPath
            Dim filang As String = (dirpath & "\beam.bravovia.ir")

            ' This StreamWriter constructor creates the file or overwrites an existing one, so
            ' every save rewrites all values from scratch.
            Dim objWriter As New System.IO.StreamWriter(filang)
            ' Boolean values are written as True or False, so a reader must parse them back from
            ' that text.
            objWriter.Write(Rb_tirrizi.Checked)
            objWriter.WriteLine()

            objWriter.Write(Rb_long_beam.Checked)
            objWriter.WriteLine()

            objWriter.Write(Rb_plan_beam.Checked)
            objWriter.WriteLine()

            ' A CheckState is saved rather than Checked, so the value can be any of the three
            ' check states, not just on or off.
            objWriter.Write(chk_list_bars.CheckState)
            objWriter.WriteLine()

            objWriter.Write(txtsc.Text)
            objWriter.WriteLine()
            objWriter.Write(txthf.Text)
            objWriter.WriteLine()
            objWriter.Write(txtvf.Text)
            objWriter.WriteLine()
            objWriter.Write(txtsf.Text)
            objWriter.WriteLine()

            ' Combo boxes save their displayed Text, not the selected index, so a reader must
            ' match the list item by text.
            objWriter.Write(comcolc8.Text)
            objWriter.WriteLine()
            objWriter.Write(combarlc8.Text)
            objWriter.WriteLine()
            objWriter.Write(combardc8.Text)
            objWriter.WriteLine()
            objWriter.Write(comdimc8.Text)
            objWriter.WriteLine()
            objWriter.Write(Comlisto8.Text)
            objWriter.WriteLine()
            objWriter.Write(comfc8.Text)
            objWriter.WriteLine()
            objWriter.Write(Comarfon8.Text)
            objWriter.WriteLine()
            objWriter.Write(comcolt88.Text)
            objWriter.WriteLine()
            objWriter.Write(combarlt88.Text)
            objWriter.WriteLine()
            objWriter.Write(combardt88.Text)
            objWriter.WriteLine()
            objWriter.Write(comffont.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_fontsize.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_db90_m.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_1_db90.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_2_db90.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_3_db90.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_4_db90.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_1_db135.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_2_db135.Text)
            objWriter.WriteLine()
            ' Each radio button in a group is stored as its own line, so restoring one group takes
            ' several consecutive lines.
            objWriter.Write(RB_motevaset.Checked)
            objWriter.WriteLine()
            objWriter.Write(RB_zyad.Checked)
            objWriter.WriteLine()
            objWriter.Write(RB_karbar.Checked)
            objWriter.WriteLine()
            objWriter.Write(txtphikh.Text)
            objWriter.WriteLine()
            objWriter.Write(Cfk_nkh.CheckState)
            objWriter.WriteLine()
            objWriter.Write(txt_c_round.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_T_round.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_kh_round.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_khl_round.Text)
            objWriter.WriteLine()
            objWriter.Write(CHK_kh_pa1.CheckState)
            objWriter.WriteLine()
            objWriter.Write(txtkh3.Text)
            objWriter.WriteLine()
            objWriter.Write(RB_mo.Checked)
            objWriter.WriteLine()
            objWriter.Write(RB_L.Checked)
            objWriter.WriteLine()
            objWriter.Write(RB_h.Checked)
            objWriter.WriteLine()
            objWriter.Write(txtlh3.Text)
            objWriter.WriteLine()
            objWriter.Write(Rb_kh_m1.Checked)
            objWriter.WriteLine()
            objWriter.Write(Rb_kh_d1.Checked)
            objWriter.WriteLine()
            objWriter.Write(txtlh2.Text)
            objWriter.WriteLine()
            objWriter.Write(Rb_kh_mv.Checked)
            objWriter.WriteLine()
            objWriter.Write(Rb_kh_dv.Checked)
            objWriter.WriteLine()
            objWriter.Write((txtkh1.Text))
            objWriter.WriteLine()
            objWriter.Write(RB_mo2.Checked)
            objWriter.WriteLine()
            objWriter.Write(RB_L2.Checked)
            objWriter.WriteLine()
            objWriter.Write(RB_h2.Checked)
            objWriter.WriteLine()
            objWriter.Write(txtlh1.Text)
            objWriter.WriteLine()
            objWriter.Write(Rb_kh_m2.Checked)
            objWriter.WriteLine()
            objWriter.Write(Rb_kh_d2.Checked)
            objWriter.WriteLine()

            objWriter.Write(TextBox2.Text)
            objWriter.WriteLine()
            objWriter.Write(TextBox4.Text)
            objWriter.WriteLine()
            objWriter.Write(TextBox1.Text)
            objWriter.WriteLine()
            objWriter.Write(TextBox3.Text)
            objWriter.WriteLine()

            objWriter.Write(rb_taghviat_n.Checked)
            objWriter.WriteLine()
            objWriter.Write(rb_taghviat_area.Checked)
            objWriter.WriteLine()
            objWriter.Write(rb_taghviat_user.Checked)
            objWriter.WriteLine()
            objWriter.Write(Txtfy.Text)
            objWriter.WriteLine()
            objWriter.Write(Txtdarsad.Text)
            objWriter.WriteLine()

            objWriter.Write(chk_colname.CheckState)
            objWriter.WriteLine()

            objWriter.Write(chk_beamsec.CheckState)
            objWriter.WriteLine()
            objWriter.Write(chk_beamname.CheckState)
            objWriter.WriteLine()
            objWriter.Write(chk_beambody.CheckState)
            objWriter.WriteLine()
            objWriter.Write(co_mainbar_sign.Text)
            objWriter.WriteLine()
            objWriter.Write(co_shearbar_sign.Text)
            objWriter.WriteLine()

            objWriter.Write(chk_taghviati_both.CheckState)
            objWriter.WriteLine()

            objWriter.Write(txt_side_depth.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_side_dia.Text)
            objWriter.WriteLine()
            objWriter.Write(chkuserkadr.Checked)
            objWriter.WriteLine()
            objWriter.Write(txtkadrh.Text)
            objWriter.WriteLine()
            objWriter.Write(txtkadrw.Text)
            objWriter.WriteLine()
            objWriter.Write(txtkadrn.Text)
            objWriter.WriteLine()
            objWriter.Write(txtkadrdist.Text)
            objWriter.WriteLine()

            objWriter.Write(chk_torsion.Checked)
            objWriter.WriteLine()
            objWriter.Write(chk_ebarat_tiebeam.Checked)
            objWriter.WriteLine()
            ' This last value has no WriteLine after it, so the file ends without a trailing line
            ' break. A line-by-line reader still gets it as the final line.
            objWriter.Write(chk_draw_overlap_dim.Checked)
            objWriter.Close()

            ' The settings file is already closed here. overlap_save catches and shows its own
            ' errors, so the success message below appears even when the overlap file fails.
            Me.overlap_save()
            MsgBox("داده ها با موفقیت ذخیره شدند", MsgBoxStyle.Information)

        Catch x As Exception
            ' Err is loaded with the caught exception, so this shows that exception's message.
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Writes each grid row to overlapbeam.bravovia.ir as one line: the row header, then every cell,
    ''' each followed by a comma. Every line therefore ends with a comma, and a reader splitting on
    ''' commas gets one extra empty field. Empty cells write nothing and leave two commas side by
    ''' side.
    ''' </summary>
    Private Sub overlap_save()
        Try
            Dim i, j As Integer
            Dim dirpath As String = My.Application.Info.DirectoryPath
            Dim filang As String = dirpath & "\" & "overlapbeam.bravovia.ir"
            Dim objWriter As New System.IO.StreamWriter(filang)

            ' RowCount counts every row in the grid, including the blank new-entry row when the
            ' grid allows adding rows. That row is written as a line of empty fields.
            For i = 0 To (Me.DG_overlap_beam.RowCount - 1)
                ' Letting queued events run per row keeps the window responsive, but user edits
                ' handled here can change the grid while it is being written.
                Application.DoEvents()
                ' A header or cell whose Value is Nothing writes no text, only the comma that
                ' follows.
                objWriter.Write(Me.DG_overlap_beam.Rows(i).HeaderCell.Value)
                objWriter.Write(",")
                For j = 0 To (Me.DG_overlap_beam.ColumnCount - 1)
                    objWriter.Write(Me.DG_overlap_beam.Rows(i).Cells(j).Value)
                    objWriter.Write(",")
                Next
                objWriter.WriteLine()
            Next
            objWriter.Close()

        Catch x As Exception
            MsgBox(Err.Description)
        Finally

        End Try

    End Sub
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles co_shearbar_sign.SelectedIndexChanged

    End Sub

    Private Sub ButtonX5_Click(sender As Object, e As EventArgs) Handles ButtonX5.Click
        ' ShowDialog opens the form modally and waits until it closes. Nothing here reloads
        ' Taghviati_user_beam afterwards.
        taghviati_karbar.ShowDialog()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking. The file is therefore reread each time
    ''' this option becomes checked, and ButtonX5 is only usable while it is checked.
    ''' </summary>
    Private Sub rb_taghviat_user_CheckedChanged(sender As Object, e As EventArgs) Handles rb_taghviat_user.CheckedChanged
        If rb_taghviat_user.Checked = True Then
            DirectCast(ButtonX5, Control).Enabled = True
            Call Load_taghviati_beam_from_file()

        Else
            DirectCast(ButtonX5, Control).Enabled = False

        End If

    End Sub
    ''' <summary>
    ''' Loads the user-defined extra bars from addbars.bravovia.ir beside the program into
    ''' Taghviati_user_beam. Any error, including a missing file, is swallowed, so the array and
    ''' count keep whatever was already in them.
    ''' </summary>
    Public Sub Load_taghviati_beam_from_file()
        ' These Integers start at 0, so row counts file lines from 1, and line n fills array row
        ' n-1.
        Dim col As Integer
        Dim cell As Integer
        Dim row As Integer
        Dim objReader As System.IO.StreamReader = Nothing
        Try
            Dim dirpath As String = My.Application.Info.DirectoryPath
            Dim filang As String = dirpath & "\" & "addbars.bravovia.ir"
            objReader = New System.IO.StreamReader(filang)

            Dim line As String
            Dim chars As String

            Dim help() As String

            ' The first line is read before the loop so that an empty file ends the loop at once.
            line = objReader.ReadLine()
            Me.nTaghviati_user_beam = 0
            Do Until line Is Nothing

                row = row + 1
                Me.nTaghviati_user_beam = row
                help = Split(line, ",")

                cell = -1
                col = -1

                For Each chars In help
                    col = col + 1
                    If cell = -1 Then
                    Else
                        ' A line with more than 8 fields, or a file with more than 100 lines,
                        ' indexes past the array bounds. The exception is swallowed before the
                        ' final decrement, so the count stays at the number of lines read, not the
                        ' last index.
                        Me.Taghviati_user_beam(row - 1, cell) = chars
                    End If
                    cell = cell + 1
                Next
                line = objReader.ReadLine()
            Loop
            ' The count ends as the index of the last filled row. Three lines fill rows 0 to 2 and
            ' leave it at 2. An empty file skips the loop and leaves it at -1. Rows past the new
            ' count are never cleared, so entries from an earlier, longer file remain.
            Me.nTaghviati_user_beam = Me.nTaghviati_user_beam - 1
        Catch x As Exception
        Finally
            ' The reader is closed here whether loading finished or stopped on an error.
            If objReader IsNot Nothing Then objReader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' InitializeComponent creates the controls that the handlers in this class use, so it must run
    ''' first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub


    Private Sub rb_taghviat_area_CheckedChanged(sender As Object, e As EventArgs) Handles rb_taghviat_area.CheckedChanged

    End Sub

    Private Sub DG1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DG1.CellContentClick

    End Sub

    Private Sub CheckBox2_CheckedChanged_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub ButtonX6_Click(sender As Object, e As EventArgs) Handles ButtonX6.Click
        Try
            ' This opens the Borders folder beside the program, the one the border list is read
            ' from. A failure is only shown as a message.
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\Borders")

        Catch x As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' PerformClick raises the menu item's Click event, so this button and the menu item always
    ''' share the same behavior.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ToolStripMenuItemio.PerformClick()

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ToolStripMenuItem2.PerformClick()

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ToolStripMenuItem4y.PerformClick()

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        kiToolStripMenuItem.PerformClick()

    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        OiToolStripMenuItem.PerformClick()

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        WasToolStripMenuItem.PerformClick()

    End Sub

End Class
