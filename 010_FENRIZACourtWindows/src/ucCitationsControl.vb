' Hosts a case's citations next to a document image viewer: a ucCitations list fills
' pnlucCitations, and a ucImage viewer fills pnlImageControl. The viewer is built on first use
' from the case dockets that the citations point to. Load also runs from the Citation and
' Citations setters and from ReloadCitations; it rebuilds the list and subscribes to its add and
' delete events, so the viewer's image collection gains or loses the matching docket. SelectImages
' records the chosen ucCitation in CurrentucCitation, which the redaction, rubber band and mouse
' handlers later read. Errors in Load, SelectImages and the citation handlers are shown through
' CourtGlobal.ShowError rather than thrown.
Imports FENRIZA.Court.Business
Imports System.Collections
Imports FENRIZA.CourtControls
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.SharedRemoting

Public Class ucCitationsControl
    Inherits FENRIZABaseCollectionUC

    ''' <summary>
    ''' The base collection control receives the case's Citations. The case and the preselected
    ''' citation are stored for Load, which passes _citation on to the new ucCitations.
    ''' </summary>
    Public Sub New(ByVal pcCase As cCase, selected As cCitation)
        MyBase.New(pcCase.Citations)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mcCase = pcCase
        _citation = selected
    End Sub
#Region " ImageControl Related Changes "
    ''' <summary>
    ''' Built lazily by the ImageControl property and released by the Disposed handler. WithEvents
    ''' lets the Handles clauses below follow whichever instance is current.
    ''' </summary>
    Private WithEvents _ImageControl As ucImage = Nothing
#End Region


    ''' <summary>
    ''' Replaced on every Load; the previous instance is unhooked and disposed first.
    ''' </summary>
    Dim mucCitations As ucCitations = Nothing
    Dim mcCase As cCase = Nothing
    ''' <summary>
    ''' Set through CurrentucCitation by SelectImages. The redaction, rubber band and mouse handlers
    ''' read it and assume it is set.
    ''' </summary>
    Dim mcCurrentucCitation As ucCitation = Nothing
    Private WithEvents mucCasedockets As ucCaseDockets = Nothing

    Public Event LastImageOperation(ByVal sender As Object, ByVal e As LastImageOperationEventArgs)
    ''' <summary>
    ''' Passes on the viewer's original sender, so listeners see the viewer, not this control, as
    ''' the source.
    ''' </summary>
    Public Sub HandleLastImageOperation(ByVal sender As Object, ByVal e As LastImageOperationEventArgs) Handles _ImageControl.LastImageOperation
        RaiseEvent LastImageOperation(sender, e)
    End Sub

    Public Event ImageOperationsCompleted()
    Public Sub HandleImageOperationsCompleted() Handles _ImageControl.ImageOperationsCompleted
        RaiseEvent ImageOperationsCompleted()
    End Sub
    ''' <summary>
    ''' Needs CurrentucCitation to have been set by SelectImages. Assigning -1 before the saved row,
    ''' for example 3 then -1 then 3, means the final assignment moves from -1 rather than setting
    ''' the row the grid already has. Focus then returns to the grid.
    ''' </summary>
    Public Sub HandleRedactionFinished() Handles _ImageControl.FinishedRedaction
        ' get the current row
        Dim saveRow As Integer = CurrentucCitation.qagCitation.Row

        ' refresh the row
        CurrentucCitation.qagCitation.Row = -1
        CurrentucCitation.qagCitation.Row = saveRow
        CurrentucCitation.qagCitation.Focus()

    End Sub

    Private _citation As cCitation
    Public Property Citation As cCitation
        Get
            Return _citation
        End Get
        Set(ByVal Value As cCitation)
            ' With a citation row control already present, the new value goes straight to it.
            ' Before any selection, Load rebuilds the list around the new _citation instead.
            _citation = Value
            If Not CurrentucCitation Is Nothing Then
                CurrentucCitation.Citation = Value
            Else
                ucCitationsControl_Load(Me, System.EventArgs.Empty)
            End If
        End Set
    End Property

    Public ReadOnly Property ImageControl() As ucImage
        Get
            ' When the case's dockets have changed, the cached viewer is disposed and removed from
            ' the panel by its "ucImage" name, so the code below rebuilds it from the current
            ' citations.
            If mcCase.CaseDockets.CollectionChanged Then
                If pnlImageControl.Controls.ContainsKey("ucImage") Then
                    pnlImageControl.Controls.RemoveByKey("ucImage")
                End If
                If _ImageControl IsNot Nothing Then
                    _ImageControl.Dispose()
                End If
                _ImageControl = Nothing
            End If
            ' Keys join the docket's table name and ID with a bar. For example, if GetTableName
            ' returns tblCaseDocket, docket 42 gives "tblCaseDocket|42", the same form the add,
            ' remove and select methods build by hand.
            If _ImageControl Is Nothing Then
                Dim dictImageCollection As Collections.Specialized.ListDictionary = New Collections.Specialized.ListDictionary()
                For Each citation As cCitation In mcCase.Citations
                    ' Only citations with a CaseDocketID above zero that resolve to a docket of
                    ' this case add an image. ListDictionary.Add throws on a duplicate key, so a
                    ' docket shared by several citations is added only once.
                    If citation.CaseDocketID > 0 Then
                        Dim casedocket As cCaseDocket = mcCase.CaseDockets(citation.CaseDocketID)
                        If casedocket IsNot Nothing Then
                            Dim key As String = casedocket.GetTableName & "|" & casedocket.CaseDocketID.ToString
                            If Not dictImageCollection.Contains(key) Then
                                dictImageCollection.Add(key, casedocket)
                            End If
                        End If
                    End If
                Next

                ' The name "ucImage" is what the rebuild check above looks up. ReadOnly is copied
                ' from this control only at creation time.
                _ImageControl = New ucImage(dictImageCollection)
                _ImageControl.Name = "ucImage"
                pnlImageControl.Controls.Add(_ImageControl)
                _ImageControl.Dock = DockStyle.Fill
                _ImageControl.BringToFront()
                _ImageControl.RubberBandEnabled = True
                _ImageControl.ReadOnly = Me.ReadOnly
            End If
            Return _ImageControl
        End Get
    End Property

    Public Property CurrentucCitation() As ucCitation
        Get
            Return mcCurrentucCitation
        End Get
        Set(ByVal Value As ucCitation)
            mcCurrentucCitation = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the base's _ClassObject field but writes through the ClassObject property.
    ''' </summary>
    Public Property Citations() As cCitations
        Get
            Return Me._ClassObject
        End Get
        Set(ByVal Value As cCitations)
            Me.ClassObject = Value
            ' Load rebuilds the list from the value just assigned to ClassObject.
            ucCitationsControl_Load(Me, System.EventArgs.Empty)
        End Set
    End Property

    Public Sub ReloadCitations()
        ucCitationsControl_Load(Me, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Disposes the viewer this control created and drops its reference to the selected citation.
    ''' </summary>
    Private Sub ucCitationsControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If Not _ImageControl Is Nothing Then
            _ImageControl.Dispose()
        End If
        If Not _citation Is Nothing Then
            _citation = Nothing
        End If
    End Sub

    Private Sub ucCitationsControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Without a case nothing is built, and the panel keeps whatever it held.
            If Not mcCase Is Nothing Then
                ' Each Load replaces the list control and clears the panel, so the previous
                ' ucCitations is unhooked and disposed.
                If Not mucCitations Is Nothing Then
                    RemoveHandler mucCitations.CitationAdded, AddressOf AddCaseDocketToImageControl
                    RemoveHandler mucCitations.CitationDeleted, AddressOf RemoveCaseDocketFromImageControl
                    mucCitations.Dispose()
                End If
                mucCitations = New ucCitations(Citations, Me, _citation)
                mucCitations.Name = "ucCitations"
                pnlucCitations.Controls.Clear()
                pnlucCitations.Controls.Add(mucCitations)
                mucCitations.Dock = DockStyle.Fill
                mucCitations.BringToFront()

                ' Removing before adding ensures each handler is attached to the new list only
                ' once.
                RemoveHandler mucCitations.CitationAdded, AddressOf AddCaseDocketToImageControl
                AddHandler mucCitations.CitationAdded, AddressOf AddCaseDocketToImageControl
                RemoveHandler mucCitations.CitationDeleted, AddressOf RemoveCaseDocketFromImageControl
                AddHandler mucCitations.CitationDeleted, AddressOf RemoveCaseDocketFromImageControl

            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Reading ImageControl here may build the viewer first. Any failure in Add is shown rather
    ''' than passed to the list control.
    ''' </summary>
    Private Sub AddCaseDocketToImageControl(ByVal sender As Object, ByVal e As CitationAddedEventArgs)
        Try
            ImageControl.TheImageCollection.Add("tblCaseDocket|" & e.CaseDocket.CaseDocketID.ToString, e.CaseDocket)
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' The viewer entry is removed before the docket is marked deleted with Delete(False) and
    ''' saved. If the removal throws, the docket is neither deleted nor saved.
    ''' </summary>
    Private Sub RemoveCaseDocketFromImageControl(ByVal sender As Object, ByVal e As CitationDeletedEventArgs)
        Try
            ImageControl.TheImageCollection.Remove("tblCaseDocket|" & e.CitationCaseDocket.CaseDocketID.ToString)
            e.CitationCaseDocket.Delete(False)
            e.CitationCaseDocket.Save()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' The selection is recorded even when it, or its citation, is Nothing, and the method then
    ''' returns. Otherwise the viewer comes forward even when the citation has no docket.
    ''' </summary>
    Public Sub SelectImages(ByRef pucCitation As ucCitation)
        Try
            CurrentucCitation = pucCitation
            If CurrentucCitation Is Nothing OrElse CurrentucCitation.Citation Is Nothing Then
                Return
            End If

            ImageControl.BringToFront()
            ' A citation with a docket whose image is not yet in the collection triggers loading
            ' that docket by ID.
            If CurrentucCitation.Citation.CaseDocketID > 0 AndAlso Not ImageControl.TheImageCollection.Contains("tblCaseDocket|" & CurrentucCitation.Citation.CaseDocketID.ToString) Then
                ' A missing docket is loaded by ID into a fresh cCaseDocket and cached under the
                ' key checked above, so selecting the same citation again skips the load.
                Dim oCaseDocket As cCaseDocket = New cCaseDocket(Nothing, Nothing)
                oCaseDocket.Load(CurrentucCitation.Citation.CaseDocketID)
                ImageControl.TheImageCollection.Add("tblCaseDocket|" & CurrentucCitation.Citation.CaseDocketID.ToString, oCaseDocket)
            End If
            If CurrentucCitation.Citation.CaseDocketID > 0 Then
                ImageControl.SelectImage("tblCaseDocket", CurrentucCitation.Citation.CaseDocketID.ToString, 1, 1, False, 0)
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Public Sub FocusControl()

        Try
            ' Returns quietly when there is no current citation, no selected row (Row below 0) or
            ' a row without UserData. OrElse stops at the first true test, so Rows is never
            ' indexed with -1.
            If CurrentucCitation Is Nothing OrElse
                CurrentucCitation.qagCitation.Row < 0 OrElse
                CurrentucCitation.qagCitation.Rows(CurrentucCitation.qagCitation.Row).UserData Is Nothing Then Return

            Dim qagGridItem As PTGQAGrid.QAGridItemInfo = TryCast(CurrentucCitation.qagCitation.Rows(CurrentucCitation.qagCitation.Row).UserData, PTGQAGrid.QAGridItemInfo)
            Dim oCitationItem As cTemplateObject = qagGridItem.TemplateObject

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when both viewer points have an X above 0. It then saves the template object of
    ''' the current grid row and clears the rubber band.
    ''' </summary>
    Public Sub SetPointsInCurrentucCitation()
        Try
            Dim ptLeft = Me.ImageControl.Point1
            Dim ptRight = Me.ImageControl.Point2
            If ptLeft.X > 0 AndAlso ptRight.X > 0 Then
                ' CType throws if the row's UserData is not a QAGridItemInfo, and the Catch below
                ' shows that error. A row with no template object stops here without saving.
                Dim oCitationItem As cTemplateObject = CType(CurrentucCitation.qagCitation.rows(CurrentucCitation.qagCitation.Row).userdata, PTGQAGrid.QAGridItemInfo).TemplateObject
                If oCitationItem Is Nothing Then
                    Return
                End If

                oCitationItem.Save()
                ImageControl.IXView.Rubberband.Clear()
            End If
            ptLeft.X = 0
            ptRight.X = 0

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Maps the mouse coordinates to the ucCaseDocket child of mucCasedockets under them. It sends
    ''' the pnlChoose panel behind the viewer and selects that docket's image.
    ''' </summary>
    Private Sub GetControlAtPoint(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim ptMouse As System.Drawing.Point = New Point(e.X, e.Y)

            Dim ucDocket As ucCaseDocket = TryCast(mucCasedockets.GetChildAtPoint(ptMouse), ucCaseDocket)

            If Not ucDocket Is Nothing Then
                ' Needs CurrentucCitation to be set. The new docket ID changes the citation object
                ' only; nothing is saved here.
                CurrentucCitation.Citation.CaseDocketID = ucDocket.CaseDocket.CaseDocketID
            End If

            pnlImageControl.Controls("pnlChoose").SendToBack()

            ImageControl.SelectImage("tblCaseDocket", ucDocket.CaseDocket.CaseDocketID.ToString, 1, 1, False, 0)

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

End Class
