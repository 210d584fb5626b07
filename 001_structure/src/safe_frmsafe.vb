''' <summary>
''' Window that collects foundation section, rebar and drawing-border settings, loads an Access
''' results database and then draws from it. On load it fills the border list once, applies
''' interface text for the current Language, and then restores saved settings or applies defaults.
''' ButtonX3 opens the database through conection_to_db and s_safeload, then shows details taken
''' from s_ProgramControl. ButtonX6 writes the inputs to a settings file beside the executable, and
''' ButtonX1 hands over to draw_safe. The user-defined reinforcement table is read into
''' Taghviati_user_safe whenever its radio button becomes checked.
''' </summary>
Public Class safe_frmsafe
    ''' <summary>
    ''' Load can run again when the form is shown again, so this flag keeps the border list from
    ''' being filled a second time with duplicate entries.
    ''' </summary>
    Private first_time_load As Boolean = True

    Private Sub frmsafe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        OpenFileDialog1.Title = "Open Safe14 Access Data File"
        OpenFileDialog1.Filter = "Access Files (*.mdb/*.accdb)|*.mdb;*.accdb"
        OpenFileDialog1.FileName = ""
        If first_time_load Then
            ' "Default" stays at index 0, and each .dxf file name found in the Borders folder
            ' beside the executable is added after it.
            combokadrcol.Items.Clear()
            combokadrcol.Items.Add("Default")
            Dim dBorders As New System.IO.DirectoryInfo(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\Borders")
            Dim bordersfile() As System.IO.FileInfo = dBorders.GetFiles("*.dxf")
            For Each file As System.IO.FileInfo In bordersfile
                combokadrcol.Items.Add(file.Name)
            Next
            first_time_load = False
        End If

        Dim kind_default As String
        Dim kind_layer As String
        kind_default = ""
        kind_layer = ""

        ' Language 0 sets every caption to English, while Language 1 only sets the two foundation
        ' kinds, leaving the designer's text for the rest.
        If Val(Language) = 0 Then
            GroupBox1.Text = "Inputs"
            ButtonX3.Text = "SAFE output file (Access)"
            GroupBox2.Text = "Foundation section properties"
            Label1.Text = "Shape"
            kind_default = "Striped foundation"
            kind_layer = "Mat foundation"
            Label2.Text = "Section width"
            Label5.Text = "Section height"
            Label7.Text = "Lean concrete thickness"
            Label9.Text = "Rebar cover"
            Label32.Text = "Gap between borders"
            Label17.Text = "Top bar diameter"
            Label15.Text = "Bottom bar diameter"
            Label21.Text = "Stirrup distance"
            Label19.Text = "Stirrup diameter"
            Label25.Text = "Border height"
            Label23.Text = "Border width"
            Label80.Text = "Border"
            ButtonX7.Text = "Borders' directory"
            GroupBox16.Text = "Reinforcement"
            rb_taghviat_n.Text = "Calculate required reinforcement automatically"
            Label29.Text = "Top bar diameter"
            Label27.Text = "Bottom bar diameter"
            rb_taghviat_area.Text = "Draw the area of required reinforcement"
            rb_taghviat_user.Text = "Use user-defined reinforcements"
            ButtonX5.Text = "Define custom reinforcement"
        ElseIf Val(Language) = 1 Then
            kind_default = "نواری"
            kind_layer = "گسترده"
        End If
        ' The first two entries of combokind are replaced in place rather than added, so the combo
        ' box must already hold at least two items.
        Me.combokind.Items(0) = kind_default
        Me.combokind.Items(1) = kind_layer

        ' The saved settings, else the defaults (which also pick the strip footing in combokind).
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\safe.bravovia.ir") Then
            load_save_value()
        Else
            ButtonX4_Click(sender, e)
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

        Catch ex As Exception

            MsgBox(Err.Description)

        End Try
    End Sub
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click

        ' Two sources are handled: the Safe_8to14 dialog returns a path in strFiledir_safe8, where
        ' an empty string means no file was chosen, or the Access file is picked directly in
        ' OpenFileDialog1.
        If Me.radio_safe8.Checked = True Then
            Safe_8to14.ShowDialog()
            If Safe_8to14.strFiledir_safe8 = "" Then
                Exit Sub
            End If
            ' Connecting has to come before s_safeload, and s_ProgramControl is read only after
            ' the load has run.
            conection_to_db(Safe_8to14.strFiledir_safe8)
            s_safeload()
            ListBox1.Items.Clear()
            ListBox1.Items.Add("Project Information")
            With ListBox1.Items
                .Add("File Path: " & Safe_8to14.strFiledir_safe8)
                .Add("Program name: " & s_ProgramControl(1, 1))
                .Add("Safe Version: " & s_ProgramControl(1, 2))
                .Add("Safe Units: " & s_ProgramControl(1, 3))
                .Add("Design Code: " & s_ProgramControl(1, 4))
                .Add("ECD Version: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision)
            End With
            ' This check trims spaces but is case-sensitive, while the direct-file branch below
            ' lowercases first, so "KGF, CM, C" passes only in that branch.
            If s_ProgramControl(1, 3).Trim(" ") <> "Kgf, cm, C" Then
                If Val(Language) = 0 Then
                    MsgBox("Use kg-cm Unite for input", 16)
                ElseIf Val(Language) = 1 Then
                    MsgBox("واحد ها را بر روی کیلوگرم سانتیمتر قرار دهید", 16)
                End If
            End If
        Else

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                conection_to_db(OpenFileDialog1.FileName)
                s_safeload()
                ListBox1.Items.Clear()
                ListBox1.Items.Add("Project Information")
                With ListBox1.Items
                    .Add("File Path: " & OpenFileDialog1.FileName)
                    .Add("Program name: " & s_ProgramControl(1, 1))
                    .Add("Safe Version: " & s_ProgramControl(1, 2))
                    .Add("Safe Units: " & s_ProgramControl(1, 3))
                    .Add("Design Code: " & s_ProgramControl(1, 4))
                    .Add("ECD Version: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision)
                End With
                If s_ProgramControl(1, 3).Trim(" ").ToLower <> "kgf, cm, c" Then
                    If Val(Language) = 0 Then
                        MsgBox("Use kg-cm Unite for input", 16)
                    ElseIf Val(Language) = 1 Then
                        MsgBox("واحد ها را بر روی کیلوگرم سانتیمتر قرار دهید", 16)
                    End If
                End If
                ' A program name of "SAFE ECD" only adds an information message; the file is
                ' loaded either way.
                If s_ProgramControl(1, 1).Trim(" ") = "SAFE ECD" Then
                    If Val(Language) = 0 Then
                        MsgBox("This file is created by ECD from older version of SAFE.", 64)
                    ElseIf Val(Language) = 1 Then
                        MsgBox("فایل اکسس فراخوانی شده قبلا از سیف ورژن پایین تر توسط نرم افزار ای سی دی ارتقا پیدا کرده است.", 64)
                    End If
                End If
            Else
                Exit Sub
            End If
        End If

    End Sub

    Public kamysafe As Boolean
    Private Sub gtsafe()

        kamysafe = False
    End Sub
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.Close()
    End Sub
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        If frmA.Lbl1.Text = "ECD Serial :" Then
            MsgBox("قفل نرم افزاری یافت نشد", 16)
        End If
        ' When mainform.kamya is False, End stops the whole application at once, before draw_safe
        ' is reached.
        If mainform.kamya = False Then
            End
        End If
        ' The wait cursor is set before the synchronous draw_safe call and cleared after it
        ' returns.
        Me.UseWaitCursor = True
        Cad1.Focus()
        draw_safe()

        Me.UseWaitCursor = False
    End Sub

    Private Sub combokind_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combokind.SelectedIndexChanged
        ' Index 0 is the strip footing, which is sized by bar counts with no unit; any other index
        ' is sized by bar spacing in cm.
        If combokind.SelectedIndex = 0 Then
            If Val(Language) = 0 Then
                Label11.Text = "Number of Top rebars"
                Label13.Text = "Number of buttom rebars"
            ElseIf Val(Language) = 1 Then
                Label11.Text = "تعداد میلگرهای بالا"
                Label13.Text = "تعداد میلگرهای پایین"
            End If
            Label10.Text = ""
            Label12.Text = ""
        Else
            If Val(Language) = 0 Then
                Label11.Text = "Distance of Top rebars"
                Label13.Text = "Distance of Bottom rebars"
            ElseIf Val(Language) = 1 Then
                Label11.Text = "فاصله میلگرهای بالا"
                Label13.Text = "فاصله میلگرهای پایین"
            End If
            Label10.Text = "cm"
            Label12.Text = "cm"
        End If
    End Sub


    Private Sub rb_taghviat_user_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_taghviat_user.CheckedChanged
        ' The table file is read again each time this option becomes checked, so edits made
        ' through ButtonX5 are picked up.
        If rb_taghviat_user.Checked Then
            ButtonX5.Enabled = True
            safe_Load_taghviati_beam_from_file()
        Else
            ButtonX5.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' After a load this holds the line count minus one, which is the index of the last filled row
    ''' rather than the number of rows.
    ''' </summary>
    Public nTaghviati_user_safe As Integer
    ''' <summary>
    ''' Rows 0 to 999 and columns 0 to 4, so each line's second through sixth comma-separated fields
    ''' fit into one row.
    ''' </summary>
    Public Taghviati_user_safe(999, 4)
    ''' <summary>
    ''' Each line of the table file becomes row n - 1; its first field is skipped and the rest go
    ''' into columns 0 upward, so "a,12,3,4" gives (0,0)="12", (0,1)="3", (0,2)="4".
    ''' </summary>
    Public Sub safe_Load_taghviati_beam_from_file()
        Try


            Dim filename As String = My.Application.Info.DirectoryPath & "\safeaddbars.bravovia.ir"

            Using sr As New IO.StreamReader(filename)
            Dim s As String
            Dim sarr() As String
            Dim i As Integer
            Dim jj As Integer
            Dim stxt As String
            s = sr.ReadLine
            Dim n As Integer
            ' The count is reset only once the file has opened; if opening fails, the value from
            ' an earlier load remains.
            nTaghviati_user_safe = 0
            Do While Not s Is Nothing
                n = n + 1
                nTaghviati_user_safe = n
                sarr = Split(s, ",")
                jj = -1
                i = -1
                For Each stxt In sarr
                    i = i + 1

                    ' jj starts at -1, so the first field of every line is read but never stored.
                    If jj = -1 Then
                    Else
                        Taghviati_user_safe(n - 1, jj) = stxt


                    End If

                    jj = jj + 1
                Next

                s = sr.ReadLine
            Loop

            End Using
            ' Three lines leave n = 3 and the value 2 here; an empty file leaves -1.
            nTaghviati_user_safe = nTaghviati_user_safe - 1
        Catch ex As Exception

        End Try

    End Sub

    Private Sub rb_taghviat_n_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_taghviat_n.CheckedChanged
        ' The automatic option enables the top and bottom diameter boxes with their labels, and
        ' each other option disables them.
        If rb_taghviat_n.Checked Then
            txt_taghviat_top.Enabled = True
            Label29.Enabled = True
            Label28.Enabled = True
            Label27.Enabled = True
            txt_taghviat_Bot.Enabled = True
            Label26.Enabled = True
        Else
            txt_taghviat_top.Enabled = False
            Label29.Enabled = False
            Label28.Enabled = False
            Label27.Enabled = False
            txt_taghviat_Bot.Enabled = False
            Label26.Enabled = False
        End If
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        safe_taghviati_karbar.ShowDialog()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        ' Setting index 0 raises SelectedIndexChanged when the index actually changes, which
        ' relabels the bar fields for the strip footing.
        combokind.SelectedIndex = 0
        txtw.Text = "160"
        txth.Text = "60"
        txthmegr.Text = "10"
        txtcover.Text = "5"
        txtnbartop.Text = "11"
        txtnbarbot.Text = "11"
        txtdiskh.Text = "25"
        txtdbartop.Text = "16"
        txtdbarbot.Text = "16"
        txtdkh.Text = "10"
        txtkadrh.Text = "29.7"
        txtkadrw.Text = "21"
        ' Checking this raises rb_taghviat_n_CheckedChanged, which enables the diameter boxes
        ' filled just below.
        rb_taghviat_n.Checked = True
        txt_taghviat_top.Text = "16"
        txt_taghviat_Bot.Text = "16"
        radio_safe14.Checked = True
        ' The Integer 10 is converted to the string "10" when it is assigned to Text.
        txt_faselekadr.Text = 10
    End Sub

    ''' <summary>
    ''' The settings file is rewritten each time, with one value per line in a fixed order of 21
    ''' lines: kind index, 12 section, bar and border values, 3 reinforcement radio states, 2
    ''' diameters, 2 file-source radio states and the border gap; wherever the file is read back,
    ''' this order must be kept matching.
    ''' </summary>
    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        Try

            Dim fname As String = My.Application.Info.DirectoryPath
            Dim address As String = fname & "\safe.bravovia.ir"
            Dim myWriter As New System.IO.StreamWriter(address)

            myWriter.Write(combokind.SelectedIndex)
            myWriter.WriteLine()
            myWriter.Write(txtw.Text)
            myWriter.WriteLine()
            myWriter.Write(txth.Text)
            myWriter.WriteLine()
            myWriter.Write(txthmegr.Text)
            myWriter.WriteLine()
            myWriter.Write(txtcover.Text)
            myWriter.WriteLine()
            myWriter.Write(txtnbartop.Text)
            myWriter.WriteLine()
            myWriter.Write(txtnbarbot.Text)
            myWriter.WriteLine()
            myWriter.Write(txtdiskh.Text)
            myWriter.WriteLine()
            myWriter.Write(txtdbartop.Text)
            myWriter.WriteLine()
            myWriter.Write(txtdbarbot.Text)
            myWriter.WriteLine()
            myWriter.Write(txtdkh.Text)
            myWriter.WriteLine()
            myWriter.Write(txtkadrh.Text)
            myWriter.WriteLine()
            myWriter.Write(txtkadrw.Text)
            myWriter.WriteLine()

            ' Boolean states are written as the text True or False.
            myWriter.Write(rb_taghviat_n.Checked)
            myWriter.WriteLine()
            myWriter.Write(rb_taghviat_area.Checked)
            myWriter.WriteLine()
            myWriter.Write(rb_taghviat_user.Checked)
            myWriter.WriteLine()

            myWriter.Write(txt_taghviat_top.Text)
            myWriter.WriteLine()
            myWriter.Write(txt_taghviat_Bot.Text)
            myWriter.WriteLine()
            myWriter.Write(radio_safe14.Checked)
            myWriter.WriteLine()
            myWriter.Write(radio_safe8.Checked)
            myWriter.WriteLine()
            myWriter.Write(txt_faselekadr.Text)
            myWriter.WriteLine()
            myWriter.Close()
            If Val(Language) = 0 Then
                MsgBox("Data saved succsessfully", 64)
            ElseIf Val(Language) = 1 Then
                MsgBox("داده ها با موفقیت ذخیره شدند", 64)
            End If

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        Try
            ' This opens the Borders folder beside the executable, the same folder Load reads.
            Process.Start(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\Borders")
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
