' Drives a user control's Unverified, Senders and Configure tabs. Most actions follow the same
' pattern. A UI handler records state such as the offset, the sort or search field and the
' selected row index, and may call transferStart to show a busy marquee and disable controls. It
' then starts a 100 ms System.Timers.Timer whose Elapsed handler stops and unhooks itself and
' calls a data method on a thread-pool thread. Results reach the UI again through BeginInvoke or
' Invoke. The apiKey, username and password fields mirror My.Settings, and m_blnConfigurationSaved
' gates every tab load. A keyboard hook applies Backspace and Tab to specific controls by hand.
Imports System.Timers
Imports HookLibrary

Namespace RenroVik
Partial Public Class ucMyPanel
    Inherits UserControl

    ''' <summary>
    ''' Refills the list with domain names. If domainList is Nothing, the NullReferenceException is
    ''' swallowed and the list stays empty. Finally pairs EndUpdate with BeginUpdate even when the
    ''' loop fails.
    ''' </summary>
    Private Sub listShowDomain()
        domain_listview.Items.Clear()
        domain_listview.BeginUpdate()
        Try
            For Each mydd As dataGetDomains In domainList
                domain_listview.Items.Add(mydd.Name)
            Next
        Catch ex As NullReferenceException
        Finally
            domain_listview.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' The second column holds the local time at the moment the list is filled, not a value from
    ''' the mailing-list data.
    ''' </summary>
    Private Sub listShowMailing()
        mailing_listview.Items.Clear()
        mailing_listview.BeginUpdate()
        Try
            Dim lvi As ListViewItem
            For Each mymail As dataGetMailingList In mailingList
                lvi = mailing_listview.Items.Add(mymail.Email)
                lvi.SubItems.Add(DateTime.Now.ToString)
            Next
        Catch ex As NullReferenceException
        Finally
            mailing_listview.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as listShowDomain, filled from subList names.
    ''' </summary>
    Private Sub listShowSub()
        sub_listview.Items.Clear()
        sub_listview.BeginUpdate()
        Try
            For Each mysub As dataSubAddresses In subList
                sub_listview.Items.Add(mysub.Name)
            Next
        Catch ex As NullReferenceException
        Finally
            sub_listview.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' TRANSFER means busy, COMPLETE ready, CONNECTION_ERROR error. Any other value gives
    ''' "Error: no input!".
    ''' </summary>
    Private Function statusTransfers(ByVal statusFlag As Integer) As String
        Select Case statusFlag
            Case TRANSFER
                Return "Busy..."
            Case COMPLETE
                Return "Ready."
            Case CONNECTION_ERROR
                Return "Error!"
            Case Else
                Return "Error: no input!"
        End Select
    End Function

    ''' <summary>
    ''' A timer thread reaches here with InvokeRequired True. Me.Invoke marshals synchronously, so
    ''' the busy state is visible before the caller goes on to its data call. The args array order
    ''' must match delegate parameter order.
    ''' </summary>
    Private Sub transferStart(ByRef proBar As ProgressBar, ByRef txtStatus As TextBox)
        If proBar.InvokeRequired Then
            Dim d As New delProgressBar(AddressOf ActivateProgressBar)
            Dim args() As Object = {proBar, txtStatus}
            Me.Invoke(d, args)
        Else
            ActivateProgressBar(proBar, txtStatus)
        End If
    End Sub
    'delProgressBar delegate
    Private Sub ActivateProgressBar(ByRef proBar As ProgressBar, ByRef txtStatus As TextBox)
        ' Controls stay disabled until ResetProgressBar or ErrorProgressBar re-enables them.
        Me.Cursor = Cursors.WaitCursor
        DisableEnableControlsOnLoadData(False)
        ' A nonzero speed animates a marquee-style bar. ResetProgressBar and ErrorProgressBar set
        ' it back to 0 to stop it.
        proBar.MarqueeAnimationSpeed = 100
        proBar.Refresh()
        txtStatus.Text = statusTransfers(TRANSFER)
    End Sub

    ''' <summary>
    ''' Mirrors transferStart and lands in ResetProgressBar on the UI thread.
    ''' </summary>
    Private Sub transferComplete(ByRef proBar As ProgressBar, ByRef txtStatus As TextBox)
        If proBar.InvokeRequired Then
            Dim d As New delProgressBar(AddressOf ResetProgressBar)
            Dim args() As Object = {proBar, txtStatus}
            Me.Invoke(d, args)
        Else
            ResetProgressBar(proBar, txtStatus)
        End If
    End Sub

    ''' <summary>
    ''' Takes a string instead of a TextBox, so ErrorProgressBar has to locate the status box
    ''' itself.
    ''' </summary>
    Private Sub transferError(ByRef proBar As ProgressBar, ByRef statusTxt As String)
        If proBar.InvokeRequired Then
            Dim d As New delErrorProgressBar(AddressOf ErrorProgressBar)
            Dim args() As Object = {proBar, statusTxt}
            Me.Invoke(d, args)
        Else
            ErrorProgressBar(proBar, statusTxt)
        End If
    End Sub
    'delErrorProgressBar delegate
    Private Sub ErrorProgressBar(ByRef proBar As ProgressBar, ByRef statusTxt As String)
        Me.Cursor = Cursors.Default
        DisableEnableControlsOnLoadData(True)
        proBar.MarqueeAnimationSpeed = 0
        proBar.Refresh()
        ' The caller's text is always replaced by the connection-error wording; the value passed
        ' in is never shown.
        statusTxt = statusTransfers(CONNECTION_ERROR)
        ' The tab's status box sits beside its progress bar.
        proBar.Parent.Controls.OfType(Of TextBox)().First().Text = statusTxt
    End Sub

    Private Sub ResetProgressBar(ByRef proBar As ProgressBar, ByRef txtStatus As TextBox)
        Me.Cursor = Cursors.Default
        DisableEnableControlsOnLoadData(True)
        proBar.MarqueeAnimationSpeed = 0
        proBar.Refresh()
        txtStatus.Text = statusTransfers(COMPLETE)
    End Sub

    ''' <summary>
    ''' Registers only Back and Tab. The handler is attached before Install, so the first
    ''' intercepted key already has a subscriber. Called once from ucMyPanel_Load.
    ''' </summary>
    Public Sub SetHooks()
        m_objHook = New KeyboardHook
        m_objHook.AddFilter(Keys.Back, False, False, False)
        m_objHook.AddFilter(Keys.Tab, False, False, False)
        AddHandler m_objHook.KeyPressed, AddressOf hook_KeyPressed
        m_objHook.Install()
    End Sub

    ''' <summary>
    ''' Backspace is routed by the outer tab's Text caption but by the inner tab's Name. Renaming a
    ''' caption or a page name silently stops the routing. On Configure, only a focused box is
    ''' edited; with no focus the key is dropped.
    ''' </summary>
    Public Sub hook_KeyPressed(ByVal sender As Object, ByVal e As KeyboardHookEventArgs)

        If e.KeyStroke.KeyCode = Keys.Back Then
            If tbRenroVik.SelectedTab.Text = "Unverified" Then
                DoOneBackSpace(unverified_txtSearch)
            ElseIf tbRenroVik.SelectedTab.Text = "Senders" Then
                If TabControl2.SelectedTab.Name = "tabSenders" Then
                    DoOneBackSpace(sender_txtEmail)
                ElseIf TabControl2.SelectedTab.Name = "tabDomains" Then
                    DoOneBackSpace(domain_txtEmail)
                ElseIf TabControl2.SelectedTab.Name = "tabMailingLists" Then
                    DoOneBackSpace(mailing_txtMail)
                ElseIf TabControl2.SelectedTab.Name = "tabSubAddresses" Then
                    DoOneBackSpace(sub_txtMail)
                End If
            ElseIf tbRenroVik.SelectedTab.Text = "Configure" Then
                If txtAPIKey.Focused = True Then
                    DoOneBackSpace(txtAPIKey)
                ElseIf txtUsername.Focused = True Then
                    DoOneBackSpace(txtUsername)
                ElseIf txtPassword.Focused = True Then
                    DoOneBackSpace(txtPassword)
                End If
            End If
        ElseIf e.KeyStroke.KeyCode = Keys.Tab Then
            ' Tab is handled by focus alone, whatever tab is selected. If none of the five
            ' controls has focus, nothing moves.
            If txtAPIKey.Focused = True Then
                txtUsername.Focus()
            ElseIf txtUsername.Focused = True Then
                txtPassword.Focus()
            ElseIf txtPassword.Focused = True Then
                configure_btnSave.Focus()
            ElseIf configure_btnSave.Focused = True Then
                configure_btnClear.Focus()
            ElseIf configure_btnClear.Focused = True Then
                txtUsername.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Always removes the last character, ignoring caret position and selection, then puts the
    ''' caret at the end. Example: "abc" becomes "ab" with SelectionStart 2. Empty text is left as
    ''' is.
    ''' </summary>
    Public Sub DoOneBackSpace(ByVal tb As TextBox)
        If (Len(tb.Text) > 0) Then
            tb.Text = Strings.Left(tb.Text, Len(tb.Text) - 1)
            tb.SelectionStart = Len(tb.Text)
        End If
    End Sub

    ''' <summary>
    ''' The settings must be copied into the fields before CheckConfigurationIsValid reads them. Any
    ''' exception in the block is swallowed, and Finally still restores the cursor.
    ''' </summary>
    Private Sub ucMyPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor

            unverified_txtStatus.Text = "Loading..."
            sender_txtStatus.Text = "Loading..."

            apiKey = My.Settings.APIKey.ToString()
            username = My.Settings.Username.ToString()
            password = My.Settings.Password.ToString()
            CheckConfigurationIsValid()

            ' Every list pages from its first record; the default sort field is "email".
            offsetDomains = 0
            offsetMailingLists = 0
            offsetSenders = 0
            offsetSubAddresses = 0
            offsetUnverified = 0
            sortField = "email"
            tbRenroVik.Focus()
            SetHooks()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Until a configuration is marked saved, each click on the tab strip re-runs the check, which
    ''' forces the user back to the config tab.
    ''' </summary>
    Private Sub tbRenroVik_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tbRenroVik.Click
        If Not m_blnConfigurationSaved Then
            CheckConfigurationIsValid()
        End If
    End Sub

    ''' <summary>
    ''' If any of the three fields is empty, every tab page is disabled except tabConfig and the
    ''' method returns False. The True path only sets m_blnConfigurationSaved and touches no tab
    ''' page.
    ''' </summary>
    Private Function CheckConfigurationIsValid() As Boolean
        If apiKey = "" Or username = "" Or password = "" Then
            tbRenroVik.SelectedTab = tabConfig
            For Each tp As TabPage In tbRenroVik.TabPages
                tp.Enabled = False
            Next
            tabConfig.Enabled = True
            txtAPIKey.Focus()
            Return False
        End If
        m_blnConfigurationSaved = True
        Return True
    End Function

    ''' <summary>
    ''' pageNavigator is updated on every entry. The reset and load below happen only until
    ''' m_blnListUnverifiedLoaded is set, so returning to the tab keeps the current list. Deferring
    ''' the load to a 100 ms timer lets the Enter handler return first.
    ''' </summary>
    Private Sub tabUnverified_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tabUnverified.Enter
        If Not m_blnConfigurationSaved Then Exit Sub
        pageNavigator = ePageNavigator.Unverified
        If m_blnListUnverifiedLoaded Then Exit Sub
        offsetUnverified = 0
        msgCountUnverified = 0
        unverified_searchText = ""
        unverified_searchMatch = ""
        unverified_sortField = "received"
        unverified_comboSearch.SelectedIndex = 0

        sStatusTextCurrent = unverified_txtStatus.Text
        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf OnUnverifiedTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
    End Sub
    ''' <summary>
    ''' Stopping and unhooking first makes the timer fire once; a System.Timers.Timer otherwise
    ''' repeats each interval. listUnverified runs on the timer thread, and the pager work is then
    ''' queued to the UI thread through BeginInvoke.
    ''' </summary>
    Private Sub OnUnverifiedTimedEventComplete _
        (ByVal source As Object, ByVal e As ElapsedEventArgs)
        CType(source, System.Timers.Timer).Stop()
        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf OnUnverifiedTimedEventComplete
        msgCountUnverified = 0
        listUnverified()
        unverified_panelPage.BeginInvoke(New InvokeDelegate(AddressOf InvokeUnverifiedMethod))
    End Sub
    ''' <summary>
    ''' Runs on the UI thread. When rows exist and errorStatus is False, it selects row 0, schedules
    ''' retrieval of that message, shows busy and builds a fresh pager from msgCountUnverified and
    ''' MAX_ROW_RETURN_UNVERIFIED. The loaded flag is set even for an empty or failed list, so a
    ''' later tab entry will not reload.
    ''' </summary>
    Public Sub InvokeUnverifiedMethod()
        If unverified_listviewMail.Items.Count > 0 And Not errorStatus Then
            unverified_listviewMail.Items.Item(0).Selected = True
            unverified_listviewMail.Items.Item(0).EnsureVisible()

            aTimer = New System.Timers.Timer
            AddHandler aTimer.Elapsed, AddressOf OnUnverifiedRetrieveTimedEventComplete
            aTimer.Interval = 100
            aTimer.Start()

            transferStart(unverified_ProgressBar, unverified_txtStatus)

            sStatusTextCurrent = unverified_txtStatus.Text
            hdlUnverifiedDelegate = New ucPageLink.DelegatePassOffset(AddressOf delegateUnverified)
            objPageUnverified = New ucPageLink(hdlUnverifiedDelegate, msgCountUnverified, MAX_ROW_RETURN_UNVERIFIED)
            unverified_panelPage.Controls.Add(objPageUnverified)
        End If
        m_blnListUnverifiedLoaded = True
    End Sub
    Private Sub OnUnverifiedRetrieveTimedEventComplete _
        (ByVal source As Object, ByVal e As ElapsedEventArgs)
        CType(source, System.Timers.Timer).Stop()
        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf OnUnverifiedRetrieveTimedEventComplete
        ' Row 0 of the "message" table is the same record as the list item selected in
        ' InvokeUnverifiedMethod.
        retrieve(dataUnverified.Tables("message").Rows(0).Item("messageidnr").ToString)
    End Sub

    Private Sub tabUnverified_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tabUnverified.Leave
    End Sub

    ''' <summary>
    ''' RemovePageControl resets the offset, so a search always restarts at the first page. A combo
    ''' index outside 0 to 2 keeps the previous match prefix. The placeholder text counts as an
    ''' empty search. The reload goes through the same path as the first load, which builds a new
    ''' pager.
    ''' </summary>
    Private Sub unverified_btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles unverified_btnSearch.Click
        RemovePageControl()
        sStatusTextCurrent = unverified_txtStatus.Text
        Select Case (unverified_comboSearch.SelectedIndex)
            Case 0 : unverified_searchMatch = "FROM:"
            Case 1 : unverified_searchMatch = "TO:"
            Case 2 : unverified_searchMatch = "SUBJECT:"
        End Select
        If unverified_txtSearch.Text = UNVERIFIED_TEXTBOX_DEFAULT Then
            unverified_searchText = ""
        Else
            unverified_searchText = unverified_txtSearch.Text
        End If
        rhTxtDetail.Text = ""
        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf OnUnverifiedTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
    End Sub

    ''' <summary>
    ''' A click on the row that is already active does nothing. The list index is used directly as
    ''' the DataTable row index, so the two must stay in the same order.
    ''' </summary>
    Private Sub unverified_listviewMail_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles unverified_listviewMail.MouseClick
        If indexActiveListViewItem = unverified_listviewMail.FocusedItem.Index Then Exit Sub
        transferStart(unverified_ProgressBar, unverified_txtStatus)
        sStatusTextCurrent = unverified_txtStatus.Text
        indexActiveListViewItem = unverified_listviewMail.FocusedItem.Index
        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf OnUnverifiedListviewMailTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
    End Sub

    ''' <summary>
    ''' Authorize and Delete are off while the search box is active and come back when the mail list
    ''' gets focus.
    ''' </summary>
    Private Sub unverified_txtSearch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles unverified_txtSearch.Enter
        unverified_btnAuthorize.Enabled = False
        unverified_btnDelete.Enabled = False
    End Sub
    Private Sub unverified_listviewMail_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles unverified_listviewMail.Enter
        unverified_btnAuthorize.Enabled = True
        unverified_btnDelete.Enabled = True
    End Sub
    Private Sub OnUnverifiedListviewMailTimedEventComplete _
        (ByVal source As Object, ByVal e As ElapsedEventArgs)
        CType(source, System.Timers.Timer).Stop()
        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf OnUnverifiedListviewMailTimedEventComplete
        ' When the "message" table exists, the clicked row's messageidnr is fetched by the stored
        ' index.
        If Not dataUnverified.Tables("message") Is Nothing Then
            retrieve(dataUnverified.Tables("message").Rows(indexActiveListViewItem).Item("messageidnr").ToString)
        Else
            If m_blnCheckSwitchTab Then
                listUnverified()
                m_blnCheckSwitchTab = False
            End If
            retrieve(dataUnverified.Tables("message").Rows(indexActiveListViewItem).Item("messageidnr").ToString)
        End If
    End Sub

    ''' <summary>
    ''' Clears the pager, stores the row index and shows busy before the timer fires.
    ''' AuthorizeToolStripMenuItem_Click follows this same path.
    ''' </summary>
    Private Sub unverified_btnAuthorize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles unverified_btnAuthorize.Click
        If unverified_listviewMail.FocusedItem Is Nothing Then MsgBox("Please select an e-mail first.") : Exit Sub
        RemovePageControl()
        indexActiveListViewItem = unverified_listviewMail.FocusedItem.Index
        transferStart(unverified_ProgressBar, unverified_txtStatus)

        sStatusTextCurrent = unverified_txtStatus.Text
        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf OnUnverifiedBtnAuthorizeTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
    End Sub
    ''' <summary>
    ''' A NullReferenceException, for example from a missing table, restores the idle UI through
    ''' transferComplete before prompting. The prompt comes from the timer thread.
    ''' </summary>
    Private Sub OnUnverifiedBtnAuthorizeTimedEventComplete _
        (ByVal source As Object, ByVal e As ElapsedEventArgs)
        CType(source, System.Timers.Timer).Stop()
        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf OnUnverifiedBtnAuthorizeTimedEventComplete
        Try
            authMessageidnr(dataUnverified.Tables("message").Rows(indexActiveListViewItem).Item("messageidnr").ToString)
        Catch ex As NullReferenceException
            transferComplete(unverified_ProgressBar, unverified_txtStatus)
            MsgBox("Please select an e-mail first.")
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as authorize, ending in deleteUnverified. DeleteToolStripMenuItem_Click shares the
    ''' timer handler.
    ''' </summary>
    Private Sub unverified_btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles unverified_btnDelete.Click
        If unverified_listviewMail.FocusedItem Is Nothing Then MsgBox("Please select an e-mail first.") : Exit Sub
        RemovePageControl()
        indexActiveListViewItem = unverified_listviewMail.FocusedItem.Index
        transferStart(unverified_ProgressBar, unverified_txtStatus)

        sStatusTextCurrent = unverified_txtStatus.Text
        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf OnUnverifiedBtnDeleteTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
    End Sub
    Private Sub OnUnverifiedBtnDeleteTimedEventComplete _
        (ByVal source As Object, ByVal e As ElapsedEventArgs)
        CType(source, System.Timers.Timer).Stop()
        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf OnUnverifiedBtnDeleteTimedEventComplete
        Try
            deleteUnverified(dataUnverified.Tables("message").Rows(indexActiveListViewItem).Item("messageidnr").ToString)
        Catch ex As NullReferenceException
            transferComplete(unverified_ProgressBar, unverified_txtStatus)
            MsgBox("Please select an e-mail first.")
        End Try
    End Sub
    'handles unverified_listviewMail
    Private Sub unverified_listviewMail_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) _
            Handles unverified_listviewMail.ColumnClick
        ' The order flips on every click, whichever column is clicked. From any value other than
        ' "desc" the first click gives "desc", the next gives "asc". Columns 0, 1 and 2 map to
        ' from, subject and received; any other column falls back to from.
        RemovePageControl()
        sStatusTextCurrent = unverified_txtStatus.Text
        If unverified_sortOrder = "desc" Then
            unverified_sortOrder = "asc"
        Else
            unverified_sortOrder = "desc"
        End If

        unverified_columnIndex = e.Column
        Select Case (unverified_columnIndex)
            Case 0 : unverified_sortField = "from"
            Case 1 : unverified_sortField = "subject"
            Case 2 : unverified_sortField = "received"
            Case Else : unverified_sortField = "from"
        End Select
        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf OnUnverifiedTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
    End Sub

    Private Sub AuthorizeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles AuthorizeToolStripMenuItem.Click
        If unverified_listviewMail.FocusedItem Is Nothing Then MsgBox("Please select an e-mail first.") : Exit Sub
        RemovePageControl()
        indexActiveListViewItem = unverified_listviewMail.FocusedItem.Index
        transferStart(unverified_ProgressBar, unverified_txtStatus)

        sStatusTextCurrent = unverified_txtStatus.Text
        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf OnUnverifiedBtnAuthorizeTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles DeleteToolStripMenuItem.Click
        If unverified_listviewMail.FocusedItem Is Nothing Then MsgBox("Please select an e-mail first.") : Exit Sub
        RemovePageControl()
        indexActiveListViewItem = unverified_listviewMail.FocusedItem.Index
        transferStart(unverified_ProgressBar, unverified_txtStatus)

        sStatusTextCurrent = unverified_txtStatus.Text
        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf OnUnverifiedBtnDeleteTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
    End Sub

    ''' <summary>
    ''' The search box shows UNVERIFIED_TEXTBOX_DEFAULT as a placeholder; it clears on focus and
    ''' returns when left empty.
    ''' </summary>
    Private Sub unverified_txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles unverified_txtSearch.GotFocus
        If unverified_txtSearch.Text = UNVERIFIED_TEXTBOX_DEFAULT Then unverified_txtSearch.Text = ""
    End Sub
    Private Sub unverified_txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles unverified_txtSearch.LostFocus
        If unverified_txtSearch.Text = "" Then unverified_txtSearch.Text = UNVERIFIED_TEXTBOX_DEFAULT
    End Sub

    ''' <summary>
    ''' Always resets offsetUnverified to 0. The whole panel is cleared only when a pager exists,
    ''' and InvokeUnverifiedMethod adds a new one after the next load.
    ''' </summary>
    Private Sub RemovePageControl()
        offsetUnverified = 0
        If Not objPageUnverified Is Nothing Then
            unverified_panelPage.Controls.Clear()
            objPageUnverified = Nothing
        End If
    End Sub

    Private Sub tabConfigure_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabConfig.Enter
        ' A box is filled only from a non-empty setting, so text already typed stays when that
        ' setting is blank.
        If My.Settings.APIKey.ToString() <> "" Then
            txtAPIKey.Text = My.Settings.APIKey.ToString()
        End If
        If My.Settings.Username.ToString() <> "" Then
            txtUsername.Text = My.Settings.Username.ToString()
        End If
        If My.Settings.Password.ToString() <> "" Then
            txtPassword.Text = My.Settings.Password.ToString()
        End If

        ' Filling the boxes fires their TextChanged handlers, which enable Save. This step
        ' therefore has to come after them to leave Save disabled for a saved configuration.
        If m_blnConfigurationSaved = True Then
            configure_btnSave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' All three boxes must be non-empty, including the key box when its checkbox is unchecked. The
    ''' key is stored only while cb_enable_API is checked; otherwise the stored key stays. apiKey is
    ''' read back from settings, so it holds the stored key, not the box text.
    ''' </summary>
    Private Sub configure_btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles configure_btnSave.Click
        Try
            If txtAPIKey.Text = String.Empty Or txtUsername.Text = String.Empty Or txtPassword.Text = String.Empty Then
                MsgBox("Please enter your RenroVik configuration settings and click Save.")
                Exit Sub
            End If

            If cb_enable_API.Checked = True Then
                My.Settings.APIKey = txtAPIKey.Text
            End If
            My.Settings.Username = txtUsername.Text
            My.Settings.Password = txtPassword.Text
            My.Settings.Save()
            lblStatus.Visible = True
            lblStatus.Text = "Success: Saved RenroVik configuration settings."

            m_blnConfigurationSaved = True
            apiKey = My.Settings.APIKey.ToString()
            username = My.Settings.Username.ToString()
            password = My.Settings.Password.ToString()
            configure_btnSave.Enabled = False
            txtAPIKey.Enabled = False
            ' Unchecking fires cb_enable_API_CheckedChanged, which keeps the key box disabled.
            cb_enable_API.Checked = False

            CallVerifyUserExists()
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Username and password are always cleared, but the key only while cb_enable_API is checked.
    ''' Because username is then empty, the final check always disables every tab except Configure.
    ''' </summary>
    Private Sub configure_btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles configure_btnClear.Click
        txtUsername.Clear()
        txtPassword.Clear()
        If cb_enable_API.Checked = True Then
            txtAPIKey.Clear()
            My.Settings.APIKey = ""
        End If
        My.Settings.Username = ""
        My.Settings.Password = ""
        My.Settings.Save()
        ' The check below reads these fields, so they are read back from the cleared settings.
        apiKey = My.Settings.APIKey.ToString()
        username = My.Settings.Username.ToString()
        password = My.Settings.Password.ToString()
        lblStatus.Visible = True
        lblStatus.Text = "Please enter your RenroVik configuration settings and click Save."

        m_blnConfigurationSaved = False
        configure_btnSave.Enabled = True

        CheckConfigurationIsValid()
    End Sub

    ''' <summary>
    ''' Any edit in the three configuration boxes re-enables Save, undoing the disable from a save
    ''' or from tabConfigure_Enter.
    ''' </summary>
    Public Sub Handle_txtAPIKey_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAPIKey.TextChanged
        configure_btnSave.Enabled = True
    End Sub

    Public Sub Handle_txtUsername_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsername.TextChanged
        configure_btnSave.Enabled = True
    End Sub

    Public Sub Handle_txtPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        configure_btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' The key box can be edited only while the checkbox is checked.
    ''' </summary>
    Private Sub cb_enable_API_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_enable_API.CheckedChanged
        If cb_enable_API.Checked = True Then
            txtAPIKey.Enabled = True
        Else
            txtAPIKey.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the Unverified tab pattern: defaults are the "Enabled" list sorted by "created". If
    ''' SelectedIndex actually changes here, sender_comboStatus_SelectedIndexChanged runs but exits
    ''' before its timer because m_blnSendersLoaded is still False. m_blnCheckSwitchTab is read by
    ''' OnUnverifiedListviewMailTimedEventComplete.
    ''' </summary>
    Private Sub tabSenders_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not m_blnConfigurationSaved Then Exit Sub
        pageNavigator = ePageNavigator.Sender
        If m_blnSendersLoaded Then Exit Sub
        statusTextSenders = "Enabled"
        senders_searchText = ""
        senders_sortField = "created"
        offsetSenders = 0
        msgCountSenders = 0
        sender_comboStatus.SelectedIndex = 0

        sStatusTextCurrent = sender_txtStatus.Text
        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf OnSendersTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
        m_blnCheckSwitchTab = True
    End Sub

    Private Sub OnSendersTimedEventComplete _
    (ByVal source As Object, ByVal e As ElapsedEventArgs)
        CType(source, System.Timers.Timer).Stop()
        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf OnSendersTimedEventComplete

        ' Called from the timer thread, so transferStart goes through Invoke. getSenders then runs
        ' on this thread.
        transferStart(sender_progressbar, sender_txtStatus)
        msgCountSenders = 0
        getSenders()
        sender_panelPage.BeginInvoke(New InvokeDelegate(AddressOf InvokeSendersMethod))
    End Sub

    ''' <summary>
    ''' Adds a pager without removing an earlier one, so reload paths call RemoveSendersPageControl
    ''' first.
    ''' </summary>
    Public Sub InvokeSendersMethod()
        hdlSendersDelegate = New ucPageLink.DelegatePassOffset(AddressOf delegateSender)
        ' The senders pager uses a fixed page size of MAX_ROW_RETURN_SENDER.
        objPageSenders = New ucPageLink(hdlSendersDelegate, msgCountSenders, MAX_ROW_RETURN_SENDER)
        sender_panelPage.Controls.Add(objPageSenders)
        m_blnSendersLoaded = True
    End Sub

    Private Sub tabSenders_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub sender_comboStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sender_comboStatus.SelectedIndexChanged

        RemoveSendersPageControl()

        sStatusTextCurrent = sender_txtStatus.Text
        ' Index 0 lists enabled senders. Any other index lists blocked ones and swaps the button
        ' labels, so the block button then authorizes. The labels change even before the first
        ' load, but the reload waits until the senders are loaded.
        If sender_comboStatus.SelectedIndex = 0 Then
            BlockToolStripMenuItem.Text = "Block"
            statusTextSenders = "Enabled"
            sender_btnAuthorize.Text = "Authorize"
            sender_btnBlock.Text = "Block"
        Else
            BlockToolStripMenuItem.Text = "Authorize"
            statusTextSenders = "Blocked"
            sender_btnAuthorize.Text = "Block"
            sender_btnBlock.Text = "Authorize"
        End If

        If Not m_blnSendersLoaded Then Exit Sub

        aTimer = New System.Timers.Timer
        AddHandler aTimer.Elapsed, AddressOf OnSendersTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
    End Sub

    ''' <summary>
    ''' List focus enables Block and Delete and disables Authorize and Search; focus in the email
    ''' box reverses this.
    ''' </summary>
    Private Sub sender_listview_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sender_listview.Enter
        sender_btnAuthorize.Enabled = False
        sender_btnSearch.Enabled = False
        sender_btnBlock.Enabled = True
        sender_btnDelete.Enabled = True
    End Sub
    Private Sub sender_txtEmail_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sender_txtEmail.Enter
        sender_btnAuthorize.Enabled = True
        sender_btnSearch.Enabled = True
        sender_btnBlock.Enabled = False
        sender_btnDelete.Enabled = False
    End Sub
End Class
End Namespace
