Public Class Form1
    Private Version As String = "Version 0.11"

    'Lists of questions and their possible answers
    Public Class Question
        Public Text As String
        ''' <summary>
        ''' Responses(1) to Responses(4) hold the answers, and index 0 is unused.
        ''' </summary>
        Public Responses(4) As String
        Public NResponses As Integer
        'Boolean flags for which questions and species are currently active
        ''' <summary>
        ''' Valid in both classes is a stack of flags. Bit 0 is the current state and each older
        ''' level sits one bit higher. A push is a left shift that copies bit 0, and a pop is a
        ''' right shift. Only the newest 32 levels fit in an Integer.
        ''' </summary>
        Public Valid As Integer
    End Class
    Public Class Specie
        Public Text As String
        Public Valid As Integer
    End Class

    'Array of buttons for taking responses to the questions
    Dim buttons(5) As Button

    'Arrays of questions/possible answers and species/scientific names, with a matrix of responses for each species
    Public NQs As Integer = 0, NSs As Integer = 0
    Public NQmax As Integer = 100, NSmax As Integer = 100
    ''' <summary>
    ''' Both arrays run from 0 to their max. Entries are used from 1 up, with Questions(0) kept for
    ''' the "no more questions" message; Species(0) is never created.
    ''' </summary>
    Public Questions(NQmax) As Question, Species(NSmax) As Specie
    ''' <summary>
    ''' Matrix(q, s) is a bit set of the answers species s allows for question q. Answer r (1 to 4)
    ''' sets the bit 1 &lt;&lt; r, so bit 0 is never used and 0 means no answer is recorded. For
    ''' example, answers 1 and 3 give 2 + 8 = 10.
    ''' </summary>
    Public Matrix(NQmax, NSmax) As Byte, Taxonomy As String
    Public Qnumber As Integer
    Private Rnumber As Integer
    Private Level As Integer

    ''' <summary>
    ''' Pathname ends with a backslash once a file is loaded. Until then it is empty, and species
    ''' folders are looked up relative to the working directory.
    ''' </summary>
    Private Filename As String = "Taxonomy.txt", Pathname As String = ""     'Filename and Pathname of the selected taxonomy
    Private SelectedSpecies As String              'Currently selected Specie from the results list
    Private ImageIndex As Integer               'Image index for a given Specie
    Private ImageExists As Boolean
    Private FullSize As Boolean                 'Is the given image displayed at full size?
    Private SelectedLine As Integer             'Selected line in the Results richtextbox1
    Private SelStart As Integer = -1, SelLength As Integer  'Selection last handled in the Results richtextbox1
    Private Bmap As New Bitmap(300, 300)        'Bitmap for storing the current image
    Private DragMouse As Boolean = False        'Left mouse button is down and dragging the mouse
    ''' <summary>
    ''' In fit mode these hold the top-left corner of the image; at full size they hold its centre.
    ''' </summary>
    Private BMx As Integer, BMy As Integer      'Current offset for the bitmap on mouse-down
    Private MSx As Integer, MSy As Integer      'Current mouse coordinates on mouse down
    Private Sin60 As Double = Math.Sin(Math.PI / 3)  'Sin(60°)
    Public modified As Boolean              'True if the current database has been modified

    Public Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Initialize values
        buttons(1) = Button1
        buttons(2) = Button2
        buttons(3) = Button3
        buttons(4) = Button4
        buttons(5) = Button5
        TextBox1.Enabled = False
        For i = 1 To 5
            buttons(i).Enabled = False
        Next i
        RichTextBox1.Enabled = False
        For i = 0 To NQmax
            Questions(i) = New Question
        Next i
        For i = 1 To NSmax
            Species(i) = New Specie
        Next i
        modified = False
        Taxonomy = "None loaded"
        UpdateName()
        RadioButton1.Checked = True

        'Copy text of help from the RTF in project resources into the Help form richtextbox
        Help.RichTextBox1.Rtf = My.Resources.Resources.Help

        'Remove the default text on the buttons
        Button1.Text = ""
        Button2.Text = ""
        Button3.Text = ""
        Button4.Text = ""
        Button5.Text = ""
    End Sub

    ''' <summary>
    ''' ExitProgram ends the process with End when the user confirms. The close is therefore always
    ''' cancelled here and only goes ahead through End.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ExitProgram()
        e.Cancel = True
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitProgram()
    End Sub
    Private Sub ExitProgram()
        'End the program
        If modified Then
            If MsgBox("This database has been modified. Click 'OK' to exit without saving your changes.", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
        End If
        ' Under Mono a message box leaves its form undisposed and owned by the window that showed
        ' it. Finalized at End, after GDI+ has shut down, it throws as it leaves its owner, so it
        ' is disposed first.
        For Each owner As Form In {Me, AddQuestion, AddSpecie, EditQuestion}
            For Each box As Form In owner.OwnedForms : box.Dispose() : Next
        Next
        End
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FilterResults(1)
        NextQuestion()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FilterResults(2)
        NextQuestion()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FilterResults(3)
        NextQuestion()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        FilterResults(4)
        NextQuestion()
    End Sub

    Private Sub DontKnowButton(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'Don't know: keep all species active
        For i = 1 To NSs
            ' This pushes the species state unchanged, so every answer or skip adds exactly one
            ' level to both the species and the question flags. Go back relies on this to pop them
            ' together.
            Species(i).Valid = (Species(i).Valid << 1) Or (Species(i).Valid And 1)
        Next i
        'Unset the current question and display the next one
        UnsetQuestion(Qnumber)
        NextQuestion()
    End Sub

    Private Sub RetryButton(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'Restore all questions to an active state then ask a question
        ResetQuestionsFlags()
        Level = 0
        NextQuestion()
    End Sub

    Private Sub StartAgainButton(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        'Restore all species and questions back to their original state and start again
        ResetSpeciesFlags()
        ResetQuestionsFlags()
        Level = 0
        NextQuestion()
        UpdateResults()
    End Sub

    Private Sub GoBackButton(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Level is 1 once the first question is shown, so at least one answer or skip must have
        ' been pushed before a level can be popped.
        If Level < 2 Then Exit Sub
        'Undo the effects of the most recently applied filter - needed for using the "don't know" option
        For i = 1 To NSs
            Species(i).Valid = Species(i).Valid >> 1
        Next i
        For i = 1 To NQs
            Questions(i).Valid = Questions(i).Valid >> 1
        Next i
        UpdateResults()
        ' Two is subtracted because NextQuestion adds one back, leaving Level one lower overall.
        Level -= 2
        NextQuestion()
    End Sub

    Private Sub LoadNewTaxonomy(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoadNewTaxonomyToolStripMenuItem.Click
        Dim lineoftext As String = "", fieldname As String = ""

        'Open the dialog box
        OpenFileDialog1.Filter = "Text files (*.txt)|*.txt"
        OpenFileDialog1.FileName = Filename
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        'Read the file
        Filename = OpenFileDialog1.FileName
        Pathname = System.IO.Path.GetDirectoryName(Filename) & "\"
        Dim filestream As New System.IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read)
        Dim streamreader As New System.IO.StreamReader(filestream)

        ' Slot 0 is never filled from the file, and BestQuestion returns 0 to show this message.
        ' Its empty responses and NResponses of 0 leave every answer button and Don't know
        ' disabled.
        Questions(0).Text = "I have no more relevant questions to ask."
        Questions(0).NResponses = 0

        Try
            'Read first line: "Taxonomy"
            lineoftext = streamreader.ReadLine

            'Initialise the line and array indices
            Dim lineindex As Integer = 0, qindex As Integer = 0

            'Read remainder of file if it has correct field names
            If lineoftext IsNot Nothing AndAlso lineoftext.StartsWith("TAXONOMY:") Then
                'Reset the taxonomy data
                ResetSpecies()
                ResetQuestions()
                Array.Clear(Matrix, 0, Matrix.Length)

                'Extract the taxonomy name
                Taxonomy = lineoftext.Substring(lineoftext.IndexOf(":") + 1)

                'Scan first two characters for field names
                Do Until streamreader.EndOfStream
                    lineoftext = streamreader.ReadLine        'Read another line
                    SplitLine(lineoftext, fieldname)

                    ' Lines are typed by their first tab-separated field, and blank lines or lines
                    ' with other prefixes are skipped.
                    If fieldname.StartsWith("Q:") Then
                        qindex += 1
                        Questions(qindex).Text = fieldname.Substring(fieldname.IndexOf(":") + 1)
                        For i As Integer = 1 To 4
                            Questions(qindex).Responses(i) = ""
                        Next i
                        Rnumber = 0
                        While lineoftext.Length > 0
                            SplitLine(lineoftext, fieldname)
                            Rnumber += 1
                            ' Only the first four response fields are stored in Responses.
                            If Rnumber < 5 Then Questions(qindex).Responses(Rnumber) = fieldname
                        End While
                        Questions(qindex).NResponses = Math.Min(Rnumber, 4)
                        Questions(qindex).Valid = 1
                    ElseIf fieldname.StartsWith("S:") Then
                        lineindex += 1
                        Species(lineindex).Text = fieldname.Substring(fieldname.IndexOf(":") + 1)
                        'Extract species responses
                        While lineoftext.Length > 0
                            SplitLine(lineoftext, fieldname)
                            ' Val reads the leading digits of a "q:answers" field, so "3:13" gives
                            ' question 3. This reuses qindex, so all Q: lines must come before the
                            ' first S: line, or later questions are numbered after the last
                            ' question a species referred to.
                            qindex = CInt(Val(fieldname))
                            ' ExtractByte checks the digits against NResponses, so a question must
                            ' already be loaded for its answers to be kept.
                            Matrix(qindex, lineindex) = ExtractByte(qindex, fieldname)
                        End While
                        Species(lineindex).Valid = 1
                    End If
                Loop

                'Update the state of the system
                SetNQs()
                SetNSs()
                Level = 0
                NextQuestion()
                UpdateResults()
                'Reset modified flag
                modified = False
                UpdateName()
            Else : MsgBox("This does not appear to be a valid taxonomy file.")
            End If

        Catch ex As IO.IOException
            MsgBox(ex.Message)
        Finally
            'Close the file
            streamreader.Close()
        End Try
    End Sub

    Public Sub SplitLine(ByRef text As String, ByRef field As String)
        'Extract a substring delimited by tabs
        If text.IndexOf(ControlChars.Tab) = -1 Then
            field = text
            text = ""
        Else
            field = text.Substring(0, text.IndexOf(ControlChars.Tab))
            text = text.Substring(text.IndexOf(ControlChars.Tab) + 1)
            ' Runs of tabs count as one delimiter, so empty fields between values are skipped.
            While text.StartsWith(vbTab)    'Remove extra tab delimiters
                text = text.Remove(0, 1)
            End While
        End If
    End Sub

    ''' <summary>
    ''' This turns the digits after the colon into an answer bit set. "3:13" on a question with
    ''' three or more responses gives (1 &lt;&lt; 1) Or (1 &lt;&lt; 3) = 10. Digits that are zero,
    ''' non-numeric or above NResponses are dropped.
    ''' </summary>
    Public Function ExtractByte(ByVal QN As Integer, ByVal text As String)
        Dim r As Integer, b As Integer = 0
        text = text.Substring(text.IndexOf(":") + 1)
        While text <> ""
            ' 48 is the character code of "0", so each answer is a single digit.
            r = Asc(text) - 48
            If r > 0 And r <= Questions(QN).NResponses Then b = b Or (1 << r)
            text = text.Substring(1)
        End While
        Return b
    End Function

    Private Sub SaveTaxonomy(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveTaxonomyToolStripMenuItem.Click
        Dim fieldname As String, scopebyte As Integer, index1 As Integer
        'Open the dialog box and select the file
        SaveFileDialog1.FileName = Filename
        SaveFileDialog1.Filter = "Text files (*.txt)|*.txt"
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Filename = SaveFileDialog1.FileName

        'Open the file
        Dim filestream As New System.IO.FileStream(Filename, IO.FileMode.Create, IO.FileAccess.Write)
        Dim streamwriter As New System.IO.StreamWriter(filestream)

        'Write the data
        Try
            streamwriter.WriteLine("TAXONOMY:" & Taxonomy)
            streamwriter.WriteLine("")
            For i As Integer = 1 To NQs
                ' Blank questions are still written as a bare "Q:" line, so the question numbers
                ' used in the S: lines keep their positions on reload.
                fieldname = "Q:" & Questions(i).Text
                If Questions(i).NResponses > 0 And Questions(i).Text <> "" Then
                    For j As Integer = 1 To Questions(i).NResponses
                        fieldname &= vbTab & Questions(i).Responses(j)
                    Next j
                End If
                streamwriter.WriteLine(fieldname)
            Next i
            streamwriter.WriteLine("")
            For i As Integer = 1 To NSs
                ' Species with blank names are skipped. The rest are renumbered on reload, which
                ' does no harm because the file never refers to species numbers.
                If Species(i).Text <> "" Then
                    fieldname = "S:" & Species(i).Text
                    For j As Integer = 1 To NQs
                        If (Questions(j).Text <> "" AndAlso Matrix(j, i) > 0) Then
                            ' Str puts a leading space before positive numbers, and Substring(1)
                            ' drops it.
                            fieldname &= vbTab & Str(j).Substring(1) & ":"
                            scopebyte = Matrix(j, i)
                            index1 = 0
                            ' This reverses ExtractByte. Each shift moves the next answer bit into
                            ' bit 0 and index1 tracks its number, so 10 is written as "13". Bit 0
                            ' is shifted out first and never written.
                            While scopebyte > 1
                                scopebyte >>= 1
                                index1 += 1
                                If scopebyte And 1 Then fieldname &= Str(index1).Substring(1)
                            End While
                        End If
                    Next j
                    streamwriter.WriteLine(fieldname)
                End If
            Next i
            streamwriter.Close()
            modified = False
            UpdateName()
        Catch ex As IO.IOException
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ResetSpecies()
        For i As Integer = 1 To NSmax
            Species(i).Text = ""
            Species(i).Valid = 0
        Next i
    End Sub
    Private Sub ResetSpeciesFlags()
        'Turn on all valid species
        For i As Integer = 1 To NSs
            If Species(i).Text <> "" Then
                Species(i).Valid = 1
            Else : Species(i).Valid = 0
            End If
        Next i
    End Sub
    Private Sub ResetQuestions()
        For i As Integer = 1 To NQmax
            Questions(i).Text = ""
            Questions(i).Valid = 0
        Next i
    End Sub
    Private Sub ResetQuestionsFlags()
        For i As Integer = 1 To NQs
            If Questions(i).Text <> "" Then
                Questions(i).Valid = 1
            Else : Questions(i).Valid = 0
            End If
        Next i
    End Sub

    Private Sub UnsetQuestion(ByVal Q)
        'Push the question flags and mark this question as asked
        For i As Integer = 1 To NQs
            Questions(i).Valid = (Questions(i).Valid << 1) Or (Questions(i).Valid And 1)
        Next i
        ' -2 has every bit set except bit 0, so only the current level is cleared and the pushed
        ' history is kept.
        Questions(Q).Valid = Questions(Q).Valid And (-2)
    End Sub

    Private Function NValidSpecies()
        NValidSpecies = 0
        For i As Integer = 1 To NSs
            If (Species(i).Valid And 1) Then NValidSpecies += 1
        Next i
    End Function
    Private Function NValidQuestions()
        NValidQuestions = 0
        For i As Integer = 1 To NQs
            If (Questions(i).Valid And 1) Then NValidQuestions += 1
        Next i
    End Function

    Private Sub FilterResults(ByVal r As Integer)
        'Filter the results according to the answer chosen for this question
        For i As Integer = 1 To NSs
            Species(i).Valid = (Species(i).Valid << 1) Or (Species(i).Valid And 1)
            'Set the Valid value depending on whether the species has a valid answer consistent with the one selected.
            If (Species(i).Valid And 1) > 0 Then
                If Matrix(Qnumber, i) > 0 Then
                    ' A species with no recorded answer (Matrix 0) stays in, and one already
                    ' excluded stays excluded. Otherwise it is dropped unless answer r is among
                    ' its allowed answers.
                    If (Matrix(Qnumber, i) And (1 << r)) = 0 Then Species(i).Valid = (Species(i).Valid And (-2))
                End If
            End If
        Next i
        'Record that this question has been answered and display the results
        UnsetQuestion(Qnumber)
        UpdateResults()
    End Sub

    Public Sub UpdateResults()
        'Update the results window to display the species which satisfy all the filters so far.
        RichTextBox1.Enabled = True
        RichTextBox1.Clear()
        Dim N As Integer = NValidSpecies()
        Select Case N
            Case 0 : Label3.Text = "No species match your search criteria. Go back or start again."
            Case 1 : Label3.Text = "Exactly one species matches your search criteria."
            Case Else
                Label3.Text = "There are" & Str(N) & " species which match your search criteria."
        End Select
        Dim list As String = ""
        For i As Integer = 1 To NSs
            ' The three leading spaces are assumed by the selection code, which skips them when
            ' highlighting and trims them to get the name.
            If (Species(i).Valid And 1) Then list &= "   " & Species(i).Text & vbCrLf
        Next i
        ' The list is set at once: Mono's RichTextBox fails to paint a longer list grown line by line.
        ' No line break follows the last species, so a click below the list lands on a species line.
        RichTextBox1.Text = list.TrimEnd()
        'Reset image index
        ImageIndex = 1
        FullSize = False
        SetSelection(0)
    End Sub

    Private Sub NextQuestion()
        'Find the best question to allow the user to narrow down the possibilities
        Qnumber = BestQuestion()
        'Put the question and responses into the question window
        SetupQuestion()
        'One question has been asked
        Level += 1
        ' Level is 1 after the first question is shown, so Go back becomes available only after
        ' one answer or skip.
        Button8.Enabled = (Level > 1)
        SetSelection(SelectedLine)
    End Sub

    ''' <summary>
    ''' Scope is the number of still-matching species that have an answer recorded for the question.
    ''' The largest scope wins, and ties go to the higher relevance.
    ''' </summary>
    Private Function BestQuestion()
        'Find out which question dominates within the valid species
        Dim nspcs As Integer = NValidSpecies()
        Dim tally As Double, maxtally As Integer = 0, bestq As Integer = 0

        ' With fewer than two matching species there is nothing left to separate.
        If nspcs < 2 Then
            Label6.Text = ""
            Label7.Text = ""
            Return 0
        End If

        'Evaluate the relevance of each question as a sum over species of:
        '   valid species with valid response
        Dim spcs As Integer, rt As Double, nt As Double, rs As Double

        'Loop over each question and sum a, then d, and return the question with the highest d
        For Q As Integer = 1 To NQs
            If (Questions(Q).Valid And 1) Then
                'Calculate relevance a+b
                rt = 0 : nt = 0 : rs = 0 : spcs = 0
                For S1 As Integer = 1 To NSs
                    If ((Species(S1).Valid And 1) > 0 AndAlso Matrix(Q, S1) > 0) Then
                        spcs += 1
                        Select Case Questions(Q).NResponses
                            Case 2
                                'Yes/No question
                                If Matrix(Q, S1) And 2 Then rt += 1 ' yes = 1
                                If Matrix(Q, S1) And 4 Then rt -= 1 ' no = -1
                            Case 3
                                'Start/Uniform/End - 3 responses for 1 variable
                                'responses: 2 = ^, 4 = -, 8 = v
                                If Matrix(Q, S1) And 2 Then rt += 1 ' ^ = 1 + 0
                                If Matrix(Q, S1) And 4 Then            ' - = -1/2 + sin(60)
                                    rt -= 0.5 : nt += Sin60
                                End If
                                If Matrix(Q, S1) And 8 Then            ' v = -1/2 - sin(60)
                                    rt -= 0.5 : nt -= Sin60
                                End If
                            Case 4
                                'NE/SE/SW/NW - 4 responses for 2 variables
                                'responses: 2 = E, 4 = W, 8 = N, 16 = S
                                If Matrix(Q, S1) And 2 Then rt += 1 ' E = 1
                                If Matrix(Q, S1) And 4 Then rt -= 1 ' W = -1
                                If Matrix(Q, S1) And 8 Then nt += 1 ' N = 1
                                If Matrix(Q, S1) And 16 Then nt -= 1 ' S = -1
                        End Select
                    End If
                Next S1
                'Calculate definitive factor
                rs = spcs * (spcs - Math.Sqrt(rt * rt + nt * nt))
                'First compare the scope, then the relevance
                Select Case True
                    Case spcs > maxtally
                        maxtally = spcs : tally = rs : bestq = Q
                    Case spcs = maxtally
                        If rs > tally Then tally = rs : bestq = Q
                End Select
                ' The labels are rewritten for each valid question with the best values so far, so
                ' they end up showing the question finally chosen.
                If nspcs > 0 Then
                    Label6.Text = "Scope:" & CInt(100 * maxtally / nspcs) & " %"
                    ' Relevance is rs as a percentage of nspcs squared. 100% means every matching
                    ' species has a recorded answer and the answers cancel out.
                    Label7.Text = "Relevance:" & CInt(100 * tally / nspcs / nspcs) & " %"
                Else : Label6.Text = "" : Label7.Text = ""
                End If
            End If
        Next Q
        ' The "no more questions" slot 0 is returned when the best question scores below 0.1,
        ' because it cannot tell the remaining species apart.
        If Math.Abs(tally) < 0.1 Then Return 0
        Return bestq
    End Function

    Private Sub SetupQuestion()
        'Display the question and possible answers in the top window
        TextBox1.Enabled = True
        TextBox1.Text = Questions(Qnumber).Text
        For i As Integer = 1 To 4
            If Questions(Qnumber).Responses(i) <> "" Then
                buttons(i).Text = Questions(Qnumber).Responses(i)
                buttons(i).Enabled = True
            Else : buttons(i).Text = "" : buttons(i).Enabled = False
            End If
        Next i
        If Qnumber > 0 Then
            buttons(5).Text = "Don't know"
            buttons(5).Enabled = True
        Else : buttons(5).Text = "" : buttons(5).Enabled = False
        End If
    End Sub

    Private Sub AddQuestionMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddQuestionToolStripMenuItem.Click
        AddQuestion.ShowDialog()
        UpdateName()
    End Sub

    Private Sub EditQuestionMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditQuestionToolStripMenuItem.Click
        EditQuestion.ShowDialog()
        UpdateName()
    End Sub

    Public Function UpdateQuestion(ByVal Q, ByVal text, ByVal r1, ByVal r2, ByVal r3, ByVal r4)
        'Accept the new question and responses
        Dim nresponses As Integer = 0
        'Find the number of non-blank answers
        If (r1 <> "" And r2 <> "") Then
            nresponses = 2
            If r3 <> "" Then
                nresponses = 3
                If r4 <> "" Then nresponses = 4
            End If
        End If
        'If the question is blank, reset it
        If text = "" Then
            Questions(Q).Text = ""
            Questions(Q).Responses(1) = ""
            Questions(Q).Responses(2) = ""
            Questions(Q).Responses(3) = ""
            Questions(Q).Responses(4) = ""
            Questions(Q).NResponses = 0
            modified = True
        Else
            'If there aren't two responses, don't change anything
            If nresponses = 0 Then Return False
            'Convert the responses Y/N into "Yes" or "No"
            If r1.tolower = "y" Then r1 = "Yes"
            If r2.tolower = "y" Then r2 = "Yes"
            If r3.tolower = "y" Then r3 = "Yes"
            If r4.tolower = "y" Then r4 = "Yes"
            If r1.tolower = "n" Then r1 = "No"
            If r2.tolower = "n" Then r2 = "No"
            If r3.tolower = "n" Then r3 = "No"
            If r4.tolower = "n" Then r4 = "No"
            'Update the question and responses
            Questions(Q).Text = text
            Questions(Q).Responses(1) = r1
            Questions(Q).Responses(2) = r2
            Questions(Q).Responses(3) = r3
            Questions(Q).Responses(4) = r4
            Questions(Q).NResponses = nresponses
            modified = True
        End If
        'Return success of the operation
        Return True
    End Function

    ''' <summary>
    ''' The lowest matching index is returned, and searching for "" returns the first empty slot.
    ''' </summary>
    Public Function GetQnumber(ByVal text As String)
        'Find a question by matching its text
        For i As Integer = 1 To NQmax
            If Questions(i).Text = text Then Return i
        Next i
        'Return with 0 = not found
        Return 0
    End Function

    ''' <summary>
    ''' NQs is the highest index of a non-blank question, not a count, so loops up to NQs still meet
    ''' blank slots and test Text &lt;&gt; "". If every slot is blank, NQs keeps its previous value.
    ''' </summary>
    Public Sub SetNQs()
        'Set NQs to the number of non-blank questions
        For i As Integer = 1 To NQmax
            If Questions(i).Text <> "" Then NQs = i
        Next i
    End Sub

    Private Sub AddSpecieMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddSpecieToolStripMenuItem.Click
        AddSpecie.ShowDialog()
        UpdateName()
    End Sub

    Private Sub EditSpecieMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditSpecieToolStripMenuItem.Click
        EditSpecie.ShowDialog()
        UpdateName()
    End Sub

    Public Function GetSnumber(ByVal text As String)
        'Find a species by matching its text
        For i As Integer = 1 To NSmax
            If Species(i).Text = text Then Return i
        Next i
        'Return with 0 = not found
        Return 0
    End Function

    ''' <summary>
    ''' Like SetNQs, this gives the highest non-blank index, not a count.
    ''' </summary>
    Public Sub SetNSs()
        For i As Integer = 1 To NSmax
            If Species(i).Text <> "" Then NSs = i
        Next i
    End Sub

    Private Sub EditMatrixMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditDatabaseToolStripMenuItem.Click
        EditMatrix.ShowDialog()
        UpdateName()
    End Sub

    Private Sub RenameMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        With RenameTaxonomy
            .TextBox1.Text = Taxonomy
            If .ShowDialog() = DialogResult.OK Then
                Taxonomy = .TextBox1.Text
                UpdateName()
            End If
        End With
    End Sub

    Private Sub UpdateName()
        If modified Then
            Label5.Text = Taxonomy & " (modified)"
        Else
            Label5.Text = Taxonomy
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            'Description view
            RichTextBox2.BringToFront()
        Else
            'Image view
            PictureBox1.BringToFront()
        End If
        SetSelection(SelectedLine)
    End Sub

    Private Sub GetDescription(text As String)
        'Load the selected species description into RichTextBox2: Pathname + text + "\Description.rtf"
        Try
            Dim filestream As New System.IO.FileStream(Pathname & text & "\Description.rtf", IO.FileMode.Open, IO.FileAccess.Read)
            Dim streamreader As New System.IO.StreamReader(filestream)
            Dim description As String = streamreader.ReadToEnd
            streamreader.Close()
            RichTextBox2.Rtf = description
        Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is ArgumentException
            RichTextBox2.Text = "No description is available"
            RichTextBox2.Invalidate()       'Mono does not repaint the box for this change by itself
        End Try
    End Sub

    Private Sub GetImage(ByVal text As String, ByVal index As Integer)
        'Try loading Pathname & text & "\Image (" & index & ").jpg"
        text = Pathname & text & "\Image (" & index.ToString & ").jpg"
        If IO.File.Exists(text) Then
            Try
                'Load the image and set its display resolution
                Bmap = Image.FromFile(text.Replace("\", IO.Path.DirectorySeparatorChar))
                SetResolution()
                ImageExists = True
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is OutOfMemoryException
                ImageExists = False
            End Try
        Else
            ImageExists = False
        End If
        'Redisplay the image
        PictureBox1.Invalidate()
    End Sub

    Private Sub SetResolution()
        'Set image to display the maximum resolution without zooming
        If FullSize Then
            With PictureBox1.CreateGraphics
                ' At full size, matching the screen resolution draws one image pixel per screen
                ' pixel. BMx and BMy then hold the centre of the image, not its corner.
                Bmap.SetResolution(.DpiX, .DpiY)
                'Put the picture at the centre of the box
                BMx = 150
                BMy = 150
                .Dispose()
            End With
        Else
            Dim ps As Integer
            If Bmap.Height > Bmap.Width Then
                ' In fit mode the resolution is set so the longer side draws as 300 pixels on a 96
                ' dpi screen, and the shorter side is offset to centre it. For a 600 x 400 image,
                ' ps = 192, the image draws as 300 x 200, and BMy = 150 - 400 * 48 \ 192 = 50.
                ps = 96 * Bmap.Height \ 300
                BMx = 150 - (Bmap.Width * 48 \ ps) : BMy = 0
            Else : ps = 96 * Bmap.Width \ 300
                BMx = 0 : BMy = 150 - (Bmap.Height * 48 \ ps)
            End If
            Bmap.SetResolution(ps, ps)
        End If
    End Sub

    Private Function TestImage(ByVal text As String, ByVal index As Integer)
        'Test existence of Pathname & text & "\Image (" & index & ").jpg"
        text = Pathname & text & "\Image (" & index.ToString & ").jpg"
        Return IO.File.Exists(text)
    End Function

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        MSx = e.X : MSy = e.Y
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If e.Button = MouseButtons.Left And FullSize Then
            'Move the bitmap
            BMx += e.X - MSx : BMy += e.Y - MSy
            MSx = e.X : MSy = e.Y
            PictureBox1.Invalidate()
        End If
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        If ImageExists Then
            If FullSize Then
                ' Full size draws around BMx, BMy as the centre, so dragging moves the centre
                ' point.
                e.Graphics.DrawImage(Bmap, BMx - (Bmap.Width \ 2), BMy - (Bmap.Height \ 2))
            Else
                ' Mono's libgdiplus draws an image at its pixel size whatever its resolution, so the
                ' size that SetResolution gives it is passed on.
                e.Graphics.DrawImage(Bmap, BMx, BMy, Bmap.Width * e.Graphics.DpiX / Bmap.HorizontalResolution, Bmap.Height * e.Graphics.DpiY / Bmap.VerticalResolution)
            End If
        End If
    End Sub

    Private Sub RichTextBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseClick
        With RichTextBox1
            If .Lines.Length = 0 Then Exit Sub
            'Get the line under the mouse position
            SelectedLine = .GetLineFromCharIndex(.GetCharIndexFromPosition(e.Location))
            SelectedSpecies = RichTextBox1.Lines(SelectedLine).Trim(" "c)
            ' Trim gives the bare species name, which is also the folder holding its description
            ' and images.
            .Select(.GetFirstCharIndexFromLine(SelectedLine) + 3, .Lines(SelectedLine).Length - 3)

            'Load the files of the selected species, located in Pathname + SelectedSpecies
            'Load the species description into RichTextBox2
            GetDescription(SelectedSpecies)

            ' Load the first image of the selected species into PictureBox1
            ImageIndex = 1 : FullSize = False
            GetImage(SelectedSpecies, ImageIndex)

            EnablePrevNextButtons()
        End With
    End Sub

    Private Sub RichTextBox1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.SelectionChanged
        With RichTextBox1
            ' Mono raises SelectionChanged on every .Select, even when the selection stays the same.
            ' As on Windows, only a change of selection is handled.
            If .SelectionStart = SelStart And .SelectionLength = SelLength Then Exit Sub
            SelStart = .SelectionStart : SelLength = .SelectionLength
            'Get the selected line
            Try
                SelectedLine = .GetLineFromCharIndex(.SelectionStart)
                SelectedSpecies = RichTextBox1.Lines(SelectedLine).Trim(" "c)
                .Select(.GetFirstCharIndexFromLine(SelectedLine) + 3, .Lines(SelectedLine).Length - 3)

                'Load the files of the selected species, located in Pathname + SelectedSpecies
                'Load the species description into RichTextBox2
                GetDescription(SelectedSpecies)

                ' Load the first image of the selected species into PictureBox1
                ImageIndex = 1 : FullSize = False
                GetImage(SelectedSpecies, ImageIndex)

                EnablePrevNextButtons()
            Catch ex As Exception
            End Try
        End With
    End Sub

    Private Sub SetSelection(ByVal line)
        With RichTextBox1
            'Problem when there are no results in the list, RichtextBox1.lines(0).length => error
            If .Lines.Length = 0 Then Exit Sub
            'Highlight the species name, n.b. the selection always remains in Richtextbox1 even when the focus is elsewhere.
            .Select(.GetFirstCharIndexFromLine(line) + 3, .Lines(line).Length - 3)
            ' The description and image are reloaded only when the selected line changes.
            If line <> SelectedLine Then
                SelectedLine = line
                SelectedSpecies = RichTextBox1.Lines(line).Trim(" "c)
                GetDescription(SelectedSpecies)
                GetImage(SelectedSpecies, ImageIndex)
            End If
            .Focus()
        End With
    End Sub
    Private Sub PreviousButton(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        'Load previous image
        ImageIndex -= 1
        GetImage(SelectedSpecies, ImageIndex)
        EnablePrevNextButtons()
        SetSelection(SelectedLine)
    End Sub
    Private Sub NextButton(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        'Load next image
        ImageIndex += 1
        GetImage(SelectedSpecies, ImageIndex)
        EnablePrevNextButtons()
        SetSelection(SelectedLine)
    End Sub
    Private Sub EnablePrevNextButtons()
        ' Each arrow is enabled only when the neighbouring numbered image file exists.
        Button9.Enabled = TestImage(SelectedSpecies, ImageIndex - 1)
        Button10.Enabled = TestImage(SelectedSpecies, ImageIndex + 1)
        SetSelection(SelectedLine)
    End Sub

    Private Sub ExpandButton(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        'Switch between zoom to fit and full size image
        If FullSize Then     'Zoom to fit
            Button11.BackgroundImage = My.Resources.Resources.Expand
            FullSize = False
        Else                      'Full size
            Button11.BackgroundImage = My.Resources.Resources.Reduce
            BMx = 150 : BMy = 150
            FullSize = True
        End If
        SetResolution()
        SetSelection(SelectedLine)
        PictureBox1.Invalidate()
    End Sub

    Private Sub HelpTopicsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpTopicsToolStripMenuItem.Click
        'Show the help file
        Help.Show()
    End Sub

    Private Sub AboutTaxonomistToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutTaxonomistToolStripMenuItem.Click
        'Display the version
        About.Label3.Text = Version
        About.Show()
    End Sub

End Class
