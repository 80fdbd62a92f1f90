Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program's forms on one thread with a message loop, as the program does, and answers the
''' message boxes they raise: with the next queued answer, else with the box's first button.
''' </summary>
Public Module Ui
    ''' <summary>Put before the text of a box that was shown from another thread than the forms'.</summary>
    Public Const OffThread As String = "(off the forms' thread) "
    Private marshal As Control
    Private ReadOnly answers As New Queue(Of String)
    Private ReadOnly boxes As New List(Of String)

    Private Sub Start()
        If marshal IsNot Nothing Then Return
        Dim ready As New ManualResetEventSlim()
        Dim loopThread As New Thread(Sub()
                                         Dim control As New Control()
                                         control.CreateControl()
                                         Dim timer As New Windows.Forms.Timer With {.Interval = 100}
                                         AddHandler timer.Tick, AddressOf AnswerBoxes
                                         timer.Start()
                                         marshal = control
                                         ready.Set()
                                         Application.Run()
                                     End Sub)
        loopThread.SetApartmentState(ApartmentState.STA)
        loopThread.IsBackground = True
        loopThread.Start()
        If Not ready.Wait(TimeSpan.FromSeconds(30)) Then Throw New TimeoutException("the forms' thread did not start")
    End Sub

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        Dim children = parent.Controls.Cast(Of Control)()
        Return children.Concat(children.SelectMany(Function(c) AllControls(c)))
    End Function

    Private Sub AnswerBoxes(sender As Object, e As EventArgs)
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' A colour dialog keeps the colour it was given; an unhandled exception's dialog goes on, so
        ' the test fails on its own check instead of waiting.
        For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) (f.GetType().Name = "DialogForm" OrElse f.GetType().Name = "ThreadExceptionDialog") AndAlso f.Visible).ToList()
            AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = "Continue").PerformClick()
        Next
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible).ToList()
            Dim buttons = CType(box.GetType().GetField("buttons", flags).GetValue(box), Button())
            If buttons Is Nothing OrElse buttons(0) Is Nothing Then Continue For
            Dim wanted As String = Nothing
            SyncLock answers
                If answers.Count > 0 Then wanted = answers.Dequeue()
            End SyncLock
            Dim button = buttons.First(Function(b) b IsNot Nothing AndAlso (wanted Is Nothing OrElse b.Text.Replace("&", "") = wanted))
            SyncLock boxes
                boxes.Add(If(box.InvokeRequired, OffThread, "") & CStr(box.GetType().GetField("msgbox_text", flags).GetValue(box)))
            End SyncLock
            button.PerformClick()
        Next
    End Sub

    ''' <summary>Runs action on the forms' thread and hands on what it throws.</summary>
    Public Sub Run(action As Action)
        Start()
        Dim failure As Exception = Nothing
        marshal.Invoke(New MethodInvoker(Sub()
                                             Try
                                                 action()
                                             Catch ex As Exception
                                                 failure = ex
                                             End Try
                                         End Sub))
        If failure IsNot Nothing Then Throw New InvalidOperationException(failure.Message, failure)
    End Sub

    ''' <summary>Starts action on the forms' thread without waiting, for one that opens a modal dialog.</summary>
    Public Sub Begin(action As Action)
        Start()
        marshal.BeginInvoke(action)
    End Sub

    Public Function Run(Of T)(getter As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = getter())
        Return result
    End Function

    ''' <summary>Waits, with the forms' thread free, until condition holds on it.</summary>
    Public Sub WaitUntil(condition As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim deadline = Date.Now.AddSeconds(seconds)
        While Not Run(condition)
            If Date.Now > deadline Then Throw New TimeoutException("condition not met in " & seconds & " s")
            Thread.Sleep(100)
        End While
    End Sub

    ''' <summary>Queues the buttons to press on the next message boxes, in order.</summary>
    Public Sub Answer(ParamArray buttonTexts As String())
        SyncLock answers
            For Each buttonText In buttonTexts
                answers.Enqueue(buttonText)
            Next
        End SyncLock
    End Sub

    ''' <summary>Returns the texts of the boxes answered since the last call.</summary>
    Public Function TakeBoxes() As List(Of String)
        SyncLock boxes
            Dim taken = boxes.ToList()
            boxes.Clear()
            Return taken
        End SyncLock
    End Function
End Module
