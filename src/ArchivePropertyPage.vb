''' <summary>
''' The add-in's page in Outlook's options dialog (PageType of AddinModule): opens the settings dialog.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class ArchivePropertyPage
    Inherits AddinExpress.MSO.ADXOlPropertyPage

    Friend WithEvents bnSettings As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.bnSettings = New System.Windows.Forms.Button()
        '
        'bnSettings
        '
        Me.bnSettings.AutoSize = True
        Me.bnSettings.Location = New System.Drawing.Point(12, 12)
        Me.bnSettings.Text = "Einstellungen bearbeiten..."
        '
        'ArchivePropertyPage
        '
        Me.Controls.Add(Me.bnSettings)
    End Sub

    Private Sub bnSettings_Click(sender As Object, e As EventArgs) Handles bnSettings.Click
        Try
            ' A new settings dialog is built on each click, and Init runs before ShowDialog. Any
            ' exception, including one from Init or the dialog, is shown as its full text instead
            ' of propagating to the host.
            Dim fConfig As New ciConfig_frm()
            fConfig.Init()
            fConfig.ShowDialog()
            fConfig.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
End Class
