<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CReset_TOT2
    Inherits System.Windows.Forms.UserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pcl_TotalizerFunction = New MIDETRA.DTM.GUI.ParameterControl.ParameterControl()
        Me.pcl_PresetValue = New MIDETRA.DTM.GUI.ParameterControl.ParameterControl()
        Me.btn_Execute = New System.Windows.Forms.Button()
        Me.lbl_HeadLine = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'pcl_TotalizerFunction
        '
        Me.pcl_TotalizerFunction.LabelWidth = 150
        Me.pcl_TotalizerFunction.Location = New System.Drawing.Point(48, 90)
        Me.pcl_TotalizerFunction.Name = "pcl_TotalizerFunction"
        Me.pcl_TotalizerFunction.Size = New System.Drawing.Size(505, 25)
        Me.pcl_TotalizerFunction.TabIndex = 0
        '
        'pcl_PresetValue
        '
        Me.pcl_PresetValue.LabelWidth = 150
        Me.pcl_PresetValue.Location = New System.Drawing.Point(48, 121)
        Me.pcl_PresetValue.Name = "pcl_PresetValue"
        Me.pcl_PresetValue.Size = New System.Drawing.Size(505, 25)
        Me.pcl_PresetValue.TabIndex = 1
        '
        'btn_Execute
        '
        Me.btn_Execute.Location = New System.Drawing.Point(223, 152)
        Me.btn_Execute.Name = "btn_Execute"
        Me.btn_Execute.Size = New System.Drawing.Size(330, 23)
        Me.btn_Execute.TabIndex = 2
        Me.btn_Execute.Text = "btn_Execute"
        Me.btn_Execute.UseVisualStyleBackColor = True
        '
        'lbl_HeadLine
        '
        Me.lbl_HeadLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_HeadLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_HeadLine.Location = New System.Drawing.Point(0, 0)
        Me.lbl_HeadLine.Name = "lbl_HeadLine"
        Me.lbl_HeadLine.Size = New System.Drawing.Size(600, 30)
        Me.lbl_HeadLine.TabIndex = 3
        Me.lbl_HeadLine.Text = "lbl_HeadLine"
        Me.lbl_HeadLine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CReset_TOT2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lbl_HeadLine)
        Me.Controls.Add(Me.btn_Execute)
        Me.Controls.Add(Me.pcl_PresetValue)
        Me.Controls.Add(Me.pcl_TotalizerFunction)
        Me.Name = "CReset_TOT2"
        Me.Size = New System.Drawing.Size(600, 380)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pcl_TotalizerFunction As MIDETRA.DTM.GUI.ParameterControl.ParameterControl
    Friend WithEvents pcl_PresetValue As MIDETRA.DTM.GUI.ParameterControl.ParameterControl
    Friend WithEvents btn_Execute As System.Windows.Forms.Button
    Friend WithEvents lbl_HeadLine As System.Windows.Forms.Label
End Class
