' A user control that displays one case charge: its count, summary, court action taken, final
' plea, outstanding fee total and docket text. Setting CaseCharge clears every field and refills
' it from the charge. The action-taken and plea codes are shown as "code - description" using a
' lookup list for the parent case's court type, or the generic list when that one is empty.
' Disposal clears the fields and drops the charge reference.
Imports FENRIZA.Court.Business

Public Class ucSummaryCaseChargeItem
    Inherits System.Windows.Forms.UserControl

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private WithEvents _casecharge As Business.cCaseCharge = Nothing
    ''' <summary>
    ''' Each assignment redraws the control at once, so assigning Nothing leaves every field blank.
    ''' </summary>
    Public Property CaseCharge() As FENRIZA.Court.Business.cCaseCharge
        Get
            Return _casecharge
        End Get
        Set(ByVal Value As FENRIZA.Court.Business.cCaseCharge)
            _casecharge = Value
            SetupDisplay()
        End Set
    End Property

    Private Sub SetupDisplay()

        ''Called by the Case Charge setproperty routine to initialize the control
        ''for a specific category

        ClearData()
        ' ClearData runs before this check, so a Nothing charge never leaves values from the
        ' previous charge on screen.
        If _casecharge Is Nothing Then Exit Sub

        lblCount.Text = _casecharge.ProsecutorSequenceNumber.ToString
        lblChargeSummary.Text = _casecharge.SummaryDescription
        ' The raw trimmed code is shown first and is replaced only when a parent case exists and a
        ' matching lookup entry is found.
        lblCourtActionTaken.Text = _casecharge.CourtActionTaken.Trim
        If _casecharge.CourtActionTaken.Trim.Length > 0 Then
            ''get the proper courttype action taken descripitons
            If Not _casecharge.ParentCase Is Nothing Then
                Dim atl As Business.cLookups = Nothing
                ' The list name is "CourtActionTaken" plus the court type code, so type "X" reads
                ' "CourtActionTakenX"; the generic list is the fallback.
                atl = CourtGlobals.Globals.Lookups.GetLookups("CourtActionTaken" & _casecharge.ParentCase.CourtTypeCode, "", "")
                If atl.Count = 0 Then
                    atl = CourtGlobals.Globals.Lookups.GetLookups("CourtActionTaken", "", "")
                End If

                ' Codes are compared case-insensitively, and the first match wins.
                Dim at As Business.cLookup = (From x As Business.cLookup In atl Where String.Compare(x.Code, _casecharge.CourtActionTaken, True) = 0 Select x).FirstOrDefault

                If Not at Is Nothing Then
                    lblCourtActionTaken.Text = at.Code & " - " & at.Description
                End If
                atl.Dispose()
                atl = Nothing
            End If
        End If

        lblPlea.Text = _casecharge.CourtFinalPlea.Trim
        If _casecharge.CourtFinalPlea.Trim.Length > 0 Then
            ''get the proper courttype pleas descripitons
            If Not _casecharge.ParentCase Is Nothing Then

                Dim pl As Business.cLookups = Nothing
                ' Plea codes use the same court-type-then-generic lookup as the action taken.
                pl = CourtGlobals.Globals.Lookups.GetLookups("CourtFinalPlea" & _casecharge.ParentCase.CourtTypeCode, "", "")
                If pl.Count = 0 Then
                    pl = CourtGlobals.Globals.Lookups.GetLookups("CourtFinalPlea", "", "")
                End If
                Dim p As Business.cLookup = (From x As Business.cLookup In pl Where String.Compare(x.Code, _casecharge.CourtFinalPlea, True) = 0 Select x).FirstOrDefault

                If Not p Is Nothing Then
                    lblPlea.Text = p.Code & " - " & p.Description
                End If
                pl.Dispose()
                pl = Nothing
            End If
        End If
        If Not _casecharge.ParentCase Is Nothing Then
            ' Sums AmountOutstanding over the parent case's fees tied to this charge's ID; amounts
            ' 12.5 and 7.5 give "20.00". Without a parent case this label stays blank.
            lblFeeTotal.Text = (From x As Business.cCaseFee In _casecharge.ParentCase.CaseFees Where x.CaseChargeID = _casecharge.ID Select x.AmountOutstanding).Sum.ToString("N")
        End If
        txtSentencing.Text = _casecharge.DocketText
        ' Splitting on CR and LF with empty entries removed counts only non-blank lines; the
        ' scroll height allows 15 pixels per line plus 6, so 4 lines give 66.
        Dim lines() As String = txtSentencing.Text.Split(vbCrLf.ToCharArray(), System.StringSplitOptions.RemoveEmptyEntries)
        pnlSentencingText.AutoScrollMinSize = New Size(0, (lines.Length * 15) + 6)
        ReDim Preserve lines(-1)
        lines = Nothing
    End Sub


    Private Sub ClearData()

        ''Called to clear all fields in preparation for new display
        lblCount.Text = ""
        lblChargeSummary.Text = ""
        lblCourtActionTaken.Text = ""
        lblPlea.Text = ""
        txtSentencing.Text = ""
        lblFeeTotal.Text = ""
    End Sub

    Private Sub ucSummaryCaseChargeItem_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ClearData()
        _casecharge = Nothing
    End Sub
End Class
