Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test body on one thread, which owns Form1's default instance and the windows that
''' reach it, and answers the windows, file dialogs and message boxes that a body opens.
''' </summary>
Module UI
    Private ReadOnly Work As New Collections.Concurrent.BlockingCollection(Of Action)
    Private Worker As Threading.Thread
    Private Failure As Exception
    ''' <summary>The taxonomy name that the main window showed once it had loaded.</summary>
    Public NameAtStart As String

    Public ReadOnly Property Forms As Global.Taxonomist.My.MyProject.MyForms
        Get
            Return Global.Taxonomist.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property Main As Global.Taxonomist.Form1
        Get
            Return Forms.Form1
        End Get
    End Property

    Public Sub Run(ByVal body As Action)
        SyncLock Work
            If Worker Is Nothing Then
                Worker = New Threading.Thread(Sub()
                                                  For Each item In Work.GetConsumingEnumerable()
                                                      item()
                                                  Next
                                              End Sub)
                Worker.IsBackground = True
                Worker.SetApartmentState(Threading.ApartmentState.STA)
                Worker.Start()
            End If
        End SyncLock
        Dim done As New Threading.ManualResetEvent(False)
        Failure = Nothing
        Work.Add(Sub()
                     Try
                         If NameAtStart Is Nothing Then
                             Main.Show()
                             NameAtStart = Main.Label5.Text
                         End If
                         body()
                     Catch ex As Exception
                         Failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        done.WaitOne()
        If Failure IsNot Nothing Then Throw New Exception(Failure.ToString(), Failure)
    End Sub

    ''' <summary>
    ''' Acts once on the next open window whose type name is kind, from a Timer, as a user would
    ''' while ShowDialog or MsgBox waits.
    ''' </summary>
    Public Sub Answer(ByVal kind As String, ByVal act As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.GetType().Name = kind AndAlso f.Visible Then
                                           timer.Stop()
                                           Try
                                               act(f)
                                           Catch ex As Exception
                                               Failure = ex
                                               f.Close()
                                           End Try
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers the next message box with the button named, and returns its text through message.</summary>
    Public Sub AnswerMessage(ByVal button As String, ByVal message As Action(Of String))
        Answer("MessageBoxForm", Sub(f)
                                     message(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                     Press(f, button)
                                 End Sub)
    End Sub

    ''' <summary>Answers the next file dialog with path.</summary>
    Public Sub AnswerFile(ByVal path As String)
        Answer("DialogForm", Sub(f)
                                 Find(Of ComboBox)(f, Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                                 Press(f, "Open", "Save")
                             End Sub)
    End Sub

    Public Sub Press(ByVal f As Control, ByVal ParamArray names() As String)
        Find(Of Button)(f, Function(b) names.Contains(b.Text.Replace("&", ""))).PerformClick()
    End Sub

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal test As Func(Of T, Boolean)) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso test(CType(c, T)) Then Return CType(c, T)
            Dim inner As T = Find(c, test)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>Raises a mouse event on a control as the pointer would, e.g. "OnMouseDown".</summary>
    Public Sub Mouse(ByVal target As Control, ByVal handler As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>Turns the wheel as Mono does: the focused control takes it and passes it on to the window.</summary>
    Public Sub Wheel(ByVal window As Form, ByVal delta As Integer)
        Dim focused As Control = If(window.ActiveControl, window)
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(focused, {Message.Create(focused.Handle, &H20A, New IntPtr(delta << 16), IntPtr.Zero)})
    End Sub
End Module
