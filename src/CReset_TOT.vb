' Builds a totalizer reset page from a flat list of function arguments that come in groups of
' three: function, function values and preset value. The constructor that takes arguments checks
' that the list splits into whole groups, colors the page and creates one CCtrlResetTot per group.
' It then translates the page. Each child control reports a reset request through ResetEvent, and
' that handler turns the request into a device write. When the base class finishes an external
' data update, every child gets its slice of the current arguments again.
Imports JALDETO.GUI

<CLSCompliant(False)> _
Public Class CReset_TOT
    Inherits CJaldetoAuxPrivateGUIComm

    Private m_ResetCtrls() As CCtrlResetTot

    Private Const TOT_GROUP_LEN As Integer = 3
    Private Const TOT_FUNC As Integer = 0
    Private Const TOT_FUNC_VALUES As Integer = 1
    Private Const TOT_PRESET_VALUE As Integer = 2

    Public Sub New()
        ReDim m_ResetCtrls(-1)
        InitializeComponent()

    End Sub

    Public Sub New(ByVal a_args() As MIDETRA.DTM.PrivateFunctions.IFunctionArgument, ByVal a_env As MIDETRA.DTM.PrivateFunctions.IAppEnvironment)
        MyBase.New(a_args, a_env)
        ReDim m_ResetCtrls(-1)
        InitializeComponent()
        MyInitialize()

    End Sub

    Private Sub MyInitialize()


        ' The PBLib dictionary is registered before the translation runs, so its entries are
        ' available to GetEntry in SetLanguage and in the child controls.
        Me.Translator.AddDictionaryFile("PBLib")
        Me.Translator.RunTranslation(Me.AppEnvironment.Language)

        ' For example, 6 arguments pass this check and 7 are rejected, so the slicing in CreateGUI
        ' and in the update handler never indexes past the end.
        If FunctionArguments.Length Mod TOT_GROUP_LEN > 0 Then
            Throw New ArgumentException("Ivalid amount of arguments are passed to this method.")
        End If

        'Set Layout
        Me.SetJaldetoStyleGuideColors()

        'Create the GUI to fit the arguments
        Me.CreateGUI()

        'Set language to current language
        SetLanguage(Me.AppEnvironment.Language)
    End Sub

    Private Sub SetJaldetoStyleGuideColors()
        Me.BackColor = CStyleGuideColors.COLOR_BACKGROUND
        Me.pnl_HeadLine.BackColor = CStyleGuideColors.COLOR_NAVIGATION
    End Sub

    Private Sub SetFdtStyleGuideColors()
        MyBase.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_HeadLine.BackColor = System.Drawing.SystemColors.ControlDark
    End Sub

    Private Sub CreateGUI()
        Dim tmpSpacePanel As Panel = New Panel

        ' The headline is taken out here and added back last, so with top docking it ends up above
        ' the spacer and the child controls.
        Me.Controls.Remove(Me.pnl_HeadLine)

        Dim lngIdx As Integer
        ' Because of the length check in MyInitialize, the division is exact: 6 arguments give
        ' indexes 0 to 1, and 0 arguments give no iterations.
        For lngIdx = 0 To ((Me.FunctionArguments.Length) / TOT_GROUP_LEN) - 1

            ' Grows the array by one slot each pass and keeps the controls already created.
            ReDim Preserve Me.m_ResetCtrls(Me.m_ResetCtrls.Length)
            Me.m_ResetCtrls(Me.m_ResetCtrls.Length - 1) = New CCtrlResetTot(New MIDETRA.DTM.PrivateFunctions.IFunctionArgument() {Me.FunctionArguments(lngIdx * TOT_GROUP_LEN + TOT_FUNC), Me.FunctionArguments(lngIdx * TOT_GROUP_LEN + TOT_FUNC_VALUES), Me.FunctionArguments(lngIdx * TOT_GROUP_LEN + TOT_PRESET_VALUE)}, Me.AppEnvironment)
            Me.m_ResetCtrls(Me.m_ResetCtrls.Length - 1).SetLanguage(Me.Translator)
            Me.m_ResetCtrls(Me.m_ResetCtrls.Length - 1).Dock = Windows.Forms.DockStyle.Top

            AddHandler Me.m_ResetCtrls(Me.m_ResetCtrls.Length - 1).ResetEvent, AddressOf Me.ResetEvent
        Next

        ' Docked controls that are added later sit higher, so adding them in reverse puts group 0
        ' at the top.
        For lngIdx = Me.m_ResetCtrls.Length - 1 To 0 Step -1
            Me.Controls.Add(Me.m_ResetCtrls(lngIdx))
        Next

        'Add Spaceing panel 
        tmpSpacePanel.Height = 8
        tmpSpacePanel.Dock = DockStyle.Top
        Me.Controls.Add(tmpSpacePanel)

        'Restore Layout 
        Me.Controls.Add(Me.pnl_HeadLine)

    End Sub

    Public Overrides Sub SetLanguage(ByVal a_strLanguage As String)
        Dim ctrl As CCtrlResetTot

        MyBase.SetLanguage(a_strLanguage)
        Me.lbl_Headline.Text = Me.Translator.GetEntry("Totalizer")


        ' The children share the page translator, so they follow the language set on the base
        ' class.
        For Each ctrl In Me.m_ResetCtrls
            ctrl.SetLanguage(Me.Translator)
        Next

    End Sub

    Private Sub CReset_TOT_UpdateDataToExternalControlFinished() Handles Me.UpdateDataToExternalControlFinished
        Dim lngIdx As Integer

        ' Uses the same index mapping as CreateGUI, so child i always receives arguments 3i, 3i+1
        ' and 3i+2.
        For lngIdx = 0 To Me.m_ResetCtrls.Length - 1
            Me.m_ResetCtrls(lngIdx).UpdateCtrl(New MIDETRA.DTM.PrivateFunctions.IFunctionArgument() {Me.FunctionArguments(lngIdx * TOT_GROUP_LEN + TOT_FUNC), Me.FunctionArguments(lngIdx * TOT_GROUP_LEN + TOT_FUNC_VALUES), Me.FunctionArguments(lngIdx * TOT_GROUP_LEN + TOT_PRESET_VALUE)}, Me.AppEnvironment)
        Next

    End Sub

    'Handles the writing to the device - this method is asynchrone
    Private Sub ResetEvent(ByVal sender As Object, ByVal e As CCtrlResetTot.ResetEventArg)
        ' Totalize and Reset write only the group's first argument. Preset writes the preset value
        ' followed by the function argument, in that order.
        Select Case e.ResetAction
            Case CCtrlResetTot.eResetAction.Totalize, CCtrlResetTot.eResetAction.Reset
                Me.WriteToDevice(e.args(TOT_FUNC))
            Case CCtrlResetTot.eResetAction.Preset
                Me.WriteToDevice(New MIDETRA.DTM.PrivateFunctions.IFunctionArgument() {e.args(TOT_PRESET_VALUE), e.args(TOT_FUNC)})
        End Select
    End Sub

End Class
