''' <summary>
''' The module's buttons, clicked the way the host raises their events.
''' </summary>
Public Class ButtonTests
    <Fact>
    Public Sub InformationShowsVersion()
        Reset()
        Dim version As String = Nothing
        ' WithModal's timer reads the label and closes the About dialog, which lets DoClick
        ' return.
        WithModal(AddressOf Loaded().AdxRbAbout.DoClick, Sub(f)
                                                             version = CType(f, AboutForm).lblVersion.Text
                                                             f.Close()
                                                         End Sub)
        Assert.Equal("Version: 3.0.5", version)
    End Sub

    <Fact>
    Public Sub ArchiveStartsProgramWithParameters()
        ' The padded parameters reach the script as two words, and $* joins them as "-a b".
        Reset("ArchiveExePath", Folder & "/archive", "ArchiveParams", " -a b ")
        Script("archive")
        ' A successful start shows no message box.
        Assert.Empty(Messages(AddressOf Loaded().AdxRbStartArchive.DoClick))
        Assert.Equal("-a b", Ran("archive"))
    End Sub

    <Fact>
    Public Sub ArchiveFallsBackToSyncScriptOrFails()
        ' The program path does not exist, so the click falls back to the sync script under
        ' ArchiveAtSrv and reports that once.
        Reset("ArchiveExePath", Folder & "/missing", "ArchiveAtSrv", Folder & "/srv")
        SyncScript("CI-Archive-Sync-Net.VBS")
        Dim texts As List(Of String) = Messages(AddressOf Loaded().AdxCbbStartArchive.DoClick)
        Assert.NotNull(Ran("srv/CI-Archive-Sync-Net.VBS"))
        Assert.Contains("Die automatische Synchronisation wurde gestartet", Assert.Single(texts))

        ' Reset emptied the folder, so the sync script is gone too. The click's error text
        ' contains " UND ", the progress window sits at (0,0) while the error shows, and both are
        ' gone afterwards.
        Reset("ArchiveExePath", Folder & "/missing", "ArchiveAtSrv", Folder & "/srv")
        Dim text As String = Nothing, progress As New Point(-1, -1)
        WithModal(AddressOf Loaded().AdxRbStartArchive.DoClick, Sub(f)
                                                                    text = MessageText(f)
                                                                    progress = Application.OpenForms.OfType(Of ProcessForm)().Single().Location
                                                                    f.Close()
                                                                End Sub)
        Assert.Contains(" UND ", text)
        Assert.Equal(New Point(0, 0), progress)
        Assert.Empty(Application.OpenForms.OfType(Of ProcessForm)())
        Assert.Empty(IO.Directory.GetFiles(Folder))
    End Sub

    <Fact>
    Public Sub OutOfOfficeManagerStartsWithParameters()
        Reset("OOFStartFile", Folder & "/oof", "OOFParams", "/Mode Auto")
        Script("oof")
        ' The backstage button starts the manager, and the script receives "/Mode" and "Auto".
        Assert.Empty(Messages(AddressOf Loaded().AdxBackstageRegularButton1.DoClick))
        Assert.Equal("/Mode Auto", Ran("oof"))
    End Sub

    <Fact>
    Public Sub OutOfOfficeManagerErrorsAndFallback()
        Reset()
        ' With no settings at all, the click reports that no file name is given.
        Assert.Contains("Dateiname nicht angegeben", Assert.Single(Messages(AddressOf Loaded().AdxRbStartOoF.DoClick)))

        Reset("OOFStartFile", Folder & "/missing")
        ' A missing file with no OOFPath gives one message, and it is not the sync message.
        Assert.DoesNotContain("gestartet", Assert.Single(Messages(AddressOf Loaded().AdxRbStartOoF.DoClick)))

        Reset("OOFStartFile", Folder & "/missing", "OOFPath", Folder & "/srv")
        SyncScript("CI-OOFLite-Sync-Net.VBS")
        Dim texts As List(Of String) = Messages(AddressOf Loaded().AdxCbbStartOoF.DoClick)
        Assert.NotNull(Ran("srv/CI-OOFLite-Sync-Net.VBS"))
        Assert.Contains("Die automatische Synchronisation wurde gestartet", Assert.Single(texts))
    End Sub

    <Fact>
    Public Sub CaptureCommandDecidesWhoHandlesOutlooksCommand()
        ' With CaptureCommand True, both the ribbon command (version 16) and the built-in control
        ' (version 12) start the manager and return True, cancelling Outlook's own command.
        Reset("OOFStartFile", Folder & "/oof", "CaptureCommand", "True")
        Script("oof")
        Assert.True(Loaded().AdxRibbonCommand1.DoAction())
        Assert.NotNull(Ran("oof"))
        ' Deleting the output makes the second Ran see only the built-in control's run.
        IO.File.Delete(Folder & "/oof.out")
        Assert.True(Loaded(12).AdxBuiltInControl1.DoActionEx())
        Assert.NotNull(Ran("oof"))

        Reset("OOFStartFile", Folder & "/oof", "CaptureCommand", "False")
        Script("oof")
        Assert.False(Loaded().AdxRibbonCommand1.DoAction())
        Assert.False(Loaded(12).AdxBuiltInControl1.DoActionEx())
        ' With CaptureCommand False, neither cancels and nothing runs within one second.
        Assert.Null(Ran("oof", 1))
    End Sub

    <Fact>
    Public Sub EnglishButtonSwitchesAndIsRestored()
        Reset()
        ' Captions, pressed states and the stored SetLanguage value change together. A module
        ' loaded afterwards starts with English captions.
        Dim m As AddinModule = Loaded()
        m.AdxRbEnglish.DoClick()
        Assert.Equal("Automatic Reply", m.AdxRbStartOoF.Caption)
        Assert.Equal("Start CI-Archive...", m.AdxCbbStartArchive.Caption)
        Assert.True(m.AdxRbEnglish.Pressed)
        Assert.False(m.AdxRBGerman.Pressed)
        Assert.False(m.AdxRbSpain.Pressed)
        Assert.Equal("en", GetSetting("bralaria GmbH", "dalmeLia", "SetLanguage"))
        Assert.Equal("Automatic Reply", Loaded().AdxCbbStartOoF.Caption)
    End Sub

    <Fact>
    Public Sub ProgramButtonStartsFileOrReportsIt()
        Reset("regPrg2", Folder & "/prg2")
        Script("prg2")
        Assert.Empty(Messages(AddressOf Loaded().AdxRbStartPrg2.DoClick))
        Assert.NotNull(Ran("prg2"))

        Reset("regPrg2", Folder & "/missing")
        ' A missing program file gives one message starting "File not found", and nothing is
        ' started.
        Assert.StartsWith("File not found", Assert.Single(Messages(AddressOf Loaded().AdxCbbStartPrg2.DoClick)))
        Assert.Null(Ran("missing", 1))
    End Sub
End Class
