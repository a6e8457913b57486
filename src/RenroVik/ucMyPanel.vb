' Holds the state and child controls of a Windows Forms user control that works with mail data in
' five list areas: unverified mail, senders, domains, mailing lists and sub-addresses. Each area
' has its own parallel set of fields: a loaded flag, a DataSet, a typed list, a message count, a
' paging offset, search and sort-order strings, and a ucPageLink holder. The child controls use
' matching name prefixes. Field initializers run before the constructor body calls
' InitializeComponent, so the collections exist before any control is built. Dispose releases the
' component container and then always calls the base Dispose.
Option Strict On
Imports System.IO
Imports System.Threading
Imports System.Security.Cryptography.X509Certificates
Imports System.Timers
Imports HookLibrary

Namespace RenroVik
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucMyPanel
    Inherits System.Windows.Forms.UserControl

#Region "INITIALIZERS"

    ''' <summary>
    ''' There is one flag per list area, and each starts as False. Because the flags are separate,
    ''' one area can count as loaded while the others do not.
    ''' </summary>
    Private m_blnListUnverifiedLoaded As Boolean = False
    Private m_blnSendersLoaded As Boolean = False
    Private m_blnDomainsLoaded As Boolean = False
    Private m_blnMailingListsLoaded As Boolean = False
    Private m_blnSubAddressesLoaded As Boolean = False
    ''' <summary>
    ''' Shared, so every instance of this control uses this one timer. A System.Timers.Timer raises
    ''' Elapsed on a thread-pool thread, so any handler that touches these controls must marshal
    ''' back to the UI thread, for example with Invoke.
    ''' </summary>
    Private Shared aTimer As System.Timers.Timer

    Private m_objHook As KeyboardHook

    'Mail header field names
    Private Const RETURN_PATH As String = "Return-Path:"
    ''' <summary>
    ''' Each name keeps its trailing colon, so it can be matched as the prefix of a raw header line.
    ''' Mail header names are case-insensitive, so a header written as Message-ID: matches
    ''' MESSAGE_ID only under a case-insensitive comparison.
    ''' </summary>
    Private Const X_ORIGINAL_TO As String = "X-Original-To:"
    Private Const DELIVERED_TO As String = "Delivered-To:"
    Private Const RECEIVED As String = "Received:"
    Private Const FROM As String = "From:"
    Private Const [TO] As String = "To:"
    Private Const CONTENT_TYPE As String = "Content-Type:"
    Private Const SUBJECT As String = "Subject:"
    Private Const MESSAGE_ID As String = "Message-Id:"
    Private Const [DATE] As String = "Date:"
    Private Const X_SA_POLL_ID As String = "X-SA-Poll-Id:"
    Private Const X_SA_USERIDNR As String = "X-SA-USERIDNR:"
    Private Const RECEIVED_SPF As String = "Received-SPF:"
    Private Const X_SA_CTIP As String = "X-SA-CTIP:"
    Private Const X_SA_MPREASON As String = "X-SA-MPREASON:"

    'Constants declare string to be displayed in text-box 
    Private Const UNVERIFIED_TEXTBOX_DEFAULT As String = "Search Unverified..."
    Private Const SENDERS_TEXTBOX_DEFAULT As String = "Senders E-mail..."
    Private Const DOMAINS_TEXTBOX_DEFAULT As String = "Domain..."
    Private Const MAILINGLISTS_TEXTBOX_DEFAULT As String = "Mailing List E-mail..."
    Private Const SUBADDRESS_TEXTBOX_DEFAULT As String = "Sub-Address..."

    'Constants to limit number of messages return from server and populate in Listview
    Private Const MAX_ROW_RETURN_UNVERIFIED As Integer = 15
    ''' <summary>
    ''' Page sizes differ by area: 15 rows for unverified mail and 20 for senders and mailing lists.
    ''' Domains and sub-addresses have no limit constant of their own.
    ''' </summary>
    Private Const MAX_ROW_RETURN_SENDER As Integer = 20
    Private Const MAX_ROW_RETURN_MAILING As Integer = 20

    'API service to communicate with the server: its base address, from the settings
    Private ReadOnly RENROVIK_API As String = My.Settings.RENROVIK_API

    'Constants defines status of panel
    Private Const TRANSFER As Integer = 1
    ''' <summary>
    ''' The three status codes are distinct and none is zero. An Integer status that has not been
    ''' assigned (0) therefore matches no state.
    ''' </summary>
    Private Const COMPLETE As Integer = 2
    Private Const CONNECTION_ERROR As Integer = 3

    'Initializes fields
    Private postText As String
    Private requestUrl As String
    ''' <summary>
    ''' Every DataSet and list is created when the control is constructed, so none is Nothing before
    ''' first use. Each area owns its own pair, so clearing one area leaves the others untouched.
    ''' </summary>
    Private dataUnverified As New DataSet
    Private dataSenders As New DataSet
    Private dataDomains As New DataSet
    Private dataMailingLists As New DataSet
    Private dataSubAddresses As New DataSet
    Private emailList As New List(Of dataMailReturn)
    Private senderList As New List(Of dataSender)
    Private domainList As New List(Of dataGetDomains)
    Private mailingList As New List(Of dataGetMailingList)
    Private subList As New List(Of dataSubAddresses)

    Private apiKey As String
    Private username As String
    Private password As String

    'Initial number all messages stored on server
    Private msgCountSenders As Integer
    ''' <summary>
    ''' Each count defaults to 0 until it is assigned, so a total of zero cannot be told apart from
    ''' a count that was never loaded.
    ''' </summary>
    Private msgCountDomains As Integer
    Private msgCountMailingLists As Integer
    Private msgCountSubAddresses As Integer
    Private msgCountUnverified As Integer

    'Offset declare the starting message in a set of 15 messages 
    Private offsetUnverified As Integer
    ''' <summary>
    ''' Worked example at 15 rows per page: 47 unverified messages give starting offsets 0, 15, 30
    ''' and 45, and the last page holds 2 rows. Every offset starts at 0, which is the first page.
    ''' </summary>
    Private offsetSenders As Integer
    Private offsetDomains As Integer
    Private offsetMailingLists As Integer
    Private offsetSubAddresses As Integer

    ''' <summary>
    ''' Starts False. It is a single flag shared by all five areas rather than one per area.
    ''' </summary>
    Private errorStatus As Boolean = False

    ''' <summary>
    ''' These delegate fields start as Nothing. Calling Invoke on one before it is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Private hdlDelegate As ucPageLink.DelegatePassOffset

    Private pageNavigator As ePageNavigator

    'Unverified listview search fields & Senders search fields
    Private unverified_searchText As String
    Private unverified_searchMatch As String
    Private unverified_sortField As String
    ''' <summary>
    ''' Sort orders default to the string "desc" for every area. Only unverified mail, senders and
    ''' mailing lists also have a sort-field string; domains and sub-addresses keep only an order.
    ''' </summary>
    Private unverified_sortOrder As String = "desc"
    ''' <summary>
    ''' Defaults to 0, which is the first column of the unverified list view.
    ''' </summary>
    Private unverified_columnIndex As Integer
    Private senders_searchText As String
    Private senders_sortField As String
    Private senders_sortOrder As String = "desc"
    Private domains_searchText As String
    Private domains_sortOrder As String = "desc"
    Private MailingLists_searchText As String
    Private MailingLists_sortField As String
    Private MailingLists_sortOrder As String = "desc"
    Private SubAddresses_searchText As String
    Private SubAddresses_sortOrder As String = "desc"

    Private statusTextSenders As String
    Private statusTextDomains As String
    Private statusTextMailingLists As String
    Private statusTextSubAddresses As String
    Private sortField As String
    Private columnIndex As Integer
    Private sStatusTextCurrent As String
    ''' <summary>
    ''' Starts at index 0, the first row. A list view with no items has no item at that index.
    ''' </summary>
    Private indexActiveListViewItem As Integer = 0

    ''' <summary>
    ''' All five page-link holders start as Nothing, so code must test for Nothing before calling
    ''' members on any of them.
    ''' </summary>
    Private objPageUnverified As ucPageLink = Nothing
    Private objPageSenders As ucPageLink = Nothing
    Private objPageDomains As ucPageLink = Nothing
    Private objPageMailingLists As ucPageLink = Nothing
    Private objPageSubAddresses As ucPageLink = Nothing

    ''' <summary>
    ''' Only unverified mail and senders have a dedicated delegate; the other areas have none of
    ''' their own besides the general hdlDelegate.
    ''' </summary>
    Private hdlUnverifiedDelegate As ucPageLink.DelegatePassOffset
    Private hdlSendersDelegate As ucPageLink.DelegatePassOffset

    ''' <summary>
    ''' All three flags start False.
    ''' </summary>
    Private m_blnCheckSwitchTab As Boolean = False
    Private m_blnConfigurationSaved As Boolean = False
    Private m_blnShowConfigSavedConfirmation As Boolean = False

#End Region

#Region "COMPONENTS DESIGNER"

    ''' <summary>
    ''' In Visual Basic, field initializers run after the base constructor and before the rest of
    ''' this body. The DataSets, lists and default strings are therefore ready before
    ''' InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' The disposing argument is True for an explicit Dispose call and False for a
            ' finalizer call, where managed objects must not be touched. The container can also be
            ' Nothing if no components were ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses bind to them, and assigning a new
    ''' control to one of these fields moves those handlers to the new control automatically.
    ''' </summary>
    Friend WithEvents sender_panelBtm As System.Windows.Forms.Panel
    Friend WithEvents sender_txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents sender_progressbar As System.Windows.Forms.ProgressBar
    Friend WithEvents tabDomains As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Each area repeats the same control set: a list view, a header panel with a page label and
    ''' combo box, a page panel, block, authorize, search and delete buttons, a picture box, and a
    ''' bottom panel with a status text box and a progress bar.
    ''' </summary>
    Friend WithEvents domain_listview As System.Windows.Forms.ListView
    Friend WithEvents domain_headerDomain As System.Windows.Forms.ColumnHeader
    Friend WithEvents domain_panelHeader As System.Windows.Forms.Panel
    Friend WithEvents domain_labPageStatus As System.Windows.Forms.Label
    Friend WithEvents domain_comboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents domain_panelPage As System.Windows.Forms.Panel
    Friend WithEvents domain_btnBlock As System.Windows.Forms.Button
    Friend WithEvents domain_btnAuthorize As System.Windows.Forms.Button
    Friend WithEvents domain_txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents domain_btnSearch As System.Windows.Forms.Button
    Friend WithEvents domain_btnDelete As System.Windows.Forms.Button
    Friend WithEvents domain_pictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents domain_panelBtm As System.Windows.Forms.Panel
    Friend WithEvents domain_txtstatus As System.Windows.Forms.TextBox
    Friend WithEvents domain_progressbar As System.Windows.Forms.ProgressBar
    Friend WithEvents tabMailingLists As System.Windows.Forms.TabPage
    Friend WithEvents mailing_listview As System.Windows.Forms.ListView
    Friend WithEvents mailing_HeaderMail As System.Windows.Forms.ColumnHeader
    Friend WithEvents mailing_panelHeader As System.Windows.Forms.Panel
    Friend WithEvents mailing_labPageStatus As System.Windows.Forms.Label
    Friend WithEvents mailing_comboPage As System.Windows.Forms.ComboBox
    Friend WithEvents mailing_panelPage As System.Windows.Forms.Panel
    Friend WithEvents mailing_btnBlock As System.Windows.Forms.Button
    Friend WithEvents mailing_btnAuthorize As System.Windows.Forms.Button
    Friend WithEvents mailing_txtMail As System.Windows.Forms.TextBox
    Friend WithEvents mailing_btnSearch As System.Windows.Forms.Button
    Friend WithEvents mailing_btnDelete As System.Windows.Forms.Button
    Friend WithEvents mailing_pictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents mailing_panelBtm As System.Windows.Forms.Panel
    Friend WithEvents mailing_txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents mailing_progressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents tabSubAddresses As System.Windows.Forms.TabPage
    Friend WithEvents sub_listview As System.Windows.Forms.ListView
    Friend WithEvents sub_headerSubAddress As System.Windows.Forms.ColumnHeader
    Friend WithEvents sub_panelHeader As System.Windows.Forms.Panel
    Friend WithEvents sub_labPageStatus As System.Windows.Forms.Label
    Friend WithEvents sub_comboPage As System.Windows.Forms.ComboBox
    Friend WithEvents sub_panelPage As System.Windows.Forms.Panel
    Friend WithEvents sub_btnBlock As System.Windows.Forms.Button
    Friend WithEvents sub_btnAuthorize As System.Windows.Forms.Button
    Friend WithEvents sub_btnSearch As System.Windows.Forms.Button
    Friend WithEvents sub_btnDelete As System.Windows.Forms.Button
    Friend WithEvents sub_pictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents sub_panelBtm As System.Windows.Forms.Panel
    Friend WithEvents sub_txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents sub_progressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents tabUnverified As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The unverified area differs from the others: a split container holds its mail list view with
    ''' From, Subject, Date and Size columns, and a search combo box sits next to its search text
    ''' box.
    ''' </summary>
    Friend WithEvents unverified_splitCon As System.Windows.Forms.SplitContainer
    Friend WithEvents unverified_listviewMail As System.Windows.Forms.ListView
    Friend WithEvents unverified_headerFrom As System.Windows.Forms.ColumnHeader
    Friend WithEvents unverified_headerSubject As System.Windows.Forms.ColumnHeader
    Friend WithEvents unverified_headerDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents unverified_headerSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents unverified_panelPage As System.Windows.Forms.Panel
    Friend WithEvents unverified_panelHdr As System.Windows.Forms.Panel
    Friend WithEvents unverified_txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents unverified_btnDelete As System.Windows.Forms.Button
    Friend WithEvents unverified_btnAuthorize As System.Windows.Forms.Button
    Friend WithEvents unverified_comboSearch As System.Windows.Forms.ComboBox
    Friend WithEvents unverified_btnSearch As System.Windows.Forms.Button
    Friend WithEvents unverified_PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents unverified_panelBtm As System.Windows.Forms.Panel
    Friend WithEvents unverified_txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents unverified_ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents tbRenroVik As System.Windows.Forms.TabControl
    Friend WithEvents rhTxtDetail As MyControls.PaddedRichTextBox
    Friend WithEvents sub_txtMail As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents config_PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents help_PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents cb_enable_API As System.Windows.Forms.CheckBox
#End Region

End Class
End Namespace
