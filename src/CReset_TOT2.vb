Imports JALDETO.GUI

''' <summary>
''' Host tab control for asking the host to write a totalizer reset. It only requests the write and
''' holds no unsaved edits.
''' </summary>
Public Class CReset_TOT2
    Implements MIDETRA.DTM.PrivateFunctions.IExternGUIControl2

#Region " Private constants "
    ''' <summary>
    ''' Indexes into a_args. Indexes 0 and 1 are read at construction, but index 2 only on a click.
    ''' An array with two entries builds the control and then fails when the button is pressed.
    ''' </summary>
    Private Const PARAM_TOTALIZER_FUNCTION As Integer = 0
    Private Const PARAM_PRESET_VALUE As Integer = 1
    Private Const PARAM_RESET_DIR_ID As Integer = 2

    ''' <summary>
    ''' Translation keys. The button key matches the button's own name.
    ''' </summary>
    Private Const NAME_HEADLINE As String = "ResetTotalizer"
    Private Const NAME_EXECUTE As String = "btn_Execute"


#End Region

#Region " Private attributes "
    ''' <summary>
    ''' Kept from construction. UpdateDataToExternalControl replaces only m_env, so the button
    ''' always writes the argument passed to the constructor.
    ''' </summary>
    Private m_args() As MIDETRA.DTM.PrivateFunctions.IFunctionArgument
    Private m_env As MIDETRA.DTM.PrivateFunctions.IAppEnvironment
    Private m_Translator As CJaldetoPrivateGUITranslator
#End Region

    ''' <summary>
    ''' Of these events, only ReadWriteRequestedEvent is raised here.
    ''' </summary>
    Public Event updateDataEvent As MIDETRA.DTM.PrivateFunctions.UpdateDataEventHandler Implements MIDETRA.DTM.PrivateFunctions.IExternGUIControl2.updateDataEvent
    Public Event OpenDTMFunctionNodeRequestedEvent As MIDETRA.DTM.PrivateFunctions.OpenDTMFunctionNodeRequestedEventHandler Implements MIDETRA.DTM.PrivateFunctions.IExternGUIControl2.OpenDTMFunctionNodeRequestedEvent
    Public Event ReadWriteRequestedEvent As MIDETRA.DTM.PrivateFunctions.ReadWriteRequestedEventHandler Implements MIDETRA.DTM.PrivateFunctions.IExternGUIControl2.ReadWriteRequestedEvent

    '/// Constructors
    ''' <summary>
    ''' This constructor takes the parameters. The constructor can then easily be recreated 
    ''' in the <seealso cref="UpdateDataToExternalControl">UpdateDataToExternalControl</seealso>
    ''' method.
    ''' </summary>
    ''' <param name="a_args">The parameter for the contol</param>
    ''' <param name="a_env">The application context</param>
    Public Sub New(ByVal a_args() As MIDETRA.DTM.PrivateFunctions.IFunctionArgument, ByVal a_env As MIDETRA.DTM.PrivateFunctions.IAppEnvironment)
        InitializeComponent()
        MyInitialize(a_args, a_env)

    End Sub

#Region " Initialization method "
    '/// Initialization method
    ''' <summary>
    '''  Initializes the control with the given arguments
    ''' </summary>
    ''' <param name="a_args">The parameter for the contol</param>
    ''' <param name="a_env">The application context</param>
    Private Sub MyInitialize(ByVal a_args() As MIDETRA.DTM.PrivateFunctions.IFunctionArgument, ByVal a_env As MIDETRA.DTM.PrivateFunctions.IAppEnvironment)
        ' Initialize the private members
        m_args = a_args
        ' Checked for a connection by SetBtnEnabledState. It is replaced on every host update.
        m_env = a_env
        ' Create a translator for the current application language
        m_Translator = New CJaldetoPrivateGUITranslator(a_env, "PBLib", False)
        ' Set back color
        lbl_HeadLine.BackColor = CStyleGuideColors.COLOR_BACK_ORIENTATION
        ' Initialize the parameter control with the first and second value (see constants)
        pcl_TotalizerFunction.ParameterId = a_args(PARAM_TOTALIZER_FUNCTION).ID
        ' The parameter controls are bound by ID only. They show the totalizer function and preset
        ' value, but the button never writes them.
        pcl_PresetValue.ParameterId = a_args(PARAM_PRESET_VALUE).ID
        ' Update the enabled state of the button control
        SetBtnEnabledState()
        ' This method triggers the translation of all controls
        SetLanguage(a_env.Language)
    End Sub

    ''' <summary>
    ''' Sets the enabled state of the button depending on the availability of communication
    ''' </summary>
    Private Sub SetBtnEnabledState()
        ' No Communication object means no connected device, so the write request cannot be made.
        ' This runs at construction and again on every UpdateDataToExternalControl.
        If m_env.Communication Is Nothing Then
            btn_Execute.Enabled = False
        Else
            btn_Execute.Enabled = True
        End If
    End Sub

#End Region

#Region " IExternGUIcontrol2 - Low level GUI interface "

    '/// Event triggered when the DTM wants to be closed
    ''' <summary>
    ''' The close event will be invoked whenever a DTMTabPage wants to be closed
    ''' </summary>
    ''' <returns>True when the DTMTabPage can be closed, false otherwise.</returns>
    Public Function Close() As Boolean Implements MIDETRA.DTM.PrivateFunctions.IExternGUIControl2.Close
        ' Closing is always allowed because nothing is left unsaved.
        Return True
    End Function

    '/// The extern control
    ''' <summary>
    ''' This instance are displayed within the DTMTabPage of the DTM.
    ''' </summary>
    Public ReadOnly Property ExternControl() As System.Windows.Forms.Control Implements MIDETRA.DTM.PrivateFunctions.IExternGUIControl2.ExternControl
        Get
            Return Me
        End Get
    End Property

    '/// Returns if the control is "Locked" when it Contains unsaved changed
    ''' <summary>
    ''' This information is used when the dataset is closed
    ''' </summary>
    Public Property Locked() As Boolean Implements MIDETRA.DTM.PrivateFunctions.IExternGUIControl2.Locked
        Get
            ' Always False, and the setter ignores its value, because the panel holds no edits.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    '/// Translate the control
    ''' <summary>
    ''' This method is called whenever a new translation is needed
    ''' </summary>
    ''' <param name="a_strLanguage">The language key to be translated into</param>
    Public Sub SetLanguage(ByVal a_strLanguage As String) Implements MIDETRA.DTM.PrivateFunctions.IExternGUIControl2.SetLanguage
        ' Run the translattion
        m_Translator.RunTranslation(a_strLanguage)

        ' Set new text by keys
        lbl_HeadLine.Text = m_Translator.GetEntry(NAME_HEADLINE)
        btn_Execute.Text = m_Translator.GetEntry(NAME_EXECUTE)

    End Sub

#End Region

#Region " Events to the DTM "
    '/// Tells the DTM, that the DTM data should be updated TO the control
    ''' <summary>
    ''' This control has has no read value, hence there is no need to update the data
    ''' </summary>
    ''' <param name="a_parameters">The parameters to display</param>
    ''' <param name="a_env">The action context</param>
    Public Sub UpdateDataFromExternalControl(ByVal a_parameters() As MIDETRA.DTM.PrivateFunctions.IFunctionArgument, ByVal a_env As MIDETRA.DTM.PrivateFunctions.IAppEnvironment) Implements MIDETRA.DTM.PrivateFunctions.IExternGUIControl2.UpdateDataFromExternalControl

    End Sub

    '/// Tells the DTM, that the DTM data has changed
    ''' <summary>
    ''' This contol checks if communication is available and enables / disables the button
    ''' </summary>
    ''' <param name="a_parameters">The parameters to display</param>
    ''' <param name="a_env">The action context</param>
    Public Sub UpdateDataToExternalControl(ByVal a_parameters() As MIDETRA.DTM.PrivateFunctions.IFunctionArgument, ByVal a_env As MIDETRA.DTM.PrivateFunctions.IAppEnvironment) Implements MIDETRA.DTM.PrivateFunctions.IExternGUIControl2.UpdateDataToExternalControl
        ' Reset the action context
        m_env = a_env
        ' Update the enabled state for the button control
        SetBtnEnabledState()
    End Sub

#End Region

#Region " Execute button event "
    '/// Execute button
    ''' <summary>
    '''  The datas are wrtten whenever the user clicks the execute button 
    ''' </summary>
    Private Sub btn_Execute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Execute.Click
        ' Raise an writesync event, that has exactly that arguments, that ar displayed in this user control
        RaiseEvent ReadWriteRequestedEvent(Me, New MIDETRA.DTM.PrivateFunctions.ReadWriteRequestedEventArgs(MIDETRA.DTM.PrivateFunctions.ReadWriteRequestedEventArgs.ReadWriteModes.WriteSync, m_args(PARAM_RESET_DIR_ID).Value))
    End Sub

#End Region

End Class
