Imports System.Threading

' Runs the program's forms in a test as the program does: on an STA thread of their own, where
' its default form instances (Form1, subform2, subform3) are new.
Module Ui
    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim ui As New Thread(Sub()
                                 Try
                                     body()
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' Pumps the messages of the thread until done answers True or a minute has passed.
    Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddMinutes(1)
        Do Until done() OrElse Now > deadline
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return done()
    End Function

    ' Answers the next modal dialog from a Windows Forms Timer, which ticks while it is open.
    Sub Answer(ByVal action As Action(Of Form))
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                   If dialog Is Nothing Then Return
                                   timer.Dispose()
                                   action(dialog)
                               End Sub
        timer.Start()
    End Sub
End Module
