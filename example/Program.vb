''' <summary>
''' Host example: does the DTM's part for PBLib's two controls and no more. Arguments: the language
''' (en when none) and "offline" for no connected device.
''' </summary>
Module Program

    <STAThread>
    Sub Main(ByVal a_cmd() As String)
        Dim strLanguage As String = If(a_cmd.Length > 0, a_cmd(0), "en")
        Dim device As DeviceCommunication = If(a_cmd.Length > 1 AndAlso a_cmd(1) = "offline", Nothing, New DeviceCommunication)
        Dim env As New AppEnvironment(strLanguage, device)

        ' Per totalizer: its function, the function's codes for Totalize, Reset and Preset, and its preset value.
        Dim totArgs() As IFunctionArgument = {
            New FunctionArgument("TOT1_Function", 0), New FunctionArgument("TOT1_FunctionValues", New Integer() {0, 1, 2}), New FunctionArgument("TOT1_PresetValue", 0),
            New FunctionArgument("TOT2_Function", 0), New FunctionArgument("TOT2_FunctionValues", New Integer() {0, 1, 2}), New FunctionArgument("TOT2_PresetValue", 0)}
        ' The totalizer function, the preset value, and the arguments that the reset writes.
        Dim resetArgs() As IFunctionArgument = {
            New FunctionArgument("TotalizerFunction", 1), New FunctionArgument("PresetValue", 0),
            New FunctionArgument("ResetArguments", New IFunctionArgument() {New FunctionArgument("TOT1_Function", 1)})}

        Dim controls() As IExternGUIControl2 = {New PBLib.CReset_TOT(totArgs, env), New PBLib.CReset_TOT2(resetArgs, env)}
        Dim args()() As IFunctionArgument = {totArgs, resetArgs}
        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        For Each ctrl As IExternGUIControl2 In controls
            Dim page As New TabPage(ctrl.GetType().Name)
            ctrl.ExternControl.Dock = DockStyle.Fill
            page.Controls.Add(ctrl.ExternControl)
            tabs.TabPages.Add(page)
            AddHandler ctrl.ReadWriteRequestedEvent,
                Sub(sender, e)
                    For Each arg As IFunctionArgument In e.Arguments
                        device.Write(arg)
                    Next
                    For idx As Integer = 0 To controls.Length - 1
                        controls(idx).UpdateDataToExternalControl(args(idx), env)
                    Next
                End Sub
        Next

        Dim window As New Form With {.Text = "PBLib", .ClientSize = New Drawing.Size(600, 400)}
        window.Controls.Add(tabs)
        AddHandler window.FormClosing, Sub(sender, e) e.Cancel = Array.ConvertAll(controls, Function(c) c.Close()).Contains(False)
        Application.Run(window)
    End Sub

End Module
