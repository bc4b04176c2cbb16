''' <summary>
''' Checks CReset_TOT with arguments in groups of three, one CCtrlResetTot row per group, each row
''' found by the function ID in its lbl_Name label. A row's button must raise exactly one
''' synchronous write request: Reset writes the function set to its second code, and Preset writes
''' the preset value and then the function set to its third code.
''' </summary>
Public Class CReset_TOTTests

    ''' <summary>
    ''' Per totalizer: its function, the function's codes for Totalize, Reset and Preset, and its
    ''' preset value. Totalizer n has the codes n1, n2 and n3.
    ''' </summary>
    Private Shared Function TotArgs(ByVal a_count As Integer) As IFunctionArgument()
        Dim args As New List(Of IFunctionArgument)
        For idx As Integer = 1 To a_count
            args.Add(New FunctionArgument("TOT" & idx & "_Function", 0))
            ' Gives codes 11, 12 and 13 to TOT1 and 21, 22 and 23 to TOT2, so a written code shows
            ' both the totalizer and the action.
            args.Add(New FunctionArgument("TOT" & idx & "_FunctionValues", New Integer() {idx * 10 + 1, idx * 10 + 2, idx * 10 + 3}))
            args.Add(New FunctionArgument("TOT" & idx & "_PresetValue", 0))
        Next
        Return args.ToArray()
    End Function

    Private Shared Function Online() As IAppEnvironment
        Return New AppEnvironment("en", New DeviceCommunication)
    End Function

    Private Shared Function Row(ByVal a_tot As PBLib.CReset_TOT, ByVal a_strID As String) As Control
        ' Single throws unless exactly one row shows the ID, so a missing or doubled row fails the
        ' test.
        Return a_tot.Controls.OfType(Of PBLib.CCtrlResetTot)().Single(Function(r) r.Controls("lbl_Name").Text = a_strID)
    End Function

    Private Shared Function Headline(ByVal a_tot As PBLib.CReset_TOT) As String
        Return a_tot.Controls("pnl_HeadLine").Controls("lbl_Headline").Text
    End Function

    <Fact>
    Public Sub BuildsOneRowPerGroupOfThreeArguments()
        Dim tot As New PBLib.CReset_TOT(TotArgs(2), Online())

        Assert.Equal(2, tot.Controls.OfType(Of PBLib.CCtrlResetTot)().Count())
        Assert.NotNull(Row(tot, "TOT1_Function"))
        Assert.NotNull(Row(tot, "TOT2_Function"))
        Assert.Equal("Totalizer", Headline(tot))
        ' Four arguments leave an incomplete group, which the constructor must reject.
        Assert.Throws(Of ArgumentException)(Function() New PBLib.CReset_TOT(TotArgs(2).Take(4).ToArray(), Online()))
    End Sub

    <Fact>
    Public Sub ResetWritesTheRowsFunctionWithItsResetCode()
        Dim args() As IFunctionArgument = TotArgs(2)
        Dim tot As New PBLib.CReset_TOT(args, Online())
        Dim requests As List(Of ReadWriteRequestedEventArgs) = TestHost.Requests(tot)

        Click(Row(tot, "TOT2_Function"), "btn_Reset")

        Dim request As ReadWriteRequestedEventArgs = Assert.Single(requests)
        Assert.Equal(ReadWriteRequestedEventArgs.ReadWriteModes.WriteSync, request.Mode)
        ' args(3) is TOT2_Function. Reset is eResetAction 1, so the row takes index 1 of {21, 22,
        ' 23}, which is 22, and writes only that argument.
        Assert.Same(args(3), Assert.Single(request.Arguments))
        Assert.Equal(22, args(3).Value)
    End Sub

    <Fact>
    Public Sub PresetWritesThePresetValueThenTheFunction()
        Dim args() As IFunctionArgument = TotArgs(2)
        Dim tot As New PBLib.CReset_TOT(args, Online())
        Dim requests As List(Of ReadWriteRequestedEventArgs) = TestHost.Requests(tot)
        Dim first As Control = Row(tot, "TOT1_Function")

        first.Controls("txt_PresetValue").Text = "1500"
        Click(first, "btn_Preset")

        ' The preset value args(2) must come before the function args(0), which takes Preset's
        ' code 13. The typed text is kept as the string "1500".
        Assert.Equal(New IFunctionArgument() {args(2), args(0)}, Assert.Single(requests).Arguments)
        Assert.Equal("1500", args(2).Value)
        Assert.Equal(13, args(0).Value)
    End Sub

    <Fact>
    Public Sub UpdateDataRefreshesTheRows()
        Dim tot As New PBLib.CReset_TOT(TotArgs(1), Online())
        Dim args() As IFunctionArgument = TotArgs(1)
        args(2).Value = 42
        Assert.True(Row(tot, "TOT1_Function").Controls("btn_Reset").Enabled)

        ' These are new argument objects with preset 42 and no device, so the row must show 42 and
        ' disable all three buttons.
        tot.UpdateDataToExternalControl(args, New AppEnvironment("en", Nothing))

        Dim updated As Control = Row(tot, "TOT1_Function")
        Assert.Equal("42", updated.Controls("txt_PresetValue").Text)
        Assert.False(updated.Controls("btn_Totalize").Enabled)
        Assert.False(updated.Controls("btn_Reset").Enabled)
        Assert.False(updated.Controls("btn_Preset").Enabled)
    End Sub

    <Fact>
    Public Sub SetLanguageTranslatesHeadlineAndRows()
        Dim tot As New PBLib.CReset_TOT(TotArgs(1), Online())

        tot.SetLanguage("de")

        Assert.Equal("Summenzähler", Headline(tot))
        Assert.Equal("Zurücksetzen", Row(tot, "TOT1_Function").Controls("btn_Reset").Text)
    End Sub

End Class
