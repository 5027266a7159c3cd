' Lists a party's images in a grid, one row per image showing its case number and create date, and
' shows the selected image in a child image control docked in the second panel of a split
' container. Assigning CurrentParty drives everything: it hands the party to the child control,
' clears and reloads the grid, then selects the first data row so the row-change handler passes
' that row's image to the child. When the party has no images and the control was opened from a
' case, a blank image for that party and case goes to the child instead. When the child raises
' AddNewPartyImage, the image joins the party's collection and the party is reassigned to rebuild
' the grid.
#Region "Namespace References"

Imports FENRIZA.Court
Imports FENRIZA.Court.Business

#End Region

Public Class ucPartyImages


#Region "Constructors"

    ''' <summary>
    '''   Default Contructor
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    '''   Constructor for a party
    ''' </summary>
    Public Sub New(ByVal party As cParty, Optional ByVal popenedFromCaseID As Integer = 0)

        ' Runs InitializeComponent first, so the grid and split container exist before assigning
        ' CurrentParty triggers SetupDisplay.
        Me.New()
        ' Must be set before CurrentParty, because SetupDisplay reads it to decide whether to
        ' create a blank image.
        Me.OpenedFromCaseID = popenedFromCaseID
        Me.CurrentParty = party
        ' turn on/off add/remove toolbar
        Me.ShowAddRemoveTools = False 'Set to False to disable Add/Remove
    End Sub 'New

#End Region

#Region "Properties & Member Variables"

    Private _party As cParty = Nothing
    Private _loading As Boolean = True
    Private _current As cPartyImage = Nothing
    Private _loadingFG As Boolean = False
    Private _loadingFGDoc As Boolean = False
    Private Enum fgCol
        CaseNumber = 0
        CaseCharge = 1
        CreateDate = 2
    End Enum
    Private _doc As cDocument = Nothing
    Private _showaddremove As Boolean = False
    Private WithEvents _ucpartyimage As ucPartyImage = Nothing





    Private _openedFromCaseID As Integer = 0
    Public Property OpenedFromCaseID() As Integer
        Get
            Return _openedFromCaseID
        End Get
        Set(ByVal value As Integer)
            _openedFromCaseID = value
        End Set
    End Property
    ''' <summary>
    ''' Creates the child control on first access, fills Panel2 with it and brings it to front.
    ''' Later accesses return the same instance, which is also the WithEvents field whose
    ''' AddNewPartyImage event is handled below.
    ''' </summary>
    Private ReadOnly Property PartyImageControl() As ucPartyImage
        Get
            If (_ucpartyimage Is Nothing) Then
                _ucpartyimage = New ucPartyImage
                _ucpartyimage.Dock = DockStyle.Fill
                Me.scImages.Panel2.Controls.Add(_ucpartyimage)
                _ucpartyimage.BringToFront()
            End If
            Return _ucpartyimage
        End Get
    End Property
    Public Property ShowAddRemoveTools() As Boolean
        Get
            Return _showaddremove
        End Get
        Set(ByVal value As Boolean)
            _showaddremove = value
            ' Forwards the setting to the child control, creating it if it does not exist yet.
            Me.PartyImageControl.ShowAddRemoveTools = _showaddremove

        End Set
    End Property

    Public Property CurrentParty() As cParty
        Get
            Return _party
        End Get
        Set(ByVal Value As cParty)

            _party = Value
            ' Every assignment, even of the same party, rebuilds the display, and
            ' HandleAddNewPartyImage relies on this.
            SetupDisplay()


        End Set
    End Property

#End Region

#Region "Form Events"


    ''' <summary>
    ''' Form Loaded.
    ''' </summary>
    Private Sub ucPartyImages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        _loading = True
        _loading = False

    End Sub 'ucPartyImage_Load

#End Region

#Region " Grid Methods & Events"

    Private Sub SetupDisplay()

        '_ucpartyimage is for the main (top) same control but to hold the party images for this case
        Me.PartyImageControl.Party = Me.CurrentParty
        Me.ClearFG()
        Me.LoadFG()

        ' Clearing the row first makes selecting the first data row a change that raises
        ' AfterRowColChange. For example, with one fixed row and three images, Row becomes 1 and
        ' that image is shown.
        Me.fg.Row = -1
        If (Me.fg.Rows.Count > Me.fg.Rows.Fixed) Then
            Me.fg.Row = Me.fg.Rows.Fixed
        Else
            ' Reached only when the grid has no data rows.
            If (Me.OpenedFromCaseID > 0) Then
                'If there are no images (new), then create an image object to see the add/remove toolbar buttons
                _current = New cPartyImage(CourtGlobal.Database, CourtGlobal.Globals)
                _current.PartyID = Me.CurrentParty.PartyID
                _current.CaseID = Me.OpenedFromCaseID
                Me.PartyImageControl.CurrentPartyImage = _current
            End If
        End If

    End Sub

#Region "Grid Functions"

    ''' <summary>
    ''' Exits early if the grid is being disposed or there is no party. Errors are shown rather than
    ''' rethrown, and Finally resets the flag even on an early exit.
    ''' </summary>
    Private Sub LoadFG()

        Try
            _loadingFG = True


            '*** grid exception
            If Me.BugoffFG() Then Exit Sub


            '*** null check
            If Me.CurrentParty Is Nothing Then Exit Sub


            'local vars
            Dim row As C1.Win.C1FlexGrid.Row = Nothing


            'add and load the grid
            For Each pi As cPartyImage In Me.CurrentParty.PartyImages


                row = Me.fg.Rows.Add()
                row.UserData = pi


                Me.RefreshRowFG(row.Index)


            Next pi


        Catch ex As Exception
            '*** catch and display
            CourtGlobal.ShowError(ex, "")


        Finally

            _loadingFG = False

        End Try


    End Sub


    Private Function BugoffFG() As Boolean
        Return (Me.fg.IsDisposed OrElse Me.fg.Disposing)
    End Function


    Private Function IndexOutOfRangeFG(ByVal index As Integer) As Boolean

        ' Valid indexes are the data rows only. For example, with one fixed row and a count of 4,
        ' only indexes 1 to 3 pass.
        Return (Me.BugoffFG OrElse index < Me.fg.Rows.Fixed OrElse index > Me.fg.Rows.Count - 1)

    End Function


    Private Sub ClearFG()

        If (Not Me.fg Is Nothing) AndAlso _
          (Not Me.fg.Rows Is Nothing) AndAlso _
          (Not Me.BugoffFG) Then

            ' Drops the image references before truncating, so only the fixed header rows remain.
            For Each row As C1.Win.C1FlexGrid.Row In Me.fg.Rows
                row.UserData = Nothing
            Next

            Me.fg.Rows.Count = Me.fg.Rows.Fixed

        End If

    End Sub


    Private Sub RefreshRowFG(ByVal index As Integer)

        If (Me.IndexOutOfRangeFG(index)) Then Exit Sub

        Dim row As C1.Win.C1FlexGrid.Row = Me.fg.Rows(index)
        Dim pi As cPartyImage = TryCast(row.UserData, cPartyImage)

        If (Not pi Is Nothing) Then

            ' The grid shows the case number looked up from the image's CaseID, not the ID itself.
            row.Item(CInt(fgCol.CaseNumber)) = cCase.CaseNumberFromCaseID(pi.CaseID)
            row.Item(CInt(fgCol.CreateDate)) = pi.CreateDate

        End If

        pi = Nothing
        row = Nothing

    End Sub

    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange

        If (Me.IndexOutOfRangeFG(e.NewRange.r1)) OrElse _loadingFGDoc Then Exit Sub

        ' TryCast yields Nothing for a row that holds no image, which passes Nothing to the child.
        Me.PartyImageControl.CurrentPartyImage = TryCast(Me.fg.Rows(e.NewRange.r1).UserData, cPartyImage)

    End Sub


#End Region


    Private Sub ClearControl()

        Me.ClearFG()

        '*** vars
        _party = Nothing


    End Sub


    Public Sub HandleAddNewPartyImage(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ucpartyimage.AddNewPartyImage
        'Add the new image to the party if it is not there yet, then refresh the display.
        If Not (Me.CurrentParty.PartyImages.Contains((TryCast(sender, cPartyImage).PartyImageID))) Then
            Me.CurrentParty.PartyImages.Add(TryCast(sender, cPartyImage))
        End If
        ' Reassigning the same party reruns SetupDisplay, so the grid reloads with the new image.
        Me.CurrentParty = Me._party
    End Sub

#End Region

End Class 'ucPartyImages
