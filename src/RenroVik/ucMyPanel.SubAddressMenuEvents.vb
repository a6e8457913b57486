' Runs the sub-address tab of this panel and the shared context-menu actions for the sender,
' domain, mailing-list and sub-address lists. Each UI handler follows the same pattern: it clears
' the paging control, saves the status text, and copies the chosen address into a search field. It
' then starts a 100 ms System.Timers.Timer and returns. The timer's Elapsed handler disarms itself
' and runs the back-end call on a thread-pool thread, so the UI stays responsive. For loads, the
' handler marshals back through BeginInvoke to rebuild the paging control. The aTimer field is
' shared and is overwritten on every start.
Imports System.Threading
Imports System.Timers
Imports System.Data

Imports System.Security.Cryptography


Imports Microsoft.Win32


Imports Microsoft.Office.Tools.Outlook
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Interop.Outlook


Namespace RenroVik
    Partial Public Class ucMyPanel
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' Records which list tab is active so the context-menu handlers know which list, DataSet
        ''' and operation to use. Unverified has no case in those handlers, so their menu items do
        ''' nothing while it is current.
        ''' </summary>
        Enum ePageNavigator
            Unverified
            Sender
            Domain
            Mailing
            SubAddress
        End Enum


        ''' <summary>
        ''' Resets the mailing-list paging offset, then clears every control in mailing_panelPage
        ''' and drops the reference. The reference is only set back by the code that rebuilds the
        ''' page control.
        ''' </summary>
        Private Sub RemoveMailingListsPageControl()
            'Reset offset
            offsetMailingLists = 0

            If Not objPageMailingLists Is Nothing Then

                mailing_panelPage.Controls.Clear()

                objPageMailingLists = Nothing

            End If
        End Sub

        ''' <summary>
        ''' The first entry loads the list with index 0, the enabled view, and no search text.
        ''' m_blnSubAddressesLoaded becomes True only in InvokeSubAddressesMethod, so re-entering
        ''' the tab before that completes starts another load.
        ''' </summary>
        Private Sub tabSubAddresses_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabSubAddresses.Enter
            pageNavigator = ePageNavigator.SubAddress

            If Not m_blnSubAddressesLoaded Then
                'Initialize
                statusTextSubAddresses = "enabled"
                offsetSubAddresses = 0
                msgCountSubAddresses = 0
                SubAddresses_searchText = ""
                ' If this changes the index, SelectedIndexChanged fires. That handler starts no
                ' timer while m_blnSubAddressesLoaded is still False, so only the timer below
                ' loads the list.
                sub_comboPage.SelectedIndex = 0
                sStatusTextCurrent = sub_txtStatus.Text

                ' The 100 ms delay lets the Enter event return before the fetch runs. Elapsed is
                ' raised on a thread-pool thread because no SynchronizingObject is set.
                aTimer = New System.Timers.Timer
                AddHandler aTimer.Elapsed, AddressOf OnSubAddressesTimedEventComplete
                aTimer.Interval = 100
                aTimer.Start()

            End If

        End Sub

        ''' <summary>
        ''' Elapsed handler for every sub-address reload: search, sort, page change and first load.
        ''' It stops the timer and unhooks itself so the reload runs once, since AutoReset would
        ''' otherwise repeat it every 100 ms. It then fetches on this worker thread and posts the
        ''' paging-control rebuild to the UI thread.
        ''' </summary>
        Private Sub OnSubAddressesTimedEventComplete(ByVal source As System.Object, ByVal e As ElapsedEventArgs)
            CType(source, System.Timers.Timer).Stop()
            RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf OnSubAddressesTimedEventComplete

            Call transferStart(sub_progressBar, sub_txtStatus)

            ' The count is reset before the fetch, so the value handed to ucPageLink comes from
            ' this fetch rather than from an earlier one.
            msgCountSubAddresses = 0
            getSubAddresses()

            ' Controls may only be touched on the thread that created them. BeginInvoke queues
            ' InvokeSubAddressesMethod onto the UI thread without blocking this worker.
            sub_panelPage.BeginInvoke(New InvokeDelegate(AddressOf InvokeSubAddressesMethod))
        End Sub

        Delegate Sub InvokeDelegate()
        ''' <summary>
        ''' Runs on the UI thread after a fetch. It builds a new ucPageLink from delegateSub, the
        ''' fetched message count and the constant 20, and adds it to sub_panelPage. Callers that
        ''' reload first clear the panel through RemoveSubAddressesPageControl, so only one page
        ''' control remains.
        ''' </summary>
        Public Sub InvokeSubAddressesMethod()
            hdlDelegate = AddressOf delegateSub

            objPageSubAddresses = New ucPageLink(hdlDelegate, msgCountSubAddresses, 20)
            sub_panelPage.Controls.Add(objPageSubAddresses)

            ' Setting this flag only after the page control exists lets later combo changes
            ' trigger reloads.
            m_blnSubAddressesLoaded = True
        End Sub

        ''' <summary>
        ''' Leaving the tab keeps the loaded state, so returning to it shows the current list
        ''' without fetching again.
        ''' </summary>
        Private Sub tabSubAddresses_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabSubAddresses.Leave

        End Sub

        ''' <summary>
        ''' Index 0 shows enabled sub-addresses; any other index shows blocked ones. The Authorize
        ''' and Block buttons and the Block menu item swap labels so they name the opposite action
        ''' for the current view. For example, in the blocked view the Block button reads
        ''' "Authorize".
        ''' </summary>
        Private Sub sub_comboPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sub_comboPage.SelectedIndexChanged
            'Remove the page object
            Call RemoveSubAddressesPageControl()
            'Record the current text in the status window, so we don't lose it
            sStatusTextCurrent = sub_txtStatus.Text

            If sub_comboPage.SelectedIndex = 0 Then
                BlockToolStripMenuItem.Text = "Block"
                ' statusTextSubAddresses holds "enabled" or "blocked". The Block button and
                ' context menu read it to choose between the block and authorize handlers.
                statusTextSubAddresses = "enabled"
                sub_btnAuthorize.Text = "Authorize"
                sub_btnBlock.Text = "Block"
            Else
                BlockToolStripMenuItem.Text = "Authorize"
                statusTextSubAddresses = "blocked"
                sub_btnAuthorize.Text = "Block"
                sub_btnBlock.Text = "Authorize"
            End If


            ' The first load comes from tabSubAddresses_Enter, so a change made before that load
            ' finishes only updates labels and state.
            If m_blnSubAddressesLoaded Then

                aTimer = New System.Timers.Timer
                AddHandler aTimer.Elapsed, AddressOf OnSubAddressesTimedEventComplete
                aTimer.Interval = 100
                aTimer.Start()

            End If
        End Sub

        Private Sub sub_listview_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sub_listview.Enter
            'User is in the listview section, disable the Authorise button
            sub_btnAuthorize.Enabled = False
            'User is in the listview section, disable the Search button
            sub_btnSearch.Enabled = False
            'User is in the listview section, enable the block and delete buttons
            sub_btnDelete.Enabled = True
            sub_btnBlock.Enabled = True
        End Sub

        Private Sub sub_txtMail_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sub_txtMail.Enter
            'User is in the textbox section, enable the Authorise button
            sub_btnAuthorize.Enabled = True
            'User is in the textbox section, enable the Search button
            sub_btnSearch.Enabled = True
            'User is in the textbox section, disable the block and delete buttons
            sub_btnDelete.Enabled = False
            sub_btnBlock.Enabled = False

        End Sub

        ''' <summary>
        ''' Re-fetches the current view filtered by the textbox contents. It clears the paging
        ''' control first so paging restarts at offset 0.
        ''' </summary>
        Private Sub sub_btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sub_btnSearch.Click

            RemoveSubAddressesPageControl()
            'Record the current text in the status window, so we don't lose it
            sStatusTextCurrent = sub_txtStatus.Text


            ' The textbox shows SUBADDRESS_TEXTBOX_DEFAULT as a placeholder, so that text means no
            ' filter rather than a literal search term.
            If sub_txtMail.Text = SUBADDRESS_TEXTBOX_DEFAULT Then
                SubAddresses_searchText = ""
            Else
                SubAddresses_searchText = sub_txtMail.Text
            End If


            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf OnSubAddressesTimedEventComplete
            aTimer.Interval = 100
            aTimer.Start()

        End Sub

        ''' <summary>
        ''' Acts on the address typed in the textbox. It rejects the placeholder text and then
        ''' schedules the action that matches the current view.
        ''' </summary>
        Private Sub sub_btnAuthorize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sub_btnAuthorize.Click

            If sub_txtMail.Text = SUBADDRESS_TEXTBOX_DEFAULT Then
                MsgBox("Please enter a Sub Address.")
                Exit Sub
            Else
                SubAddresses_searchText = sub_txtMail.Text
            End If

            'Remove the page object
            Call RemoveSubAddressesPageControl()
            'Record the current text in the status window, so we don't lose it
            sStatusTextCurrent = sub_txtStatus.Text

            ' In the enabled view this button is labelled Authorize and runs the authorize
            ' handler. In the blocked view it is labelled Block and runs the block handler.
            If sub_comboPage.SelectedIndex = 0 Then

                aTimer = New System.Timers.Timer
                AddHandler aTimer.Elapsed, AddressOf OnSubAddressesBtnAuthorizeTimedEventComplete
                aTimer.Interval = 100
                aTimer.Start()

            Else

                aTimer = New System.Timers.Timer
                AddHandler aTimer.Elapsed, AddressOf OnSubAddressesBtnBlockTimedEventComplete
                aTimer.Interval = 100
                aTimer.Start()

            End If

            ' The typed text is already copied into SubAddresses_searchText, so the box can be
            ' reset to the placeholder before the timer fires.
            sub_txtMail.Text = SUBADDRESS_TEXTBOX_DEFAULT

        End Sub

        ''' <summary>
        ''' One-shot Elapsed handler that runs addSubAddress on the worker thread. A
        ''' NullReferenceException raised there becomes a prompt for an address. The MsgBox here is
        ''' shown from the thread-pool thread, not the UI thread.
        ''' </summary>
        Private Sub OnSubAddressesBtnAuthorizeTimedEventComplete(ByVal source As System.Object, ByVal e As ElapsedEventArgs)
            CType(source, System.Timers.Timer).Stop()
            RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf OnSubAddressesBtnAuthorizeTimedEventComplete

            Try
                addSubAddress()
            Catch ex As System.NullReferenceException
                MsgBox("Please enter a Sub Address to Authorize.")
            End Try

        End Sub

        ''' <summary>
        ''' One-shot Elapsed handler for blockSubAddress. It is reached from the Authorize button in
        ''' the blocked view, and from the Block button and menu in the enabled view.
        ''' </summary>
        Private Sub OnSubAddressesBtnBlockTimedEventComplete(ByVal source As System.Object, ByVal e As ElapsedEventArgs)
            CType(source, System.Timers.Timer).Stop()
            RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf OnSubAddressesBtnBlockTimedEventComplete

            Try
                blockSubAddress()
            Catch ex As System.NullReferenceException
                MsgBox("Please enter a Sub Address to Authorize.")
            End Try
        End Sub

        ''' <summary>
        ''' Acts on the focused row of the list view. It blocks an enabled address or authorizes a
        ''' blocked one, depending on statusTextSubAddresses.
        ''' </summary>
        Private Sub sub_btnBlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sub_btnBlock.Click
            RemoveSubAddressesPageControl()
            'Record the current text in the status window, so we don't lose it
            sStatusTextCurrent = sub_txtStatus.Text

            Try

                ' FocusedItem is Nothing when no row has focus. Reading .Index then throws the
                ' NullReferenceException caught below, which produces the "select first" prompt.
                indexActiveListViewItem = sub_listview.FocusedItem.Index
                ' The list-view index is used directly as a row index into the "subAddress" table.
                ' This relies on the list showing the table's rows in the same order.
                SubAddresses_searchText = Me.dataSubAddresses.Tables("subAddress").Rows(indexActiveListViewItem).Item("name").ToString()


                ' This compares the view state, not the button label. So in the enabled view, for
                ' example, the button labelled Block schedules the block handler.
                If statusTextSubAddresses = "enabled" Then

                    aTimer = New System.Timers.Timer
                    AddHandler aTimer.Elapsed, AddressOf OnSubAddressesBtnBlockTimedEventComplete
                    aTimer.Interval = 100
                    aTimer.Start()

                Else

                    aTimer = New System.Timers.Timer
                    AddHandler aTimer.Elapsed, AddressOf OnSubAddressesBtnAuthorizeTimedEventComplete
                    aTimer.Interval = 100
                    aTimer.Start()

                End If

            Catch ex As System.NullReferenceException
                MsgBox("Please select a Sub Address first.")
            End Try
        End Sub

        ''' <summary>
        ''' Removes the focused sub-address. It resolves the row the same way as the Block button
        ''' and defers removeSubAddress to a one-shot timer.
        ''' </summary>
        Private Sub sub_btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sub_btnDelete.Click
            RemoveSubAddressesPageControl()
            'Record the current text in the status window, so we don't lose it
            sStatusTextCurrent = sub_txtStatus.Text

            Try

                indexActiveListViewItem = sub_listview.FocusedItem.Index
                SubAddresses_searchText = Me.dataSubAddresses.Tables("subAddress").Rows(indexActiveListViewItem).Item("name").ToString()

                aTimer = New System.Timers.Timer
                AddHandler aTimer.Elapsed, AddressOf OnSubAddressesBtnDeleteTimedEventComplete
                aTimer.Interval = 100
                aTimer.Start()

            Catch ex As System.NullReferenceException
                MsgBox("Please select a Sub Address first.")
            End Try
        End Sub

        ''' <summary>
        ''' One-shot Elapsed handler that runs removeSubAddress off the UI thread. It turns a
        ''' NullReferenceException into a prompt.
        ''' </summary>
        Private Sub OnSubAddressesBtnDeleteTimedEventComplete(ByVal source As System.Object, ByVal e As ElapsedEventArgs)
            CType(source, System.Timers.Timer).Stop()
            RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf OnSubAddressesBtnDeleteTimedEventComplete

            Try
                removeSubAddress()
            Catch ex As System.NullReferenceException
                MsgBox("Please enter a Sub Address to remove.")
            End Try
        End Sub

        ''' <summary>
        ''' Clears the placeholder when the box gains focus so the user types into an empty field.
        ''' </summary>
        Private Sub sub_txtMail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles sub_txtMail.GotFocus
            If sub_txtMail.Text = SUBADDRESS_TEXTBOX_DEFAULT Then
                sub_txtMail.Text = ""
            End If
        End Sub

        ''' <summary>
        ''' Puts the placeholder back if the box is left empty. This keeps the placeholder
        ''' comparisons in the search and authorize handlers meaningful.
        ''' </summary>
        Private Sub sub_txtMail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles sub_txtMail.LostFocus
            If sub_txtMail.Text = "" Then
                sub_txtMail.Text = SUBADDRESS_TEXTBOX_DEFAULT
            End If
        End Sub

        ''' <summary>
        ''' Each column click toggles the shared sort direction between "asc" and "desc" and reloads
        ''' from offset 0. The clicked column index is not read, so every column click only flips
        ''' the direction.
        ''' </summary>
        Private Sub sub_listview_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles sub_listview.ColumnClick
            RemoveSubAddressesPageControl()
            'Record the current text in the status window, so we don't lose it
            sStatusTextCurrent = sub_txtStatus.Text

            If SubAddresses_sortOrder = "desc" Then
                SubAddresses_sortOrder = "asc"
            Else
                SubAddresses_sortOrder = "desc"
            End If


            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf OnSubAddressesTimedEventComplete
            aTimer.Interval = 100
            aTimer.Start()

        End Sub

        ''' <summary>
        ''' Mirrors RemoveMailingListsPageControl for sub-addresses. Every reload path calls it
        ''' first so paging restarts at offset 0 and the old ucPageLink is cleared before
        ''' InvokeSubAddressesMethod adds a new one.
        ''' </summary>
        Private Sub RemoveSubAddressesPageControl()
            'Reset offset
            offsetSubAddresses = 0

            If Not objPageSubAddresses Is Nothing Then

                ' Clear removes every child of sub_panelPage, not only objPageSubAddresses.
                sub_panelPage.Controls.Clear()

                objPageSubAddresses = Nothing

            End If
        End Sub

        ''' <summary>
        ''' Shared context-menu Delete for all list tabs. The branch is chosen by pageNavigator,
        ''' which each tab's Enter handler sets. Each branch copies the focused row's key column
        ''' into that list's search field and schedules that list's delete handler. Senders use the
        ''' "email" column of "sender", domains the "name" column of "domain", mailing lists the
        ''' "email" column of "mailingList", and sub-addresses the "name" column of "subAddress".
        ''' </summary>
        Private Sub DeleteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem1.Click

            Select Case pageNavigator

                Case ePageNavigator.Sender
                    'Remove the page object
                    Call RemoveSendersPageControl()
                    'Record the current text in the status window, so we don't lose it
                    sStatusTextCurrent = sender_txtStatus.Text

                    Try
                        ' As in the button handlers, a missing focused item throws here and is
                        ' turned into the "select first" prompt.
                        indexActiveListViewItem = sender_listview.FocusedItem.Index
                        senders_searchText = Me.dataSenders.Tables("sender").Rows(indexActiveListViewItem).Item("email").ToString()

                        aTimer = New System.Timers.Timer
                        AddHandler aTimer.Elapsed, AddressOf OnSendersBtnDeleteEventComplete
                        aTimer.Interval = 100
                        aTimer.Start()

                    Catch ex As System.NullReferenceException
                        MsgBox("Please select an e-mail first.")
                    End Try

                Case ePageNavigator.Domain
                    'Remove the page object
                    Call RemoveDomainsPageControl()
                    'Record the current text in the status window, so we don't lose it
                    sStatusTextCurrent = domain_txtstatus.Text

                    Try
                        indexActiveListViewItem = domain_listview.FocusedItem.Index
                        domains_searchText = Me.dataDomains.Tables("domain").Rows(indexActiveListViewItem).Item("name").ToString()

                        aTimer = New System.Timers.Timer
                        AddHandler aTimer.Elapsed, AddressOf OnDomainsBtnDeleteDomainTimedEventComplete
                        aTimer.Interval = 100
                        aTimer.Start()

                    Catch ex As System.NullReferenceException
                        MsgBox("Please select a Domain first.")
                    End Try

                Case ePageNavigator.Mailing
                    'Remove the page object
                    Call RemoveMailingListsPageControl()
                    'Record the current text in the status window, so we don't lose it
                    sStatusTextCurrent = mailing_txtStatus.Text


                    Try
                        indexActiveListViewItem = mailing_listview.FocusedItem.Index
                        MailingLists_searchText = Me.dataMailingLists.Tables("mailingList").Rows(indexActiveListViewItem).Item("email").ToString()

                        aTimer = New System.Timers.Timer
                        AddHandler aTimer.Elapsed, AddressOf OnMailingListsBtnDeleteTimedEventComplete
                        aTimer.Interval = 100
                        aTimer.Start()

                    Catch ex As System.NullReferenceException
                        MsgBox("Please select a Mailing List first.")
                    End Try

                Case ePageNavigator.SubAddress
                    'Remove the page object
                    Call RemoveSubAddressesPageControl()
                    'Record the current text in the status window, so we don't lose it
                    sStatusTextCurrent = sub_txtStatus.Text

                    Try
                        indexActiveListViewItem = sub_listview.FocusedItem.Index
                        SubAddresses_searchText = Me.dataSubAddresses.Tables("subAddress").Rows(indexActiveListViewItem).Item("name").ToString()

                        aTimer = New System.Timers.Timer
                        AddHandler aTimer.Elapsed, AddressOf OnSubAddressesBtnDeleteTimedEventComplete
                        aTimer.Interval = 100
                        aTimer.Start()

                    Catch ex As System.NullReferenceException
                        MsgBox("Please select a Sub Address first.")
                    End Try

            End Select

        End Sub

        ''' <summary>
        ''' Shared context-menu Block for all list tabs. Each branch reads the matching status field
        ''' and runs block when it equals the enabled string, otherwise authorize. The menu text is
        ''' set to match by the combo handlers, for example by sub_comboPage_SelectedIndexChanged.
        ''' </summary>
        Private Sub BlockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlockToolStripMenuItem.Click
            Select Case pageNavigator

                Case ePageNavigator.Sender
                    'Remove the page object
                    Call RemoveSendersPageControl()
                    'Record the current text in the status window, so we don't lose it
                    sStatusTextCurrent = sender_txtStatus.Text

                    Try
                        indexActiveListViewItem = sender_listview.FocusedItem.Index
                        senders_searchText = Me.dataSenders.Tables("sender").Rows(indexActiveListViewItem).Item("email").ToString()

                        ' The sender branch compares against "Enabled", while the other branches
                        ' compare against lowercase "enabled". The string comparison is
                        ' case-sensitive, so the match depends on the exact value stored in
                        ' statusTextSenders.
                        If statusTextSenders = "Enabled" Then

                            aTimer = New System.Timers.Timer
                            AddHandler aTimer.Elapsed, AddressOf OnSendersBtnBlockTimedEventComplete
                            aTimer.Interval = 100
                            aTimer.Start()

                        Else

                            aTimer = New System.Timers.Timer
                            AddHandler aTimer.Elapsed, AddressOf OnSendersBtnAuthoriseTimedEventComplete
                            aTimer.Interval = 100
                            aTimer.Start()

                        End If


                    Catch ex As System.NullReferenceException
                        MsgBox("Please select an e-mail first.")
                    End Try

                Case ePageNavigator.Domain
                    'Remove the page object
                    Call RemoveDomainsPageControl()
                    'Record the current text in the status window, so we don't lose it
                    sStatusTextCurrent = domain_txtstatus.Text

                    Try
                        indexActiveListViewItem = domain_listview.FocusedItem.Index
                        domains_searchText = Me.dataDomains.Tables("domain").Rows(indexActiveListViewItem).Item("name").ToString()

                        If statusTextDomains = "enabled" Then

                            aTimer = New System.Timers.Timer
                            AddHandler aTimer.Elapsed, AddressOf OnDomainsBtnBlockTimedEventComplete
                            aTimer.Interval = 100
                            aTimer.Start()

                        Else

                            aTimer = New System.Timers.Timer
                            AddHandler aTimer.Elapsed, AddressOf OnDomainsBtnAuthorizedTimedEventComplete
                            aTimer.Interval = 100
                            aTimer.Start()

                        End If


                    Catch ex As System.NullReferenceException
                        MsgBox("Please select a Domain first.")
                    End Try

                Case ePageNavigator.Mailing
                    'Remove the page object
                    Call RemoveMailingListsPageControl()
                    'Record the current text in the status window, so we don't lose it
                    sStatusTextCurrent = mailing_txtStatus.Text

                    Try
                        indexActiveListViewItem = mailing_listview.FocusedItem.Index
                        MailingLists_searchText = Me.dataMailingLists.Tables("mailingList").Rows(indexActiveListViewItem).Item("email").ToString()

                        If statusTextMailingLists = "enabled" Then

                            aTimer = New System.Timers.Timer
                            AddHandler aTimer.Elapsed, AddressOf OnMailingListsBtnBlockTimedEventComplete
                            aTimer.Interval = 100
                            aTimer.Start()

                        Else

                            aTimer = New System.Timers.Timer
                            AddHandler aTimer.Elapsed, AddressOf OnMailingListsBtnAuthorizedTimedEventComplete
                            aTimer.Interval = 100
                            aTimer.Start()

                        End If


                    Catch ex As System.NullReferenceException
                        MsgBox("Please select a Mailing List first.")
                    End Try

                Case ePageNavigator.SubAddress
                    'Remove the page object
                    Call RemoveSubAddressesPageControl()
                    'Record the current text in the status window, so we don't lose it
                    sStatusTextCurrent = sub_txtStatus.Text

                    Try
                        indexActiveListViewItem = sub_listview.FocusedItem.Index
                        SubAddresses_searchText = Me.dataSubAddresses.Tables("subAddress").Rows(indexActiveListViewItem).Item("name").ToString()

                        If statusTextSubAddresses = "enabled" Then

                            aTimer = New System.Timers.Timer
                            AddHandler aTimer.Elapsed, AddressOf OnSubAddressesBtnBlockTimedEventComplete
                            aTimer.Interval = 100
                            aTimer.Start()

                        Else

                            aTimer = New System.Timers.Timer
                            AddHandler aTimer.Elapsed, AddressOf OnSubAddressesBtnAuthorizeTimedEventComplete
                            aTimer.Interval = 100
                            aTimer.Start()

                        End If

                    Catch ex As System.NullReferenceException
                        MsgBox("Please select a Sub Address first.")
                    End Try

            End Select

        End Sub

        ''' <summary>
        ''' Focusing TabControl2 when tab index 1 is selected makes its Enter handlers run, so the
        ''' sender list initializes.
        ''' </summary>
        Private Sub tbRenroVik_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRenroVik.SelectedIndexChanged
            Select Case tbRenroVik.SelectedIndex

                Case 1
                    'Force Focus to occur, otherwise Sender doesn't retain focus on init
                    Me.TabControl2.Focus()
            End Select
        End Sub

        Private Sub tabConfig_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabConfig.Enter
            'Remove the generic message
            lblStatus.Visible = False
        End Sub

        ''' <summary>
        ''' Delegate types for marshalling work back to the UI thread through Invoke or BeginInvoke.
        ''' The progress-bar delegates take the bar with either a status string or a status TextBox.
        ''' </summary>
        Public Delegate Sub delErrorProgressBar(ByRef proBar As System.Windows.Forms.ProgressBar, ByRef statusTxt As String)
        Public Delegate Sub delProgressBar(ByRef proBar As System.Windows.Forms.ProgressBar, ByRef txtStatus As System.Windows.Forms.TextBox)
        ''' <summary>
        ''' Callbacks that carry a result DataSet take it ByRef. The Get and ListUnverified
        ''' callbacks take no arguments.
        ''' </summary>
        Public Delegate Sub delThreadSafeAddAuthorizedDomainCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeAddAuthorizedMailingListCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeAddSubaddressCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeAuthMessage(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeBlockDomainCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeBlockMailingListCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeBlockSubaddressCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeDeleteMessage(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeGetSendersCallback()
        Public Delegate Sub delThreadSafeGetDomainsCallback()
        Public Delegate Sub delThreadSafeGetMailingListsCallback()
        Public Delegate Sub delThreadSafeGetSubAddressesCallback()
        Public Delegate Sub delThreadSafeHandleAuthoriseEmailCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeHandleBlockSenderCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeHandleRemoveSenderCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeListUnverifiedCallback()
        Public Delegate Sub delThreadSafeRemoveDomainCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeRemoveMailingListCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeRemoveSubaddressCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeRetrieveCallback(ByRef tmpDS As System.Data.DataSet)
        Public Delegate Sub delThreadSafeVerifyUserExistsCallback(ByRef tmpDS As System.Data.DataSet)
    End Class
End Namespace
