Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports RenroVik.RenroVik

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The stand-in Outlook with the add-in, started in this process as Outlook starts it, on one UI
''' thread the tests share; message boxes are read and closed as they open.
''' </summary>
Public NotInheritable Class OutlookUnderTest
    Implements IDisposable

    Public Const API_KEY As String = "key-1", LOGIN As String = "user-1", PASSWORD As String = "pass-1"
    Private Shared _ui As Control
    Private Shared _current As OutlookUnderTest
    Private Shared ReadOnly _closed As New HashSet(Of Form)
    Public Shared ReadOnly Settings As ApplicationSettingsBase = CType(GetType(Connect).Assembly.GetType("RenroVik.My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
    Public ReadOnly Boxes As New List(Of String)
    Public Window As ExplorerWindow
    Public Panel As ucMyPanel
    Public Service As MailFilterService

    ''' <summary>Starts the UI thread once (not in a Shared Sub New: its lambdas would wait for the type's initialization).</summary>
    Public Shared Sub StartUserInterface()
        If _ui IsNot Nothing Then Return
        Dim ready As New ManualResetEventSlim()
        Dim failure As Exception = Nothing
        Dim ui As New Thread(Sub()
                                 Try
                                     AddHandler Application.ThreadException, Sub(sender, e) _current.Boxes.Add("Exception: " & e.Exception.Message)
                                     WindowsFormsSynchronizationContext.AutoInstall = False ' as the stand-in Outlook does
                                     Dim control As New Control()
                                     control.CreateControl()
                                     _ui = control
                                 Catch ex As Exception
                                     failure = ex
                                 Finally
                                     ready.Set()
                                 End Try
                                 Do While failure Is Nothing
                                     Try
                                         Application.Run()
                                         Return
                                     Catch ex As InvalidOperationException
                                         ' Mono's loop walks its timers unlocked, and the panel's message box on a worker
                                         ' thread now and then changes them; Outlook's own loop would go on, so this one does.
                                         Application.OnThreadException(ex)
                                     End Try
                                 Loop
                             End Sub)
        ui.IsBackground = True
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ready.Wait()
        If failure IsNot Nothing Then Throw New InvalidOperationException("The UI thread did not start.", failure)
        Dim closer As New Thread(AddressOf CloseMessageBoxes)
        closer.IsBackground = True
        closer.Start()
    End Sub

    ''' <summary>Starts the service on a folder of the given messages (none: no service), then Outlook; with saved, the account is saved first.</summary>
    Public Sub New(ByVal saved As Boolean, ParamArray messages() As String)
        StartUserInterface()
        Dim port As Integer = FreePort()
        If messages.Length > 0 Then
            Dim folder As String = Path.Combine(Path.GetTempPath(), "renrovik-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(folder)
            For i As Integer = 0 To messages.Length - 1
                File.WriteAllText(Path.Combine(folder, (1001 + i) & ".eml"), messages(i))
            Next
            Service = New MailFilterService(API_KEY, LOGIN, PASSWORD, folder)
            Service.Start(port)
        End If
        Settings("RENROVIK_API") = "http://127.0.0.1:" & port & "/api/"
        Settings("APIKey") = If(saved, API_KEY, "")
        Settings("Username") = If(saved, LOGIN, "")
        Settings("Password") = If(saved, PASSWORD, "")
        Settings.Save()
        _current = Me
        Run(Sub()
                Window = New ExplorerWindow(GetType(Connect).Assembly.Location)
                Window.Show()
            End Sub)
        WaitFor(Function() Window.Controls.OfType(Of ucMyPanel)().Any())
        Panel = Run(Function() Window.Controls.OfType(Of ucMyPanel)().First())
    End Sub

    ''' <summary>A message in a form the service reads.</summary>
    Public Shared Function Mail(ByVal from As String, ByVal subject As String, ByVal day As Integer, Optional ByVal body As String = "Hello.") As String
        Return "From: " & from & vbCrLf & "To: me@mailfilter.test" & vbCrLf & "Subject: " & subject & vbCrLf &
            "Date: " & day.ToString("00") & " Dec 2026 10:00:00 +0000" & vbCrLf & "Content-Type: text/plain" & vbCrLf & vbCrLf & body & vbCrLf
    End Function

    Private Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    Private Shared Sub CloseMessageBoxes()
        Dim textField As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Do
            Thread.Sleep(50)
            Try
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If box.GetType().Name <> "MessageBoxForm" OrElse Not box.Visible Then Continue For
                    If _closed.Add(box) Then
                        SyncLock _current.Boxes
                            _current.Boxes.Add(CStr(textField.GetValue(box)))
                        End SyncLock
                    End If
                    ' Again each round while it still shows: now and then a Close is lost.
                    box.BeginInvoke(New MethodInvoker(AddressOf box.Close))
                Next
            Catch ex As InvalidOperationException
            End Try
        Loop
    End Sub

    Public Shared Sub Run(ByVal action As Action)
        _ui.Invoke(action)
    End Sub

    Public Shared Function Run(Of T)(ByVal read As Func(Of T)) As T
        Return CType(_ui.Invoke(read), T)
    End Function

    ''' <summary>Does the action on the UI thread without waiting, as a user's click that may open a message box.</summary>
    Public Shared Sub Post(ByVal action As Action)
        _ui.BeginInvoke(action)
    End Sub

    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal what As String = "the condition")
        Dim deadline As DateTime = DateTime.Now.AddSeconds(20)
        While Not Run(condition)
            If DateTime.Now > deadline Then Throw New TimeoutException("Timed out waiting for " & what)
            Thread.Sleep(50)
        End While
    End Sub

    Public Sub WaitForBox(ByVal text As String)
        WaitFor(Function() Boxes.Contains(text), "the message """ & text & """ (seen: " & String.Join(" | ", Boxes) & ")")
    End Sub

    Public Function Find(Of T As Control)(ByVal name As String) As T
        Return Run(Function() CType(Panel.Controls.Find(name, True).Single(), T))
    End Function

    Public Sub Click(ByVal button As String)
        Dim target As Button = Find(Of Button)(button)
        Post(Sub() target.PerformClick())
    End Sub

    ''' <summary>The first column of each row of the named list.</summary>
    Public Function Rows(ByVal list As String) As String()
        Dim view As ListView = Find(Of ListView)(list)
        Return Run(Function() view.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
    End Function

    ''' <summary>Focuses and selects the row, then clicks it as the mouse would.</summary>
    Public Sub ClickRow(ByVal list As String, ByVal index As Integer)
        Dim view As ListView = Find(Of ListView)(list)
        Post(Sub()
                 view.Focus()
                 view.Items(index).Selected = True
                 view.Items(index).Focused = True
                 Raise(view, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
             End Sub)
    End Sub

    ''' <summary>The names of the panel's outer tabs that are enabled.</summary>
    Public Function EnabledTabs() As String()
        Dim tabs As TabControl = Find(Of TabControl)("tbRenroVik")
        Return Run(Function() tabs.TabPages.Cast(Of TabPage)().Where(Function(p) p.Enabled).Select(Function(p) p.Name).ToArray())
    End Function

    ''' <summary>Clicks Next on the pager shown in the named panel.</summary>
    Public Sub NextPage(ByVal pagerPanel As String)
        Dim pager As Panel = Find(Of Panel)(pagerPanel)
        Dim nextPage As Label = Run(Function() CType(pager.Controls(0).Controls.Find("btnNext", True)(0), Label))
        Post(Sub() Raise(nextPage, "OnClick", EventArgs.Empty))
    End Sub

    Public Sub ClickColumn(ByVal list As String, ByVal column As Integer)
        Dim view As ListView = Find(Of ListView)(list)
        Post(Sub() Raise(view, "OnColumnClick", New ColumnClickEventArgs(column)))
    End Sub

    Public Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>Selects the tab with this name in the tab control with that name, as a click on its header would.</summary>
    Public Sub ShowTab(ByVal page As String, Optional ByVal tabControl As String = "tbRenroVik")
        Dim tabs As TabControl = Find(Of TabControl)(tabControl)
        Dim target As TabPage = Find(Of TabPage)(page)
        Post(Sub()
                 tabs.Focus()
                 tabs.SelectedTab = target
             End Sub)
    End Sub

    ''' <summary>Starts, saves the account and waits for the Unverified list, its first message in the detail pane.</summary>
    Public Shared Function Started(ByVal ParamArray messages() As String) As OutlookUnderTest
        Dim outlook As New OutlookUnderTest(False, messages)
        outlook.Configure(PASSWORD)
        Dim detail As RichTextBox = outlook.Find(Of RichTextBox)("rhTxtDetail")
        WaitFor(Function() detail.Text.Contains("Subject: "), "the first message shown")
        Return outlook
    End Function

    ''' <summary>Opens the Senders tab and waits for its senders, as a user would before going on to another inner tab.</summary>
    Public Sub ShowSenders()
        ShowTab("tabSendersHdr")
        Dim sendersPager As Panel = Find(Of Panel)("sender_panelPage")
        WaitFor(Function() sendersPager.Controls.Count > 0, "the senders listed")
    End Sub

    ''' <summary>Ticks the API-key box, fills the account with this password and clicks Save.</summary>
    Public Sub Configure(ByVal password As String)
        Run(Sub()
                Find(Of CheckBox)("cb_enable_API").Checked = True
                Find(Of TextBox)("txtAPIKey").Text = API_KEY
                Find(Of TextBox)("txtUsername").Text = LOGIN
                Find(Of TextBox)("txtPassword").Text = password
            End Sub)
        Click("configure_btnSave")
    End Sub

    ''' <summary>Sends the service a change of one of its lists, as the account's owner would elsewhere.</summary>
    Public Sub Seed(ByVal command As String, ByVal field As String, ByVal value As String)
        Dim request As String = "<" & command & "><apiKey>" & API_KEY & "</apiKey><salogin>" & LOGIN & "</salogin><sapass>" & PASSWORD &
            "</sapass><" & field & ">" & value & "</" & field & "></" & command & ">"
        Assert.StartsWith("<ok>", Service.Answer(command, "xml=" & Uri.EscapeDataString(request)))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.Sleep(500)
        Dim hook As IMessageFilter = CType(GetType(ucMyPanel).GetField("m_objHook", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Panel), IMessageFilter)
        Run(Sub()
                ' The panel's keyboard hook outlives it; the next panel in this process must get the keys.
                Application.RemoveMessageFilter(hook)
                If Not Window.IsDisposed Then Window.Close()
            End Sub)
        If Service IsNot Nothing Then Service.Stop()
    End Sub
End Class
