Imports System.IO
Imports Etabs2013ksoft

''' <summary>
''' The data-entry dialog. The user picks the Etabs version, the model file (e2k) and the design
''' output: for Etabs 9 the concrete frame design text and, where there is one, the shear-wall
''' design text; for Etabs 2013 and later the Access database of design tables, which the library
''' converts to the same two text files beside it. load_project reads the files into E2kL, TxtL and
''' Txt2L and runs the loaders, which write their progress into ListLog.
''' </summary>
Public Class filepath1
    Dim strE2k, strFrame, strWall As String

    Private Sub filepath1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        combo_etabsversion.SelectedIndex = 0

        ' Language 1 replaces the designer captions. Language 0 keeps them.
        If Val(_Data.Language) = 0 Then
        ElseIf Val(_Data.Language) = 1 Then
            GroupBox1.Text = "فایلهای ایتبس"
            Label1.Text = "نسخه ایتبس"
            Label2.Text = "فایل مدل (e2k)"
            Label4.Text = "طراحی دیوار"
            Button1.Text = "انتخاب"
            Button2.Text = "انتخاب"
            Button3.Text = "انتخاب"
            Button4.Text = "بارگذاری"
            Button5.Text = "انصراف"
            Me.Text = "ورود داده ها"
        End If
        set_design_label()
    End Sub

    ''' <summary>
    ''' Etabs 2013 and later keep the frame and wall design in one Access database, so the wall text
    ''' is not picked in that mode.
    ''' </summary>
    Private Sub combo_etabsversion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_etabsversion.SelectedIndexChanged
        strFrame = ""
        txt_frame.Text = ""
        strWall = ""
        txt_wall.Text = ""
        Button3.Enabled = (combo_etabsversion.SelectedIndex = 0)
        set_design_label()
    End Sub

    Private Sub set_design_label()
        If Val(_Data.Language) = 1 Then
            If combo_etabsversion.SelectedIndex = 1 Then Label3.Text = "جداول طراحی (Access)" Else Label3.Text = "طراحی قاب (txt)"
        Else
            If combo_etabsversion.SelectedIndex = 1 Then Label3.Text = "Design tables (Access)" Else Label3.Text = "Frame design (txt)"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OpenFileDialog1.Title = "Open Etabs model (e2k) File"
        OpenFileDialog1.Filter = "Etabs Text Files (*.e2k)|*.e2k"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            strE2k = OpenFileDialog1.FileName
            txt_e2k.Text = strE2k
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Select Case combo_etabsversion.SelectedIndex
            Case 0
                OpenFileDialog1.Title = "Open Etabs 9 Concrete Frame Design text File"
                OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt"
            Case 1
                OpenFileDialog1.Title = "Open Etabs 2013/2016/2017 Ms Access File"
                OpenFileDialog1.Filter = "Ms Access Files (*.mdb;*.accdb)|*.mdb;*.accdb"
        End Select
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            strFrame = OpenFileDialog1.FileName
            txt_frame.Text = strFrame
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        OpenFileDialog1.Title = "Open Etabs 9 Shear Wall Design text File"
        OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            strWall = OpenFileDialog1.FileName
            txt_wall.Text = strWall
        End If
    End Sub

    ''' <summary>
    ''' For Etabs 2013 and later the database is first converted to prefix_frame.txt and
    ''' prefix_wall.txt beside it (prefix: the database path without its extension), and the slab
    ''' design is read from the database after the other loaders. The dialog closes only once the
    ''' project is loaded.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If strE2k = "" Or strFrame = "" Then
            If Val(_Data.Language) = 1 Then MsgBox("همه فایلها را انتخاب کنید") Else MsgBox("Complete all data")
            Exit Sub
        End If
        Me.UseWaitCursor = True
        Button4.Enabled = False
        Dim loaded As Boolean
        If combo_etabsversion.SelectedIndex = 1 Then
            Dim prefix As String = Path.Combine(Path.GetDirectoryName(strFrame), Path.GetFileNameWithoutExtension(strFrame))
            ListLog.Items.Add("converting Access design tables ..." & currenttime())
            ListLog.SelectedIndex = ListLog.Items.Count - 1
            Class_etabs2013_convert.conection_to_db(strFrame, "ACCESS_KEY_PLACEHOLDER")
            Class_etabs2013_convert.read_write_db(prefix)
            loaded = load_project(strE2k, prefix & "_frame.txt", prefix & "_wall.txt")
            If loaded Then
                ' load_etabs_slab opens the database named in OpenFileDialog1.
                OpenFileDialog1.FileName = strFrame
                ListLog.Items.Add("loading slab design ..." & currenttime())
                ListLog.SelectedIndex = ListLog.Items.Count - 1
                load_etabs_slab()
            End If
        Else
            loaded = load_project(strE2k, strFrame, strWall)
        End If
        Me.UseWaitCursor = False
        Button4.Enabled = True
        If loaded Then Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the model file into E2kL, the frame design text into TxtL and the wall design text (an
    ''' empty path means none) into Txt2L, shows the version, unit and code of the model in the main
    ''' window's status bar and runs the loaders. _Data.Etabs2013 follows the version chosen in
    ''' combo_etabsversion. A missing file is logged and nothing is loaded: the result is then False.
    ''' </summary>
    Public Function load_project(ByVal e2k_path As String, ByVal frame_path As String, ByVal wall_path As String) As Boolean
        For Each f As String In {e2k_path, frame_path, wall_path}
            If f <> "" AndAlso Not File.Exists(f) Then
                ListLog.Items.Add("File not found: " & f)
                ListLog.SelectedIndex = ListLog.Items.Count - 1
                Return False
            End If
        Next
        _Data.Etabs2013 = (combo_etabsversion.SelectedIndex = 1)

        ListLog.Items.Add("reading files ..." & currenttime())
        ListLog.SelectedIndex = ListLog.Items.Count - 1
        Ne2k = read_lines(e2k_path, E2kL, Ne2k)
        Ntxt = read_lines(frame_path, TxtL, Ntxt)
        Ntxt2 = read_lines(wall_path, Txt2L, Ntxt2)

        show_model_info()

        load_line_assignment()
        design1_load_data()
        wall1_m_load_data()
        floor_m_load_data()
        Return True
    End Function

    ''' <summary>
    ''' Clears the lines of the previous file (0 to n_old), then stores the file from index 0 and
    ''' returns the last used index. An empty path leaves only an empty line 0.
    ''' </summary>
    Private Function read_lines(ByVal file_path As String, ByVal lines() As String, ByVal n_old As Integer) As Integer
        Dim n As Integer = 0
        For i = 0 To n_old
            lines(i) = ""
        Next
        If file_path = "" Then Return 0
        Dim reader As New StreamReader(file_path)
        Dim lineoftext As String = reader.ReadLine
        Do Until lineoftext Is Nothing
            lines(n) = lineoftext
            n = n + 1
            lineoftext = reader.ReadLine
        Loop
        reader.Close()
        If n > 0 Then n = n - 1
        Return n
    End Function

    ''' <summary>
    ''' The status texts keep the prefixes that propertygrid strips: "Etabs Version" (13
    ''' characters), "Units: " (7) and "Code: " (6). They come from the model's PROGRAM line, its
    ''' UNITS line and the CODE of its concrete design preferences.
    ''' </summary>
    Private Sub show_model_info()
        Dim version, units, code As String
        version = ""
        units = ""
        code = ""
        For i = 0 To Ne2k
            Dim words As New List(Of String)
            For Each w As String In System.Text.RegularExpressions.Regex.Split(E2kL(i), "(""[^""]*"")|\s")
                If w <> "" Then words.Add(w.Trim(""""c))
            Next
            If words.Count > 3 AndAlso words(0) = "PROGRAM" AndAlso words(2) = "VERSION" And version = "" Then version = words(3)
            If words.Count > 2 AndAlso words(0) = "UNITS" And units = "" Then units = words(1) & "-" & words(2)
            If words.Count > 2 AndAlso words(0).StartsWith("CONC") And code = "" Then
                Dim k As Integer = words.IndexOf("CODE")
                If k > 0 And k < words.Count - 1 Then code = words(k + 1)
            End If
        Next
        mainform.ToolStripStatusLabel1.Text = "Etabs Version " & version
        mainform.ToolStripStatusLabel3.Text = "Units: " & units
        mainform.ToolStripStatusLabel5.Text = "Code: " & code
    End Sub
End Class
