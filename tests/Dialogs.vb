Imports System.Windows.Forms

''' <summary>
''' Answers the modal windows that a button opens, in turn: "OK" or "Cancel" presses that button, and a
''' path is typed into a file dialog's name box and confirmed with its "Open" or "Save" button. A button is
''' pressed after the timer's tick, so that a window it opens is answered too. The steps that no window
''' took are left in the queue it returns.
''' </summary>
Module Dialogs
    Function Answer(ParamArray steps() As String) As Queue(Of String)
        Dim pending As New Queue(Of String)(steps)
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim top = Application.OpenForms(Application.OpenForms.Count - 1)
                If TypeOf top Is Nutzor OrElse Not answered.Add(top) Then Return
                Dim reply = pending.Dequeue()
                If pending.Count = 0 Then timer.Stop()
                Dim all = Controls(top).ToList()
                Dim buttons = all.OfType(Of Button)()
                Dim names = {reply}
                If reply <> "OK" AndAlso reply <> "Cancel" Then
                    all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = reply
                    names = {"Open", "Save"}
                End If
                top.BeginInvoke(New Action(AddressOf buttons.First(Function(b) names.Contains(b.Text)).PerformClick))
            End Sub
        timer.Start()
        Return pending
    End Function

    Private Function Controls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) Controls(c).Prepend(c))
    End Function
End Module
