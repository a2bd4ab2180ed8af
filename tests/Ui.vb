Imports System.Collections.Concurrent
Imports System.Threading

' Runs the program's forms on one UI thread, as the program does, and answers its dialogs: message
' boxes are recorded in Messages and answered with the next of MessageAnswers (else the first
' button), other dialogs with the actions queued by Answer, in order.
Public Module Ui
    ''' <summary>
    ''' Each message box is recorded as its caption, a colon and its text, in the order shown.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly MessageAnswers As New Queue(Of DialogResult)
    ''' <summary>
    ''' Only the first entry is ever matched, so dialogs must appear in the queued order.
    ''' </summary>
    Private ReadOnly Answers As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly Work As New BlockingCollection(Of Action)
    ''' <summary>
    ''' Started once and kept across tests, so every form runs on the same STA thread.
    ''' </summary>
    Private UiThread As Thread
    ''' <summary>
    ''' Holds the first exception from the steps or a dialog action, which is rethrown on the test
    ''' thread.
    ''' </summary>
    Private Failure As Exception

    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        Answers.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) act(DirectCast(f, T))))
    End Sub

    Public Sub OnUi(ByVal body As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      For Each a In Work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub) With {.IsBackground = True}
            ' Windows Forms dialogs need a single-threaded apartment.
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Failure = Nothing
        Dim done As New ManualResetEventSlim
        Work.Add(Sub()
                     ' Created on the UI thread, so it ticks every 50 ms even inside a modal loop;
                     ' this is how dialogs opened by body get answered.
                     Dim responder As New System.Windows.Forms.Timer With {.Interval = 50}
                     AddHandler responder.Tick, AddressOf Respond
                     responder.Start()
                     Try
                         body()
                     Catch ex As Exception
                         If Failure Is Nothing Then Failure = ex
                     Finally
                         ' Disposed so that no responder survives into the next call.
                         responder.Dispose()
                         done.Set()
                     End Try
                 End Sub)
        ' After a timeout, body may still be running on the UI thread.
        If Not done.Wait(TimeSpan.FromSeconds(120)) Then Throw New TimeoutException("UI did not finish")
        ' Leftover answers are counted, then cleared, so none of them leak into the next test.
        Dim left As Integer = Answers.Count
        Answers.Clear()
        MessageAnswers.Clear()
        ' Rethrown with its original stack trace. A failure is reported ahead of unused answers.
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
        Assert.True(left = 0, left & " dialog answers were not used")
    End Sub

    Private Sub Respond(ByVal sender As Object, ByVal e As EventArgs)
        ' A form under a modal dialog is disabled, so the last visible, enabled open form is the
        ' dialog now waiting.
        Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Enabled)
        If top Is Nothing Then Return
        ' The message box form is recognised by its type name, and its text is read from a private
        ' field.
        If top.GetType().Name = "MessageBoxForm" Then
            Messages.Add(top.Text & ":" & CStr(top.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(top)))
            ' Without a queued answer, a box with a Yes button gets Yes and any other box gets OK.
            ' For example, a send confirmation is accepted and an error box is dismissed.
            top.DialogResult = If(MessageAnswers.Count > 0, MessageAnswers.Dequeue(), If(top.Controls.OfType(Of Button).Any(Function(b) b.DialogResult = DialogResult.Yes), DialogResult.Yes, DialogResult.OK))
        ElseIf Answers.Count > 0 AndAlso Answers(0).Key Is top.GetType() Then
            Dim act As Action(Of Form) = Answers(0).Value
            ' Removed before running, so the next tick cannot hand out the same action twice.
            Answers.RemoveAt(0)
            ' Run outside the tick, so that the timer answers the dialogs that act opens.
            top.BeginInvoke(New MethodInvoker(Sub()
                                                  Try
                                                      act(top)
                                                  Catch ex As Exception
                                                      If Failure Is Nothing Then Failure = ex
                                                      ' Closing the dialog ends its modal call, so a
                                                      ' failing action does not stall the test.
                                                      top.Close()
                                                  End Try
                                              End Sub))
        End If
    End Sub

    ' Starts the program as its start does, runs steps on the main window once it is shown, then
    ' closes it. Without an answer queued for it, the licence dialog is answered as a trial user.
    Public Sub RunProgram(ByVal steps As Action(Of frmMain))
        OnUi(Sub()
                 ' A licence answer queued by the test wins. Otherwise the trial answer goes
                 ' first, so it is matched before any later dialog.
                 If Not Answers.Any(Function(a) a.Key Is GetType(frmKaniPass)) Then
                     Answers.Insert(0, New KeyValuePair(Of Type, Action(Of Form))(GetType(frmKaniPass), Sub(f) DirectCast(f, frmKaniPass).cmdTrial.PerformClick()))
                 End If
                 Dim started As Boolean = False
                 Dim shown As frmMain = Nothing
                 Dim starter As New System.Windows.Forms.Timer With {.Interval = 50}
                 AddHandler starter.Tick, Sub()
                                              Dim main As frmMain = Application.OpenForms.OfType(Of frmMain).FirstOrDefault()
                                              ' Tag marks a main window that is already watched,
                                              ' so Shown is subscribed only once.
                                              If main Is Nothing OrElse main.Tag IsNot Nothing Then Return
                                              main.Tag = "watched"
                                              AddHandler main.Shown, Sub() shown = main
                                          End Sub
                 AddHandler starter.Tick, Sub()
                                              Dim main As frmMain = shown
                                              ' Waits until the main window has been shown and no
                                              ' other form, such as the licence dialog, is open.
                                              If started OrElse main Is Nothing OrElse Application.OpenForms.Count > 1 Then Return
                                              ' Set before steps runs, because modal dialogs
                                              ' inside steps pump messages and let this timer tick
                                              ' again.
                                              started = True
                                              Try
                                                  steps(main)
                                              Catch ex As Exception
                                                  If Failure Is Nothing Then Failure = ex
                                              End Try
                                              ' Closing the main window ends the message loop that
                                              ' Run below started.
                                              main.Close()
                                          End Sub
                 starter.Start()
                 ' Blocks until the main window closes.
                 Call New ORCA_Yoyaku_Mail.My.MyApplication().Run(New String() {})
                 starter.Dispose()
                 ' Fails when the program ended without showing the main window.
                 Assert.True(started, "the main window was not shown")
             End Sub)
    End Sub
End Module
