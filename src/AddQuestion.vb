Public Class AddQuestion

    Private Sub AddQuestion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Start with a blank question each time the window opens
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Q As Integer
        With Form1
            'Store the question in the first empty slot
            Q = .GetQnumber("")
            If Not .UpdateQuestion(Q, TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text, TextBox5.Text) Then
                MsgBox("A question needs at least two answers.")
                Exit Sub
            End If
            'A reused slot starts with no answers recorded
            For S As Integer = 1 To .NSmax
                .Matrix(Q, S) = 0
            Next S
            .SetNQs()
        End With
        Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
