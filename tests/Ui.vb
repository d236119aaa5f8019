Imports System.Threading
Imports Forms = ProLoad.My.MyProject.MyForms

' Runs the program's forms in a test as the program does: its main window, Form1, shown on an STA
' thread of its own, where the default form instances (Form1, subform2, subform3) are new, and
' started from another folder than its own, as by the README's command.
Module Ui
    Sub Run(ByVal body As Action(Of Forms))
        Environment.CurrentDirectory = Media.Folder
        Dim failure As Exception = Nothing
        Dim ui As New Thread(Sub()
                                 Dim forms As Forms = Global.ProLoad.My.MyProject.Forms
                                 Try
                                     forms.Form1.Show()
                                     body(forms)
                                 Catch ex As Exception
                                     failure = ex
                                 Finally
                                     forms.Form1.Close()
                                 End Try
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' Pumps the messages of the thread until done answers True or the seconds have passed.
    Function WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 60) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > deadline
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return done()
    End Function

    ' Answers the next modal dialog, on its own thread, from a Windows Forms Timer that ticks
    ' while it is open.
    Sub Answer(ByVal action As Action(Of Form))
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                   If dialog Is Nothing Then Return
                                   timer.Dispose()
                                   dialog.Invoke(action, dialog)
                               End Sub
        timer.Start()
    End Sub

    ' Closes the next modal dialog; the function answers True once it is closed.
    Function CloseNext() As Func(Of Boolean)
        Dim closed As Boolean = False
        Answer(Sub(box)
                   box.Close()
                   closed = True
               End Sub)
        Return Function() closed
    End Function

    ' Answers a file dialog: the file name typed, then the button with the given text.
    Sub Choose(ByVal file As String, ByVal button As String)
        Answer(Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
               End Sub)
    End Sub
End Module
