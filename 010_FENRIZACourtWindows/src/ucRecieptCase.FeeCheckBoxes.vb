' Handles the fee check boxes on the receipt case control. Checking or unchecking the partial
' payment, extension or traffic school box adds, re-assesses or removes the matching case fee with
' its compliances and dockets, updates a CMF flag and raises an event to the host. The fee
' handlers return at once while mbLoading is set or the control is disposing. They raise
' ChangingCase around their saves, and when a paid fee blocks an uncheck they restore the box with
' mbLoading set so the handler does not run again. SetTextOnlblCollection builds the collection
' fee label from _Case, or from CMF when no case is loaded.
Imports C1.Win.C1FlexGrid
Imports System.Runtime.InteropServices
Imports Drarivan.ImagXpress10
Imports System.Text
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

#Const DebugAssert = True

Partial Public Class ucRecieptCase
    Inherits FENRIZA.DradaNo.FENRIZAUserControl


    ''' <summary>
    ''' When checked, every existing fee row matching the court type's PartialPaymentFeeID is
    ''' re-assessed, or a new one is created if none exists. When unchecked, only an unpaid matching
    ''' fee is removed.
    ''' </summary>
    Private Sub chkPartialPaymentFee_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPartialPaymentFee.CheckedChanged
        Dim bHavePPF As Boolean
        Dim cf As cCaseFee
        ' The mbLoading guard makes the programmatic re-check further down return here instead of
        ' running the add path.
        If Me.IsDisposed OrElse Me.Disposing OrElse mbLoading Then Return

        If chkPartialPaymentFee.Checked Then
            ' A PartialPaymentFeeID of zero or less means no partial payment fee is configured, so
            ' the box stays checked but nothing is saved.
            If _Case Is Nothing OrElse _Case.CourtType.PartialPaymentFeeID <= 0 Then Return

            bHavePPF = False
            ' The loop does not exit on the first match, so duplicate matching rows all end up
            ' assessed.
            For Each CF In _Case.CaseFees
                If CF.FeeID = _Case.CourtType.PartialPaymentFeeID Then
                    If CF.Assessed = False Then CF.Assessed = True
                    bHavePPF = True
                End If
            Next
            ' Returning here skips the event and the CMF.PartialPayment update, so re-checking an
            ' existing fee only re-assesses it.
            If bHavePPF Then Return 'we have the partial payment fee
            ChangingCase = True 'We dont actually want to add this as an actual fee
            ' Order of saves: the fee collection is saved first, then the new fee is marked
            ' assessed and saved, then its disbursements are saved.
            cf = _Case.CaseFees.AddCaseFee(_Case.CourtType.PartialPaymentFeeID)
            cf.CaseID = _Case.CaseID
            _Case.CaseFees.Save()
            cf.Assessed = True
            cf.Save()
            cf.CaseFeeDisbursements.Save()
            ChangingCase = False 'We dont actually want to add this as an actual fee

            RaiseEvent PartialPaymentFeeAdded(cf)
            CMF.PartialPayment = True
        Else
            If _Case Is Nothing OrElse _Case.CourtType.PartialPaymentFeeID <= 0 Then Return

            Dim lCF As cCaseFee = Nothing
            'this is where we have to find the partial payment and look to see if any money has been applied to it
            ChangingCase = True 'We dont actually want to add this as an actual fee
            ' Walks from the end and stops at the first match, so with duplicate rows only the
            ' last matching one is examined.
            For i As Integer = _Case.CaseFees.Count - 1 To 0 Step -1
                lCF = _Case.CaseFees.Items(i)
                If lCF.FeeID = _Case.CourtType.PartialPaymentFeeID Then
                    ' A fee with any payment is kept. An unpaid one has its linked compliances
                    ' (matched on CaseFeeID) flagged deleted and saved before the fee itself is
                    ' unassessed and deleted.
                    If lCF.AmountPaid = 0 Then
                        'Delete all cases compliances
                        'BUT ALSO CALL UNASSESS from the PL do this
                        For Each Cc In _Case.CaseCompliances
                            If Cc.CaseFeeID = lCF.CaseFeeID Then
                                Cc.IsDeleted = True
                            End If
                        Next
                        _Case.CaseCompliances.Save()
                        lCF.Assessed = False
                        lCF.Delete()
                        RaiseEvent PartialPaymentFeeRemoved(_Case, "PPA")
                        CMF.PartialPayment = False
                        Exit For
                    Else
                        Dim SB As StringBuilder = New StringBuilder
                        SB.AppendLine("Money has already been applied to the partial payment fee.")
                        SB.AppendLine("This fee cannot be unassessed or deleted.")
                        MessageBox.Show(SB.ToString(), "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Re-checks the box with mbLoading raised so the add branch does not run.
                        ' If no matching row exists at all, the loop ends quietly and the box
                        ' stays unchecked.
                        mbLoading = True
                        chkPartialPaymentFee.Checked = True
                        mbLoading = False
                        Exit For
                    End If
                End If
            Next
            ChangingCase = False 'We dont actually want to add this as an actual fee

        End If
    End Sub

    ''' <summary>
    ''' Follows the same add and remove pattern as the partial payment handler, keyed on
    ''' ExtensionFeeID, raising ExtensionFeeAdded/ExtensionFeeRemoved with code "EA" and setting
    ''' CMF.Extension.
    ''' </summary>
    Private Sub chkExtend_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkExtend.CheckedChanged
        Dim bHaveExtend As Boolean
        Dim cf As cCaseFee
        If Me.IsDisposed OrElse Me.Disposing OrElse mbLoading Then Return

        If chkExtend.Checked Then
            If _Case Is Nothing OrElse _Case.CourtType.ExtensionFeeID <= 0 Then Return

            bHaveExtend = False
            Dim EFID As Integer = _Case.CourtType.ExtensionFeeID
            For Each CF In _Case.CaseFees
                If CF.FeeID = EFID Then
                    If CF.Assessed = False Then CF.Assessed = True
                    bHaveExtend = True
                End If
            Next
            ' An already present extension fee is only re-assessed, so no event is raised and
            ' CMF.Extension is not touched.
            If bHaveExtend Then Return 'we have the extend fee
            ChangingCase = True 'We dont actually want to add this as an actual fee
            cf = _Case.CaseFees.AddCaseFee(EFID)
            cf.CaseID = _Case.CaseID
            _Case.CaseFees.Save()
            cf.Assessed = True
            cf.Save()
            cf.CaseFeeDisbursements.Save()
            ChangingCase = False 'We dont actually want to add this as an actual fee

            RaiseEvent ExtensionFeeAdded(cf)
            CMF.Extension = True
        Else
            If _Case Is Nothing OrElse _Case.CourtType.ExtensionFeeID <= 0 Then Return

            Dim lCF As cCaseFee = Nothing
            'this is where we have to find the extend fee and look to see if any money has been applied to it
            ChangingCase = True 'We dont actually want to add this as an actual fee
            Dim EFID As Integer = _Case.CourtType.ExtensionFeeID
            ' Only the last matching row is checked, and it is deleted only when AmountPaid is
            ' zero.
            For i As Integer = _Case.CaseFees.Count - 1 To 0 Step -1
                lCF = _Case.CaseFees.Items(i)
                If lCF.FeeID = EFID Then
                    If lCF.AmountPaid = 0 Then
                        'Delete all cases compliances
                        'BUT ALSO CALL UNASSESS from the PL do this
                        For Each Cc In _Case.CaseCompliances
                            If Cc.CaseFeeID = lCF.CaseFeeID Then
                                Cc.IsDeleted = True
                            End If
                        Next
                        _Case.CaseCompliances.Save()
                        lCF.Assessed = False
                        lCF.Delete()
                        RaiseEvent ExtensionFeeRemoved(_Case, "EA")
                        CMF.Extension = False
                        Exit For
                    Else
                        Dim SB As StringBuilder = New StringBuilder
                        SB.AppendLine("Money has already been applied to the extension fee.")
                        SB.AppendLine("This fee cannot be unassessed or deleted.")
                        MessageBox.Show(SB.ToString(), "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Restores the check under mbLoading so the add path does not run.
                        mbLoading = True
                        chkExtend.Checked = True
                        mbLoading = False
                        Exit For
                    End If
                End If
            Next
            ChangingCase = False 'We dont actually want to add this as an actual fee
        End If
    End Sub

    ''' <summary>
    ''' Unlike the fee handlers, this runs on every change, including changes made while mbLoading
    ''' is set, and passes a different reason code to AutoDisposeCase for check and uncheck.
    ''' </summary>
    Private Sub chkCivilHearing_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkCivilHearing.CheckedChanged
        If Me.chkCivilHearing.Checked Then
            _Case.AutoDisposeCase(False, False, "CIVILHEARINGELECTED")
        Else
            _Case.AutoDisposeCase(False, False, "UNDOCIVILHEARINGELECTED")
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Skips painting once the control is disposed or disposing.
        If Me.IsDisposed OrElse Me.Disposing Then Return

        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' Setting Checked raises CheckedChanged only when the value actually changes, so calling this
    ''' on an already-checked box does nothing.
    ''' </summary>
    Public Sub ElectSchool()
        chkTrafficSchool.Checked = True
    End Sub
    Public Sub Reduce()
        chkReduceFine.Checked = True
    End Sub
    Public Sub Dismiss()
        chkDismiss.Checked = True
    End Sub

    ''' <summary>
    ''' Electing school can show chkSchoolDismiss, schedule school events, add the affidavit fee,
    ''' offer to print an affidavit and record the election code. Un-electing clears the election,
    ''' removes an unpaid affidavit fee with its compliances and dockets, and deletes the docket
    ''' tied to the court type's special-use query.
    ''' </summary>
    Private Sub chkDrivingSchool_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrafficSchool.CheckedChanged
        Dim CF As cCaseFee
        Dim bAddAffidavitFee As Boolean
        Dim frm As frmNextEvent2
        Dim SchoolEvent As cEvent
        Dim i As Integer
        Dim CE As cCaseEvent
        Dim ad As cAutoDisposition

        If Me.IsDisposed OrElse Me.Disposing OrElse mbLoading Then Return

        If chkTrafficSchool.Checked Then
            ' Proceeds when the court type has an affidavit fee or allows school election.
            If _Case Is Nothing OrElse (_Case.CourtType.AffidavitFeeID <= 0 AndAlso
                                        _Case.CourtType.AllowSchoolElection = False) Then
                Return
            End If

            Try
                ' Shows chkSchoolDismiss when any auto-disposition is of type SCHOOLDISMISS
                ' (case-insensitive). Nothing here hides it again.
                If _Case.CourtType.AutoDispositions.Count > 0 Then
                    For Each ad In _Case.CourtType.AutoDispositions
                        If String.Equals(ad.AutoDispositionType,
                                         "SCHOOLDISMISS",
                                         StringComparison.CurrentCultureIgnoreCase) Then
                            chkSchoolDismiss.Visible = True
                            Exit For
                        End If
                    Next ad
                End If

                ' The Finally block resets ChangingCase even when an exception is thrown or the
                ' method returns early.
                ChangingCase = True 'We dont actually want to add this as an actual fee
                _Case.PromptedToPrintSchoolAffidavit = True
                ' _Silent suppresses every dialog here. Each event picked in the dialog becomes a
                ' saved CaseEvent on this case.
                If _Silent = False AndAlso _Case.CourtType.AddSchoolEvent = True Then
                    frm = New frmNextEvent2(Nothing, Nothing, _Case.CourtTypeID, False) With {.CaseToScheduleEventFor = _Case}
                    If frm.ShowDialog() = DialogResult.OK Then
                        For i = 0 To frm.SelectedEvents.Count - 1
                            SchoolEvent = frm.SelectedEvents.Items(i)
                            CE = _Case.CaseEvents.CreateNew
                            CE.EventID = SchoolEvent.EventID
                            CE.CaseID = _Case.CaseID
                            CE.Save()
                        Next i
                    End If
                    frm.Dispose()
                End If
                CF = Nothing
                Dim bAddAffidavitFeeAutomatically As Boolean = False
                If Not _Case.CourtType Is Nothing Then
                    bAddAffidavitFeeAutomatically = _Case.CourtType.AutomaticallyAddAffadavitFeeWhenSchoolElected
                End If
                ' On the automatic path the fee is added before the print prompt, and
                ' CMF.TrafficSchool is set whatever the answer.
                If bAddAffidavitFeeAutomatically Then
                    CF = _Case.AddAffidavitFee(False)
                    CMF.TrafficSchool = True
                End If

                ' In silent mode the prompt is treated as Yes, so the affidavit branch always runs
                ' but raises no host events.
                If _Silent OrElse MessageBox.Show("Do you wish to print a school affidavit?", "Print School Affidavit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    If _Case.CourtType.AffidavitFeeID > 0 Then
                        If bAddAffidavitFeeAutomatically = False Then
                            CF = _Case.AddAffidavitFee(bAddAffidavitFee)
                        End If
                        If _Silent = False AndAlso (bAddAffidavitFee OrElse bAddAffidavitFeeAutomatically) Then RaiseEvent AffidavitPaymentFeeAdded(CF, Nothing)
                    Else
                        If _Silent = False Then RaiseEvent AffidavitPaymentFeeAdded(Nothing, _Case)
                    End If
                    CMF.TrafficSchool = True
                End If
                If _Silent = False Then RaiseEvent HideTrafficSchoolCheckBox(_Case.CaseID, _Case.FirstDefendantID)
                ' Runs only when a SchoolElection/schoolelect lookup exists. SilentSchoolElect is
                ' raised just for the duration of the save.
                If CourtGlobal.Globals.Lookups.GetByLookupGroupLookupKey("SchoolElection", "schoolelect") IsNot Nothing Then
                    _Case.SilentSchoolElect = True
                    _Case.SchoolElection = CourtGlobal.Globals.Lookups.GetByLookupGroupLookupKey("SchoolElection", "schoolelect").Code
                    _Case.Save()
                    _Case.SilentSchoolElect = False
                End If
                CF = Nothing
            Finally
                ChangingCase = False 'We dont actually want to add this as an actual fee
            End Try
        Else
            Try
                ChangingCase = True 'We dont actually want to add this as an actual fee
                ' Returning inside the Try still runs the Finally, so ChangingCase is reset.
                If _Case Is Nothing Then Return
                If _Case.CourtType.AffidavitFeeID > 0 OrElse _Case.CourtType.AllowSchoolElection Then

                    Dim lCF As cCaseFee = Nothing
                    'this is where we have to find the affidavit fee and look to se if any money has been applied to it
                    Dim bFoundFee As Boolean = False
                    Dim FeeID As Integer = _Case.CourtType.AffidavitFeeID

                    ' Finds the last affidavit fee row with nothing paid. Paid rows are skipped,
                    ' so if every matching row is paid none is removed, yet the election is still
                    ' cleared and AffidavitFeeRemoved is still raised.
                    For i = _Case.CaseFees.Count - 1 To 0 Step -1
                        lCF = _Case.CaseFees.Items(i)
                        If lCF.FeeID = FeeID AndAlso lCF.AmountPaid = 0 Then
                            bFoundFee = True
                            Exit For
                        End If
                    Next
                    ' The election is cleared and saved before any fee removal. The unhide event
                    ' below is raised even in silent mode.
                    _Case.SchoolElection = String.Empty
                    _Case.Save()

                    RaiseEvent UnHideTrafficSchoolCheckBox(_Case.CaseID, _Case.FirstDefendantID)

                    Dim CD As cCaseDocket = Nothing

                    If bFoundFee Then
                        'Delete all cases compliances
                        'BUT ALSO CALL UNASSESS from the PL do this
                        For Each Cc In _Case.CaseCompliances
                            If Cc.CaseFeeID = lCF.CaseFeeID Then
                                Cc.IsDeleted = True
                                ' Each removed compliance also loses its docket entry, which is
                                ' found by the compliance's table name and ID.
                                CD = _Case.CaseDockets.GetBySourceTableNameSourceTableID(Cc.GetTableName, Cc.CaseComplianceID)
                                If CD IsNot Nothing Then CD.Delete()
                            End If
                        Next
                        _Case.CaseCompliances.Save()

                        'Remove the affidavit fee docket information
                        CD = _Case.CaseDockets.GetBySourceTableNameSourceTableID(lCF.GetTableName, lCF.CaseFeeID)
                        ' Deletes the docket entry created for the affidavit fee itself, found the
                        ' same way from the fee's table name and CaseFeeID.
                        If CD IsNot Nothing Then CD.Delete()

                        lCF.Assessed = False
                        lCF.Delete()
                    End If
                    RaiseEvent AffidavitFeeRemoved(_Case, "AA")
                    CMF.TrafficSchool = False

                    lCF = Nothing
                    ' Looks up the court type's query with special-use code 5 and deletes the case
                    ' docket for that query's docket code when one is set.
                    Dim Q As cQuery = CourtGlobal.Globals.Queries.GetByCourtTypeSpecialUseCode(_Case.CourtTypeID, 5S)
                    If Q IsNot Nothing AndAlso Q.DocketCodeID > 0 Then
                        CD = _Case.CaseDockets.GetByDocketCodeID(Q.DocketCodeID)
                        If CD IsNot Nothing Then CD.Delete()
                    End If
                End If
            Finally
                ChangingCase = False 'We dont actually want to add this as an actual fee
            End Try
        End If
    End Sub

    Private Sub SetTextOnlblCollection()
        If _Case IsNot Nothing Then
            ' A time-only date literal such as #12:00:00 AM# equals the default Date, so this
            ' branch runs only when a send-to-collection date has been set.
            If _Case.SentToCollectionDate <> #12:00:00 AM# Then
                Dim dCollectionFeePercentage As Decimal = CourtGlobal.Globals.Settings.CollectionAgencyPercentageRate
                Dim CollectionFee As cFee = CourtGlobal.Globals.Fees(_Case.CourtType.CollectionFeeID)
                ' The global rate is replaced by the collection fee's disbursement percentage only
                ' when that fee has exactly one disbursement.
                If Not CollectionFee Is Nothing AndAlso CollectionFee.FeeDisbursements.Count = 1 Then
                    dCollectionFeePercentage = CollectionFee.FeeDisbursements.Items(0).FeePercentage
                End If
                ' For example, with a send-to-collection amount of 250 and a rate of 0.4, the fee
                ' rounds to 100 and the label reads "Collection Fee ($100.00)".
                Dim dollars As Double = Math.Round(_Case.GeneralHeaderSendToCollectionAmount * dCollectionFeePercentage, 2)
                Me.lblCollection.Text = String.Format("Collection Fee ({0})", dollars.ToString("$#,##0.00"))
                ' The flash timer and label are turned on only for a positive amount. The else
                ' branches clear the text and stop the timer but leave Visible unchanged.
                ColFlashTimer.Enabled = dollars > 0
                lblCollection.Visible = dollars > 0
            Else
                Me.lblCollection.Text = ""
                ColFlashTimer.Enabled = False 'if we are not sending it to collection we need to hide the timer because it is already running
            End If
        ElseIf CMF.SentToCollectionDate <> #12:00:00 AM# Then
            Dim dCollectionFeePercentage As Decimal = FENRIZALib.Conversion.CDecFromObj(0.4)
            Dim CollectionFee As cFee = CourtGlobal.Globals.Fees(CourtGlobal.Globals.CourtTypes(CMF.CourtTypeID).CollectionFeeID)
            If Not CollectionFee Is Nothing AndAlso CollectionFee.FeeDisbursements.Count = 1 Then
                dCollectionFeePercentage = CollectionFee.FeeDisbursements.Items(0).FeePercentage
            End If
            ' For example, an amount of 80.555 at 0.4 gives 32.222, which rounds to 32.22, and the
            ' "N" format shows it without a currency sign as "Col. Fee (32.22)".
            Dim dollars As Double = Math.Round(CMF.CollectionAmount * dCollectionFeePercentage, 2)
            Me.lblCollection.Text = String.Format("Col. Fee ({0})", Format(dollars, "N"))
            ColFlashTimer.Enabled = dollars > 0
            lblCollection.Visible = dollars > 0
        Else
            Me.lblCollection.Text = ""
            ColFlashTimer.Enabled = False 'if we are not sending it to collection we need to hide the timer because it is already running
        End If
        ' Forces an immediate repaint so the new text shows without waiting for the message loop.
        Me.lblCollection.Refresh()
    End Sub


End Class
