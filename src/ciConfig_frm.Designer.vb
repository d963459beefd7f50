<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ciConfig_frm
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ciConfig_frm))
        Me.cbHideInformation = New System.Windows.Forms.CheckBox()
        Me.cbHideArcStart = New System.Windows.Forms.CheckBox()
        Me.lblArchiveProgParam = New System.Windows.Forms.Label()
        Me.tbArciveProgParam = New System.Windows.Forms.TextBox()
        Me.gbHideButtons = New System.Windows.Forms.GroupBox()
        Me.cbHideOOFManager = New System.Windows.Forms.CheckBox()
        Me.bnOOFStartFile = New System.Windows.Forms.Button()
        Me.lblOOFStartFile = New System.Windows.Forms.Label()
        Me.tbOOFStartFile = New System.Windows.Forms.TextBox()
        Me.bnSrvArchivePath = New System.Windows.Forms.Button()
        Me.lblSrvArchivePath = New System.Windows.Forms.Label()
        Me.tbSrvArchivePath = New System.Windows.Forms.TextBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.bnArchive = New System.Windows.Forms.Button()
        Me.bnProgram = New System.Windows.Forms.Button()
        Me.lblProgram = New System.Windows.Forms.Label()
        Me.tbProgram = New System.Windows.Forms.TextBox()
        Me.lblArchive = New System.Windows.Forms.Label()
        Me.splitter1 = New System.Windows.Forms.Splitter()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tbArchive = New System.Windows.Forms.TextBox()
        Me.gbArchiv = New System.Windows.Forms.GroupBox()
        Me.cbHideGroupArchive = New System.Windows.Forms.CheckBox()
        Me.gbOoF = New System.Windows.Forms.GroupBox()
        Me.bnSrvOoMPath = New System.Windows.Forms.Button()
        Me.tbSrvOoMPath = New System.Windows.Forms.TextBox()
        Me.lblSrvOoMPath = New System.Windows.Forms.Label()
        Me.lblOoMProgParam = New System.Windows.Forms.Label()
        Me.tbOoMProgParam = New System.Windows.Forms.TextBox()
        Me.cbCaptureCommand = New System.Windows.Forms.CheckBox()
        Me.cbDisableBigButton = New System.Windows.Forms.CheckBox()
        Me.cbDisableOOF = New System.Windows.Forms.CheckBox()
        Me.gbHideButtons2 = New System.Windows.Forms.GroupBox()
        Me.cbHideGroupOOF = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbPrg3 = New System.Windows.Forms.TextBox()
        Me.bnPrg3 = New System.Windows.Forms.Button()
        Me.lblPrg3 = New System.Windows.Forms.Label()
        Me.lblPrg1 = New System.Windows.Forms.Label()
        Me.tbPrg1 = New System.Windows.Forms.TextBox()
        Me.bnPrg1 = New System.Windows.Forms.Button()
        Me.tbPrg2 = New System.Windows.Forms.TextBox()
        Me.bnPrg2 = New System.Windows.Forms.Button()
        Me.lblPrg2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbHidePrg3 = New System.Windows.Forms.CheckBox()
        Me.cbHidePrg2 = New System.Windows.Forms.CheckBox()
        Me.cbHidePrg1 = New System.Windows.Forms.CheckBox()
        Me.cbDeactivateMultiLanguage = New System.Windows.Forms.CheckBox()
        Me.rbSpain = New System.Windows.Forms.RadioButton()
        Me.rbGerman = New System.Windows.Forms.RadioButton()
        Me.rbEnglish = New System.Windows.Forms.RadioButton()
        Me.bnApply = New System.Windows.Forms.Button()
        Me.bnOK = New System.Windows.Forms.Button()
        Me.bnCancel = New System.Windows.Forms.Button()
        Me.gbHideButtons.SuspendLayout()
        Me.panel1.SuspendLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbArchiv.SuspendLayout()
        Me.gbOoF.SuspendLayout()
        Me.gbHideButtons2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbHideInformation
        '
        Me.cbHideInformation.AutoSize = True
        Me.cbHideInformation.Location = New System.Drawing.Point(6, 19)
        Me.cbHideInformation.Name = "cbHideInformation"
        Me.cbHideInformation.Size = New System.Drawing.Size(81, 17)
        Me.cbHideInformation.TabIndex = 10
        Me.cbHideInformation.Text = "Information "
        Me.cbHideInformation.UseVisualStyleBackColor = True
        '
        'cbHideArcStart
        '
        Me.cbHideArcStart.AutoSize = True
        Me.cbHideArcStart.Location = New System.Drawing.Point(6, 42)
        Me.cbHideArcStart.Name = "cbHideArcStart"
        Me.cbHideArcStart.Size = New System.Drawing.Size(91, 17)
        Me.cbHideArcStart.TabIndex = 11
        Me.cbHideArcStart.Text = "Archiv starten"
        Me.cbHideArcStart.UseVisualStyleBackColor = True
        '
        'lblArchiveProgParam
        '
        Me.lblArchiveProgParam.AutoSize = True
        Me.lblArchiveProgParam.Location = New System.Drawing.Point(7, 65)
        Me.lblArchiveProgParam.Name = "lblArchiveProgParam"
        Me.lblArchiveProgParam.Size = New System.Drawing.Size(58, 13)
        Me.lblArchiveProgParam.TabIndex = 51
        Me.lblArchiveProgParam.Text = "Parameter:"
        '
        'tbArciveProgParam
        '
        Me.tbArciveProgParam.Location = New System.Drawing.Point(10, 82)
        Me.tbArciveProgParam.Name = "tbArciveProgParam"
        Me.tbArciveProgParam.Size = New System.Drawing.Size(300, 20)
        Me.tbArciveProgParam.TabIndex = 35
        '
        'gbHideButtons
        '
        Me.gbHideButtons.Controls.Add(Me.cbHideArcStart)
        Me.gbHideButtons.Controls.Add(Me.cbHideInformation)
        Me.gbHideButtons.Location = New System.Drawing.Point(5, 329)
        Me.gbHideButtons.Name = "gbHideButtons"
        Me.gbHideButtons.Size = New System.Drawing.Size(362, 89)
        Me.gbHideButtons.TabIndex = 50
        Me.gbHideButtons.TabStop = False
        Me.gbHideButtons.Text = "Schaltflächen ausblenden"
        '
        'cbHideOOFManager
        '
        Me.cbHideOOFManager.AutoSize = True
        Me.cbHideOOFManager.Location = New System.Drawing.Point(6, 19)
        Me.cbHideOOFManager.Name = "cbHideOOFManager"
        Me.cbHideOOFManager.Size = New System.Drawing.Size(131, 17)
        Me.cbHideOOFManager.TabIndex = 14
        Me.cbHideOOFManager.Text = "Out-of-Office Manager"
        Me.cbHideOOFManager.UseVisualStyleBackColor = True
        '
        'bnOOFStartFile
        '
        Me.bnOOFStartFile.Location = New System.Drawing.Point(315, 40)
        Me.bnOOFStartFile.Name = "bnOOFStartFile"
        Me.bnOOFStartFile.Size = New System.Drawing.Size(30, 23)
        Me.bnOOFStartFile.TabIndex = 42
        Me.bnOOFStartFile.Text = "..."
        Me.bnOOFStartFile.UseVisualStyleBackColor = True
        '
        'lblOOFStartFile
        '
        Me.lblOOFStartFile.AutoSize = True
        Me.lblOOFStartFile.Location = New System.Drawing.Point(6, 25)
        Me.lblOOFStartFile.Name = "lblOOFStartFile"
        Me.lblOOFStartFile.Size = New System.Drawing.Size(197, 13)
        Me.lblOOFStartFile.TabIndex = 49
        Me.lblOOFStartFile.Text = "Starte Datei bei Klick auf OOF-Manager:"
        '
        'tbOOFStartFile
        '
        Me.tbOOFStartFile.Location = New System.Drawing.Point(9, 42)
        Me.tbOOFStartFile.Name = "tbOOFStartFile"
        Me.tbOOFStartFile.Size = New System.Drawing.Size(300, 20)
        Me.tbOOFStartFile.TabIndex = 41
        '
        'bnSrvArchivePath
        '
        Me.bnSrvArchivePath.Location = New System.Drawing.Point(316, 160)
        Me.bnSrvArchivePath.Name = "bnSrvArchivePath"
        Me.bnSrvArchivePath.Size = New System.Drawing.Size(30, 23)
        Me.bnSrvArchivePath.TabIndex = 40
        Me.bnSrvArchivePath.Text = "..."
        Me.bnSrvArchivePath.UseVisualStyleBackColor = True
        '
        'lblSrvArchivePath
        '
        Me.lblSrvArchivePath.AutoSize = True
        Me.lblSrvArchivePath.Location = New System.Drawing.Point(7, 145)
        Me.lblSrvArchivePath.Name = "lblSrvArchivePath"
        Me.lblSrvArchivePath.Size = New System.Drawing.Size(181, 13)
        Me.lblSrvArchivePath.TabIndex = 48
        Me.lblSrvArchivePath.Text = "Pfad zum NorraVia auf dem Server:"
        '
        'tbSrvArchivePath
        '
        Me.tbSrvArchivePath.Location = New System.Drawing.Point(10, 162)
        Me.tbSrvArchivePath.Name = "tbSrvArchivePath"
        Me.tbSrvArchivePath.Size = New System.Drawing.Size(300, 20)
        Me.tbSrvArchivePath.TabIndex = 39
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(317, 20)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(158, 14)
        Me.lblInfo.TabIndex = 3
        Me.lblInfo.Text = "©2010 -2018 | bralaria GmbH"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bnArchive
        '
        Me.bnArchive.Location = New System.Drawing.Point(316, 120)
        Me.bnArchive.Name = "bnArchive"
        Me.bnArchive.Size = New System.Drawing.Size(30, 23)
        Me.bnArchive.TabIndex = 37
        Me.bnArchive.Text = "..."
        Me.bnArchive.UseVisualStyleBackColor = True
        '
        'bnProgram
        '
        Me.bnProgram.Location = New System.Drawing.Point(316, 40)
        Me.bnProgram.Name = "bnProgram"
        Me.bnProgram.Size = New System.Drawing.Size(30, 23)
        Me.bnProgram.TabIndex = 34
        Me.bnProgram.Text = "..."
        Me.bnProgram.UseVisualStyleBackColor = True
        '
        'lblProgram
        '
        Me.lblProgram.AutoSize = True
        Me.lblProgram.Location = New System.Drawing.Point(7, 25)
        Me.lblProgram.Name = "lblProgram"
        Me.lblProgram.Size = New System.Drawing.Size(222, 13)
        Me.lblProgram.TabIndex = 46
        Me.lblProgram.Text = "Starte Datei bei Klick auf ''NorraVia starten:''"
        '
        'tbProgram
        '
        Me.tbProgram.Location = New System.Drawing.Point(10, 42)
        Me.tbProgram.Name = "tbProgram"
        Me.tbProgram.Size = New System.Drawing.Size(300, 20)
        Me.tbProgram.TabIndex = 33
        '
        'lblArchive
        '
        Me.lblArchive.AutoSize = True
        Me.lblArchive.Location = New System.Drawing.Point(7, 105)
        Me.lblArchive.Name = "lblArchive"
        Me.lblArchive.Size = New System.Drawing.Size(145, 13)
        Me.lblArchive.TabIndex = 45
        Me.lblArchive.Text = "Pfad zu den Offline-Archiven:"
        '
        'splitter1
        '
        Me.splitter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.splitter1.Location = New System.Drawing.Point(0, 68)
        Me.splitter1.Name = "splitter1"
        Me.splitter1.Size = New System.Drawing.Size(1126, 2)
        Me.splitter1.TabIndex = 44
        Me.splitter1.TabStop = False
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.SystemColors.Window
        Me.panel1.Controls.Add(Me.lblInfo)
        Me.panel1.Controls.Add(Me.pictureBox1)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel1.Location = New System.Drawing.Point(0, 0)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(1126, 68)
        Me.panel1.TabIndex = 43
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = My.Resources.Resources.bralaria_logo_296_58
        Me.pictureBox1.Location = New System.Drawing.Point(5, 5)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(296, 58)
        Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureBox1.TabIndex = 13
        Me.pictureBox1.TabStop = False
        '
        'tbArchive
        '
        Me.tbArchive.Location = New System.Drawing.Point(10, 122)
        Me.tbArchive.Name = "tbArchive"
        Me.tbArchive.Size = New System.Drawing.Size(300, 20)
        Me.tbArchive.TabIndex = 36
        '
        'gbArchiv
        '
        Me.gbArchiv.Controls.Add(Me.lblProgram)
        Me.gbArchiv.Controls.Add(Me.tbArchive)
        Me.gbArchiv.Controls.Add(Me.lblArchive)
        Me.gbArchiv.Controls.Add(Me.tbProgram)
        Me.gbArchiv.Controls.Add(Me.lblArchiveProgParam)
        Me.gbArchiv.Controls.Add(Me.bnProgram)
        Me.gbArchiv.Controls.Add(Me.tbArciveProgParam)
        Me.gbArchiv.Controls.Add(Me.bnArchive)
        Me.gbArchiv.Controls.Add(Me.tbSrvArchivePath)
        Me.gbArchiv.Controls.Add(Me.lblSrvArchivePath)
        Me.gbArchiv.Controls.Add(Me.bnSrvArchivePath)
        Me.gbArchiv.Location = New System.Drawing.Point(5, 97)
        Me.gbArchiv.Name = "gbArchiv"
        Me.gbArchiv.Size = New System.Drawing.Size(362, 226)
        Me.gbArchiv.TabIndex = 60
        Me.gbArchiv.TabStop = False
        Me.gbArchiv.Text = "NorraVia"
        '
        'cbHideGroupArchive
        '
        Me.cbHideGroupArchive.AutoSize = True
        Me.cbHideGroupArchive.Location = New System.Drawing.Point(5, 74)
        Me.cbHideGroupArchive.Name = "cbHideGroupArchive"
        Me.cbHideGroupArchive.Size = New System.Drawing.Size(167, 17)
        Me.cbHideGroupArchive.TabIndex = 65
        Me.cbHideGroupArchive.Text = "Gruppe ausblenden in Ribbon"
        Me.cbHideGroupArchive.UseVisualStyleBackColor = True
        '
        'gbOoF
        '
        Me.gbOoF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbOoF.Controls.Add(Me.bnSrvOoMPath)
        Me.gbOoF.Controls.Add(Me.tbSrvOoMPath)
        Me.gbOoF.Controls.Add(Me.lblSrvOoMPath)
        Me.gbOoF.Controls.Add(Me.lblOoMProgParam)
        Me.gbOoF.Controls.Add(Me.tbOoMProgParam)
        Me.gbOoF.Controls.Add(Me.cbCaptureCommand)
        Me.gbOoF.Controls.Add(Me.cbDisableBigButton)
        Me.gbOoF.Controls.Add(Me.cbDisableOOF)
        Me.gbOoF.Controls.Add(Me.lblOOFStartFile)
        Me.gbOoF.Controls.Add(Me.tbOOFStartFile)
        Me.gbOoF.Controls.Add(Me.bnOOFStartFile)
        Me.gbOoF.Location = New System.Drawing.Point(373, 97)
        Me.gbOoF.Name = "gbOoF"
        Me.gbOoF.Size = New System.Drawing.Size(362, 226)
        Me.gbOoF.TabIndex = 61
        Me.gbOoF.TabStop = False
        Me.gbOoF.Text = "CI-Out-of-Office Manager"
        '
        'bnSrvOoMPath
        '
        Me.bnSrvOoMPath.Location = New System.Drawing.Point(315, 120)
        Me.bnSrvOoMPath.Name = "bnSrvOoMPath"
        Me.bnSrvOoMPath.Size = New System.Drawing.Size(30, 23)
        Me.bnSrvOoMPath.TabIndex = 52
        Me.bnSrvOoMPath.Text = "..."
        Me.bnSrvOoMPath.UseVisualStyleBackColor = True
        '
        'tbSrvOoMPath
        '
        Me.tbSrvOoMPath.Location = New System.Drawing.Point(9, 122)
        Me.tbSrvOoMPath.Name = "tbSrvOoMPath"
        Me.tbSrvOoMPath.Size = New System.Drawing.Size(300, 20)
        Me.tbSrvOoMPath.TabIndex = 64
        '
        'lblSrvOoMPath
        '
        Me.lblSrvOoMPath.AutoSize = True
        Me.lblSrvOoMPath.Location = New System.Drawing.Point(6, 105)
        Me.lblSrvOoMPath.Name = "lblSrvOoMPath"
        Me.lblSrvOoMPath.Size = New System.Drawing.Size(192, 13)
        Me.lblSrvOoMPath.TabIndex = 65
        Me.lblSrvOoMPath.Text = "Pfad zum Out-of-Office auf dem Server:"
        '
        'lblOoMProgParam
        '
        Me.lblOoMProgParam.AutoSize = True
        Me.lblOoMProgParam.Location = New System.Drawing.Point(6, 65)
        Me.lblOoMProgParam.Name = "lblOoMProgParam"
        Me.lblOoMProgParam.Size = New System.Drawing.Size(58, 13)
        Me.lblOoMProgParam.TabIndex = 53
        Me.lblOoMProgParam.Text = "Parameter:"
        '
        'tbOoMProgParam
        '
        Me.tbOoMProgParam.Location = New System.Drawing.Point(9, 82)
        Me.tbOoMProgParam.Name = "tbOoMProgParam"
        Me.tbOoMProgParam.Size = New System.Drawing.Size(300, 20)
        Me.tbOoMProgParam.TabIndex = 52
        '
        'cbCaptureCommand
        '
        Me.cbCaptureCommand.AutoSize = True
        Me.cbCaptureCommand.Location = New System.Drawing.Point(9, 176)
        Me.cbCaptureCommand.Name = "cbCaptureCommand"
        Me.cbCaptureCommand.Size = New System.Drawing.Size(176, 17)
        Me.cbCaptureCommand.TabIndex = 63
        Me.cbCaptureCommand.Text = "Capture Out-of-Office Command"
        Me.cbCaptureCommand.UseVisualStyleBackColor = True
        '
        'cbDisableBigButton
        '
        Me.cbDisableBigButton.AutoSize = True
        Me.cbDisableBigButton.Location = New System.Drawing.Point(9, 199)
        Me.cbDisableBigButton.Name = "cbDisableBigButton"
        Me.cbDisableBigButton.Size = New System.Drawing.Size(262, 17)
        Me.cbDisableBigButton.TabIndex = 62
        Me.cbDisableBigButton.Text = "Hide Automatic Reply Button in Information Center"
        Me.cbDisableBigButton.UseVisualStyleBackColor = True
        '
        'cbDisableOOF
        '
        Me.cbDisableOOF.AutoSize = True
        Me.cbDisableOOF.Location = New System.Drawing.Point(9, 153)
        Me.cbDisableOOF.Name = "cbDisableOOF"
        Me.cbDisableOOF.Size = New System.Drawing.Size(211, 17)
        Me.cbDisableOOF.TabIndex = 59
        Me.cbDisableOOF.Text = "Disable Out-of-Office Wizard in Outlook"
        Me.cbDisableOOF.UseVisualStyleBackColor = True
        '
        'gbHideButtons2
        '
        Me.gbHideButtons2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbHideButtons2.Controls.Add(Me.cbHideOOFManager)
        Me.gbHideButtons2.Location = New System.Drawing.Point(373, 329)
        Me.gbHideButtons2.Name = "gbHideButtons2"
        Me.gbHideButtons2.Size = New System.Drawing.Size(362, 89)
        Me.gbHideButtons2.TabIndex = 51
        Me.gbHideButtons2.TabStop = False
        Me.gbHideButtons2.Text = "Schaltflächen ausblenden"
        '
        'cbHideGroupOOF
        '
        Me.cbHideGroupOOF.AutoSize = True
        Me.cbHideGroupOOF.Location = New System.Drawing.Point(373, 74)
        Me.cbHideGroupOOF.Name = "cbHideGroupOOF"
        Me.cbHideGroupOOF.Size = New System.Drawing.Size(167, 17)
        Me.cbHideGroupOOF.TabIndex = 64
        Me.cbHideGroupOOF.Text = "Gruppe ausblenden in Ribbon"
        Me.cbHideGroupOOF.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tbPrg3)
        Me.GroupBox1.Controls.Add(Me.bnPrg3)
        Me.GroupBox1.Controls.Add(Me.lblPrg3)
        Me.GroupBox1.Controls.Add(Me.lblPrg1)
        Me.GroupBox1.Controls.Add(Me.tbPrg1)
        Me.GroupBox1.Controls.Add(Me.bnPrg1)
        Me.GroupBox1.Controls.Add(Me.tbPrg2)
        Me.GroupBox1.Controls.Add(Me.bnPrg2)
        Me.GroupBox1.Controls.Add(Me.lblPrg2)
        Me.GroupBox1.Location = New System.Drawing.Point(741, 97)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(362, 226)
        Me.GroupBox1.TabIndex = 67
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "DalmeLia Sonstige"
        '
        'tbPrg3
        '
        Me.tbPrg3.Location = New System.Drawing.Point(10, 122)
        Me.tbPrg3.Name = "tbPrg3"
        Me.tbPrg3.Size = New System.Drawing.Size(300, 20)
        Me.tbPrg3.TabIndex = 51
        '
        'bnPrg3
        '
        Me.bnPrg3.Location = New System.Drawing.Point(316, 120)
        Me.bnPrg3.Name = "bnPrg3"
        Me.bnPrg3.Size = New System.Drawing.Size(30, 23)
        Me.bnPrg3.TabIndex = 52
        Me.bnPrg3.Text = "..."
        Me.bnPrg3.UseVisualStyleBackColor = True
        '
        'lblPrg3
        '
        Me.lblPrg3.AutoSize = True
        Me.lblPrg3.Location = New System.Drawing.Point(7, 105)
        Me.lblPrg3.Name = "lblPrg3"
        Me.lblPrg3.Size = New System.Drawing.Size(198, 13)
        Me.lblPrg3.TabIndex = 53
        Me.lblPrg3.Text = "Starte Datei bei Klick auf Schaltfläche 3:"
        '
        'lblPrg1
        '
        Me.lblPrg1.AutoSize = True
        Me.lblPrg1.Location = New System.Drawing.Point(7, 25)
        Me.lblPrg1.Name = "lblPrg1"
        Me.lblPrg1.Size = New System.Drawing.Size(198, 13)
        Me.lblPrg1.TabIndex = 46
        Me.lblPrg1.Text = "Starte Datei bei Klick auf Schaltfläche 1:"
        '
        'tbPrg1
        '
        Me.tbPrg1.Location = New System.Drawing.Point(10, 42)
        Me.tbPrg1.Name = "tbPrg1"
        Me.tbPrg1.Size = New System.Drawing.Size(300, 20)
        Me.tbPrg1.TabIndex = 33
        '
        'bnPrg1
        '
        Me.bnPrg1.Location = New System.Drawing.Point(316, 40)
        Me.bnPrg1.Name = "bnPrg1"
        Me.bnPrg1.Size = New System.Drawing.Size(30, 23)
        Me.bnPrg1.TabIndex = 34
        Me.bnPrg1.Text = "..."
        Me.bnPrg1.UseVisualStyleBackColor = True
        '
        'tbPrg2
        '
        Me.tbPrg2.Location = New System.Drawing.Point(10, 82)
        Me.tbPrg2.Name = "tbPrg2"
        Me.tbPrg2.Size = New System.Drawing.Size(300, 20)
        Me.tbPrg2.TabIndex = 41
        '
        'bnPrg2
        '
        Me.bnPrg2.Location = New System.Drawing.Point(316, 80)
        Me.bnPrg2.Name = "bnPrg2"
        Me.bnPrg2.Size = New System.Drawing.Size(30, 23)
        Me.bnPrg2.TabIndex = 42
        Me.bnPrg2.Text = "..."
        Me.bnPrg2.UseVisualStyleBackColor = True
        '
        'lblPrg2
        '
        Me.lblPrg2.AutoSize = True
        Me.lblPrg2.Location = New System.Drawing.Point(7, 65)
        Me.lblPrg2.Name = "lblPrg2"
        Me.lblPrg2.Size = New System.Drawing.Size(198, 13)
        Me.lblPrg2.TabIndex = 49
        Me.lblPrg2.Text = "Starte Datei bei Klick auf Schaltfläche 2:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cbHidePrg3)
        Me.GroupBox2.Controls.Add(Me.cbHidePrg2)
        Me.GroupBox2.Controls.Add(Me.cbHidePrg1)
        Me.GroupBox2.Location = New System.Drawing.Point(741, 329)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(362, 89)
        Me.GroupBox2.TabIndex = 66
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Schaltflächen ausblenden"
        '
        'cbHidePrg3
        '
        Me.cbHidePrg3.AutoSize = True
        Me.cbHidePrg3.Location = New System.Drawing.Point(6, 65)
        Me.cbHidePrg3.Name = "cbHidePrg3"
        Me.cbHidePrg3.Size = New System.Drawing.Size(94, 17)
        Me.cbHidePrg3.TabIndex = 15
        Me.cbHidePrg3.Text = "Schaltfläche 3"
        Me.cbHidePrg3.UseVisualStyleBackColor = True
        '
        'cbHidePrg2
        '
        Me.cbHidePrg2.AutoSize = True
        Me.cbHidePrg2.Location = New System.Drawing.Point(6, 42)
        Me.cbHidePrg2.Name = "cbHidePrg2"
        Me.cbHidePrg2.Size = New System.Drawing.Size(94, 17)
        Me.cbHidePrg2.TabIndex = 14
        Me.cbHidePrg2.Text = "Schaltfläche 2"
        Me.cbHidePrg2.UseVisualStyleBackColor = True
        '
        'cbHidePrg1
        '
        Me.cbHidePrg1.AutoSize = True
        Me.cbHidePrg1.Location = New System.Drawing.Point(6, 19)
        Me.cbHidePrg1.Name = "cbHidePrg1"
        Me.cbHidePrg1.Size = New System.Drawing.Size(94, 17)
        Me.cbHidePrg1.TabIndex = 11
        Me.cbHidePrg1.Text = "Schaltfläche 1"
        Me.cbHidePrg1.UseVisualStyleBackColor = True
        '
        'cbDeactivateMultiLanguage
        '
        Me.cbDeactivateMultiLanguage.AutoSize = True
        Me.cbDeactivateMultiLanguage.Location = New System.Drawing.Point(106, 442)
        Me.cbDeactivateMultiLanguage.Name = "cbDeactivateMultiLanguage"
        Me.cbDeactivateMultiLanguage.Size = New System.Drawing.Size(168, 17)
        Me.cbDeactivateMultiLanguage.TabIndex = 15
        Me.cbDeactivateMultiLanguage.Text = "Mehrsprachigkeit deaktivieren"
        Me.cbDeactivateMultiLanguage.UseVisualStyleBackColor = True
        '
        'rbSpain
        '
        Me.rbSpain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbSpain.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbSpain.AutoCheck = False
        Me.rbSpain.Image = CType(resources.GetObject("rbSpain.Image"), System.Drawing.Image)
        Me.rbSpain.Location = New System.Drawing.Point(70, 437)
        Me.rbSpain.Name = "rbSpain"
        Me.rbSpain.Size = New System.Drawing.Size(26, 24)
        Me.rbSpain.TabIndex = 68
        Me.rbSpain.UseVisualStyleBackColor = True
        Me.rbSpain.Visible = False
        '
        'rbGerman
        '
        Me.rbGerman.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbGerman.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbGerman.Checked = True
        Me.rbGerman.Image = My.Resources.Resources.flag_germany
        Me.rbGerman.Location = New System.Drawing.Point(12, 437)
        Me.rbGerman.Name = "rbGerman"
        Me.rbGerman.Size = New System.Drawing.Size(28, 24)
        Me.rbGerman.TabIndex = 63
        Me.rbGerman.TabStop = True
        Me.rbGerman.UseVisualStyleBackColor = True
        '
        'rbEnglish
        '
        Me.rbEnglish.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbEnglish.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbEnglish.AutoCheck = False
        Me.rbEnglish.Image = My.Resources.Resources.flag_united_kingdom
        Me.rbEnglish.Location = New System.Drawing.Point(42, 437)
        Me.rbEnglish.Name = "rbEnglish"
        Me.rbEnglish.Size = New System.Drawing.Size(26, 24)
        Me.rbEnglish.TabIndex = 62
        Me.rbEnglish.UseVisualStyleBackColor = True
        '
        'bnApply
        '
        Me.bnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bnApply.Image = My.Resources.Resources.check
        Me.bnApply.Location = New System.Drawing.Point(1006, 434)
        Me.bnApply.Name = "bnApply"
        Me.bnApply.Size = New System.Drawing.Size(100, 30)
        Me.bnApply.TabIndex = 59
        Me.bnApply.Text = "Apply"
        Me.bnApply.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'bnOK
        '
        Me.bnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bnOK.Image = My.Resources.Resources.ok
        Me.bnOK.Location = New System.Drawing.Point(802, 434)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(100, 30)
        Me.bnOK.TabIndex = 57
        Me.bnOK.Text = "OK"
        Me.bnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'bnCancel
        '
        Me.bnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Image = My.Resources.Resources.delete2
        Me.bnCancel.Location = New System.Drawing.Point(904, 434)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(100, 30)
        Me.bnCancel.TabIndex = 58
        Me.bnCancel.Text = "Cancel"
        Me.bnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ciConfig_frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1126, 476)
        Me.Controls.Add(Me.rbSpain)
        Me.Controls.Add(Me.cbDeactivateMultiLanguage)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cbHideGroupArchive)
        Me.Controls.Add(Me.cbHideGroupOOF)
        Me.Controls.Add(Me.rbGerman)
        Me.Controls.Add(Me.rbEnglish)
        Me.Controls.Add(Me.gbOoF)
        Me.Controls.Add(Me.gbArchiv)
        Me.Controls.Add(Me.gbHideButtons)
        Me.Controls.Add(Me.gbHideButtons2)
        Me.Controls.Add(Me.bnApply)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.splitter1)
        Me.Controls.Add(Me.panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ciConfig_frm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DalmeLia"
        Me.gbHideButtons.ResumeLayout(False)
        Me.gbHideButtons.PerformLayout()
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbArchiv.ResumeLayout(False)
        Me.gbArchiv.PerformLayout()
        Me.gbOoF.ResumeLayout(False)
        Me.gbOoF.PerformLayout()
        Me.gbHideButtons2.ResumeLayout(False)
        Me.gbHideButtons2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbHideInformation As System.Windows.Forms.CheckBox
    Friend WithEvents cbHideArcStart As System.Windows.Forms.CheckBox
    Friend WithEvents lblArchiveProgParam As System.Windows.Forms.Label
    Friend WithEvents tbArciveProgParam As System.Windows.Forms.TextBox
    Friend WithEvents gbHideButtons As System.Windows.Forms.GroupBox
    Friend WithEvents cbHideOOFManager As System.Windows.Forms.CheckBox
    Friend WithEvents bnOOFStartFile As System.Windows.Forms.Button
    Friend WithEvents lblOOFStartFile As System.Windows.Forms.Label
    Friend WithEvents tbOOFStartFile As System.Windows.Forms.TextBox
    Friend WithEvents bnSrvArchivePath As System.Windows.Forms.Button
    Friend WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSrvArchivePath As System.Windows.Forms.Label
    Friend WithEvents tbSrvArchivePath As System.Windows.Forms.TextBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents bnArchive As System.Windows.Forms.Button
    Friend WithEvents bnProgram As System.Windows.Forms.Button
    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents tbProgram As System.Windows.Forms.TextBox
    Friend WithEvents lblArchive As System.Windows.Forms.Label
    Friend WithEvents splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbArchive As System.Windows.Forms.TextBox
    Friend WithEvents bnApply As System.Windows.Forms.Button
    Friend WithEvents bnOK As System.Windows.Forms.Button
    Friend WithEvents bnCancel As System.Windows.Forms.Button
    Friend WithEvents gbArchiv As System.Windows.Forms.GroupBox
    Friend WithEvents gbOoF As System.Windows.Forms.GroupBox
    Friend WithEvents gbHideButtons2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbDisableBigButton As System.Windows.Forms.CheckBox
    Friend WithEvents cbDisableOOF As System.Windows.Forms.CheckBox
    Friend WithEvents cbCaptureCommand As System.Windows.Forms.CheckBox
    Friend WithEvents rbGerman As System.Windows.Forms.RadioButton
    Friend WithEvents rbEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents cbHideGroupArchive As System.Windows.Forms.CheckBox
    Friend WithEvents cbHideGroupOOF As System.Windows.Forms.CheckBox
    Friend WithEvents lblOoMProgParam As System.Windows.Forms.Label
    Friend WithEvents tbOoMProgParam As System.Windows.Forms.TextBox
    Friend WithEvents bnSrvOoMPath As System.Windows.Forms.Button
    Friend WithEvents tbSrvOoMPath As System.Windows.Forms.TextBox
    Friend WithEvents lblSrvOoMPath As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbPrg3 As System.Windows.Forms.TextBox
    Friend WithEvents bnPrg3 As System.Windows.Forms.Button
    Friend WithEvents lblPrg3 As System.Windows.Forms.Label
    Friend WithEvents lblPrg1 As System.Windows.Forms.Label
    Friend WithEvents tbPrg1 As System.Windows.Forms.TextBox
    Friend WithEvents bnPrg1 As System.Windows.Forms.Button
    Friend WithEvents tbPrg2 As System.Windows.Forms.TextBox
    Friend WithEvents bnPrg2 As System.Windows.Forms.Button
    Friend WithEvents lblPrg2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbHidePrg3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbHidePrg2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbHidePrg1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbDeactivateMultiLanguage As System.Windows.Forms.CheckBox
    Friend WithEvents rbSpain As System.Windows.Forms.RadioButton
End Class
