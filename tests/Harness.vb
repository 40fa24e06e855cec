Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Shows frmMain as the program does (Application.Run), closes each modal dialog it opens and keeps
' its text, and runs the test's steps on the UI thread once the window is up.
Public Class Harness
    ''' <summary>
    ''' Holds one entry per dialog that CloseDialogs closed, in the order it found them, so
    ''' Dialogs(0) is whatever the window opened while starting.
    ''' </summary>
    Public ReadOnly Dialogs As New List(Of String)
    Public Form As frmMain
    Private failure As Exception

    ''' <summary>
    ''' Runs the whole window on its own STA thread, because Windows Forms needs a single-threaded
    ''' apartment, and blocks on Join until the message loop ends. An exception saved on that thread
    ''' is thrown again here, wrapped, so the test fails on its own thread.
    ''' </summary>
    Public Shared Function Run(Optional ByVal steps As Action(Of Harness) = Nothing) As Harness
        Dim h As New Harness
        Dim ui As New Thread(Sub() h.RunOnThisThread(steps))
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If h.failure IsNot Nothing Then Throw New Exception("The UI thread failed.", h.failure)
        Return h
    End Function

    Private Sub RunOnThisThread(ByVal steps As Action(Of Harness))
        ' Application.ThreadException receives exceptions thrown in the UI thread's event
        ' handlers; saving them turns them into a failed run.
        Dim onError As ThreadExceptionEventHandler = Sub(s, e) failure = e.Exception
        ' A Windows Forms timer ticks on the UI thread and keeps ticking inside a modal dialog's
        ' own message loop, so a dialog is closed after about 50 ms instead of blocking the steps
        ' for ever.
        Dim closer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub() CloseDialogs()
        AddHandler Application.ThreadException, onError
        Try
            Form = New frmMain
            ' BeginInvoke posts the steps so they run only after the Shown handlers are done and
            ' the window is up.
            AddHandler Form.Shown, Sub() Form.BeginInvoke(New MethodInvoker(Sub() RunSteps(steps)))
            closer.Start()
            Application.Run(Form)
        Catch ex As Exception
            failure = ex
        Finally
            RemoveHandler Application.ThreadException, onError
            closer.Dispose()
        End Try
    End Sub

    Private Sub RunSteps(ByVal steps As Action(Of Harness))
        Try
            If steps IsNot Nothing Then steps(Me)
        Catch ex As Exception
            failure = ex
        Finally
            ' Ends the message loop whether the steps passed or failed, which lets Application.Run
            ' return and Join in Run finish.
            Application.ExitThread()
        End Try
    End Sub

    Private Sub CloseDialogs()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f Is Form OrElse Not f.Visible Then Continue For
            ' Looks for a private instance field named msgbox_text by reflection. When a form has
            ' it, only that text is kept. Otherwise the entry is the form's name, " (on top)" if
            ' TopMost, then the texts of its direct controls joined by spaces, e.g. "frmAbout (on
            ' top): ...".
            Dim box = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If box IsNot Nothing Then
                Dialogs.Add(box.GetValue(f))
            Else
                Dialogs.Add(f.Name & If(f.TopMost, " (on top): ", ": ") & String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
            End If
            f.Close()
        Next
    End Sub

    Public Function Find(Of T As Control)(ByVal name As String) As T
        ' Searches nested controls too; Single throws when no control, or more than one, has the
        ' name.
        Return Form.Controls.Find(name, True).Single()
    End Function
End Class
