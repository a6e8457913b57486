Imports RenroVik.RenroVik
Imports RenroVik.Tests.OutlookUnderTest

''' <summary>Jobs 13 and 14: the pager control, and the request classes' words and IsValidEmail.</summary>
Public Class LibraryTests

    ''' <summary>
    ''' These are the three page labels, found among the pager's direct children only. Their texts
    ''' show which window of pages is on view.
    ''' </summary>
    Private Shared Function Labels(ByVal pager As Global.RenroVik.ucPageLink) As String()
        Return {"btn1", "btn2", "btn3"}.Select(Function(n) pager.Controls.Find(n, False)(0).Text).ToArray()
    End Function

    ''' <summary>
    ''' This calls the label's protected OnClick through reflection, so the pager's Click handlers
    ''' run as they would for a mouse click.
    ''' </summary>
    Private Shared Sub ClickLabel(ByVal pager As Global.RenroVik.ucPageLink, ByVal name As String)
        Raise(pager.Controls.Find(name, False)(0), "OnClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub Job13_ThePagerLabelsItsPagesMovesAndCallsBackWithTheFirstRowOfThePage()
        ' The pager is a control, so it is built and clicked on the shared UI thread.
        StartUserInterface()
        Run(Sub()
                ' The designer constructor takes no callback. Its Last button moves to the labels
                ' 13 to 15.
                Dim designer As New Global.RenroVik.ucPageLink()
                Assert.Equal({"1", "2", "3"}, Labels(designer))
                Assert.False(designer.Controls.Find("btnPrev", False)(0).Enabled)
                ClickLabel(designer, "btnLast")
                Assert.Equal({"13", "14", "15"}, Labels(designer))

                Dim offsets As New List(Of Integer)
                ' 100 rows at 20 a page make five pages. Next moves to page 2 and gives offset 20.
                ' Btn3 moves to page 3 and gives 40. Prev returns to page 2 and gives 20. Last
                ' moves to page 5 and gives (5 − 1) × 20 = 80. First gives 0.
                Dim pager As New Global.RenroVik.ucPageLink(AddressOf offsets.Add, 100, 20)
                ClickLabel(pager, "btnNext")
                ClickLabel(pager, "btn3")
                ClickLabel(pager, "btnPrev")
                ClickLabel(pager, "btnLast")
                ClickLabel(pager, "btnFirst")
                Assert.Equal({20, 40, 20, 80, 0}, offsets)
                Assert.Equal({"1", "2", "3"}, Labels(pager))
                ClickLabel(pager, "btnLast")
                ' On the last of the five pages the labels end at 5 and Next is disabled.
                Assert.Equal({"3", "4", "5"}, Labels(pager))
                Assert.False(pager.Controls.Find("btnNext", False)(0).Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub Job14_TheRequestClassesSendTheirWordsAndIsValidEmailChecksAnAddress()
        Dim unverified As New dataListUnverified("k", "u", "p", "15", "0", "bob", dataListUnverified.eMatchFieldType.toMatch, dataListUnverified.eSortFieldType.fromSort, dataListUnverified.eOrderType.asc)
        ' These are the words the service reads: "TO:" and "SUBJECT:" in matchfield pick the
        ' header to match, and "from", "to" and "subject" in sortfield pick the sort key.
        Assert.Equal({"TO:", "from", "asc"}, {unverified.MatchField, unverified.SortField, unverified.Order})
        Dim subject As New dataListUnverified("k", "u", "p", "15", "0", "", dataListUnverified.eMatchFieldType.subject, dataListUnverified.eSortFieldType.received, dataListUnverified.eOrderType.desc)
        Assert.Equal({"SUBJECT:", "received", "desc"}, {subject.MatchField, subject.SortField, subject.Order})
        ' GetValues returns the enum's values in the order of their numbers, so this checks every
        ' eStatus word in that order. The service's list entries carry the statuses "blocked" and
        ' "enabled".
        Dim words As String() = [Enum].GetValues(GetType(DataGetAny.eStatus)).Cast(Of DataGetAny.eStatus)().Select(Function(s) New DataGetAny("k", "u", "p", s, "0", "20", "", DataGetAny.eSortFieldType.toSort, DataGetAny.eOrderType.desc).Status).ToArray()
        Assert.Equal({"blocked", "enabled", "neutral", "any"}, words)
        Assert.Equal("to", New DataGetAny("k", "u", "p", DataGetAny.eStatus.blocked, "0", "20", "", DataGetAny.eSortFieldType.toSort, DataGetAny.eOrderType.desc).SortField)

        StartUserInterface()
        Run(Sub()
                ' IsValidEmail is called on a panel built on the UI thread and disposed right
                ' after.
                Using panel As New ucMyPanel()
                    Assert.True(panel.IsValidEmail("first.last@mail.example.org"))
                    ' Two dots in a row make the address invalid, as does the lack of an @.
                    Assert.False(panel.IsValidEmail("first..last@example.org"))
                    Assert.False(panel.IsValidEmail("no-at-sign.example.org"))
                End Using
            End Sub)
    End Sub

End Class
