' Stand-in for the maker's JALDETO GUI library (JALDETO.GUI), which can't be had here: the shared
' colours, the dictionary translator and the base control of a DTM's private-function tab.
Imports System.IO
Imports MIDETRA.DTM.PrivateFunctions

Namespace JALDETO.GUI

    Public Class CStyleGuideColors
        Public Shared ReadOnly COLOR_BACKGROUND As Drawing.Color = Drawing.Color.White
        Public Shared ReadOnly COLOR_NAVIGATION As Drawing.Color = Drawing.Color.FromArgb(204, 219, 232)
        Public Shared ReadOnly COLOR_BACK_ORIENTATION As Drawing.Color = Drawing.Color.FromArgb(230, 236, 242)
    End Class

    ''' <summary>
    ''' Reads dictionaries from the program's folder: "name.txt", a line a key, tab-separated, under
    ''' a header line that names the languages.
    ''' </summary>
    Public Class CJaldetoPrivateGUITranslator

        ' Key, then language, to text.
        Private ReadOnly m_Entries As New Dictionary(Of String, Dictionary(Of String, String))
        Private m_strLanguage As String

        ''' <param name="a_bOption">The library's own option; this stand-in has no use for it.</param>
        Public Sub New(ByVal a_env As IAppEnvironment, ByVal a_strDictionary As String, ByVal a_bOption As Boolean)
            If a_env IsNot Nothing Then m_strLanguage = a_env.Language
            If a_strDictionary IsNot Nothing Then AddDictionaryFile(a_strDictionary)
        End Sub

        Public Sub AddDictionaryFile(ByVal a_strName As String)
            Dim lines() As String = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, a_strName & ".txt"))
            Dim languages() As String = lines(0).Split(ControlChars.Tab)
            For Each line As String In lines.Skip(1)
                Dim cells() As String = line.Split(ControlChars.Tab)
                Dim texts As New Dictionary(Of String, String)
                For idx As Integer = 1 To Math.Min(cells.Length, languages.Length) - 1
                    texts(languages(idx)) = cells(idx)
                Next
                m_Entries(cells(0)) = texts
            Next
        End Sub

        Public Sub RunTranslation(ByVal a_strLanguage As String)
            m_strLanguage = a_strLanguage
        End Sub

        ''' <returns>The key's text in the language last run, else the key itself.</returns>
        Public Function GetEntry(ByVal a_strKey As String) As String
            Dim texts As Dictionary(Of String, String) = Nothing
            Dim text As String = Nothing
            If m_Entries.TryGetValue(a_strKey, texts) AndAlso texts.TryGetValue(m_strLanguage, text) Then
                Return text
            End If
            Return a_strKey
        End Function
    End Class

    ''' <summary>
    ''' Base of a private-function tab: keeps the DTM's arguments, environment and a translator,
    ''' and hands write requests on to the DTM.
    ''' </summary>
    Public Class CJaldetoAuxPrivateGUIComm
        Inherits UserControl
        Implements IExternGUIControl2

        Private m_args() As IFunctionArgument
        Private m_env As IAppEnvironment
        Private ReadOnly m_Translator As CJaldetoPrivateGUITranslator

        Public Event updateDataEvent As UpdateDataEventHandler Implements IExternGUIControl2.updateDataEvent
        Public Event OpenDTMFunctionNodeRequestedEvent As OpenDTMFunctionNodeRequestedEventHandler Implements IExternGUIControl2.OpenDTMFunctionNodeRequestedEvent
        Public Event ReadWriteRequestedEvent As ReadWriteRequestedEventHandler Implements IExternGUIControl2.ReadWriteRequestedEvent
        ''' <summary>Raised once UpdateDataToExternalControl has kept the new data.</summary>
        Public Event UpdateDataToExternalControlFinished As EventHandler

        Public Sub New()
            Me.New(New IFunctionArgument() {}, Nothing)
        End Sub

        ' Calls nothing overridable: the derived control's InitializeComponent runs after this.
        Public Sub New(ByVal a_args() As IFunctionArgument, ByVal a_env As IAppEnvironment)
            m_args = a_args
            m_env = a_env
            m_Translator = New CJaldetoPrivateGUITranslator(a_env, Nothing, False)
        End Sub

        Protected ReadOnly Property FunctionArguments() As IFunctionArgument()
            Get
                Return m_args
            End Get
        End Property

        Protected ReadOnly Property AppEnvironment() As IAppEnvironment
            Get
                Return m_env
            End Get
        End Property

        Protected ReadOnly Property Translator() As CJaldetoPrivateGUITranslator
            Get
                Return m_Translator
            End Get
        End Property

        ''' <summary>Asks the DTM to write the arguments to the device, in their order.</summary>
        Protected Sub WriteToDevice(ByVal ParamArray a_args() As IFunctionArgument)
            RaiseEvent ReadWriteRequestedEvent(Me, New ReadWriteRequestedEventArgs(ReadWriteRequestedEventArgs.ReadWriteModes.WriteSync, a_args))
        End Sub

        Public Overridable Sub SetLanguage(ByVal a_strLanguage As String) Implements IExternGUIControl2.SetLanguage
            m_Translator.RunTranslation(a_strLanguage)
        End Sub

        Public Sub UpdateDataToExternalControl(ByVal a_parameters() As IFunctionArgument, ByVal a_env As IAppEnvironment) Implements IExternGUIControl2.UpdateDataToExternalControl
            m_args = a_parameters
            m_env = a_env
            RaiseEvent UpdateDataToExternalControlFinished(Me, EventArgs.Empty)
        End Sub

        ' The tab keeps no edits of its own to hand back.
        Public Sub UpdateDataFromExternalControl(ByVal a_parameters() As IFunctionArgument, ByVal a_env As IAppEnvironment) Implements IExternGUIControl2.UpdateDataFromExternalControl
        End Sub

        Public Function Close() As Boolean Implements IExternGUIControl2.Close
            Return True
        End Function

        Public Property Locked() As Boolean Implements IExternGUIControl2.Locked
            Get
                Return False
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        Public ReadOnly Property ExternControl() As Control Implements IExternGUIControl2.ExternControl
            Get
                Return Me
            End Get
        End Property
    End Class

End Namespace
