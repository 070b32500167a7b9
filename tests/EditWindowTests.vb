''' <summary>
''' UI tests for the dialogs that add and edit questions and species. Each test loads the fixture
''' and registers what to do inside a dialog before clicking the menu item that opens it. It then
''' checks Main's question and species tables, the answer matrix, the listed species and the title.
''' Refused input is checked by capturing the message box text, then confirming the dialog is still
''' visible before cancelling it.
''' </summary>
Public Class EditWindowTests
    <Fact>
    Public Sub AddQuestionStoresItInTheFirstEmptySlotWithNoAnswers()
        Run(Sub()
                Load(WriteTaxonomy())
                ' A stale answer left in slot 4 shows that adding the question clears the reused
                ' slot.
                Main.Matrix(4, 1) = 2
                Answer("AddQuestion", Sub(f)
                                          Forms.AddQuestion.TextBox1.Text = "Does it bark?"
                                          ' Typed as y and n, these come back as Yes and No, as
                                          ' the assert below shows.
                                          Forms.AddQuestion.TextBox2.Text = "y"
                                          Forms.AddQuestion.TextBox3.Text = "n"
                                          Press(f, "OK")
                                      End Sub)
                Main.AddQuestionToolStripMenuItem.PerformClick()
                ' The fixture's three questions become four.
                Assert.Equal(4, Main.NQs)
                Assert.Equal({"Does it bark?", "Yes", "No"}, {Main.Questions(4).Text, Main.Questions(4).Responses(1), Main.Questions(4).Responses(2)})
                Assert.Equal(0, Main.Matrix(4, 1))
                Assert.Equal("Animals (modified)", Main.Label5.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AddQuestionWithOneAnswerIsRefusedAndStaysOpen()
        Run(Sub()
                Load(WriteTaxonomy())
                Dim message As String = Nothing
                Answer("AddQuestion", Sub(f)
                                          Forms.AddQuestion.TextBox1.Text = "Does it bark?"
                                          Forms.AddQuestion.TextBox2.Text = "Yes"
                                          ' Registered inside the dialog's action, so it catches
                                          ' the message that OK raises while the dialog is open.
                                          AnswerMessage("OK", Sub(m) message = m)
                                          Press(f, "OK")
                                          ' The refused dialog stays open, and only Cancel closes
                                          ' it.
                                          Assert.True(f.Visible)
                                          Press(f, "Cancel")
                                      End Sub)
                Main.AddQuestionToolStripMenuItem.PerformClick()
                Assert.Equal("A question needs at least two answers.", message)
                ' Nothing was stored: there are still three questions, and slot 4 is blank.
                Assert.Equal(3, Main.NQs)
                Assert.Equal("", Main.Questions(4).Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub EditQuestionStartsOnTheQuestionShownAndABlankTextRemovesIt()
        Run(Sub()
                Load(WriteTaxonomy())
                Answer("EditQuestion", Sub(f)
                                           ' The editor opens on the question Main is showing,
                                           ' which is the first one after loading.
                                           Assert.Equal("Does it fly?", Forms.EditQuestion.ComboBox1.Text)
                                           Assert.Equal("Yes", Forms.EditQuestion.TextBox2.Text)
                                           Forms.EditQuestion.TextBox1.Text = "Can it fly?"
                                           Press(f, "OK")
                                       End Sub)
                Main.EditQuestionToolStripMenuItem.PerformClick()
                Assert.Equal("Can it fly?", Main.Questions(1).Text)
                Answer("EditQuestion", Sub(f)
                                           ' Choosing another question by its text fills the boxes
                                           ' with its answers; TextBox4 holds its third answer, 6.
                                           Forms.EditQuestion.ComboBox1.Text = "How many legs?"
                                           Assert.Equal("6", Forms.EditQuestion.TextBox4.Text)
                                           ' Clearing the text blanks slot 2, while question 3
                                           ' keeps its own slot.
                                           Forms.EditQuestion.TextBox1.Text = ""
                                           Press(f, "OK")
                                       End Sub)
                Main.EditQuestionToolStripMenuItem.PerformClick()
                Assert.Equal({"Can it fly?", "", "Where does it live?"}, {Main.Questions(1).Text, Main.Questions(2).Text, Main.Questions(3).Text})
                Assert.Equal("Animals (modified)", Main.Label5.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AddSpeciesListsItWithNoAnswers()
        Run(Sub()
                Load(WriteTaxonomy())
                ' A stale answer in species slot 5 shows that the new species starts with no
                ' answers.
                Main.Matrix(1, 5) = 2
                AddSpecies("Owl")
                ' Owl takes slot 5 and is listed after the four fixture species.
                Assert.Equal("Bat,Dog,Bee,Fish,Owl", Listed())
                Assert.Equal(0, Main.Matrix(1, 5))
                Assert.Equal("Animals (modified)", Main.Label5.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AddSpeciesWithABlankNameIsRefused()
        Run(Sub()
                Load(WriteTaxonomy())
                Dim message As String = Nothing
                Answer("AddSpecie", Sub(f)
                                        ' A blank name raises the message while the dialog stays
                                        ' open.
                                        AnswerMessage("OK", Sub(m) message = m)
                                        Press(f, "OK")
                                        Assert.True(f.Visible)
                                        Press(f, "Cancel")
                                    End Sub)
                Main.AddSpecieToolStripMenuItem.PerformClick()
                Assert.Equal("Please enter the name of the species.", message)
                Assert.Equal("Bat,Dog,Bee,Fish", Listed())
            End Sub)
    End Sub

    <Fact>
    Public Sub EditSpeciesRenamesItOrRemovesItWithABlankName()
        Run(Sub()
                Load(WriteTaxonomy())
                ' Each pair is a species to select and its new name; the blank new name removes
                ' Bee.
                For Each change In {({"Dog", "Wolf"}), ({"Bee", ""})}
                    Answer("EditSpecie", Sub(f)
                                             Forms.EditSpecie.ComboBox1.Text = change(0)
                                             ' Selecting a species copies its name into the edit
                                             ' box.
                                             Assert.Equal(change(0), Forms.EditSpecie.TextBox1.Text)
                                             Forms.EditSpecie.TextBox1.Text = change(1)
                                             Press(f, "OK")
                                         End Sub)
                    Main.EditSpecieToolStripMenuItem.PerformClick()
                Next
                ' Dog is shown under its new name in the same place, and Bee is gone.
                Assert.Equal("Bat,Wolf,Fish", Listed())
                Assert.Equal("Animals (modified)", Main.Label5.Text)
            End Sub)
    End Sub
End Class
