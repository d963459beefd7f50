Imports Microsoft.Win32

''' <summary>
''' The COM register functions list the add-in in Outlook's Addins key and remove it again.
''' </summary>
Public Class RegistrationTests
    <Fact>
    Public Sub RegisterListsAddinAndUnregisterRemovesIt()
        Reset()
        ' The module registers for all users.
        Const key As String = "Software\Microsoft\Office\Outlook\Addins\dalmeLia.AddinModule"
        AddinModule.AddinRegister(GetType(AddinModule))
        Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(key)
            Assert.Equal(3, k.GetValue("LoadBehavior"))
            Assert.Equal("dalmeLia", k.GetValue("FriendlyName"))
        End Using
        AddinModule.AddinUnregister(GetType(AddinModule))
        Assert.Null(Registry.LocalMachine.OpenSubKey(key))
    End Sub
End Class
