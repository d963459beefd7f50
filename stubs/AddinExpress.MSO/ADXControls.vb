' Stand-in for the Add-in Express framework (AddinExpress.MSO): the ribbon, command bar and backstage
' controls that AddinModule creates. Each one adds itself to the container it is given and keeps what
' is set; its Do... method raises its event the way Outlook's callback does, for the stand-in host.

Public Enum ADXRibbons
    adxRibbonOutlookExplorer = 1
End Enum

Public Enum ADXRibbonXControlSize
    Regular = 0
    Large = 1
End Enum

Public Enum ADXMsoButtonStyle
    adxMsoButtonIcon = 1
    adxMsoButtonIconAndCaption = 3
End Enum

Public Enum ADXOfficeHostApp
    ohaOutlook = 2
End Enum

Public Interface IRibbonControl
End Interface

Public Class ADXCancelEventArgs
    Inherits EventArgs
    Public Property Cancel As Boolean
End Class

Public Class ADXRibbonTab
    Inherits Component
    Public Property Caption As String
    Public Property Id As String
    Public Property Ribbons As ADXRibbons
    Public ReadOnly Property Controls As New List(Of ADXRibbonGroup)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub
End Class

Public Class ADXRibbonGroup
    Inherits Component
    Public Property Caption As String
    Public Property Id As String
    Public Property Image As Integer
    Public Property ImageList As ImageList
    Public Property ImageTransparentColor As Color
    Public Property Ribbons As ADXRibbons
    Public Property Visible As Boolean = True
    Public ReadOnly Property Controls As New List(Of ADXRibbonButton)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub
End Class

Public Class ADXRibbonButton
    Inherits Component
    Implements IRibbonControl
    Public Property Caption As String
    Public Property Id As String
    Public Property Image As Integer
    Public Property ImageList As ImageList
    Public Property ImageTransparentColor As Color
    Public Property Ribbons As ADXRibbons
    Public Property Pressed As Boolean
    Public Property Size As ADXRibbonXControlSize
    Public Property Visible As Boolean = True

    Public Event OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    Public Sub DoClick()
        RaiseEvent OnClick(Me, Me, Pressed)
    End Sub
End Class

''' <summary>
''' Binds to one of Outlook's own ribbon commands by IdMso.
''' </summary>
Public Class ADXRibbonCommand
    Inherits Component
    Implements IRibbonControl
    Public Property Id As String
    Public Property IdMso As String
    Public Property Ribbons As ADXRibbons
    Public Property Enabled As Boolean = True

    Public Event OnAction(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean, ByVal e As ADXCancelEventArgs)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    ''' <summary>
    ''' Returns True when a handler cancelled the command, so that the host skips its own action.
    ''' </summary>
    Public Function DoAction() As Boolean
        Dim e As New ADXCancelEventArgs()
        RaiseEvent OnAction(Me, Me, False, e)
        Return e.Cancel
    End Function
End Class

''' <summary>
''' Binds to one of Outlook's own command bar controls by its Id.
''' </summary>
Public Class ADXBuiltInControl
    Inherits Component
    Public Property CommandBar As ADXCommandBar
    Public Property ControlTag As String
    Public Property Id As Integer

    Public Event ActionEx(ByVal sender As Object, ByVal e As ADXCancelEventArgs)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    ''' <summary>
    ''' Returns True when a handler cancelled the command, so that the host skips its own action.
    ''' </summary>
    Public Function DoActionEx() As Boolean
        Dim e As New ADXCancelEventArgs()
        RaiseEvent ActionEx(Me, e)
        Return e.Cancel
    End Function
End Class

Public Class ADXCommandBar
    Inherits Component
    Public Property CommandBarName As String
    Public Property CommandBarTag As String
    Public Property SupportedApps As ADXOfficeHostApp
    Public Property Temporary As Boolean
    Public Property UpdateCounter As Integer
    Public Property UseForRibbon As Boolean
    Public ReadOnly Property Controls As New List(Of ADXCommandBarButton)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub
End Class

Public Class ADXCommandBarButton
    Inherits Component
    Public Property Caption As String
    Public Property ControlTag As String
    Public Property Image As Integer
    Public Property ImageList As ImageList
    Public Property ImageTransparentColor As Color
    Public Property Style As ADXMsoButtonStyle
    Public Property Temporary As Boolean
    Public Property UpdateCounter As Integer
    Public Property Visible As Boolean = True

    Public Event Click(ByVal sender As Object)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    Public Sub DoClick()
        RaiseEvent Click(Me)
    End Sub
End Class

Public Class ADXBackstageView
    Inherits Component
    Public Property Id As String
    Public Property Ribbons As ADXRibbons
    Public Property Enabled As Boolean = True
    Public ReadOnly Property Controls As New List(Of ADXBackstageTab)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub
End Class

Public Class ADXBackstageTab
    Inherits Component
    Public Property Caption As String
    Public Property Id As String
    Public Property IdMso As String
    Public Property Ribbons As ADXRibbons
    Public ReadOnly Property FirstColumn As New List(Of ADXBackstageGroup)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub
End Class

''' <summary>
''' A group with an IdMso stands for one of Outlook's own groups; Visible False hides that group.
''' </summary>
Public Class ADXBackstageGroup
    Inherits Component
    Public Property Caption As String
    Public Property HelperText As String
    Public Property Id As String
    Public Property IdMso As String
    Public Property InsertBeforeId As String
    Public Property Ribbons As ADXRibbons
    Public Property Visible As Boolean = True
    Public ReadOnly Property PrimaryItem As New List(Of ADXBackstageRegularButton)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub
End Class

Public Class ADXBackstageRegularButton
    Inherits Component
    Implements IRibbonControl
    Public Property Caption As String
    Public Property Id As String
    Public Property Image As Integer
    Public Property ImageList As ImageList
    Public Property ImageTransparentColor As Color
    Public Property Ribbons As ADXRibbons

    Public Event OnClick(ByVal sender As Object, ByVal control As IRibbonControl)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    Public Sub DoClick()
        RaiseEvent OnClick(Me, Me)
    End Sub
End Class

''' <summary>
''' The base of a page that an add-in adds to Outlook's options dialog.
''' </summary>
Public Class ADXOlPropertyPage
    Inherits UserControl
End Class
