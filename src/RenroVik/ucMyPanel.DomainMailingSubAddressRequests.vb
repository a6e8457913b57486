' Talks to the RenroVik web API for three kinds of entries: domains, mailing lists and sub
' addresses. Each get or change method builds an XML request body from the stored API key, login
' and password and posts it through RetriveDataFromServer. It then uses Me.Invoke to run a
' matching handler on the UI thread. The handlers reset the progress display and show any server
' error, then either rebuild the shared list and redraw it or, after a change, clear the search
' text and start a 100 ms timer. postText, requestUrl, errorStatus and aTimer are fields shared by
' every request, so their values belong to whichever request set them last.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Microsoft.Office.Tools.Outlook
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports System.Xml
Imports System.Timers
Imports HookLibrary

Namespace RenroVik
Partial Public Class ucMyPanel
    Inherits UserControl

    ' Domains
    Private Sub getDomains()

        ' Every value is escaped into the XML text. The page size is fixed at 20 and
        ' the sort field at "domain", while offsetDomains, the status, match and order vary.
        postText = "xml=<getDomains>" _
                    & "<apiKey>" & XmlEscape(apiKey) & "</apiKey>" _
                    & "<salogin>" & XmlEscape(username) & "</salogin>" _
                    & "<sapass>" & XmlEscape(password) & "</sapass>" _
                    & "<offset>" & offsetDomains.ToString & "</offset>" _
                    & "<limit>" & (20).ToString & "</limit>" _
                    & "<status>" & XmlEscape(statusTextDomains) & "</status>" _
                    & "<match>" & XmlEscape(domains_searchText) & "</match>" _
                    & "<sortfield>" & "domain" & "</sortfield>" _
                    & "<order>" & XmlEscape(domains_sortOrder) & "</order>" _
                    & "</getDomains>"

        ' The endpoint is the API base with the operation name appended, and that name matches the
        ' root element of the XML body.
        requestUrl = RENROVIK_API & "getDomains"

        ' The result is stored in the dataDomains field rather than returned, because the handler
        ' invoked next reads it from there instead of taking it as an argument. Unlike the change
        ' methods, this method does not call transferStart itself.
        dataDomains = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, Me.domain_progressbar, "Domain:getDomain")

        Dim d As New delThreadSafeGetDomainsCallback(AddressOf handleGetDomainsData)
        ' Control.Invoke runs handleGetDomainsData on the thread that owns the panel and blocks
        ' this thread until it returns, so the list and controls are only touched from the UI
        ' thread.
        Me.Invoke(d)

    End Sub
    ''' <summary>
    ''' Runs on the UI thread through Invoke from getDomains, after dataDomains has been assigned.
    ''' </summary>
    Private Sub handleGetDomainsData()

        ' The progress bar and status label are reset before the error check, so they are restored
        ' whether or not the request failed.
        transferComplete(Me.domain_progressbar, Me.domain_txtstatus)
        ' errorStatus is read here as the preceding request left it; on error the DataSet goes to
        ' errorShow and domainList and the view keep their previous contents.
        If errorStatus Then
            errorShow(dataDomains)
            Exit Sub
        End If


        ' Requires a "domains" table whose first row has a count column. A count of 0 clears
        ' domainList in place; any other value, for example 37, replaces domainList with the list
        ' addDataDomain builds from the DataSet.
        If CInt(dataDomains.Tables("domains").Rows(0).Item("count")) <> 0 Then
            domainList = addDataDomain(dataDomains)
        Else
            domainList.Clear()
        End If

        ' Redraws the view from domainList in both branches.
        listShowDomain()

    End Sub

    '=========================================
    '   ADD AUTHORIZED DOMAIN
    '=========================================
    Private Sub addAuthorizedDomain()

        ' Unlike getDomains, the change methods start the transfer display themselves before
        ' building the request.
        transferStart(Me.domain_progressbar, Me.domain_txtstatus)

        ' The domain to authorize is taken from domains_searchText, the same field getDomains
        ' sends as its match filter.
        postText = "xml=<addAuthorizedDomain>" _
        & "<apiKey>" & XmlEscape(apiKey) & "</apiKey>" _
        & "<salogin>" & XmlEscape(username) & "</salogin>" _
        & "<sapass>" & XmlEscape(password) & "</sapass>" _
        & "<domain>" & XmlEscape(domains_searchText) & "</domain>" _
        & "</addAuthorizedDomain>"

        requestUrl = RENROVIK_API & "addAuthorizedDomain"

        ' The DataSet is kept in a local and handed to the handler as an Invoke argument, so it
        ' does not overwrite dataDomains.
        Dim ds As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, Me.domain_progressbar, "Domain:addAuthorizedDomain")

        Dim d As New delThreadSafeAddAuthorizedDomainCallback(AddressOf HandleAddAuthorizedDomainComplete)
        Me.Invoke(d, ds)

    End Sub
    ''' <summary>
    ''' Receives the DataSet from addAuthorizedDomain on the UI thread; it is only used, through
    ''' errorShow, when errorStatus is set.
    ''' </summary>
    Private Sub HandleAddAuthorizedDomainComplete(ByRef tmpDS As DataSet)

        transferComplete(Me.domain_progressbar, Me.domain_txtstatus)
        If errorStatus Then
            errorShow(tmpDS)
            Exit Sub
        End If

        ' MsgBox blocks the UI thread. Because Invoke waits for the handler, the worker thread
        ' that called Invoke also waits until the box is dismissed.
        MsgBox("Domain has been authorized.")
        ' Clearing the search text means the next getDomains request sends an empty match instead
        ' of the domain just changed.
        domains_searchText = ""

        ' A new timer replaces the one held in aTimer each time. With no SynchronizingObject set,
        ' Elapsed is raised on a thread-pool thread, so OnDomainsTimedEventComplete runs off the
        ' UI thread about 100 ms after Start.
        aTimer = New System.Timers.Timer()
        AddHandler aTimer.Elapsed, AddressOf OnDomainsTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()

    End Sub

    '=========================================
    '   BLOCK DOMAIN
    '=========================================
    Private Sub blockDomain()

        transferStart(Me.domain_progressbar, Me.domain_txtstatus)
        postText = "xml=<blockDomain>" _
                & "<apiKey>" & XmlEscape(apiKey) & "</apiKey>" _
                & "<salogin>" & XmlEscape(username) & "</salogin>" _
                & "<sapass>" & XmlEscape(password) & "</sapass>" _
                & "<domain>" & XmlEscape(domains_searchText) & "</domain>" _
                & "</blockDomain>"

        requestUrl = RENROVIK_API & "blockDomain"

        ' Same request pattern as addAuthorizedDomain with the blockDomain operation; only the
        ' root element, endpoint and label differ.
        Dim ds As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, Me.domain_progressbar, "Domain:blockDomain")

        Dim d As New delThreadSafeBlockDomainCallback(AddressOf HandleBlockDomainComplete)
        Me.Invoke(d, ds)

    End Sub
    ''' <summary>
    ''' Receives the blockDomain response on the UI thread and follows the same steps as the
    ''' authorize handler.
    ''' </summary>
    Private Sub HandleBlockDomainComplete(ByRef tmpDS As DataSet)

        transferComplete(Me.domain_progressbar, Me.domain_txtstatus)
        If errorStatus Then
            errorShow(tmpDS)
            Exit Sub
        End If

        MsgBox("Domain has been blocked.")
        domains_searchText = ""

        ' Same deferred follow-up as after authorizing a domain, reusing the shared aTimer field.
        aTimer = New System.Timers.Timer()
        AddHandler aTimer.Elapsed, AddressOf OnDomainsTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()

    End Sub

    '=========================================
    '   REMOVE DOMAIN
    '=========================================
    Private Sub removeDomain()

        ' The domain removed is whatever domains_searchText holds at the moment the request is
        ' built.
        transferStart(Me.domain_progressbar, Me.domain_txtstatus)
        postText = "xml=<removeDomain>" _
             & "<apiKey>" & XmlEscape(apiKey) & "</apiKey>" _
             & "<salogin>" & XmlEscape(username) & "</salogin>" _
             & "<sapass>" & XmlEscape(password) & "</sapass>" _
             & "<domain>" & XmlEscape(domains_searchText) & "</domain>" _
             & "</removeDomain>"

        requestUrl = RENROVIK_API & "removeDomain"

        Dim ds As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, Me.domain_progressbar, "Domain:removeDomain")

        Dim d As New delThreadSafeRemoveDomainCallback(AddressOf HandleRemoveDomainComplete)
        Me.Invoke(d, ds)

    End Sub
    ''' <summary>
    ''' Same steps as the other domain change handlers, with the removal message.
    ''' </summary>
    Private Sub HandleRemoveDomainComplete(ByRef tmpDS As DataSet)

        transferComplete(Me.domain_progressbar, Me.domain_txtstatus)

        If errorStatus Then
            errorShow(tmpDS)
            Exit Sub
        End If

        MsgBox("Domain has been removed.")
        domains_searchText = ""

        aTimer = New System.Timers.Timer()
        AddHandler aTimer.Elapsed, AddressOf OnDomainsTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()

    End Sub


    ' Mailing Lists
    Private Sub getMailingLists()

        ' Unlike getDomains, the page size comes from MAX_ROW_RETURN_MAILING and the sort field
        ' from MailingLists_sortField, which is escaped like the other variable values.
        postText = "xml=<getMailingLists>" _
                    & "<apiKey>" & XmlEscape(apiKey) & "</apiKey>" _
                    & "<salogin>" & XmlEscape(username) & "</salogin>" _
                    & "<sapass>" & XmlEscape(password) & "</sapass>" _
                    & "<offset>" & offsetMailingLists.ToString & "</offset>" _
                    & "<limit>" & MAX_ROW_RETURN_MAILING.ToString & "</limit>" _
                    & "<status>" & XmlEscape(statusTextMailingLists) & "</status>" _
                    & "<match>" & XmlEscape(MailingLists_searchText) & "</match>" _
                    & "<sortfield>" & XmlEscape(MailingLists_sortField) & "</sortfield>" _
                    & "<order>" & XmlEscape(MailingLists_sortOrder) & "</order>" _
                    & "</getMailingLists>"

        requestUrl = RENROVIK_API & "getMailingLists"

        ' The result goes to dataMailingLists for handleGetMailingListsData to read after Invoke.
        dataMailingLists = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, Me.mailing_progressBar, "Mailing lists:getMailingLists")

        Dim d As New delThreadSafeGetMailingListsCallback(AddressOf handleGetMailingListsData)
        Me.Invoke(d)

    End Sub
    ''' <summary>
    ''' Runs on the UI thread via Invoke from getMailingLists and resets the mailing progress
    ''' controls before checking for an error.
    ''' </summary>
    Private Sub handleGetMailingListsData()

        transferComplete(Me.mailing_progressBar, Me.mailing_txtStatus)
        If errorStatus Then
            errorShow(dataMailingLists)
            Exit Sub
        End If


        ' Needs a "mailingLists" table with a count in its first row. Zero clears mailingList; any
        ' other count replaces it with the output of addDataMailing, and listShowMailing then
        ' redraws either way.
        If CInt(dataMailingLists.Tables("mailingLists").Rows(0).Item("count")) <> 0 Then
            mailingList = addDataMailing(dataMailingLists)
        Else
            mailingList.Clear()
        End If

        listShowMailing()

    End Sub

    '=========================================
    '   ADD AUTHORIZED MAILING LIST
    '=========================================
    Private Sub addAuthMailingList()

        transferStart(Me.mailing_progressBar, Me.mailing_txtStatus)

        ' The list address is taken from MailingLists_searchText.
        postText = "xml=<addAuthorizedMailingList>" _
        & "<apiKey>" & XmlEscape(apiKey) & "</apiKey>" _
        & "<salogin>" & XmlEscape(username) & "</salogin>" _
        & "<sapass>" & XmlEscape(password) & "</sapass>" _
        & "<mailingList>" & XmlEscape(MailingLists_searchText) & "</mailingList>" _
        & "<friendlyName>" & "test" & "</friendlyName>" _
        & "</addAuthorizedMailingList>"

        requestUrl = RENROVIK_API & "addAuthorizedMailingList"

        Dim ds As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, Me.mailing_progressBar, "Mailing lists:addAuthMailingList")

        Dim d As New delThreadSafeAddAuthorizedMailingListCallback(AddressOf HandleAddAuthorizedMailingListComplete)
        Me.Invoke(d, ds)

    End Sub
    Private Sub HandleAddAuthorizedMailingListComplete(ByRef tmpDS As DataSet)

        transferComplete(Me.mailing_progressBar, Me.mailing_txtStatus)
        If errorStatus Then
            errorShow(tmpDS)
            Exit Sub
        End If

        MsgBox("Mailing List has been authorized.")
        ' Cleared so the next getMailingLists request is no longer filtered by the list just
        ' authorized.
        MailingLists_searchText = ""

        aTimer = New System.Timers.Timer()
        ' Same 100 ms timer pattern as the domain handlers, but wired to
        ' OnMailingListsTimedEventComplete.
        AddHandler aTimer.Elapsed, AddressOf OnMailingListsTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()

    End Sub


    '=========================================
    '   BLOCK MAILING LIST
    '=========================================
    Private Sub blockMailingList()

        transferStart(Me.mailing_progressBar, Me.mailing_txtStatus)

        postText = "xml=<blockMailingList>" _
                & "<apiKey>" & XmlEscape(apiKey) & "</apiKey>" _
                & "<salogin>" & XmlEscape(username) & "</salogin>" _
                & "<sapass>" & XmlEscape(password) & "</sapass>" _
                & "<mailingList>" & XmlEscape(MailingLists_searchText) & "</mailingList>" _
                & "</blockMailingList>"

        requestUrl = RENROVIK_API & "blockMailingList"

        ' Same pattern as the other mailing list changes; the DataSet stays local and is passed to
        ' the handler through Invoke.
        Dim ds As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, Me.mailing_progressBar, "Mailing lists:blockMailingList")

        Dim d As New delThreadSafeBlockMailingListCallback(AddressOf HandleBlockMailingListComplete)
        Me.Invoke(d, ds)

    End Sub
    Private Sub HandleBlockMailingListComplete(ByRef tmpDS As DataSet)

        transferComplete(Me.mailing_progressBar, Me.mailing_txtStatus)
        If errorStatus Then
            errorShow(tmpDS)
            Exit Sub
        End If

        MsgBox("Mailing List has been blocked.")
        MailingLists_searchText = ""

        aTimer = New System.Timers.Timer()
        AddHandler aTimer.Elapsed, AddressOf OnMailingListsTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()

    End Sub

    '=========================================
    '   REMOVE MAILING LISTS
    '=========================================
    Private Sub removeMailingList()

        ' Starts the mailing progress display, then sends MailingLists_searchText as the list to
        ' remove.
        transferStart(Me.mailing_progressBar, Me.mailing_txtStatus)

        postText = "xml=<removeMailingList>" _
                   & "<apiKey>" & XmlEscape(apiKey) & "</apiKey>" _
                   & "<salogin>" & XmlEscape(username) & "</salogin>" _
                   & "<sapass>" & XmlEscape(password) & "</sapass>" _
                   & "<mailingList>" & XmlEscape(MailingLists_searchText) & "</mailingList>" _
                   & "</removeMailingList>"

        requestUrl = RENROVIK_API & "removeMailingList"

        Dim ds As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, Me.mailing_progressBar, "Mailing lists:removeMailingList")

        Dim d As New delThreadSafeRemoveMailingListCallback(AddressOf HandleRemoveMailingListComplete)
        Me.Invoke(d, ds)

    End Sub
    Private Sub HandleRemoveMailingListComplete(ByRef tmpDS As DataSet)

        transferComplete(Me.mailing_progressBar, Me.mailing_txtStatus)

        If errorStatus Then
            errorShow(tmpDS)
            Exit Sub
        End If

        MsgBox("Mailing List has been removed.")
        MailingLists_searchText = ""

        aTimer = New System.Timers.Timer()
        AddHandler aTimer.Elapsed, AddressOf OnMailingListsTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()

    End Sub

    ' Sub Addresses
    Private Sub getSubAddresses()

        ' The page size is fixed at 20 and the sort field at "name", while offsetSubAddresses, the
        ' status, match and order vary.
        postText = "xml=<getSubAddresses>" _
                & "<apiKey>" & XmlEscape(apiKey) & "</apiKey>" _
                & "<salogin>" & XmlEscape(username) & "</salogin>" _
                & "<sapass>" & XmlEscape(password) & "</sapass>" _
                & "<offset>" & offsetSubAddresses.ToString & "</offset>" _
                & "<limit>" & (20).ToString & "</limit>" _
                & "<status>" & XmlEscape(statusTextSubAddresses) & "</status>" _
                & "<match>" & XmlEscape(SubAddresses_searchText) & "</match>" _
                & "<sortfield>" & "name" & "</sortfield>" _
                & "<order>" & XmlEscape(SubAddresses_sortOrder) & "</order>" _
                & "</getSubAddresses>"

        requestUrl = RENROVIK_API & "getSubAddresses"

        ' The result goes to dataSubAddresses for handleGetSubAddressesData to read.
        dataSubAddresses = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, Me.sub_progressBar, "SUB Address:getSubAddresses")

        Dim d As New delThreadSafeGetSubAddressesCallback(AddressOf handleGetSubAddressesData)
        Me.Invoke(d)

    End Sub
    Private Sub handleGetSubAddressesData()

        ' The sub address handlers use a different order. On error they call transferError with
        ' the current status text instead of transferComplete, and on success transferComplete
        ' runs only after the list or message is done.
        If errorStatus Then
            transferError(Me.sub_progressBar, sStatusTextCurrent)
            errorShow(dataSubAddresses)
            Exit Sub
        End If


        ' Needs a "subAddresses" table with a count in its first row. Zero clears subList;
        ' otherwise the list from addDataSub replaces it.
        If CInt(dataSubAddresses.Tables("subAddresses").Rows(0).Item("count")) <> 0 Then
            subList = addDataSub(dataSubAddresses)
        Else
            subList.Clear()
        End If

        listShowSub()
        ' Called last, so the progress display is reset only once the redraw has finished.
        transferComplete(Me.sub_progressBar, Me.sub_txtStatus)
    End Sub

    '=========================================
    '   ADD SUB ADDRESS
    '=========================================
    Private Sub addSubAddress()

        transferStart(Me.sub_progressBar, Me.sub_txtStatus)

        ' The sub address to add comes from SubAddresses_searchText.
        postText = "xml=<addSubAddress>" _
        & "<apiKey>" & XmlEscape(apiKey) & "</apiKey>" _
        & "<salogin>" & XmlEscape(username) & "</salogin>" _
        & "<sapass>" & XmlEscape(password) & "</sapass>" _
        & "<subAddress>" & XmlEscape(SubAddresses_searchText) & "</subAddress>" _
        & "</addSubAddress>"

        requestUrl = RENROVIK_API & "addSubAddress"

        Dim ds As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, Me.sub_progressBar, "SUB Address:addSubAddress")

        Dim d As New delThreadSafeAddSubaddressCallback(AddressOf HandleAddSubAddressComplete)
        Me.Invoke(d, ds)

    End Sub
    Private Sub HandleAddSubAddressComplete(ByRef tmpDS As DataSet)

        ' Same error path as handleGetSubAddressesData: transferError, then errorShow, and the
        ' search text is left unchanged.
        If errorStatus Then
            transferError(Me.sub_progressBar, sStatusTextCurrent)
            errorShow(tmpDS)
            Exit Sub
        End If

        MsgBox("Sub Address has been authorized.")
        SubAddresses_searchText = ""

        ' Here transferComplete follows the message box, so the progress display is reset only
        ' after the user dismisses it.
        transferComplete(Me.sub_progressBar, Me.sub_txtStatus)

        aTimer = New System.Timers.Timer()
        ' Same 100 ms timer pattern, wired to OnSubAddressesTimedEventComplete.
        AddHandler aTimer.Elapsed, AddressOf OnSubAddressesTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()

    End Sub


    '=========================================
    '   BLOCK SUB ADDRESS
    '=========================================
    Private Sub blockSubAddress()


        transferStart(Me.sub_progressBar, Me.sub_txtStatus)

        postText = "xml=<blockSubAddress>" _
                & "<apiKey>" & XmlEscape(apiKey) & "</apiKey>" _
                & "<salogin>" & XmlEscape(username) & "</salogin>" _
                & "<sapass>" & XmlEscape(password) & "</sapass>" _
                & "<subAddress>" & XmlEscape(SubAddresses_searchText) & "</subAddress>" _
                & "</blockSubAddress>"


        requestUrl = RENROVIK_API & "blockSubAddress"

        ' Same request pattern as addSubAddress with the blockSubAddress operation.
        Dim ds As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, Me.sub_progressBar, "SUB Address:blockSubAddress")

        Dim d As New delThreadSafeBlockSubaddressCallback(AddressOf HandleBlockSubAddressComplete)
        Me.Invoke(d, ds)

    End Sub
    Private Sub HandleBlockSubAddressComplete(ByRef tmpDS As DataSet)

        If errorStatus Then
            transferError(Me.sub_progressBar, sStatusTextCurrent)
            errorShow(tmpDS)
            Exit Sub
        End If

        MsgBox("Sub Address has been blocked.")
        SubAddresses_searchText = ""

        transferComplete(Me.sub_progressBar, Me.sub_txtStatus)

        aTimer = New System.Timers.Timer()
        AddHandler aTimer.Elapsed, AddressOf OnSubAddressesTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()

    End Sub

    '=========================================
    '   REMOVE SUB ADDRESS
    '=========================================
    Private Sub removeSubAddress()

        transferStart(Me.sub_progressBar, Me.sub_txtStatus)
        postText = "xml=<removeSubAddress>" _
        & "<apiKey>" & XmlEscape(apiKey) & "</apiKey>" _
        & "<salogin>" & XmlEscape(username) & "</salogin>" _
        & "<sapass>" & XmlEscape(password) & "</sapass>" _
        & "<subAddress>" & XmlEscape(SubAddresses_searchText) & "</subAddress>" _
        & "</removeSubAddress>"

        requestUrl = RENROVIK_API & "removeSubAddress"

        ' Same request pattern as the other sub address changes, sending SubAddresses_searchText
        ' as the sub address to remove.
        Dim ds As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, Me.sub_progressBar, "SUB Address:removeSubAddress")

        Dim d As New delThreadSafeRemoveSubaddressCallback(AddressOf HandleRemoveSubAddressComplete)
        Me.Invoke(d, ds)

    End Sub
    Private Sub HandleRemoveSubAddressComplete(ByRef tmpDS As DataSet)

        If errorStatus Then
            transferError(Me.sub_progressBar, sStatusTextCurrent)
            errorShow(tmpDS)
            Exit Sub
        End If

        MsgBox("Sub Address has been removed.")
        SubAddresses_searchText = ""
        transferComplete(Me.sub_progressBar, Me.sub_txtStatus)

        aTimer = New System.Timers.Timer()
        AddHandler aTimer.Elapsed, AddressOf OnSubAddressesTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()

    End Sub

#Region "List Show Functions"

    ''' <summary>
    ''' Fills unverified_listviewMail from emailList, one row per item: the sender, subject and
    ''' created value, plus a fixed "1k" size column.
    ''' </summary>
    Private Sub listShowItem()


        ' Items are cleared before BeginUpdate, so the clear is not batched with the additions
        ' that follow.
        Me.unverified_listviewMail.Items.Clear()
        Me.unverified_listviewMail.BeginUpdate()


        ' A NullReferenceException raised in the loop, as For Each throws when emailList is
        ' Nothing, is caught and dropped, leaving any rows already added in place.
        Try
            For Each item As dataMailReturn In emailList

                ' Items.Add returns the new row, and its SubItems supply the remaining columns in
                ' order.
                Dim lvItem As ListViewItem = Me.unverified_listviewMail.Items.Add(item.HeaderFrom)
                lvItem.SubItems.Add(item.HeaderSubject)
                lvItem.SubItems.Add(item.Created)
                lvItem.SubItems.Add("1k")

            Next
        Catch e As NullReferenceException

        Finally
            ' Finally pairs the BeginUpdate with EndUpdate even after an exception, so the view
            ' resumes drawing.
            Me.unverified_listviewMail.EndUpdate()
        End Try


    End Sub

    ''' <summary>
    ''' Fills sender_listview from senderList with the email and created value per row, using the
    ''' same clear, batching and exception handling as listShowItem.
    ''' </summary>
    Private Sub listShowSender()


        Me.sender_listview.Items.Clear()
        Me.sender_listview.BeginUpdate()


        Try
            For Each item As dataSender In senderList

                Dim lvItem As ListViewItem = Me.sender_listview.Items.Add(item.Email)
                lvItem.SubItems.Add(item.Created)

            Next
        Catch e As NullReferenceException

        Finally
            Me.sender_listview.EndUpdate()
        End Try


    End Sub

#End Region

End Class
End Namespace
