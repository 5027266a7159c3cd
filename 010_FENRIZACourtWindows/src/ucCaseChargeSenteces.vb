' Shows the sentences recorded on one case charge in a grid and hosts a sentencing detail control
' beside it, chosen by the court's presentation settings. Assigning CaseCharge drives everything:
' SetupDisplay resolves the court type, picks a format name, swaps the hosted control, then
' reloads the grid and selects its first data row. Each grid row carries its sentence object in
' UserData. Selecting a row passes that sentence to the hosted control.
Partial Public Class ucCaseChargeSenteces
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    Private _charge As Business.cCaseCharge = Nothing
    Private _chargeSentence As Business.cCaseChargeSentence
    ''' <summary>
    ''' Zero means not supplied, so SetupDisplay falls back to the parent case's court and case
    ''' types.
    ''' </summary>
    Private _courtTypeID As Integer = 0
    Private _caseTypeID As Integer = 0

    Private _sentenceControl As ISentencing = Nothing

    Public Sub New(pcasecharge As Business.cCaseCharge, _
                                Optional ByVal pcourtTypeID As Integer = 0, _
                                Optional ByVal pcaseTypeID As Integer = 0, _
                                        Optional isReadOnly As Boolean = False)

        MyBase.New(pcasecharge)

        InitializeComponent()

        ' ReadOnly must be set before CaseCharge, because assigning CaseCharge runs SetupDisplay,
        ' which passes ReadOnly on to the new sentencing control.
        Me.ReadOnly = isReadOnly

        _courtTypeID = pcourtTypeID
        _caseTypeID = pcaseTypeID
        Me.CaseCharge = pcasecharge

    End Sub

    Public Property CaseCharge() As Business.cCaseCharge
        Get
            Return _charge
        End Get
        Set(ByVal value As Business.cCaseCharge)
            _charge = value
            SetupDisplay()
        End Set
    End Property

    Public ReadOnly Property ActiveCaseChargeSentence() As FENRIZA.Court.Business.cCaseChargeSentence
        Get
            Return _chargeSentence
        End Get
    End Property


    Private Sub SetupDisplay()
        Dim courtTypeID As Integer = _courtTypeID
        Dim caseTypeID As Integer = _caseTypeID
        ' The fallback happens only when the court type is zero, and then both IDs are replaced
        ' together from the parent case.
        If courtTypeID = 0 AndAlso Me.CaseCharge.ParentCase IsNot Nothing Then
            courtTypeID = Me.CaseCharge.ParentCase.CourtTypeID
            caseTypeID = Me.CaseCharge.ParentCase.CaseTypeID
        End If

        ' Used when the court type is not found or has no presentation for this case.
        Dim sentenceControlToUse As String = "Criminal"
        Dim courtChargeDetailsFormat As String = ""

        Dim courtType As Business.cCourtType = CourtGlobal.Globals.CourtTypes.GetByCourtTypeID(courtTypeID)
        If courtType IsNot Nothing Then
            Dim courtPresentation As Business.cCourtTypePresentation = courtType.Presentation(CaseCharge.ParentCase)
            If courtPresentation IsNot Nothing Then
                sentenceControlToUse = courtPresentation.SentencingFormat
                courtChargeDetailsFormat = courtPresentation.ChargeDetailsFormat
            End If
        End If

        ' A nonblank charge-details format wins over the sentencing format, e.g. SentencingFormat
        ' "A" with ChargeDetailsFormat "B" yields "B", while "  " leaves "A".
        If courtChargeDetailsFormat.Trim.Length > 0 Then
            'then over ride the sentenceControlToUse with this controlformat property
            sentenceControlToUse = courtChargeDetailsFormat
        End If

        ' Removing and disposing the previous control keeps repeated CaseCharge assignments from
        ' stacking controls in the panel.
        If Me._sentenceControl IsNot Nothing Then
            Dim oldControl As Control = CType(CObj(Me._sentenceControl), Control)
            Me.pnlSentenceControl.Controls.Remove(oldControl)
            oldControl.Dispose()
        End If

        Me._sentenceControl = ControlService.GetSentencingControl(sentenceControlToUse, Me._charge)
        If Me._sentenceControl IsNot Nothing Then
            Me._sentenceControl.SetReadOnlyForProvisions(Me.ReadOnly)
            Me._sentenceControl.Dock = DockStyle.Fill
            Me.pnlSentenceControl.Controls.Add(CType(CObj(Me._sentenceControl), Control))
            ' Raising it in z-order lets the Fill-docked control take the panel space ahead of any
            ' other children.
            CType(CObj(Me._sentenceControl), Control).BringToFront()
        End If

        LoadFG()
        ' Clearing the selection first makes the following assignment register as a row change
        ' even when the same index was selected before. With one fixed row and three sentences,
        ' Count is 4, so Row becomes 1, the highest-ID sentence.
        Me.fg.Row = -1
        If Me.fg.Rows.Count > Me.fg.Rows.Fixed Then
            Me.fg.Row = Me.fg.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' Only drops references; the hosted control stays in the panel and is not disposed here.
    ''' </summary>
    Public Sub ClearControl()
        _charge = Nothing
        _sentenceControl = Nothing
    End Sub

    Private Function Bugoff() As Boolean
        Return fg.IsDisposed OrElse fg.Disposing
    End Function

    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        ' Only data rows count as valid: from Fixed through Count - 1. A disposed grid makes every
        ' index invalid.
        Return Bugoff() OrElse index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1

    End Function

    Private Sub ClearFG()
        If Bugoff() Then
            Exit Sub
        End If

        ' UserData is cleared on every row, fixed ones included, before the data rows are cut off.
        For iRow As Integer = 0 To fg.Rows.Count - 1
            fg.Rows(iRow).UserData = Nothing
        Next iRow

        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    Private Sub LoadFG()

        If Bugoff() Then
            Exit Sub
        End If

        ClearFG()

        If Me.CaseCharge Is Nothing Then
            Exit Sub
        End If

        ' Sorting reorders the charge's own collection, so the grid lists the highest sentence ID
        ' first.
        CaseCharge.CaseChargeSentences.Sort("CaseChargeSentenceID DESC")
        Dim row As C1.Win.C1FlexGrid.Row = Nothing

        For Each item As Business.cCaseChargeSentence In CaseCharge.CaseChargeSentences
            row = fg.Rows.Add
            row.UserData = item
            RefreshRow(row.Index)
        Next item

        row = Nothing
    End Sub

    ''' <summary>
    ''' RefreshRow writes columns 0 to 4 by number, in this same order.
    ''' </summary>
    Private Enum ecol
        Imposed
        Effective
        Status
        Action
        ActionDate
    End Enum

    Private Sub RefreshRow(ByVal index As Integer)
        If IndexOutOfRange(index) Then
            Exit Sub
        End If

        With fg.Rows(index)
            Dim Item As Business.cCaseChargeSentence = TryCast(.UserData, FENRIZA.Court.Business.cCaseChargeSentence)

            If Item Is Nothing Then
                Exit Sub
            End If

            ' Nothing here is the default Date, so unset dates leave the cell empty instead of
            ' showing that default.
            If Item.SentenceImposedDate > Nothing Then
                .Item(0) = Item.SentenceImposedDate.ToShortDateString
            Else
                .Item(0) = Nothing
            End If

            If Item.SentenceEffectiveDate > Nothing Then
                .Item(1) = Item.SentenceEffectiveDate.ToShortDateString
            Else
                .Item(1) = Nothing
            End If

            .Item(2) = Item.SentencestatusDescription

            .Item(3) = Item.SentenceAction

            If Item.SentenceActionDate > Nothing Then
                .Item(4) = Item.SentenceActionDate.ToShortDateString
            Else
                .Item(4) = Nothing
            End If
        End With
    End Sub

    Private Sub fg_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange
        ' Header rows and a disposed grid are ignored, so only data-row selections reach the
        ' hosted control.
        If (IndexOutOfRange(e.NewRange.r1)) Then
            Exit Sub
        End If

        _chargeSentence = TryCast(fg.Rows(e.NewRange.r1).UserData, FENRIZA.Court.Business.cCaseChargeSentence)
        _sentenceControl.CaseChargeSentence = Me._chargeSentence
        _sentenceControl.HideCourtCostAndFees = True
        Me.DispositionFenrizaClassAssigner.ReloadAll()

    End Sub
End Class
