' Stand-in for Microsoft Outlook: registers the add-in (/regserver, /unregserver), loads the add-ins
' listed in Outlook's Addins key, shows their ribbon tabs or command bars, Outlook's own Out-of-Office
' command, the File tab's Info page and the options dialog, and raises the add-in's events on a click.
' Usage: Outlook.exe /regserver | /unregserver | [major version, default 16]
Imports AddinExpress.MSO
Imports Microsoft.Win32
Imports System.Reflection
Imports System.Runtime.InteropServices

Module Program
    Private Const AddinAssembly As String = "dalmeLia.dll"

    <STAThread()> _
    Sub Main(ByVal args As String())
        If args.Length > 0 AndAlso args(0).ToLower = "/regserver" Then
            Register(GetType(ComRegisterFunctionAttribute))
        ElseIf args.Length > 0 AndAlso args(0).ToLower = "/unregserver" Then
            Register(GetType(ComUnregisterFunctionAttribute))
        Else
            Application.Run(New OutlookWindow(If(args.Length > 0, CInt(args(0)), 16)))
        End If
    End Sub

    ''' <summary>
    ''' What regasm does for the add-in assembly beside this program: calls each method marked with
    ''' the given attribute with the type that holds it.
    ''' </summary>
    Private Sub Register(ByVal attribute As Type)
        Dim addin As Assembly = Assembly.LoadFrom(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, AddinAssembly))
        For Each t As Type In addin.GetTypes()
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static)
                If m.IsDefined(attribute, False) Then m.Invoke(Nothing, New Object() {t})
            Next
        Next
    End Sub
End Module

''' <summary>
''' The application object handed to each add-in. The stand-in has no mail folders, so there is no
''' explorer window to return.
''' </summary>
Public Class OutlookApplication
    Implements Microsoft.Office.Interop.Outlook._Application

    Public Function ActiveExplorer() As Microsoft.Office.Interop.Outlook.Explorer Implements Microsoft.Office.Interop.Outlook._Application.ActiveExplorer
        Return Nothing
    End Function
End Class

Public Class OutlookWindow
    Inherits Form

    Private Const AddinsKey As String = "Software\Microsoft\Office\Outlook\Addins"
    Private ReadOnly version As Integer
    Private ReadOnly modules As New List(Of ADXAddinModule)
    Private ribbon As TabControl
    Private selectedTab As Integer = 2

    Public Sub New(ByVal version As Integer)
        Me.version = version
        Text = String.Format("Posteingang - Outlook {0} (Stand-in)", version)
        Size = New Size(1000, 420)
        For Each hive As RegistryKey In {Registry.CurrentUser, Registry.LocalMachine}
            Using addins As RegistryKey = hive.OpenSubKey(AddinsKey)
                If addins Is Nothing Then Continue For
                For Each name As String In addins.GetSubKeyNames()
                    Using key As RegistryKey = addins.OpenSubKey(name)
                        If CInt(key.GetValue("LoadBehavior", 0)) <> 3 Then Continue For
                    End Using
                    Dim addin As ADXAddinModule = CreateObject(name)
                    addin.ConnectHost(New OutlookApplication(), version)
                    modules.Add(addin)
                Next
            End Using
        Next
        Rebuild()
    End Sub

    ''' <summary>
    ''' The components of type T in every loaded module's container.
    ''' </summary>
    Private Function Find(Of T)() As List(Of T)
        Return modules.SelectMany(Function(m) m.GetContainer().Components.OfType(Of T)()).ToList()
    End Function

    ''' <summary>
    ''' Builds the window anew from the modules' controls, so captions, pressed state and visibility
    ''' show what the add-in set last.
    ''' </summary>
    Private Sub Rebuild()
        If ribbon IsNot Nothing Then selectedTab = ribbon.SelectedIndex
        For Each c As Control In Controls.Cast(Of Control)().ToArray()
            c.Dispose()
        Next
        If version >= 14 Then
            ribbon = New TabControl With {.Dock = DockStyle.Top, .Height = 160}
            ribbon.TabPages.Add(Page("Datei", Backstage()))
            ribbon.TabPages.Add(Page("Start", Group("Abwesend", OofCommandButton())))
            For Each tab As ADXRibbonTab In Find(Of ADXRibbonTab)()
                ribbon.TabPages.Add(Page(tab.Caption, tab.Controls.Where(Function(g) g.Visible).Select(Function(g) Group(g.Caption, g.Controls.Where(Function(b) b.Visible).Select(AddressOf RibbonButton).ToArray())).ToArray()))
            Next
            Dim bars As List(Of ADXCommandBar) = Find(Of ADXCommandBar)().Where(Function(b) b.UseForRibbon).ToList()
            If bars.Count > 0 Then ribbon.TabPages.Add(Page("Add-Ins", bars.Select(Function(b) Group(b.CommandBarName, BarButtons(b).ToArray())).ToArray()))
            ribbon.SelectedIndex = Math.Min(selectedTab, ribbon.TabCount - 1)
            Controls.Add(ribbon)
        Else
            For Each bar As ADXCommandBar In Find(Of ADXCommandBar)()
                Dim strip As New ToolStrip()
                For Each b As ADXCommandBarButton In bar.Controls.Where(Function(x) x.Visible)
                    strip.Items.Add(b.Caption, Nothing, Sub() Clicked(AddressOf b.DoClick))
                Next
                Controls.Add(strip)
            Next
            Dim tools As New ToolStripMenuItem("Extras")
            tools.DropDownItems.Add("Abwesenheits-Assistent...", Nothing, Sub() Clicked(AddressOf OofCommand))
            tools.DropDownItems.Add("Optionen...", Nothing, Sub() Clicked(AddressOf ShowOptions))
            Dim menu As New MenuStrip()
            menu.Items.Add(tools)
            Controls.Add(menu)
        End If
    End Sub

    Private Function Page(ByVal caption As String, ParamArray groups As Control()) As TabPage
        Dim p As New TabPage(caption)
        Dim flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        flow.Controls.AddRange(groups)
        p.Controls.Add(flow)
        Return p
    End Function

    Private Function Group(ByVal caption As String, ParamArray buttons As Control()) As Control
        Dim box As New GroupBox With {.Text = caption, .AutoSize = True, .MinimumSize = New Size(120, 110)}
        Dim flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoSize = True}
        flow.Controls.AddRange(buttons)
        box.Controls.Add(flow)
        Return box
    End Function

    Private Function HostButton(ByVal caption As String, ByVal action As Action) As Button
        Dim b As New Button With {.Text = caption, .AutoSize = True}
        AddHandler b.Click, Sub() Clicked(action)
        Return b
    End Function

    ''' <summary>
    ''' A ribbon button shows its pressed state as a pushed-in button.
    ''' </summary>
    Private Function RibbonButton(ByVal b As ADXRibbonButton) As Control
        Dim c As New CheckBox With {.Text = b.Caption, .Appearance = Appearance.Button, .AutoCheck = False, .Checked = b.Pressed, .AutoSize = True}
        AddHandler c.Click, Sub() Clicked(AddressOf b.DoClick)
        Return c
    End Function

    Private Function BarButtons(ByVal bar As ADXCommandBar) As IEnumerable(Of Control)
        Return bar.Controls.Where(Function(b) b.Visible).Select(Function(b) HostButton(b.Caption, AddressOf b.DoClick))
    End Function

    ''' <summary>
    ''' Runs what a click asks, then shows the add-in's controls anew once the click has ended.
    ''' </summary>
    Private Sub Clicked(ByVal action As Action)
        action()
        BeginInvoke(New MethodInvoker(AddressOf Rebuild))
    End Sub

    ''' <summary>
    ''' Outlook's own Out-of-Office button (IdMso "OutOfOffice"), disabled while an add-in disables
    ''' the command.
    ''' </summary>
    Private Function OofCommandButton() As Button
        Dim b As Button = HostButton("Automatische Antworten", AddressOf OofCommand)
        b.Enabled = Not Find(Of ADXRibbonCommand)().Any(Function(c) c.IdMso = "OutOfOffice" AndAlso Not c.Enabled)
        Return b
    End Function

    ''' <summary>
    ''' Outlook's Out-of-Office command: the add-ins bound to it (ribbon command from version 14,
    ''' built-in control 5621 below) may cancel it; otherwise Outlook's assistant opens.
    ''' </summary>
    Private Sub OofCommand()
        Dim cancelled As Boolean = False
        If version >= 14 Then
            For Each c As ADXRibbonCommand In Find(Of ADXRibbonCommand)().Where(Function(x) x.IdMso = "OutOfOffice")
                If c.DoAction() Then cancelled = True
            Next
        Else
            For Each c As ADXBuiltInControl In Find(Of ADXBuiltInControl)().Where(Function(x) x.Id = 5621)
                If c.DoActionEx() Then cancelled = True
            Next
        End If
        If Not cancelled Then MessageBox.Show("Outlook öffnet hier seinen Assistenten für automatische Antworten.", "Automatische Antworten")
    End Sub

    ''' <summary>
    ''' The File tab's Info page: Outlook's Out-of-Office group unless an enabled backstage view hides
    ''' it, the groups that enabled views add, and the options.
    ''' </summary>
    Private Function Backstage() As Control()
        Dim groups As List(Of ADXBackstageGroup) = Find(Of ADXBackstageView)().Where(Function(v) v.Enabled) _
            .SelectMany(Function(v) v.Controls).Where(Function(t) t.IdMso = "TabAccounts").SelectMany(Function(t) t.FirstColumn).ToList()
        Dim items As New List(Of Control)
        If Not groups.Any(Function(g) g.IdMso = "GroupOutOfOffice" AndAlso Not g.Visible) Then
            items.Add(Group("Automatische Antworten", OofCommandButton()))
        End If
        For Each g As ADXBackstageGroup In groups.Where(Function(x) String.IsNullOrEmpty(x.IdMso) AndAlso x.Visible)
            items.Add(Group(g.Caption, g.PrimaryItem.Select(Function(b) HostButton(b.Caption, AddressOf b.DoClick)).ToArray()))
        Next
        items.Add(Group("Optionen", HostButton("Optionen", AddressOf ShowOptions)))
        Return items.ToArray()
    End Function

    ''' <summary>
    ''' Outlook's options dialog with a tab for each add-in's property page: titled PageTitle, holding
    ''' a new instance of the type PageType from the add-in's assembly.
    ''' </summary>
    Private Sub ShowOptions()
        Using dialog As New Form With {.Text = "Outlook-Optionen", .Size = New Size(520, 360), .StartPosition = FormStartPosition.CenterParent}
            Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
            For Each m As ADXAddinModule In modules.Where(Function(x) Not String.IsNullOrEmpty(x.PageType))
                Dim p As New TabPage(m.PageTitle)
                Dim content As Control = CType(Activator.CreateInstance(m.GetType().Assembly.GetType(m.PageType, True)), Control)
                content.Dock = DockStyle.Fill
                p.Controls.Add(content)
                tabs.TabPages.Add(p)
            Next
            dialog.Controls.Add(tabs)
            dialog.Controls.Add(New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom})
            dialog.ShowDialog(Me)
        End Using
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        For Each m As ADXAddinModule In modules
            m.UninstallControls()
            m.Dispose()
        Next
        MyBase.OnFormClosed(e)
    End Sub
End Class
