Imports System.Windows.Forms

''' <summary>
''' Answers the modal windows that a button opens, in turn: "OK" or "Cancel" presses that button, and a
''' path is typed into a file dialog's name box and confirmed with its "Open" or "Save" button.
''' </summary>
Module Dialogs
    Sub Answer(ParamArray steps() As String)
        Dim pending As New Queue(Of String)(steps)
        Dim last As Form = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim top = Application.OpenForms(Application.OpenForms.Count - 1)
                If top Is last OrElse TypeOf top Is Nutzor Then Return
                last = top
                Dim answer = pending.Dequeue()
                If pending.Count = 0 Then timer.Stop()
                Dim all = Controls(top).ToList()
                Dim buttons = all.OfType(Of Button)()
                If answer <> "OK" AndAlso answer <> "Cancel" Then
                    all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = answer
                    buttons.First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                Else
                    buttons.First(Function(b) b.Text = answer).PerformClick()
                End If
            End Sub
        timer.Start()
    End Sub

    Private Function Controls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) Controls(c).Prepend(c))
    End Function
End Module
