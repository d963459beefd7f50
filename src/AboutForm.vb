<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    ''' <summary>
    ''' The designer gives this label no text; InformationShowsVersion reads "Version: 3.0.5" from
    ''' it once the dialog is open.
    ''' </summary>
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents bnOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.bnOK = New System.Windows.Forms.Button()
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = My.Resources.Resources.bralaria_logo_296_58
        Me.pictureBox1.Location = New System.Drawing.Point(5, 5)
        Me.pictureBox1.Size = New System.Drawing.Size(296, 58)
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(8, 72)
        Me.lblInfo.Text = "©2010 -2018 | bralaria GmbH"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(8, 94)
        '
        'bnOK
        '
        Me.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bnOK.Location = New System.Drawing.Point(226, 116)
        Me.bnOK.Size = New System.Drawing.Size(75, 23)
        Me.bnOK.Text = "OK"
        '
        'AboutForm
        '
        Me.AcceptButton = Me.bnOK
        Me.ClientSize = New System.Drawing.Size(306, 146)
        Me.Controls.Add(Me.pictureBox1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.bnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Information"
    End Sub
End Class
