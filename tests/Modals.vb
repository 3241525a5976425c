Imports System.Reflection

''' <summary>
''' The message boxes and file dialogs are modal. A timer started before the action fires inside
''' their loop: it records each message box's text and closes the box, and it types fileName into
''' a file dialog and confirms it.
''' </summary>
Module Modals

    Function Answer(ByVal action As Action, Optional ByVal fileName As String = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In New ArrayList(Application.OpenForms)
                    If dialog.GetType().Name = "MessageBoxForm" Then
                        messages.Add(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog))
                        dialog.Close()
                    ElseIf dialog.GetType().Name = "DialogForm" Then
                        dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return messages
    End Function

End Module
