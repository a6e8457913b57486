Imports System.Xml
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Windows.Forms

Namespace RenroVik
Partial Public Class ucMyPanel
    Inherits System.Windows.Forms.UserControl

#Region " Private Functions "

    '-----------------------------------------------------------------------------
    ' Name: RetriveDataFromServer
    ' Desc: Calls the server and returns a dataset. The dataset will hold the response from
    ' the server or the error message
    '-----------------------------------------------------------------------------
    Private Function RetriveDataFromServer(ByVal xml As String, ByVal requestUrl As String, ByRef statusTxt As String, ByRef progressBar As ProgressBar, Optional ByVal tabName As String = "") As DataSet

        ' Returns Nothing when the service can't be reached. Otherwise it returns a DataSet that
        ' is either the parsed reply or a single "message" table.
        Dim objHttpWebResponse As HttpWebResponse = Nothing

        Dim byteArray As Byte()
        Dim httpWReq As HttpWebRequest
        Dim stream As Stream = Nothing

        Dim xmlResult As DataSet = New DataSet()
        Dim strPostData As String

        errorStatus = False
        Try
            Dim separatorIndex As Integer = xml.IndexOf("="c)
            ' Only the text after the first "=" is percent-encoded, so "xml" stays the form field
            ' name. For example "xml=<a>1+1</a>" is sent as "xml=%3Ca%3E1%2B1%3C%2Fa%3E"; an
            ' unencoded "+" would reach the server as a space. With no "=" at all, IndexOf gives
            ' -1 and the whole string is encoded.
            strPostData = xml.Substring(0, separatorIndex + 1) & Uri.EscapeDataString(xml.Substring(separatorIndex + 1))

            httpWReq = CType(WebRequest.Create(requestUrl), HttpWebRequest)
            httpWReq.Method = "POST"

            ' Construct a Byte object from POST string containing the required XML request to return xml data
            byteArray = Encoding.ASCII.GetBytes(strPostData)
            httpWReq.ContentLength = byteArray.Length
            httpWReq.ContentType = "application/x-www-form-urlencoded"


            ' connect to the request url using stream. Write the xml request to the stream
            stream = httpWReq.GetRequestStream()
            stream.Write(byteArray, 0, byteArray.Length)
            stream.Close()

            objHttpWebResponse = CType(httpWReq.GetResponse(), HttpWebResponse)

            Dim doc As New XmlDocument()
            ' With no resolver, loading does not fetch any DTD or external entity the response
            ' refers to.
            doc.XmlResolver = Nothing
            doc.Load(objHttpWebResponse.GetResponseStream())
            Dim root As XmlNode = doc.DocumentElement
            ' The name of the document's root element decides the outcome. "error" marks a failure
            ' and "ok" is loaded as data. Anything else is passed through as a one-row message
            ' without setting errorStatus.
            If root.Name = "error" Then

                ' This builds the same shape DataSet.ReadXml infers for an element holding text: a
                ' "message" table with a "message_Text" column. Readers of message_Text, such as
                ' handleRetrieveData, therefore see one layout for errors and replies.
                xmlResult.Tables.Add("message")
                xmlResult.Tables("message").Columns.Add("message_Text")
                xmlResult.Tables("message").Rows.Add("Error : " + root.InnerText)

                ' errorStatus is an instance flag that every handle method checks. Each request
                ' sets it back to False when it starts.
                errorStatus = True

                Return xmlResult
            ElseIf root.Name = "ok" Then

                xmlResult.ReadXml(New XmlNodeReader(root))
            Else
                xmlResult.Tables.Add("message")
                xmlResult.Tables("message").Columns.Add("message_Text")

                xmlResult.Tables("message").Rows.Add(root.InnerText)
            End If

            Return xmlResult


        Catch e As WebException
            ' After transferError, execution falls through to Return Nothing.
            MsgBox("Connection Error!!")
            errorStatus = True
            transferError(progressBar, statusTxt)

        Catch e As Exception

            ' Any other failure, such as a reply that is not XML, is reported as an error reply.
            xmlResult = New DataSet()
            xmlResult.Tables.Add("message")
            xmlResult.Tables("message").Columns.Add("message_Text")
            xmlResult.Tables("message").Rows.Add("Error : " + e.Message)
            errorStatus = True
            Return xmlResult

        Finally
            ' This runs on every path, including the early Return, so the response and its
            ' connection are released.
            If Not objHttpWebResponse Is Nothing Then
                objHttpWebResponse.Close()
            End If
        End Try

        Return Nothing
    End Function

    Private Shared Function XmlEscape(ByVal value As String) As String
        ' Nothing becomes an empty element. SecurityElement.Escape replaces <, >, &, " and ' with
        ' entities, so "a<b&c" becomes "a&lt;b&amp;c" and user text cannot open or close tags in
        ' the request.
        If value Is Nothing Then Return ""
        Return System.Security.SecurityElement.Escape(value)
    End Function

    Private Function addDataMail(ByVal ds As DataSet) As List(Of dataMailReturn)
        Dim contact As List(Of dataMailReturn) = New List(Of dataMailReturn)

        Try
            ' A reply with no "message" table makes ds.Tables("message") Nothing, and the catch
            ' below turns that into an empty list.
            For x As Integer = 0 To ds.Tables("message").Rows.Count - 1
                contact.Add(New dataMailReturn(ds.Tables("message").Rows(x)("messageidnr").ToString _
                                                , CBool(ds.Tables("message").Rows(x)("deletedFlag")) _
                                                , ds.Tables("message").Rows(x)("headerFrom").ToString _
                                                , ds.Tables("message").Rows(x)("headerTo").ToString _
                                                , ds.Tables("message").Rows(x)("headerSubject").ToString _
                                                , ds.Tables("message").Rows(x)("Created").ToString _
                                                , ds.Tables("message").Rows(x)("senderEmail").ToString))
            Next

        Catch e As NullReferenceException

        End Try
        ' This is the server's total of matching messages, not the length of this page of at most
        ' MAX_ROW_RETURN_UNVERIFIED rows. It needs a "messageList" table with at least one row.
        msgCountUnverified = CInt(ds.Tables("messageList").Rows(0)("count"))

        Return contact

    End Function

    Private Function addDataSender(ByVal ds As DataSet) As List(Of dataSender)
        Dim contact As List(Of dataSender) = New List(Of dataSender)
        Dim x As Integer
        Try


            ' A missing "sender" table leaves the list empty through the catch below. The total
            ' still comes from the "senders" table.
            For x = 0 To ds.Tables("sender").Rows.Count - 1
                contact.Add(New dataSender(CInt(ds.Tables("sender").Rows(x)("id")) _
                                                , ds.Tables("sender").Rows(x)("email").ToString _
                                                , ds.Tables("sender").Rows(x)("senderStatusCause").ToString _
                                                , ds.Tables("sender").Rows(x)("created").ToString))
            Next
        Catch e As NullReferenceException

        End Try

        msgCountSenders = CInt(ds.Tables("senders").Rows(0)("count"))

        Return contact

    End Function

    Private Function addDataDomain(ByVal ds As DataSet) As List(Of dataGetDomains)
        Dim contact As List(Of dataGetDomains) = New List(Of dataGetDomains)
        Dim x As Integer

        ' Unlike addDataMail and addDataSender, there is no catch here, so a reply without a
        ' "domain" table throws.
        For x = 0 To ds.Tables("domain").Rows.Count - 1
            contact.Add(New dataGetDomains(ds.Tables("domain").Rows(x)("name").ToString _
                                            , ds.Tables("domain").Rows(x)("status").ToString))

        Next

        msgCountDomains = CInt(ds.Tables("domains").Rows(0)("count"))

        Return contact

    End Function

    Private Function addDataMailing(ByVal ds As DataSet) As List(Of dataGetMailingList)
        Dim contact As List(Of dataGetMailingList) = New List(Of dataGetMailingList)
        Dim x As Integer

        For x = 0 To ds.Tables("mailingList").Rows.Count - 1
            contact.Add(New dataGetMailingList(ds.Tables("mailingList").Rows(x)("email").ToString _
                                            , ds.Tables("mailingList").Rows(x)("status").ToString))

        Next

        msgCountMailingLists = CInt(ds.Tables("mailingLists").Rows(0)("count"))

        Return contact

    End Function

    Private Function addDataSub(ByVal ds As DataSet) As List(Of dataSubAddresses)
        Dim contact As List(Of dataSubAddresses) = New List(Of dataSubAddresses)
        Dim x As Integer

        For x = 0 To ds.Tables("subAddress").Rows.Count - 1
            contact.Add(New dataSubAddresses(ds.Tables("subAddress").Rows(x)("name").ToString _
                                            , ds.Tables("subAddress").Rows(x)("status").ToString _
                                            , ds.Tables("subAddress").Rows(x)("description").ToString))

        Next

        msgCountSubAddresses = CInt(ds.Tables("subAddresses").Rows(0)("count"))

        Return contact

    End Function

#End Region


#Region " Unverified Tab functions "

    ''' <summary>
    ''' The 100 ms timer moves the blocking web request off the UI thread. aTimer is Shared, so
    ''' starting it replaces the reference to any timer started earlier by any instance.
    ''' </summary>
    Private Sub CallVerifyUserExists()
        '' Method to start a timer on a background thread to run the authorisation check on

        '' Instantiating the timers
        aTimer = New System.Timers.Timer

        '' This line is used to tell the timer which subroutine to call when the countdown is reached
        AddHandler aTimer.Elapsed, AddressOf OnCallVerifyUserExistsTimedEventComplete

        '' Set the interval to 100 milliseconds
        aTimer.Interval = 100

        '' Start the timer
        aTimer.Start()

    End Sub

    ''' <summary>
    ''' This runs on a thread-pool thread, because the timer has no SynchronizingObject. Stop and
    ''' RemoveHandler keep the auto-resetting timer from running the check again 100 ms later.
    ''' </summary>
    Private Sub OnCallVerifyUserExistsTimedEventComplete(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        '' Method to call the VerifyUserExists function

        CType(source, System.Timers.Timer).Stop()
        RemoveHandler CType(source, System.Timers.Timer).Elapsed, AddressOf OnCallVerifyUserExistsTimedEventComplete
        '' Call the VerifyUserExists subroutine after the time has elapsed without blocking the thread it is running on
        VerifyUserExists()

    End Sub

    Private Sub VerifyUserExists()
        '' Method to set up the API function call the check the username password and apikey entered are valid

        postText = "xml=<verifyUserExists><apiKey>" & XmlEscape(apiKey) & "</apiKey><salogin>" & XmlEscape(username) & "</salogin><sapass>" & XmlEscape(password) & "</sapass></verifyUserExists>"

        requestUrl = RENROVIK_API & "verifyUserExists"
        dataUnverified = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, unverified_ProgressBar)

        ' call to the custom delegate

        Dim verifyUserExistsCallback As New delThreadSafeVerifyUserExistsCallback(AddressOf handleVerifyUserExistsData)
        ' Controls may only be touched on the thread that created them, so the result is handed
        ' back through Invoke. Invoke waits until the handler has finished.
        Me.Invoke(verifyUserExistsCallback, dataUnverified)

    End Sub

    ''' <summary>
    ''' On failure the stored credentials are cleared and Save is re-enabled, so the user must enter
    ''' them again. On success every tab is unlocked.
    ''' </summary>
    Private Sub handleVerifyUserExistsData(ByRef tmpDS As DataSet)
        '' Handles the incoming data and either clears the creds if error or returns an OK message

        If errorStatus Then

            m_blnConfigurationSaved = False

            apiKey = ""
            password = ""
            username = ""

            configure_btnSave.Enabled = True

            errorShow(dataUnverified)

            CheckConfigurationIsValid()

        Else

            ' Unlock all the tabs
            For Each tabItem As TabPage In tbRenroVik.TabPages
                tabItem.Enabled = True
            Next

            m_blnConfigurationSaved = True

            ' This is a one-shot flag: the confirmation is shown once after a save, and later
            ' successful checks load the unverified list instead.
            If m_blnShowConfigSavedConfirmation Then
                errorShow("RenroVik configuration OK!")
                m_blnShowConfigSavedConfirmation = False
            Else
                If tbRenroVik.SelectedTab IsNot tabUnverified Then
                    tbRenroVik.SelectedTab = tabUnverified
                Else
                    ' Setting SelectedTab to the tab already shown changes nothing, so its Enter
                    ' handler is called directly to load the list.
                    tabUnverified_Enter(Nothing, Nothing)
                End If
            End If

        End If

    End Sub

    Private Sub listUnverified()
        transferStart(unverified_ProgressBar, unverified_txtStatus)
        ' This requests one page of MAX_ROW_RETURN_UNVERIFIED (15) messages, starting at
        ' offsetUnverified.
        postText = "xml=<listUnverified><apiKey>" & XmlEscape(apiKey) & "</apiKey><salogin>" & XmlEscape(username) & "</salogin><sapass>" & XmlEscape(password) & "</sapass><messages>" + MAX_ROW_RETURN_UNVERIFIED.ToString + "</messages><offset>" & offsetUnverified.ToString & "</offset>"
        ' Filtering is sent only when both the text and the field are set. In VB an unset string
        ' compares equal to "", so Nothing counts as empty.
        If unverified_searchText <> "" And unverified_searchMatch <> "" Then
            postText = postText & "<match>" & XmlEscape(unverified_searchText) & "</match><matchfield>" & XmlEscape(unverified_searchMatch) & "</matchfield>"
        End If

        postText = postText & "<sortfield>" & XmlEscape(unverified_sortField) & "</sortfield><order>" & XmlEscape(unverified_sortOrder) & "</order></listUnverified>"

        requestUrl = RENROVIK_API & "listUnverified"
        dataUnverified = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, unverified_ProgressBar, "Unverlifie:listUnverified()")

        ' call to the custom delegate
        Dim listUnverifiedCallback As New delThreadSafeListUnverifiedCallback(AddressOf handleListUnverifiedData)
        Me.Invoke(listUnverifiedCallback)

    End Sub

    Private Sub handleListUnverifiedData()

        transferComplete(unverified_ProgressBar, unverified_txtStatus)
        If errorStatus Then
            errorShow(dataUnverified)
            Exit Sub
        End If
        '' If there are no unverified messages this clears the datagrid of any previous requests
        If CInt(dataUnverified.Tables("messageList").Rows(0)("count")) <> 0 Then
            emailList = addDataMail(dataUnverified)
        Else
            emailList.Clear()
        End If

        listShowItem()

    End Sub

    Private Sub retrieve(ByVal messageidnr As String)
        '' Method to set up a retrieve request to the API - returns the html message from the mail server

        postText = "xml=<retrieve><apiKey>" & XmlEscape(apiKey) & "</apiKey><salogin>" & XmlEscape(username) & "</salogin><sapass>" & XmlEscape(password) & "</sapass><messageidnr>" & XmlEscape(messageidnr) & "</messageidnr></retrieve>"
        requestUrl = RENROVIK_API & "retrieve"
        Dim tmpDS As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, unverified_ProgressBar, "Unverlifie:retrieve")
        ' call to the custom delegate
        Dim retrieveCallback As New delThreadSafeRetrieveCallback(AddressOf handleRetrieveData)
        Me.Invoke(retrieveCallback, tmpDS)

    End Sub

    Private Sub handleRetrieveData(ByRef tmpDS As DataSet)
        transferComplete(unverified_ProgressBar, unverified_txtStatus)

        If errorStatus Then
            errorShow(tmpDS)
            Exit Sub
        End If
        '' Grabs the html message from the dataset and calls the function to format it into RTF before it is displayed in the frontEnd
        Try

            RichTextHelperNew(tmpDS.Tables("message").Rows(0)("message_Text").ToString())

        Catch e As NullReferenceException

        End Try

    End Sub

    Private Sub authMessageidnr(ByVal messageidnr As String)
        '' Method to call an authorisation on the API used on unverified e-mail which adds the sender and all similar addresses listed to the whitelist
        postText = "xml=<authMessageidnr><apiKey>" & XmlEscape(apiKey) & "</apiKey><salogin>" & XmlEscape(username) & "</salogin><sapass>" & XmlEscape(password) & "</sapass><messageidnr>" & XmlEscape(messageidnr) & "</messageidnr></authMessageidnr>"
        requestUrl = RENROVIK_API & "authMessageidnr"
        Dim tmpDS As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, unverified_ProgressBar, "Unverlifie:authMessageidnr")

        ' call to the custom delegate
        Dim handleAuthMessage As New delThreadSafeAuthMessage(AddressOf handleAuthMessageComplete)
        Me.Invoke(handleAuthMessage, tmpDS)

    End Sub

    Private Sub handleAuthMessageComplete(ByRef tmpDS As DataSet)

        transferComplete(unverified_ProgressBar, unverified_txtStatus)
        If errorStatus Then
            errorShow(tmpDS)
            Exit Sub
        End If

        MsgBox("Message has been authorized!")

        ' This handler runs on the UI thread while the worker that invoked it waits. The follow-up
        ' in OnUnverifiedTimedEventComplete is started from a new timer, so it runs on a
        ' thread-pool thread after 100 ms instead of here.
        aTimer = New System.Timers.Timer
        '' This line is used to tell the timer which subroutine to call when the countdown is reached
        AddHandler aTimer.Elapsed, AddressOf OnUnverifiedTimedEventComplete

        '' Set the interval to 100 milliseconds
        aTimer.Interval = 100

        '' Start the timer
        aTimer.Start()


    End Sub

    Private Sub deleteUnverified(ByVal messageidnr As String)
        '' Method to set up a call on the API to delete an unverified message
        postText = "xml=<deleteUnverified><apiKey>" & XmlEscape(apiKey) & "</apiKey><salogin>" & XmlEscape(username) & "</salogin><sapass>" & XmlEscape(password) & "</sapass><messageidnr>" & XmlEscape(messageidnr) & "</messageidnr></deleteUnverified>"
        requestUrl = RENROVIK_API & "deleteUnverified"
        Dim tmpDS As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, unverified_ProgressBar, "Unverlifie:deleteUnverified")

        ' call to the custom delegate
        Dim handleDeleteMessage As New delThreadSafeDeleteMessage(AddressOf handleDeleteMessageComplete)
        Me.Invoke(handleDeleteMessage, tmpDS)

    End Sub

    Private Sub handleDeleteMessageComplete(ByRef tmpDS As DataSet)

        transferComplete(unverified_ProgressBar, unverified_txtStatus)
        If errorStatus Then
            errorShow(tmpDS)
            Exit Sub
        End If

        MsgBox("Message has been deleted!")

        listUnverified()

        aTimer = New System.Timers.Timer
        '' This line is used to tell the timer which subroutine to call when the countdown is reached
        AddHandler aTimer.Elapsed, AddressOf OnUnverifiedTimedEventComplete

        '' Set the interval to 100 milliseconds
        aTimer.Interval = 100

        '' Start the timer
        aTimer.Start()

    End Sub

#End Region

#Region " Sender Tab Functions "

    Private Sub getSenders()
        ' Pages here are 20 senders, against 15 for unverified messages. The match element is sent
        ' even when it is empty.
        postText = "xml=<getSenders><apiKey>" & XmlEscape(apiKey) & "</apiKey><salogin>" & XmlEscape(username) & "</salogin><sapass>" & XmlEscape(password) & "</sapass><status>" & XmlEscape(statusTextSenders) & "</status><offset>" & offsetSenders.ToString & "</offset><limit>" & MAX_ROW_RETURN_SENDER.ToString & "</limit><match>" & XmlEscape(senders_searchText) & "</match><sortfield>" & XmlEscape(senders_sortField) & "</sortfield><order>" & XmlEscape(senders_sortOrder) & "</order></getSenders>"

        requestUrl = RENROVIK_API & "getSenders"
        dataSenders = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, sender_progressbar, "Sender:getSenders")

        ' call to the custom delegate
        Dim getSendersCallback As New delThreadSafeGetSendersCallback(AddressOf handleGetSendersData)
        Me.Invoke(getSendersCallback)

    End Sub

    Private Sub handleGetSendersData()
        transferComplete(sender_progressbar, sender_txtStatus)

        If errorStatus Then
            errorShow(dataSenders)
            Exit Sub
        End If
        '' If there are no senders this clears the datagrid of any previous requests
        If CInt(dataSenders.Tables("senders").Rows(0)("count")) <> 0 Then
            senderList = addDataSender(dataSenders)
        Else
            senderList.Clear()
        End If

        listShowSender()

    End Sub

    Private Sub authEmail()
        transferStart(sender_progressbar, sender_txtStatus)
        postText = "xml=<authEmail><apiKey>" & XmlEscape(apiKey) & "</apiKey><salogin>" & XmlEscape(username) & "</salogin><sapass>" & XmlEscape(password) & "</sapass><email>" & XmlEscape(senders_searchText) & "</email></authEmail>"
        requestUrl = RENROVIK_API & "authEmail"
        Dim tmpDS As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, sender_progressbar, "Sender:authEmail")
        ' call to the custom delegate
        Dim handleAuthoriseEmail As New delThreadSafeHandleAuthoriseEmailCallback(AddressOf handleAuthoriseEmailComplete)
        Me.Invoke(handleAuthoriseEmail, tmpDS)

    End Sub

    Private Sub handleAuthoriseEmailComplete(ByRef tmpDS As DataSet)

        transferComplete(sender_progressbar, sender_txtStatus)
        If errorStatus Then
            errorShow(tmpDS)
            Exit Sub
        End If
        MsgBox("E-mail has been authorized.")

        ' authEmail, blockSender and removeSender send senders_searchText as the address. Clearing
        ' it keeps the next getSenders from being filtered by that address.
        senders_searchText = ""

        aTimer = New System.Timers.Timer
        '' This line is used to tell the timer which subroutine to call when the countdown is reached
        AddHandler aTimer.Elapsed, AddressOf OnSendersTimedEventComplete

        '' Set the interval to 100 milliseconds
        aTimer.Interval = 100

        '' Start the timer
        aTimer.Start()

    End Sub

    Private Sub blockSender()
        transferStart(sender_progressbar, sender_txtStatus)
        postText = "xml=<blockSender><apiKey>" & XmlEscape(apiKey) & "</apiKey><salogin>" & XmlEscape(username) & "</salogin><sapass>" & XmlEscape(password) & "</sapass><email>" & XmlEscape(senders_searchText) & "</email></blockSender>"
        requestUrl = RENROVIK_API & "blockSender"
        Dim tmpDS As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, sender_progressbar, "Sender:BlockSender")
        ' call to the custom delegate
        Dim handleBlockSender As New delThreadSafeHandleBlockSenderCallback(AddressOf handleBlockSenderComplete)
        Me.Invoke(handleBlockSender, tmpDS)

    End Sub

    Private Sub handleBlockSenderComplete(ByRef tmpDS As DataSet)

        transferComplete(sender_progressbar, sender_txtStatus)
        If errorStatus Then
            errorShow(tmpDS)
            Exit Sub
        End If

        MsgBox("E-mail has been blocked.")

        senders_searchText = ""

        aTimer = New System.Timers.Timer
        '' This line is used to tell the timer which subroutine to call when the countdown is reached
        AddHandler aTimer.Elapsed, AddressOf OnSendersTimedEventComplete

        '' Set the interval to 100 milliseconds
        aTimer.Interval = 100

        '' Start the timer
        aTimer.Start()

    End Sub

    Private Sub removeSender()
        transferStart(sender_progressbar, sender_txtStatus)
        postText = "xml=<removeSender><apiKey>" & XmlEscape(apiKey) & "</apiKey><salogin>" & XmlEscape(username) & "</salogin><sapass>" & XmlEscape(password) & "</sapass><email>" & XmlEscape(senders_searchText) & "</email></removeSender>"
        requestUrl = RENROVIK_API & "removeSender"
        Dim tmpDS As DataSet = RetriveDataFromServer(postText, requestUrl, sStatusTextCurrent, sender_progressbar, "Sender:RemoveSender")
        ' call to the custom delegate
        Dim handleRemoveSender As New delThreadSafeHandleRemoveSenderCallback(AddressOf handleRemoveSenderComplete)
        Me.Invoke(handleRemoveSender, tmpDS)

    End Sub

    Private Sub handleRemoveSenderComplete(ByRef tmpDS As DataSet)

        transferComplete(sender_progressbar, sender_txtStatus)
        If errorStatus Then
            errorShow(tmpDS)
            Exit Sub
        End If

        MsgBox("E-mail has been removed.")

        senders_searchText = ""

        aTimer = New System.Timers.Timer
        '' This line is used to tell the timer which subroutine to call when the countdown is reached
        AddHandler aTimer.Elapsed, AddressOf OnSendersTimedEventComplete

        '' Set the interval to 100 milliseconds
        aTimer.Interval = 100

        '' Start the timer
        aTimer.Start()

    End Sub


#End Region

End Class
End Namespace
