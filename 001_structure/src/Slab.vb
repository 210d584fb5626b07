''' <summary>
''' A form gathers slab reinforcement settings for each story, along with border and section-line
''' options, before handing off to slab_draw.draw_slab. On first load it fills the border list and
''' ticks the edit box. Ticking that box fills the story grid through load_dg_story_slab, and
''' unticking it empties the grid. Each row added to the grid triggers DG_story_RowsAdded, which
''' redraws the stripes. Both the border list and the folder button use the Borders folder beside
''' the executable.
''' </summary>
Public Class slab
    ''' <summary>
    ''' Starts True for each form instance, so the setup in slab_Load runs once per instance even if
    ''' Load is raised again.
    ''' </summary>
    Dim first_time_load As Boolean = True

#Region "Slab"

    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel1.Paint

    End Sub

    Private Sub slab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If first_time_load Then
            combokadrslab.Items.Clear()
            combokadrslab.Items.Add("Default")
            ' The list becomes "Default" followed by each .dxf file name of the Borders folder
            ' beside the executable, if there is one.
            Dim di As New IO.DirectoryInfo(IO.Path.GetDirectoryName(Application.ExecutablePath) + "\Borders")
            If di.Exists Then
                Dim aryFi As IO.FileInfo() = di.GetFiles("*.dxf")
                Dim fi As IO.FileInfo
                For Each fi In aryFi
                    combokadrslab.Items.Add(fi.Name)
                Next
            End If
            ' If the box was unticked, this change raises Cedit_CheckedChanged, which fills the
            ' story grid.
            Chk_edit.Checked = True
            ' Cleared last, so a failure in the steps above leaves the flag set and the setup is
            ' tried again on the next Load.
            first_time_load = False
        End If
    End Sub

    ''' <summary>
    ''' Sets up six columns and labels them by _Data.Language: 0 gives English and 1 gives Persian,
    ''' while any other value keeps the current header texts. It then adds one row per story in
    ''' _Data.nStory_withref, and any exception is shown in a message box.
    ''' </summary>
    Private Sub load_dg_story_slab()
        Try
            DG_story.ColumnCount = 6
            If Val(_Data.Language) = 0 Then
                DG_story.Columns(0).HeaderText = "Top Bar distance (mm)"
                DG_story.Columns(1).HeaderText = "Top bars diameter (mm)"
                DG_story.Columns(2).HeaderText = "Top reinforcement diameter (mm)"
                DG_story.Columns(3).HeaderText = "Bottom Bar distance (mm)"
                DG_story.Columns(4).HeaderText = "Bottom bars diameter (mm)"
                DG_story.Columns(5).HeaderText = "Bottom reinforcement diameter (mm)"
                Chk_edit.Text = "Edit Slab information"

                GroupBox2.Text = "border"
                Label95.Text = "Select boarder"
                ButtonX6.Text = "Border's folder"
                Label94.Text = "Border's height"
                Label93.Text = "Border's width"
                Label91.Text = "Bodrer's gap"
                GroupBox3.Text = "Section Lines coordinate"
                chk_user_coordinate.Text = "Custom coordinate"
                Label3.Text = "Horizontal"
                Label6.Text = "Vertical"

            ElseIf Val(_Data.Language) = 1 Then
                DG_story.Columns(0).HeaderText = "(mm)فاصله میلگردهای بالا"
                DG_story.Columns(1).HeaderText = "(mm)قطر میلگردهای بالا"
                DG_story.Columns(2).HeaderText = "(mm)قطر میلگرد تقویتی بالا"
                DG_story.Columns(3).HeaderText = "(mm)فاصله میلگرد های پایین"
                DG_story.Columns(4).HeaderText = "(mm)قطر میلگرد های پایین"
                DG_story.Columns(5).HeaderText = "(mm)قطر میلگرد تقویتی پایین"
                Chk_edit.Text = "ویرایش اطلاعات دال ها"

                GroupBox2.Text = "کادر"
                Label95.Text = "انتخاب کادر"
                ButtonX6.Text = "پوشه کادر ها"
                Label94.Text = "ارتفاع کادر"
                Label93.Text = "عرض کادر"
                Label91.Text = "فاصله کادر ها"
                GroupBox3.Text = "مختصات خط برش"
                chk_user_coordinate.Text = "توسط کاربر"
                Label3.Text = "افقی"
                Label6.Text = "عمودی"

            End If
            ' Widths and sort modes are set after the language branch, so they apply whatever the
            ' language.
            DG_story.Columns(0).Width = 130
            DG_story.Columns(1).Width = 145
            DG_story.Columns(2).Width = 145
            DG_story.Columns(3).Width = 145
            DG_story.Columns(4).Width = 145
            DG_story.Columns(5).Width = 145
            DG_story.RowHeadersWidth = 100
            DG_story.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_story.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            Dim i As Integer
            ' The grid grows by one row on each pass, so RowsAdded fires once per story. Rows are
            ' zero-based while story indexes start at 1, which is why row i - 1 gets the name
            ' Story_name_withref(i, 1).
            For i = 1 To _Data.nStory_withref
                DG_story.RowCount = i
                DG_story.Rows(i - 1).Cells(0).Value = "200"
                DG_story.Rows(i - 1).Cells(1).Value = "14"
                DG_story.Rows(i - 1).Cells(2).Value = "16"
                DG_story.Rows(i - 1).Cells(3).Value = "200"
                DG_story.Rows(i - 1).Cells(4).Value = "14"
                DG_story.Rows(i - 1).Cells(5).Value = "16"
                DG_story.Rows(i - 1).HeaderCell.Value = _Data.Story_name_withref(i, 1)
                ' The last story's row shows "-" in every cell instead of the defaults. For
                ' example, with 3 stories, rows 0 and 1 hold 200/14/16 and row 2 holds dashes.
                If i = _Data.nStory_withref Then
                    DG_story.Rows(i - 1).Cells(0).Value = "-"
                    DG_story.Rows(i - 1).Cells(1).Value = "-"
                    DG_story.Rows(i - 1).Cells(2).Value = "-"
                    DG_story.Rows(i - 1).Cells(3).Value = "-"
                    DG_story.Rows(i - 1).Cells(4).Value = "-"
                    DG_story.Rows(i - 1).Cells(5).Value = "-"
                End If
            Next
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub Cedit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_edit.CheckedChanged
        If Chk_edit.Checked Then
            Call load_dg_story_slab()
        Else
            ' Setting RowCount to 0 removes every row. The next tick of Chk_edit rebuilds the rows
            ' with default values, so any edits made in the grid are lost.
            DG_story.RowCount = 0
            DG_story.RowCount = 0
        End If
    End Sub

    Private Sub DG_story_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DG_story.RowsAdded
        ' Any line in the loop that raises an error is skipped, and the striping goes on with the
        ' next statement.
        On Error Resume Next
        Dim i As Integer
        ' Restripes the whole grid on each addition: odd rows are light yellow and the even row
        ' before each is white. With 3 rows only i = 1 runs, so rows 0 and 1 are painted and row 2
        ' keeps its default colour until a fourth row arrives.
        For i = 1 To DG_story.RowCount - 1 Step 2
            DG_story.Rows(i).Cells(0).Style.BackColor = Color.LightYellow
            DG_story.Rows(i - 1).Cells(0).Style.BackColor = Color.White
            DG_story.Rows(i).Cells(1).Style.BackColor = Color.LightYellow
            DG_story.Rows(i - 1).Cells(1).Style.BackColor = Color.White
            DG_story.Rows(i).Cells(2).Style.BackColor = Color.LightYellow
            DG_story.Rows(i - 1).Cells(2).Style.BackColor = Color.White
            DG_story.Rows(i).Cells(3).Style.BackColor = Color.LightYellow
            DG_story.Rows(i - 1).Cells(3).Style.BackColor = Color.White
            DG_story.Rows(i).Cells(4).Style.BackColor = Color.LightYellow
            DG_story.Rows(i - 1).Cells(4).Style.BackColor = Color.White
            DG_story.Rows(i).Cells(5).Style.BackColor = Color.LightYellow
            DG_story.Rows(i - 1).Cells(5).Style.BackColor = Color.White
            DG_story.Rows(i).Cells(6).Style.BackColor = Color.LightYellow
            DG_story.Rows(i - 1).Cells(6).Style.BackColor = Color.White
            DG_story.Rows(i).Cells(7).Style.BackColor = Color.LightYellow
            DG_story.Rows(i - 1).Cells(7).Style.BackColor = Color.White
        Next
    End Sub

    Private Sub ButtonX4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Call slab_draw.draw_slab()
    End Sub

    Private Sub ButtonX3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        Try
            ' The Borders folder beside the executable is opened, the same folder that Load
            ' reads.
            System.Diagnostics.Process.Start(IO.Path.GetDirectoryName(Application.ExecutablePath) + "\Borders")
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub chk_user_coordinate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_user_coordinate.CheckedChanged
        ' Unticking makes all six coordinate boxes read-only, and ticking makes them editable. The
        ' horizontal section line uses x1, x2 and y, and the vertical line uses y1, y2 and x.
        If chk_user_coordinate.Checked = False Then
            txt_h_x1.ReadOnly = True
            txt_h_x2.ReadOnly = True
            txt_h_y.ReadOnly = True

            txt_v_y1.ReadOnly = True
            txt_v_y2.ReadOnly = True
            txt_v_x.ReadOnly = True

        Else
            txt_h_x1.ReadOnly = False
            txt_h_x2.ReadOnly = False
            txt_h_y.ReadOnly = False

            txt_v_y1.ReadOnly = False
            txt_v_y2.ReadOnly = False
            txt_v_x.ReadOnly = False

        End If
    End Sub


#End Region


End Class
