' Form that hosts a CivilTraffic.ImageViewer filling its client area. It opens either on a single
' cDocument or on a cDocuments set that starts at the first page. Both public constructors chain
' to the private one first, so the viewer exists before the title and documents are assigned. The
' remaining properties pass straight through to the viewer, reading False and ignoring writes if
' it is absent.
Imports FENRIZA.Court.Business

Public Class frmModalImageViewer

    Private _viewer As CivilTraffic.ImageViewer

    Private Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._viewer = New CivilTraffic.ImageViewer(AddressOf CourtGlobal.GetOverridePrompt)

        _viewer.Dock = DockStyle.Fill
        Me.Controls.Add(_viewer)

        'to display a Pop Out button in image viewer so user can back and forth between modal and non-modal mode
        _viewer.InPopOutMode = True

    End Sub

    Public Sub New(ByVal viewerTitle As String, _
                           ByVal document As cDocument)
        Me.New()
        Me.Text = viewerTitle
        _viewer.CurrentDocument = document
    End Sub

    Public Sub New(ByVal viewerTitle As String, _
                            ByVal documents As cDocuments)
        Me.New()
        Me.Text = viewerTitle
        _viewer.Documents = documents
        _viewer.FirstPage()
    End Sub

    ''' <summary>
    ''' Pop-out mode starts True from the private constructor, and callers can switch it off after
    ''' construction.
    ''' </summary>
    Public Property InPopOutMode() As Boolean
        Get
            If _viewer Is Nothing Then Return False Else Return _viewer.InPopOutMode
        End Get
        Set(ByVal value As Boolean)
            If Not _viewer Is Nothing Then _viewer.InPopOutMode = value
        End Set
    End Property

    Public Property ShowDeleteButtons() As Boolean
        Get
            If _viewer Is Nothing Then Return False Else Return _viewer.ShowDeleteButtons
        End Get
        Set(ByVal value As Boolean)
            If Not _viewer Is Nothing Then _viewer.ShowDeleteButtons = value
        End Set
    End Property

    Public Property AllPagesDeleted() As Boolean
        Get
            If _viewer Is Nothing Then Return False Else Return _viewer.AllPagesDeleted
        End Get
        Set(ByVal value As Boolean)
            If Not _viewer Is Nothing Then _viewer.AllPagesDeleted = value
        End Set
    End Property

End Class
