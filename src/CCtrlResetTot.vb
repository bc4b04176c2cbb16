Imports JALDETO.GUI

''' <summary>
''' One totalizer row of CReset_TOT: the totalizer's name, the buttons Totalize, Reset and Preset,
''' and the preset value. A button only sets the arguments and raises ResetEvent; the panel writes.
''' </summary>
Public Class CCtrlResetTot

    ''' <summary>
    ''' In the order of the codes that the function values argument holds.
    ''' </summary>
    Public Enum eResetAction
        Totalize
        Reset
        Preset
    End Enum

    Public Class ResetEventArg
        Inherits EventArgs

        Public ReadOnly ResetAction As eResetAction
        ''' <summary>The row's three arguments, as already set for the action.</summary>
        Public ReadOnly args() As MIDETRA.DTM.PrivateFunctions.IFunctionArgument

        Public Sub New(ByVal a_action As eResetAction, ByVal a_args() As MIDETRA.DTM.PrivateFunctions.IFunctionArgument)
            ResetAction = a_action
            args = a_args
        End Sub
    End Class

    Public Event ResetEvent(ByVal sender As Object, ByVal e As ResetEventArg)

    ''' <summary>
    ''' Indexes into the row's arguments: the totalizer function, the function's codes and the
    ''' preset value.
    ''' </summary>
    Private Const ARG_FUNC As Integer = 0
    Private Const ARG_FUNC_VALUES As Integer = 1
    Private Const ARG_PRESET_VALUE As Integer = 2

    Private m_args() As MIDETRA.DTM.PrivateFunctions.IFunctionArgument
    Private m_env As MIDETRA.DTM.PrivateFunctions.IAppEnvironment

    Public Sub New(ByVal a_args() As MIDETRA.DTM.PrivateFunctions.IFunctionArgument, ByVal a_env As MIDETRA.DTM.PrivateFunctions.IAppEnvironment)
        InitializeComponent()
        UpdateCtrl(a_args, a_env)
    End Sub

    ''' <summary>
    ''' The translator has already run the language.
    ''' </summary>
    Public Sub SetLanguage(ByVal a_Translator As CJaldetoPrivateGUITranslator)
        btn_Totalize.Text = a_Translator.GetEntry("Totalize")
        btn_Reset.Text = a_Translator.GetEntry("Reset")
        btn_Preset.Text = a_Translator.GetEntry("Preset")
    End Sub

    Public Sub UpdateCtrl(ByVal a_args() As MIDETRA.DTM.PrivateFunctions.IFunctionArgument, ByVal a_env As MIDETRA.DTM.PrivateFunctions.IAppEnvironment)
        m_args = a_args
        m_env = a_env

        lbl_Name.Text = m_args(ARG_FUNC).ID
        txt_PresetValue.Text = CStr(m_args(ARG_PRESET_VALUE).Value)

        ' No Communication object means no connected device, so nothing can be written.
        btn_Totalize.Enabled = m_env.Communication IsNot Nothing
        btn_Reset.Enabled = btn_Totalize.Enabled
        btn_Preset.Enabled = btn_Totalize.Enabled
    End Sub

    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Totalize.Click, btn_Reset.Click, btn_Preset.Click
        Dim action As eResetAction = eResetAction.Totalize
        If sender Is btn_Reset Then action = eResetAction.Reset
        If sender Is btn_Preset Then action = eResetAction.Preset

        If action = eResetAction.Preset Then
            m_args(ARG_PRESET_VALUE).Value = txt_PresetValue.Text
        End If
        m_args(ARG_FUNC).Value = m_args(ARG_FUNC_VALUES).Value(action)

        RaiseEvent ResetEvent(Me, New ResetEventArg(action, m_args))
    End Sub

End Class
