' Settings form for beam drawings. It fills story grids with default bar sizes, sets stirrup
' spacing options, saves and loads the DG1 beam lines as comma-separated text, and draws beams
' into Cad1. ButtonX4_Click, which Button6 also reaches, reloads the overlap table and then runs
' either DrawM1.DrawAx1_tirrizi or draw_beams_dg1_old_method, which walks DG1 page by page. The
' page size in ckadr_H, ckadr_W, ckadr_n and ckadr_d is set before draw_border reads it.
' Sum_Li_beam is filled by Sum_Li_beam_calc before Listofer_beam_draw_bars reads it.
Partial Public Class Beamstory
    Inherits Form


    ''' <summary>
    ''' Colours rows in pairs whenever rows are added: the even row is white and the odd row light
    ''' yellow. Setting RowCount one step at a time in RB4_CheckedChanged_1 fires this for every new
    ''' row, so the stripes stay current. With an odd row count the last, unpaired row is not
    ''' touched by this pass.
    ''' </summary>
    Private Sub DG_story_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DG_story.RowsAdded

        ' Any error, such as a cell index past ColumnCount, skips to the next statement and does
        ' not stop the striping.
        On Error Resume Next
        Dim i, j As Integer

        ' Starting at 1 and stepping by 2 pairs row j with row j - 1; with 4 rows, j takes 1 and 3
        ' and covers rows 0 to 3.
        For j = 1 To (DG_story.RowCount - 1) Step 2

            Application.DoEvents()

            DG_story.Rows(j).Cells(0).Style.BackColor = Color.LightYellow
            DG_story.Rows(j - 1).Cells(0).Style.BackColor = Color.White

            DG_story.Rows(j).Cells(1).Style.BackColor = Color.LightYellow
            DG_story.Rows(j - 1).Cells(1).Style.BackColor = Color.White

            DG_story.Rows(j).Cells(2).Style.BackColor = Color.LightYellow
            DG_story.Rows(j - 1).Cells(2).Style.BackColor = Color.White


            ' Columns 3 and 4 exist only in the five-column layout that RB4 builds, so they are
            ' coloured only while RB4 is checked.
            If RB4.Checked Then

                DG_story.Rows(j).Cells(3).Style.BackColor = Color.LightYellow
                DG_story.Rows(j - 1).Cells(3).Style.BackColor = Color.White

                DG_story.Rows(j).Cells(4).Style.BackColor = Color.LightYellow
                DG_story.Rows(j - 1).Cells(4).Style.BackColor = Color.White

            End If
        Next j

    End Sub

    ''' <summary>
    ''' Ties the DG1 line editor to the check box. Checking it runs Tir_E_sarasari, enables Button6
    ''' and selects RB3. Unchecking it empties both grids, so Button6 cannot draw from stale lines.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged_1(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked = True Then

            Tir_E_sarasari()
            Button6.Enabled = True
            Me.RB3.Checked = True

        Else

            DG1.RowCount = 0
            DG_story.RowCount = 0
            Button6.Enabled = False

        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)



    End Sub


    Private Sub comffont_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comffont.SelectedIndexChanged

        ' The images in ImageListfont are picked by position, so their order must match the order
        ' of the combo's items.
        PictureBox_font.BackgroundImage = ImageListfont.Images(comffont.SelectedIndex)

    End Sub

    ''' <summary>
    ''' The stirrup options come in pairs for the start (txtlh3), middle (txtlh2) and end (txtlh1)
    ''' of the beam. The "d" option writes a factor of the effective depth and the straight option
    ''' writes a length in cm, and the label beside each box shows the unit.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged_1(sender As Object, e As EventArgs) Handles Rb_kh_d2.CheckedChanged

        If Rb_kh_d2.Checked = True Then

            ' End of the beam: 0.25 times d.
            txtlh1.Text = 0.25
            Label33.Text = " * d"

        End If

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_kh_dv.CheckedChanged

        If Rb_kh_dv.Checked = True Then

            ' Middle of the beam: 0.5 times d, twice the factor used at the ends.
            txtlh2.Text = 0.5
            Label28.Text = " * d"

        End If

    End Sub

    Private Sub Rb_kh_m1_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_kh_m1.CheckedChanged

        If Rb_kh_m1.Checked = True Then

            ' Start of the beam: a straight 10 cm.
            txtlh3.Text = 10
            Label26.Text = " cm"

        End If

    End Sub


    Private Sub Rb_kh_d1_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_kh_d1.CheckedChanged

        If Rb_kh_d1.Checked = True Then

            ' Start of the beam: 0.25 times d, the same factor as the end.
            txtlh3.Text = 0.25
            Label26.Text = " * d"

        End If

    End Sub
    Private Sub Rb_kh_mv_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_kh_mv.CheckedChanged

        If Rb_kh_mv.Checked = True Then

            ' Middle of the beam: a straight 20 cm, twice the 10 cm used at the ends.
            txtlh2.Text = 20
            Label28.Text = " cm"

        End If

    End Sub

    Private Sub Rb_kh_m2_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_kh_m2.CheckedChanged

        If Rb_kh_m2.Checked = True Then

            ' End of the beam: a straight 10 cm.
            txtlh1.Text = 10
            Label33.Text = " cm"

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds DG_story for the chosen bar mode. With RB4 there are five columns: a count and a
    ''' diameter for the top bars, a count and a diameter for the bottom bars, and one extra
    ''' diameter. Otherwise there are three diameter columns. Each story from 1 to nStory_withref
    ''' gets a row, and its name goes in the row header and in the story combo.
    ''' </summary>
    Private Sub RB4_CheckedChanged_1(sender As Object, e As EventArgs) Handles RB4.CheckedChanged

        Dim i As Integer

        If RB4.Checked = True Then

            ' GroupBox2 is disabled while the grid itself carries the bar counts.
            GroupBox2.Enabled = False
            ' Clears the old rows first so that no rows of the other layout survive when
            ' ColumnCount changes.
            DG_story.RowCount = 0
            DG_story.ColumnCount = 5


            ' Language 0 gives English headers and 1 gives Persian headers; any other value leaves
            ' the headers of the new columns unset.
            If Val(_Data.Language) = 0 Then

                DG_story.Columns(0).HeaderText = "Number of Top overall bars"
                DG_story.Columns(1).HeaderText = "Diameter of Top overall bars (mm)"

                DG_story.Columns(2).HeaderText = "Number of Bottom overall bars"
                DG_story.Columns(3).HeaderText = "Diameter of Bottom overall bars (mm)"
                DG_story.Columns(4).HeaderText = "Diameter of reinforcement bars (mm)"

            ElseIf Val(_Data.Language) = 1 Then

                DG_story.Columns(0).HeaderText = "تعداد آرماتور سرتاسری بالا"
                DG_story.Columns(1).HeaderText = "(mm) قطر آرماتور سرتاسری بالا"

                DG_story.Columns(2).HeaderText = "تعداد آرماتور سرتاسری پایین"
                DG_story.Columns(3).HeaderText = "(mm) قطر آرماتور سرتاسری پایین"
                DG_story.Columns(4).HeaderText = "(mm) قطر آرماتور تقویتی"

            End If

            DG_story.Columns(0).Width = 100
            DG_story.Columns(1).Width = 100
            DG_story.Columns(2).Width = 100
            DG_story.Columns(3).Width = 100
            DG_story.Columns(4).Width = 100
            DG_story.RowHeadersWidth = 100

            DG_story.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns.Item(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns.Item(4).SortMode = DataGridViewColumnSortMode.NotSortable

            combo_target_story_beam.Items.Clear()
            ' "All stories" and the dashed separator take indexes 0 and 1, so story i sits at
            ' index i + 1. draw_beams_dg1_old_method compares the upper-cased text with "ALL
            ' STORIES".
            combo_target_story_beam.Items.Add("All stories")
            combo_target_story_beam.Items.Add("-----------")
            combo_target_story_beam.SelectedIndex = 0

            For i = 1 To _Data.nStory_withref
                Application.DoEvents()

                combo_target_story_beam.Items.Add(_Data.Story_name_withref(i, 1))
                ' Growing RowCount by one row at a time raises RowsAdded on each step, and
                ' DG_story_RowsAdded re-stripes the grid.
                DG_story.RowCount = i

                ' The default for each story is 3 bars of 18 mm at the top and 3 bars of 18 mm at
                ' the bottom, with 18 mm extra bars.
                DG_story.Rows(i - 1).Cells(0).Value = "3"
                DG_story.Rows(i - 1).Cells(1).Value = "18"
                DG_story.Rows(i - 1).Cells(2).Value = "3"
                DG_story.Rows(i - 1).Cells(3).Value = "18"
                DG_story.Rows(i - 1).Cells(4).Value = "18"

                ' The last story in the list gets "-" in every cell in place of the defaults.
                If i = _Data.nStory_withref Then
                    DG_story.Rows(i - 1).Cells(0).Value = "-"
                    DG_story.Rows(i - 1).Cells(1).Value = "-"
                    DG_story.Rows(i - 1).Cells(2).Value = "-"
                    DG_story.Rows(i - 1).Cells(3).Value = "-"
                    DG_story.Rows(i - 1).Cells(4).Value = "-"
                End If

                DG_story.Rows(i - 1).HeaderCell.Value = _Data.Story_name_withref(i, 1)

            Next i

        Else

            GroupBox2.Enabled = True
            DG_story.RowCount = 0
            ' The three-column layout keeps only diameters, each with a default of 18 mm, and the
            ' last story is again filled with "-".
            DG_story.ColumnCount = 3

            If Val(_Data.Language) = 0 Then

                DG_story.Columns(0).HeaderText = "Diameter of Top overall bars (mm)"
                DG_story.Columns(1).HeaderText = "Diameter of Bottom overall bars (mm)"
                DG_story.Columns(2).HeaderText = "Diameter of reinforcement bars (mm)"

            ElseIf Val(_Data.Language) = 1 Then

                DG_story.Columns(0).HeaderText = "(mm) قطر آرماتور سرتاسری بالا"
                DG_story.Columns(1).HeaderText = "(mm) قطر آرماتور سرتاسری پایین"
                DG_story.Columns(2).HeaderText = "(mm) قطر آرماتور تقویتی"

            End If

            DG_story.Columns(0).Width = 100
            DG_story.Columns(1).Width = 100
            DG_story.Columns(2).Width = 100
            DG_story.RowHeadersWidth = 100

            DG_story.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable

            combo_target_story_beam.Items.Clear()
            combo_target_story_beam.Items.Add("All stories")
            combo_target_story_beam.Items.Add("-----------")
            combo_target_story_beam.SelectedIndex = 0

            For i = 1 To _Data.nStory_withref

                combo_target_story_beam.Items.Add(_Data.Story_name_withref(i, 1))
                DG_story.RowCount = i

                DG_story.Rows(i - 1).Cells(0).Value = "18"
                DG_story.Rows(i - 1).Cells(1).Value = "18"
                DG_story.Rows(i - 1).Cells(2).Value = "18"

                DG_story.Rows(i - 1).HeaderCell.Value = _Data.Story_name_withref(i, 1)

                If i = _Data.nStory_withref Then
                    DG_story.Rows(i - 1).Cells(0).Value = "-"
                    DG_story.Rows(i - 1).Cells(1).Value = "-"
                    DG_story.Rows(i - 1).Cells(2).Value = "-"
                End If

            Next i
        End If

    End Sub


    ''' <summary>
    ''' Writes DG1 as text, one line per row: the row header, then each cell, each followed by a
    ''' comma. A three-column row therefore becomes "header,a,b,c,". Empty cells write nothing
    ''' between their commas.
    ''' </summary>
    Private Sub OiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OiToolStripMenuItem.Click

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim savedfilename As String = SaveFileDialog1.FileName
            ' The writer is closed only after the last row is written; an exception before that
            ' point leaves it open.
            Dim s1 As IO.StreamWriter = New IO.StreamWriter(savedfilename)
            Dim i, j As Integer

            For i = 0 To DG1.RowCount - 1
                Application.DoEvents()


                s1.Write(DG1.Rows(i).HeaderCell.Value)
                s1.Write(Chr(44))

                For j = 0 To DG1.ColumnCount - 1

                    s1.Write(DG1.Rows(i).Cells(j).Value)
                    s1.Write(Chr(44))


                Next
                s1.WriteLine()
            Next
            s1.Close()

        End If

    End Sub

    ''' <summary>
    ''' Loads a file written by OiToolStripMenuItem_Click back into DG1. The first comma-separated
    ''' field of each line becomes the row header, and the later fields fill cells 0, 1, 2 and so
    ''' on. Any error jumps to err_handel, which shows the message.
    ''' </summary>
    Private Sub WasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WasToolStripMenuItem.Click

        On Error GoTo err_handel
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            DG1.RowCount = 0
            DG1.ColumnCount = 0

            Dim opfilename As String = OpenFileDialog1.FileName
            Dim s1 As IO.StreamReader = New IO.StreamReader(opfilename)
            Dim line As String
            Dim count As Integer = 0
            Dim sp, i As Integer
            Dim parts As String()
            Dim sub_strings As String

            line = s1.ReadLine
            Do Until line Is Nothing

                count += 1
                ' Keeps one spare row beyond the line being filled. The line after the loop
                ' removes the spare row.
                DG1.RowCount = count + 1
                parts = Split(line, ",")

                ' sp = -1 marks the header field. sp then counts cells from 0, while i counts
                ' fields from 0.
                sp = -1 : i = -1

                For Each sub_strings In parts
                    i += 1

                    ' Columns are added as wider lines arrive. For "H,a,b" the field indexes 1 and
                    ' 2 raise ColumnCount to 1 and then to 2, one column for each field after the
                    ' header.
                    If DG1.ColumnCount < i Then DG1.ColumnCount = i

                    If sp = -1 Then
                        DG1.Rows(count - 1).HeaderCell.Value = sub_strings
                    Else

                        DG1.Rows(count - 1).Cells(sp).Value = sub_strings
                        DG1.Columns(DG1.ColumnCount - 1).Width = 40
                    End If
                    sp += 1

                Next
                line = s1.ReadLine
            Loop
            s1.Close()

            DG1.Columns(0).Width = 40
            DG1.RowCount = DG1.RowCount - 1

        End If

        Exit Sub

err_handel:
        MsgBox(Err.Description)

    End Sub


    ''' <summary>
    ''' Sets the English captions, tab names, tooltips and menu texts when Language is 0. With
    ''' Language 1 the branch changes nothing and leaves the texts as they are.
    ''' </summary>
    Private Sub langu()


        If Val(_Data.Language) = 0 Then


            TabPage1.Text = "Setting"
            GroupBox10.Text = "Beam Drawing options"
            Rb_long_beam.Text = "Draw beams at longitudinal sections"
            Rb_plan_beam.Text = "Draw beams at plan"
            GroupBox14.Text = "Scale"
            Label8.Text = "Scale"
            Label11.Text = "Scale"
            Label9.Text = "Scale"
            Label6.Text = "Scale"
            Label5.Text = "Section scale factor"
            Label3.Text = "Vertical Scale factor"
            Label7.Text = "Horizontal Scale factor"
            Label12.Text = "Print Scale"

            TabPage2.Text = "Colors"
            Label38.Text = "Size"
            ToolTip1.SetToolTip(txt_fontsize, "Fonts defult size factor")
            Label20.Text = "Rebars Font"
            Label14.Text = "Font"
            Label16.Text = "Dimension lines"
            Label13.Text = "Stirrup"
            Label15.Text = "Longitudinal bars"
            Label17.Text = "Line thickness"
            Label18.Text = " Color"
            Label19.Text = "Beam"


            TabPage5.Text = "Code of practice"
            GroupBox3.Text = "Select stirrup kind at beams"

            GroupBox11.Text = "Round the lenght"
            Label52.Text = "Round factor for critical region length at links"
            Label53.Text = "Round factor for links distance"
            Label54.Text = "Round factor for reinforcement lenght"
            Label55.Text = "Round factor of Cover"
            Cfk_nkh.Text = "Display the number of stirrups"

            Label39.Text = "Stirrup diameter "

            RB_karbar.Text = "Use user defined parameters"
            CHK_kh_pa1.Text = "Use user defined parameters"
            RB_motevaset.Text = "Use medium plasticity structures parameters"
            RB_zyad.Text = "Use High plasticity structures parameters"

            TabPage4.Text = "Stirrups"
            GroupBox4.Text = "user defined parameters"

            TabPage6.Text = "stirrup at start of beam"
            Rb_kh_d1.Text = "Toward  section effective depth"
            Rb_kh_m1.Text = "Straight lenght"
            RB_h.Text = "Toward  section depth"
            RB_L.Text = "Toward  beam lenght"
            RB_mo.Text = "Straight lenght"
            Label25.Text = "stirrup distance"
            Label29.Text = "Critical region lenght"
            Label41.Text = "stirrup at start of beam"

            TabPage7.Text = "stirrup at Middle of beam"
            Rb_kh_dv.Text = "Toward  section effective depth"
            Rb_kh_mv.Text = "Straight lenght"
            Label27.Text = "stirrup distance"
            Label31.Text = "stirrup at Middle of beam"

            TabPage8.Text = "stirrup at End of beam"
            Rb_kh_d2.Text = "Toward  section effective depth"
            Rb_kh_m2.Text = "Straight lenght"
            RB_h2.Text = "Toward  section depth"
            RB_L2.Text = "Toward  beam lenght"
            RB_mo2.Text = "Straight lenght"
            Label32.Text = "stirrup distance"
            Label34.Text = "Critical region lenght"
            Label36.Text = "stirrup at End of beam"

            TabPage3.Text = "Overall rebar"
            RB_4.Text = "Determine overall rebars"

            Label22.Text = "Minimume area for bottom bars"
            Label21.Text = "Minimume area for Top bars"

            ToolTip1.SetToolTip(TextBox2, "Number of bars")
            ToolTip1.SetToolTip(TextBox1, "Number of bars")
            ToolTip1.SetToolTip(TextBox3, "Bars diameter (mm)")
            ToolTip1.SetToolTip(TextBox4, "Bars diameter (mm)")

            RB4.Text = "Use user defined overall bars"
            RB3.Text = "Consider a percentage of maximum area %"
            RB2.Text = "Consider the minimum area by code of practic"
            RB1.Text = "Leave the middle of beam without surplus bars"

            TabPage9.Text = "Overall beams"
            CheckBox1.Text = "Enable Overall beam editing by user"

            ' These menu items are also reached from ButtonItem1 to ButtonItem6 through
            ' PerformClick.
            ToolStripMenuItemio.Text = "Create new row"
            ToolStripMenuItem4y.Text = "Create new column"
            kiToolStripMenuItem.Text = "Delete last Column"
            OiToolStripMenuItem.Text = "Save beam orders"
            WasToolStripMenuItem.Text = "open beam orders"
            ToolStripMenuItem2.Text = "Delete row"
            Label56.Text = "Bar List"

            rb_taghviat_n.Text = "Calculate the number of surplus bars"
            rb_taghviat_area.Text = "Draw the area of surplus bars"
            rb_taghviat_user.Text = "User defined parameter"

            ButtonX5.Text = "Define reinforcment rebars"

            TabPage10.Text = "Bend lenght"

            GroupBox13.Text = "135 degrees hook"
            GroupBox12.Text = "90 degrees hook"
            chk_list_bars.Text = "Draw List of Bars"
            Rb_tirrizi.Text = "Draw beams direction"

            GroupBox17.Text = "Drawing setting"
            chk_colname.Text = "Column lable"
            chk_beamname.Text = "Beam lable"
            chk_beamsec.Text = "Beam section name"
            chk_taghviati_both.Text = "Display reinforcment rebars on both sides"
            chk_beambody.Text = "Beam body"
            Label83.Text = "Main bars"
            Label84.Text = "Shear bars"
            GroupBox16.Text = "Reinforcment Rebars"
            chk_torsion.Text = "Add torsional rebars to main rebars"

            TabPage11.Text = "Border"
            GroupBox19.Text = "Border"
            chkuserkadr.Text = "Advanced border"
            Label95.Text = "Select border"
            ButtonX6.Text = "Borders' folder"
            Label94.Text = "Border height"
            Label93.Text = "Border width"
            Label92.Text = "Number of beams in each page"
            Label91.Text = "Gap between borders"
            chk_ebarat_tiebeam.Text = "Draw ""tie beam"" expression"

            TabPage12.Text = "Overlap lenght"
            GroupBox20.Text = "Overlap lenght for beam rebars"
            chk_long_beam.Text = "Draw Beams according to the old version"
            GroupBox18.Text = "Side rebars"
            Label86.Text = "Beam depth"
            Label85.Text = "Rebar diameter"
            chk_draw_overlap_dim.Text = "Display dimentions in beam sections"

        ElseIf Val(_Data.Language) = 1 Then
        End If
    End Sub


    Private Sub Comlisto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Comlisto.SelectedIndexChanged
        ' Comlisto8 is kept equal to Comlisto, and the list drawing uses its text as the colour of
        ' its text entities.
        Comlisto8.Text = Comlisto.Text
    End Sub

    Private Sub txt_db90_m_TextChanged(sender As Object, e As EventArgs) Handles txt_db90_m.TextChanged

        ' TextBox6 mirrors txt_db90_m on every edit.
        TextBox6.Text = txt_db90_m.Text
    End Sub

    ''' <summary>
    ''' The check box drives the radio buttons: checked selects the user-defined parameters
    ''' (RB_karbar), and unchecked falls back to RB_zyad.
    ''' </summary>
    Private Sub CHK_kh_pa1_CheckedChanged(sender As Object, e As EventArgs) Handles CHK_kh_pa1.CheckedChanged
        If CHK_kh_pa1.Checked = True Then
            RB_karbar.Checked = True
        Else
            RB_zyad.Checked = True
        End If
    End Sub

    Private Sub Rb_plan_beam_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_plan_beam.CheckedChanged

    End Sub

    Private Sub Rb_long_beam_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_long_beam.CheckedChanged

    End Sub

    Private Sub Rb_tirrizi_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_tirrizi.CheckedChanged

    End Sub


    Private Sub TableLayoutPanel1_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanel1.Paint

    End Sub

    Private Sub rb_taghviat_n_CheckedChanged(sender As Object, e As EventArgs) Handles rb_taghviat_n.CheckedChanged

    End Sub

    Private Sub ButtonItem1_Click(sender As Object, e As EventArgs) Handles ButtonItem1.Click
        ' Each toolbar button raises the matching menu item's Click, so the toolbar and the menu
        ' run the same handler.
        ToolStripMenuItemio.PerformClick()
    End Sub

    Private Sub ButtonItem2_Click(sender As Object, e As EventArgs) Handles ButtonItem2.Click
        ToolStripMenuItem2.PerformClick()
    End Sub

    Private Sub ButtonItem3_Click(sender As Object, e As EventArgs) Handles ButtonItem3.Click
        ToolStripMenuItem4y.PerformClick()
    End Sub

    Private Sub ButtonItem4_Click(sender As Object, e As EventArgs) Handles ButtonItem4.Click
        kiToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ButtonItem5_Click(sender As Object, e As EventArgs) Handles ButtonItem5.Click
        OiToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ButtonItem6_Click(sender As Object, e As EventArgs) Handles ButtonItem6.Click
        WasToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ButtonX3_Click(sender As Object, e As EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Draws the beams and closes the form.
    ''' </summary>
    Private Sub ButtonX4_Click(sender As Object, e As EventArgs) Handles ButtonX4.Click

        ' The button and the story combo stay disabled while drawing, because the drawing loops
        ' call Application.DoEvents and would otherwise accept another click or a new target story
        ' partway through.
        Me.UseWaitCursor = True
        ButtonX4.Enabled = False
        combo_target_story_beam.Enabled = False
        overlap_save()
        ' The overlap table is read back into overlap_beam right after overlap_save runs, before
        ' any drawing.
        Load_overlap_beam_from_file()
        ' If the serial label still shows only its prefix, a critical message box appears. If
        ' mainform.kamya is False, End stops the whole application at once, before anything is
        ' drawn.
        If My.Forms.frmA.Lbl1.Text = "ECD Serial :" Then MsgBox("قفل نرم افزاری یافت نشد", MsgBoxStyle.Critical)
        If Not My.Forms.mainform.kamya Then End
        ' The old method adds one Lir item for each line it draws, so the list is cleared first.
        Lir.Items.Clear()
        If chk_long_beam.Checked Then
            draw_beams_dg1_old_method()
        Else
            DrawM1.DrawAx1_tirrizi()
        End If
        My.Forms.Cad1.WindowState = FormWindowState.Maximized
        Me.UseWaitCursor = False
        ButtonX4.Enabled = True
        combo_target_story_beam.Enabled = True

        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads the comma-separated overlap file from the application folder into overlap_beam. The
    ''' first field of each line is skipped, and the later fields go to columns 0, 1, and so on of
    ''' row count - 1.
    ''' </summary>
    Private Sub Load_overlap_beam_from_file()
        Try
            Dim opfilename As String = My.Application.Info.DirectoryPath & "\overlapbeam.bravovia.ir"
            Dim s1 As IO.StreamReader = New IO.StreamReader(opfilename)
            Dim line As String
            Dim count As Integer = 0
            Dim sp, i As Integer
            Dim parts As String()
            Dim sub_strings As String

            line = s1.ReadLine
            Do Until line Is Nothing

                count += 1
                n_overlap_beam = count
                parts = Split(line, ",")

                sp = -1 : i = -1

                For Each sub_strings In parts
                    i += 1

                    If sp = -1 Then
                    Else

                        overlap_beam(count - 1, sp) = sub_strings
                    End If
                    sp += 1

                Next
                line = s1.ReadLine
            Loop
            s1.Close()
            ' n_overlap_beam equals the number of lines read, minus 1; with 10 lines it ends at 9.
            n_overlap_beam -= 1

        Catch ex As Exception

        End Try


    End Sub

    Private Sub ButtonX2_Click(sender As Object, e As EventArgs) Handles ButtonX2.Click
        ' Only a Yes answer resets the beam parameters and the overlap grid.
        If MsgBox("آیا میخواهید داده های پیش فرض را فراخوانی کنید؟", MsgBoxStyle.YesNo) = vbYes Then
            save_parameters.beam_default_values()
            overlap_load_default()

        End If
    End Sub
    ''' <summary>
    ''' Fills rows 0 to 8 of DG_overlap_beam for bar diameters 6 to 22 mm. Each row holds the
    ''' diameter and two values that grow with it, from 40 and 45 up to 160 and 200.
    ''' </summary>
    Private Sub overlap_load_default()
        DG_overlap_beam.RowCount = 10
        DG_overlap_beam.Rows(0).Cells(0).Value = "6"
        DG_overlap_beam.Rows(0).Cells(1).Value = "40"
        DG_overlap_beam.Rows(0).Cells(2).Value = "45"
        DG_overlap_beam.Rows(1).Cells(0).Value = "8"
        DG_overlap_beam.Rows(1).Cells(1).Value = "45"
        DG_overlap_beam.Rows(1).Cells(2).Value = "60"
        DG_overlap_beam.Rows(2).Cells(0).Value = "10"
        DG_overlap_beam.Rows(2).Cells(1).Value = "60"
        DG_overlap_beam.Rows(2).Cells(2).Value = "70"
        DG_overlap_beam.Rows(3).Cells(0).Value = "12"
        DG_overlap_beam.Rows(3).Cells(1).Value = "65"
        DG_overlap_beam.Rows(3).Cells(2).Value = "85"
        DG_overlap_beam.Rows(4).Cells(0).Value = "14"
        DG_overlap_beam.Rows(4).Cells(1).Value = "80"
        DG_overlap_beam.Rows(4).Cells(2).Value = "105"
        DG_overlap_beam.Rows(5).Cells(0).Value = "16"
        DG_overlap_beam.Rows(5).Cells(1).Value = "90"
        DG_overlap_beam.Rows(5).Cells(2).Value = "120"
        DG_overlap_beam.Rows(6).Cells(0).Value = "18"
        DG_overlap_beam.Rows(6).Cells(1).Value = "100"
        DG_overlap_beam.Rows(6).Cells(2).Value = "130"
        DG_overlap_beam.Rows(7).Cells(0).Value = "20"
        DG_overlap_beam.Rows(7).Cells(1).Value = "110"
        DG_overlap_beam.Rows(7).Cells(2).Value = "145"
        DG_overlap_beam.Rows(8).Cells(0).Value = "22"
        DG_overlap_beam.Rows(8).Cells(1).Value = "160"
        DG_overlap_beam.Rows(8).Cells(2).Value = "200"
    End Sub
    ''' <summary>
    ''' Draws, at a scale of 0.07, every beam of the given story as a line from columns 7 and 8 to
    ''' columns 9 and 10 of BeamLine. Only beams of that story are drawn, and others are skipped.
    ''' </summary>
    Private Sub draw_all_beam_line(beam As String, story As String, x0 As Single, y0 As Single, hEnt As String)
        Dim i As Integer

        ' The 0.07 factor is also used by draw_beams_dg1_old_method for its plan offsets and
        ' spacing. A start x of 1000 lands at 70 + x0.
        Dim scy As Single = 0.07

        For i = 1 To _Data.nBeam


            Application.DoEvents()


            If _Data.BeamLine(i, 2) = story Then
                ' The beam being shown gets lineweight 80 and colour 20, and the lineweight is
                ' reset to -1 afterwards so later entities are unaffected. Every other beam of the
                ' story gets colour 181.
                If _Data.BeamLine(i, 1) = beam Then

                    CadSetCurLweight(My.Forms.Cad1.hDwg, 80)
                    hEnt = CadAddLine(My.Forms.Cad1.hDwg, Val(_Data.BeamLine(i, 7)) * scy + x0, Val(_Data.BeamLine(i, 8)) * scy + y0, 0, Val(_Data.BeamLine(i, 9)) * scy + x0, Val(_Data.BeamLine(i, 10)) * scy + y0, 0)
                    CadEntityPutColor(hEnt, 20)
                    CadSetCurLweight(My.Forms.Cad1.hDwg, -1)

                Else
                    hEnt = CadAddLine(My.Forms.Cad1.hDwg, Val(_Data.BeamLine(i, 7)) * scy + x0, Val(_Data.BeamLine(i, 8)) * scy + y0, 0, Val(_Data.BeamLine(i, 9)) * scy + x0, Val(_Data.BeamLine(i, 10)) * scy + y0, 0)
                    CadEntityPutColor(hEnt, 181)
                End If

            End If
        Next i

    End Sub

    ''' <summary>
    ''' The older beam drawing, taken with chk_long_beam: each DG1 line of the chosen stories in
    ''' its longitudinal section, with a key plan of its story beside it for each of its spans,
    ''' that span in colour 20; txtkadrn lines to a page txtkadrw wide and txtkadrh high (times
    ''' 100), the pages txtkadrdist apart and framed when chkuserkadr ("Default" a rectangle,
    ''' else that file of the Borders folder). After the pages come the sections, the bar list
    ''' when chk_list_bars, and the concrete volumes. Listofer_Beam gets each line's beams, Lir
    ''' the lines drawn.
    ''' </summary>
    Sub draw_beams_dg1_old_method()
        Dim hDwg As Integer = Cad1.hDwg
        Dim minx, miny, maxx, maxy, xk, yl, x_page, phi_extra As Double
        Dim b_s, b_e, a_s, a_e As Double
        Dim k As Integer = 0
        Dim target As String = combo_target_story_beam.Text.ToUpper
        ' sff, the deepest beam, later sets the height of the section area and the gap left after
        ' it.
        Dim sff As Double = beam_plan.beam_depth_max()
        CadFileNew(hDwg, Cad1.hVecWnd)
        DrawM1.beam_layers()
        beam_plan.beams_dg1_prepare()
        DrawM1.plan_extents(minx, miny, maxx, maxy)
        ' The page sizes are read once into the shared ckadr fields, because draw_border reads
        ' them for every page. A box value of 30 gives a size of 3000.
        ckadr_H = Val(txtkadrh.Text) * 100
        ckadr_W = Val(txtkadrw.Text) * 100
        ckadr_n = Val(txtkadrn.Text)
        ckadr_d = Val(txtkadrdist.Text) * 100
        ' Clears the Listofer_Beam slots 1 to 99 for every beam and all 999 Sum_Li_beam rows, so
        ' nothing from an earlier drawing carries over.
        For i As Integer = 1 To _Data.nBeam
            For j As Integer = 1 To 99
                _Data.Listofer_Beam(i, j) = ""
            Next
        Next
        For i As Integer = 1 To 999
            For j As Integer = 1 To 3
                Sum_Li_beam(i, j) = ""
            Next
        Next

        For r As Integer = 0 To DG1.RowCount - 1
            ' Rows that dg1_row_drawn rejects use no slot, so k counts only the lines that are
            ' drawn.
            If Not beam_plan.dg1_row_drawn(r) Then Continue For
            ' k \ ckadr_n is the page number. With ckadr_n = 3 and k = 4, this is page 1, which
            ' starts at one page width plus one gap.
            x_page = (k \ ckadr_n) * (ckadr_W + ckadr_d)
            ' A border is drawn only on the first line of each page, and only when chkuserkadr is
            ' checked.
            If k Mod ckadr_n = 0 And chkuserkadr.Checked Then draw_border(x_page)
            ' Splits the page height into ckadr_n bands from the top. With ckadr_H = 3000, ckadr_n
            ' = 3 and k = 4, the band is 1, so yl = 3000 - 1.35 * 1000 = 1650.
            yl = ckadr_H - (k Mod ckadr_n + 0.35) * ckadr_H / ckadr_n
            xk = x_page + 100
            CadSetCurLayerByName(hDwg, "ECD_Beam_Beam")
            For Each i As Integer In beam_plan.dg1_row_beams(r)
                ' The offsets move the plan so that its minimum x sits at xk and its maximum y
                ' sits at yl. After each plan, xk moves right by the plan's scaled width plus 50.
                draw_all_beam_line(_Data.BeamLine(i, 1), _Data.BeamLine(i, 2), xk - minx * 0.07, yl - maxy * 0.07, "")
                xk += (maxx - minx) * 0.07 + 50
                beam_plan.support_widths(i, b_s, b_e, a_s, a_e)
                phi_extra = 0
                ' phi_extra is the largest bar_phi among BeamLine columns 54 to 59 and is stored
                ' times 10.
                For c As Integer = 54 To 59
                    phi_extra = Math.Max(phi_extra, beam_plan.bar_phi(_Data.BeamLine(i, c)))
                Next
                _Data.Listofer_Beam(i, 1) = _Data.BeamLine(i, 2)
                _Data.Listofer_Beam(i, 2) = 1
                _Data.Listofer_Beam(i, 3) = _Data.BeamLine(i, 1)
                ' Slot 8 is the length in column 21 less half of each support width. With a length
                ' of 500 and supports of 40 and 30, it is 465.
                _Data.Listofer_Beam(i, 8) = Val(_Data.BeamLine(i, 21)) - (b_s + b_e) / 2
                _Data.Listofer_Beam(i, 9) = _Data.BeamLine(i, 18)
                _Data.Listofer_Beam(i, 10) = _Data.BeamLine(i, 17)
                _Data.Listofer_Beam(i, 12) = beam_plan.bar_phi(_Data.BeamLine(i, 71)) * 10
                _Data.Listofer_Beam(i, 14) = beam_plan.bar_phi(_Data.BeamLine(i, 72)) * 10
                _Data.Listofer_Beam(i, 20) = phi_extra * 10
                _Data.Listofer_Beam(i, 36) = Val(txtphikh.Text)
            Next
            ' The line itself is drawn 50 to the right of the last key plan.
            beam_plan.draw_beam_line_dg1(r, xk + 50, yl)
            Lir.Items.Add(DG1.Rows(r).Cells(0).Value & "  " & DG1.Rows(r).HeaderCell.Value)
            k += 1
        Next

        ' The sections start after the last used page. With k = 4 and ckadr_n = 3 that is after
        ' two pages; with k = 0 they start at 0.
        x_page = Math.Ceiling(k / ckadr_n) * (ckadr_W + ckadr_d)
        ' The upper-cased "All stories" item becomes "ALL"; any other story name is passed on as
        ' it is.
        beam_plan.draw_beam_section(x_page, 10 * sff, If(target = "ALL STORIES", "ALL", target))
        ' Must run before Listofer_beam_draw_bars, which reads Sum_Li_beam and N_sum_Li_beam.
        Sum_Li_beam_calc()
        CadSetCurLayerByName(hDwg, "ECD_Beam_Listofer")
        ' Leaves room for the sections: twice (3 * sff * txtsf + sff), plus 100.
        x_page += 2 * (3 * sff * Val(txtsf.Text) + sff) + 100
        If chk_list_bars.Checked Then
            Listofer_beam_draw_bars(x_page, ckadr_H)
            x_page += 200
        End If
        Listofer_beam_draw_concrete(x_page, ckadr_H)
        DrawM1.Scale1_beam(0.01)
        CadRegen(hDwg)
        DrawM1.RefreshCad()
    End Sub

    ''' <summary>
    ''' A page border with its bottom-left corner at (x, 0), ckadr_W by ckadr_H: a rectangle for
    ''' "Default", else the combokadrcol file of the Borders folder inserted there.
    ''' </summary>
    Private Sub draw_border(ByVal x As Double)
        Dim hEnt As Integer
        CadSetCurLayerByName(Cad1.hDwg, "0")
        ' An empty choice is treated the same as "Default".
        If combokadrcol.Text = "" Or combokadrcol.Text = "Default" Then
            ' The rectangle is given by its centre, so a centre of (x + ckadr_W / 2, ckadr_H / 2)
            ' puts the bottom-left corner at (x, 0).
            hEnt = CadAddRect(Cad1.hDwg, x + ckadr_W / 2, ckadr_H / 2, 0, ckadr_W, ckadr_H, 0)
            CadEntityPutColor(hEnt, 50)
        Else
            Try
                hEnt = CadAddBlockFile(Cad1.hDwg, My.Application.Info.DirectoryPath & "\Borders\" & combokadrcol.Text)
                ' The block is named "ECD_" plus the file name before it is inserted at (x, 0).
                CadBlockPutName(hEnt, "ECD_" & combokadrcol.Text)
                CadAddInsBlock(Cad1.hDwg, 1, x, 0, 0, 1, 0)
            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Draws the bar list, as Listofer_beam_draw_concrete draws its table, top-left near (X0,
    ''' Y0): one row a diameter of Sum_Li_beam with its length (m) and weight (kg), and the total
    ''' weight. Sum_Li_beam_calc must have run.
    ''' </summary>
    Sub Listofer_beam_draw_bars(X0 As Single, Y0 As Single)
        Dim a As Integer
        Dim total As Single = 0
        CadApi.CadAddTStyle(Cad1.hDwg, "style_list", "italic.vcf")
        CadApi.CadSetCurTStyleByName(Cad1.hDwg, "style_list")
        ' The title is written at Y0, and list_cell places the header row and the data rows below
        ' it.
        a = CadApi.CadAddText2(Cad1.hDwg, "List of Bars (Beams)", X0, Y0, 0, 3, 9, 0.8, 0, 0)
        CadApi.CadEntityPutColor(a, Comlisto8.Text)
        list_cell("Diameter (mm)", X0, X0 + 50, Y0, 1)
        list_cell("Length (m)", X0 + 50, X0 + 100, Y0, 1)
        list_cell("Weight (kg)", X0 + 100, X0 + 150, Y0, 1)
        For j As Integer = 1 To N_sum_Li_beam
            ' Row 1 holds the headers, so diameter j goes in row j + 1 and the total goes in row
            ' N_sum_Li_beam + 2.
            list_cell(Sum_Li_beam(j, 1), X0, X0 + 50, Y0, j + 1)
            list_cell(Sum_Li_beam(j, 2), X0 + 50, X0 + 100, Y0, j + 1)
            list_cell(Math.Round(Val(Sum_Li_beam(j, 3)), 2), X0 + 100, X0 + 150, Y0, j + 1)
            ' The total adds the weights before rounding. Rows of 10.004 and 5.004 show 10 and 5,
            ' and the total shows 15.01.
            total += Val(Sum_Li_beam(j, 3))
        Next
        list_cell(Math.Round(total, 2), X0 + 100, X0 + 150, Y0, N_sum_Li_beam + 2)
    End Sub

    ''' <summary>One cell of a list, from x1 to x2, in row k counted from 1 under Y0 - 10.</summary>
    Private Sub list_cell(ByVal text As String, ByVal x1 As Single, ByVal x2 As Single, ByVal Y0 As Single, ByVal k As Integer)
        Dim a As Integer
        ' Row k spans y from Y0 - 10 - 10k down to Y0 - 20 - 10k; for k = 1 that is Y0 - 20 to Y0
        ' - 30. The four lines draw the left side, the top, the right side and the bottom.
        a = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * k, 0, x1, Y0 - 20 - 10 * k, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 10 - 10 * k, 0, x2, Y0 - 10 - 10 * k, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, x2, Y0 - 10 - 10 * k, 0, x2, Y0 - 20 - 10 * k, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, x1, Y0 - 20 - 10 * k, 0, x2, Y0 - 20 - 10 * k, 0)
        ' The text sits at the cell's x centre plus 1, and 2 below the cell's top edge.
        a = CadApi.CadAddText2(Cad1.hDwg, text, x1 + (x2 - x1) / 2 + 1, Y0 - 2 - 10 - 10 * k, 0, 7, 5, 0.8, 0, 0)
        CadApi.CadEntityPutColor(a, Comlisto8.Text)
    End Sub

    ''' <summary>
    ''' The hidden OK beside the hidden Cancel (Button3, which closes like ButtonX3): draws like
    ''' ButtonX4. CheckBox1 enables it only while DG1 holds the lines.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Runs the same drawing path as ButtonX4, including the checks and the closing of the
        ' form.
        ButtonX4_Click(sender, e)
    End Sub

    ''' <summary>Stripes the beam lines as DG_story_RowsAdded stripes the stories, every cell of a row.</summary>
    Private Sub DG1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DG1.RowsAdded
        ' Errors skip to the next statement. A last, unpaired row in an odd row count is not
        ' coloured by this pass.
        On Error Resume Next
        Dim j, c As Integer
        For j = 1 To (DG1.RowCount - 1) Step 2
            ' Every column is coloured, so the stripes follow the line widths, which change when
            ' files are loaded or columns are added.
            For c = 0 To DG1.ColumnCount - 1
                DG1.Rows(j).Cells(c).Style.BackColor = Color.LightYellow
                DG1.Rows(j - 1).Cells(c).Style.BackColor = Color.White
            Next
        Next j
    End Sub

End Class
