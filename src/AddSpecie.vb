''' <summary>
''' Dialog that adds a named species to Form1's tables. A blank name is refused with a message and
''' the window stays open. Otherwise the species is stored, marked valid (1) and given zeroed
''' answers for every question. Form1 then recounts species, flags the taxonomy modified and
''' refreshes its results.
''' </summary>
Public Class AddSpecie

    Private Sub AddSpecie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim S As Integer
        If TextBox1.Text = "" Then
            MsgBox("Please enter the name of the species.")
            Exit Sub
        End If
        With Form1
            'Store the species in the first empty slot, with no answers recorded, and list it
            S = .GetSnumber("")
            .Species(S).Text = TextBox1.Text
            .Species(S).Valid = 1
            For Q As Integer = 1 To .NQmax
                .Matrix(Q, S) = 0
            Next Q
            .SetNSs()
            .modified = True
            .UpdateResults()
        End With
        Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
