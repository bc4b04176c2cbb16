<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CCtrlResetTot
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
        Me.lbl_Name = New System.Windows.Forms.Label()
        Me.btn_Totalize = New System.Windows.Forms.Button()
        Me.btn_Reset = New System.Windows.Forms.Button()
        Me.btn_Preset = New System.Windows.Forms.Button()
        Me.txt_PresetValue = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lbl_Name
        '
        Me.lbl_Name.Location = New System.Drawing.Point(8, 4)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(150, 23)
        Me.lbl_Name.TabIndex = 0
        Me.lbl_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Totalize
        '
        Me.btn_Totalize.Location = New System.Drawing.Point(164, 4)
        Me.btn_Totalize.Name = "btn_Totalize"
        Me.btn_Totalize.Size = New System.Drawing.Size(90, 23)
        Me.btn_Totalize.TabIndex = 1
        Me.btn_Totalize.UseVisualStyleBackColor = True
        '
        'btn_Reset
        '
        Me.btn_Reset.Location = New System.Drawing.Point(260, 4)
        Me.btn_Reset.Name = "btn_Reset"
        Me.btn_Reset.Size = New System.Drawing.Size(90, 23)
        Me.btn_Reset.TabIndex = 2
        Me.btn_Reset.UseVisualStyleBackColor = True
        '
        'btn_Preset
        '
        Me.btn_Preset.Location = New System.Drawing.Point(356, 4)
        Me.btn_Preset.Name = "btn_Preset"
        Me.btn_Preset.Size = New System.Drawing.Size(90, 23)
        Me.btn_Preset.TabIndex = 3
        Me.btn_Preset.UseVisualStyleBackColor = True
        '
        'txt_PresetValue
        '
        Me.txt_PresetValue.Location = New System.Drawing.Point(452, 5)
        Me.txt_PresetValue.Name = "txt_PresetValue"
        Me.txt_PresetValue.Size = New System.Drawing.Size(76, 20)
        Me.txt_PresetValue.TabIndex = 4
        '
        'CCtrlResetTot
        '
        Me.Controls.Add(Me.txt_PresetValue)
        Me.Controls.Add(Me.btn_Preset)
        Me.Controls.Add(Me.btn_Reset)
        Me.Controls.Add(Me.btn_Totalize)
        Me.Controls.Add(Me.lbl_Name)
        Me.Name = "CCtrlResetTot"
        Me.Size = New System.Drawing.Size(536, 31)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    Friend WithEvents btn_Totalize As System.Windows.Forms.Button
    Friend WithEvents btn_Reset As System.Windows.Forms.Button
    Friend WithEvents btn_Preset As System.Windows.Forms.Button
    Friend WithEvents txt_PresetValue As System.Windows.Forms.TextBox
End Class
