''' <summary>
''' What the module shows once the host has created and connected it.
''' </summary>
Public Class LoadTests
    ''' <summary>
    ''' Membership is tested with Contains over the container's components, so each component is
    ''' compared with c by default equality.
    ''' </summary>
    Private Shared Function InContainer(ByVal m As AddinModule, ByVal c As Object) As Boolean
        Return m.GetContainer().Components.Cast(Of Object).Contains(c)
    End Function

    <Fact>
    Public Sub HostStartShowsGroupsForSettingsAndVersion()
        Reset("HideGroupArchive", "True", "regPrg1", "/tmp/prg1")
        Dim m As AddinModule = Loaded()
        Assert.False(m.AdxRibbonGroupArchive.Visible)
        Assert.True(m.AdxRibbonInfoGrp.Visible)
        Assert.True(m.AdxRbStartPrg1.Visible)
        Assert.False(m.AdxRbStartPrg2.Visible)
        Assert.False(m.AdxRbStartPrg3.Visible)
        Assert.False(m.dalmeLia.UseForRibbon)
        ' With default loading, AdxBuiltInControl1 is expected to be gone from the container and
        ' dalmeLia not to serve the ribbon.
        Assert.False(InContainer(m, m.AdxBuiltInControl1))

        ' Loading with 12 instead is expected to keep AdxBuiltInControl1 in the container and turn
        ' UseForRibbon on, the reverse of the default case above.
        Dim old As AddinModule = Loaded(12)
        Assert.True(InContainer(old, old.AdxBuiltInControl1))
        Assert.True(old.dalmeLia.UseForRibbon)
    End Sub

    <Fact>
    Public Sub ExtrasGroupHiddenWhenEveryProgramIsHidden()
        Reset("regPrg1", "/tmp/prg1", "regHidePrg1", "True")
        ' The module is only constructed, not loaded, so the hidden-program setting must already
        ' take effect in the constructor.
        Assert.False(New AddinModule().AdxRibbonInfoGrp.Visible)
    End Sub

    <Fact>
    Public Sub SettingsSetCaptionsAndOutlooksCommand()
        Reset("RibbonTagCaption", "Firma", "regHeaderPrg1", "Wiki", "DeactivateMultiLanguage", "True",
              "DisableOOFCommand", "True", "DisableOOFButton", "True")
        Dim m As New AddinModule()
        Assert.Equal("Firma", m.AdxRTabBralaRia.Caption)
        Assert.Equal("Wiki", m.AdxCbbStartPrg1.Caption)
        Assert.False(m.AdxRbEnglish.Visible)
        Assert.False(m.AdxCbbGerman.Visible)
        Assert.False(m.AdxRibbonCommand1.Enabled)
        Assert.True(m.AdxBackstageView1.Enabled)
    End Sub
End Class
