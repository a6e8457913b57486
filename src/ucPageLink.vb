''' <summary>
''' Drives a pager made of three numbered page labels plus first, previous, next and last labels.
''' currentPage is zero-based while the labels show one-based numbers. Each click handler sets
''' currentPage and calls RefreshLink, which sets visibility and enabled state, renumbers and
''' highlights the three labels, then, outside test mode, passes the offset currentPage * rowPage to
''' the delegate given at construction. The parameterless constructor uses fixed test counts and
''' never calls the delegate.
''' </summary>
Public Class ucPageLink
    ''' <summary>
    ''' Zero-based, so the page shown as 1 is 0 here.
    ''' </summary>
    Private currentPage As Integer
    Private totalRow As Integer
    Private rowPage As Integer
    Private fontSelected, fontUnSelect As Font
    Private colorSelected, colorUnSelect As Color
    ''' <summary>
    ''' Receives the first row of the chosen page, e.g. page 3 at 18 rows per page gives 36.
    ''' </summary>
    Delegate Sub DelegatePassOffset(ByVal offset As Integer)
    Private fnShowList As DelegatePassOffset
    Private testMode As Boolean

#Region "Properties"
    ''' <summary>
    ''' Page count rounded up: 255 rows at 18 per page gives 14.17, so 15; zero rows gives 0.
    ''' rowPage must be nonzero, or the division is not finite and CInt throws.
    ''' </summary>
    Private Property maxPage() As Integer
        Get
            Return CInt(Math.Ceiling(totalRow / rowPage))
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property
#End Region

#Region "Constructor"
    Public Sub New()
        'Control Create By Designer
        InitializeComponent()

        'Declare property for test
        testMode = True
        ' Fixed counts that make 15 pages.
        rowPage = 18
        totalRow = 255

        'Get Default Font and Color for Button
        fontSelected = btn1.Font
        fontUnSelect = btn2.Font
        colorSelected = btn1.ForeColor
        colorUnSelect = btn2.ForeColor

        currentPage = 0

        ' testMode is already True, so the labels update without a delegate call.
        Me.RefreshLink()
    End Sub
    Public Sub New(ByVal funcShowList As DelegatePassOffset, ByVal totalIndex As Integer, ByVal rowPerPage As Integer)
        'Control Create By Designer
        InitializeComponent()

        'assign property
        testMode = False
        rowPage = rowPerPage
        totalRow = totalIndex
        fnShowList = funcShowList

        'Get Default Font and Color for Button
        fontSelected = btn1.Font
        fontUnSelect = btn2.Font
        colorSelected = btn1.ForeColor
        colorUnSelect = btn2.ForeColor

        currentPage = 0

        'Refresh Display
        Me.CheckDisplayButton()
        Me.CheckSelectButton()
    End Sub
#End Region

#Region "Subroutine"
    Public Sub RefreshLink()
        Me.CheckDisplayButton()
        Me.CheckSelectButton()

        ' In test mode fnShowList is never assigned, so this guard keeps Invoke off Nothing.
        If Not testMode Then fnShowList.Invoke(currentPage * rowPage)
    End Sub

    ''' <summary>
    ''' On the first two pages the labels read 1, 2, 3 and the one at currentPage is selected. On
    ''' the last page they end at maxPage with btn3 selected: 15 pages on page 15 shows 13, 14, 15.
    ''' Elsewhere the current page sits in the middle: currentPage 5 shows 5, 6, 7 with btn2 (page
    ''' 6) selected.
    ''' </summary>
    Private Sub CheckSelectButton()
        If (maxPage = 1 OrElse currentPage <= 1) Then
            SetSelectPageAll(False)
            Me.SetSelectedPage(currentPage, True)
            ChangeTextCount(1)
        ElseIf (currentPage = 1 AndAlso maxPage = 2) Then   '1 2 
            SetSelectPageAll(False)
            SetSelectedPage(1, True)
            ChangeTextCount(1)
        ElseIf (currentPage = maxPage - 1) Then
            SetSelectPageAll(False)
            SetSelectedPage(2, True)
            ChangeTextCount(maxPage - 2)
        Else
            SetSelectPageAll(False)
            SetSelectedPage(1, True)
            ChangeTextCount(currentPage)
        End If
    End Sub

    Private Sub ChangeTextCount(ByVal startCount As Integer)
        ' The three labels read startCount and the two numbers after it; 4 yields "4", "5", "6".
        btn1.Text = startCount.ToString()
        btn2.Text = (startCount + 1).ToString()
        btn3.Text = (startCount + 2).ToString()
    End Sub

    Private Sub CheckDisplayButton()
        ' No pages hides everything, navigation included, and skips the enabled logic.
        If maxPage = 0 Then
            VisibleAll(False)
            Exit Sub
        ElseIf maxPage = 1 Then
            VisibleAll(False)
            ' One page shows only btn1; two pages hide only btn3; three or more leave visibility
            ' as it was.
            VisiblePage(0, True)
        ElseIf maxPage = 2 Then
            VisibleAll(True)
            VisiblePage(2, False)
        End If

        ' The first page disables first and previous, the last disables next and last; a single
        ' page matches the first case.
        If currentPage = 0 Then
            btnFirst.Enabled = False
            btnPrev.Enabled = False
            btnLast.Enabled = True
            btnNext.Enabled = True
        ElseIf currentPage = maxPage - 1 Then
            btnFirst.Enabled = True
            btnPrev.Enabled = True
            btnLast.Enabled = False
            btnNext.Enabled = False
        Else
            btnFirst.Enabled = True
            btnPrev.Enabled = True
            btnLast.Enabled = True
            btnNext.Enabled = True
        End If

    End Sub
    Private Sub VisiblePage(ByVal i As Integer, ByVal value As Boolean)
        Select Case i
            Case 0 : btn1.Visible = value
            Case 1 : btn2.Visible = value
            Case 2 : btn3.Visible = value
        End Select
    End Sub
    ''' <summary>
    ''' Index 0 to 2 maps to btn1 to btn3; other values change nothing.
    ''' </summary>
    Private Sub SetSelectedPage(ByVal i As Integer, ByVal value As Boolean)
        Dim pageFont As Font = If(value = True, fontSelected, fontUnSelect)
        Dim textColor As Color = If(value = True, colorSelected, colorUnSelect)

        Select Case i
            Case 0
                btn1.Font = pageFont : btn1.ForeColor = textColor
            Case 1
                btn2.Font = pageFont : btn2.ForeColor = textColor
            Case 2
                btn3.Font = pageFont : btn3.ForeColor = textColor
        End Select
    End Sub
    Private Sub SetSelectPageAll(ByVal value As Boolean)
        Dim pageFont As Font = If(value = True, fontSelected, fontUnSelect)
        btn1.Font = pageFont : btn2.Font = pageFont : btn3.Font = pageFont
        Dim textColor As Color = If(value = True, colorSelected, colorUnSelect)
        btn1.ForeColor = textColor : btn2.ForeColor = textColor : btn3.ForeColor = textColor
    End Sub
    Private Sub VisibleAll(ByVal value As Boolean)
        ' Covers every child control, navigation labels as well.
        For Each ctrl As Control In Me.Controls
            ctrl.Visible = value
        Next
    End Sub
#End Region

#Region "Event"
    Private Sub OnMouseOver_PageControl(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.MouseHover, _
                                                                                              btnLast.MouseHover, _
                                                                                              btnFirst.MouseHover, _
                                                                                              btnPrev.MouseHover
        Dim lbl As Label = DirectCast(sender, Label)
        ' Hover sets underline plus bold; the leave handler puts back plain bold.
        lbl.Font = New Font(lbl.Font, FontStyle.Underline Or FontStyle.Bold)
    End Sub

    Private Sub OnMouseOut_PageControl(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.MouseLeave, _
                                                                                             btnLast.MouseLeave, _
                                                                                             btnFirst.MouseLeave, _
                                                                                             btnPrev.MouseLeave
        Dim lbl As Label = DirectCast(sender, Label)
        lbl.Font = New Font(lbl.Font, FontStyle.Bold)
    End Sub

    Private Sub OnMouseOver_Label(ByVal sender As Object, ByVal e As EventArgs) Handles btn1.MouseHover, _
                                                                                        btn2.MouseHover, _
                                                                                        btn3.MouseHover
        Dim lbl As Label = DirectCast(sender, Label)
        lbl.Font = New Font(lbl.Font, lbl.Font.Style Or FontStyle.Underline)
    End Sub

    Private Sub OnMouseOut_Label(ByVal sender As Object, ByVal e As EventArgs) Handles btn1.MouseLeave, _
                                                                                       btn2.MouseLeave, _
                                                                                       btn3.MouseLeave
        Dim lbl As Label = DirectCast(sender, Label)
        lbl.Font = New Font(lbl.Font, FontStyle.Bold)
    End Sub

    Private Sub OnMouseClick_Label(ByVal sender As Object, ByVal e As EventArgs) Handles btn1.Click, btn2.Click, btn3.Click
        ' The text is the one-based page number, so "6" sets currentPage to 5.
        Me.currentPage = Integer.Parse(DirectCast(sender, Label).Text) - 1
        Me.RefreshLink()
    End Sub

    ''' <summary>
    ''' Previous and next stop at the ends, but RefreshLink still runs, so the delegate gets the
    ''' same offset again.
    ''' </summary>
    Private Sub OnMouseClick_ControlPage(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click, btnLast.Click, btnFirst.Click, btnPrev.Click
        Dim lbl As Label = DirectCast(sender, Label)
        If lbl.Equals(btnFirst) Then
            currentPage = 0
        ElseIf lbl.Equals(btnLast) Then
            currentPage = maxPage - 1
        ElseIf lbl.Equals(btnPrev) AndAlso currentPage > 0 Then
            currentPage -= 1
        ElseIf lbl.Equals(btnNext) AndAlso currentPage < maxPage - 1 Then
            currentPage += 1
        End If
        Me.RefreshLink()
    End Sub

    Private Sub ucPageLink_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Stretches the pager over its parent.
        Me.Dock = DockStyle.Fill
    End Sub
#End Region

End Class
