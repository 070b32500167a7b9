''' <summary>
''' UI tests for program-level behaviour of the main window: the start-up title, renaming the
''' taxonomy, the Help and About windows, and the unsaved-changes prompt on closing. Each runs
''' inside Run and drives Main through its menu items.
''' </summary>
Public Class ProgramTests
    <Fact>
    Public Sub StartShowsNoTaxonomy()
        Run(Sub() Assert.Equal("None loaded", NameAtStart))
    End Sub

    <Fact>
    Public Sub RenameShowsTheNewName()
        Run(Sub()
                ' Starting unmodified, the title is expected to be the bare new name.
                Main.modified = False
                Answer("RenameTaxonomy", Sub(f)
                                             ' The dialog opens holding the current taxonomy name.
                                             Assert.Equal(Main.Taxonomy, Forms.RenameTaxonomy.TextBox1.Text)
                                             Forms.RenameTaxonomy.TextBox1.Text = "Birds"
                                             Press(f, "OK")
                                         End Sub)
                Main.ToolStripMenuItem2.PerformClick()
                Assert.Equal("Birds", Main.Label5.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpKeepsItsTextAfterItWasClosed()
        Run(Sub()
                ' Opened twice: the second opening still finds the text after the first window was
                ' closed.
                For i As Integer = 1 To 2
                    Main.HelpTopicsToolStripMenuItem.PerformClick()
                    Assert.True(Forms.Help.Visible)
                    Assert.Contains("TAXONOMY:", Forms.Help.RichTextBox1.Text)
                    Forms.Help.Close()
                Next
                Assert.False(Forms.Help.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Run(Sub()
                Main.AboutTaxonomistToolStripMenuItem.PerformClick()
                Assert.Equal("Version 0.11", Forms.About.Label3.Text)
                Press(Forms.About, "OK")
                Assert.False(Forms.About.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChangesAsksAndCancelKeepsRunning()
        Run(Sub()
                Dim message As String = Nothing
                Main.modified = True
                ' Cancel in the save prompt stops the close, so Main stays visible.
                AnswerMessage("Cancel", Sub(m) message = m)
                Main.Close()
                Assert.Contains("has been modified", message)
                Assert.True(Main.Visible)
                ' Reset so that a later close of Main is not held up by the prompt.
                Main.modified = False
            End Sub)
    End Sub
End Class
