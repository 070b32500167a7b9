''' <summary>
''' UI tests for the matrix editor reached from Edit database. Each test loads a taxonomy, opens the
''' editor through Edit, and acts on it while it is open before pressing Close. It then checks
''' Main's answer matrix, which the asserts show holding answer n as the bit 2^n, and the title's
''' modified mark. Grid turns an answer column and a grid row into a synthetic mouse-down on the
''' editor's picture box.
''' </summary>
Public Class EditMatrixTests
    ''' <summary>Opens Edit matrix from its menu and acts on it while it is open.</summary>
    Private Sub Edit(ByVal act As Action(Of Global.Taxonomist.EditMatrix))
        ' Registered before the menu click that opens the editor, so the action and the Close
        ' press run while the window is up.
        Answer("EditMatrix", Sub(f)
                                 act(Forms.EditMatrix)
                                 Press(f, "Close")
                             End Sub)
        Main.EditDatabaseToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>A mouse event on the grid, on answer column 1 to 4 of row 1 and up.</summary>
    Private Sub Grid(ByVal editor As Global.Taxonomist.EditMatrix, ByVal button As MouseButtons, ByVal column As Integer, ByVal row As Integer)
        ' X counts back from the right edge in 144-pixel columns: column 1 lands at Width - 4*144
        ' + 10 = Width - 566 and column 4 at Width - 134. Y puts row 1 at 30, 10 pixels into its
        ' 20-pixel band.
        Mouse(editor.PictureBox1, "OnMouseDown", button, editor.PictureBox1.Width - (5 - column) * 144 + 10, row * 20 + 10)
    End Sub

    <Fact>
    Public Sub AClickSetsAnAnswerByTheSpeciesAndARightClickClearsOneByTheQuestion()
        Run(Sub()
                Load(WriteTaxonomy())
                Edit(Sub(editor)
                         Assert.Equal("Bat", editor.ComboBox1.Text)
                         ' The fixture loads Bat's 1:1 as 2, so a left click on answer 2 of
                         ' question 1 adds 4.
                         Grid(editor, MouseButtons.Left, 2, 1)
                         ' In this mode the combo holds a question and the rows are species, so
                         ' row 1 is Bat and the right click clears Bat's answer 1 to the legs
                         ' question.
                         editor.RadioButton2.Checked = True
                         editor.ComboBox1.Text = "How many legs?"
                         Grid(editor, MouseButtons.Right, 1, 1)
                     End Sub)
                Assert.Equal(2 + 4, Main.Matrix(1, 1))
                ' Bat's 2:12 loaded as 2 + 4; clearing answer 1 leaves 4.
                Assert.Equal(4, Main.Matrix(2, 1))
                Assert.Equal("Animals (modified)", Main.Label5.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub CopyTakesEveryAnswerOfTheEntryChosenBelow()
        Run(Sub()
                Load(WriteTaxonomy())
                Edit(Sub(editor)
                         ' Button4 copies onto Bat every answer of the species chosen in
                         ' ComboBox2.
                         editor.ComboBox2.Text = "Fish"
                         editor.Button4.PerformClick()
                     End Sub)
                ' Fish has 1:2 and 3:2 and no legs answer, so Bat's three entries become 4, 0 and
                ' 4, and its old answers are gone.
                Assert.Equal({4, 0, 4}, {Main.Matrix(1, 1), Main.Matrix(2, 1), Main.Matrix(3, 1)})
                Assert.Equal("Animals (modified)", Main.Label5.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheWheelOnTheGridScrollsItWithinItsRangeAndKeepsTheEntryShown()
        Run(Sub()
                ' Forty questions make the grid far taller than the window, giving the scroll bar
                ' room to move.
                Load(WriteTaxonomy("TAXONOMY:Long" & vbLf & String.Concat(Enumerable.Range(1, 40).Select(Function(q) "Q:Question " & q & vbTab & "Yes" & vbTab & "No" & vbLf)) & "S:Bat" & vbLf & "S:Dog"))
                Edit(Sub(editor)
                         ' The highest value a user can scroll to on a WinForms scroll bar.
                         Dim last As Integer = editor.VScrollBar1.Maximum - editor.VScrollBar1.LargeChange + 1
                         Mouse(editor.PictureBox1, "OnMouseEnter", MouseButtons.None, 0, 0)
                         Wheel(editor, -120)
                         ' One notch down (-120) moves the view 60 from the top, and the chosen
                         ' species is still shown.
                         Assert.Equal(60, editor.VScrollBar1.Value)
                         Assert.Equal("Bat", editor.ComboBox1.Text)
                         For i As Integer = 1 To 20
                             Wheel(editor, -120)
                         Next
                         ' Twenty more notches would pass the end, and the value stops at last
                         ' instead.
                         Assert.Equal(last, editor.VScrollBar1.Value)
                         Wheel(editor, 120)
                         ' One notch up from the end steps back 60.
                         Assert.Equal(last - 60, editor.VScrollBar1.Value)
                     End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReopenedItShowsTheQuestionAndSpeciesAddedMeanwhile()
        Run(Sub()
                Load(WriteTaxonomy())
                Edit(Sub(editor) Assert.Equal(4, editor.ComboBox1.Items.Count))
                ' Question 4 is set straight on Main, with no dialog, and then counted.
                Main.UpdateQuestion(4, "Does it bark?", "Yes", "No", "", "")
                Main.SetNQs()
                AddSpecies("Owl")
                Edit(Sub(editor)
                         Assert.Contains("Owl", editor.ComboBox1.Items.Cast(Of String)())
                         ' Bat is still the entry shown, and row 4 is the new question, so a left
                         ' click on answer 1 stores 2.
                         Grid(editor, MouseButtons.Left, 1, 4)
                     End Sub)
                Assert.Equal(2, Main.Matrix(4, 1))
            End Sub)
    End Sub
End Class
