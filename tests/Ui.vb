Imports System.Reflection
Imports System.Threading

' The tests share one display and answer dialogs through the shared list of open forms.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as the program does: shown on a thread of its own, with events raised as a
''' user's pointer raises them and modal dialogs answered by the test.
''' </summary>
Module Ui
    Private timer As System.Windows.Forms.Timer

    ''' <summary>Runs the body against a new Form1, shown as the start shows it.</summary>
    Sub WithForm(ByVal body As Action(Of Form1))
        Dim failure As Exception = Nothing
        Dim worker As New Thread(Sub()
                                     Try
                                         Using form As New Form1()
                                             form.Show()
                                             Application.DoEvents()
                                             body(form)
                                         End Using
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                 End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure)
    End Sub

    ''' <summary>Calls a control's protected On... method, which raises its event.</summary>
    Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

    ''' <summary>
    ''' Answers every modal dialog that opens while it is running: types the next reply (a blank
    ''' one once the replies are used up) into its text box, if it has one, and presses OK. The
    ''' list it returns grows by one for each dialog answered. A later call takes over from it.
    ''' </summary>
    Function Answer(ByVal replies As String()) As List(Of String)
        Dim answered As New List(Of String)
        If timer IsNot Nothing Then timer.Dispose()
        timer = New System.Windows.Forms.Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms
                                       If dialog.Modal AndAlso dialog.Visible Then
                                           Dim reply As String = If(answered.Count < replies.Length, replies(answered.Count), "")
                                           For Each box In dialog.Controls.OfType(Of TextBox)()
                                               box.Text = reply
                                           Next
                                           answered.Add(reply)
                                           dialog.DialogResult = DialogResult.OK
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return answered
    End Function
End Module
