Imports RenroVik.Tests.OutlookUnderTest

''' <summary>Jobs 5, 6 and 12: authorizing and deleting unverified mail, and a service that can't be reached.</summary>
Public Class ActionTests

    ''' <summary>
    ''' Started gives the three mails the ids 1001, 1002 and 1003. Authorizing puts the sender on
    ''' the service's senders list with status enabled. The service then drops every message whose
    ''' sender is on that list, so both of Bob's mails leave and only Alice's stays. For that to
    ''' happen, row 0 has to be one of Bob's mails.
    ''' </summary>
    <Fact>
    Public Sub Job05_AuthorizeRemovesTheSendersMailAndListsTheSenderAsAuthorized()
        Using outlook As OutlookUnderTest = Started(Mail("Alice <alice@example.org>", "Lunch", 7), Mail("Bob <bob@builder.test>", "Quote", 8), Mail("Bob <bob@builder.test>", "Invoice", 9))
            outlook.ClickRow("unverified_listviewMail", 0)
            outlook.Click("unverified_btnAuthorize")
            outlook.WaitForBox("Message has been authorized!")
            ' The row text is the From header as the service writes it, with the display name
            ' quoted. The detail pane has to move on to the one message that is left.
            WaitFor(Function() outlook.Rows("unverified_listviewMail").SequenceEqual({"""Alice"" <alice@example.org>"}) AndAlso outlook.Find(Of RichTextBox)("rhTxtDetail").Text.Contains("Lunch"), "the list without Bob's mail")
            outlook.ShowTab("tabSendersHdr")
            WaitFor(Function() outlook.Rows("sender_listview").SequenceEqual({"bob@builder.test"}), "Bob on the Authorized list")
        End Using
    End Sub

    ''' <summary>
    ''' The first delete takes one of Bob's mails, which leaves only Alice's 1001. Seed then deletes
    ''' 1001 in the service behind the panel's back, so the panel still lists it. Deleting it again
    ''' brings back the service's "Unknown message" failure, prefixed by the panel.
    ''' </summary>
    <Fact>
    Public Sub Job06_DeleteFromTheContextMenuRemovesTheMessage()
        Using outlook As OutlookUnderTest = Started(Mail("Alice <alice@example.org>", "Lunch", 7), Mail("Bob <bob@builder.test>", "Quote", 8))
            outlook.ClickRow("unverified_listviewMail", 0)
            ' The menu is read on the UI thread. The click is posted, not invoked, because it
            ' opens a message box and an Invoke would wait until that box closed.
            Dim menu As ContextMenuStrip = Run(Function() outlook.Find(Of ListView)("unverified_listviewMail").ContextMenuStrip)
            Post(Sub() menu.Items("DeleteToolStripMenuItem").PerformClick())
            outlook.WaitForBox("Message has been deleted!")
            WaitFor(Function() outlook.Rows("unverified_listviewMail").SequenceEqual({"""Alice"" <alice@example.org>"}) AndAlso outlook.Find(Of RichTextBox)("rhTxtDetail").Text.Contains("Lunch"), "the list without the deleted message")
            ' Alice's message deleted elsewhere: the service's error, and the next request goes through.
            outlook.Seed("deleteUnverified", "messageidnr", "1001")
            outlook.ClickRow("unverified_listviewMail", 0)
            outlook.Click("unverified_btnDelete")
            outlook.WaitForBox("Error : Unknown message: 1001")
            ' A new search reloads the list from the service, which no longer holds any unverified
            ' message. Authorize then finds no row to act on.
            outlook.Click("unverified_btnSearch")
            WaitFor(Function() outlook.Rows("unverified_listviewMail").Length = 0, "the list emptied")
            Dim list As ListView = outlook.Find(Of ListView)("unverified_listviewMail")
            Run(Sub() list.Focus())
            outlook.Click("unverified_btnAuthorize")
            outlook.WaitForBox("Please select an e-mail first.")
        End Using
    End Sub

    ''' <summary>
    ''' With no messages the test starts no service. RENROVIK_API still names the free port, where
    ''' nothing listens, so the request fails to connect.
    ''' </summary>
    <Fact>
    Public Sub Job12_AnUnreachableServiceSaysConnectionErrorAndStopsTheProgressBar()
        Using outlook As New OutlookUnderTest(False)
            outlook.Configure(PASSWORD)
            outlook.WaitForBox("Connection Error!!")
            Dim bar As ProgressBar = outlook.Find(Of ProgressBar)("unverified_ProgressBar")
            Dim status As TextBox = outlook.Find(Of TextBox)("unverified_txtStatus")
            WaitFor(Function() bar.MarqueeAnimationSpeed = 0 AndAlso status.Text = "Error!", "the progress bar stopped (status: " & Run(Function() status.Text) & ")")
        End Using
    End Sub

End Class
