''' <summary>
''' Checks CReset_TOT2 through its buttons and public members. Execute must raise one synchronous
''' write request carrying the array held in the third argument. The Execute button must follow
''' whether the environment has a Communication object, and SetLanguage must change the headline and
''' button texts.
''' </summary>
Public Class CReset_TOT2Tests

    ''' <summary>
    ''' The totalizer function, the preset value, and the arguments that the reset writes.
    ''' </summary>
    Private Shared Function ResetArgs() As IFunctionArgument()
        ' Built anew on each call, so no test sees values that another test changed.
        Return New IFunctionArgument() {New FunctionArgument("TotalizerFunction", 0), New FunctionArgument("PresetValue", 0),
            New FunctionArgument("ResetArguments", New IFunctionArgument() {New FunctionArgument("TOT1_Function", 2)})}
    End Function

    <Fact>
    Public Sub ExecuteRequestsTheWriteOfTheThirdArgumentsValue()
        Dim args() As IFunctionArgument = ResetArgs()
        Dim ctrl As New PBLib.CReset_TOT2(args, New AppEnvironment("en", New DeviceCommunication))
        Dim requests As List(Of ReadWriteRequestedEventArgs) = TestHost.Requests(ctrl)

        Click(ctrl, "btn_Execute")

        Dim request As ReadWriteRequestedEventArgs = Assert.Single(requests)
        Assert.Equal(ReadWriteRequestedEventArgs.ReadWriteModes.WriteSync, request.Mode)
        ' Assert.Same compares references, so the request must carry the nested ResetArguments
        ' array itself rather than a copy.
        Assert.Same(args(2).Value, request.Arguments)
    End Sub

    <Fact>
    Public Sub ExecuteIsEnabledOnlyWithCommunication()
        Dim args() As IFunctionArgument = ResetArgs()
        Dim ctrl As New PBLib.CReset_TOT2(args, New AppEnvironment("en", Nothing))
        Assert.False(ctrl.Controls("btn_Execute").Enabled)

        ' The same arguments, now with a device attached: the button has to follow this
        ' environment, not the constructor's.
        ctrl.UpdateDataToExternalControl(args, New AppEnvironment("en", New DeviceCommunication))

        Assert.True(ctrl.Controls("btn_Execute").Enabled)
    End Sub

    <Fact>
    Public Sub SetLanguageTranslatesHeadlineAndButton()
        Dim ctrl As New PBLib.CReset_TOT2(ResetArgs(), New AppEnvironment("en", Nothing))

        ctrl.SetLanguage("de")

        Assert.Equal("Summenzähler zurücksetzen", ctrl.Controls("lbl_HeadLine").Text)
        Assert.Equal("Ausführen", ctrl.Controls("btn_Execute").Text)
    End Sub

End Class
