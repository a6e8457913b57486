Imports RenroVik.Tests.OutlookUnderTest

''' <summary>Jobs 7 to 10: the Senders tab's four inner tabs, each run through the same steps against the stand-in service.</summary>
Public Class SenderTabsTests

    ''' <summary>What differs from one inner tab to the next: its controls' prefix and names, its words and its entries.</summary>
    Private Class InnerTab
        ''' <summary>
        ''' Page, Box and Combo name controls found on the form; Prefix builds the other control
        ''' names. Authorize and Block name the two lists that Seed fills in the service, under
        ''' Noun. Missing and Empty are the exact message-box texts expected when no row is selected
        ''' or the box holds only its placeholder.
        ''' </summary>
        Public Page, Prefix, Box, Combo, Placeholder, Noun, Thing, Missing, Empty, Authorize, Block As String
        Public Format As Func(Of String, String)

        ''' <summary>
        ''' Builds the confirmation text. For example, Thing "Domain" with "blocked" gives "Domain
        ''' has been blocked."
        ''' </summary>
        Public Function Words(ByVal done As String) As String
            Return Thing & " has been " & done & "."
        End Function
    End Class

    ''' <summary>
    ''' Each step starts from the list the step before it left, so the expected rows below only hold
    ''' in this order. Every change is checked by waiting on the rows, not by reading them once.
    ''' </summary>
    Private Shared Sub Exercise(ByVal tab As InnerTab)
        Using outlook As OutlookUnderTest = Started(Mail("Alice <alice@example.org>", "Lunch", 7))
            ' Twenty-two entries, a01 to a22, so a page of 20 leaves some for a second page. The
            ' "00" padding makes text order match number order.
            For i As Integer = 1 To 22
                outlook.Seed(tab.Authorize, tab.Noun, tab.Format("a" & i.ToString("00")))
            Next
            ' The one blocked entry, "zz", sorts after every "aNN" key. That keeps it last in the
            ' Blocked view.
            outlook.Seed(tab.Block, tab.Noun, tab.Format("zz"))

            Dim list As String = tab.Prefix & "_listview"
            Dim pager As Panel = outlook.Find(Of Panel)(tab.Prefix & "_panelPage")
            Dim box As TextBox = outlook.Find(Of TextBox)(tab.Box)
            ' Compares only the first three rows with the formatted keys, and also waits for the
            ' pager to be rebuilt. With fewer than three keys given, SequenceEqual needs the list
            ' to hold exactly that many rows.
            Dim shows = Sub(rows As String(), what As String) WaitFor(Function() outlook.Rows(list).Take(3).SequenceEqual(rows.Select(tab.Format)) AndAlso pager.Controls.Count > 0, what)
            outlook.ShowSenders()
            outlook.ShowTab(tab.Page, "TabControl2")
            WaitFor(Function() outlook.Rows(list).Length = 20 AndAlso pager.Controls.Count > 0, "the first page of 20")
            ' One click on the first column sorts ascending, so a01 comes first.
            outlook.ClickColumn(list, 0)
            shows({"a01", "a02", "a03"}, "sorted by the first column, ascending")

            outlook.ClickRow(list, 0)
            outlook.Click(tab.Prefix & "_btnBlock")
            outlook.WaitForBox(tab.Words("blocked"))
            ' a01 is now blocked and leaves the authorized list, so a02 leads.
            shows({"a02", "a03", "a04"}, "the selected entry blocked")

            outlook.NextPage(tab.Prefix & "_panelPage")
            ' Twenty-one authorized entries remain, so page two holds only a22.
            WaitFor(Function() outlook.Rows(list).SequenceEqual({tab.Format("a22")}), "the second page")

            Run(Sub()
                    ' The box gets focus before its text is set, as a user would click into it.
                    box.Focus()
                    box.Text = "a07"
                End Sub)
            outlook.Click(tab.Prefix & "_btnSearch")
            WaitFor(Function() outlook.Rows(list).SequenceEqual({tab.Format("a07")}), "the search")
            Run(Sub() box.Text = "R&D <a>")
            outlook.Click(tab.Prefix & "_btnSearch")
            ' Text holding "&" and "<>" must give an empty list.
            WaitFor(Function() outlook.Rows(list).Length = 0, "a search with markup")

            Run(Sub() box.Text = tab.Placeholder)
            outlook.Click(tab.Prefix & "_btnAuthorize")
            ' The placeholder text counts as an empty box.
            outlook.WaitForBox(tab.Empty)
            Run(Sub() box.Text = tab.Format("a00"))
            outlook.Click(tab.Prefix & "_btnAuthorize")
            outlook.WaitForBox(tab.Words("authorized"))
            ' a00 sorts ahead of a02. a01 is still blocked.
            shows({"a00", "a02", "a03"}, "the typed entry authorized")

            outlook.ClickRow(list, 0)
            outlook.Click(tab.Prefix & "_btnDelete")
            outlook.WaitForBox(tab.Words("removed"))
            shows({"a02", "a03", "a04"}, "the selected entry deleted")

            ' Index 1 switches the list to the blocked entries: a01 from earlier and the seeded
            ' "zz".
            Run(Sub() outlook.Find(Of ComboBox)(tab.Combo).SelectedIndex = 1)
            shows({"a01", "zz"}, "the blocked entries")
            ' In this view the two buttons swap their captions.
            Assert.Equal({"Block", "Authorize"}, Run(Function() {outlook.Find(Of Button)(tab.Prefix & "_btnAuthorize").Text, outlook.Find(Of Button)(tab.Prefix & "_btnBlock").Text}))
            outlook.ClickRow(list, 0)
            Dim menu As ContextMenuStrip = Run(Function() outlook.Find(Of ListView)(list).ContextMenuStrip)
            Assert.Equal("Authorize", Run(Function() menu.Items("BlockToolStripMenuItem").Text))
            ' Queued with Post rather than waited on with Run; the click ends in the message box
            ' that WaitForBox then reads.
            Post(Sub() menu.Items("BlockToolStripMenuItem").PerformClick())
            outlook.WaitForBox(tab.Words("authorized"))
            shows({"zz"}, "the entry authorized from the context menu")
            Run(Sub()
                    box.Focus()
                    box.Text = tab.Format("a30")
                End Sub)
            outlook.Click(tab.Prefix & "_btnAuthorize")
            ' In the Blocked view, the button named btnAuthorize blocks the typed entry.
            outlook.WaitForBox(tab.Words("blocked"))
            shows({"a30", "zz"}, "the typed entry blocked in the Blocked view")
            outlook.ClickRow(list, 0)
            Post(Sub() menu.Items("DeleteToolStripMenuItem1").PerformClick())
            outlook.WaitForBox(tab.Words("removed"))
            shows({"zz"}, "the entry deleted from the context menu")
            outlook.Click(tab.Prefix & "_btnBlock")
            ' The delete left no row selected, so blocking shows the Missing text.
            outlook.WaitForBox(tab.Missing)
        End Using
    End Sub

    <Fact>
    Public Sub AConnectionErrorStopsTheProgressBarOfTheTabShown()
        Using outlook As OutlookUnderTest = Started(Mail("Alice <alice@example.org>", "Lunch", 7))
            outlook.ShowSenders()
            ' The service is stopped before the tab loads, so that tab's first request fails.
            outlook.Service.Stop()
            outlook.ShowTab("tabSubAddresses", "TabControl2")
            outlook.WaitForBox("Connection Error!!")
            Dim bar As ProgressBar = outlook.Find(Of ProgressBar)("sub_progressBar")
            Dim status As TextBox = outlook.Find(Of TextBox)("sub_txtStatus")
            ' A marquee speed of 0 is how a stopped bar shows.
            WaitFor(Function() status.Text = "Error!" AndAlso bar.MarqueeAnimationSpeed = 0, "the sub-addresses' status")
        End Using
    End Sub

    <Fact>
    Public Sub Job07_TheSendersTabListsSearchesSortsPagesAuthorizesBlocksAndDeletes()
        Exercise(New InnerTab With {.Page = "tabSenders", .Prefix = "sender", .Box = "sender_txtEmail", .Combo = "sender_comboStatus",
            .Placeholder = "Senders E-mail...", .Noun = "email", .Thing = "E-mail", .Missing = "Please select an e-mail first.", .Empty = "Please enter an e-mail.",
            .Authorize = "authEmail", .Block = "blockSender", .Format = Function(k) k & "@x.test"})
    End Sub

    <Fact>
    Public Sub Job08_TheDomainsTabListsSearchesSortsPagesAuthorizesBlocksAndDeletes()
        Exercise(New InnerTab With {.Page = "tabDomains", .Prefix = "domain", .Box = "domain_txtEmail", .Combo = "domain_comboStatus",
            .Placeholder = "Domain...", .Noun = "domain", .Thing = "Domain", .Missing = "Please select a Domain first.", .Empty = "Please enter a Domain.",
            .Authorize = "addAuthorizedDomain", .Block = "blockDomain", .Format = Function(k) k & ".test"})
    End Sub

    <Fact>
    Public Sub Job09_TheMailingListsTabListsSearchesSortsPagesAuthorizesBlocksAndDeletes()
        Exercise(New InnerTab With {.Page = "tabMailingLists", .Prefix = "mailing", .Box = "mailing_txtMail", .Combo = "mailing_comboPage",
            .Placeholder = "Mailing List E-mail...", .Noun = "mailingList", .Thing = "Mailing List", .Missing = "Please select a Mailing List first.",
            .Empty = "Please enter a Mailing List.", .Authorize = "addAuthorizedMailingList", .Block = "blockMailingList", .Format = Function(k) k & "@lists.test"})
    End Sub

    <Fact>
    Public Sub Job10_TheSubAddressesTabListsSearchesSortsPagesAuthorizesBlocksAndDeletes()
        ' Sub-addresses need no suffix, so Format returns the key unchanged.
        Exercise(New InnerTab With {.Page = "tabSubAddresses", .Prefix = "sub", .Box = "sub_txtMail", .Combo = "sub_comboPage",
            .Placeholder = "Sub-Address...", .Noun = "subAddress", .Thing = "Sub Address", .Missing = "Please select a Sub Address first.",
            .Empty = "Please enter a Sub Address.", .Authorize = "addSubAddress", .Block = "blockSubAddress", .Format = Function(k) k})
    End Sub

End Class
