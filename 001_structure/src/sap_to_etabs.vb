''' <summary>
''' Lets the user pick a Sap2000 .S2k file and a save folder, then runs two conversion routines.
''' Button6 reads the chosen file line by line into the S2kL array, and Ns2k holds the line count.
''' Button3 calls sap_s2k_to_e2k and then sap_s2k_to_txt, shows a message and closes the form, so a
''' file should be loaded before it is clicked.
''' </summary>
Public Class sap_to_etabs
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo L0
        OpenFileDialog1.Title = "Open Sap2000 S2k Data File"
        OpenFileDialog1.Filter = "S2k Files (*.S2k)|*.S2k"
        OpenFileDialog1.FileName = ""
        Dim Ansfilecons As String

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Ansfilecons = OpenFileDialog1.FileName

            Tmasirs2k.Text = Ansfilecons

            ' Blanks entries 0 through the previous count before Ns2k is reset, so a shorter file
            ' leaves no stale lines behind.
            For i = 0 To Ns2k
                S2kL(i) = ""
            Next
            Ns2k = 0
        Else
            Exit Sub
        End If

        Dim textfile As String
        Dim reader As IO.StreamReader
        Dim lineoftext As String
        textfile = Ansfilecons
        reader = New IO.StreamReader(textfile)
        lineoftext = reader.ReadLine

        ' Lines are stored in file order, so after three lines Ns2k is 3 and S2kL(0..2) hold them.
        Do Until lineoftext Is Nothing
            S2kL(Ns2k) = lineoftext
            Ns2k = Ns2k + 1
            lineoftext = reader.ReadLine
        Loop
        reader.Close()

        Me.Cursor = Cursors.Default

        Exit Sub
L0:
        ' The reader is Nothing if the error came before the file was opened.
        If reader IsNot Nothing Then reader.Close()
        MsgBox(Err.Description)
    End Sub

    Private i As Integer
    Private Sub langu()
        ' Language 0 sets the English captions; language 1 changes nothing.
        If Val(_Data.Language) = 0 Then
            GroupBox1.Text = "Convert Sap2000 output to Etabs"
            Label1.Text = "Sap2000 file (S2K)"
            Label2.Text = "Save path"
        ElseIf Val(_Data.Language) = 1 Then
        End If

    End Sub

    Private Sub sap_to_etabs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        langu()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtsavepath.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        sap_s2k_to_e2k()
        sap_s2k_to_txt()

        MsgBox("ذخیره شدند ECD_temp داده ها با نام", MsgBoxStyle.OkOnly)
        Me.Close()
    End Sub
End Class
