Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Runs a program's forms in the test process on one thread kept for them, as a program's UI thread:
''' Mono's WinForms reports a BackgroundWorker's progress to the first UI thread only. Each test's forms
''' are disposed after it, so the next test gets fresh default instances.
''' </summary>
Public Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly pending As New List(Of System.Windows.Forms.Timer)
    Private ReadOnly uiThread As Thread = StartUiThread()

    Private Function StartUiThread() As Thread
        Dim thread As New Thread(Sub()
                                     SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                     For Each item As Action In work.GetConsumingEnumerable()
                                         item()
                                     Next
                                 End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        Return thread
    End Function

    Public Sub OnUiThread(ByVal test As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         test()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         For Each timer As System.Windows.Forms.Timer In pending
                             timer.Dispose()
                         Next
                         pending.Clear()
                         For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                             open.Dispose()
                         Next
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(120000) Then Throw New TimeoutException("the forms did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Once a form of the named class is shown (a dialog or a message box), runs answer on it; the
    ''' caller then opens it.
    ''' </summary>
    Public Sub WhenShown(ByVal formClass As String, ByVal answer As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        pending.Add(timer)
        AddHandler timer.Tick, Sub()
                                   Dim shown As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = formClass AndAlso f.Visible)
                                   If shown IsNot Nothing Then
                                       timer.Stop()
                                       answer(shown)
                                   End If
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Handles the window's messages until the condition holds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > deadline Then Throw New TimeoutException("the condition never held")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub
End Module
