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
            Assert.True(PressKey(user, Keys.Back, Function(kept) kept AndAlso user.Text = "user-1"), "Backspace removes the last character")
            Dim current As Control = user
            For Each name As String In order
                Dim target As Control = outlook.Find(Of Control)(name)
                Assert.True(PressKey(current, Keys.Tab, Function(kept) kept AndAlso target.Focused), "Tab moves from " & current.Name & " to " & name)
                current = target
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Focuses the control until the focus holds, as a user clicks into it again, then presses the key
    ''' as the message loop hands it on, through the thread's message filters, and reads the result,
    ''' given whether a filter kept the key. Under Xvfb the X server's focus events now and then take
    ''' the focus away between two calls on the UI thread, so the check, the press and the reading
    ''' share one call.
    ''' </summary>
    Private Shared Function PressKey(ByVal focused As Control, ByVal key As Keys, ByVal result As Func(Of Boolean, Boolean)) As Boolean
        Dim outcome As Boolean
        OutlookUnderTest.WaitFor(Function()
                                     If Not focused.Focused Then
                                         focused.Focus()
                                         Return False
                                     End If
                                     outcome = result(Application.FilterMessage(Message.Create(IntPtr.Zero, &H100, New IntPtr(key), IntPtr.Zero)))
                                     Return True
                                 End Function, focused.Name & " focused")
        Return outcome
    End Function

End Class
