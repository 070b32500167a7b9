''' <summary>
''' Lets the user edit Form1.Matrix, where each entry for a question and a species holds bits 1 to 4
''' marking which of that question's four responses apply. With RadioButton1 checked, ComboBox1
''' picks one species and the grid lists every question as a row; otherwise it picks one question
''' and the grid lists every species, with the four response columns at the right in both cases. A
''' left click or drag sets a cell's bit and a right click or drag clears it, and Copy overwrites
''' the chosen species' column or question's row with the one picked in ComboBox2. Edits set
''' Form1.modified and invalidate PictureBox1, whose Paint handler redraws the grid from the matrix,
''' shifted up by the scroll bar value.
''' </summary>
Public Class EditMatrix

    ''' <summary>
    ''' The species (species mode) or question (question mode) being shown and edited; starting at 1
    ''' shows the first slot on opening.
    ''' </summary>
    Private Snum1 As Integer = 1
    Private Qnum1 As Integer = 1
    ''' <summary>
    ''' Source species and question for Copy; they are not drawn.
    ''' </summary>
    Private Snum2 As Integer = 1
    Private Qnum2 As Integer = 1
    ''' <summary>
    ''' Row height and response column width in pixels, shared by painting and by the mouse hit
    ''' tests so that clicks land on the drawn cells.
    ''' </summary>
    Private Lheight As Integer = 20
    Private Cwidth As Integer = 144

    Private Sub EditMatrix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs each time the window opens. Checked starts False, so the first time this raises
        ' CheckedChanged; the combo boxes are filled here too, so that later openings list the
        ' current questions and species.
        RadioButton1.Checked = True
        PopulateComboBoxes()
        ' Runs after the mode is set, so the range matches the row count of the current mode.
        SetScrollBar()
    End Sub

    ''' <summary>
    ''' Content height is the rows plus a blank header row and a spare row, e.g. 30 questions give
    ''' (30 + 2) * 20 = 640; with a 400-pixel box the scroll value can reach 640 - 400 + 1 = 241.
    ''' When everything fits, Maximum equals LargeChange and the view stays at the top.
    ''' </summary>
    Private Sub SetScrollBar()
        Dim NumVal As Integer
        If RadioButton1.Checked Then
            NumVal = (Form1.NQs + 2) * Lheight
        Else
            NumVal = (Form1.NSs + 2) * Lheight
        End If
        If NumVal > PictureBox1.Height Then
            VScrollBar1.Maximum = NumVal
        Else
            VScrollBar1.Maximum = PictureBox1.Height
        End If
        VScrollBar1.LargeChange = PictureBox1.Height
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If RadioButton1.Checked Then
            ' The combo shows only names, so the selected text is mapped back to its slot number.
            Snum1 = Form1.GetSnumber(ComboBox1.Text)
        Else
            Qnum1 = Form1.GetQnumber(ComboBox1.Text)
        End If
        PictureBox1.Invalidate()
    End Sub
    ''' <summary>
    ''' No redraw here, since the source selection only matters to Copy.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If RadioButton1.Checked Then
            Snum2 = Form1.GetSnumber(ComboBox2.Text)
        Else
            Qnum2 = Form1.GetQnumber(ComboBox2.Text)
        End If
    End Sub
    Private Sub Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If RadioButton1.Checked Then
            Dim I As Integer
            I = Snum1
            Do
                I = I + 1
            Loop While I <= Form1.NSs AndAlso Form1.Species(I).Text = ""
            If I <= Form1.NSs Then
                Snum1 = I
                ComboBox1.Text = Form1.Species(Snum1).Text
            End If
        Else
            Dim I As Integer
            I = Qnum1
            Do
                I = I + 1
            Loop While I <= Form1.NQs AndAlso Form1.Questions(I).Text = ""
            If I <= Form1.NQs Then
                Qnum1 = I
                ComboBox1.Text = Form1.Questions(Qnum1).Text
            End If
        End If
        PictureBox1.Invalidate()
    End Sub

    Private Sub Previous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If RadioButton1.Checked Then
            Dim I As Integer
            I = Snum1
            Do
                I = I - 1
            Loop While I <> 0 AndAlso Form1.Species(I).Text = ""
            If I > 0 Then
                Snum1 = I
                ComboBox1.Text = Form1.Species(Snum1).Text
            End If
        Else
            Dim I As Integer
            I = Qnum1
            Do
                I = I - 1
            Loop While I <> 0 AndAlso Form1.Questions(I).Text = ""
            If I > 0 Then
                Qnum1 = I
                ComboBox1.Text = Form1.Questions(I).Text
            End If
        End If
        PictureBox1.Invalidate()
    End Sub

    Private Sub Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim I As Integer, J As Integer
        ' Species mode copies the whole column of Snum2 into Snum1 for every question; question
        ' mode copies the row of Qnum2 into Qnum1 across every species. With the same item on both
        ' sides nothing changes.
        If RadioButton1.Checked Then
            For I = 1 To Form1.NQs
                Form1.Matrix(I, Snum1) = Form1.Matrix(I, Snum2)
            Next
        Else
            For J = 1 To Form1.NSs
                Form1.Matrix(Qnum1, J) = Form1.Matrix(Qnum2, J)
            Next
        End If
        Form1.modified = True
        PictureBox1.Invalidate()
    End Sub

    Private Sub Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Close()
    End Sub
    Private Sub PopulateComboBoxes()
        Dim I As Integer, J As Integer
        If RadioButton1.Checked Then
            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()
            ' Scans every slot up to NSmax rather than the used count, skipping blank names, and
            ' both lists get the same entries. Clearing first keeps the lists of the two modes
            ' from mixing when the mode switches.
            For I = 1 To Form1.NSmax
                If Form1.Species(I).Text <> "" Then
                    ComboBox1.Items.Add(Form1.Species(I).Text)
                    ComboBox2.Items.Add(Form1.Species(I).Text)
                End If
            Next
            ' Restores each box to its current selection in this mode.
            ComboBox1.Text = Form1.Species(Snum1).Text
            ComboBox2.Text = Form1.Species(Snum2).Text
        Else
            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()
            For J = 1 To Form1.NQmax
                If Form1.Questions(J).Text <> "" Then
                    ComboBox1.Items.Add(Form1.Questions(J).Text)
                    ComboBox2.Items.Add(Form1.Questions(J).Text)
                End If
            Next
            ComboBox1.Text = Form1.Questions(Qnum1).Text
            ComboBox2.Text = Form1.Questions(Qnum2).Text
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown

        Dim J As Integer, I As Integer, SNum As Integer
        With Form1
            If RadioButton1.Checked Then
                ' Row J covers scrolled Y from J * Lheight up to the next row, matching Paint;
                ' e.g. Y = 45 with scroll 0 gives J = 2, and J = 0 is the blank header strip.
                J = (e.Y + VScrollBar1.Value) \ Lheight
                ' Columns are counted from the right edge: with width 700, X = 650 gives 50 \ 144
                ' = 0, so I = 4; X = 500 gives I = 3. Points left of the four columns give I <= 0
                ' and are ignored.
                I = 4 - (PictureBox1.Width - e.X) \ Cwidth
                If J > 0 And J <= .NQs And Snum1 > 0 Then
                    If I > 0 And I < 5 Then
                        If e.Button = Windows.Forms.MouseButtons.Right Then
                            .Matrix(J, Snum1) = .Matrix(J, Snum1) And Not (1 << I)
                        Else
                            .Matrix(J, Snum1) = .Matrix(J, Snum1) Or (1 << I)
                        End If
                        PictureBox1.Invalidate()
                        .modified = True
                    End If
                End If
            Else
                ' In question mode the row picks a species and the edited question stays fixed at
                ' Qnum1.
                SNum = (e.Y + VScrollBar1.Value) \ Lheight
                I = 4 - (PictureBox1.Width - e.X) \ Cwidth
                If SNum > 0 And SNum <= .NSs And Qnum1 > 0 Then
                    If I > 0 And I < 5 Then
                        If e.Button = Windows.Forms.MouseButtons.Right Then
                            .Matrix(Qnum1, SNum) = .Matrix(Qnum1, SNum) And Not (1 << I)
                        Else
                            .Matrix(Qnum1, SNum) = .Matrix(Qnum1, SNum) Or (1 << I)
                        End If
                        PictureBox1.Invalidate()
                        .modified = True
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Dim J As Integer, I As Integer, SNum As Integer

        With Form1
            ' Same hit test as MouseDown, so dragging with a button held paints or clears every
            ' cell the pointer passes over.
            I = 4 - (PictureBox1.Width - e.X) \ Cwidth
            If I > 0 And I < 5 Then
                If RadioButton1.Checked Then
                    J = (e.Y + VScrollBar1.Value) \ Lheight
                    If J > 0 And J <= .NQs And Snum1 > 0 Then
                        Select Case True
                            Case e.Button = Windows.Forms.MouseButtons.Right
                                .Matrix(J, Snum1) = .Matrix(J, Snum1) And Not (1 << I)
                            Case e.Button = Windows.Forms.MouseButtons.Left
                                .Matrix(J, Snum1) = .Matrix(J, Snum1) Or (1 << I)
                        End Select
                    End If
                Else
                    SNum = (e.Y + VScrollBar1.Value) \ Lheight
                    If SNum > 0 And SNum <= .NSs And Qnum1 > 0 Then
                        Select Case True
                            Case e.Button = Windows.Forms.MouseButtons.Right
                                .Matrix(Qnum1, SNum) = .Matrix(Qnum1, SNum) And Not (1 << I)
                            Case e.Button = Windows.Forms.MouseButtons.Left
                                .Matrix(Qnum1, SNum) = .Matrix(Qnum1, SNum) Or (1 << I)
                        End Select
                    End If
                End If
                ' Redraws on any move over the response columns, but marks the data changed only
                ' while the left or right button is down.
                PictureBox1.Invalidate()
                If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then .modified = True
            End If
        End With
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As System.Object, _
                ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint

        Dim YPos As Integer, BoxName As String
        ' A new font is made for each paint and disposed at the end.
        Dim F As New Font("Times New Roman", 12)
        Dim CPos(4) As Integer
        Dim I As Integer
        Dim J As Integer

        With Form1
            ' Columns are laid out leftwards from the right edge, so their hit test in the mouse
            ' handlers needs only the distance from that edge.
            CPos(4) = PictureBox1.Width - Cwidth
            CPos(3) = CPos(4) - Cwidth
            CPos(2) = CPos(3) - Cwidth
            CPos(1) = CPos(2) - Cwidth
            If RadioButton1.Checked Then
                For J = 1 To .NQs
                    ' Row J is drawn at J * Lheight, leaving the band above row 1 empty as a
                    ' header; scrolling moves all rows up by the scroll value.
                    YPos = J * Lheight - VScrollBar1.Value
                    For I = 1 To 4
                        If (.Matrix(J, Snum1) And (1 << I)) Then
                            e.Graphics.FillRectangle(Brushes.LightPink, _
                                         CPos(I), YPos, Cwidth, Lheight)
                        End If
                    Next I
                    e.Graphics.DrawLine(Pens.Blue, 0, YPos, PictureBox1.Width, YPos)
                    BoxName = .Questions(J).Text
                    ' Long question text is cut to 53 characters plus three dots, 56 characters in
                    ' all, so it ends before the response columns.
                    If BoxName.Length > 56 Then BoxName = BoxName.Substring(0, 53) + "..."
                    e.Graphics.DrawString(BoxName, F, Brushes.Black, 10, YPos)
                    For I = 1 To 4
                        ' Each vertical divider spans from the top of row 1 to the bottom of the
                        ' last row.
                        e.Graphics.DrawLine(Pens.Blue, CPos(I), Lheight - VScrollBar1.Value, CPos(I), (.NQs + 1) * Lheight - VScrollBar1.Value)
                        e.Graphics.DrawString(.Questions(J).Responses(I), F, Brushes.Black, CPos(I), YPos)
                    Next
                Next
                ' Bottom edge of the last row, drawn after the branch.
                YPos = (.NQs + 1) * Lheight - VScrollBar1.Value

            Else
                For I = 1 To .NSs
                    YPos = I * Lheight - VScrollBar1.Value
                    For J = 1 To 4
                        If (.Matrix(Qnum1, I) And (1 << J)) Then
                            e.Graphics.FillRectangle(Brushes.LightPink, _
                                         CPos(J), YPos, Cwidth, Lheight)
                        End If
                    Next J
                    e.Graphics.DrawLine(Pens.Blue, 0, YPos, PictureBox1.Width, YPos)
                    BoxName = .Species(I).Text
                    ' Species names are cut shorter, to 47 characters plus dots.
                    If BoxName.Length > 50 Then BoxName = BoxName.Substring(0, 47) + "..."
                    e.Graphics.DrawString(BoxName, F, Brushes.Black, 10, YPos)
                    For J = 1 To 4
                        e.Graphics.DrawLine(Pens.Blue, CPos(J), Lheight - VScrollBar1.Value, CPos(J), (.NSs + 1) * Lheight - VScrollBar1.Value)
                        ' In question mode every row shows the response labels of the one selected
                        ' question.
                        e.Graphics.DrawString(.Questions(Qnum1).Responses(J), F, Brushes.Black, CPos(J), YPos)
                    Next
                Next
                YPos = (.NSs + 1) * Lheight - VScrollBar1.Value
            End If
            e.Graphics.DrawLine(Pens.Blue, 0, YPos, PictureBox1.Width, YPos)
        End With
        F.Dispose()
    End Sub

    Private Sub VScrollBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VScrollBar1.ValueChanged
        PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' Snum1 and Qnum1 are kept apart, so switching modes and back returns to the earlier
    ''' selection.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            Me.Label1.Text = "Species :"
            Me.Label2.Text = "Species :"
        Else
            Me.Label1.Text = "Question :"
            Me.Label2.Text = "Question :"
        End If
        ' The combo lists, scroll range and grid all depend on the mode, so all three are rebuilt.
        PopulateComboBoxes()
        SetScrollBar()
        PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' One notch of the wheel (a Delta of 120) scrolls three rows, kept within the values that
    ''' the scroll bar itself can reach.
    ''' </summary>
    Private Sub EditMatrix_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' The upper clamp is the largest value the bar itself allows: with Maximum 640 and
        ' LargeChange 400 the value stays within 0 to 241.
        VScrollBar1.Value = Math.Max(0, Math.Min(VScrollBar1.Maximum - VScrollBar1.LargeChange + 1, VScrollBar1.Value - (e.Delta \ 40) * Lheight))
    End Sub

    ''' <summary>
    ''' Under Mono the wheel goes to the focused control, and a focused combo box would change its
    ''' entry as well. With the pointer on the grid, the scroll bar takes the focus instead, and
    ''' the wheel only scrolls.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        VScrollBar1.Focus()
    End Sub

    Private Sub PictureBox1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseWheel
        ' Passes wheel events over the grid to the form's handler, so both scroll by the same
        ' amount.
        EditMatrix_MouseWheel(sender, e)
    End Sub
End Class
