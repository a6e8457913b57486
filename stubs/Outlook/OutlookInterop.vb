' Stand-in for Outlook's object model (Microsoft.Office.Interop.Outlook), which is not served
' here: only the members the add-in calls. The stand-in Outlook program implements them.
Namespace Microsoft.Office.Interop.Outlook

    Public Interface _Application
        Function ActiveExplorer() As Explorer
    End Interface

    Public Interface Explorer
        ReadOnly Property Selection() As Selection
        Event SelectionChange()
    End Interface

    Public Interface Selection
        ReadOnly Property Count() As Integer
        Default ReadOnly Property Item(ByVal index As Object) As Object
    End Interface

    Public Interface MailItem
    End Interface

End Namespace
