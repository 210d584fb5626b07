' A dialog that gathers the options for drawing columns: print scales, colours and line weights,
' lap and hook lengths, cover rounding, link zones and page borders. On the first load it lists
' the border files and fills the controls from the saved settings file, or from the defaults when
' that file is missing. Each load then rebuilds the colour and line weight pickers from the hidden
' "8" boxes, and a choice in a picker writes its number back to its box. Many option buttons put a
' default value and a unit label into their text boxes when checked, so the order in which values
' are set matters. ButtonX1 writes every setting to the settings file in a fixed order, and
' ButtonX4 closes the dialog and draws the columns into the Cad1 window.
Partial Public Class ColOption
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declaring these two buttons WithEvents in this part lets the Handles clauses of
    ''' ButtonX4_Click and ButtonX5_Click below bind to them; langu also relabels ButtonX5.
    ''' </summary>
    Private WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Private WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Only the button that becomes checked writes anything, so switching between the two
    ''' middle-zone spacing options writes txtlh2 once. That write replaces whatever the user typed.
    ''' </summary>
    Private Sub Rb_dkh_m_v_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_dkh_m_v.CheckedChanged
        If Rb_dkh_m_v.Checked = True Then
            txtlh2.Text = 20
            Label28.Text = " cm"
        End If
    End Sub
    ''' <summary>
    ''' The " * D" label makes txtlh2 a factor instead of a length. langu captions this button as
    ''' the smaller side of the section, so 0.5 reads as half of that side.
    ''' </summary>
    Private Sub Rb_dkh_d_v_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_dkh_d_v.CheckedChanged
        If Rb_dkh_d_v.Checked = True Then
            txtlh2.Text = 0.5
            Label28.Text = " * D"
        End If
    End Sub
    ''' <summary>
    ''' This pair sets the bottom zone spacing txtlh1 in the same way as the middle pair, with 10 cm
    ''' straight or 0.25 as a factor of D.
    ''' </summary>
    Private Sub Rb_dkh_m_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_dkh_m_2.CheckedChanged
        If Rb_dkh_m_2.Checked = True Then
            txtlh1.Text = 10
            Label33.Text = " cm"
        End If
    End Sub
    Private Sub Rb_dkh_d_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_dkh_d_2.CheckedChanged
        If Rb_dkh_d_2.Checked = True Then
            txtlh1.Text = 0.25
            Label33.Text = " * D"
        End If
    End Sub
    ''' <summary>
    ''' This handler runs both when Rb_cover1 is checked and when it is cleared. Choosing the other
    ''' cover option therefore sets the round factor to 0 without a handler of its own.
    ''' </summary>
    Private Sub Rb_cover1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_cover1.CheckedChanged
        If Rb_cover1.Checked = True Then
            txt_c_round.Text = 0.5
        Else
            txt_c_round.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' English captions are applied only when Language evaluates to 0. Val returns 0 for text with
    ''' no leading number, so such a value also gets English. For 1, and for any other number, the
    ''' captions set in the designer stay as they are.
    ''' </summary>
    Private Sub langu()
        If Val(Language) = 0 Then
            TabPage1.Text = "Scale"
            Chk_type_col.Text = "Type the columns automatically"
            Label8.Text = "Scale"
            Label11.Text = "Scale"
            Label9.Text = "Scale"
            Label6.Text = "Scale"
            Label5.Text = "Section scale factor"
            Label3.Text = "Vertical Scale factor"
            Label4.Text = "Horizontal Scale factor"
            Label1.Text = "Print Scale"
            TabPage2.Text = "Colors"
            Label31.Text = "Size"
            ToolTip1.SetToolTip(txt_fontsize, "Fonts defult size factor")
            Label14.Text = "Font"
            Label16.Text = "Dimension lines"
            Label13.Text = "Stirrup"
            Label15.Text = "Longitudinal bars"
            Label12.Text = "Line thickness"
            Label10.Text = " Color"
            Label7.Text = "Column"
            TabPage3.Text = "Lenght"
            ToolTip1.SetToolTip(Label43, "Defult valuse are for fy=4000 kg/cm^2 , f'c=210 kg/cm^2")
            R_lap3.Text = "Toward Bars diameter"
            ToolTip1.SetToolTip(R_lap3, "Defult valuse are for fy=4000 kg/cm^2 , f'c=210 kg/cm^2")
            R_lap2.Text = "Toward column height"
            R_lap1.Text = "Straight lenght"
            Label18.Text = "Foundation thickness"

            TabPage9.Text = "Cover"
            GroupBox11.Text = "Round the lenght"
            Label46.Text = "Round factor for critical region length at links"
            Label19.Text = "Round factor for links distance"
            Label45.Text = "Round factor for overlap lenght"
            Label17.Text = "Round factor of Cover"
            GroupBox10.Text = "Cover at columns"
            Rb_cover2.Text = "Cover to rebar center"
            Rb_cover1.Text = "Cover to links"

            TabPage5.Text = "Code of practice"
            GroupBox3.Text = "Select stirrup kind at columns"
            Button3.Text = "Main Bars diameter"
            Radio_ver.Text = "Display stirrup properties vertically"
            Radio_hor.Text = "Display stirrup properties horizontally"
            Cfk_nkh.Text = "Display the number of stirrups"
            Label29.Text = "Stirrup diameter "
            RB_karbar.Text = "Use user defined parameters"
            CHK_kh_pa1.Text = "Use user defined parameters"

            RB_motevaset.Text = "Use medium plasticity structures parameters"
            RB_zyad.Text = "Use High plasticity structures parameters"

            TabPage4.Text = "Stirrups"
            GroupBox4.Text = "user defined parameters"
            TabPage6.Text = "Stirrup at Top of column"
            Rb_dkh_d_1.Text = "Toward lower side of column section"
            Rb_dkh_m_1.Text = "Straight lenght"
            Rb_d1.Text = "Toward larger side of column section"
            RB_ertefa.Text = "Toward free height of column"
            RB_mostaghim.Text = "Straight lenght"
            Label25.Text = "stirrup distance"
            Label24.Text = "Length for stirrup"
            Label44.Text = "Stirrup at Top of column"

            TabPage7.Text = "Stirrup at Middle of column"
            Rb_dkh_d_v.Text = "Toward lower side of column section"
            Label27.Text = "stirrup distance"
            Label47.Text = "Stirrup at Middle of column"

            TabPage8.Text = "Stirrup at bottom of column"
            Rb_dkh_d_2.Text = "Toward lower side of column section"
            Rb_dkh_m_2.Text = "Straight lenght"
            Rb_d2.Text = "Toward larger side of column section"
            RB_ertefa2.Text = "Toward free height of column"
            RB_mostaghim2.Text = "Straight lenght"
            Rb_dkh_m_v.Text = "Straight lenght"
            Label32.Text = "stirrup distance"
            Label34.Text = "Length for stirrup"
            Label52.Text = "Stirrup at bottom of column"
            Label48.Text = "Bar List"
            TabPage10.Text = "Bend lenght"
            GroupBox13.Text = "135 degrees hook"
            GroupBox12.Text = "90 degrees hook"
            chk_list_bars.Text = "Draw List of Bars"
            Label83.Text = "Main bars"
            Label84.Text = "Shear bars"

            chk_col_malay.Text = "Draw columns in tables"

            TabPage11.Text = "Border"
            GroupBox14.Text = "Border"
            chkuserkadr.Text = "Advanced border"
            Label80.Text = "Select border"
            ButtonX5.Text = "Borders' directory"
            Label75.Text = "Border height"
            Label76.Text = "Border width"
            Label77.Text = "Number of columns in each page"
            Label78.Text = "Gap between columns"
            Label79.Text = "Gap between borders"
            chk_no_overlap_1.Text = "Continous rebar at first story"
            chk_no_overlap_all.Text = "Continous rebar for all stories"
            chk_kh_lozi.Text = "Draw inner stirrups in rectangular shape"
            TabPage12.Text = "Stirrup setting"
            chk_khamut_dasti.Text = "Manual stirrup for stories"
            GroupBox15.Text = "stirrups"

        ElseIf Val(Language) = 1 Then

        End If

    End Sub

    Private Sub Comlisto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comlisto.SelectedIndexChanged
        ' The item text of a colour picker is a space followed by the number, for example " 7".
        ' Copying it here keeps the number in Comlisto8, which the save writes and cadcolor reads
        ' back with Val. Val skips the leading space, so " 7" gives 7 and selects index 6.
        Comlisto8.Text = Comlisto.Text
    End Sub

    Private Sub txtphikh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtphikh.TextChanged

    End Sub

    ''' <summary>
    ''' TextBox6 follows the 90 degree hook length of the main bars on every keystroke. Only
    ''' txt_db90_m is written by the save.
    ''' </summary>
    Private Sub txt_db90_m_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_db90_m.TextChanged
        TextBox6.Text = txt_db90_m.Text
    End Sub

    ''' <summary>
    ''' Setting RB_karbar here runs RB_karbar_CheckedChanged, which sets this box to True again. The
    ''' box is already True at that point, so no further CheckedChanged fires and the two handlers
    ''' do not loop.
    ''' </summary>
    Private Sub CHK_kh_pa1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_kh_pa1.CheckedChanged

        If CHK_kh_pa1.Checked = True Then
            RB_karbar.Checked = True
        Else
            RB_zyad.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Both the DotNetBar button and the plain Button1 close the dialog without saving anything.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click, Button1.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' The wait cursor and the disabled button cover the whole drawing run, so the button cannot be
    ''' pressed again until the drawing returns.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click, Button2.Click
        Me.UseWaitCursor = True
        ButtonX4.Enabled = False

        If frmA.Lbl1.Text = "ECD Serial :" Then
            MsgBox("قفل نرم افزاری یافت نشد", vbCritical)

        End If

        ' When mainform.kamya is 0, the End statement stops the whole application at once, and
        ' nothing after it in this handler runs.
        If mainform.kamya = 0 Then
            End

        End If
        ' Close does not end this handler. The drawing below still runs after the dialog is
        ' closed, with Cad1 already holding the focus.
        Cad1.Focus()
        Me.Close()
        ' The "Draw columns in tables" option switches to the table layout routine. Otherwise the
        ' standard DrawColumn1 is used.
        If chk_col_malay.Checked = True Then
            DrawColumn1_malaysia()
        Else
            DrawColumn1()

        End If
        ' Cad1 is maximised after the drawing exists, and its drawing and view handles are then
        ' passed to CadApi.CadExecute with command 111.
        Cad1.WindowState = FormWindowState.Maximized
        CadApi.CadExecute(Cad1.hDwg, Cad1.hVecWnd, 111)
        Me.UseWaitCursor = False
        ButtonX4.Enabled = True
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click

        ' Only a Yes answer resets the controls through column_default_values. No leaves every
        ' value as it is.
        If MsgBox("آیا میخواهید داده های پیش فرض را فراخوانی کنید؟", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            column_default_values()

        End If
    End Sub

    ''' <summary>
    ''' Each setting is written as text on its own line, so the order of these writes is the layout
    ''' of the file. ColOption_Load passes this same file to column_load_values on the first load.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Try

            Dim mypath As String
            mypath = My.Application.Info.DirectoryPath

            ' This is the same path in the program folder that ColOption_Load checks with
            ' File.Exists.
            Dim path As String = mypath & "\column.bravovia.ir"

            ' StreamWriter with a path creates the file, or overwrites an existing one from the
            ' start, so every save replaces the previous settings completely.
            Dim objWriter As New System.IO.StreamWriter(path)

            objWriter.Write(txtsc.Text)
            objWriter.WriteLine()
            objWriter.Write(txthf.Text)
            objWriter.WriteLine()
            objWriter.Write(txtvf.Text)
            objWriter.WriteLine()
            objWriter.Write(txtsf.Text)
            objWriter.WriteLine()
            ' CheckState is stored as its number: 0 unchecked, 1 checked and 2 indeterminate. This
            ' differs from the radio buttons further down, which are stored as True or False.
            objWriter.Write(CInt(Chk_type_col.CheckState))
            objWriter.WriteLine()
            objWriter.Write(CInt(chk_list_bars.CheckState))
            objWriter.WriteLine()
            ' The colour and line weight values come from the hidden "8" and "88" boxes, not from
            ' the pickers. They hold the item text, such as " 7" for a colour or " 30" for a
            ' weight.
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
            objWriter.Write(txttp.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_overlap1.Text)
            objWriter.WriteLine()
            ' A Boolean written with Write becomes the text "True" or "False". Exactly one of the
            ' three lap options is normally checked.
            objWriter.Write(R_lap1.Checked)
            objWriter.WriteLine()
            objWriter.Write(R_lap2.Checked)
            objWriter.WriteLine()
            objWriter.Write(R_lap3.Checked)
            objWriter.WriteLine()
            objWriter.Write(txt_overlap2.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_overlap3.Text)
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
            ' Both cover buttons are written even though they exclude each other. The round factor
            ' that Rb_cover1 sets follows them.
            objWriter.Write(Rb_cover1.Checked)
            objWriter.WriteLine()
            objWriter.Write(Rb_cover2.Checked)
            objWriter.WriteLine()
            objWriter.Write(txt_c_round.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_o_round.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_kh_round.Text)
            objWriter.WriteLine()
            objWriter.Write(txt_khl_round.Text)
            objWriter.WriteLine()
            ' The three ways of choosing link rules are written in sequence: medium, high and user
            ' parameters. They are followed by the stirrup diameter and the display options.
            objWriter.Write(RB_motevaset.Checked)
            objWriter.WriteLine()
            objWriter.Write(RB_zyad.Checked)
            objWriter.WriteLine()
            objWriter.Write(RB_karbar.Checked)
            objWriter.WriteLine()
            objWriter.Write(txtphikh.Text)
            objWriter.WriteLine()
            objWriter.Write(Cfk_nkh.Checked)
            objWriter.WriteLine()
            objWriter.Write(Radio_hor.Checked)
            objWriter.WriteLine()
            objWriter.Write(Radio_ver.Checked)
            objWriter.WriteLine()
            objWriter.Write(CHK_kh_pa1.Checked)
            objWriter.WriteLine()
            ' This is the top zone group: the zone length txtkh3, its three unit buttons, then the
            ' top spacing txtlh3 and its two unit buttons. The middle spacing and its pair follow.
            objWriter.Write(txtkh3.Text)
            objWriter.WriteLine()
            objWriter.Write(RB_mostaghim.Checked)
            objWriter.WriteLine()
            objWriter.Write(RB_ertefa.Checked)
            objWriter.WriteLine()
            objWriter.Write(Rb_d1.Checked)
            objWriter.WriteLine()
            objWriter.Write(txtlh3.Text)
            objWriter.WriteLine()
            objWriter.Write(Rb_dkh_m_1.Checked)
            objWriter.WriteLine()
            objWriter.Write(Rb_dkh_d_1.Checked)
            objWriter.WriteLine()
            objWriter.Write(txtlh2.Text)
            objWriter.WriteLine()
            objWriter.Write(Rb_dkh_m_v.Checked)
            objWriter.WriteLine()
            objWriter.Write(Rb_dkh_d_v.Checked)
            objWriter.WriteLine()

            ' The bottom zone repeats the layout of the top zone: txtkh1 with its unit buttons,
            ' then txtlh1 with its pair, then the signs for the main bars and the shear bars.
            objWriter.Write(txtkh1.Text)
            objWriter.WriteLine()
            objWriter.Write(RB_mostaghim2.Checked)
            objWriter.WriteLine()
            objWriter.Write(RB_ertefa2.Checked)
            objWriter.WriteLine()
            objWriter.Write(Rb_d2.Checked)
            objWriter.WriteLine()
            objWriter.Write(txtlh1.Text)
            objWriter.WriteLine()
            objWriter.Write(Rb_dkh_m_2.Checked)
            objWriter.WriteLine()
            objWriter.Write(Rb_dkh_d_2.Checked)
            objWriter.WriteLine()
            objWriter.Write(co_mainbar_sign.Text)
            objWriter.WriteLine()
            objWriter.Write(co_shearbar_sign.Text)
            objWriter.WriteLine()

            ' The border block comes next: the advanced border tick, border height and width,
            ' columns per page, and the gaps between columns and between borders.
            objWriter.Write(chkuserkadr.Checked)
            objWriter.WriteLine()
            objWriter.Write(txtkadrh.Text)
            objWriter.WriteLine()
            objWriter.Write(txtkadrw.Text)
            objWriter.WriteLine()
            objWriter.Write(txtkadrn.Text)
            objWriter.WriteLine()
            objWriter.Write(txtcoldist.Text)
            objWriter.WriteLine()
            objWriter.Write(txtkadrdist.Text)
            objWriter.WriteLine()
            ' The last value gets no WriteLine, so the file ends without a newline. Close flushes
            ' the buffered text to disk.
            objWriter.Write(chk_kh_lozi.Checked)
            objWriter.Close()

            MsgBox("داده ها با موفقیت ذخیره شدند", MsgBoxStyle.Information)
        Catch ex As Exception
            ' Any failure while opening or writing, such as a folder that cannot be written, skips
            ' the success message and shows the error text instead.
            MsgBox(Err.Description)

        End Try
    End Sub

    ''' <summary>
    ''' The body runs only when this button becomes checked. With Language 0 it gives a one line
    ''' reference to ACI. With 1 the Persian text lists the medium ductility rules for the critical
    ''' region length and the link spacing inside and outside it.
    ''' </summary>
    Private Sub RB_motevaset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_motevaset.CheckedChanged
        If RB_motevaset.Checked = True Then
            If Val(Language) = 0 Then
                txt_zavabet.Text = "According to ACI code"
            ElseIf Val(Language) = 1 Then
                txt_zavabet.Text = "ضوابط مورد استفاده در شکل پذیری متوسط :" + vbCrLf + "طول قسمت های بحرانی در  ستون ها : بیشترین مقادیر زیر :" + vbCrLf + "1. L/6" + vbCrLf + "2. بعد بزرگتر ستون" + vbCrLf + "3. 450 میلیمتر" + vbCrLf + "فاصله خاموت ها در ناحیه بحرانی  :  کمترین مقادیر زیر :" + vbCrLf + "1. نصف کوچکترین بعد مقطع" + vbCrLf + "2.  8 برابر قطر میلگرد طولی" + vbCrLf + "3. 24 برابر قطر خاموت" + vbCrLf + "4. 300 میلیمتر" + vbCrLf + "فاصله خاموت ها در سایر قسمت ها :  کمترین مقادیر زیر :" + vbCrLf + "1.  کوچکترین بعد مقطع" + vbCrLf + "2.  12 برابر قطر میلگرد طولی" + vbCrLf + "3. 36 برابر قطر خاموت" + vbCrLf + "4. 250 میلیمتر"
            End If

        End If
    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' If the Borders folder does not exist, Process.Start throws, and the Catch shows the error
    ''' text instead of opening a window.
    ''' </summary>
    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Try
            ' The folder is looked up in the program folder, the same folder used by the save.
            Process.Start(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Borders"))
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub combokadrcol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combokadrcol.SelectedIndexChanged

    End Sub

    Private Sub Label43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label43.Click

    End Sub

    ''' <summary>
    ''' Ticking the box builds a three column grid with one row per story, named in the row header,
    ''' and fills it with the defaults 80, 6 and 12 cm. Clearing the box empties the grid, so
    ''' ticking it again discards earlier edits.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_khamut_dasti.CheckedChanged
        Dim x As Integer
        If chk_khamut_dasti.Checked = True Then
            Me.DG_story.ColumnCount = 3
            If Val(Language) = 0 Then
                DG_story.Columns.Item(0).HeaderText = "Critical area lenght (cm)"
                DG_story.Columns.Item(1).HeaderText = "Distance of links in critical area (cm)"
                DG_story.Columns.Item(2).HeaderText = "Distance of links in other areas (cm)"
            ElseIf Val(Language) = 1 Then
                DG_story.Columns.Item(0).HeaderText = "(cm) طول ناحیه بحرانی"
                DG_story.Columns.Item(1).HeaderText = "(cm) فاصله خاموت ها در ناحیه بحرانی"
                DG_story.Columns.Item(2).HeaderText = "(cm) فاصله خاموت ها در سایر نقاط"
            End If
            DG_story.Columns.Item(0).Width = 100
            DG_story.Columns.Item(1).Width = 100
            DG_story.Columns.Item(2).Width = 100
            DG_story.RowHeadersWidth = 100
            DG_story.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            ' Row x-1 belongs to story x. RowCount only grows when a story that is not BASE is
            ' met, so a BASE story at the end of the list adds no row.
            For x = 1 To nStory_withref
                If Story_name_withref(x, 1).ToUpper <> "BASE" Then
                    DG_story.RowCount = x
                    DG_story.Rows(x - 1).Cells(0).Value = "80"
                    DG_story.Rows(x - 1).Cells(1).Value = "6"
                    DG_story.Rows(x - 1).Cells(2).Value = "12"
                    DG_story.Rows(x - 1).HeaderCell.Value = Story_name_withref(x, 1)
                End If
            Next
        Else
            ' Setting RowCount to 0 removes all rows. The three columns and their headers stay for
            ' the next time the box is ticked.
            DG_story.RowCount = 0
        End If

    End Sub

    ''' <summary>
    ''' Rows are added one at a time by the RowCount assignments above, so this handler runs once
    ''' for each row and repaints the stripes of the whole grid each time.
    ''' </summary>
    Private Sub DG_story_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DG_story.RowsAdded
        On Error Resume Next
        Dim x As Integer
        ' x walks the odd rows: odd rows turn light yellow and the even row before each one turns
        ' white. With 5 rows, x is 1 and 3, so rows 1 and 3 are yellow, rows 0 and 2 are white,
        ' and row 4 keeps its default colour.
        For x = 1 To DG_story.RowCount - 1 Step 2
            DG_story.Rows(x).Cells(0).Style.BackColor = Color.LightYellow
            DG_story.Rows(x - 1).Cells(0).Style.BackColor = Color.White
            DG_story.Rows(x).Cells(1).Style.BackColor = Color.LightYellow
            DG_story.Rows(x - 1).Cells(1).Style.BackColor = Color.White
            DG_story.Rows(x).Cells(2).Style.BackColor = Color.LightYellow
            DG_story.Rows(x - 1).Cells(2).Style.BackColor = Color.White
        Next
    End Sub

    Private Sub DG_story_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' On the first load the border list is read from the Borders folder beside the program and
    ''' the settings from column.bravovia.ir (the defaults when there is no such file). Every load
    ''' then refills the colour and line weight lists from the numbers in the "8" boxes.
    ''' </summary>
    Private Sub ColOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failing step is skipped and the dialog still opens, as in the beam dialog.
        On Error Resume Next
        ' The captions are applied on every load, not only the first, so a change of Language
        ' between openings takes effect.
        Call langu()
        ' first_time_load starts False, so here it is set once the first load is done.
        If first_time_load = False Then
            combokadrcol.Items.Clear()
            combokadrcol.Items.Add("Default")
            If IO.Directory.Exists(Application.StartupPath & "\Borders") Then
                For Each fiKadr As String In IO.Directory.GetFiles(Application.StartupPath & "\Borders", "*.dxf")
                    combokadrcol.Items.Add(IO.Path.GetFileName(fiKadr))
                Next
            End If
            ' Index 0 is the "Default" entry added above, so this selection is valid even when no
            ' .dxf file is found. Only file names are listed, without their folder.
            combokadrcol.SelectedIndex = 0
            If IO.File.Exists(My.Application.Info.DirectoryPath & "\column.bravovia.ir") Then
                ' The option buttons' handlers reset the lengths read before them; the second
                ' pass finds the buttons already set and puts the saved lengths back.
                column_load_values()
                column_load_values()
            Else
                column_default_values()
            End If
            first_time_load = True
        End If
        ' cadcolor runs after the values are loaded, so the pickers select the numbers that the
        ' file or the defaults put into the "8" boxes.
        Call cadcolor()
        If comffont.Text = "" Then comffont.Text = "simplex.vcf"
        ' Calling the handler directly refreshes the four scale labels even when the loaded text
        ' is unchanged and no TextChanged event fired.
        txtsc_TextChanged(txtsc, e)
    End Sub

    ''' <summary>
    ''' Fills the six colour lists (1 to 254, with the swatches of mainform.ImageList1) and the
    ''' three line weight lists (10 to 140, with the samples of mainform.ImageList2), and selects
    ''' in each the number its "8" box holds.
    ''' </summary>
    Private Sub cadcolor()
        ' The two arrays are paired by index: each picker in combos has its number box at the same
        ' position in values. Positions 0 to 5 are colours and 6 to 8 are line weights.
        Dim combos() As ImageComboBox.ImageComboBox = {comcolc, combarlc, combardc, comdimc, comfc, Comlisto, comcolt, combarlt, combardt}
        Dim values() As ComboBox = {comcolc8, combarlc8, combardc8, comdimc8, comfc8, Comlisto8, comcolt88, combarlt88, combardt88}
        For c As Integer = 0 To 8
            ' Clearing the list copies an empty text into its "8" box, so the number is kept first.
            Dim value As String = values(c).Text
            combos(c).Items.Clear()
            combos(c).DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
            combos(c).Indent = 20
            combos(c).ItemHeight = 15
            If c < 6 Then
                combos(c).ImageList = mainform.ImageList1
                ' Item k shows the number k+1 with image k, so colour numbers 1 to 254 map to
                ' indexes 0 to 253.
                For k As Integer = 0 To 253
                    combos(c).Items.Add(New ImageComboBox.ImageComboBoxItem With {.ImageIndex = k, .Text = " " & k + 1})
                Next
                ' Selecting an item raises SelectedIndexChanged, which copies the item text back
                ' into the number box. A stored "7" therefore comes back as " 7".
                combos(c).SelectedIndex = Val(value) - 1
            Else
                ' The samples are 1, 2, 4, 6, ... 14 wide, so 30 and 40 share the sample 4.
                combos(c).ImageList = mainform.ImageList2
                ' k = 1 uses image 0 and k = 14 uses image (14 + 1) \ 2 = 7, so ImageList2 is read
                ' at indexes 0 through 7.
                For k As Integer = 1 To 14
                    combos(c).Items.Add(New ImageComboBox.ImageComboBoxItem With {.ImageIndex = If(k < 3, k - 1, (k + 1) \ 2), .Text = " " & k * 10})
                Next
                ' A weight of 30 gives 30 / 10 - 1 = 2, the item " 30". A value that is not a
                ' multiple of 10, such as 25, gives 1.5, which the Integer property rounds to the
                ' even index 2.
                combos(c).SelectedIndex = Val(value) / 10 - 1
            End If
        Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The bar diameters chosen there replace fields 17, 18 and 21 of the DESIGN columns.
        rebar.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each of these pickers copies its item text into its paired box. The save and cadcolor only
    ''' ever read the paired box.
    ''' </summary>
    Private Sub comcolc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcolc.SelectedIndexChanged
        comcolc8.Text = comcolc.Text
    End Sub

    Private Sub combarlc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combarlc.SelectedIndexChanged
        combarlc8.Text = combarlc.Text
    End Sub

    Private Sub combardc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combardc.SelectedIndexChanged
        combardc8.Text = combardc.Text
    End Sub

    Private Sub comdimc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdimc.SelectedIndexChanged
        comdimc8.Text = comdimc.Text
    End Sub

    Private Sub comfc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comfc.SelectedIndexChanged
        comfc8.Text = comfc.Text
    End Sub

    ''' <summary>
    ''' The three line weight pickers copy to the "88" boxes, for example " 30" for a weight of 30.
    ''' </summary>
    Private Sub comcolt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcolt.SelectedIndexChanged
        comcolt88.Text = comcolt.Text
    End Sub

    Private Sub combarlt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combarlt.SelectedIndexChanged
        combarlt88.Text = combarlt.Text
    End Sub

    Private Sub combardt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combardt.SelectedIndexChanged
        combardt88.Text = combardt.Text
    End Sub

    Private Sub comffont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comffont.SelectedIndexChanged
        ' The sample pictures are in the order of the font list.
        PictureBox_font.BackgroundImage = ImageListfont.Images(comffont.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Each factor divides the print scale: print scale 100 with factor 2 shows 1:50.
    ''' </summary>
    Private Sub txtsc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsc.TextChanged, txthf.TextChanged, txtvf.TextChanged, txtsf.TextChanged
        ' Val of an empty or non-numeric factor is 0. Double division by 0 does not throw, so that
        ' label shows an infinite or NaN value. With print scale 100 and factor 3, the label shows
        ' 1:33.333.
        lblsp.Text = "1:" & Val(txtsc.Text)
        lblhf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txthf.Text), 3)
        lblvf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtvf.Text), 3)
        lblsf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtsf.Text), 3)
    End Sub

    ''' <summary>
    ''' Each choice of unit for the top zone length loads its own default: 80 cm, 1/6 of the
    ''' column height, or twice the larger side of the section.
    ''' </summary>
    Private Sub RB_mostaghim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_mostaghim.CheckedChanged
        If RB_mostaghim.Checked = True Then
            txtkh3.Text = 80
            Label21.Text = " cm"
        End If
    End Sub

    Private Sub RB_ertefa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_ertefa.CheckedChanged
        If RB_ertefa.Checked = True Then
            ' Read with its " * L" label, 0.17 is a factor of the column height. A 300 cm height
            ' would give 0.17 × 300 = 51 cm.
            txtkh3.Text = 0.17
            Label21.Text = " * L"
        End If
    End Sub

    Private Sub Rb_d1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_d1.CheckedChanged
        If Rb_d1.Checked = True Then
            txtkh3.Text = 2
            Label21.Text = " * h"
        End If
    End Sub

    ''' <summary>
    ''' Same defaults for the bottom zone length, txtkh1.
    ''' </summary>
    Private Sub RB_mostaghim2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_mostaghim2.CheckedChanged
        If RB_mostaghim2.Checked = True Then
            txtkh1.Text = 80
            Label35.Text = " cm"
        End If
    End Sub

    Private Sub RB_ertefa2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_ertefa2.CheckedChanged
        If RB_ertefa2.Checked = True Then
            txtkh1.Text = 0.17
            Label35.Text = " * L"
        End If
    End Sub

    Private Sub Rb_d2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_d2.CheckedChanged
        If Rb_d2.Checked = True Then
            txtkh1.Text = 2
            Label35.Text = " * h"
        End If
    End Sub

    ''' <summary>
    ''' The top link spacing follows the bottom one: 10 cm straight, or 0.25 × the smaller side.
    ''' </summary>
    Private Sub Rb_dkh_m_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_dkh_m_1.CheckedChanged
        If Rb_dkh_m_1.Checked = True Then
            txtlh3.Text = 10
            Label26.Text = " cm"
        End If
    End Sub

    Private Sub Rb_dkh_d_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_dkh_d_1.CheckedChanged
        If Rb_dkh_d_1.Checked = True Then
            txtlh3.Text = 0.25
            Label26.Text = " * D"
        End If
    End Sub

    ''' <summary>
    ''' Choosing the user's parameters ticks CHK_kh_pa1 too. Leaving them does not untick it here,
    ''' since unticking it selects the high plasticity rules over the choice just made.
    ''' </summary>
    Private Sub RB_karbar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_karbar.CheckedChanged
        If RB_karbar.Checked = True Then CHK_kh_pa1.Checked = True
    End Sub

    ''' <summary>
    ''' txt_overlap1 is a length in cm for a straight lap and a factor of the height of the column
    ''' above for a lap toward the height; the two bar factors serve the lap toward the bars.
    ''' </summary>
    Private Sub R_lap1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R_lap1.CheckedChanged, R_lap2.CheckedChanged, R_lap3.CheckedChanged
        ' The handler is bound to all three buttons, so it runs for the button that is cleared and
        ' again for the one that is checked. The last run sees the final state and leaves the
        ' right boxes enabled.
        txt_overlap1.Enabled = Not R_lap3.Checked
        txt_overlap2.Enabled = R_lap3.Checked
        txt_overlap3.Enabled = R_lap3.Checked
        ' A lap toward the column height shows " * H". A straight lap shows " cm", and so does a
        ' lap toward the bars, where txt_overlap1 is disabled anyway.
        If R_lap2.Checked = True Then Label40.Text = " * H" Else Label40.Text = " cm"
    End Sub

    ''' <summary>
    ''' These values are read when the columns are drawn; a change needs nothing else.
    ''' </summary>
    Private Sub Cfk_nkh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cfk_nkh.CheckedChanged, RB_zyad.CheckedChanged, Label44.Click, PictureBox_font.Click, comdimc8.SelectedIndexChanged, comfc8.SelectedIndexChanged, txttp.TextChanged, txtkh1.TextChanged
    End Sub
End Class
