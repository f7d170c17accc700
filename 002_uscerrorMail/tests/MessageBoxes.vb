Imports System.Reflection

''' <summary>
''' Answers the message boxes that an action opens and returns their texts, one a line.
''' </summary>
Public Module MessageBoxes

    ''' <summary>
    ''' While the action waits in a box's modal loop, this WinForms timer ticks on that same loop.
    ''' It finds each visible box by the type name MessageBoxForm, reads its private msgbox_text and
    ''' sets DialogResult, which closes the box with reply. The texts come back in the order the
    ''' boxes were seen, or an empty string if none opened.
    ''' </summary>
    Public Function Answer(ByVal action As Action, Optional ByVal reply As DialogResult = DialogResult.OK) As String
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If box.GetType().Name <> "MessageBoxForm" OrElse Not box.Visible Then Continue For
                                       texts.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                       box.DialogResult = reply
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            ' The timer is disposed even when the action throws, so no later box is answered.
            timer.Dispose()
        End Try
        Return String.Join(Environment.NewLine, texts)
    End Function

End Module
