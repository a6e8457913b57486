Imports System.Reflection
Imports RenroVik.RenroVik
Imports RenroVik.Tests.OutlookUnderTest

''' <summary>Jobs 1, 2 and 11: the add-in started in the stand-in Outlook, its settings at start, and its keys.</summary>
Public Class StartTests

    <Fact>
    Public Sub Job01_StartInOutlookDocksThePanelBesideTheMailViewAndShutdownTakesItAway()
        Using outlook As New OutlookUnderTest(False)
            Dim panel As ucMyPanel = outlook.Panel
            OutlookUnderTest.Run(Sub()
                                     Assert.Same(outlook.Window, panel.Parent)
                                     Assert.Equal(DockStyle.Right, panel.Dock)
                                     Assert.True(panel.Visible)
                                     Assert.Contains(outlook.Window.Controls.Cast(Of Control)(), Function(c) c.GetType().Name = "rctrl_renwnd32")
                                 End Sub)
            Dim handler As FieldInfo = GetType(ExplorerWindow).GetField("SelectionChangeEvent", BindingFlags.NonPublic Or BindingFlags.Instance)
            Assert.NotNull(handler.GetValue(outlook.Window))
            OutlookUnderTest.Run(Sub() outlook.Window.Close())
            OutlookUnderTest.Run(Sub()
                                     Assert.True(panel.IsDisposed)
                                     Assert.Null(panel.Parent)
                                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Job02_OnlyConfigureIsEnabledWithoutSavedSettingsAndEveryTabWithThem()
        Using outlook As New OutlookUnderTest(False)
            Dim tabs As TabControl = outlook.Find(Of TabControl)("tbRenroVik")
            OutlookUnderTest.WaitFor(Function() tabs.SelectedTab.Name = "tabConfig")
            Assert.Equal({"tabConfig"}, outlook.EnabledTabs())
        End Using
        Using outlook As New OutlookUnderTest(True, Mail("Alice <alice@example.org>", "Lunch", 7))
            Assert.Equal({"tabUnverified", "tabSendersHdr", "tabConfig"}, outlook.EnabledTabs())
        End Using
    End Sub

    <Fact>
    Public Sub Job11_BackspaceRemovesTheLastCharacterAndTabMovesThroughTheConfigureBoxes()
        Using outlook As New OutlookUnderTest(False)
            Dim user As TextBox = outlook.Find(Of TextBox)("txtUsername")
            Dim order As String() = {"txtPassword", "configure_btnSave", "configure_btnClear", "txtUsername"}
            OutlookUnderTest.Run(Sub() user.Text = "user-1x")
            ' Focused again until it holds, as a user clicks into the box again: under Xvfb the first Focus now and then does not hold.
            OutlookUnderTest.WaitFor(Function()
                                         If Not user.Focused Then user.Focus()
                                         Return user.Focused
                                     End Function, "txtUsername focused")
            Assert.True(PressKey(Keys.Back))
            Assert.Equal("user-1", OutlookUnderTest.Run(Function() user.Text))
            For Each name As String In order
                Assert.True(PressKey(Keys.Tab))
                Dim target As Control = outlook.Find(Of Control)(name)
                OutlookUnderTest.WaitFor(Function() target.Focused, name & " focused")
            Next
        End Using
    End Sub

    ''' <summary>A key press as the message loop hands it on, through the thread's message filters; True when one kept it.</summary>
    Private Shared Function PressKey(ByVal key As Keys) As Boolean
        Return OutlookUnderTest.Run(Function()
                                        Dim press As Message = Message.Create(IntPtr.Zero, &H100, New IntPtr(key), IntPtr.Zero)
                                        Return Application.FilterMessage(press)
                                    End Function)
    End Function

End Class
