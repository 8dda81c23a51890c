Imports System.Reflection

''' <summary>Test helper: answers the modal windows that the code under test opens on this thread.</summary>
Public Module Dialogs
    ''' <summary>The texts of the message boxes answered so far.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>Runs action; every modal window that opens meanwhile is handed to answer (when given and it
    ''' returns True, it has dealt with it), else a message box is closed with boxAnswer and its text kept,
    ''' and any other window is closed with Cancel.</summary>
    Public Sub RunDialogs(action As Action, Optional answer As Func(Of Form, Boolean) = Nothing, Optional boxAnswer As DialogResult = DialogResult.OK)
        Messages.Clear()
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick,
            Sub(s, e)
                Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If top Is Nothing OrElse (answer IsNot Nothing AndAlso answer(top)) Then Return
                If top.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" Then
                    Messages.Add(CStr(top.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(top)))
                    top.DialogResult = boxAnswer
                Else
                    top.DialogResult = DialogResult.Cancel
                End If
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
    End Sub
End Module
