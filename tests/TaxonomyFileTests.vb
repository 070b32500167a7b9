''' <summary>
''' Tests of reading and writing the taxonomy text format: a TAXONOMY: header, Q: lines with
''' tab-separated answers, and S: lines whose n:digits fields list a species' answers to question n.
''' They load through the File menu, change Main directly or through dialogs, save to a new folder
''' and compare the lines written. They also call Main's SplitLine and ExtractByte parsers directly.
''' </summary>
Public Class TaxonomyFileTests
    <Fact>
    Public Sub SaveWritesWhatWasSetInTheFileFormat()
        Run(Sub()
                Load(WriteTaxonomy("TAXONOMY:Birds"))
                ' y and n are stored as Yes and No, as the saved lines below show.
                Main.UpdateQuestion(1, "Does it fly?", "y", "n", "", "")
                Main.UpdateQuestion(2, "Colour?", "Red", "Green", "Blue", "")
                Main.SetNQs()
                ' Matrix 10 is 2 + 8, answers 1 and 3, so it is saved as 2:13; Matrix 2 is saved
                ' as 1:1.
                Main.Species(1).Text = "Robin" : Main.Matrix(1, 1) = 2 : Main.Matrix(2, 1) = 10
                AddSpecies("Kiwi")
                Main.Matrix(1, 2) = 4
                Assert.Equal("Birds (modified)", Main.Label5.Text)
                Dim path As String = IO.Path.Combine(NewFolder(), "Saved.txt")
                Save(path)
                ' A blank line follows the header and another follows the questions, and a species
                ' gets a field only for questions it has answered.
                Assert.Equal({"TAXONOMY:Birds", "", "Q:Does it fly?" & vbTab & "Yes" & vbTab & "No",
                              "Q:Colour?" & vbTab & "Red" & vbTab & "Green" & vbTab & "Blue", "",
                              "S:Robin" & vbTab & "1:1" & vbTab & "2:13", "S:Kiwi" & vbTab & "1:2"}, IO.File.ReadAllLines(path))
                ' Saving clears the modified flag and the title's mark.
                Assert.False(Main.modified)
                Assert.Equal("Birds", Main.Label5.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ASavedFileReadsBackAsTheSameTaxonomy()
        Run(Sub()
                Load(WriteTaxonomy())
                Dim first As String = IO.Path.Combine(NewFolder(), "First.txt")
                Save(first)
                ' The fixture text comes back exactly, and again after the saved copy is loaded
                ' and saved.
                Assert.Equal(Animals, IO.File.ReadAllText(first))
                Load(first)
                Dim second As String = IO.Path.Combine(NewFolder(), "Second.txt")
                Save(second)
                Assert.Equal(Animals, IO.File.ReadAllText(second))
            End Sub)
    End Sub

    <Fact>
    Public Sub SplitLineTakesARunOfTabsAsOneDelimiter()
        Run(Sub()
                ' A run of three tabs separates the first two fields.
                Dim text As String = "Q:Colour?" & vbTab & vbTab & vbTab & "Red" & vbTab & "Blue", field As String = ""
                ' The first field moves into field, and the rest, after the tab run, is left in
                ' text.
                Main.SplitLine(text, field)
                Assert.Equal("Q:Colour?", field)
                Assert.Equal("Red" & vbTab & "Blue", text)
                ' Two more calls take Red and then Blue, leaving text empty.
                Main.SplitLine(text, field)
                Main.SplitLine(text, field)
                Assert.Equal("Blue", field)
                Assert.Equal("", text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExtractByteDropsAnswersAboveTheQuestionsAnswers()
        Run(Sub()
                Load(WriteTaxonomy())
                ' Question 1 has two answers, so only digits 1 and 2 count, giving 2 + 4 = 6.
                Assert.Equal(2 + 4, Main.ExtractByte(1, "1:1230"))
            End Sub)
    End Sub

    <Fact>
    Public Sub AFileWithoutTheHeaderIsRefused()
        Run(Sub()
                Load(WriteTaxonomy())
                ' A pending change shows that the refused load leaves the current taxonomy
                ' untouched.
                AddSpecies("Owl")
                Dim message As String = Nothing
                AnswerMessage("OK", Sub(m) message = m)
                Load(WriteTaxonomy("Q:Does it fly?" & vbTab & "Yes" & vbTab & "No"))
                Assert.Equal("This does not appear to be a valid taxonomy file.", message)
                ' The title, its modified mark and the species list are all unchanged.
                Assert.Equal("Animals (modified)", Main.Label5.Text)
                Assert.Equal("Bat,Dog,Bee,Fish,Owl", Listed())
                message = Nothing
                AnswerMessage("OK", Sub(m) message = m)
                ' An empty file is refused with the same message.
                Load(WriteTaxonomy(""))
                Assert.Equal("This does not appear to be a valid taxonomy file.", message)
            End Sub)
    End Sub

    <Fact>
    Public Sub AQuestionKeepsItsFirstFourAnswers()
        Run(Sub()
                ' Five answers and an answer digit 5: only four answers are kept, and 1:45 saves
                ' as 1:4.
                Load(WriteTaxonomy("TAXONOMY:Colours" & vbLf & "Q:Colour?" & vbTab & "Red" & vbTab & "Green" & vbTab & "Blue" & vbTab & "Brown" & vbTab & "Black" & vbLf & "S:Bat" & vbTab & "1:45"))
                Dim path As String = IO.Path.Combine(NewFolder(), "Saved.txt")
                Save(path)
                ' Skip(2) passes the header and its blank line.
                Assert.Equal({"Q:Colour?" & vbTab & "Red" & vbTab & "Green" & vbTab & "Blue" & vbTab & "Brown", "", "S:Bat" & vbTab & "1:4"}, IO.File.ReadAllLines(path).Skip(2))
            End Sub)
    End Sub

    <Fact>
    Public Sub ASecondLoadKeepsNoAnswerOfTheFirst()
        Run(Sub()
                Load(WriteTaxonomy())
                Load(WriteTaxonomy("TAXONOMY:Second" & vbLf & "Q:Does it fly?" & vbTab & "Yes" & vbTab & "No" & vbLf &
                                   "S:Bat" & vbLf & "S:Dog" & vbTab & "1:2" & vbLf & "S:Bee" & vbTab & "1:1"))
                ' Only Dog and Bee answer here, 2 of 3 species, shown rounded as 67 %.
                Assert.Equal("Scope:67 %", Main.Label6.Text)
                Main.Button1.PerformClick()
                ' Bat stays with Bee because it has no answer in this file, so none of its
                ' first-load answers carried over.
                Assert.Equal("Bat,Bee", Listed())
            End Sub)
    End Sub
End Class
