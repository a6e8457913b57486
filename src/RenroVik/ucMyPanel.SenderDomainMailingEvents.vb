' Event handlers for the senders, domains and mailing-list tabs turn tab entry, combo changes,
' column clicks and button clicks into background calls such as authEmail, blockDomain or
' getMailingLists. Each handler stores its input in shared fields: search text, sort order and
' field, status text and offsets. It then starts a new 100 ms System.Timers.Timer whose Elapsed
' handler stops and detaches that timer and runs the operation on a thread-pool thread, so the
' click returns at once. List loads go back to the UI thread through BeginInvoke to add a
' ucPageLink paging control, and the loaded flags set there decide whether later filter changes
' reload. Most actions first clear the tab's paging control and reset its offset, so results start
' again from offset zero.
Imports System.Threading
Imports Microsoft.Office.Tools.Ribbon


Namespace RenroVik
Partial Public Class ucMyPanel
    Inherits System.Windows.Forms.UserControl

#Region "Senders Events"

    ''' <summary>
    ''' Checks the typed address, copies it into senders_searchText, clears paging and starts a
    ''' deferred call. With statusTextSenders equal to "Enabled" the call is authEmail; in any other
    ''' status the same button runs blockSender instead.
    ''' </summary>
    Private Sub sender_btnAuthorize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sender_btnAuthorize.Click

        '//backup status text
        sStatusTextCurrent = sender_txtStatus.Text

        ' Placeholder text counts as nothing entered. Returning here starts no timer, so no
        ' request is made and the current page control stays in place.
        If sender_txtEmail.Text = SENDERS_TEXTBOX_DEFAULT Then
            MsgBox("Please enter an e-mail.")
            Exit Sub
        End If

        ' The worker reads this field rather than the textbox, which is why the textbox can be
        ' reset at the end of this method before the timer fires.
        senders_searchText = sender_txtEmail.Text


        '//Remove page control if the user has clicked on a page
        Call RemoveSendersPageControl()

        '//Authorize the sender by calling a private function in the drives class
        If statusTextSenders = "Enabled" Then

            ' aTimer is shared by every handler in this file and is just overwritten. Each Elapsed
            ' handler stops the timer passed as its source, so a timer whose reference was
            ' replaced still stops itself. The 100 ms delay lets this click handler return to the
            ' message loop before the work starts on a pool thread.
            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnSendersBtnAuthoriseTimedEventComplete
            aTimer.Interval = 100R
            aTimer.Start()

        Else

            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnSendersBtnBlockTimedEventComplete
            aTimer.Interval = 100R
            aTimer.Start()

        End If

        '//reset textbox default
        sender_txtEmail.Text = SENDERS_TEXTBOX_DEFAULT

    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread because no SynchronizingObject is set. Stopping first matters
    ''' because AutoReset defaults to True; without it authEmail would run again every 100 ms.
    ''' Removing the handler drops the timer's link to this control. Only a NullReferenceException
    ''' is caught and shown as a message.
    ''' </summary>
    Private Sub OnSendersBtnAuthoriseTimedEventComplete(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        CType(source, System.Timers.Timer).Stop()

        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf Me.OnSendersBtnAuthoriseTimedEventComplete

        Try
            authEmail()
        Catch ex As System.NullReferenceException
            MsgBox("Please enter an e-mail to Authorise.")
        End Try


    End Sub

    ''' <summary>
    ''' Same stop, detach and run pattern as the authorize handler, here calling blockSender once
    ''' per timer.
    ''' </summary>
    Private Sub OnSendersBtnBlockTimedEventComplete(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        CType(source, System.Timers.Timer).Stop()

        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf Me.OnSendersBtnBlockTimedEventComplete

        Try
            blockSender()
        Catch ex As System.NullReferenceException
            MsgBox("Please enter an e-mail to Authorise.")
        End Try

    End Sub

    ''' <summary>
    ''' Placeholder text becomes an empty search string, so searching with nothing typed reloads the
    ''' unfiltered list through OnSendersTimedEventComplete.
    ''' </summary>
    Private Sub sender_btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sender_btnSearch.Click

        Call RemoveSendersPageControl()

        '//backup status text
        sStatusTextCurrent = sender_txtStatus.Text

        If sender_txtEmail.Text = SENDERS_TEXTBOX_DEFAULT Then
            senders_searchText = ""
        Else
            senders_searchText = sender_txtEmail.Text
        End If

        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf Me.OnSendersTimedEventComplete
        aTimer.Interval = 100R
        aTimer.Start()

    End Sub

    ''' <summary>
    ''' Acts on the focused list row, not the textbox. FocusedItem is Nothing when no row has focus,
    ''' which raises the NullReferenceException caught below. The list index is used directly as a
    ''' row index into the "sender" table, so it relies on the list showing rows in table order. The
    ''' branches are the reverse of sender_btnAuthorize: "Enabled" blocks, anything else authorizes.
    ''' </summary>
    Private Sub sender_btnBlock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sender_btnBlock.Click

        Call RemoveSendersPageControl()

        '//backup status text
        sStatusTextCurrent = sender_txtStatus.Text

        Try
            indexActiveListViewItem = sender_listview.FocusedItem.Index

            senders_searchText = dataSenders.Tables("sender").Rows(indexActiveListViewItem).Item("email").ToString()

            If statusTextSenders = "Enabled" Then
                aTimer = New System.Timers.Timer
                AddHandler aTimer.Elapsed, AddressOf Me.OnSendersBtnBlockTimedEventComplete
                aTimer.Interval = 100R
                aTimer.Start()

            Else

                aTimer = New System.Timers.Timer
                AddHandler aTimer.Elapsed, AddressOf Me.OnSendersBtnAuthoriseTimedEventComplete
                aTimer.Interval = 100R
                aTimer.Start()
            End If
        Catch ex As System.NullReferenceException

            MsgBox("Please select an e-mail first.")
        End Try

    End Sub

    ''' <summary>
    ''' Same focused-row lookup as the block button; that row's e-mail goes into senders_searchText
    ''' and removeSender runs after the timer delay.
    ''' </summary>
    Private Sub sender_btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sender_btnDelete.Click

        Call RemoveSendersPageControl()

        '//backup status text
        sStatusTextCurrent = sender_txtStatus.Text

        Try

            indexActiveListViewItem = sender_listview.FocusedItem.Index

            senders_searchText = dataSenders.Tables("sender").Rows(indexActiveListViewItem).Item("email").ToString()

            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnSendersBtnDeleteEventComplete
            aTimer.Interval = 100R
            aTimer.Start()

        Catch ex As System.NullReferenceException

            MsgBox("Please select an e-mail first.")
        End Try

    End Sub

    ''' <summary>
    ''' Stops and detaches its own timer before calling removeSender, so the delete runs once for
    ''' each click.
    ''' </summary>
    Private Sub OnSendersBtnDeleteEventComplete(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        CType(source, System.Timers.Timer).Stop()

        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf Me.OnSendersBtnDeleteEventComplete

        Try
            removeSender()
        Catch ex As System.NullReferenceException
            MsgBox("Please enter an e-mail to Delete.")
        End Try

    End Sub

    ''' <summary>
    ''' Every click flips the shared order whichever column was clicked: "desc" becomes "asc", and
    ''' any other value, including an empty one, becomes "desc".
    ''' </summary>
    Private Sub sender_listview_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles sender_listview.ColumnClick

        Call RemoveSendersPageControl()

        '//backup status text
        sStatusTextCurrent = sender_txtStatus.Text

        If senders_sortOrder = "desc" Then

            senders_sortOrder = "asc"

        Else

            senders_sortOrder = "desc"

        End If

        columnIndex = e.Column

        ' Example: order "asc", click on column 1 gives order "desc" and field "created". Column 2
        ' sorts by "senderStatusCause", and any column past 2 falls back to "email".
        Select Case columnIndex
            Case 0

                senders_sortField = "email"

            Case 1

                senders_sortField = "created"

            Case 2

                senders_sortField = "senderStatusCause"

            Case Else

                senders_sortField = "email"
        End Select

        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf Me.OnSendersTimedEventComplete
        aTimer.Interval = 100R
        aTimer.Start()

    End Sub

    ''' <summary>
    ''' Clears the placeholder on focus so typing starts in an empty box; text the user entered is
    ''' left as it is.
    ''' </summary>
    Private Sub sender_txtEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles sender_txtEmail.GotFocus

        If sender_txtEmail.Text = SENDERS_TEXTBOX_DEFAULT Then
            sender_txtEmail.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Paired with GotFocus, this keeps the rule the click handlers depend on: a box left empty
    ''' shows SENDERS_TEXTBOX_DEFAULT again, and matching that text is how "nothing entered" is
    ''' detected.
    ''' </summary>
    Private Sub sender_txtEmail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles sender_txtEmail.LostFocus

        '//set default value if textbox is empty
        If sender_txtEmail.Text = "" Then
            sender_txtEmail.Text = SENDERS_TEXTBOX_DEFAULT
        End If

    End Sub

    ''' <summary>
    ''' Shared reset before sender actions. Zeroing offsetSenders makes the next fetch start at the
    ''' first page. The panel is cleared and the reference dropped only when a page control exists,
    ''' so a second call does nothing more than zero the offset.
    ''' </summary>
    Private Sub RemoveSendersPageControl()

        '//reset offset to 0
        offsetSenders = 0

        If Not objPageSenders Is Nothing Then
            sender_panelPage.Controls.Clear()
            objPageSenders = Nothing
        End If

    End Sub

#End Region

#Region "Domains Events"


    ''' <summary>
    ''' Runs on every entry to the tab but loads only while m_blnDomainsLoaded is False. That flag
    ''' is set in InvokeDomainsMethod once a load completes, not here.
    ''' </summary>
    Private Sub tabDomains_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabDomains.Enter

        pageNavigator = ePageNavigator.Domain

        If m_blnDomainsLoaded = False Then

            statusTextDomains = "enabled"

            domains_searchText = ""

            offsetDomains = 0

            msgCountDomains = 0

            ' Setting index 0 raises SelectedIndexChanged when the index actually changes. That
            ' handler clears paging and sets "enabled" but starts no load while m_blnDomainsLoaded
            ' is False, so only the timer below loads.
            domain_comboStatus.SelectedIndex = 0

            '//backup status text
            sStatusTextCurrent = domain_txtstatus.Text


            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnDomainsTimedEventComplete
            aTimer.Interval = 100R
            aTimer.Start()

        End If

    End Sub
    ''' <summary>
    ''' Background load. It stops and detaches the timer, lets transferStart work on the progress
    ''' bar and status box, zeroes the count, calls getDomains, and then queues the paging control
    ''' onto the UI thread.
    ''' </summary>
    Private Sub OnDomainsTimedEventComplete(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        CType(source, System.Timers.Timer).Stop()

        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf Me.OnDomainsTimedEventComplete

        transferStart(domain_progressbar, domain_txtstatus)

        ' The count is zeroed before getDomains, so the page control built afterwards gets
        ' whatever count this load leaves, not the one from the previous load.
        msgCountDomains = 0

        getDomains()

        ' Creating controls and calling Controls.Add must happen on the thread that owns the
        ' panel, which this pool thread is not. BeginInvoke queues InvokeDomainsMethod there and
        ' returns without waiting.
        domain_panelPage.BeginInvoke(New InvokeDelegate(AddressOf Me.InvokeDomainsMethod))

    End Sub
    ''' <summary>
    ''' Builds the paging control with a callback to delegateDomain, the count from the last load
    ''' and 20 as its third argument. hdlDelegate is a shared field overwritten by each tab's Invoke
    ''' method. Setting the loaded flag last lets later combo changes trigger reloads.
    ''' </summary>
    Public Sub InvokeDomainsMethod()
        hdlDelegate = New ucPageLink.DelegatePassOffset(AddressOf Me.delegateDomain)

        objPageDomains = New ucPageLink(hdlDelegate, msgCountDomains, 20)

        domain_panelPage.Controls.Add(objPageDomains)

        m_blnDomainsLoaded = True

    End Sub


    Private Sub tabDomains_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabDomains.Leave


    End Sub

    ''' <summary>
    ''' Index 0 is the enabled view and any other index the blocked view. In the blocked view the
    ''' Authorize and Block buttons swap labels, and the click handlers branch on statusTextDomains
    ''' the same way, so domain_btnAuthorize labelled "Block" runs blockDomain.
    ''' BlockToolStripMenuItem is also set by the mailing-list combo, so its label follows the last
    ''' change on either tab.
    ''' </summary>
    Private Sub domain_comboStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles domain_comboStatus.SelectedIndexChanged

        Call RemoveDomainsPageControl()

        '//backup status text
        sStatusTextCurrent = domain_txtstatus.Text

        If domain_comboStatus.SelectedIndex = 0 Then

            Me.BlockToolStripMenuItem.Text = "Block"
            statusTextDomains = "enabled"

            domain_btnAuthorize.Text = "Authorize"
            domain_btnBlock.Text = "Block"
        Else

            Me.BlockToolStripMenuItem.Text = "Authorize"
            statusTextDomains = "blocked"

            domain_btnAuthorize.Text = "Block"
            domain_btnBlock.Text = "Authorize"
        End If


        ' Reloads only after the first load has finished; before that, tabDomains_Enter does the
        ' loading.
        If m_blnDomainsLoaded = True Then

            '//Call the getDomains() on a timed thread
            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnDomainsTimedEventComplete
            aTimer.Interval = 100R
            aTimer.Start()

        End If



    End Sub

    ''' <summary>
    ''' Focus in the list enables the actions that work on a selected row and disables the ones that
    ''' read the textbox; domain_txtEmail_Enter does the reverse.
    ''' </summary>
    Private Sub domain_listview_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles domain_listview.Enter

        domain_btnAuthorize.Enabled = False
        domain_btnSearch.Enabled = False

        domain_btnDelete.Enabled = True
        domain_btnBlock.Enabled = True
    End Sub

    Private Sub domain_txtEmail_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles domain_txtEmail.Enter

        domain_btnAuthorize.Enabled = True
        domain_btnSearch.Enabled = True

        domain_btnDelete.Enabled = False
        domain_btnBlock.Enabled = False
    End Sub

    ''' <summary>
    ''' As with senders, placeholder text becomes an empty filter, so an empty search lists all
    ''' domains in the current status.
    ''' </summary>
    Private Sub domain_btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles domain_btnSearch.Click

        Call RemoveDomainsPageControl()

        '//backup status text
        sStatusTextCurrent = domain_txtstatus.Text

        If domain_txtEmail.Text = DOMAINS_TEXTBOX_DEFAULT Then
            domains_searchText = ""
        Else
            domains_searchText = domain_txtEmail.Text
        End If


        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf Me.OnDomainsTimedEventComplete
        aTimer.Interval = 100R
        aTimer.Start()

    End Sub

    ''' <summary>
    ''' In the enabled view this runs addAuthorizedDomain and otherwise blockDomain. The typed
    ''' domain is copied before the textbox is reset, so the worker still sees it.
    ''' </summary>
    Private Sub domain_btnAuthorize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles domain_btnAuthorize.Click

        If domain_txtEmail.Text = DOMAINS_TEXTBOX_DEFAULT Then
            MsgBox("Please enter a Domain.")
            Exit Sub
        End If

        domains_searchText = domain_txtEmail.Text

        '//Remove page control if the user has clicked on a page
        Call RemoveDomainsPageControl()


        '//backup status text
        sStatusTextCurrent = domain_txtstatus.Text


        ' Compares with lower-case "enabled", the value set by tabDomains_Enter and the combo
        ' handler.
        If statusTextDomains = "enabled" Then

            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnDomainsBtnAuthorizedTimedEventComplete
            aTimer.Interval = 100R
            aTimer.Start()

        Else

            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnDomainsBtnBlockTimedEventComplete
            aTimer.Interval = 100R
            aTimer.Start()

        End If

        '//reset texbox
        domain_txtEmail.Text = DOMAINS_TEXTBOX_DEFAULT

    End Sub

    ''' <summary>
    ''' Takes the "name" column of the "domain" table row at the focused item's index. With no
    ''' focused item the NullReferenceException is caught and no timer starts.
    ''' </summary>
    Private Sub domain_btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles domain_btnDelete.Click

        Call RemoveDomainsPageControl()

        '//backup status text
        sStatusTextCurrent = domain_txtstatus.Text

        Try

            indexActiveListViewItem = domain_listview.FocusedItem.Index

            domains_searchText = dataDomains.Tables("domain").Rows(indexActiveListViewItem).Item("name").ToString()

            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnDomainsBtnDeleteDomainTimedEventComplete
            aTimer.Interval = 100R
            aTimer.Start()

        Catch ex As System.NullReferenceException

            MsgBox("Please select a Domain first.")
        End Try


    End Sub

    ''' <summary>
    ''' Stops and detaches its own timer so removeDomain runs once; only a NullReferenceException is
    ''' turned into a message.
    ''' </summary>
    Private Sub OnDomainsBtnDeleteDomainTimedEventComplete(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        CType(source, System.Timers.Timer).Stop()

        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf Me.OnDomainsBtnDeleteDomainTimedEventComplete

        Try
            removeDomain()
        Catch ex As System.NullReferenceException
            MsgBox("Please enter a Domain to remove.")
        End Try


    End Sub


    ''' <summary>
    ''' The reverse of domain_btnAuthorize: the enabled view blocks the focused domain and the
    ''' blocked view authorizes it.
    ''' </summary>
    Private Sub domain_btnBlock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles domain_btnBlock.Click

        Call RemoveDomainsPageControl()

        '//backup status text
        sStatusTextCurrent = domain_txtstatus.Text

        Try

            indexActiveListViewItem = domain_listview.FocusedItem.Index

            domains_searchText = dataDomains.Tables("domain").Rows(indexActiveListViewItem).Item("name").ToString()

            If statusTextDomains = "enabled" Then

                aTimer = New System.Timers.Timer
                AddHandler aTimer.Elapsed, AddressOf Me.OnDomainsBtnBlockTimedEventComplete
                aTimer.Interval = 100R
                aTimer.Start()

            Else

                aTimer = New System.Timers.Timer
                AddHandler aTimer.Elapsed, AddressOf Me.OnDomainsBtnAuthorizedTimedEventComplete
                ' No Interval is set in this branch; a System.Timers.Timer defaults to 100 ms, so
                ' the delay is the same as in the other branch.
                aTimer.Start()
            End If
        Catch ex As System.NullReferenceException

            MsgBox("Please select a Domain first.")
        End Try

    End Sub

    ''' <summary>
    ''' Shared by both buttons: domain_btnAuthorize in the blocked view and domain_btnBlock in the
    ''' enabled view both end here.
    ''' </summary>
    Private Sub OnDomainsBtnBlockTimedEventComplete(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        CType(source, System.Timers.Timer).Stop()

        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf Me.OnDomainsBtnBlockTimedEventComplete

        Try
            blockDomain()
        Catch ex As System.NullReferenceException
            MsgBox("Please enter a Domain to block.")
        End Try


    End Sub


    ''' <summary>
    ''' Shared in the same way: domain_btnAuthorize in the enabled view and domain_btnBlock in the
    ''' blocked view both end here.
    ''' </summary>
    Private Sub OnDomainsBtnAuthorizedTimedEventComplete(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        CType(source, System.Timers.Timer).Stop()

        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf Me.OnDomainsBtnAuthorizedTimedEventComplete

        Try
            addAuthorizedDomain()
        Catch ex As System.NullReferenceException
            MsgBox("Please enter a Domain to Authorize.")
        End Try

    End Sub


    ''' <summary>
    ''' Only the sort order flips here. columnIndex is stored but no sort field is chosen, so the
    ''' reload uses whatever sort field the domains query already has.
    ''' </summary>
    Private Sub domain_listview_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles domain_listview.ColumnClick

        '//Remove page control if the user has clicked on a page
        Call RemoveDomainsPageControl()

        '//backup status text
        sStatusTextCurrent = domain_txtstatus.Text

        If domains_sortOrder = "desc" Then
            domains_sortOrder = "asc"
        Else
            domains_sortOrder = "desc"
        End If

        columnIndex = e.Column

        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf Me.OnDomainsTimedEventComplete
        aTimer.Interval = 100R
        aTimer.Start()

    End Sub

    ''' <summary>
    ''' Clears the domain placeholder on focus, keeping any text the user typed.
    ''' </summary>
    Private Sub domain_txtEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles domain_txtEmail.GotFocus

        If domain_txtEmail.Text = DOMAINS_TEXTBOX_DEFAULT Then
            domain_txtEmail.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Puts the placeholder back in an empty box so the search and authorize handlers can detect
    ''' "nothing entered" by comparing with DOMAINS_TEXTBOX_DEFAULT.
    ''' </summary>
    Private Sub domain_txtEmail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles domain_txtEmail.LostFocus

        '//set default value if textbox is empty
        If domain_txtEmail.Text = "" Then
            domain_txtEmail.Text = DOMAINS_TEXTBOX_DEFAULT
        End If

    End Sub

    ''' <summary>
    ''' Same reset as for senders: the offset goes back to 0, and the panel is cleared only when a
    ''' domain page control exists.
    ''' </summary>
    Private Sub RemoveDomainsPageControl()

        '//reset offset to 0
        offsetDomains = 0

        If Not objPageDomains Is Nothing Then
            domain_panelPage.Controls.Clear()
            objPageDomains = Nothing
        End If

    End Sub

#End Region

#Region "Mailing Lists Events"

    ''' <summary>
    ''' First-visit setup for mailing lists. Unlike domains, it also sets the default sort field to
    ''' "created" before the first load.
    ''' </summary>
    Private Sub tabMailingLists_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMailingLists.Enter

        pageNavigator = ePageNavigator.Mailing

        If m_blnMailingListsLoaded = False Then


            statusTextMailingLists = "enabled"

            offsetMailingLists = 0

            msgCountMailingLists = 0

            MailingLists_searchText = ""

            MailingLists_sortField = "created"

            ' As on the domains tab, this may raise SelectedIndexChanged, which starts no load
            ' because m_blnMailingListsLoaded is still False.
            mailing_comboPage.SelectedIndex = 0

            '//backup status text
            sStatusTextCurrent = mailing_txtStatus.Text

            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnMailingListsTimedEventComplete
            aTimer.Interval = 100R
            aTimer.Start()

        End If

    End Sub

    ''' <summary>
    ''' Same load sequence as domains: stop and detach, transferStart, zero the count,
    ''' getMailingLists, then BeginInvoke to the UI thread.
    ''' </summary>
    Private Sub OnMailingListsTimedEventComplete(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        CType(source, System.Timers.Timer).Stop()

        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf Me.OnMailingListsTimedEventComplete

        transferStart(mailing_progressBar, mailing_txtStatus)

        msgCountMailingLists = 0

        getMailingLists()

        mailing_panelPage.BeginInvoke(New InvokeDelegate(AddressOf Me.InvokeMailingListsMethod))

    End Sub
    ''' <summary>
    ''' Builds the paging control with a callback to delegateMailing and MAX_ROW_RETURN_MAILING as
    ''' its third argument, then marks the tab loaded.
    ''' </summary>
    Public Sub InvokeMailingListsMethod()
        hdlDelegate = New ucPageLink.DelegatePassOffset(AddressOf Me.delegateMailing)

        objPageMailingLists = New ucPageLink(hdlDelegate, msgCountMailingLists, MAX_ROW_RETURN_MAILING)

        mailing_panelPage.Controls.Add(objPageMailingLists)

        m_blnMailingListsLoaded = True

    End Sub

    Private Sub tabMailingLists_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMailingLists.Leave


    End Sub

    ''' <summary>
    ''' Same view switch as the domains combo. The Authorize and Block labels swap in the blocked
    ''' view to match the branches in the mailing-list click handlers.
    ''' </summary>
    Private Sub mailing_comboPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mailing_comboPage.SelectedIndexChanged
        Call RemoveMailingListsPageControl()

        '//backup status text
        sStatusTextCurrent = mailing_txtStatus.Text


        If mailing_comboPage.SelectedIndex = 0 Then


            Me.BlockToolStripMenuItem.Text = "Block"
            statusTextMailingLists = "enabled"

            mailing_btnAuthorize.Text = "Authorize"
            mailing_btnBlock.Text = "Block"
        Else

            Me.BlockToolStripMenuItem.Text = "Authorize"

            statusTextMailingLists = "blocked"

            mailing_btnAuthorize.Text = "Block"
            mailing_btnBlock.Text = "Authorize"
        End If

        If m_blnMailingListsLoaded = True Then
            '//Call the getMailingLists() on a timed thread
            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnMailingListsTimedEventComplete
            aTimer.Interval = 100R
            aTimer.Start()
        End If


    End Sub

    ''' <summary>
    ''' Focus in the list enables row actions (Delete, Block) and disables Authorize and Search;
    ''' mailing_txtMail_Enter reverses this.
    ''' </summary>
    Private Sub mailing_listview_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mailing_listview.Enter

        mailing_btnAuthorize.Enabled = False
        mailing_btnSearch.Enabled = False

        mailing_btnDelete.Enabled = True
        mailing_btnBlock.Enabled = True

    End Sub

    Private Sub mailing_txtMail_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mailing_txtMail.Enter

        mailing_btnAuthorize.Enabled = True
        mailing_btnSearch.Enabled = True

        mailing_btnDelete.Enabled = False
        mailing_btnBlock.Enabled = False

    End Sub

    ''' <summary>
    ''' Placeholder text becomes an empty filter, so an empty search reloads all mailing lists in
    ''' the current status.
    ''' </summary>
    Private Sub mailing_btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mailing_btnSearch.Click

        Call RemoveMailingListsPageControl()

        '//backup status text
        sStatusTextCurrent = mailing_txtStatus.Text

        If mailing_txtMail.Text = MAILINGLISTS_TEXTBOX_DEFAULT Then
            MailingLists_searchText = ""
        Else
            MailingLists_searchText = mailing_txtMail.Text
        End If

        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf Me.OnMailingListsTimedEventComplete
        aTimer.Interval = 100R
        aTimer.Start()

    End Sub


    ''' <summary>
    ''' The enabled view authorizes the typed list and any other view blocks it. The search text is
    ''' taken before the textbox is reset.
    ''' </summary>
    Private Sub mailing_btnAuthorize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mailing_btnAuthorize.Click

        If mailing_txtMail.Text = MAILINGLISTS_TEXTBOX_DEFAULT Then
            MsgBox("Please enter a Mailing List.")
            Exit Sub
        End If

        MailingLists_searchText = mailing_txtMail.Text

        '//Remove page control if the user has clicked on a page
        Call RemoveMailingListsPageControl()

        '//backup status text
        sStatusTextCurrent = mailing_txtStatus.Text

        If statusTextMailingLists = "enabled" Then

            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnMailingListsBtnAuthorizedTimedEventComplete
            aTimer.Interval = 100R
            aTimer.Start()

        Else
            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnMailingListsBtnBlockTimedEventComplete
            aTimer.Interval = 100R
            aTimer.Start()
        End If

        '//reset texbox
        mailing_txtMail.Text = MAILINGLISTS_TEXTBOX_DEFAULT

    End Sub

    ''' <summary>
    ''' Stops and detaches its own timer, then runs addAuthMailingList once; used by both buttons
    ''' depending on the view.
    ''' </summary>
    Private Sub OnMailingListsBtnAuthorizedTimedEventComplete(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        CType(source, System.Timers.Timer).Stop()

        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf Me.OnMailingListsBtnAuthorizedTimedEventComplete

        Try
            addAuthMailingList()
        Catch ex As System.NullReferenceException
            MsgBox("Please enter a Mailing List to Authorize.")
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for blockMailingList, reached from either button depending on the view.
    ''' </summary>
    Private Sub OnMailingListsBtnBlockTimedEventComplete(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        CType(source, System.Timers.Timer).Stop()

        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf Me.OnMailingListsBtnBlockTimedEventComplete

        Try
            blockMailingList()
        Catch ex As System.NullReferenceException
            MsgBox("Please enter a Mailing List to block.")
        End Try
    End Sub

    ''' <summary>
    ''' Takes the "email" column of the "mailingList" table row at the focused item's index. With
    ''' nothing focused, the caught exception shows a message and no timer starts.
    ''' </summary>
    Private Sub mailing_btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mailing_btnDelete.Click

        Call RemoveMailingListsPageControl()

        '//backup status text
        sStatusTextCurrent = mailing_txtStatus.Text

        Try

            indexActiveListViewItem = mailing_listview.FocusedItem.Index

            MailingLists_searchText = dataMailingLists.Tables("mailingList").Rows(indexActiveListViewItem).Item("email").ToString()

            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf Me.OnMailingListsBtnDeleteTimedEventComplete
            aTimer.Interval = 100R
            aTimer.Start()

        Catch ex As System.NullReferenceException

            MsgBox("Please select Mailing List first.")
        End Try

    End Sub

    ''' <summary>
    ''' Stops and detaches its own timer so removeMailingList runs once for each click.
    ''' </summary>
    Private Sub OnMailingListsBtnDeleteTimedEventComplete(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

        CType(source, System.Timers.Timer).Stop()

        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf Me.OnMailingListsBtnDeleteTimedEventComplete

        Try
            removeMailingList()
        Catch ex As System.NullReferenceException
            MsgBox("Please enter a Mailing List to remove.")
        End Try
    End Sub

    ''' <summary>
    ''' The reverse of mailing_btnAuthorize: the enabled view blocks the focused list and the
    ''' blocked view authorizes it.
    ''' </summary>
    Private Sub mailing_btnBlock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mailing_btnBlock.Click

        Call RemoveMailingListsPageControl()

        '//backup status text
        sStatusTextCurrent = mailing_txtStatus.Text


        Try

            indexActiveListViewItem = mailing_listview.FocusedItem.Index

            MailingLists_searchText = dataMailingLists.Tables("mailingList").Rows(indexActiveListViewItem).Item("email").ToString()

            If statusTextMailingLists = "enabled" Then

                aTimer = New System.Timers.Timer
                AddHandler aTimer.Elapsed, AddressOf Me.OnMailingListsBtnBlockTimedEventComplete
                aTimer.Interval = 100R
                aTimer.Start()

            Else
                aTimer = New System.Timers.Timer
                AddHandler aTimer.Elapsed, AddressOf Me.OnMailingListsBtnAuthorizedTimedEventComplete
                aTimer.Interval = 100R
                aTimer.Start()
            End If
        Catch ex As System.NullReferenceException

            MsgBox("Please select a Mailing List first.")
        End Try

    End Sub

    ''' <summary>
    ''' Flips the order the same way as the other tabs.
    ''' </summary>
    Private Sub mailing_listview_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles mailing_listview.ColumnClick

        '//Remove page control if the user has clicked on a page
        Call RemoveMailingListsPageControl()

        '//backup status text
        sStatusTextCurrent = mailing_txtStatus.Text

        If MailingLists_sortOrder = "desc" Then

            MailingLists_sortOrder = "asc"

        Else

            MailingLists_sortOrder = "desc"

        End If

        columnIndex = e.Column

        ' Example: a click on column 0 sorts by "email", and a click on any other column sorts by
        ' "created", the same field tabDomains_Enter's counterpart sets on first load.
        Select Case columnIndex
            Case 0

                MailingLists_sortField = "email"

            Case Else

                MailingLists_sortField = "created"

        End Select

        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf Me.OnMailingListsTimedEventComplete
        aTimer.Interval = 100R
        aTimer.Start()

    End Sub

    ''' <summary>
    ''' Clears the mailing-list placeholder on focus, keeping any typed text.
    ''' </summary>
    Private Sub mailing_txtMail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mailing_txtMail.GotFocus

        If mailing_txtMail.Text = MAILINGLISTS_TEXTBOX_DEFAULT Then
            mailing_txtMail.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Restores the placeholder in an empty box so the handlers can detect "nothing entered" by
    ''' comparing with MAILINGLISTS_TEXTBOX_DEFAULT.
    ''' </summary>
    Private Sub mailing_txtMail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mailing_txtMail.LostFocus

        '//set default value if textbox is empty
        If mailing_txtMail.Text = "" Then
            mailing_txtMail.Text = MAILINGLISTS_TEXTBOX_DEFAULT
        End If

    End Sub

#End Region

End Class


End Namespace
