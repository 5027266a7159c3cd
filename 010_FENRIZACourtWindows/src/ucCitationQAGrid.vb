' Edits one citation through a question-and-answer grid and exposes it to callers through
' ICitationControl. The current citation is not held in a field: it is the first cCitation in the
' grid's SourceObjects list, so assigning Citation replaces that list and rebuilds the grid.
' Citation numbers typed into the grid reach ValidateCitationNumber through a delegate set in the
' constructor. That method asks ucCitationGrid how to proceed, then may create, save or swap the
' citation and raise CitationAdded or CitationChanged. Grid events complete year fields, blank
' placeholder text and move field focus, which raises HighlightField.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZA.Court.CourtControls
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

Public Class ucCitationQAGrid
    Implements ICitationControl

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Routes each citation number entered in the grid through this control's
        ' ValidateCitationNumber.
        QAGrid.SetValidateCitationDelegate(New FENRIZA.Court.CourtControls.ValidateCitationNumber(AddressOf ValidateCitationNumber))
    End Sub

    ''' <summary>
    ''' The charge that new citations are created from in ValidateCitationNumber; its ParentCase
    ''' also decides the grid's read-only state in RebuildQA.
    ''' </summary>
    Public Property CaseCharge() As FENRIZA.Court.Business.cCaseCharge _
    Implements FENRIZA.Court.Business.ICitationControl.CaseCharge
        Get
            Return _charge
        End Get
        Set(ByVal Value As FENRIZA.Court.Business.cCaseCharge)
            _charge = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only is updated only when both the charge and its parent case exist, otherwise the grid
    ''' keeps its previous setting. Defaults are applied after the rebuild and only for a new
    ''' record.
    ''' </summary>
    Public Sub RebuildQA()
        If CaseCharge IsNot Nothing AndAlso CaseCharge.ParentCase IsNot Nothing Then
            QAGrid.ReadOnly = CaseCharge.ParentCase.IsReadOnly
        End If
        QAGrid.RebuildQA(False)
        If Citation IsNot Nothing AndAlso Citation.NewRecord Then
            QAGrid.SetDefaults()
        End If
    End Sub

    ''' <summary>
    ''' Passed straight through to the grid; also copied onto citations created here and used to
    ''' pick the template's first highlight.
    ''' </summary>
    Public Property TemplateID() As Integer
        Get
            Return QAGrid.TemplateID
        End Get
        Set(ByVal value As Integer)
            QAGrid.TemplateID = value
        End Set
    End Property

    ''' <summary>
    ''' Set by the Citation setter whenever a non-null citation is replaced; CopyAvailable reports
    ''' whether it is set, and nothing here clears it.
    ''' </summary>
    Private _previousCitation As cCitation = Nothing
    Private _parentCase As FENRIZA.Court.Business.cCase = Nothing
    Private _charge As FENRIZA.Court.Business.cCaseCharge = Nothing

    ''' <summary>
    ''' Acts only when there is no citation or the trimmed entry differs from the stored number, so
    ''' with a stored "A123", typing " A123 " does nothing. Only the typed value is trimmed before
    ''' comparing.
    ''' </summary>
    Private Sub ValidateCitationNumber(ByVal pcitationnumber As String, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs)
        If Citation Is Nothing OrElse pcitationnumber.Trim <> Citation.CitationNumber Then
            Select Case ucCitationGrid.ValidateCitationNumber(Citation, pcitationnumber.Trim, ParentCase, CaseCharge)
                ' Cancels the edit and blanks the number on any existing citation.
                Case ucCitationGrid.CitationNumberValidationAnswer.Cancel
                    e.Cancel = True
                    If Me.Citation IsNot Nothing Then
                        Me.Citation.CitationNumber = String.Empty
                    End If
                Case ucCitationGrid.CitationNumberValidationAnswer.ChangeInOtherCase
                    RaiseEvent CitationChanged(Citation, EventArgs.Empty)
                ' A citation is created only when none exists. Assigning Citation already clears
                ' SourceObjects and adds it, so the Contains check prevents a second copy. The
                ' number is stored untrimmed, and CitationAdded is raised even when a citation
                ' already existed.
                Case ucCitationGrid.CitationNumberValidationAnswer.Add_NoCopy
                    If Citation Is Nothing Then
                        Citation = CaseCharge.CreateCitationForCharge
                        Citation.TemplateID = Me.TemplateID

                        ' Citation number is saved properly based upon if dealing with SIM
                        Citation.CitationNumber = pcitationnumber
                        ' A highlight is set only for a positive TemplateID whose template has at
                        ' least one highlight, and the first one is taken.
                        If Me.TemplateID > 0 AndAlso CourtGlobal.Globals.Templates(Me.TemplateID).TemplateHighlights.Count > 0 Then
                            Citation.TemplateHighlightID = CourtGlobal.Globals.Templates(Me.TemplateID).TemplateHighlights.Items(0).TemplateHighlightID
                        End If

                        Citation.Save()
                        If Not QAGrid.SourceObjects.Contains(Citation) Then QAGrid.SourceObjects.Add(Citation)
                    End If
                    RaiseEvent CitationAdded(Citation, EventArgs.Empty)
                ' Creates a citation the same way as Add_NoCopy when none exists. It then assigns
                ' the number again, also to an existing citation, and raises CitationChanged
                ' instead of CitationAdded.
                Case ucCitationGrid.CitationNumberValidationAnswer.CopyPreviousValues, ucCitationGrid.CitationNumberValidationAnswer.Add_CopyNumber
                    If Citation Is Nothing Then
                        Citation = CaseCharge.CreateCitationForCharge
                        Citation.TemplateID = Me.TemplateID

                        ' Citation number is saved properly based upon if dealing with SIM
                        Citation.CitationNumber = pcitationnumber
                        If Me.TemplateID > 0 AndAlso CourtGlobal.Globals.Templates(Me.TemplateID).TemplateHighlights.Count > 0 Then
                            Citation.TemplateHighlightID = CourtGlobal.Globals.Templates(Me.TemplateID).TemplateHighlights.Items(0).TemplateHighlightID
                        End If

                        Citation.Save()
                        If Not QAGrid.SourceObjects.Contains(Citation) Then QAGrid.SourceObjects.Add(Citation)
                    End If
                    If Citation IsNot Nothing Then
                        Citation.CitationNumber = pcitationnumber
                        RaiseEvent CitationChanged(Citation, EventArgs.Empty)
                    End If
                Case ucCitationGrid.CitationNumberValidationAnswer.Add_CopyAll
                    ' The current citation is kept so it can be put back after all citations are
                    ' removed; non-citation source objects are left in place.
                    Dim usedCitation = Citation

                    'Cancel out any action that's going on right now, set the Citation number back to what it was
                    e.Cancel = True

                    'Remove any other citations from the QA Grid
                    For index = QAGrid.SourceObjects.Count - 1 To 0 Step -1
                        ' Walking the list from the end keeps RemoveAt from shifting items that
                        ' have not been checked yet.
                        If TypeOf (QAGrid.SourceObjects.Item(index)) Is cCitation Then
                            QAGrid.SourceObjects.RemoveAt(index)
                        End If
                    Next

                    'Add the citation to the QA Grid
                    QAGrid.SourceObjects.Add(usedCitation)

                    ' Citation is read again here and resolves to the re-added citation, because
                    ' it is now the first cCitation in the list.
                    RaiseEvent CitationChanged(Citation, EventArgs.Empty)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Skips disposed grids, the no-citation state and the fixed header rows. Only tblCitation year
    ''' fields are handled. Column 1 holds the value, and when CompleteYear accepts it, TheYear is
    ''' written back to the cell and stored on the citation as an integer.
    ''' </summary>
    Private Sub QAGrid_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles QAGrid.AfterEdit
        If QAGrid.IsDisposed OrElse QAGrid.Disposing OrElse Citation Is Nothing OrElse QAGrid.Row < QAGrid.Rows.Fixed Then
            Exit Sub
        End If

        Dim rowData As PTGQAGrid.QAGridItemInfo = TryCast(QAGrid.Rows.Item(QAGrid.Row).UserData, PTGQAGrid.QAGridItemInfo)
        If rowData IsNot Nothing AndAlso rowData.FieldDefault IsNot Nothing AndAlso rowData.FieldDefault.FieldTableName = "tblCitation" Then
            Select Case rowData.FieldDefault.FieldName
                Case "VehicleYear", "VehicleTagExpirationYear"
                    Dim TheYear As String = StringFromObject(QAGrid.Rows.Item(QAGrid.Row)(1)).Trim
                    If (ucCitationGrid.CompleteYear(TheYear) = True) Then
                        QAGrid.Rows.Item(QAGrid.Row)(1) = TheYear
                        Citation.FieldByName(rowData.FieldName) = Convert.ToInt32(TheYear)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' With no citation, a value cell can show text beginning "{ClassObject for", so it is blanked;
    ''' the bounds check protects the row lookup.
    ''' </summary>
    Private Sub QAGrid_AfterRefreshRow(ByVal sender As Object, ByVal index As Integer) Handles QAGrid.AfterRefreshRow
        If QAGrid.IsDisposed OrElse QAGrid.Disposing OrElse index < 0 OrElse index > QAGrid.Rows.Count - 1 Then
            Exit Sub
        End If

        Dim row As C1.Win.C1FlexGrid.Row = QAGrid.Rows.Item(index)
        If Me.Citation Is Nothing AndAlso StringFromObject(row.Item(1)).StartsWith("{ClassObject for") Then
            row.Item(1) = ""
        End If
    End Sub

    ''' <summary>
    ''' Moving the grid cursor to a field row calls FocusField, which ends by raising HighlightField
    ''' for that field.
    ''' </summary>
    Private Sub QAGrid_AfterRowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles QAGrid.AfterRowColChange
        If Me.IsDisposed OrElse Me.Disposing OrElse QAGrid.Row < 0 Then
            Exit Sub
        End If
        Dim rowData As PTGQAGrid.QAGridItemInfo = TryCast(QAGrid.Rows.Item(QAGrid.Row).UserData, PTGQAGrid.QAGridItemInfo)
        If rowData IsNot Nothing Then
            FocusField(rowData.FieldName)
        End If
        rowData = Nothing
    End Sub

    ''' <summary>
    ''' Events required by ICitationControl; CopyFromPrevious is declared but never raised here.
    ''' </summary>
    Public Event CitationChanged(ByVal citation As FENRIZA.Court.Business.cCitation, ByVal sender As System.EventArgs) Implements FENRIZA.Court.Business.ICitationControl.CitationChanged
    Public Event CopyFromPrevious(ByVal citation As FENRIZA.Court.Business.cCitation) Implements FENRIZA.Court.Business.ICitationControl.CopyFromPrevious
    Public Event HighlightField(ByVal pField As String, ByVal sender As System.EventArgs) Implements FENRIZA.Court.Business.ICitationControl.HighlightField
    Public Event CitationAdded(ByVal citation As FENRIZA.Court.Business.cCitation, ByVal sender As System.EventArgs) Implements FENRIZA.Court.Business.ICitationControl.CitationAdded

    Public Sub BringToFront() Implements FENRIZA.Court.Business.ICitationControl.BringToFront
        MyBase.BringToFront()
    End Sub

    ''' <summary>
    ''' The getter returns the first cCitation in SourceObjects, or Nothing when there is none. The
    ''' setter ignores the same instance. Otherwise it saves the outgoing citation and remembers it
    ''' as previous, clears every source object and adds the new value. It then takes ParentCase
    ''' from the new citation and rebuilds.
    ''' </summary>
    Public Property Citation() As FENRIZA.Court.Business.cCitation Implements FENRIZA.Court.Business.ICitationControl.Citation
        Get
            For Each item As FENRIZABaseClassItem In SourceObjects
                If TypeOf (item) Is cCitation Then
                    Return DirectCast(item, cCitation)
                End If
            Next
            Return Nothing
        End Get
        Set(ByVal Value As FENRIZA.Court.Business.cCitation)
            If Value Is Citation Then
                Exit Property
            End If
            If Citation IsNot Nothing Then
                Citation.Save()
                _previousCitation = Citation
            End If
            SourceObjects.Clear()
            SourceObjects.Add(Value)
            If Citation IsNot Nothing Then
                ParentCase = Citation.ParentCase
            End If
            RebuildQA()
        End Set
    End Property

    ''' <summary>
    ''' True once any citation has been replaced through the Citation setter; assigned values are
    ''' ignored.
    ''' </summary>
    Public Property CopyAvailable() As Boolean Implements FENRIZA.Court.Business.ICitationControl.CopyAvailable
        Get
            Return _previousCitation IsNot Nothing
        End Get
        Set(ByVal value As Boolean)
            'do nothing
        End Set
    End Property

    ''' <summary>
    ''' Runs the protected Dispose(True) and suppresses finalization so the control can be released
    ''' through the interface.
    ''' </summary>
    Public Overloads Sub Dispose() Implements FENRIZA.Court.Business.ICitationControl.Dispose
        MyBase.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Shadows the base property only so the interface member maps onto the control's own Enabled
    ''' state.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean Implements FENRIZA.Court.Business.ICitationControl.Enabled
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Enabled = Value
        End Set
    End Property

    Public Shadows Sub Focus() Implements FENRIZA.Court.Business.ICitationControl.Focus
        QAGrid.Focus()
    End Sub

    ''' <summary>
    ''' A row is selected only when the search returns above 0, otherwise the cursor stays put.
    ''' Column 1 is the value column. HighlightField then receives "table.field" from the row's
    ''' template object, for example "tblCitation.VehicleYear".
    ''' </summary>
    Public Sub FocusField(ByVal pFieldName As String) Implements FENRIZA.Court.Business.ICitationControl.FocusField
        Focus()
        Dim row As Integer = QAGrid.FindRowByObjectFieldName(Citation, pFieldName)
        If row > 0 Then
            QAGrid.Row = row
            QAGrid.Col = 1
            Dim rowData As PTGQAGrid.QAGridItemInfo = TryCast(QAGrid.Rows.Item(QAGrid.Row).UserData, PTGQAGrid.QAGridItemInfo)
            If rowData IsNot Nothing Then
                Dim fieldString As String
                fieldString = String.Format("{0}.{1}", rowData.TemplateObject.FieldTableName, rowData.TemplateObject.FieldName)
                RaiseEvent HighlightField(fieldString, EventArgs.Empty)
                rowData = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' RebuildQA already applies defaults to a new record, so a new citation gets SetDefaults twice
    ''' here.
    ''' </summary>
    Public Sub Populate() Implements FENRIZA.Court.Business.ICitationControl.Populate
        RebuildQA()
        If Citation IsNot Nothing AndAlso Citation.NewRecord Then
            QAGrid.SetDefaults()
        End If
    End Sub

    ''' <summary>
    ''' Saves only when a citation is present.
    ''' </summary>
    Public Function SaveCitation() As Boolean Implements FENRIZA.Court.Business.ICitationControl.SaveCitation
        If Citation IsNot Nothing Then
            Citation.Save()
        End If
    End Function

    ''' <summary>
    ''' Kept separately from CaseCharge.ParentCase; the Citation setter refreshes it from the new
    ''' citation, and it is passed to citation number validation.
    ''' </summary>
    Public Property ParentCase() As FENRIZA.Court.Business.cCase Implements FENRIZA.Court.Business.ICitationControl.ParentCase
        Get
            Return _parentCase
        End Get
        Set(ByVal Value As FENRIZA.Court.Business.cCase)
            _parentCase = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the grid's own list, so adding or removing items changes what Citation returns.
    ''' </summary>
    Public ReadOnly Property SourceObjects() As System.Collections.ArrayList
        Get
            Return QAGrid.SourceObjects
        End Get
    End Property

End Class
