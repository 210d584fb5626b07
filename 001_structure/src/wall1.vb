''' <summary>
''' Settings dialog for drawing a shear wall: it gathers scale factors, colours, line thicknesses, a
''' font, lengths and per-story rebar defaults, then closes and calls Draw_wall_1. Load localizes
''' captions, fills the texts from the saved settings file or from defaults, and then builds the
''' colour and thickness pickers, selecting each one from a hidden text box. Each picker's
''' SelectedIndexChanged handler copies its text back into that hidden box, so the hidden boxes, not
''' the pickers, hold the values that ButtonX1 writes to the file. The four scale text boxes keep
''' the "1:n" ratio labels current, and Button3 and ButtonX4 both run the same draw sequence.
''' </summary>
Public Class wall1

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A critical message is shown only when frmA.Lbl1 still holds exactly this caption; the
        ' message alone does not stop the method.
        If frmA.Lbl1.Text = "ECD Serial :" Then
            MsgBox("قفل نرم افزاری یافت نشد", MsgBoxStyle.Critical)
        End If
        ' End ends the whole application at once when mainform.kamya is False, so nothing below
        ' runs and no form events are raised.
        If mainform.kamya = False Then End
        Cad1.Focus()
        ' Closing the form does not return from this handler, so Draw_wall_1 and the maximize of
        ' Cad1 still run after the dialog is gone.
        Me.Close()
        Call Draw_wall_1()
        Cad1.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub wall1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call lange()
        ' The settings saved by ButtonX1 are read back when the file exists, otherwise the
        ' defaults are set. Either way this comes before cadcolor, which selects the pickers from
        ' the hidden colour and weight texts.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\wall.bravovia.ir") Then
            Call save_parameters.wall_load_values()
        Else
            Call save_parameters.wall_default_values()
        End If
        Call cadcolor()
        ' The ratio labels are computed here as well, so they are filled from the loaded values
        ' even if loading did not raise the TextChanged handlers.
        lblsp.Text = "1:" & Val(txtsc.Text)
        lblhf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txthf.Text), 3)
        lblvf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtvf.Text), 3)
        lblsf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtsf.Text), 3)
        ' An empty font choice falls back to italic.vcf, which comffont_SelectedIndexChanged maps
        ' to the italic.png image.
        If comffont.Text = "" Then comffont.Text = "italic.vcf"
        Call DG1_sub1()
    End Sub

    ''' <summary>
    ''' Builds the four-column per-story rebar grid with one row per story, each row prefilled with
    ''' 12 mm and 10 mm diameters and 25 cm and 20 cm maximum spacings.
    ''' </summary>
    Private Sub DG1_sub1()
        DG_story.ColumnCount = 4
        ' Only Language values 0 and 1 set headers; any other value leaves the columns with their
        ' default header text.
        If Val(Language) = 0 Then
            DG_story.Columns(0).HeaderText = "Vertical Bars Diameter (mm)"
            DG_story.Columns(1).HeaderText = "Horizontal Bars Diameter (mm)"
            DG_story.Columns(2).HeaderText = "Maximum distance between vertical bars (cm)"
            DG_story.Columns(3).HeaderText = "Maximum distance between horizontal bars (cm)"
        ElseIf Val(Language) = 1 Then
            DG_story.Columns(0).HeaderText = "(mm) قطر آرماتور طولی"
            DG_story.Columns(1).HeaderText = "(mm) قطر آرماتور برشی"
            DG_story.Columns(2).HeaderText = "(cm) حداکثر فاصله آرماتورهای طولی"
            DG_story.Columns(3).HeaderText = "(cm) حداکثر فاصله آرماتورهای برشی"
        End If
        DG_story.Columns(0).Width = 80
        DG_story.Columns(1).Width = 80
        DG_story.Columns(2).Width = 99
        DG_story.Columns(3).Width = 99
        DG_story.RowHeadersWidth = 85
        ' Sorting is switched off so the row order stays matched to the story order used for the
        ' row headers.
        DG_story.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DG_story.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DG_story.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        DG_story.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable

        Dim rc As Integer
        ' Setting RowCount grows the grid one row per pass, and each growth raises
        ' DG_story_RowsAdded, which recolours the rows; with nStory_withref below 1 no row is
        ' added.
        For rc = 1 To _Data.nStory_withref
            DG_story.RowCount = rc
            DG_story.Rows(rc - 1).Cells(0).Value = "12"
            DG_story.Rows(rc - 1).Cells(1).Value = "10"
            DG_story.Rows(rc - 1).Cells(2).Value = "25"
            DG_story.Rows(rc - 1).Cells(3).Value = "20"
            ' Story names are read with a 1-based index, so grid row rc - 1 shows
            ' Story_name_withref(rc, 1).
            DG_story.Rows(rc - 1).HeaderCell.Value = _Data.Story_name_withref(rc, 1)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds every colour and thickness picker and selects each from the value held in its
    ''' hidden text box.
    ''' </summary>
    Private Sub cadcolor()
        comcolc.Items.Clear()
        comcolc.DrawMode = DrawMode.OwnerDrawVariable
        comcolc.ImageList = mainform.ImageList1
        comcolc.Indent = 20
        comcolc.ItemHeight = 15
        Dim i As Integer
        ' Builds 254 items whose displayed numbers run 1 to 254 while their indexes run 0 to 253,
        ' so the colour number is index + 1.
        For i = 0 To 253
            Dim Item1 As New ImageComboBox.ImageComboBoxItem
            Item1.ImageIndex = i
            Item1.Text = " " & i + 1
            comcolc.Items.Add(Item1)
        Next i
        ' A stored value of 7 selects index 6, whose text is " 7"; an empty or zero value gives -1
        ' and clears the selection, and a value above 254 is out of range for SelectedIndex.
        comcolc.SelectedIndex = Val(comcolc8.Text) - 1
        '===============================================
        combarlc.Items.Clear()
        combarlc.DrawMode = DrawMode.OwnerDrawVariable
        combarlc.ImageList = mainform.ImageList1
        combarlc.Indent = 20
        combarlc.ItemHeight = 15
        For i = 0 To 253
            Dim Item1 As New ImageComboBox.ImageComboBoxItem
            Item1.ImageIndex = i
            Item1.Text = " " & i + 1
            combarlc.Items.Add(Item1)
        Next i
        combarlc.SelectedIndex = Val(combarlc8.Text) - 1
        '===============================================
        combardc.Items.Clear()
        combardc.DrawMode = DrawMode.OwnerDrawVariable
        combardc.ImageList = mainform.ImageList1
        combardc.Indent = 20
        combardc.ItemHeight = 15
        For i = 0 To 253
            Dim Item1 As New ImageComboBox.ImageComboBoxItem
            Item1.ImageIndex = i
            Item1.Text = " " & i + 1
            combardc.Items.Add(Item1)
        Next i
        combardc.SelectedIndex = Val(combardc8.Text) - 1
        '===============================================
        comdimc.Items.Clear()
        comdimc.DrawMode = DrawMode.OwnerDrawVariable
        comdimc.ImageList = mainform.ImageList1
        comdimc.Indent = 20
        comdimc.ItemHeight = 15
        For i = 0 To 253
            Dim Item1 As New ImageComboBox.ImageComboBoxItem
            Item1.ImageIndex = i
            Item1.Text = " " & i + 1
            comdimc.Items.Add(Item1)
        Next i
        comdimc.SelectedIndex = Val(comdimc8.Text) - 1
        comdimc.Items.Clear()
        comdimc.DrawMode = DrawMode.OwnerDrawVariable
        comdimc.ImageList = mainform.ImageList1
        comdimc.Indent = 20
        comdimc.ItemHeight = 15
        For i = 0 To 253
            Dim Item5 As New ImageComboBox.ImageComboBoxItem
            Item5.ImageIndex = i
            Item5.Text = " " & i + 1
            comdimc.Items.Add(Item5)
        Next i
        comdimc.SelectedIndex = Val(comdimc8.Text) - 1
        '===============================================
        comfc.Items.Clear()
        comfc.DrawMode = DrawMode.OwnerDrawVariable
        comfc.ImageList = mainform.ImageList1
        comfc.Indent = 20
        comfc.ItemHeight = 15
        For i = 0 To 253
            Dim Item1 As New ImageComboBox.ImageComboBoxItem
            Item1.ImageIndex = i
            Item1.Text = " " & i + 1
            comfc.Items.Add(Item1)
        Next i
        comfc.SelectedIndex = Val(comfc8.Text) - 1
        '=========================================================================================

        comcolt.Items.Clear()
        comcolt.DrawMode = DrawMode.OwnerDrawVariable
        comcolt.ImageList = mainform.ImageList2
        comcolt.Indent = 20
        comcolt.ItemHeight = 15

        ' i takes the values 1, 3, ..., 13, and each pass adds two items, giving 14 thicknesses
        ' from 10 to 140 in steps of 10; both items of a pair share image i \ 2, so 10 and 20 use
        ' image 0 and 30 and 40 use image 1.
        For i = 1 To 14 Step 2
            Dim Item2 As New ImageComboBox.ImageComboBoxItem
            Item2.ImageIndex = i \ 2
            Item2.Text = " " & (i) * 10
            comcolt.Items.Add(Item2)
            Dim Item3 As New ImageComboBox.ImageComboBoxItem
            Item3.ImageIndex = i \ 2
            Item3.Text = " " & (i + 1) * 10
            comcolt.Items.Add(Item3)
        Next i
        ' The index is the thickness divided by 10, less 1, so a stored 30 selects index 2, whose
        ' text is " 30"; values that are not multiples of 10 are rounded by the conversion to
        ' Integer.
        comcolt.SelectedIndex = Val(comcolt88.Text) / 10 - 1

        '===========================================================      
        combarlt.Items.Clear()
        combarlt.DrawMode = DrawMode.OwnerDrawVariable
        combarlt.ImageList = mainform.ImageList2
        combarlt.Indent = 20
        combarlt.ItemHeight = 15

        For i = 1 To 14 Step 2
            Dim Item2 As New ImageComboBox.ImageComboBoxItem
            Item2.ImageIndex = i \ 2
            Item2.Text = " " & (i) * 10
            combarlt.Items.Add(Item2)
            Dim Item3 As New ImageComboBox.ImageComboBoxItem
            Item3.ImageIndex = i \ 2
            Item3.Text = " " & (i + 1) * 10
            combarlt.Items.Add(Item3)
        Next i
        combarlt.SelectedIndex = Val(combarlt88.Text) / 10 - 1


        '========================================================================================
        combardt.Items.Clear()
        combardt.DrawMode = DrawMode.OwnerDrawVariable
        combardt.ImageList = mainform.ImageList2
        combardt.Indent = 20
        combardt.ItemHeight = 15

        For i = 1 To 14 Step 2
            Dim Item2 As New ImageComboBox.ImageComboBoxItem
            Item2.ImageIndex = i \ 2
            Item2.Text = " " & (i) * 10
            combardt.Items.Add(Item2)
            Dim Item3 As New ImageComboBox.ImageComboBoxItem
            Item3.ImageIndex = i \ 2
            Item3.Text = " " & (i + 1) * 10
            combardt.Items.Add(Item3)
        Next i
        combardt.SelectedIndex = Val(combardt88.Text) / 10 - 1

    End Sub

    Private Sub comcolc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcolc.SelectedIndexChanged
        ' The copied text carries the leading space of the item text, for example " 7"; Val skips
        ' that space when cadcolor reads the value back.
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

    Private Sub comcolt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcolt.SelectedIndexChanged
        comcolt88.Text = comcolt.Text
    End Sub

    Private Sub combarlt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combarlt.SelectedIndexChanged
        combarlt88.Text = combarlt.Text
    End Sub

    Private Sub combardt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combardt.SelectedIndexChanged
        combardt88.Text = combardt.Text
    End Sub


    ''' <summary>
    ''' Shows the print scale and each factor's ratio as print scale divided by factor, rounded to 3
    ''' places; for example, a scale of 50 with a horizontal factor of 2 shows "1:25".
    ''' </summary>
    Private Sub txtsc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsc.TextChanged
        lblsp.Text = "1:" & Val(txtsc.Text)
        ' An empty or zero factor makes Val return 0, and the Double division then gives infinity,
        ' or NaN when the scale is also 0, instead of raising an error.
        lblhf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txthf.Text), 3)
        lblvf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtvf.Text), 3)
        lblsf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtsf.Text), 3)
    End Sub

    ''' <summary>
    ''' Each factor handler recomputes all three ratio labels but not lblsp, which depends only on
    ''' txtsc.
    ''' </summary>
    Private Sub txthf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txthf.TextChanged
        lblhf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txthf.Text), 3)
        lblvf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtvf.Text), 3)
        lblsf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtsf.Text), 3)
    End Sub

    Private Sub txtvf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtvf.TextChanged
        lblhf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txthf.Text), 3)
        lblvf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtvf.Text), 3)
        lblsf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtsf.Text), 3)
    End Sub

    Private Sub txtsf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsf.TextChanged
        lblhf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txthf.Text), 3)
        lblvf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtvf.Text), 3)
        lblsf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtsf.Text), 3)
    End Sub

    Private Sub DG_story_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG_story.CellContentClick

    End Sub

    ''' <summary>
    ''' Recolours the whole grid in pairs of rows, even rows white and odd rows light yellow; with
    ''' an odd row count the last row keeps its default style, and with a single row the loop does
    ''' not run.
    ''' </summary>
    Private Sub DG_story_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DG_story.RowsAdded
        Dim i As Integer
        For i = 1 To DG_story.RowCount - 1 Step 2
            DG_story.Rows(i).Cells(0).Style.BackColor = Color.LightYellow
            DG_story.Rows(i - 1).Cells(0).Style.BackColor = Color.White
            DG_story.Rows(i).Cells(1).Style.BackColor = Color.LightYellow
            DG_story.Rows(i - 1).Cells(1).Style.BackColor = Color.White
            DG_story.Rows(i).Cells(2).Style.BackColor = Color.LightYellow
            DG_story.Rows(i - 1).Cells(2).Style.BackColor = Color.White
            DG_story.Rows(i).Cells(3).Style.BackColor = Color.LightYellow
            DG_story.Rows(i - 1).Cells(3).Style.BackColor = Color.White

        Next i
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub comffont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comffont.SelectedIndexChanged
        ' Maps the chosen font file name to an image key, for example italic.vcf to italic.png;
        ' Replace is case-sensitive here, so ".VCF" is not replaced, and ImageList returns Nothing
        ' for a key it does not hold, which leaves the picture box without a background image.
        PictureBox_font.BackgroundImage = ImageListfont.Images(LCase(Replace(comffont.Text, ".vcf", ".png")))
    End Sub

    Private Sub txttp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttp.TextChanged

    End Sub

    ''' <summary>
    ''' Switches the length between a factor of the wall height, 0.3 with the unit "*h", and a fixed
    ''' 90 cm; every toggle overwrites whatever was typed into txtlrishe.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            txtlrishe.Text = 0.3
            Label19.Text = " *h"
        ElseIf CheckBox1.Checked = False Then
            txtlrishe.Text = 90
            Label19.Text = " cm"
        End If
    End Sub

    ''' <summary>
    ''' Sets English captions for Language 0; the Language 1 branch is empty, so the captions
    ''' already on the controls stay as they are.
    ''' </summary>
    Private Sub lange()
        If Val(Language) = 0 Then
            TabPage1.Text = "Scale"
            Label8.Text = "Scale"
            Label11.Text = "Scale"
            Label9.Text = "Scale"
            Label6.Text = "Scale"

            TabPage2.Text = "Colors"
            Label5.Text = "Section scale factor"
            Label3.Text = "Vertical Scale factor"
            Label4.Text = "Horizontal Scale factor"
            Label1.Text = "Print Scale"

            Label31.Text = "Size"
            Label14.Text = "Font"
            Label16.Text = "Dimension lines"
            Label13.Text = "Rebar in section"
            Label15.Text = "Longitudinal Bar"

            Label12.Text = "Line thickness"

            Label10.Text = " Color"

            Label7.Text = "Shear wall"

            TabPage3.Text = "Lenght"
            Label23.Text = "Lenght"
            CheckBox1.Text = "Toward wall height"
            Label17.Text = "Overlap Lenght"
            Label18.Text = "Foundation thickness"

            TabPage9.Text = "Rebars"
            ' This note refers to the per-story grid built by DG1_sub1.
            Label22.Text = "Note:The values of above table just in ""Design"" mode will be used."

        ElseIf Val(Language) = 1 Then


        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        ' Closes the form without drawing anything.
        Me.Close()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        ' Runs the same sequence as Button3_Click; the wait cursor is reset before Close, since a
        ' normal exit continues into Draw_wall_1.
        Me.Cursor = Cursors.WaitCursor
        If frmA.Lbl1.Text = "ECD Serial :" Then
            MsgBox("قفل نرم افزاری یافت نشد", MsgBoxStyle.Critical)
        End If
        If mainform.kamya = False Then End
        Cad1.Focus()
        Me.Cursor = Cursors.Default
        Me.Close()
        Call Draw_wall_1()
        Cad1.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ' Only a Yes answer reloads the defaults through save_parameters.wall_default_values; any
        ' other answer changes nothing.
        If MsgBox("آیا میخواهید داده های پیش فرض را فراخوانی کنید؟", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Call save_parameters.wall_default_values()
        End If
    End Sub

    ''' <summary>
    ''' Writes 17 values to the settings file in the application directory, one per line, in a fixed
    ''' order; the loader reads them back by position, so adding or reordering a field shifts every
    ''' value after it.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Try
            Dim Path As String
            Path = My.Application.Info.DirectoryPath

            Dim strFilePathName As String = Path & "\wall.bravovia.ir"
            ' This StreamWriter constructor creates the file or overwrites an existing one, so
            ' each save replaces the earlier settings completely.
            Dim objFileWriteSteam As New System.IO.StreamWriter(strFilePathName)
            objFileWriteSteam.Write(txtsc.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(txthf.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(txtvf.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(txtsf.Text)
            objFileWriteSteam.WriteLine()
            ' The hidden boxes are saved rather than the pickers, because the SelectedIndexChanged
            ' handlers keep them holding the chosen number.
            objFileWriteSteam.Write(comcolc8.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(combarlc8.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(combardc8.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(comdimc8.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(comfc8.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(comcolt88.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(combarlt88.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(combardt88.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(comffont.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(txt_fontsize.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(txtlrishe.Text)
            objFileWriteSteam.WriteLine()
            objFileWriteSteam.Write(txttp.Text)
            objFileWriteSteam.WriteLine()
            ' The check state is the last value and is written without a trailing newline.
            objFileWriteSteam.Write(CheckBox1.CheckState)
            objFileWriteSteam.Close()
            MsgBox("داده ها با موفقیت ذخیره شدند", MsgBoxStyle.Information)

        Catch ex As Exception
            ' Err.Description gives the caught exception's message, for example when the directory
            ' cannot be written to.
            MsgBox(Err.Description)

        End Try


    End Sub
End Class
