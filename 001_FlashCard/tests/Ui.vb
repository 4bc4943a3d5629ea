Imports System.Threading

''' <summary>
''' Runs a program's forms in the test process: each test gets a thread of its own, as a program's UI
''' thread, and so fresh default form instances.
''' </summary>
Public Module Ui
    Public Sub OnUiThread(ByVal work As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(Sub()
                                     Try
                                         work()
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             open.Dispose()
                                         Next
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        If Not thread.Join(120000) Then Throw New TimeoutException("the forms did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Once a form of the named class is shown (a dialog or a message box), runs answer on it; the
    ''' caller then opens it.
    ''' </summary>
    Public Sub WhenShown(ByVal formClass As String, ByVal answer As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim shown As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = formClass AndAlso f.Visible)
                                   If shown IsNot Nothing Then
                                       timer.Dispose()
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
