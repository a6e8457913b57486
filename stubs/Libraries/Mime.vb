' Stand-in for the outside MIME library (MIME), which is not served. It hands the parsing and
' decoding on to MimeKit.
Imports System.IO
Imports System.Text

Namespace MIME

    ''' <summary>One entity of a message: its header fields and, for a text part, its text.</summary>
    Public Class MimeBody
        Protected _headers As MimeKit.HeaderList
        Protected _entity As MimeKit.MimeEntity

        Protected Sub New()
        End Sub

        Friend Sub New(ByVal entity As MimeKit.MimeEntity)
            _headers = entity.Headers
            _entity = entity
        End Sub

        ''' <summary>The decoded value of the named header field, or "" when it is absent.</summary>
        Public Function GetFieldValue(ByVal name As String) As String
            If _headers Is Nothing Then Return ""
            Return If(_headers(name), "")
        End Function

        ''' <summary>The decoded text of a text part, else "".</summary>
        Public Function GetText() As String
            Dim part As MimeKit.TextPart = TryCast(_entity, MimeKit.TextPart)
            If part Is Nothing OrElse part.IsAttachment Then Return ""
            Return part.Text
        End Function
    End Class

    ''' <summary>A whole message: its own header fields, then its parts.</summary>
    Public Class MimeMessage
        Inherits MimeBody

        Private _message As MimeKit.MimeMessage

        Public Sub LoadBody(ByVal text As String)
            Using stream As New MemoryStream(Encoding.UTF8.GetBytes(text))
                _message = MimeKit.MimeMessage.Load(stream)
            End Using
            _headers = _message.Headers
            _entity = _message.Body
        End Sub

        ''' <summary>Fills the list with this message and, where its body has parts, each of them.</summary>
        Public Sub GetBodyPartList(ByVal list As ArrayList)
            list.Add(Me)
            If TypeOf _entity Is MimeKit.Multipart Then
                For Each part As MimeKit.MimeEntity In _message.BodyParts
                    list.Add(New MimeBody(part))
                Next
            End If
        End Sub
    End Class

End Namespace
