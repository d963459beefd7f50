<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProcessForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Docked to fill the borderless 240×50 window, so the text sits centred.
    ''' </summary>
    Friend WithEvents lblProcess As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblProcess = New System.Windows.Forms.Label()
        '
        'lblProcess
        '
        Me.lblProcess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProcess.Text = "CI-Archive wird gestartet..."
        Me.lblProcess.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProcessForm
        '
        Me.ClientSize = New System.Drawing.Size(240, 50)
        Me.Controls.Add(Me.lblProcess)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
    End Sub
End Class
