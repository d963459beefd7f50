' Stand-in for Outlook's interop assembly (Microsoft.Office.Interop.Outlook): the interfaces that
' AddinModule names, with only the members it calls.

Public Interface _Application
    Function ActiveExplorer() As Explorer
End Interface

Public Interface _Explorer
    ReadOnly Property Selection As Selection
End Interface

Public Interface Explorer
    Inherits _Explorer
End Interface

Public Interface Selection
    Function Item(ByVal Index As Object) As Object
End Interface

Public Interface _MailItem
    ReadOnly Property MAPIOBJECT As Object
    ReadOnly Property Subject As String
End Interface

Public Interface MailItem
    Inherits _MailItem
End Interface
