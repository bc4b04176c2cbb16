''' <summary>
''' The host's part that the tests need: catching a control's write requests and clicking its buttons.
''' </summary>
Module TestHost

    Function Requests(ByVal a_ctrl As IExternGUIControl2) As List(Of ReadWriteRequestedEventArgs)
        Dim list As New List(Of ReadWriteRequestedEventArgs)
        AddHandler a_ctrl.ReadWriteRequestedEvent, Sub(sender, e) list.Add(e)
        Return list
    End Function

    Sub Click(ByVal a_parent As Control, ByVal a_strButton As String)
        DirectCast(a_parent.Controls(a_strButton), Button).PerformClick()
    End Sub

End Module
