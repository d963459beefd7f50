''' <summary>
''' Edits per-user settings stored with SaveSetting and GetSetting under one application and
''' section: archive and out-of-office program paths and parameters, three start programs, flags
''' that hide or disable buttons and ribbon groups, and the caption language. Init loads each value
''' into its control and only then turns on change tracking. After that, text, check and radio
''' events set the changed flag, and SetbuttonState turns that flag into the Apply button's enabled
''' state. OK and Apply both write through SaveSettings, while Cancel closes without writing.
''' SetButtonLanguage fills the captions and records the language in cLanguage, which is persisted
''' only on save, and ExportSettings writes the stored key to a .reg file through reg.exe.
''' </summary>
Public Class ciConfig_frm
    ''' <summary>
    ''' Stays False until Init has filled the controls, so the TextChanged, CheckedChanged and Click
    ''' handlers ignore events raised while values are loaded. Init sets it True even when loading
    ''' fails.
    ''' </summary>
    Dim isLoaded As Boolean = False
    ''' <summary>
    ''' Dirty flag shown through bnApply.Enabled. Any tracked edit sets it; SaveSettings and the end
    ''' of a successful Init clear it.
    ''' </summary>
    Dim changed As Boolean = False
    ''' <summary>
    ''' Language code last passed to SetButtonLanguage, written as SetLanguage on save. Init
    ''' replaces this starting value with the stored one.
    ''' </summary>
    Dim cLanguage As String = "de"

    ''' <summary>
    ''' Closes without writing, so edits and a language chosen since the last save never reach the
    ''' stored settings.
    ''' </summary>
    Private Sub bnCancel_Click(sender As Object, e As EventArgs) Handles bnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After saving, changed is False, so SetbuttonState disables Apply. SetButtonLanguage then
    ''' reapplies the captions for the saved language.
    ''' </summary>
    Private Sub bnApply_Click(sender As Object, e As EventArgs) Handles bnApply.Click
        SaveSettings()
        SetbuttonState()
        SetButtonLanguage(cLanguage)
    End Sub

    ''' <summary>
    ''' Each group box follows its hide-group check box, so ticking cbHideGroupArchive disables
    ''' gbArchiv. Every change handler calls this so Apply and both boxes stay in step.
    ''' </summary>
    Private Sub SetbuttonState()
        bnApply.Enabled = changed
        gbArchiv.Enabled = Not cbHideGroupArchive.Checked
        gbOoF.Enabled = Not cbHideGroupOOF.Checked
    End Sub

    Private Sub SaveSettings()
        ' Cleared before any write, so the callers' following SetbuttonState disables Apply.
        changed = False
        SaveSetting("bralaria GmbH", "dalmeLia", "ArchiveExePath", tbProgram.Text)
        SaveSetting("bralaria GmbH", "dalmeLia", "ArchiveParams", tbArciveProgParam.Text)

        SaveSetting("bralaria GmbH", "dalmeLia", "ArchivePath", tbArchive.Text)
        SaveSetting("bralaria GmbH", "dalmeLia", "ArchiveAtSrv", tbSrvArchivePath.Text)
        SaveSetting("bralaria GmbH", "dalmeLia", "OOFStartFile", tbOOFStartFile.Text)
        SaveSetting("bralaria GmbH", "dalmeLia", "OOFParams", tbOoMProgParam.Text)
        SaveSetting("bralaria GmbH", "dalmeLia", "OOFPath", tbSrvOoMPath.Text)

        'show/hide disabled flags
        SaveSetting("bralaria GmbH", "dalmeLia", "bnInfoHide", cbHideInformation.Checked)
        ' Booleans are stored in their string form, "True" or "False", which Init converts back
        ' when assigning to Checked.
        SaveSetting("bralaria GmbH", "dalmeLia", "bnArcStartHide", cbHideArcStart.Checked)
        SaveSetting("bralaria GmbH", "dalmeLia", "bnOofStartHide", cbHideOOFManager.Checked)
        SaveSetting("bralaria GmbH", "dalmeLia", "DisableOOFCommand", cbDisableOOF.Checked)
        SaveSetting("bralaria GmbH", "dalmeLia", "DisableOOFButton", cbDisableBigButton.Checked)
        SaveSetting("bralaria GmbH", "dalmeLia", "CaptureCommand", cbCaptureCommand.Checked)
        SaveSetting("bralaria GmbH", "dalmeLia", "HideGroupArchive", cbHideGroupArchive.Checked)
        SaveSetting("bralaria GmbH", "dalmeLia", "HideGroupOOF", cbHideGroupOOF.Checked)
        ' Only the flag is saved here; its effect on the language radios is applied live by
        ' DeactivateMultiLanguage_CheckedChanged.
        SaveSetting("bralaria GmbH", "dalmeLia", "DeactivateMultiLanguage", cbDeactivateMultiLanguage.Checked)

        ' These header and ribbon caption keys have no control on this form. Each is read with its
        ' default and written straight back, so a missing key is created with that default on the
        ' first save, while an existing value is kept unchanged.
        Dim sHeaderInfo As String = GetSetting("bralaria GmbH", "dalmeLia", "regHeaderInfo", "Information")
        Dim sHeaderPrg1 As String = GetSetting("bralaria GmbH", "dalmeLia", "regHeaderPrg1", "Start 1")
        Dim sHeaderPrg2 As String = GetSetting("bralaria GmbH", "dalmeLia", "regHeaderPrg2", "Start 2")
        Dim sHeaderPrg3 As String = GetSetting("bralaria GmbH", "dalmeLia", "regHeaderPrg3", "Start 3")
        Dim sRibbonTagCaption As String = GetSetting("bralaria GmbH", "dalmeLia", "RibbonTagCaption", "bralaria")
        Dim sRibbonGroupCaption As String = GetSetting("bralaria GmbH", "dalmeLia", "RibbonGroupCaption", "dalmelia © bralaria 2013")

        SaveSetting("bralaria GmbH", "dalmeLia", "regHeaderInfo", sHeaderInfo)
        SaveSetting("bralaria GmbH", "dalmeLia", "regHeaderPrg1", sHeaderPrg1)
        SaveSetting("bralaria GmbH", "dalmeLia", "regHeaderPrg2", sHeaderPrg2)
        SaveSetting("bralaria GmbH", "dalmeLia", "regHeaderPrg3", sHeaderPrg3)
        SaveSetting("bralaria GmbH", "dalmeLia", "RibbonTagCaption", sRibbonTagCaption)
        SaveSetting("bralaria GmbH", "dalmeLia", "RibbonGroupCaption", sRibbonGroupCaption)
        'starts
        SaveSetting("bralaria GmbH", "dalmeLia", "regPrg1", tbPrg1.Text)
        SaveSetting("bralaria GmbH", "dalmeLia", "regPrg2", tbPrg2.Text)
        SaveSetting("bralaria GmbH", "dalmeLia", "regPrg3", tbPrg3.Text)
        'hide
        SaveSetting("bralaria GmbH", "dalmeLia", "regHideInfo", cbHideInformation.Checked)
        ' The hide-info line above writes the same check box as bnInfoHide, so after a save both
        ' keys always hold the same value.
        SaveSetting("bralaria GmbH", "dalmeLia", "regHidePrg1", cbHidePrg1.Checked)
        SaveSetting("bralaria GmbH", "dalmeLia", "regHidePrg2", cbHidePrg2.Checked)
        SaveSetting("bralaria GmbH", "dalmeLia", "regHidePrg3", cbHidePrg3.Checked)

        ' SetButtonLanguage keeps its argument as given, so cLanguage can hold a code other than
        ' en, es or de if such a code was stored, and it is written back unchanged.
        SaveSetting("bralaria GmbH", "dalmeLia", "SetLanguage", cLanguage)
    End Sub

    ''' <summary>
    ''' The Click event is handled, not CheckedChanged. The Checked changes that SetButtonLanguage
    ''' makes in code therefore neither re-enter these handlers nor mark the form changed during
    ''' Init.
    ''' </summary>
    Private Sub rbSpain_Click(sender As Object, e As EventArgs) Handles rbSpain.Click
        changed = True
        SetbuttonState()
        SetButtonLanguage("es")
    End Sub

    Private Sub rbGerman_Click(sender As Object, e As EventArgs) Handles rbGerman.Click
        changed = True
        SetbuttonState()
        SetButtonLanguage("de")
    End Sub

    Private Sub rbEnglish_Click(sender As Object, e As EventArgs) Handles rbEnglish.Click
        changed = True
        SetbuttonState()
        SetButtonLanguage("en")
    End Sub

    ''' <summary>
    ''' Sets the radio buttons and captions for a language code and stores the code unchanged in
    ''' cLanguage. All three radios are cleared first so that exactly one ends up checked.
    ''' </summary>
    Private Sub SetButtonLanguage(sLng As String)
        cLanguage = sLng
        rbGerman.Checked = False
        rbSpain.Checked = False
        rbEnglish.Checked = False

        ' The comparison ignores case, so "EN" selects English. Any code other than en or es, such
        ' as "fr", falls to the German branch, while cLanguage still holds "fr".
        If sLng.ToLower = "en" Then
            rbEnglish.Checked = True

            cbHideGroupArchive.Text = "Hide group in ribbon"
            cbHideGroupOOF.Text = "Hide group in ribbon"
            lblProgram.Text = "Start data with click on ''NorraVia Start:''"
            lblArchiveProgParam.Text = "Parameter:"
            lblArchive.Text = "Path to Offline-Archives:"
            lblSrvArchivePath.Text = "Path to NorraVia on server:"
            lblSrvOoMPath.Text = "Path to Out-Of-Office on server:"
            gbHideButtons.Text = "Hide buttons"
            cbHideInformation.Text = "Information"
            cbHideArcStart.Text = "Start archive"
            lblOOFStartFile.Text = "Start data with click on ''OOF-Manager:''"
            cbDisableOOF.Text = "Disable Out-Of-Office wizard in Outlook"
            cbCaptureCommand.Text = "Capture Out-Of-Office command"
            cbDisableBigButton.Text = "Hide automatic reply button in information center"
            gbHideButtons2.Text = "Hide buttons"
            cbHideOOFManager.Text = "Out-of-Office manager"
            bnOK.Text = "Ok"
            bnCancel.Text = "Cancel"
            bnApply.Text = "Apply"

            lblPrg1.Text = "Start program with click on button 1:"
            lblPrg2.Text = "Start program with click on button 2:"
            lblPrg3.Text = "Start program with click on button 3:"
            GroupBox2.Text = "Hide buttons"
            cbHideInformation.Text = "Information"
            cbHidePrg1.Text = "Button 1"
            cbHidePrg2.Text = "Button 2"
            cbHidePrg3.Text = "Button 3"
            cbDeactivateMultiLanguage.Text = "Disable multilanguage"
        ElseIf sLng.ToLower = "es" Then
            rbSpain.Checked = True
        Else
            rbGerman.Checked = True

            cbHideGroupArchive.Text = "Gruppe ausblenden in Ribbon"
            cbHideGroupOOF.Text = "Gruppe ausblenden in Ribbon"
            lblProgram.Text = "Starte Datei bei Klick auf ''NorraVia starten:''"
            lblArchiveProgParam.Text = "Parameter:"
            lblArchive.Text = "Pfad zu den Offline-Archiven:"
            lblSrvArchivePath.Text = "Pfad zum NorraVia auf dem Server:"
            lblSrvOoMPath.Text = "Pfad zum Out-of-Office auf dem Server:"
            gbHideButtons.Text = "Schaltflächen ausblenden"
            cbHideInformation.Text = "Information"
            cbHideArcStart.Text = "Archiv starten"
            lblOOFStartFile.Text = "Starte Datei bei Klick auf ''OOF-Manager:''"
            cbDisableOOF.Text = "Out-of-Office Assistent deaktivieren"
            cbCaptureCommand.Text = "Out-of-Office Schaltfläche abfangen"
            cbDisableBigButton.Text = "Automatische Antworten in Informationscenter ausblenden"
            gbHideButtons2.Text = "Schaltflächen ausblenden"
            cbHideOOFManager.Text = "Out-of-Office Manager"
            bnOK.Text = "OK"
            bnCancel.Text = "Abbrechen"
            bnApply.Text = "Übernehmen"
            lblPrg1.Text = "Starte Datei bei Klick auf Schaltfläche 1:"
            lblPrg2.Text = "Starte Datei bei Klick auf Schaltfläche 2:"
            lblPrg3.Text = "Starte Datei bei Klick auf Schaltfläche 3:"
            GroupBox2.Text = "Schaltflächen ausblenden"
            cbHideInformation.Text = "Information"
            cbHidePrg1.Text = "Schaltfläche 1"
            cbHidePrg2.Text = "Schaltfläche 2"
            cbHidePrg3.Text = "Schaltfläche 3"
            cbDeactivateMultiLanguage.Text = "Deaktiviere Mehrsprachigkeit"
        End If
    End Sub

    ''' <summary>
    ''' Loads every stored value into the controls and applies the stored language, and only then
    ''' sets isLoaded. This order keeps the loading itself from counting as an edit.
    ''' </summary>
    Sub Init()
        Try
            ' The stored string is converted implicitly to Boolean, and a value that is not a
            ' Boolean string throws into the Catch. A True value fires
            ' DeactivateMultiLanguage_CheckedChanged at this point, and the changed flag it sets
            ' is undone at the end of Init.
            cbDeactivateMultiLanguage.Checked = GetSetting("bralaria GmbH", "dalmeLia", "DeactivateMultiLanguage", "false")
            Dim sLng As String = GetSetting("bralaria GmbH", "dalmeLia", "SetLanguage", "de")
            SetButtonLanguage(sLng.ToLower)
            ' Also set here because the CheckedChanged handler does not fire when the check box
            ' keeps its current state.
            rbEnglish.Enabled = Not cbDeactivateMultiLanguage.Checked
            rbGerman.Enabled = Not cbDeactivateMultiLanguage.Checked
            rbSpain.Enabled = Not cbDeactivateMultiLanguage.Checked

            'txt change
            tbProgram.Text = GetSetting("bralaria GmbH", "dalmeLia", "ArchiveExePath", "")
            If String.IsNullOrEmpty(tbProgram.Text) Then
                tbProgram.Text = ""
            End If

            tbArchive.Text = GetSetting("bralaria GmbH", "dalmeLia", "ArchivePath", "")
            If String.IsNullOrEmpty(tbArchive.Text) Then
                tbArchive.Text = ""
            End If


            tbArciveProgParam.Text = GetSetting("bralaria GmbH", "dalmeLia", "ArchiveParams", "")

            tbSrvArchivePath.Text = GetSetting("bralaria GmbH", "dalmeLia", "ArchiveAtSrv", "")

            tbOOFStartFile.Text = GetSetting("bralaria GmbH", "dalmeLia", "OOFStartFile", "")
            tbOoMProgParam.Text = GetSetting("bralaria GmbH", "dalmeLia", "OOFParams", "")
            tbSrvOoMPath.Text = GetSetting("bralaria GmbH", "dalmeLia", "OOFPath", "")

            'disable button
            cbHideInformation.Checked = GetSetting("bralaria GmbH", "dalmeLia", "bnInfoHide", "False")
            cbHideArcStart.Checked = GetSetting("bralaria GmbH", "dalmeLia", "bnArcStartHide", "False")
            cbHideOOFManager.Checked = GetSetting("bralaria GmbH", "dalmeLia", "bnOofStartHide", "False")
            cbDisableOOF.Checked = GetSetting("bralaria GmbH", "dalmeLia", "DisableOOFCommand", "False")
            cbDisableBigButton.Checked = GetSetting("bralaria GmbH", "dalmeLia", "DisableOOFButton", "False")
            cbCaptureCommand.Checked = GetSetting("bralaria GmbH", "dalmeLia", "CaptureCommand", "False")
            ' The hide-group boxes appear only in the Click handler, so loading them sets nothing.
            ' The SetbuttonState call below applies their effect on the group boxes.
            cbHideGroupArchive.Checked = GetSetting("bralaria GmbH", "dalmeLia", "HideGroupArchive", "False")
            cbHideGroupOOF.Checked = GetSetting("bralaria GmbH", "dalmeLia", "HideGroupOOF", "False")

            tbPrg1.Text = GetSetting("bralaria GmbH", "dalmeLia", "regPrg1", "")
            tbPrg2.Text = GetSetting("bralaria GmbH", "dalmeLia", "regPrg2", "")
            tbPrg3.Text = GetSetting("bralaria GmbH", "dalmeLia", "regPrg3", "")

            ' The hide-info key that SaveSettings also writes is not read back here;
            ' cbHideInformation is loaded from bnInfoHide only.
            cbHidePrg1.Checked = GetSetting("bralaria GmbH", "dalmeLia", "regHidePrg1", "False")
            cbHidePrg2.Checked = GetSetting("bralaria GmbH", "dalmeLia", "regHidePrg2", "False")
            cbHidePrg3.Checked = GetSetting("bralaria GmbH", "dalmeLia", "regHidePrg3", "False")

            isLoaded = True
            ' Cleared after all loads, so flags raised while loading, such as by the language lock
            ' above, leave Apply disabled.
            changed = False
            SetbuttonState()
        Catch ex As Exception
            ' On failure, fields after the failing one keep their previous contents. isLoaded is
            ' still set so later edits are tracked, but changed and the button states are not
            ' refreshed.
            MessageBox.Show(ex.ToString)
            isLoaded = True
        End Try


    End Sub

    ''' <summary>
    ''' Saves every value, even when nothing changed, and then closes.
    ''' </summary>
    Private Sub bnOK_Click(sender As Object, e As EventArgs) Handles bnOK.Click
        SaveSettings()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also fires when a browse dialog below writes a new path, so picking a file or folder marks
    ''' the form changed. A cancelled dialog leaves both the text and the flag untouched.
    ''' </summary>
    Private Sub tb_TextChanged(sender As Object, e As EventArgs) Handles tbProgram.TextChanged, tbOOFStartFile.TextChanged, tbSrvArchivePath.TextChanged, _
            tbArchive.TextChanged, tbArciveProgParam.TextChanged, tbOoMProgParam.TextChanged, tbSrvOoMPath.TextChanged, _
            tbPrg1.TextChanged, tbPrg2.TextChanged, tbPrg3.TextChanged

        If isLoaded Then
            changed = True
            SetbuttonState()
        End If
    End Sub

    ''' <summary>
    ''' cbHideGroupArchive and cbHideGroupOOF are not listed here; only cb_Click tracks them.
    ''' </summary>
    Private Sub cb_CheckedChanged(sender As Object, e As EventArgs) Handles cbHideInformation.CheckedChanged, cbHideArcStart.CheckedChanged, cbHideOOFManager.CheckedChanged, _
            cbDisableOOF.CheckedChanged, cbDisableBigButton.CheckedChanged, cbCaptureCommand.CheckedChanged, _
            cbHidePrg1.CheckedChanged, cbHidePrg2.CheckedChanged, cbHidePrg3.CheckedChanged
        If isLoaded Then
            changed = True
            SetbuttonState()
        End If
    End Sub

    ''' <summary>
    ''' Overlaps cb_CheckedChanged for most boxes, so one user click can set changed twice with the
    ''' same result. Only user interaction raises Click, so values set in code never reach this
    ''' handler.
    ''' </summary>
    Private Sub cb_Click(sender As Object, e As EventArgs) Handles cbHideInformation.Click, cbHideArcStart.Click, cbHideOOFManager.Click, _
            cbHideGroupArchive.Click, cbHideGroupOOF.Click, cbHidePrg1.Click, cbHidePrg2.Click, cbHidePrg3.Click
        If isLoaded Then
            changed = True
            SetbuttonState()
        End If
    End Sub

    ''' <summary>
    ''' Only an OK result replaces tbProgram's text, and its TextChanged handler then marks the form
    ''' changed.
    ''' </summary>
    Private Sub bnProgram_Click(sender As Object, e As EventArgs) Handles bnProgram.Click
        Dim openFileDialog1 As New OpenFileDialog()
        If (openFileDialog1.ShowDialog() = DialogResult.OK) Then
            tbProgram.Text = openFileDialog1.FileName
        End If

        openFileDialog1 = Nothing
    End Sub

    ''' <summary>
    ''' SelectedPath replaces the text only on OK. The server-path buttons below follow the same
    ''' pattern.
    ''' </summary>
    Private Sub bnArchive_Click(sender As Object, e As EventArgs) Handles bnArchive.Click
        Dim dia As New FolderBrowserDialog
        If (dia.ShowDialog = DialogResult.OK) Then
            tbArchive.Text = dia.SelectedPath
        End If
        dia = Nothing
    End Sub

    Private Sub bnSrvArchivePath_Click(sender As Object, e As EventArgs) Handles bnSrvArchivePath.Click
        Dim dia As New FolderBrowserDialog
        If (dia.ShowDialog = DialogResult.OK) Then
            tbSrvArchivePath.Text = dia.SelectedPath
        End If
        dia = Nothing
    End Sub

    Private Sub bnOOFStartFile_Click(sender As Object, e As EventArgs) Handles bnOOFStartFile.Click
        Dim openFileDialog1 As New OpenFileDialog()
        If (openFileDialog1.ShowDialog() = DialogResult.OK) Then

            tbOOFStartFile.Text = openFileDialog1.FileName
        End If
        openFileDialog1 = Nothing
    End Sub

    ''' <summary>
    ''' Exports the registry key under which SaveSetting keeps this section, so the .reg file holds
    ''' every value this form writes. The success message appears only when ExportSettings returns
    ''' True; failures show their own error box.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim sfd As New SaveFileDialog
        If sfd.ShowDialog() = DialogResult.OK Then
            If ExportSettings(sfd.FileName, "HKEY_CURRENT_USER\Software\VB and VBA Program Settings\bralaria GmbH\dalmeLia\") Then
                MessageBox.Show("Reg-Datei wurde auf " & sfd.FileName & " erzeugt", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        sfd = Nothing
    End Sub


    ''' <summary>
    ''' Returns True only if the target file exists after reg.exe has finished. Any exception is
    ''' shown in a message box and gives False.
    ''' </summary>
    Public Function ExportSettings(ByVal FileName As String, ByVal Section As String) As Boolean
        Try
            ' An existing file is removed first so that its presence afterwards reflects this
            ' export. A failed delete is ignored.
            If System.IO.File.Exists(FileName) Then
                Try
                    System.IO.File.Delete(FileName)
                Catch ex As Exception
                End Try
            End If
            ' Quoting turns C:\My Files\s.reg into "C:\My Files\s.reg", so a path with spaces
            ' reaches reg.exe as one argument. The Trim below strips the quotes again before
            ' File.Exists.
            FileName = """" & FileName & """"
            ' Shell starts reg.exe with a hidden window and waits for it; /y overwrites a file that
            ' could not be deleted instead of prompting. A trailing backslash is cut from the key, as
            ' it would escape the closing quote. True means the file was written.
            Shell("reg.exe export """ & Section.TrimEnd("\"c) & """ " & FileName & " /y", AppWinStyle.Hide, True)
            Return System.IO.File.Exists(FileName.Trim(""""c))
        Catch Ex As Exception
            MessageBox.Show(Ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub bnSrvOoMPath_Click(sender As Object, e As EventArgs) Handles bnSrvOoMPath.Click
        Dim dia As New FolderBrowserDialog
        If (dia.ShowDialog = DialogResult.OK) Then
            tbSrvOoMPath.Text = dia.SelectedPath
        End If
        dia = Nothing
    End Sub

    ''' <summary>
    ''' Each of the three start-program buttons fills only its own text box, and the TextChanged
    ''' handler marks the form changed.
    ''' </summary>
    Private Sub bnPrg1_Click(sender As Object, e As EventArgs) Handles bnPrg1.Click
        Dim openFileDialog1 As New OpenFileDialog()
        If (openFileDialog1.ShowDialog() = DialogResult.OK) Then
            tbPrg1.Text = openFileDialog1.FileName
        End If

        openFileDialog1 = Nothing
    End Sub

    Private Sub bnPrg2_Click(sender As Object, e As EventArgs) Handles bnPrg2.Click
        Dim openFileDialog1 As New OpenFileDialog()
        If (openFileDialog1.ShowDialog() = DialogResult.OK) Then
            tbPrg2.Text = openFileDialog1.FileName
        End If

        openFileDialog1 = Nothing
    End Sub

    Private Sub bnPrg3_Click(sender As Object, e As EventArgs) Handles bnPrg3.Click
        Dim openFileDialog1 As New OpenFileDialog()
        If (openFileDialog1.ShowDialog() = DialogResult.OK) Then
            tbPrg3.Text = openFileDialog1.FileName
        End If

        openFileDialog1 = Nothing
    End Sub

    ''' <summary>
    ''' Not gated by isLoaded, so it also runs when Init restores the flag, and Init's final reset
    ''' clears the changed flag set here. The lock disables all three language radios but keeps the
    ''' current language.
    ''' </summary>
    Private Sub DeactivateMultiLanguage_CheckedChanged(sender As Object, e As EventArgs) Handles cbDeactivateMultiLanguage.CheckedChanged

        rbEnglish.Enabled = Not cbDeactivateMultiLanguage.Checked
        rbGerman.Enabled = Not cbDeactivateMultiLanguage.Checked
        rbSpain.Enabled = Not cbDeactivateMultiLanguage.Checked
        changed = True
        SetbuttonState()
    End Sub
End Class
