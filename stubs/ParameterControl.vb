' Stand-in for the DTM's parameter editor (MIDETRA.DTM.GUI.ParameterControl). The DTM's bound editor
' is not rebuilt: this one shows the parameter's ID in a label of LabelWidth.
Namespace MIDETRA.DTM.GUI.ParameterControl

    Public Class ParameterControl
        Inherits UserControl

        Private ReadOnly m_Label As New Label With {.Dock = DockStyle.Left}

        Public Sub New()
            Controls.Add(m_Label)
        End Sub

        Public Property LabelWidth() As Integer
            Get
                Return m_Label.Width
            End Get
            Set(ByVal value As Integer)
                m_Label.Width = value
            End Set
        End Property

        Public Property ParameterId() As String
            Get
                Return m_Label.Text
            End Get
            Set(ByVal value As String)
                m_Label.Text = value
            End Set
        End Property
    End Class

End Namespace
