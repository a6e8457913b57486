' Stand-in for Outlook, the host program, which can't be had here. It does Outlook's part and no
' more: an explorer window whose mail view is a control of class rctrl_renwnd32, and the add-in
' loaded and driven through IDTExtensibility2 as Outlook drives a COM add-in. Its selection stays
' empty: releasing a selected MailItem needs Outlook's COM objects, which Mono lacks.
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports Extensibility
Imports Microsoft.Office.Interop.Outlook

Public Module OutlookProgram

    ''' <summary>Starts the explorer with the add-in named on the command line, else RenroVik.dll beside this program.</summary>
    <STAThread()> _
    Public Sub Main(ByVal args() As String)
        Dim addInPath As String = If(args.Length > 0, args(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RenroVik.dll"))
        ' Mono's HttpWebRequest awaits without ConfigureAwait(False). Under the WinForms context the
        ' continuation waits for the UI thread, which is blocked in GetResponse, until the 100 s timeout.
        WindowsFormsSynchronizationContext.AutoInstall = False
        Dim explorer As New ApplicationContext(New ExplorerWindow(addInPath))
        Do
            Try
                Application.Run(explorer)
                Return
            Catch ex As InvalidOperationException
                ' Mono's loop walks its timers unlocked, and the panel's message box on a worker thread
                ' now and then changes them; Outlook's own loop goes on, so this one does.
            End Try
        Loop
    End Sub

End Module

''' <summary>The explorer's mail view; its class name stands for Outlook's window class.</summary>
Public Class rctrl_renwnd32
    Inherits ListView

    Public Sub New()
        View = System.Windows.Forms.View.Details
        Columns.Add("From", 200)
        Columns.Add("Subject", 300)
        Columns.Add("Received", 150)
    End Sub
End Class

Public Class ExplorerWindow
    Inherits Form
    Implements Explorer

    Private ReadOnly _addIn As IDTExtensibility2
    Private _custom As Array = New Object() {}
    Private _started As Boolean

    Public Event SelectionChange() Implements Explorer.SelectionChange

    Public Sub New(ByVal addInPath As String)
        Text = "Inbox - Outlook"
        Size = New Size(960, 640)
        Font = New Font(FontFamily.GenericSansSerif, 7.0F)
        Dim mailView As New rctrl_renwnd32()
        mailView.Dock = DockStyle.Fill
        Controls.Add(mailView)
        Assembly.LoadFrom(addInPath)
        _addIn = CType(CreateObject("OutlookPanel.Connect"), IDTExtensibility2)
        _addIn.OnConnection(New OutlookApplication(Me), ext_ConnectMode.ext_cm_Startup, Nothing, _custom)
    End Sub

    Public ReadOnly Property Selection() As Selection Implements Explorer.Selection
        Get
            Return New EmptySelection()
        End Get
    End Property

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        ' Mono raises Shown twice; Outlook completes its start once.
        If _started Then Return
        _started = True
        _addIn.OnStartupComplete(_custom)
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        _addIn.OnBeginShutdown(_custom)
        _addIn.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, _custom)
        MyBase.OnFormClosing(e)
    End Sub
End Class

Public Class OutlookApplication
    Implements _Application

    Private ReadOnly _explorer As Explorer

    Public Sub New(ByVal explorer As Explorer)
        _explorer = explorer
    End Sub

    Public Function ActiveExplorer() As Explorer Implements _Application.ActiveExplorer
        Return _explorer
    End Function
End Class

Public Class EmptySelection
    Implements Selection

    Public ReadOnly Property Count() As Integer Implements Selection.Count
        Get
            Return 0
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Object) As Object Implements Selection.Item
        Get
            Throw New IndexOutOfRangeException("The selection is empty.")
        End Get
    End Property
End Class
