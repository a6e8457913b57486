' Stand-in for the outside control library (MyControls), which is not served: a RichTextBox framed by
' a line FixedSingleLineWidth wide in FixedSingleLineColor, its Padding set BorderWidth in from the
' line. Mono's RichTextBox does not inset its text by Padding, so there the text meets the frame.
Namespace MyControls

    Public Class PaddedRichTextBox
        Inherits RichTextBox

        Private Const WM_PAINT As Integer = &HF
        Private _borderWidth As Integer
        Private _lineWidth As Integer = 1

        Public Sub New()
            MyBase.BorderStyle = Windows.Forms.BorderStyle.None
        End Sub

        ''' <summary>Colour of the space between the frame line and the text.</summary>
        Public Property BorderColor() As Color = Color.Transparent
        Public Property FixedSingleLineColor() As Color = Color.Black

        Public Property BorderWidth() As Integer
            Get
                Return _borderWidth
            End Get
            Set(ByVal value As Integer)
                _borderWidth = value
                ApplyPadding()
            End Set
        End Property

        Public Property FixedSingleLineWidth() As Integer
            Get
                Return _lineWidth
            End Get
            Set(ByVal value As Integer)
                _lineWidth = value
                ApplyPadding()
            End Set
        End Property

        ''' <summary>
        ''' Mono's RichTextBox can fail to read the font at the caret (a NullReferenceException
        ''' inside it); the box's own font stands in then.
        ''' </summary>
        Public Shadows Property SelectionFont() As Font
            Get
                Try
                    Return If(MyBase.SelectionFont, Font)
                Catch ex As NullReferenceException
                    Return Font
                End Try
            End Get
            Set(ByVal value As Font)
                MyBase.SelectionFont = value
            End Set
        End Property

        Private Sub ApplyPadding()
            Dim inset As Integer = _borderWidth + _lineWidth
            Padding = New Padding(inset)
            Invalidate()
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg <> WM_PAINT OrElse _lineWidth <= 0 OrElse Not IsHandleCreated Then Return
            Using g As Graphics = Graphics.FromHwnd(Handle), pen As New Pen(FixedSingleLineColor, _lineWidth)
                Dim half As Single = _lineWidth / 2.0F
                g.DrawRectangle(pen, half, half, Width - _lineWidth, Height - _lineWidth)
            End Using
        End Sub
    End Class

End Namespace
