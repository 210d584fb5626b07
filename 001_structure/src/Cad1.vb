''' <summary>
''' The CAD window. It makes one drawing and the engine's window that shows it; every drawing job
''' draws into hDwg and then maximizes this form.
''' </summary>
Public Class Cad1
    Inherits System.Windows.Forms.Form

    Public ReadOnly hDwg As Integer = CadCreate()
    Public ReadOnly hVecWnd As Integer

    Public Sub New()
        Text = "ECD - CAD"
        Size = New Size(900, 650)
        hVecWnd = CadWndCreate(hDwg, Me)
    End Sub

    ''' <summary>Closing only hides the window, so the drawing stays for the next job.</summary>
    Private Sub Cad1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            WindowState = FormWindowState.Minimized
        End If
    End Sub
End Class
