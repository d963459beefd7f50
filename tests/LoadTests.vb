Public Class LoadTests
    Private Shared Function InContainer(ByVal m As AddinModule, ByVal c As Object) As Boolean
        Return m.GetContainer().Components.Cast(Of Object).Contains(c)
    End Function

    <Fact>
    Public Sub HostStartShowsGroupsForSettingsAndVersion()
        Settings.Reset("HideGroupArchive", "True", "regPrg1", "/tmp/prg1")
        Dim m As New AddinModule()
        m.ConnectHost(Nothing, 16)
        Assert.False(m.AdxRibbonGroupArchive.Visible)
        Assert.True(m.AdxRibbonInfoGrp.Visible)
        Assert.True(m.AdxRbStartPrg1.Visible)
        Assert.False(m.AdxRbStartPrg2.Visible)
        Assert.False(m.AdxRbStartPrg3.Visible)
        Assert.False(m.dalmeLia.UseForRibbon)
        Assert.False(InContainer(m, m.AdxBuiltInControl1))

        Dim old As New AddinModule()
        old.ConnectHost(Nothing, 12)
        Assert.True(InContainer(old, old.AdxBuiltInControl1))
        Assert.True(old.dalmeLia.UseForRibbon)
    End Sub
End Class
