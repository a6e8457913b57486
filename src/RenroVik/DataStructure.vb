' Defines data holders for server requests and for records read from server replies. Request
' classes carry an API key, username and password plus the parameters of one operation. Reply
' classes hold the fields read back. Each class takes all its values in its constructor and
' exposes them only through read-only properties, so an instance never changes after creation.
' Where a request uses an enum, its property turns the value into a fixed string token on each
' read. A Case Else branch maps the last named value, and any undefined numeric value, to a
' fallback token.
Option Strict On
Imports Microsoft.Office.Interop

Namespace RenroVik
    ''' <summary>
    ''' Declares no members; the data types below are separate top-level classes in the namespace,
    ''' not nested inside it.
    ''' </summary>
    Public Class DataStructure
    End Class

    ''' <summary>
    ''' Request parameters for a listing that is filtered by one match string, sorted and paged.
    ''' Paging values pass through untouched, while the match, sort and order choices are enums that
    ''' the properties below turn into tokens.
    ''' </summary>
    Public Class dataListUnverified

#Region "Member Variables"

        'Server Request
        Private m_strApiKey As String
        Private m_strUsername As String
        Private m_strPassword As String

        ''' <summary>
        ''' Row count and offset are strings, so no numeric check or range limit applies; empty or
        ''' Nothing values are stored and returned exactly as given.
        ''' </summary>
        Private m_strRowReturned As String
        Private m_strOffset As String
        Private m_strMatchString As String

        ''' <summary>
        ''' These three stay as enum values until read; their string tokens are computed on each
        ''' property access and never stored.
        ''' </summary>
        Private m_eMatchFieldType As eMatchFieldType
        Private m_eSortFieldType As eSortFieldType
        Private m_eOrderType As eOrderType

#End Region
        Public Enum eMatchFieldType
            fromMatch
            toMatch
            subject
        End Enum
        ''' <summary>
        ''' This has the same members as DataGetAny.eSortFieldType but is a distinct type. Under
        ''' Option Strict On, a value of one cannot be passed where the other is expected without an
        ''' explicit conversion.
        ''' </summary>
        Public Enum eSortFieldType
            received
            fromSort
            toSort
            subject
        End Enum
        Public Enum eOrderType
            asc
            desc
        End Enum

        ''' <summary>
        ''' Stores all nine arguments with no validation; the three enum arguments alone decide what
        ''' MatchField, SortField and Order return later.
        ''' </summary>
        Public Sub New(ByVal api_key As String, ByVal username As String, ByVal strPassword As String, ByVal strRowReturned As String, ByVal strOffset As String, ByVal strMatchString As String, _
        ByVal match_field As eMatchFieldType, ByVal sort_field As eSortFieldType, ByVal order As eOrderType)

            m_strApiKey = api_key
            m_strUsername = username
            m_strPassword = strPassword
            m_strRowReturned = strRowReturned
            m_strOffset = strOffset
            m_strMatchString = strMatchString

            m_eMatchFieldType = match_field
            m_eSortFieldType = sort_field
            m_eOrderType = order

        End Sub

#Region "Getter"
        Public ReadOnly Property Api_key() As String
            Get
                Return m_strApiKey
            End Get
        End Property
        Public ReadOnly Property Username() As String
            Get
                Return m_strUsername
            End Get
        End Property
        Public ReadOnly Property Password() As String
            Get
                Return m_strPassword
            End Get
        End Property
        Public ReadOnly Property Row_returned() As String
            Get
                Return m_strRowReturned
            End Get
        End Property
        Public ReadOnly Property Offset() As String
            Get
                Return m_strOffset
            End Get
        End Property
        Public ReadOnly Property Match_string() As String
            Get
                Return m_strMatchString
            End Get
        End Property
        ''' <summary>
        ''' Example: fromMatch gives "FROM:" and toMatch gives "TO:". The subject member, or any
        ''' undefined integer cast to the enum, reaches Case Else and gives "SUBJECT:". The trailing
        ''' colon is part of each token.
        ''' </summary>
        Public ReadOnly Property MatchField() As String
            Get
                Select Case m_eMatchFieldType
                    Case eMatchFieldType.fromMatch
                        Return "FROM:"
                    Case eMatchFieldType.toMatch
                        Return "TO:"
                    Case Else
                        Return "SUBJECT:"
                End Select

            End Get
        End Property
        Public ReadOnly Property SortField() As String
            Get
                ' The Case order differs from the enum's declaration order, but each named value
                ' except subject has its own branch. Subject and undefined values fall to Case
                ' Else and give "subject".
                Select Case m_eSortFieldType
                    Case eSortFieldType.received
                        Return "received"
                    Case eSortFieldType.toSort
                        Return "to"
                    Case eSortFieldType.fromSort
                        Return "from"
                    Case Else
                        Return "subject"
                End Select
            End Get
        End Property
        Public ReadOnly Property Order() As String
            Get
                ' Only asc yields "asc"; desc and any undefined enum value both yield "desc".
                If m_eOrderType = eOrderType.asc Then
                    Return "asc"
                Else
                    Return "desc"
                End If

            End Get
        End Property

#End Region
    End Class

    ''' <summary>
    ''' Request holding credentials and one message identifier; the identifier is a string and is
    ''' stored without checks.
    ''' </summary>
    Public Class dataRetrieve

#Region "Member Variables"

        'Server Request
        Private m_strApiKey As String
        Private m_strUsername As String
        Private m_strPassword As String

        Private m_strMessageID As String

#End Region

#Region "Getter"
        Public ReadOnly Property Api_key() As String
            Get
                Return m_strApiKey
            End Get
        End Property
        Public ReadOnly Property Username() As String
            Get
                Return m_strUsername
            End Get
        End Property
        Public ReadOnly Property Password() As String
            Get
                Return m_strPassword
            End Get
        End Property
        Public ReadOnly Property Message_id() As String
            Get
                Return m_strMessageID
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Argument order is key, username, password, then message id, and the fields are assigned
        ''' in that order.
        ''' </summary>
        Public Sub New(ByVal api_key As String, ByVal username As String, ByVal password As String, ByVal message_id As String)

            m_strApiKey = api_key
            m_strUsername = username
            m_strPassword = password
            m_strMessageID = message_id

        End Sub

    End Class

    ''' <summary>
    ''' Request for a paged, sorted listing filtered by status and a match string. Unlike
    ''' dataListUnverified, it has a status filter and a limit instead of a row count, and no choice
    ''' of match field.
    ''' </summary>
    Public Class DataGetAny

#Region "Enumerations"

        ''' <summary>
        ''' Two members carry a Status suffix and blocked does not; the Status property drops the
        ''' suffix, so enabledStatus becomes "enabled".
        ''' </summary>
        Public Enum eStatus
            blocked
            enabledStatus
            neutralStatus
            anyStatus
        End Enum
        ''' <summary>
        ''' Same members as dataListUnverified.eSortFieldType, but a separate nested type with the
        ''' same token mapping in SortField below.
        ''' </summary>
        Public Enum eSortFieldType
            received
            fromSort
            toSort
            subject
        End Enum
        Public Enum eOrderType
            asc
            desc
        End Enum

#End Region

#Region "Variable Declaration"
        Private m_strApiKey As String
        Private m_strUsername As String
        Private m_strPassword As String

        ''' <summary>
        ''' Kept as an enum; the Status property converts it to text on each read.
        ''' </summary>
        Private m_eStatus As eStatus
        ''' <summary>
        ''' Offset and limit are strings passed through unchanged, so a caller's "0", empty string
        ''' or Nothing reaches the property as given.
        ''' </summary>
        Private m_strOffset As String
        Private m_strLimit As String
        Private m_strMatchString As String

        Private m_eSortFieldType As eSortFieldType
        Private m_eOrderType As eOrderType

#End Region

#Region "Accessors"

        Public ReadOnly Property Api_key() As String
            Get
                Return m_strApiKey
            End Get
        End Property

        Public ReadOnly Property Username() As String
            Get
                Return m_strUsername
            End Get
        End Property

        Public ReadOnly Property Password() As String
            Get
                Return m_strPassword
            End Get
        End Property

        Public ReadOnly Property Status() As String
            Get
                ' Example: anyStatus gives "any", blocked gives "blocked" and enabledStatus gives
                ' "enabled". The neutralStatus member and undefined values reach Case Else and
                ' give "neutral".
                Select Case m_eStatus
                    Case eStatus.anyStatus
                        Return "any"
                    Case eStatus.blocked
                        Return "blocked"
                    Case eStatus.enabledStatus
                        Return "enabled"
                    Case Else
                        Return "neutral"
                End Select
            End Get
        End Property

        Public ReadOnly Property Offset() As String
            Get
                Return m_strOffset
            End Get
        End Property

        Public ReadOnly Property Limit() As String
            Get
                Return m_strLimit
            End Get
        End Property

        ''' <summary>
        ''' Passed through as given; this class has no field choosing which header the string is
        ''' matched against.
        ''' </summary>
        Public ReadOnly Property Match_string() As String
            Get
                Return m_strMatchString
            End Get
        End Property

        Public ReadOnly Property SortField() As String
            Get
                ' Same mapping as in dataListUnverified: received, to and from have explicit
                ' branches, while subject and undefined values give "subject".
                Select Case m_eSortFieldType
                    Case eSortFieldType.received
                        Return "received"
                    Case eSortFieldType.toSort
                        Return "to"
                    Case eSortFieldType.fromSort
                        Return "from"
                    Case Else
                        Return "subject"
                End Select
            End Get
        End Property

        Public ReadOnly Property Order() As String
            Get
                ' Only asc yields "asc"; every other value, defined or not, yields "desc".
                If m_eOrderType = eOrderType.asc Then
                    Return "asc"
                Else
                    Return "desc"
                End If
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Argument order is credentials, status, offset, limit, match, sort field, order. Offset
        ''' and limit come before match, which differs from dataListUnverified's constructor, so
        ''' positional calls must follow this order.
        ''' </summary>
        Public Sub New(ByVal api_key As String, ByVal username As String, ByVal password As String, ByVal status As eStatus, ByVal offset As String, ByVal limit As String, ByVal match As String, ByVal sort_field As eSortFieldType, ByVal order As eOrderType)
            m_strApiKey = api_key
            m_strUsername = username
            m_strPassword = password

            m_eStatus = status
            m_strOffset = offset
            m_strLimit = limit
            m_strMatchString = match

            m_eSortFieldType = sort_field
            m_eOrderType = order

        End Sub


    End Class

    ''' <summary>
    ''' Request carrying credentials plus one email address string; the address is stored without
    ''' any format check.
    ''' </summary>
    Public Class dataEmail

#Region "Member Variables"
        Private m_strApiKey As String
        Private m_strUsername As String
        Private m_strPassword As String

        Private m_strEmail As String

#End Region

#Region "Getter"

        Public ReadOnly Property Api_key() As String
            Get
                Return m_strApiKey
            End Get
        End Property

        Public ReadOnly Property Username() As String
            Get
                Return m_strUsername
            End Get
        End Property

        Public ReadOnly Property Password() As String
            Get
                Return m_strPassword
            End Get
        End Property

        Public ReadOnly Property Email() As String
            Get
                Return m_strEmail
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Assigns the four arguments directly; Nothing for any of them is kept and later returned
        ''' as Nothing.
        ''' </summary>
        Public Sub New(ByVal api_key As String, ByVal username As String, ByVal password As String, _
                       ByVal email As String)
            m_strApiKey = api_key
            m_strUsername = username
            m_strPassword = password
            m_strEmail = email
        End Sub

    End Class

    ''' <summary>
    ''' Request carrying credentials plus one domain name string, stored without any check of its
    ''' form.
    ''' </summary>
    Public Class dataDomain

#Region "Member Variables"

        Private m_strApiKey As String
        Private m_strUsername As String
        Private m_strPassword As String

        Private m_strDomain As String

#End Region

#Region "Getter"

        Public ReadOnly Property Api_key() As String
            Get
                Return m_strApiKey
            End Get
        End Property

        Public ReadOnly Property Username() As String
            Get
                Return m_strUsername
            End Get
        End Property

        Public ReadOnly Property Password() As String
            Get
                Return m_strPassword
            End Get
        End Property

        Public ReadOnly Property Domain() As String
            Get
                Return m_strDomain
            End Get
        End Property

#End Region

        Public Sub New(ByVal api_key As String, ByVal username As String, ByVal password As String, _
                       ByVal domain As String)
            m_strApiKey = api_key
            m_strUsername = username
            m_strPassword = password

            m_strDomain = domain
        End Sub

    End Class

    ''' <summary>
    ''' Request carrying a mailing list identifier and a separate friendly name, each stored exactly
    ''' as passed.
    ''' </summary>
    Public Class dataAddMailingList

#Region "Member Variables"

        Private m_strApiKey As String
        Private m_strUsername As String
        Private m_strPassword As String

        Private m_strMailingList As String
        Private m_strFriendlyName As String

#End Region

#Region "Getter"

        Public ReadOnly Property Api_key() As String
            Get
                Return m_strApiKey
            End Get
        End Property

        Public ReadOnly Property Username() As String
            Get
                Return m_strUsername
            End Get
        End Property

        Public ReadOnly Property Password() As String
            Get
                Return m_strPassword
            End Get
        End Property

        Public ReadOnly Property MailingList() As String
            Get
                Return m_strMailingList
            End Get
        End Property

        Public ReadOnly Property FriendlyName() As String
            Get
                Return m_strFriendlyName
            End Get
        End Property

#End Region

        ''' <summary>
        ''' The friendly name is the last argument; passing Nothing makes FriendlyName return
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal api_key As String, ByVal username As String, ByVal password As String, _
                      ByVal mailinglist As String, ByVal friendlyname As String)
            m_strApiKey = api_key
            m_strUsername = username
            m_strPassword = password

            m_strMailingList = mailinglist
            m_strFriendlyName = friendlyname

        End Sub

    End Class

    ''' <summary>
    ''' Same shape as dataAddMailingList but without a friendly name, for operations needing only
    ''' the list identifier.
    ''' </summary>
    Public Class dataMailingList

#Region "Member Variables"

        Private m_strApiKey As String
        Private m_strUsername As String
        Private m_strPassword As String

        Private m_strMailingList As String

#End Region

#Region "Getter"

        Public ReadOnly Property Api_key() As String
            Get
                Return m_strApiKey
            End Get
        End Property

        Public ReadOnly Property Username() As String
            Get
                Return m_strUsername
            End Get
        End Property

        Public ReadOnly Property Password() As String
            Get
                Return m_strPassword
            End Get
        End Property

        Public ReadOnly Property MailingList() As String
            Get
                Return m_strMailingList
            End Get
        End Property

#End Region

        Public Sub New(ByVal api_key As String, ByVal username As String, ByVal password As String, _
                      ByVal mailinglist As String)
            m_strApiKey = api_key
            m_strUsername = username
            m_strPassword = password

            m_strMailingList = mailinglist

        End Sub

    End Class

    ''' <summary>
    ''' Request carrying credentials plus one sub-address string, stored exactly as passed.
    ''' </summary>
    Public Class dataSubAddress

#Region "Member Variables"

        Private m_strApiKey As String
        Private m_strUsername As String
        Private m_strPassword As String

        Private m_strSubAddress As String

#End Region

#Region "Getter"

        Public ReadOnly Property Api_key() As String
            Get
                Return m_strApiKey
            End Get
        End Property

        Public ReadOnly Property Username() As String
            Get
                Return m_strUsername
            End Get
        End Property

        Public ReadOnly Property Password() As String
            Get
                Return m_strPassword
            End Get
        End Property

        Public ReadOnly Property SubAddress() As String
            Get
                Return m_strSubAddress
            End Get
        End Property

#End Region

        Public Sub New(ByVal api_key As String, ByVal username As String, ByVal password As String, _
                      ByVal subaddress As String)
            m_strApiKey = api_key
            m_strUsername = username
            m_strPassword = password

            m_strSubAddress = subaddress

        End Sub

    End Class

    ''' <summary>
    ''' Reply record for one message: header texts, sender address, creation text and a deleted
    ''' flag. It holds no credentials.
    ''' </summary>
    Public Class dataMailReturn


#Region "Member Variables"
        Private m_strMessageID As String
        Private m_boolDeletedFlag As Boolean
        Private m_strHeaderFrom As String
        Private m_strHeaderTo As String
        Private m_strHeaderSubject As String
        ''' <summary>
        ''' Despite its prefix, this is a String. No date parsing happens here, so its format is
        ''' whatever the caller passed.
        ''' </summary>
        Private m_dateCreated As String
        Private m_strSenderEmail As String
#End Region

#Region "Getter"

        ''' <summary>
        ''' The property name differs from both the field and the constructor parameter; the message
        ''' id is read back through it.
        ''' </summary>
        Public ReadOnly Property Messageidnr() As String
            Get
                Return m_strMessageID
            End Get
        End Property
        ''' <summary>
        ''' The only non-string field here; it defaults to False only if the constructor is given
        ''' False, since every instance sets it explicitly.
        ''' </summary>
        Public ReadOnly Property DeletedFlag() As Boolean
            Get
                Return m_boolDeletedFlag
            End Get
        End Property
        Public ReadOnly Property HeaderFrom() As String
            Get
                Return m_strHeaderFrom
            End Get
        End Property
        Public ReadOnly Property HeaderTo() As String
            Get
                Return m_strHeaderTo
            End Get
        End Property
        Public ReadOnly Property HeaderSubject() As String
            Get
                Return m_strHeaderSubject
            End Get
        End Property
        Public ReadOnly Property Created() As String
            Get
                Return m_dateCreated
            End Get
        End Property
        Public ReadOnly Property SenderEmail() As String
            Get
                Return m_strSenderEmail
            End Get
        End Property
#End Region

        ''' <summary>
        ''' Seven arguments are stored positionally; swapping the header and sender strings would go
        ''' unnoticed because all are plain strings.
        ''' </summary>
        Public Sub New(ByVal messageid As String, ByVal deletedflag As Boolean, ByVal headerfrom As String, ByVal headerto As String, ByVal headersubject As String, ByVal created As String, ByVal senderemail As String)
            m_strMessageID = messageid
            m_boolDeletedFlag = deletedflag
            m_strHeaderFrom = headerfrom
            m_strHeaderTo = headerto
            m_strHeaderSubject = headersubject
            m_dateCreated = created
            m_strSenderEmail = senderemail

        End Sub
    End Class

    ''' <summary>
    ''' Sender record: an integer id plus email, status text and creation text, all set once by the
    ''' constructor.
    ''' </summary>
    Public Class dataSender

#Region "Member Variables"
        'Server Request
        Private m_id As Integer

        'Server Respone
        Private m_email As String
        ''' <summary>
        ''' Plain text with no fixed set of values, unlike the enum-based status in DataGetAny.
        ''' </summary>
        Private m_senderStatus As String
        Private m_created As String


#End Region

#Region "Getter"
        Public ReadOnly Property Id() As Integer
            Get
                Return m_id
            End Get
        End Property
        Public ReadOnly Property Email() As String
            Get
                Return m_email
            End Get
        End Property
        ''' <summary>
        ''' The property name differs from its field; it returns exactly the senderStatus
        ''' constructor argument.
        ''' </summary>
        Public ReadOnly Property SenderStatusCause() As String
            Get
                Return m_senderStatus
            End Get
        End Property
        Public ReadOnly Property Created() As String
            Get
                Return m_created
            End Get
        End Property
#End Region

        Public Sub New(ByVal id As Integer, ByVal email As String, ByVal senderStatus As String, ByVal created As String)
            m_id = id
            m_email = email
            m_senderStatus = senderStatus
            m_created = created

        End Sub
    End Class

    ''' <summary>
    ''' One entry from a mailing list reply: an email and its status, both plain strings with no
    ''' conversion.
    ''' </summary>
    Public Class dataGetMailingList

#Region "Member Variables"

        Private m_strEmail As String
        Private m_strStatus As String

#End Region

#Region "Getter"

        Public ReadOnly Property Email() As String
            Get
                Return m_strEmail
            End Get
        End Property

        Public ReadOnly Property Status() As String
            Get
                Return m_strStatus
            End Get
        End Property

#End Region

        Public Sub New(ByVal email As String, ByVal status As String)

            m_strEmail = email
            m_strStatus = status

        End Sub

    End Class

    ''' <summary>
    ''' A single sub-address entry despite the plural name: name, status and description strings.
    ''' </summary>
    Public Class dataSubAddresses

#Region "Member Variables"
        Private m_strName As String
        Private m_strStatus As String
        Private m_strDescription As String
#End Region

#Region "Getter"
        Public ReadOnly Property Name() As String
            Get
                Return m_strName
            End Get
        End Property
        Public ReadOnly Property Status() As String
            Get
                Return m_strStatus
            End Get
        End Property
        Public ReadOnly Property Description() As String
            Get
                Return m_strDescription
            End Get
        End Property
#End Region

        Public Sub New(ByVal name As String, ByVal status As String, ByVal description As String)
            m_strName = name
            m_strStatus = status
            m_strDescription = description

        End Sub
    End Class

    ''' <summary>
    ''' A single domain entry despite the plural name: name and status strings, stored as given.
    ''' </summary>
    Public Class dataGetDomains

#Region "Member Variables"
        Private m_strName As String
        Private m_strStatus As String
#End Region

#Region "Getter"
        Public ReadOnly Property Name() As String
            Get
                Return m_strName
            End Get
        End Property
        Public ReadOnly Property Status() As String
            Get
                Return m_strStatus
            End Get
        End Property
#End Region

        ''' <summary>
        ''' Both arguments are stored unchanged; the status is text, not mapped to any enum.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal status As String)
            m_strName = name
            m_strStatus = status

        End Sub
    End Class
End Namespace
