''' <summary>
''' The settings dialog, opened by the button of the options page.
''' </summary>
Public Class OptionsTests
    ''' <summary>
    ''' Clicks the page's button with the page hosted in a shown form, as Outlook's options dialog
    ''' hosts it; work is handed the settings dialog and must close it.
    ''' </summary>
    Private Shared Sub OpenSettings(ByVal work As Action(Of ciConfig_frm))
        ' The page is added to the form's controls before Show, so it is already part of the shown
        ' form when its button is clicked.
        Using options As New Form()
            Dim page As New ArchivePropertyPage()
            options.Controls.Add(page)
            options.Show()
            ' The cast throws InvalidCastException if the modal form is not a ciConfig_frm.
            WithModal(AddressOf page.bnSettings.PerformClick, Sub(f) work(CType(f, ciConfig_frm)))
        End Using
    End Sub

    <Fact>
    Public Sub OpensWithSettingsAndApplySavesEdits()
        Reset("ArchiveExePath", "/opt/archive", "HideGroupOOF", "True")
        Dim program As String = Nothing, saved As String = Nothing
        Dim applyAtOpen, oofBoxAtOpen, applyAfterEdit, applyAfterSave, languageAfterDeactivate As Boolean
        ' Values are only captured inside the callback and asserted after it returns, because a
        ' failed assertion here would throw before bnCancel is clicked and leave the dialog open.
        OpenSettings(Sub(d)
                         program = d.tbProgram.Text
                         applyAtOpen = d.bnApply.Enabled
                         oofBoxAtOpen = d.gbOoF.Enabled
                         d.tbPrg1.Text = "/opt/prg1"
                         applyAfterEdit = d.bnApply.Enabled
                         d.bnApply.PerformClick()
                         ' Read straight back from stored settings under the same application and
                         ' section the dialog writes, showing that Apply saves without closing the
                         ' dialog.
                         saved = GetSetting("bralaria GmbH", "dalmeLia", "regPrg1")
                         applyAfterSave = d.bnApply.Enabled
                         d.cbDeactivateMultiLanguage.Checked = True
                         languageAfterDeactivate = d.rbEnglish.Enabled
                         d.bnCancel.PerformClick()
                     End Sub)
        Assert.Equal("/opt/archive", program)
        Assert.False(applyAtOpen)
        Assert.False(oofBoxAtOpen)
        Assert.True(applyAfterEdit)
        Assert.Equal("/opt/prg1", saved)
        Assert.False(applyAfterSave)
        Assert.False(languageAfterDeactivate)
    End Sub

    <Fact>
    Public Sub CancelSavesNothing()
        Reset("ArchiveExePath", "/opt/archive")
        OpenSettings(Sub(d)
                         d.tbProgram.Text = "/opt/other"
                         d.bnCancel.PerformClick()
                     End Sub)
        ' Cancel must leave the stored path as it was before the dialog opened, despite the edit
        ' to tbProgram.
        Assert.Equal("/opt/archive", GetSetting("bralaria GmbH", "dalmeLia", "ArchiveExePath"))
        ' GetSetting returns an empty string for a missing value, so this shows Cancel wrote no
        ' language at all.
        Assert.Equal("", GetSetting("bralaria GmbH", "dalmeLia", "SetLanguage"))
    End Sub

    <Fact>
    Public Sub EnglishRelabelsAndOkSavesLanguage()
        Reset()
        Dim cancel As String = Nothing, programsBox As String = Nothing
        OpenSettings(Sub(d)
                         ' Choosing English relabels the dialog at once, and OK then stores the
                         ' language code en.
                         d.rbEnglish.PerformClick()
                         cancel = d.bnCancel.Text
                         programsBox = d.GroupBox2.Text
                         d.bnOK.PerformClick()
                     End Sub)
        Assert.Equal("Cancel", cancel)
        Assert.Equal("Hide buttons", programsBox)
        Assert.Equal("en", GetSetting("bralaria GmbH", "dalmeLia", "SetLanguage"))
    End Sub

    <Fact>
    Public Sub ExportSettingsReportsOnlyAWrittenFile()
        Reset()
        ' This reg.exe writes its arguments to reg.exe.out, so no other file is ever written.
        Script("reg.exe")
        Dim key As String = "HKEY_CURRENT_USER\Software\VB and VBA Program Settings\bralaria GmbH\dalmeLia"
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        ' Folder goes first on PATH, joined with a colon, so the scripted reg.exe is found before
        ' any other.
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & path)
        Try
            Using d As New ciConfig_frm()
                ' The key is passed with a trailing backslash, yet the recorded command has none,
                ' so ExportSettings drops it and appends /y.
                Assert.True(d.ExportSettings(Folder & "/reg.exe.out", key & "\"))
                Assert.Equal("export " & key & " " & Folder & "/reg.exe.out /y", Ran("reg.exe"))
                ' The script never writes this target, so False shows the result depends on the
                ' target file existing afterwards.
                Assert.False(d.ExportSettings(Folder & "/settings.reg", key & "\"))
            End Using
        Finally
            ' Restored in Finally so a failed assertion cannot leave the altered PATH to later
            ' tests.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Sub
End Class
