' Loads the language setting from Language.la at startup, creating the file when it is absent and
' asking the user through language_f whenever the stored value is neither 0 nor 1.
Imports System.IO
Module language_m
    Public Sub la_read()
        Dim path As String
        Dim Line As String
        Dim sr As StreamReader
        If File.Exists(My.Application.Info.DirectoryPath & "\Language.la") = True Then

        Else

            Dim path2 As String = My.Application.Info.DirectoryPath & "\Language.la"
            Dim sw As StreamWriter = New StreamWriter(path2)
            ' A fresh file holds 13, so Val gives 13 and the dialog opens.
            sw.Write("13")
            sw.WriteLine()
            sw.Close()

        End If

        path = My.Application.Info.DirectoryPath & "\Language.la"
        sr = New StreamReader(path)
        Line = sr.ReadToEnd
        Language = Line
        sr.Close()


        If Val(Language) = 0 Then

        ElseIf Val(Language) = 1 Then

        Else
            language_f.ShowDialog()
        End If
    End Sub
End Module
