''' <summary>
''' Dialog in which clicking Button1 closes the About window.
''' </summary>
Public Class About

    Private Sub Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub
End Class
