''' <summary>
''' UI tests for the identification key on the main window. After loading a taxonomy, each test
''' presses Main's buttons: Button1 to Button4 for the shown answers, Button5 for Don't know,
''' Button8 to go back, and Button6 and Button7 to retry and to start again. It checks the question
''' asked, the matching species listed, and the scope and relevance labels. Later tests choose a
''' species line to show its description, or step through, fit, enlarge and drag its images.
''' </summary>
Public Class KeyTests
    Private Sub Choose(ByVal line As Integer)
        ' Putting the caret at the start of a line of the species list chooses that species.
        Main.RichTextBox1.SelectionStart = Main.RichTextBox1.GetFirstCharIndexFromLine(line)
    End Sub

    <Fact>
    Public Sub LoadShowsTheBestFirstQuestionAndEverySpecies()
        Run(Sub()
                ' Unsaved changes are pending, yet after the load the title is the bare new name.
                Main.modified = True
                Load(WriteTaxonomy())
                Assert.Equal("Animals", Main.Label5.Text)
                ' Flying and habitat are both answered by all four species, and flying comes
                ' first.
                Assert.Equal("Does it fly?", Main.TextBox1.Text)
                ' The question has two answers, so Button3 and Button4 are blank, and Button5 is
                ' always Don't know.
                Assert.Equal({"Yes", "No", "", "", "Don't know"}, {Main.Button1.Text, Main.Button2.Text, Main.Button3.Text, Main.Button4.Text, Main.Button5.Text})
                Assert.Equal("Bat,Dog,Bee,Fish", Listed())
                ' Going back is disabled until something has been answered or skipped.
                Assert.False(Main.Button8.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnAnswerLeavesTheSpeciesThatAllowItAndAsksTheNextQuestion()
        Run(Sub()
                Load(WriteTaxonomy())
                Main.Button1.PerformClick()
                ' Bat and Bee give answer 1 to flying; Dog and Fish give 2.
                Assert.Equal("Bat,Bee", Listed())
                Assert.Equal("There are 2 species which match your search criteria.", Main.Label3.Text)
                Assert.Equal("How many legs?", Main.TextBox1.Text)
                ' Bat (legs 1 and 2) and Bee (legs 3) both answer the legs question, hence full
                ' scope.
                Assert.Equal("Scope:100 %", Main.Label6.Text)
                Assert.Equal("Relevance:100 %", Main.Label7.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ASpeciesWithNoAnswerToTheQuestionStays()
        Run(Sub()
                Load(WriteTaxonomy())
                ' Two skips pass flying and then habitat, so legs is asked next.
                Main.Button5.PerformClick()
                Main.Button5.PerformClick()
                Assert.Equal("How many legs?", Main.TextBox1.Text)
                Main.Button3.PerformClick()
                ' Bee gives answer 3, 6 legs; Fish gives no legs answer and is kept, while Bat and
                ' Dog go.
                Assert.Equal("Bee,Fish", Listed())
            End Sub)
    End Sub

    <Fact>
    Public Sub DontKnowKeepsTheSpeciesAndAsksAnotherQuestion()
        Run(Sub()
                Load(WriteTaxonomy())
                Main.Button5.PerformClick()
                Assert.Equal("Bat,Dog,Bee,Fish", Listed())
                ' Habitat splits the four into Bat and Bee (3), Dog (1) and Fish (2).
                Assert.Equal("Where does it live?", Main.TextBox1.Text)
                Assert.Equal("Relevance:50 %", Main.Label7.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub GoBackUndoesTheLastAnswerOrSkip()
        Run(Sub()
                Load(WriteTaxonomy())
                ' No keeps Dog and Fish, and the skip then moves on past habitat.
                Main.Button2.PerformClick()
                Main.Button5.PerformClick()
                ' The first go-back undoes only the skip, returning to habitat with Dog and Fish.
                Main.Button8.PerformClick()
                Assert.Equal("Dog,Fish", Listed())
                Assert.Equal("Where does it live?", Main.TextBox1.Text)
                ' The second go-back undoes the No, restoring all four and the first question.
                Main.Button8.PerformClick()
                Assert.Equal("Bat,Dog,Bee,Fish", Listed())
                Assert.Equal("Does it fly?", Main.TextBox1.Text)
                Assert.False(Main.Button8.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub RetryAsksSkippedQuestionsAgainAndStartAgainRestoresEverySpecies()
        Run(Sub()
                Load(WriteTaxonomy())
                Main.Button5.PerformClick()
                ' Retry asks the skipped flying question again.
                Main.Button6.PerformClick()
                Assert.Equal("Does it fly?", Main.TextBox1.Text)
                Main.Button2.PerformClick()
                ' A retry after an answer keeps the species that answer left.
                Main.Button6.PerformClick()
                Assert.Equal("Dog,Fish", Listed())
                ' Start again restores every species and the first question.
                Main.Button7.PerformClick()
                Assert.Equal("Bat,Dog,Bee,Fish", Listed())
                Assert.Equal("Does it fly?", Main.TextBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheBestQuestionHasTheWidestScopeThenTheHighestRelevanceUntilNoneIsLeft()
        Run(Sub()
                Load(WriteTaxonomy("TAXONOMY:Scope" & vbLf &
                                   "Q:B" & vbTab & "Yes" & vbTab & "No" & vbLf &
                                   "Q:A" & vbTab & "Up" & vbTab & "Level" & vbTab & "Down" & vbLf &
                                   "Q:C" & vbTab & "Yes" & vbTab & "No" & vbLf &
                                   "S:S1" & vbTab & "1:1" & vbTab & "2:1" & vbTab & "3:1" & vbLf &
                                   "S:S2" & vbTab & "1:1" & vbTab & "2:2" & vbTab & "3:2" & vbLf &
                                   "S:S3" & vbTab & "1:1" & vbTab & "2:3" & vbTab & "3:1" & vbLf &
                                   "S:S4" & vbTab & "1:2" & vbTab & "3:2"))
                ' B and C are both answered by all four species; C splits them two and two where B
                ' splits three and one, and C is asked first.
                Assert.Equal("C", Main.TextBox1.Text)
                Main.Button5.PerformClick()
                Assert.Equal("B", Main.TextBox1.Text)
                Assert.Equal("Relevance:50 %", Main.Label7.Text)
                Main.Button5.PerformClick()
                ' A comes last because S4 has no answer to it, 3 of 4 species.
                Assert.Equal("A", Main.TextBox1.Text)
                Assert.Equal("Scope:75 %", Main.Label6.Text)
                Main.Button5.PerformClick()
                ' With all three skipped no question remains, so the answer buttons are disabled
                ' and all four species stay listed.
                Assert.Equal("I have no more relevant questions to ask.", Main.TextBox1.Text)
                Assert.False(Main.Button1.Enabled Or Main.Button5.Enabled)
                Assert.Equal(4, Main.RichTextBox1.Lines.Count(Function(l) l <> ""))
            End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingASpeciesShowsItsDescription()
        Run(Sub()
                Load(WriteTaxonomy())
                ' This radio button puts the panel in description mode.
                Main.RadioButton1.Checked = True
                Choose(1)
                ' Dog has no species folder, so the fallback text is shown.
                Assert.Equal("No description is available", Main.RichTextBox2.Text)
                Choose(0)
                Assert.Equal("Bat: a flying mammal.", Main.RichTextBox2.Text.Trim())
                ' A click near the bottom of the list selects the last line, Fish.
                Mouse(Main.RichTextBox1, "OnMouseClick", MouseButtons.Left, 50, Main.RichTextBox1.Height - 10)
                Assert.Equal("Fish", Main.RichTextBox1.SelectedText)
                Load(WriteTaxonomy("TAXONOMY:T" & vbLf & "Q:Size?" & vbTab & "Small" & vbTab & "Big" & vbTab & "Huge" & vbLf & "S:Bat" & vbTab & "1:1" & vbLf & "S:Dog" & vbTab & "1:2"))
                ' Huge matches neither species, leaving the list empty.
                Main.Button3.PerformClick()
                Mouse(Main.RichTextBox1, "OnMouseClick", MouseButtons.Left, 50, 10)
                ' A click on the empty list still leaves it empty.
                Assert.Equal("", Main.RichTextBox1.Text)
            End Sub)
    End Sub

    ''' <summary>True where the picture shows the dark test image at y, in the middle column.</summary>
    Private Function Dark(ByVal y As Integer) As Boolean
        Using shown As New Drawing.Bitmap(Main.PictureBox1.Width, Main.PictureBox1.Height)
            Main.PictureBox1.DrawToBitmap(shown, New Drawing.Rectangle(0, 0, shown.Width, shown.Height))
            ' Samples column 150 and counts a brightness under 0.2 as the dark test image.
            Return shown.GetPixel(150, y).GetBrightness() < 0.2
        End Using
    End Function

    <Fact>
    Public Sub ImagesStepFitGoFullSizeAndDrag()
        Run(Sub()
                Dim file As String = WriteTaxonomy()
                Load(file)
                Main.RadioButton2.Checked = True
                Choose(0)
                ' Bat starts on image 1, so only Next, Button10, is enabled.
                Assert.False(Main.Button9.Enabled)
                Assert.True(Main.Button10.Enabled)
                Main.Button10.PerformClick()
                Assert.True(Main.Button9.Enabled)
                Assert.False(Main.Button10.Enabled)
                ' Image 2 is 400 x 100: fitted it is 300 x 75 from y 113, at full size 400 x 100 from y 100.
                Assert.False(Dark(105))
                Assert.True(Dark(120))
                Assert.False(Dark(200))
                ' Button11 shows the image at full size, so it now begins at y 100 and ends at
                ' 200.
                Main.Button11.PerformClick()
                Assert.True(Dark(105))
                Assert.False(Dark(250))
                ' Dragging down 100 pixels moves the full-size image to y 200 to 300.
                Mouse(Main.PictureBox1, "OnMouseDown", MouseButtons.Left, 150, 150)
                Mouse(Main.PictureBox1, "OnMouseMove", MouseButtons.Left, 150, 250)
                Assert.True(Dark(250))
                Assert.False(Dark(150))
                ' A second press fits the image again, discarding the drag.
                Main.Button11.PerformClick()
                Assert.True(Dark(120))
                ' Back on image 1, Previous is disabled again.
                Main.Button9.PerformClick()
                Assert.False(Main.Button9.Enabled)
                ' A third image file that holds no picture data.
                IO.File.WriteAllText(IO.Path.Combine(IO.Path.GetDirectoryName(file), "Bat", "Image (3).jpg"), "Not a picture")
                Main.Button10.PerformClick()
                Main.Button10.PerformClick()
                ' Stepping onto the unreadable file leaves no dark image at 120.
                Assert.False(Dark(120))
            End Sub)
    End Sub
End Class
