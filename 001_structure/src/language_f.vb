Imports System.IO
Public Class language_f
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try



            Dim st As String = My.Application.Info.DirectoryPath
            ' If neither option is checked, nothing is written and Language keeps its old value.
            If R_E.Checked = True Then
                Dim path As String = st & "\Language.la"
                Dim sw As StreamWriter = New StreamWriter(path)
                sw.Write("0")
                sw.WriteLine()
                sw.Close()
                '--------------------------------------
                Language = "0"
            ElseIf R_F.Checked = True Then
                Dim path As String = st & "\Language.la"
                Dim sw As StreamWriter = New StreamWriter(path)
                sw.Write("1")
                sw.WriteLine()
                sw.Close()
                '------------------------------
                Language = "1"

            End If

        Catch objException As Exception
            MsgBox(objException.Message, MsgBoxStyle.OkOnly)
        End Try
        ' Runs even after a failed write, so the form always closes.
        Me.Close()
    End Sub

    Private Sub language_f_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
