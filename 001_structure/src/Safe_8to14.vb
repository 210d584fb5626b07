''' <summary>
''' Picks the database that safe_frmsafe loads for a SAFE 8.x model. Converting a SAFE 8 model is
''' not available here: the user picks an Access database already in the SAFE 12+ table layout.
''' strFiledir_safe8 holds its path, or "" when the dialog is cancelled.
''' </summary>
Public Class Safe_8to14
    Public strFiledir_safe8 As String = ""

    Private Sub Safe_8to14_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        strFiledir_safe8 = ""
        If Val(Language) = 0 Then
            Label1.Text = "Conversion of SAFE 8 models is not available. Choose an Access database (.mdb/.accdb) in the SAFE 12+ table layout."
        End If
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        strFiledir_safe8 = TextBox1.Text.Trim(" ")
        Me.Close()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.Close()
    End Sub
End Class
