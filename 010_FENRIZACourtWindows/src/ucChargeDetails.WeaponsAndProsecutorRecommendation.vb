' Covers two parts of the charge details screen: the three weapons lookups and the prosecutor
' recommendation tab. All three weapons lookups share one handler, which asks for confirmation
' before a weapons value is set under a statute not flagged as weapons related, and puts the
' stored value back if the user declines. The prosecutor recommendation tab is shown only when the
' court type's presentation and the user's rights allow it, and showing it also binds its question
' grid to a template. A deferment status cannot be picked until a deferment type is set.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

Partial Public Class ucChargeDetails
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements IChargeDetails

#Region "Member Variables"

#End Region

#Region "Interface Properties"

    ''' <summary>
    ''' The sender decides which stored charge field the new selection is compared with, so all
    ''' three lookups can share this handler.
    ''' </summary>
    Private Sub luWeapons_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles luInitialChargeWeapons.SelectedValueChanged,
                luProsecutorChargeWeapons.SelectedValueChanged,
                luCourtChargeWeapons.SelectedValueChanged

        ' Stays empty when no charge is assigned, but the prompt below also requires a charge, so
        ' an empty value never triggers it.
        Dim previousValDB As String = String.Empty
        If Me.CaseCharge Is Nothing Then
            ' No charge is assigned yet, so there is no stored value to compare against.
        ElseIf sender Is luInitialChargeWeapons Then
            previousValDB = CaseCharge.InitialChargeWeapons
        ElseIf sender Is luProsecutorChargeWeapons Then
            previousValDB = CaseCharge.ProsecutorChargeWeapons
        ElseIf sender Is luCourtChargeWeapons Then
            previousValDB = CaseCharge.CourtChargeWeapons
        End If

        ' Every handled event comes from a LookupComboBox, so this cast holds for all three
        ' senders.
        Dim senderLookupCombo As LookupComboBox = DirectCast(sender, LookupComboBox)

        ' The prompt appears only for a real change made outside timer-tick loading, while the
        ' flag is True and the current phase statute exists, has an ID above zero and is not
        ' marked weapons related.
        If previousValDB <> senderLookupCombo.SelectedValue AndAlso _
           _enableSelectedIndexChanged IsNot Nothing AndAlso _
           _enableSelectedIndexChanged.Value AndAlso _
           Not TimerTickLoad AndAlso _
           Me.CaseCharge IsNot Nothing AndAlso _
           CaseCharge.CurrentPhaseStatuteID > 0 AndAlso _
           CaseCharge.CurrentPhaseStatute IsNot Nothing AndAlso _
           Not CaseCharge.CurrentPhaseStatute.WeaponsRelated Then

            If MessageBox.Show("The selected statute is not set as Weapons Related.  Are you sure you wish to continue?",
                               "Weapons",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = DialogResult.No Then

                ' Clearing the flag makes the IsNot Nothing check fail, so the
                ' SelectedValueChanged raised by the reset below does not prompt again.
                _enableSelectedIndexChanged = Nothing

                'reset the value back 
                'validation fails if it is the first time opening the screen (example if no pre-existing charge weapons)
                If sender Is luInitialChargeWeapons Then
                    ' Puts back the value stored on the charge and then reloads the control
                    ' through the class assigner.
                    senderLookupCombo.SelectedValue = CaseCharge.InitialChargeWeapons
                    FenrizaClassAssigner1.Reload(luInitialChargeWeapons)

                ElseIf sender Is luProsecutorChargeWeapons Then
                    senderLookupCombo.SelectedValue = CaseCharge.ProsecutorChargeWeapons
                    FenrizaClassAssigner1.Reload(luProsecutorChargeWeapons)

                ElseIf sender Is luCourtChargeWeapons Then
                    senderLookupCombo.SelectedValue = CaseCharge.CourtChargeWeapons
                    FenrizaClassAssigner1.Reload(luCourtChargeWeapons)
                End If

                ' Set back to True only after the reset, so later user changes are checked again.
                _enableSelectedIndexChanged = True
            End If

        End If
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Passes the cleared charge to the sentencing part.
    ''' </summary>
    Public Sub SentencingCleared(ByVal caseCharge As cCaseCharge) Implements IChargeDetails.SentencingCleared
        _sentencing.SentencingCleared(caseCharge)
    End Sub

    ''' <summary>
    ''' Looks up the template in three steps: the key plus the court type code, then the key plus
    ''' "Default", then the bare key. For a code "CR", it tries "ProsecutorRecommendationCR" first.
    ''' </summary>
    Private Sub SetupProsecutorRecommendationGrid()
        Dim PROSECUTOR_RECOMMENDATION_TEMPLATE_KEY As String = "ProsecutorRecommendation"

        ' Prosecutor Recommendation
        If _CaseCharges IsNot Nothing AndAlso _selectedCharge.ParentCase IsNot Nothing Then
            Dim templ As cTemplate = CourtGlobal.Globals.Templates.GetByTemplateKey(PROSECUTOR_RECOMMENDATION_TEMPLATE_KEY & _selectedCharge.ParentCase.CourtTypeCode)
            If templ Is Nothing Then
                templ = CourtGlobal.Globals.Templates.GetByTemplateKey(PROSECUTOR_RECOMMENDATION_TEMPLATE_KEY & "Default")
            End If

            If templ Is Nothing Then
                templ = CourtGlobal.Globals.Templates.GetByTemplateKey(PROSECUTOR_RECOMMENDATION_TEMPLATE_KEY)
            End If

            ' If none of the three keys matches, the user is told and the grid is left unchanged.
            If templ Is Nothing Then
                MessageBox.Show("There are no Templates setup to handle this Prosecutor Recommendation.")
                Exit Sub
            End If

            ' Hides the first row, applies the template key, and replaces the source objects with
            ' the charge's current recommendation before rebuilding.
            qaProc.Rows(0).Visible = False
            qaProc.TemplateKey = templ.TemplateKey
            qaProc.SourceObjects.Clear()
            qaProc.SourceObjects.Add(_selectedCharge.CurrentProsecutorRecommendation)
            qaProc.RebuildQA(False)

        End If
    End Sub

    ''' <summary>
    ''' AndAlso short-circuits, so each level of the court type chain is checked for Nothing before
    ''' the next is read. The rights check is reached only when the presentation enables the tab.
    ''' </summary>
    Private Function DetermineVisibilityOfProsecutorRecommendationTab() As Boolean
        Dim fShowProsecutorRecommendation As Boolean = False

        If Me.CaseCharge IsNot Nothing AndAlso Me.CaseCharge.ParentCase IsNot Nothing AndAlso
            Me.CaseCharge.ParentCase.CourtType IsNot Nothing AndAlso
            Me.CaseCharge.ParentCase.CourtType.CourtTypePresentation IsNot Nothing AndAlso
            Me.CaseCharge.ParentCase.CourtType.CourtTypePresentation.ProsecutorRecommendation AndAlso
           CourtGlobal.CurrentUser.Rights.CanAccess("ProsecutorRecommendation") Then

            fShowProsecutorRecommendation = True
            ' Showing the tab has a side effect: the grid is set up here every time this returns
            ' True.
            SetupProsecutorRecommendationGrid()
        End If

        Return fShowProsecutorRecommendation
    End Function

    Private Sub ucChargeDetails_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' CheckIfDisposed runs only when the control becomes visible outside loading.
        If Me.Visible And Not _Loading Then
            CheckIfDisposed()
        End If

    End Sub

    Private Sub luProsecutorDefermentStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles luProsecutorDefermentStatus.SelectedIndexChanged
        If Me.IsLoading = False Then
            If luProsecutorDefermentStatus.SelectedIndex > 0 Then

                ' When no deferment type is set, any status beyond index 0 is reset to index 0
                ' before the message. The reset raises this event again, but index 0 fails the
                ' check above, so it does not loop.
                If String.IsNullOrWhiteSpace(_selectedCharge.ProsecutorDefermentType) Then

                    'reset the varaible
                    luProsecutorDefermentStatus.SelectedIndex = 0

                    MessageBox.Show("Please select a deferment type first!",
                                    "Deferment Type Not Selected",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Asterisk)

                End If
            End If
        End If
    End Sub

#End Region

End Class
