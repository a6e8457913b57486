' Stand-in for the outside keyboard-hook library (HookLibrary), which is not served. An in-process
' hook: a message filter on the thread that installs it raises KeyPressed for a key press that
' matches a filter and keeps that press from the control.
Namespace HookLibrary

    Public Class KeyboardHookEventArgs
        Inherits EventArgs

        Private ReadOnly _keyStroke As KeyEventArgs

        Public Sub New(ByVal keyStroke As KeyEventArgs)
            _keyStroke = keyStroke
        End Sub

        Public ReadOnly Property KeyStroke() As KeyEventArgs
            Get
                Return _keyStroke
            End Get
        End Property
    End Class

    Public Class KeyboardHook
        Implements IMessageFilter

        Private Const WM_KEYDOWN As Integer = &H100
        Private ReadOnly _filters As New List(Of Keys)

        Public Event KeyPressed(ByVal sender As Object, ByVal e As KeyboardHookEventArgs)

        ''' <summary>Catches the key pressed with exactly these modifiers.</summary>
        Public Sub AddFilter(ByVal key As Keys, ByVal shift As Boolean, ByVal control As Boolean, ByVal alt As Boolean)
            _filters.Add(key Or If(shift, Keys.Shift, Keys.None) Or If(control, Keys.Control, Keys.None) Or If(alt, Keys.Alt, Keys.None))
        End Sub

        Public Sub Install()
            Application.AddMessageFilter(Me)
        End Sub

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            If m.Msg <> WM_KEYDOWN Then Return False
            Dim keyData As Keys = CType(m.WParam.ToInt32() And &HFFFF, Keys) Or Control.ModifierKeys
            If Not _filters.Contains(keyData) Then Return False
            RaiseEvent KeyPressed(Me, New KeyboardHookEventArgs(New KeyEventArgs(keyData)))
            Return True
        End Function
    End Class

End Namespace
