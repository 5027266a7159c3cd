''' <summary>
''' Provides a pager strip for a grid, made of seven page links, Previous and Next buttons, a box
''' for typing a page number and a page-size combo. Every navigation path goes through the
''' CurrentPage setter, which stores the 1-based page and calls RefreshPageDisplay to relabel the
''' links. A SetVisited helper then highlights the current page, and PageChanged is raised so the
''' host can reload. The host is expected to push MaxPages and TotalItems back after binding, and
''' MaxPages pulls the current page down and redraws. The page size lives in _pageSize and is kept
''' in step with the combo in both directions.
''' </summary>
Public Class GridPagingTrackerControl
#Region "Constructor"
    Public Sub New()
        Me.InitializeComponent()
    End Sub
#End Region

#Region "Class Level Variables"
    ''' <summary>
    ''' 1-based page shown to the user. It is kept at or below _maxPages by the MaxPages setter and
    ''' by the range checks in the navigation handlers.
    ''' </summary>
    Private _currentPage As Integer = 1
    Private _maxPages As Int32 = 1
    Private _totalItems As Int32 = 1
    ''' <summary>
    ''' Page size used while the control is hidden or nothing is selected in the combo. Its text
    ''' must match a combo item for IndexOf to find it.
    ''' </summary>
    Private _pageSize As Int32 = 20
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised with the control itself as sender after link clicks, Prev/Next, an accepted typed
    ''' page, and every page-size combo change.
    ''' </summary>
    Public Event PageChanged(ByVal sender As Object)
#End Region

#Region "Properties"
    Public Property MaxPages() As Integer
        Get
            Return _maxPages
        End Get
        Set(ByVal Value As Integer)
            ' Zero or negative values are ignored. A changed value pulls _currentPage down if it
            ' now exceeds the count and redraws; for example, on page 9, setting MaxPages to 5
            ' gives page 5. The "of N" label is rewritten even when the value is unchanged.
            If Value > 0 Then
                If Not _maxPages = Value Then
                    _maxPages = Value
                    If _currentPage > _maxPages Then _currentPage = _maxPages
                    Me.RefreshPageDisplay()
                End If
                Me.OfTotalPagesLabel.Text = "of " & Convert.ToString(_maxPages)
            End If
        End Set
    End Property

    Public Property CurrentPage() As Integer
        'note - this is user friendly page number - not the 0 based db num
        Get
            Return _currentPage
        End Get
        Set(ByVal Value As Integer)
            ' Only positive values are accepted and there is no upper check here, so callers
            ' compare against _maxPages before setting. Each accepted set relabels the links but
            ' neither marks a visited link nor raises PageChanged.
            If Value > 0 Then
                _currentPage = Value
                RefreshPageDisplay()
            End If
        End Set
    End Property

    Public Property MaxItemsPerPage() As Integer
        Get
            ' While the control is hidden, the combo is neither read nor adjusted.
            If Not Me.Visible Then
                Return _pageSize
            End If

            If PageDisplayComboBox.SelectedIndex >= 0 Then
                Dim selectedSize As Integer = Convert.ToInt32(PageDisplayComboBox.Items(Me.PageDisplayComboBox.SelectedIndex))
                ' When the stored size differs from the combo selection, the stored size wins and
                ' the combo is moved to it. Changing SelectedIndex fires the SelectedIndexChanged
                ' handler below, which re-stores the size and raises PageChanged.
                If Not _pageSize = selectedSize Then
                    'for some screens we default to a smaller page size and increase if asked
                    'so we want to update the combo length to show the size we are using
                    'this only happens if the user pages on to a new page
                    Me.PageDisplayComboBox.SelectedIndex = Me.PageDisplayComboBox.Items.IndexOf(Convert.ToString(_pageSize))
                    selectedSize = _pageSize
                End If
                Return selectedSize
            Else
                'default to 20 until we need this to change
                Me.PageDisplayComboBox.SelectedIndex = Me.PageDisplayComboBox.Items.IndexOf(Convert.ToString(_pageSize))
                Return _pageSize
            End If
        End Get
        Set(ByVal Value As Integer)
            'Hard set.  This should not be used unless absolutely necessary.
            If Value > 0 Then
                Me.PageDisplayComboBox.SelectedValue = Value
                _pageSize = Value
            End If
        End Set
    End Property

    Public Property TotalItems() As Integer
        Get
            Return _totalItems
        End Get
        Set(ByVal Value As Integer)
            ' Non-positive counts are ignored, so for an empty result the label keeps its last
            ' value.
            If Value > 0 Then
                _totalItems = Value
                Me.OfTotalItemsLabel.Text = "of " & Convert.ToString(Value)
            End If
        End Set
    End Property
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Relabels the seven links (First, Second, Third, Middle, ThirdLast, SecondLast, Last) from
    ''' _maxPages and _currentPage. Tag holds the page a link goes to, while Text may be "..." for
    ''' range jumps.
    ''' </summary>
    Private Sub RefreshPageDisplay()
        Me.SetAllLinkLabelVisibility(True)

        Me.FirstLinkLabel.Text = "1"
        Me.FirstLinkLabel.Tag = 1

        ' Up to seven pages, each page gets its own fixed link and the unused ones are hidden. For
        ' 5 pages the links read 1 2 3 4 5, with SecondLast and Last hidden.
        If _maxPages <= 7 Then
            'just add the others any further is not feasible
            If _maxPages = 7 Then
                Me.LastLinkLabel.Text = "7"
                Me.LastLinkLabel.Tag = 7
            Else
                Me.LastLinkLabel.Visible = False
            End If

            If _maxPages >= 6 Then
                Me.SecondLastLinkLabel.Text = "6"
                Me.SecondLastLinkLabel.Tag = 6
            Else
                Me.SecondLastLinkLabel.Visible = False
            End If

            If _maxPages >= 5 Then
                Me.ThirdLastLinkLabel.Text = "5"
                Me.ThirdLastLinkLabel.Tag = 5
            Else
                Me.ThirdLastLinkLabel.Visible = False
            End If

            If _maxPages >= 4 Then
                Me.MiddleLinkLabel.Text = "4"
                Me.MiddleLinkLabel.Tag = 4
            Else
                Me.MiddleLinkLabel.Visible = False
            End If

            If _maxPages >= 3 Then
                Me.ThirdLinkLabel.Text = "3"
                Me.ThirdLinkLabel.Tag = 3
            Else
                Me.ThirdLinkLabel.Visible = False
            End If

            If _maxPages >= 2 Then
                Me.SecondLinkLabel.Text = "2"
                Me.SecondLinkLabel.Tag = 2
            Else
                Me.SecondLinkLabel.Visible = False
            End If
        Else 'will have more than 7 pages so need to do some calculations
            ' Beyond seven pages, First and Last show 1 and the page count. The five inner links
            ' form a window chosen by where the current page sits.
            With Me.LastLinkLabel
                .Text = Convert.ToString(_maxPages)
                .Tag = _maxPages
            End With

            ' Early window. For 20 pages on page 2 the links read 1 2 3 4 5 ... 20, and the
            ' ellipsis jumps to page 6.
            If _currentPage <= 4 Then 'this is to handle the case where user is on early pages
                Me.SecondLastLinkLabel.Text = "..."
                Me.SecondLastLinkLabel.Tag = 6

                Me.ThirdLastLinkLabel.Text = "5"
                Me.ThirdLastLinkLabel.Tag = 5

                Me.MiddleLinkLabel.Text = "4"
                Me.MiddleLinkLabel.Tag = 4

                Me.ThirdLinkLabel.Text = "3"
                Me.ThirdLinkLabel.Tag = 3

                Me.SecondLinkLabel.Text = "2"
                Me.SecondLinkLabel.Tag = 2
            ElseIf _currentPage >= _maxPages - 4 Then 'this is for the other spectrum
                Me.SecondLastLinkLabel.Text = Convert.ToString(_maxPages - 1)
                Me.SecondLastLinkLabel.Tag = _maxPages - 1

                Me.ThirdLastLinkLabel.Text = Convert.ToString(_maxPages - 2)
                Me.ThirdLastLinkLabel.Tag = _maxPages - 2

                Me.MiddleLinkLabel.Text = Convert.ToString(_maxPages - 3)
                Me.MiddleLinkLabel.Tag = _maxPages - 3

                Me.ThirdLinkLabel.Text = Convert.ToString(_maxPages - 4)
                Me.ThirdLinkLabel.Tag = _maxPages - 4

                Me.SecondLinkLabel.Text = "..."
                Me.SecondLinkLabel.Tag = _maxPages - 5
            Else 'and this is for all other pages w/ more pages than 7
                Me.SetVisited(Me.MiddleLinkLabel)
                Me.MiddleLinkLabel.Text = Convert.ToString(_currentPage)
                Me.MiddleLinkLabel.Tag = _currentPage

                Me.ThirdLinkLabel.Text = Convert.ToString(_currentPage - 1)
                Me.ThirdLinkLabel.Tag = _currentPage - 1

                Me.ThirdLastLinkLabel.Text = Convert.ToString(_currentPage + 1)
                Me.ThirdLastLinkLabel.Tag = _currentPage + 1

                Me.SecondLinkLabel.Text = "..."
                Me.SecondLinkLabel.Tag = _currentPage - 2

                Me.SecondLastLinkLabel.Text = "..."
                Me.SecondLastLinkLabel.Tag = _currentPage + 2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks exactly one link as visited by identity. It is used where the clicked link is known to
    ''' be First or Last.
    ''' </summary>
    Private Sub SetVisited(ByVal target As LinkLabel)
        Me.FirstLinkLabel.LinkVisited = (target Is Me.FirstLinkLabel)
        Me.SecondLinkLabel.LinkVisited = (target Is Me.SecondLinkLabel)
        Me.ThirdLinkLabel.LinkVisited = (target Is Me.ThirdLinkLabel)
        Me.MiddleLinkLabel.LinkVisited = (target Is Me.MiddleLinkLabel)
        Me.ThirdLastLinkLabel.LinkVisited = (target Is Me.ThirdLastLinkLabel)
        Me.SecondLastLinkLabel.LinkVisited = (target Is Me.SecondLastLinkLabel)
        Me.LastLinkLabel.LinkVisited = (target Is Me.LastLinkLabel)
    End Sub

    ''' <summary>
    ''' Marks whichever links carry the given page number in their Tag. It must therefore run after
    ''' RefreshPageDisplay has relabelled them.
    ''' </summary>
    Private Sub SetVisited(ByVal target As Integer)
        Me.FirstLinkLabel.LinkVisited = (Convert.ToInt32(Me.FirstLinkLabel.Tag) = target)
        Me.SecondLinkLabel.LinkVisited = (Convert.ToInt32(Me.SecondLinkLabel.Tag) = target)
        Me.ThirdLinkLabel.LinkVisited = (Convert.ToInt32(Me.ThirdLinkLabel.Tag) = target)
        Me.MiddleLinkLabel.LinkVisited = (Convert.ToInt32(Me.MiddleLinkLabel.Tag) = target)
        Me.ThirdLastLinkLabel.LinkVisited = (Convert.ToInt32(Me.ThirdLastLinkLabel.Tag) = target)
        Me.SecondLastLinkLabel.LinkVisited = (Convert.ToInt32(Me.SecondLastLinkLabel.Tag) = target)
        Me.LastLinkLabel.LinkVisited = (Convert.ToInt32(Me.LastLinkLabel.Tag) = target)
    End Sub

    ''' <summary>
    ''' Validates the typed page number. Text that parses to an integer from 1 to _maxPages moves to
    ''' that page and returns True, while any other non-blank text clears the box and returns False.
    ''' The callers raise PageChanged only on True.
    ''' </summary>
    Public Function CheckExactPageText() As Boolean
        If Not String.IsNullOrEmpty(Me.ExactPageTextBox.Text.Trim()) Then
            Dim pageNumber As Int32
            If Int32.TryParse(Me.ExactPageTextBox.Text.Trim(), pageNumber) AndAlso pageNumber > 0 AndAlso pageNumber <= _maxPages Then
                Me.CurrentPage = pageNumber
                Me.SetVisited(_currentPage)
                Return True
            Else
                Me.ExactPageTextBox.Text = String.Empty
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Called first in RefreshPageDisplay so that labels hidden for a smaller page count reappear
    ''' before the layout decides again what to hide.
    ''' </summary>
    Private Sub SetAllLinkLabelVisibility(ByVal visible As Boolean)
        Me.FirstLinkLabel.Visible = visible
        Me.FirstLinkLabel.Show()
        Me.SecondLinkLabel.Visible = visible
        Me.SecondLinkLabel.Show()
        Me.ThirdLinkLabel.Visible = visible
        Me.ThirdLinkLabel.Show()
        Me.MiddleLinkLabel.Visible = visible
        Me.MiddleLinkLabel.Show()
        Me.ThirdLastLinkLabel.Visible = visible
        Me.ThirdLastLinkLabel.Show()
        Me.SecondLastLinkLabel.Visible = visible
        Me.SecondLastLinkLabel.Show()
        Me.LastLinkLabel.Visible = visible
        Me.LastLinkLabel.Show()
    End Sub

#End Region

#Region "Event Handlers"
    Private Sub LinkLabel_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) _
            Handles LastLinkLabel.LinkClicked, FirstLinkLabel.LinkClicked, SecondLastLinkLabel.LinkClicked, _
            ThirdLastLinkLabel.LinkClicked, MiddleLinkLabel.LinkClicked, ThirdLinkLabel.LinkClicked, _
            SecondLinkLabel.LinkClicked
        ' First and Last are tested by identity before the ellipsis check, so they go to 1 and
        ' _maxPages whatever their text. An ellipsis carries its target only in Tag, and every
        ' other visible link has a numeric Text equal to its page.
        Dim target As LinkLabel = CType(sender, LinkLabel)

        If target Is LastLinkLabel Then
            'user clicked last page
            Me.CurrentPage = _maxPages
            SetVisited(LastLinkLabel)
        ElseIf target Is FirstLinkLabel Then
            'user clicked first page
            Me.CurrentPage = 1
            SetVisited(FirstLinkLabel)
        ElseIf target.Text = "..." Then
            'user clicked one of the range controls
            Me.CurrentPage = Convert.ToInt32(target.Tag)
            SetVisited(_currentPage)
        Else
            'user clicked one of the remaining links
            Me.CurrentPage = Convert.ToInt32(target.Text)
            SetVisited(_currentPage)
        End If

        RaiseEvent PageChanged(Me)
    End Sub

    Private Sub NextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextButton.Click
        ' Stops at the last page, so no event fires when the user is already there.
        If Not _currentPage >= _maxPages Then
            Me.CurrentPage = _currentPage + 1
            SetVisited(_currentPage)
            RaiseEvent PageChanged(Me)
        End If
    End Sub

    Private Sub PrevButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrevButton.Click
        ' Stops at page 1, mirroring NextButton_Click.
        If Not _currentPage <= 1 Then
            Me.CurrentPage = _currentPage - 1
            SetVisited(_currentPage)
            RaiseEvent PageChanged(Me)
        End If
    End Sub

    Private Sub ExactPageTextBox_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles ExactPageTextBox.KeyUp
        ' Enter commits the typed page, and marking the key handled suppresses the beep.
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Return Then
            If Me.CheckExactPageText() Then
                RaiseEvent PageChanged(Me)
            End If
            e.Handled = True 'stops bing noise
        End If
    End Sub

    Private Sub ExactPageTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles ExactPageTextBox.KeyPress
        ' Filters characters as they are typed. Chr(48) to Chr(57) are the digits 0 to 9 and
        ' backspace is allowed; anything else is swallowed, so the box receives only digits.
        If e.KeyChar = Chr(Keys.Enter) Then
            'note we check for enter here because it looks like the key up even does not work
            'when the text box is first clicked - odd behavior - check may be redundant
            If Me.CheckExactPageText() Then
                RaiseEvent PageChanged(Me)
            End If
        ElseIf (e.KeyChar < Chr(48) OrElse e.KeyChar > Chr(57)) AndAlso _
               Not e.KeyChar = Chr(Keys.Back) Then
            'either not number and not backspace
            e.Handled = True
        End If
    End Sub

    Private Sub PageDisplayComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageDisplayComboBox.SelectedIndexChanged
        ' A real selection becomes the new page size. A cleared selection (index -1) is put back
        ' on the stored size, which re-enters this handler once the index changes. PageChanged
        ' fires in both branches so the host reloads with the new size.
        If Me.PageDisplayComboBox.SelectedIndex >= 0 Then 'ignore initialization; and only change
            'change page size to user selected combo value
            _pageSize = Convert.ToInt32(Me.PageDisplayComboBox.Items(Me.PageDisplayComboBox.SelectedIndex))
        Else
            'nothing selected so select the current page size in the combo list
            Me.PageDisplayComboBox.SelectedIndex = Me.PageDisplayComboBox.Items.IndexOf(Convert.ToString(_pageSize))
        End If

        ' Don't need to reset the page count here.  The page count will be reset
        ' in the MaxPages property, which is called in the parent form's grid
        ' data bind event.

        RaiseEvent PageChanged(Me)
    End Sub
#End Region

End Class
