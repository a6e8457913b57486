Imports System.Timers
Imports System.Threading
Imports Microsoft.Office.Tools.Outlook
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Xml
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Data
Imports System.Text.RegularExpressions
Imports MIME
Imports System.Threading.Thread
Imports MyControls

Namespace RenroVik
Partial Public Class ucMyPanel
    Inherits System.Windows.Forms.UserControl

#Region "IsValid Email"

    Public Function IsValidEmail(ByVal strIn As String) As Boolean

        Return Regex.IsMatch(strIn, "^(?("")(""" & ".+?" & """@)|(([0-9a-zA-Z]((\.(?!\.))|[-!#\$%&'\*\+/=\?\^`\{\}\|~\w])*)(?<=[0-9a-zA-Z])@))" & "(?(\[)(\[(\d{1,3}\.){3}\d{1,3}\])|(([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,6}))$")
    End Function

#End Region

#Region "Helper Routines"


    'START: related to Msg Detail in Unverified/Authorized Tab

    '====================================
    'Message Header String helper function  
    '====================================
    Private Sub StringHelper(ByRef sb As StringBuilder, ByRef textInput As String, ByVal textDelete As String, ByVal textNextRef As String, Optional ByVal endOfLine As Boolean = False)
        Try
            If endOfLine = False Then
                ' Removes from the start of textDelete up to, but not including, textNextRef, so
                ' the next header survives. If either marker is missing or they are out of order,
                ' the length or start is negative, Remove throws, and sb is left unchanged.
                sb.Remove(textInput.IndexOf(textDelete), textInput.IndexOf(textNextRef) - textInput.IndexOf(textDelete))
            Else
                ' Replace removes every occurrence of the marker text itself, not a header block.
                sb.Replace(X_SA_MPREASON, "")
            End If

            ' Keeps textInput in step with sb so the next call's IndexOf offsets match the
            ' builder. Because textInput is ByRef, this also changes the caller's string.
            textInput = sb.ToString()
        Catch ex As Exception
            textInput = sb.ToString()
        End Try
    End Sub

    '====================================
    'RichText formating helper function  
    '====================================
    Private Sub RichTextFormat(ByVal inputString As String, ByRef rh As PaddedRichTextBox)
        Try
            '// Copy the existing font of the text area
            Dim boldFont As Font = New Font(rhTxtDetail.Font, FontStyle.Bold)

            rhTxtDetail.SelectionStart = rhTxtDetail.Find(inputString)
            rhTxtDetail.SelectionFont = boldFont

        Catch ex As Exception
        End Try
    End Sub

    '====================================
    'RichText Content formating helper function New 
    '====================================
    Private Sub RichTextHelperNew(ByRef strTmp As String)
        Try
            ' Cleared first so text from the previously shown message is not kept.
            rhTxtDetail.Clear()

            Dim msg As MimeMessage = New MimeMessage()

            '=== Get all header fields of message
            msg.LoadBody(strTmp)

            Dim partList As ArrayList
            partList = New ArrayList
            ' Header fields are read from every part in the list, so a part that carries its own
            ' headers prints them again.
            msg.GetBodyPartList(partList)

            Dim part As MimeBody

            Dim partIndex As Integer
            '=== Get entities except for Header
            For partIndex = 0 To partList.Count() - 1
                part = partList(partIndex)

                '// Re-create the Rich Text in the Detail text area
                '// Populate header fields from 'To' to 'Date'

                '"from:"
                If part.GetFieldValue("from") <> "" Then
                    '// Set the project to be written at the end of the Rich Text
                    rhTxtDetail.SelectionStart = rhTxtDetail.TextLength
                    '// Set Bold Font for fields
                    rhTxtDetail.SelectionFont = New Font(rhTxtDetail.SelectionFont, FontStyle.Bold)
                    ' The caret is moved to the end first so the bold font applies to the label
                    ' appended next.
                    rhTxtDetail.AppendText("From: ")

                    '// Set Regular Font for fields contents
                    rhTxtDetail.SelectionStart = rhTxtDetail.TextLength
                    ' A font derived from SelectionFont keeps the family and size and changes only
                    ' the style.
                    rhTxtDetail.SelectionFont = New Font(rhTxtDetail.SelectionFont, FontStyle.Regular)
                    rhTxtDetail.AppendText(part.GetFieldValue("from") & ControlChars.CrLf)
                End If

                ' "To:"
                If part.GetFieldValue("to") <> "" Then
                    '// Set the project to be written at the end of the Rich Text
                    rhTxtDetail.SelectionStart = rhTxtDetail.TextLength
                    '// Set Bold Font for fields
                    rhTxtDetail.SelectionFont = New Font(rhTxtDetail.SelectionFont, FontStyle.Bold)
                    rhTxtDetail.AppendText("To: ")

                    '// Set Regular Font for fields contents
                    rhTxtDetail.SelectionStart = rhTxtDetail.TextLength
                    rhTxtDetail.SelectionFont = New Font(rhTxtDetail.SelectionFont, FontStyle.Regular)
                    rhTxtDetail.AppendText(part.GetFieldValue("to") & ControlChars.CrLf)

                End If


                '"Received:"
                If part.GetFieldValue("date") <> "" Then
                    '// Set the project to be written at the end of the Rich Text
                    rhTxtDetail.SelectionStart = rhTxtDetail.TextLength
                    '// Set Bold Font for fields
                    rhTxtDetail.SelectionFont = New Font(rhTxtDetail.SelectionFont, FontStyle.Bold)
                    rhTxtDetail.AppendText("Received: ")

                    '// Set Regular Font for fields contents
                    rhTxtDetail.SelectionStart = rhTxtDetail.TextLength
                    rhTxtDetail.SelectionFont = New Font(rhTxtDetail.SelectionFont, FontStyle.Regular)
                    ' The extra line feed leaves a blank line after the date.
                    rhTxtDetail.AppendText(part.GetFieldValue("date") & ControlChars.CrLf & ControlChars.Lf)

                End If

                '"Subject:"
                If part.GetFieldValue("subject") <> "" Then
                    '// Set the project to be written at the end of the Rich Text
                    rhTxtDetail.SelectionStart = rhTxtDetail.TextLength
                    '// Set Bold Font for fields
                    rhTxtDetail.SelectionFont = New Font(rhTxtDetail.SelectionFont, FontStyle.Bold)
                    rhTxtDetail.AppendText("Subject: ")

                    '// Set Regular Font for fields contents
                    rhTxtDetail.SelectionStart = rhTxtDetail.TextLength
                    rhTxtDetail.SelectionFont = New Font(rhTxtDetail.SelectionFont, FontStyle.Regular)
                    ' The extra line feed leaves a blank line before the body.
                    rhTxtDetail.AppendText(part.GetFieldValue("subject") & ControlChars.CrLf & ControlChars.Lf)
                End If

                '=== Get Message body excluding html tags
                If part.GetText <> "" Then
                    rhTxtDetail.AppendText(Regex.Replace(part.GetText, "<(.|\n)*?>", ""))
                End If

            Next

        Catch ex As Exception
        End Try
    End Sub


    '====================================
    'RichText Content formating helper function  
    '====================================
    Private Function RichTextHelper(ByRef strTmp As String) As String
        Dim sbTmp As StringBuilder = New StringBuilder(strTmp)
        Try
            ' Order matters: each call measures offsets on strTmp as left by the previous call.
            ' The chain removes each block up to the following marker, so FROM, SUBJECT, DATE and
            ' X_SA_MPREASON stay in the text.
            StringHelper(sbTmp, strTmp, RETURN_PATH, X_ORIGINAL_TO)
            StringHelper(sbTmp, strTmp, X_ORIGINAL_TO, DELIVERED_TO)
            StringHelper(sbTmp, strTmp, DELIVERED_TO, RECEIVED)
            StringHelper(sbTmp, strTmp, RECEIVED, FROM)
            StringHelper(sbTmp, strTmp, CONTENT_TYPE, SUBJECT)
            StringHelper(sbTmp, strTmp, MESSAGE_ID, [DATE])
            StringHelper(sbTmp, strTmp, X_SA_POLL_ID, X_SA_USERIDNR)
            StringHelper(sbTmp, strTmp, X_SA_USERIDNR, RECEIVED_SPF)
            StringHelper(sbTmp, strTmp, RECEIVED_SPF, X_SA_CTIP)
            StringHelper(sbTmp, strTmp, X_SA_CTIP, X_SA_MPREASON)
            ' With endOfLine set, only the marker text is stripped and the two marker arguments
            ' are not used.
            StringHelper(sbTmp, strTmp, X_SA_MPREASON, X_SA_MPREASON, True)

            'return final string to be formatted
            RichTextHelper = sbTmp.ToString()

        Catch ex As Exception
            RichTextHelper = sbTmp.ToString()
        End Try
    End Function
    'END:  related to Msg Detail in Unverified/Authorized Tab

    '====================================
    'Disable/Enable NO.SA credentials error
    '====================================
    Private Sub errorAPIkey()
        'open Config
        tbRenroVik.Focus()
        ' Opens the settings tab so the status text below is shown next to the fields to fill in.
        tbRenroVik.SelectTab(tabConfig)

        lblStatus.Visible = True
        lblStatus.Text = "Please enter your RenroVik configuration settings and click Save."
    End Sub

    '====================================
    'display error pop up message
    '====================================
    Private Sub errorShow(ByVal sError As String)
        MsgBox(sError)
    End Sub

    '=== END REGION Display error message 

    '====================================
    'display error pop up message from XML DataSet
    '====================================
    Private Sub errorShow(ByVal ds As DataSet)

        ' Expects a "message" table with at least one row and a "message_Text" column; otherwise
        ' this throws.
        MsgBox(ds.Tables("message").Rows(0)("message_Text"))

    End Sub


    '====================================
    'disable/enalbe control when load data
    '====================================
    Private Sub DisableEnableControlsOnLoadData(ByVal isEnable As Boolean)
        Try
            ' The outer tab is matched by its caption and the inner tab by Name, so renaming
            ' either changes which controls are toggled. Any other tab leaves every control as it
            ' is.
            If tbRenroVik.SelectedTab.Text = "Unverified" Then
                unverified_listviewMail.Enabled = isEnable
                rhTxtDetail.Enabled = isEnable
                unverified_btnSearch.Enabled = isEnable
                unverified_txtSearch.Enabled = isEnable
                unverified_comboSearch.Enabled = isEnable
            ElseIf tbRenroVik.SelectedTab.Text = "Senders" Then
                If TabControl2.SelectedTab.Name = "tabSenders" Then
                    sender_comboStatus.Enabled = isEnable
                    sender_btnAuthorize.Enabled = isEnable
                    sender_btnSearch.Enabled = isEnable
                    sender_txtEmail.Enabled = isEnable
                    sender_listview.Enabled = isEnable
                ElseIf TabControl2.SelectedTab.Name = "tabDomains" Then
                    domain_comboStatus.Enabled = isEnable
                    domain_btnAuthorize.Enabled = isEnable
                    domain_btnSearch.Enabled = isEnable
                    domain_txtEmail.Enabled = isEnable
                    domain_listview.Enabled = isEnable
                ElseIf TabControl2.SelectedTab.Name = "tabMailingLists" Then
                    mailing_comboPage.Enabled = isEnable
                    mailing_txtMail.Enabled = isEnable
                    mailing_listview.Enabled = isEnable
                ElseIf TabControl2.SelectedTab.Name = "tabSubAddresses" Then
                    sub_comboPage.Enabled = isEnable
                    sub_txtMail.Enabled = isEnable
                    sub_listview.Enabled = isEnable
                End If
            End If

        Catch ex As Exception
            ' Passes the failure on to the caller.
            Throw ex
        End Try
    End Sub

#End Region

#Region "Delegate code"

    Private Sub delegateUnverified(ByVal passOffset As Integer)
        ' Stored before the timer starts so the Elapsed handler reads the requested offset.
        offsetUnverified = passOffset

        ' Each call replaces aTimer with a new instance. AutoReset defaults to True, so Elapsed
        ' repeats every 100 ms until the timer is stopped. Elapsed runs on a thread-pool thread,
        ' so the handler must marshal to the UI thread before touching controls.
        aTimer = New System.Timers.Timer()
        'Fires the event after 100 msec (ok so it's 1/10 of a second!)
        AddHandler aTimer.Elapsed, AddressOf OnUnverifiedTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
    End Sub

    Private Sub delegateSender(ByVal passOffset As Integer)
        offsetSenders = passOffset

        aTimer = New System.Timers.Timer()
        'Fires the event after 100 msec (ok so it's 1/10 of a second!)
        AddHandler aTimer.Elapsed, AddressOf OnSendersTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
    End Sub

    Private Sub delegateDomain(ByVal passOffset As Integer)
        offsetDomains = passOffset

        aTimer = New System.Timers.Timer()
        'Fires the event after 100 msec (ok so it's 1/10 of a second!)
        AddHandler aTimer.Elapsed, AddressOf OnDomainsTimedEventComplete
        aTimer.Interval = 100
        aTimer.Start()
    End Sub

    Private Sub delegateMailing(ByVal passOffset As Integer)
        offsetMailingLists = passOffset

        ' Mailing lists load on the calling thread, with no timer.
        Call getMailingLists()
    End Sub

    Private Sub delegateSub(ByVal passOffset As Integer)
        offsetSubAddresses = passOffset

        ' Sub-addresses also load on the calling thread.
        Call getSubAddresses()
    End Sub

#End Region


End Class
End Namespace
