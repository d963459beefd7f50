' Stand-in for the Add-in Express framework (AddinExpress.MSO): the base of an Outlook add-in module.
' Only what AddinModule uses, plus ConnectHost, through which the stand-in Outlook connects a module.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Public Class ADXAddinModule
    Inherits Component

    Private Shared _currentInstance As ADXAddinModule
    Private _hostApplication As Object
    Private _hostMajorVersion As Integer

    Public Property AddinName As String
    Public Property PageTitle As String
    Public Property PageType As String
    Public Property RegisterForAllUsers As Boolean
    Public Property SupportedApps As ADXOfficeHostApp

    Public Event AddinInitialize(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()
        _currentInstance = Me
    End Sub

    Public Shared ReadOnly Property CurrentInstance() As ADXAddinModule
        Get
            Return _currentInstance
        End Get
    End Property

    Public ReadOnly Property HostApplication() As Object
        Get
            Return _hostApplication
        End Get
    End Property

    Public ReadOnly Property HostMajorVersion() As Integer
        Get
            Return _hostMajorVersion
        End Get
    End Property

    Public Overridable Function GetContainer() As IContainer
        Return Nothing
    End Function

    ''' <summary>
    ''' The host removes the module's controls itself when it closes; nothing is left to undo here.
    ''' </summary>
    Public Overridable Sub UninstallControls()
    End Sub

    ''' <summary>
    ''' What Outlook does when it loads the add-in: hands over its application object and major
    ''' version, then raises AddinInitialize.
    ''' </summary>
    Public Sub ConnectHost(ByVal application As Object, ByVal majorVersion As Integer)
        _hostApplication = application
        _hostMajorVersion = majorVersion
        RaiseEvent AddinInitialize(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Lists the add-in in Outlook's Addins key (LocalMachine when it registers for all users),
    ''' so that the host loads it at its start.
    ''' </summary>
    Public Shared Sub ADXRegister(ByVal t As Type)
        Dim addin As ADXAddinModule = CType(Activator.CreateInstance(t), ADXAddinModule)
        Using key As RegistryKey = AddinsRoot(addin).CreateSubKey(AddinsKey(t))
            key.SetValue("FriendlyName", addin.AddinName)
            key.SetValue("LoadBehavior", 3, RegistryValueKind.DWord)
        End Using
        addin.Dispose()
    End Sub

    Public Shared Sub ADXUnregister(ByVal t As Type)
        Dim addin As ADXAddinModule = CType(Activator.CreateInstance(t), ADXAddinModule)
        AddinsRoot(addin).DeleteSubKeyTree(AddinsKey(t), False)
        addin.Dispose()
    End Sub

    Private Shared Function AddinsRoot(ByVal addin As ADXAddinModule) As RegistryKey
        Return If(addin.RegisterForAllUsers, Registry.LocalMachine, Registry.CurrentUser)
    End Function

    Private Shared Function AddinsKey(ByVal t As Type) As String
        Return "Software\Microsoft\Office\Outlook\Addins\" & Marshal.GenerateProgIdForType(t)
    End Function
End Class
