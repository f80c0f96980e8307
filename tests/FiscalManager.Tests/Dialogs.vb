Imports System.Reflection

''' <summary>Drives what the user does with the mouse: clicks and the dialogs that open.</summary>
Module Dialogs

    ''' <summary>Raises Click as a mouse click does, also on labels, which have no PerformClick.</summary>
    Sub Click(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks, on the dialog's own thread, the button of a dialog that bears this text.</summary>
    Sub Press(dialog As Form, text As String)
        Dim button = AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text)
        dialog.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
    End Sub

    Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' Does what the user does, then runs the message loop until the condition holds, giving
    ''' every form that is open, the modal dialogs included, to the answer each 200 ms.
    ''' </summary>
    Sub Answering(answer As Action(Of Form), userAction As Action, condition As Func(Of Boolean), seconds As Integer)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub() Array.ForEach(Application.OpenForms.Cast(Of Form).ToArray(), answer)
        timer.Start()
        Try
            userAction()
            WaitUntil(condition, seconds)
        Finally
            timer.Dispose()
        End Try
    End Sub

    ''' <summary>Picks a day in the calendar that a click on the label opens.</summary>
    Sub PickDate(label As Label, day As Date)
        Answering(
            Sub(form)
                Dim calendar = TryCast(form, Fiscal_Manager.FormDate)
                If calendar Is Nothing OrElse Not calendar.PnlDate.Visible Then Exit Sub
                calendar.Calendar.SetDate(day)
                calendar.Close()
            End Sub, Sub() Click(label), Function() Not Application.OpenForms.OfType(Of Fiscal_Manager.FormDate).Any(), 10)
    End Sub
End Module
