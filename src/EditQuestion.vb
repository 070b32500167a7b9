''' <summary>
''' Dialog for changing a question held in Form1. Loading lists every non-blank question text, and
''' choosing one copies its text and its four answer slots into the text boxes. OK looks the
''' question up again by the combo text, writes the boxes back through UpdateQuestion, and then has
''' Form1 recount its questions. If UpdateQuestion returns False, a message is shown and the window
''' stays open.
''' </summary>
Public Class EditQuestion

    Private Sub EditQuestion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'List the questions, starting on the one shown in the main window
        ComboBox1.Items.Clear()
        For J As Integer = 1 To Form1.NQmax
            If Form1.Questions(J).Text <> "" Then ComboBox1.Items.Add(Form1.Questions(J).Text)
        Next
        If Form1.Qnumber > 0 Then ComboBox1.Text = Form1.Questions(Form1.Qnumber).Text
        ' Picks the first item when no question is shown in the main window (Qnumber 0) or its
        ' text matched no item; setting SelectedIndex raises SelectedIndexChanged, which fills the
        ' boxes.
        If ComboBox1.SelectedIndex < 0 And ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The slot is found from the combo text rather than the list position, because blank
        ' questions are left out of the list and positions need not match slots.
        With Form1.Questions(Form1.GetQnumber(ComboBox1.Text))
            TextBox1.Text = .Text
            TextBox2.Text = .Responses(1)
            TextBox3.Text = .Responses(2)
            TextBox4.Text = .Responses(3)
            TextBox5.Text = .Responses(4)
        End With
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Q As Integer = Form1.GetQnumber(ComboBox1.Text)
        'A blank text removes the question
        If ComboBox1.Text <> "" Then
            If Not Form1.UpdateQuestion(Q, TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text, TextBox5.Text) Then
                MsgBox("A question needs at least two answers.")
                Exit Sub
            End If
            Form1.SetNQs()
        End If
        Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
