''' <summary>
''' Dialog for renaming or removing a species in Form1. Loading lists every non-blank species name
''' and selects the first, and each selection copies that name into the edit box. On OK the box text
''' is written to the species found by the combo text, and an empty box also sets its Valid to 0.
''' Form1 then recounts species, flags the change and refreshes the results.
''' </summary>
Public Class EditSpecie

    Private Sub EditSpecie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Items.Clear()
        For I As Integer = 1 To Form1.NSmax
            If Form1.Species(I).Text <> "" Then ComboBox1.Items.Add(Form1.Species(I).Text)
        Next
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        TextBox1.Text = ComboBox1.Text
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim S As Integer = Form1.GetSnumber(ComboBox1.Text)
        'Rename the species, or remove it with a blank name
        If ComboBox1.Text <> "" Then
            With Form1
                .Species(S).Text = TextBox1.Text
                If TextBox1.Text = "" Then .Species(S).Valid = 0
                .SetNSs()
                .modified = True
                .UpdateResults()
            End With
        End If
        Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
