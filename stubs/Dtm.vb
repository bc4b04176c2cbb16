' Stand-in for the DTM framework that hosts PBLib (MIDETRA.DTM.PrivateFunctions) and for the device
' behind it. The real ones can't be had here; this holds only what PBLib, the host example and the
' tests use.
Namespace MIDETRA.DTM.PrivateFunctions

    Public Interface IFunctionArgument
        ReadOnly Property ID() As String
        Property Value() As Object
    End Interface

    Public Interface IAppEnvironment
        ReadOnly Property Language() As String
        ''' <summary>Nothing while no device is connected.</summary>
        ReadOnly Property Communication() As Object
    End Interface

    Public Delegate Sub UpdateDataEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Delegate Sub OpenDTMFunctionNodeRequestedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Delegate Sub ReadWriteRequestedEventHandler(ByVal sender As Object, ByVal e As ReadWriteRequestedEventArgs)

    ''' <summary>A control's request that the DTM read or write these arguments.</summary>
    Public Class ReadWriteRequestedEventArgs
        Inherits EventArgs

        Public Enum ReadWriteModes
            WriteSync
        End Enum

        Public ReadOnly Mode As ReadWriteModes
        Public ReadOnly Arguments() As IFunctionArgument

        Public Sub New(ByVal a_mode As ReadWriteModes, ByVal a_arguments() As IFunctionArgument)
            Mode = a_mode
            Arguments = a_arguments
        End Sub
    End Class

    ''' <summary>A control that the DTM shows on a private-function tab page.</summary>
    Public Interface IExternGUIControl2
        Event updateDataEvent As UpdateDataEventHandler
        Event OpenDTMFunctionNodeRequestedEvent As OpenDTMFunctionNodeRequestedEventHandler
        Event ReadWriteRequestedEvent As ReadWriteRequestedEventHandler
        Function Close() As Boolean
        ReadOnly Property ExternControl() As Control
        Property Locked() As Boolean
        Sub SetLanguage(ByVal a_strLanguage As String)
        Sub UpdateDataFromExternalControl(ByVal a_parameters() As IFunctionArgument, ByVal a_env As IAppEnvironment)
        Sub UpdateDataToExternalControl(ByVal a_parameters() As IFunctionArgument, ByVal a_env As IAppEnvironment)
    End Interface

    ''' <summary>An argument as the DTM hands it in.</summary>
    Public Class FunctionArgument
        Implements IFunctionArgument

        Private ReadOnly m_strID As String

        Public Sub New(ByVal a_strID As String, ByVal a_value As Object)
            m_strID = a_strID
            Value = a_value
        End Sub

        Public ReadOnly Property ID() As String Implements IFunctionArgument.ID
            Get
                Return m_strID
            End Get
        End Property

        Public Property Value() As Object Implements IFunctionArgument.Value
    End Class

    ''' <summary>The application environment as the DTM hands it in.</summary>
    Public Class AppEnvironment
        Implements IAppEnvironment

        Private ReadOnly m_strLanguage As String
        Private ReadOnly m_Communication As Object

        Public Sub New(ByVal a_strLanguage As String, ByVal a_Communication As Object)
            m_strLanguage = a_strLanguage
            m_Communication = a_Communication
        End Sub

        Public ReadOnly Property Language() As String Implements IAppEnvironment.Language
            Get
                Return m_strLanguage
            End Get
        End Property

        Public ReadOnly Property Communication() As Object Implements IAppEnvironment.Communication
            Get
                Return m_Communication
            End Get
        End Property
    End Class

    ''' <summary>The connected device: each write is printed on standard output.</summary>
    Public Class DeviceCommunication
        Public Sub Write(ByVal a_arg As IFunctionArgument)
            Console.WriteLine(a_arg.ID & " = " & a_arg.Value)
        End Sub
    End Class

End Namespace
