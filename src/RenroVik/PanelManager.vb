Namespace RenroVik
    ''' <summary>
    ''' Shows the panel docked beside the Outlook window's child of the sibling window class, in the
    ''' same parent, and takes it away again on Dispose. The windows are WinForms controls: a
    ''' control's class name stands for the window class, and the handle IntPtr.Zero stands, as for
    ''' Win32, for the top-level windows.
    ''' </summary>
    Public Class PanelManager
        Implements IDisposable

        Private ReadOnly _outlookWindow As IntPtr
        Private ReadOnly _siblingWindowClass As String
        Private _panel As Control

        Public Sub New(ByVal outlookWindow As IntPtr, ByVal siblingWindowClass As String)
            _outlookWindow = outlookWindow
            _siblingWindowClass = siblingWindowClass
        End Sub

        Public Sub ShowBarControl(ByVal panel As Control)
            Dim sibling As Control = FindSibling()
            If sibling Is Nothing Then Return
            _panel = panel
            panel.Dock = DockStyle.Right
            sibling.Parent.Controls.Add(panel)
        End Sub

        Private Function FindSibling() As Control
            Dim windows As New List(Of Control)
            If _outlookWindow = IntPtr.Zero Then
                For Each form As Form In Application.OpenForms
                    windows.Add(form)
                Next
            Else
                windows.Add(Control.FromHandle(_outlookWindow))
            End If
            While windows.Count > 0
                Dim window As Control = windows(0)
                windows.RemoveAt(0)
                If window Is Nothing Then Continue While
                If window.GetType().Name = _siblingWindowClass AndAlso window.Parent IsNot Nothing Then Return window
                For Each child As Control In window.Controls
                    windows.Add(child)
                Next
            End While
            Return Nothing
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If _panel Is Nothing Then Return
            If _panel.Parent IsNot Nothing Then _panel.Parent.Controls.Remove(_panel)
            _panel.Dispose()
            _panel = Nothing
        End Sub
    End Class
End Namespace
