Public Class Help

    ''' <summary>
    ''' Form1 fills the text once at start-up, so closing only hides the window and keeps it.
    ''' </summary>
    Private Sub Help_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub
End Class
