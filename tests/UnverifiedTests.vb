Imports System.Net
Imports System.Text
Imports System.Threading
Imports RenroVik.RenroVik
Imports RenroVik.Tests.OutlookUnderTest

''' <summary>Jobs 3 to 6 and 12: the account's configuration and the Unverified tab, against the stand-in service.</summary>
Public Class UnverifiedTests

    ''' <summary>Seventeen messages, one a day, each from its own sender.</summary>
    Private Shared Function Seventeen() As String()
        ' Subjects are zero-padded, "Subject 01" to "Subject 17", so sorting by subject follows d.
        ' Each body is wrapped in <p> so the detail view can be checked for removed markup.
        Return Enumerable.Range(1, 17).Select(Function(d) Mail("Sender " & d & " <s" & d & "@site" & d & ".test>", "Subject " & d.ToString("00"), d, "<p>Body " & d & "</p>")).ToArray()
    End Function

    <Fact>
    Public Sub Job03_SaveStoresTheAccountChecksItAndOpensTheUnverifiedList()
        ' False starts without saved settings, as in Job02, where only Configure is enabled.
        Using outlook As New OutlookUnderTest(False, Mail("Alice <alice@example.org>", "Lunch", 7))
            outlook.Configure(PASSWORD)
            Dim status As TextBox = outlook.Find(Of TextBox)("lblStatus")
            WaitFor(Function() status.Text = "Success: Saved RenroVik configuration settings.", "the saved status")
            ' Save must write all three values to the settings store.
            Assert.Equal({API_KEY, LOGIN, PASSWORD}, {Settings("APIKey"), Settings("Username"), Settings("Password")})
            WaitFor(Function() outlook.Rows("unverified_listviewMail").Length = 1, "the unverified list")
            Assert.Equal(3, outlook.EnabledTabs().Length)
            Assert.Equal("tabUnverified", Run(Function() outlook.Find(Of TabControl)("tbRenroVik").SelectedTab.Name))
        End Using
    End Sub

    <Fact>
    Public Sub Job03_ClearLocksASavedAccountAnEmptyBoxIsRefusedAndAWrongAccountLocksTheTabs()
        Using outlook As OutlookUnderTest = Started(Mail("Alice <alice@example.org>", "Lunch", 7))
            outlook.ShowTab("tabConfig")
            Run(Sub() outlook.Find(Of CheckBox)("cb_enable_API").Checked = True)
            outlook.Click("configure_btnClear")
            ' Waits on the store itself; the boxes and tabs are checked after it.
            WaitFor(Function() CStr(Settings("Username")) = "" AndAlso CStr(Settings("APIKey")) = "", "the settings cleared")
            Assert.Equal({"", "", ""}, Run(Function() {"txtAPIKey", "txtUsername", "txtPassword"}.Select(Function(n) outlook.Find(Of TextBox)(n).Text).ToArray()))
            Assert.Equal({"tabConfig"}, outlook.EnabledTabs())
            Assert.Equal("tabConfig", Run(Function() outlook.Find(Of TabControl)("tbRenroVik").SelectedTab.Name))
            outlook.Click("configure_btnSave")
            ' Save with empty boxes is refused with a prompt.
            outlook.WaitForBox("Please enter your RenroVik configuration settings and click Save.")
            outlook.Configure(PASSWORD)
            WaitFor(Function() outlook.EnabledTabs().Length = 3, "the tabs unlocked again")
            outlook.ShowTab("tabConfig")
            outlook.Configure("wrong")
            outlook.WaitForBox("Error : Invalid API key, login or password.")
            ' A rejected account takes the tabs back to Configure alone.
            WaitFor(Function() outlook.EnabledTabs().SequenceEqual({"tabConfig"}), "the tabs locked")
        End Using
    End Sub

    <Fact>
    Public Sub Job03_AnErrorReplyAfterAnXmlDeclarationOrAReplyNotInXmlLocksTheTabs()
        ' One reply is an error element after an XML declaration; the other is not XML at all.
        ' Each must end in an "Error : " box with the tabs locked.
        For Each reply As String In {"<?xml version=""1.0"" encoding=""utf-8""?><error>Invalid API key, login or password.</error>", "Service Unavailable"}
            Using outlook As New OutlookUnderTest(False)
                ' No service runs at the panel's address; this one gives every request the same reply.
                Dim listener As New HttpListener()
                listener.Prefixes.Add(CStr(Settings("RENROVIK_API")))
                listener.Start()
                ' Answers each request with the same body until the listener closes. GetContext
                ' then throws, and the empty Catch ends the thread.
                Dim answering As New Thread(Sub()
                                                Try
                                                    Do
                                                        Dim context As HttpListenerContext = listener.GetContext()
                                                        Dim body As Byte() = Encoding.UTF8.GetBytes(reply)
                                                        context.Response.OutputStream.Write(body, 0, body.Length)
                                                        context.Response.Close()
                                                    Loop
                                                Catch ex As Exception
                                                End Try
                                            End Sub)
                ' A background thread cannot keep the test process alive.
                answering.IsBackground = True
                answering.Start()
                outlook.Configure(PASSWORD)
                WaitFor(Function() outlook.Boxes.Any(Function(b) b.StartsWith("Error : ")), "the error shown (seen: " & String.Join(" | ", outlook.Boxes) & ")")
                Assert.Equal({"tabConfig"}, outlook.EnabledTabs())
                ' Closing the listener is what ends the answering thread.
                listener.Close()
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Job04_TheUnverifiedListPagesShowsSearchesAndSorts()
        Using outlook As New OutlookUnderTest(False, Seventeen())
            outlook.Configure(PASSWORD)
            ' Seventeen messages at 15 a page. The newest, sender 17, is listed first, with its
            ' display name quoted.
            WaitFor(Function() outlook.Rows("unverified_listviewMail").Length = 15, "the first page")
            Assert.Equal("""Sender 17"" <s17@site17.test>", outlook.Rows("unverified_listviewMail")(0))
            Dim detail As RichTextBox = outlook.Find(Of RichTextBox)("rhTxtDetail")
            WaitFor(Function() detail.Text.Contains("Body 17"), "the first message's detail")
            Assert.StartsWith("From: Sender 17 <s17@site17.test>" & vbCrLf & "To: me@mailfilter.test" & vbCrLf & "Received: ", Run(Function() detail.Text))
            Assert.Contains("Subject: Subject 17", Run(Function() detail.Text))
            Assert.DoesNotContain("<p>", Run(Function() detail.Text))
            Assert.True(Run(Function()
                                ' Selects "From:" to check that the header names are bold.
                                detail.Select(0, 5)
                                Return detail.SelectionFont.Bold
                            End Function))

            ' Rows run 17, 16, 15, so index 2 is sender 15.
            outlook.ClickRow("unverified_listviewMail", 2)
            WaitFor(Function() detail.Text.Contains("Body 15"), "the clicked message's detail")

            Dim pager As Control = outlook.Find(Of Panel)("unverified_panelPage")
            WaitFor(Function() pager.Controls.Count > 0, "the pager")
            outlook.NextPage("unverified_panelPage")
            ' 17 − 15 leaves two messages on page two. The detail shows the first of them, sender
            ' 2.
            WaitFor(Function() outlook.Rows("unverified_listviewMail").Length = 2 AndAlso detail.Text.Contains("Body 2"), "the second page")

            outlook.ClickColumn("unverified_listviewMail", 1)
            ' Ascending by subject puts "Subject 01", from sender 1, first.
            WaitFor(Function() outlook.Rows("unverified_listviewMail").FirstOrDefault() = """Sender 1"" <s1@site1.test>" AndAlso detail.Text.Contains("Body 1"), "sorted by subject, ascending")
            outlook.ClickColumn("unverified_listviewMail", 1)
            WaitFor(Function() outlook.Rows("unverified_listviewMail").FirstOrDefault() = """Sender 17"" <s17@site17.test>" AndAlso detail.Text.Contains("Body 17"), "sorted by subject, descending")
            ' Two clicks within the timers' 100 ms: each loads once, and no timer goes on loading.
            outlook.ClickColumn("unverified_listviewMail", 1)
            outlook.ClickColumn("unverified_listviewMail", 1)
            ' The second click restores the descending order. The two one-second sleeps let any
            ' 100 ms timer fire many times, and an unchanged pager count between them shows that
            ' no timer keeps reloading.
            Thread.Sleep(1000)
            Dim pagers As Integer = Run(Function() pager.Controls.Count)
            Thread.Sleep(1000)
            Assert.Equal(pagers, Run(Function() pager.Controls.Count))
            Assert.Equal("""Sender 17"" <s17@site17.test>", outlook.Rows("unverified_listviewMail")(0))

            Run(Sub()
                    ' The search field at index 2, with "Subject 05", must narrow the list to
                    ' sender 5 alone.
                    outlook.Find(Of ComboBox)("unverified_comboSearch").SelectedIndex = 2
                    outlook.Find(Of TextBox)("unverified_txtSearch").Text = "Subject 05"
                End Sub)
            outlook.Click("unverified_btnSearch")
            WaitFor(Function() outlook.Rows("unverified_listviewMail").SequenceEqual({"""Sender 5"" <s5@site5.test>"}), "the search")
        End Using
    End Sub

End Class
