''' <summary>
''' A small taxonomy in a new folder, with a species folder for Bat holding a description and two
''' images, loaded through File > Load new taxonomy.
''' </summary>
Module Fixture
    ''' <summary>
    ''' Fixture taxonomy: a header, three questions with two, three and four answers, and four
    ''' species. Each n:digits field lists the answers a species gives to question n, and Fish has
    ''' none for question 2. TaxonomyFileTests expects a save to reproduce this text exactly.
    ''' </summary>
    Public Const Animals As String = "TAXONOMY:Animals" & vbLf & vbLf &
        "Q:Does it fly?" & vbTab & "Yes" & vbTab & "No" & vbLf &
        "Q:How many legs?" & vbTab & "2" & vbTab & "4" & vbTab & "6" & vbLf &
        "Q:Where does it live?" & vbTab & "Land" & vbTab & "Water" & vbTab & "Air" & vbTab & "Trees" & vbLf & vbLf &
        "S:Bat" & vbTab & "1:1" & vbTab & "2:12" & vbTab & "3:3" & vbLf &
        "S:Dog" & vbTab & "1:2" & vbTab & "2:2" & vbTab & "3:1" & vbLf &
        "S:Bee" & vbTab & "1:1" & vbTab & "2:3" & vbTab & "3:3" & vbLf &
        "S:Fish" & vbTab & "1:2" & vbTab & "3:2" & vbLf

    Public Function NewFolder() As String
        ' A random name under the temp folder keeps each test's files apart.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    Public Function WriteTaxonomy(Optional ByVal text As String = Animals) As String
        Dim folder As String = NewFolder()
        Dim bat As String = IO.Path.Combine(folder, "Bat")
        IO.Directory.CreateDirectory(bat)
        ' A minimal RTF document, so a species description has text to show.
        IO.File.WriteAllText(IO.Path.Combine(bat, "Description.rtf"), "{\rtf1\ansi {\b Bat}: a flying mammal.\par}")
        For i As Integer = 1 To 2
            ' Pictures of 200 x 100 and 400 x 100; a new bitmap is transparent black, which a JPEG
            ' saves as black, so they read as dark in KeyTests.
            Using picture As New Drawing.Bitmap(200 * i, 100)
                picture.Save(IO.Path.Combine(bat, "Image (" & i & ").jpg"), Drawing.Imaging.ImageFormat.Jpeg)
            End Using
        Next
        IO.File.WriteAllText(IO.Path.Combine(folder, "Taxonomy.txt"), text)
        Return IO.Path.Combine(folder, "Taxonomy.txt")
    End Function

    Public Sub Load(ByVal path As String)
        ' The file dialog's answer is registered before the menu click that opens it.
        AnswerFile(path)
        Main.LoadNewTaxonomyToolStripMenuItem.PerformClick()
    End Sub

    Public Sub Save(ByVal path As String)
        AnswerFile(path)
        Main.SaveTaxonomyToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>Adds a species through Edit database > Add Species.</summary>
    Public Sub AddSpecies(ByVal name As String)
        Answer("AddSpecie", Sub(f)
                                Forms.AddSpecie.TextBox1.Text = name
                                Press(f, "OK")
                            End Sub)
        Main.AddSpecieToolStripMenuItem.PerformClick()
    End Sub

    Public Function Listed() As String
        ' Strips carriage returns and three-space runs from the species box, trims the end, and
        ' joins the lines with commas, so the lines Bat and Dog become Bat,Dog.
        Return Main.RichTextBox1.Text.Replace(vbCr, "").Replace("   ", "").TrimEnd().Replace(vbLf, ",")
    End Function
End Module
