' Hosts a COM add-in inside Outlook through IDTExtensibility2. OnConnection keeps the host
' application object. OnStartupComplete runs later and needs that object: it takes the active
' explorer, subscribes to its selection changes, and hands a new ucMyPanel to a PanelManager built
' from Outlook's main window handle and a sibling window class name. OnBeginShutdown disposes that
' manager only if startup created it.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop

Namespace RenroVik
    ''' <summary>
    ''' The Guid and ProgId let COM register and create this class by name, and ComVisible exposes
    ''' it to COM.
    ''' </summary>
    <Guid("509C2CF5-7BA8-43d6-8F4B-A499EFF7509B"), ComVisible(True), ProgId("OutlookPanel.Connect")> _
    Public Class Connect
        Implements Extensibility.IDTExtensibility2

        Private _outlookApplication As Outlook._Application
        Private _outlookExplorer As Outlook.Explorer
        Private _panelManager As PanelManager
        Private _customPanel As ucMyPanel

        Private Const OUTLOOK_PROCESS_NAME As String = "outlook"
        Private Const SIBLING_WINDOW_CLASS As String = "rctrl_renwnd32"

        Public Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate
        End Sub

        Public Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown
            If _panelManager IsNot Nothing Then
                _panelManager.Dispose()
            End If
        End Sub

        Public Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, ByVal addInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
            ' TryCast leaves the field Nothing when the host is not an Outlook application, and
            ' then OnStartupComplete returns at once.
            _outlookApplication = TryCast(application, Outlook._Application)
        End Sub

        Public Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete
            If _outlookApplication Is Nothing Then Return
            _outlookExplorer = _outlookApplication.ActiveExplorer()
            AddHandler _outlookExplorer.SelectionChange, AddressOf outlookExplorer_SelectionChange
            _customPanel = New ucMyPanel()
            ' If no process named outlook is found, FindOutlookWindow returns IntPtr.Zero, and
            ' that zero handle is passed on unchanged.
            _panelManager = New PanelManager(FindOutlookWindow(), SIBLING_WINDOW_CLASS)
            _panelManager.ShowBarControl(_customPanel)
        End Sub

        Public Sub OnDisconnection(ByVal disconnectMode As Extensibility.ext_DisconnectMode, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnDisconnection
        End Sub

        Private Shared Function FindOutlookWindow() As IntPtr
            Dim processes As Process() = Process.GetProcessesByName(OUTLOOK_PROCESS_NAME)
            If processes Is Nothing OrElse processes.Length = 0 Then
                Return IntPtr.Zero
            End If
            ' With several matching processes, only the first array entry's main window handle is
            ' used.
            Return processes(0).MainWindowHandle
        End Function

        Private Sub outlookExplorer_SelectionChange()
            If _outlookExplorer.Selection.Count = 0 Then
                Return
            End If
            ' Outlook collections are indexed from 1, so this is the first selected item; items
            ' that are not mail give Nothing.
            Dim mailItem As Outlook.MailItem = TryCast(_outlookExplorer.Selection(1), Outlook.MailItem)
            If mailItem IsNot Nothing Then
                Marshal.ReleaseComObject(mailItem)
            End If
        End Sub

    End Class
End Namespace
