Partial Class CReset_TOT
    Inherits JALDETO.GUI.CJaldetoAuxPrivateGUIComm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lbl_Headline As System.Windows.Forms.Label
    Friend WithEvents pnl_HeadLine As System.Windows.Forms.Panel
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnl_HeadLine = New System.Windows.Forms.Panel
        Me.lbl_Headline = New System.Windows.Forms.Label
        Me.pnl_HeadLine.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_HeadLine
        '
        Me.pnl_HeadLine.Controls.Add(Me.lbl_Headline)
        Me.pnl_HeadLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_HeadLine.Location = New System.Drawing.Point(0, 0)
        Me.pnl_HeadLine.Name = "pnl_HeadLine"
        Me.pnl_HeadLine.Size = New System.Drawing.Size(536, 24)
        Me.pnl_HeadLine.TabIndex = 0
        '
        'lbl_Headline
        '
        Me.lbl_Headline.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_Headline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Headline.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Headline.Name = "lbl_Headline"
        Me.lbl_Headline.Size = New System.Drawing.Size(208, 24)
        Me.lbl_Headline.TabIndex = 0
        Me.lbl_Headline.Text = "lbl_HeadLine"
        Me.lbl_Headline.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CReset_TOT
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnl_HeadLine)
        Me.Name = "CReset_TOT"
        Me.Size = New System.Drawing.Size(536, 376)
        Me.pnl_HeadLine.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
