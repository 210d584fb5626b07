''' <summary>
''' Window that lists problems in a four-column grid (Type, Name, Story, Error) and closes itself
''' right after loading if the grid is still empty. Load sets up the grid, then runs the error1_M
''' checks. If no rows exist afterwards, it shows "No Error Found" only when
''' _Data.error_bottom_clicked is set, and then closes. Closing re-enables mainform and, while rows
''' remain, warns in the language chosen by _Data.Language. Added rows get numbered and striped, and
''' the context menu copies the selected cells with their headers.
''' </summary>
Public Class error1

    Private Sub error1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including the immediate close from Load, so mainform is never left
        ' disabled.
        mainform.Enabled = True
        If DG1.RowCount <> 0 Then
            ' Val gives 0 for text that is not numeric, so such a Language value gets the English
            ' warning; values other than 0 and 1 get no warning at all.
            If Val(_Data.Language) = 0 Then MsgBox("Pleas fix displayed errors before continuing the project")
            If Val(_Data.Language) = 1 Then MsgBox("لطفا قبل از ادامه پروژه اشکالات نمایش داده شده در نامگذاری ها را اصلاح نمایید" & vbCrLf & _
                                                   "به علت اینکه ایتبز در خروجی متنی خود تعداد کاراکتر های اضافی را حذف مینماید" & vbCrLf & _
                                                   "احتمال خطا و اشتباه در محاسبات و ترسیمات وجود خواهد داشت" & vbCrLf & _
                                                   "حد اکثر حروف مجاز در نامگذاری مقاطع 9 حرف و در کومبو ها 7 حرف میباشد")
        End If
    End Sub


    Private Sub error1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        DG1.Width = Me.Width - 50
        DG1.Height = Me.Height - 80
        GroupBox1.Width = DG1.Width + 15
        GroupBox1.Height = DG1.Height + 20
        ' Columns 0 to 2 stay at 80 each plus a 2 px margin. For a 600 px form, DG1 is 550 and
        ' column 3 is 550 - 242 = 308, but it never drops below its MinimumWidth.
        DG1.Columns(3).Width = Math.Max(DG1.Columns(3).MinimumWidth, DG1.Width - 80 - 80 - 80 - 2)
    End Sub

    Private Sub error1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DG1.Rows.Clear()
        DG1.AllowUserToAddRows = False
        DG1.AllowUserToDeleteRows = False
        DG1.Columns(0).ReadOnly = True
        DG1.Columns(1).ReadOnly = True
        DG1.Columns(2).ReadOnly = True
        DG1.Columns(3).ReadOnly = True
        DG1.Columns(0).Width = 80
        DG1.Columns(1).Width = 80
        DG1.Columns(2).Width = 80
        ' Same formula as in Resize but without the MinimumWidth floor.
        DG1.Columns(3).Width = DG1.Width - 80 - 80 - 80 - 2
        DG1.RowHeadersWidth = 60
        Dim dataGridViewCellStyle1 As New DataGridViewCellStyle
        dataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleCenter
        dataGridViewCellStyle1.NullValue = Nothing
        Me.Column1.DefaultCellStyle = dataGridViewCellStyle1
        Me.Column2.DefaultCellStyle = dataGridViewCellStyle1
        Me.Column3.DefaultCellStyle = dataGridViewCellStyle1
        DG1.Columns(0).HeaderCell.Value = "Type"
        DG1.Columns(1).HeaderCell.Value = "Name"
        DG1.Columns(2).HeaderCell.Value = "Story"
        DG1.Columns(3).HeaderCell.Value = "Error"
        DG1.ScrollBars = ScrollBars.Vertical
        DG1.ContextMenuStrip = ContextMenuStrip1

        DG1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        error1_M.check_char_lenght()
        ' check_char_lenght always runs, while error1_check runs only for the button path; both
        ' must finish before the row count is tested.
        If _Data.error_bottom_clicked = True Then error1_M.error1_check()
        If DG1.RowCount = 0 Then
            If _Data.error_bottom_clicked = True Then
                System.Windows.Forms.MessageBox.Show("No Error Found", "ECD", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' When this close reaches FormClosing, RowCount is 0, so no warning appears.
            Me.Close()
        End If

    End Sub

    Private Sub DG1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DG1.RowsAdded
        ' Every added row renumbers all headers from 1, so the labels stay sequential.
        For i = 1 To DG1.RowCount
            DG1.Rows(i - 1).HeaderCell.Value = CStr(i)
        Next
        ' Rows are striped in pairs. With 5 rows, i takes 1 and 3: rows 1 and 3 turn yellow and
        ' rows 0 and 2 turn white, while row 4 keeps its default until a later row pairs with it.
        For i = 1 To DG1.RowCount - 1 Step 2
            DG1.Rows(i).Cells(0).Style.BackColor = Color.LightYellow
            DG1.Rows(i - 1).Cells(0).Style.BackColor = Color.White
            DG1.Rows(i).Cells(1).Style.BackColor = Color.LightYellow
            DG1.Rows(i - 1).Cells(1).Style.BackColor = Color.White
            DG1.Rows(i).Cells(2).Style.BackColor = Color.LightYellow
            DG1.Rows(i - 1).Cells(2).Style.BackColor = Color.White
            DG1.Rows(i).Cells(3).Style.BackColor = Color.LightYellow
            DG1.Rows(i - 1).Cells(3).Style.BackColor = Color.White
        Next
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        DG1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        ' With no cell selected, the clipboard is left untouched.
        If DG1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' Add the selection to the clipboard.
                Clipboard.Clear()
                ' ExternalException is raised when the clipboard is busy, and it is swallowed, so
                ' the copy then silently does nothing.
                Clipboard.SetDataObject(DG1.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
            End Try
        End If
    End Sub

    Private Sub DG1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG1.CellContentClick

    End Sub


End Class
