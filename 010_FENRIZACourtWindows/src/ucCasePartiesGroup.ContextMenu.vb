' Builds and shows the right-click menu for the case parties group, and routes the edit, delete
' and add requests from its items. ContextMenuRequested stores the event arguments, calls
' SetContextMenu, and then opens cmsMenu at the requested point. SetContextMenu resolves the case
' party the menu is for: either the clicked case party, or the parent case party of a clicked
' child row. It then sets the visibility, text and enabled state of each item from the party type
' code, the current user's rights and the party type settings of the case type or court type. The
' state these methods share is _LastContextMenuEventArgs, CaseObject, CurrentCaseParty and the
' items of cmsMenu, which are found by name.
Imports FENRIZA.Court.Business
Imports System.ComponentModel
Imports FENRIZA.Court

Partial Public Class ucCasePartiesGroup
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region "Member Vars"

#End Region

#Region "Events"

    ''' <summary>
    ''' Only data objects of type FENRIZABaseClassItem get a menu; any other request object is
    ''' ignored. The sender is cast to Control to anchor the menu, so it must be a control.
    ''' </summary>
    Private Sub ContextMenuRequested(sender As Object, e As DradaNo.Events.ContextMenuRequestedEventArgs)
        If e.RequestObject IsNot Nothing AndAlso TypeOf e.RequestObject Is SharedRemoting.FENRIZABaseClassItem Then
            ' Must be stored before SetContextMenu runs, because SetContextMenu reads ParentObject
            ' from it to find the parent case party.
            _LastContextMenuEventArgs = e
            Me.SetContextMenu(CType(e.RequestObject, SharedRemoting.FENRIZABaseClassItem))
            cmsMenu.Show(CType(sender, Control), e.DisplayPoint)
        End If
    End Sub

    ''' <summary>
    ''' The sender is the case party itself, not a menu item, so a request from any other sender
    ''' does nothing.
    ''' </summary>
    Private Sub DeleteCasePartyRequested(sender As Object, e As EventArgs)
        If TypeOf sender Is cCaseParty Then
            Me.RemoveCaseParty(CType(sender, cCaseParty), False)
        End If
    End Sub

    ''' <summary>
    ''' A case party sender is edited directly. Any other FENRIZABaseClassItem sender is passed
    ''' along with CurrentCaseParty, so that the edit happens on the current party. Senders that fit
    ''' neither case, or requests made while no current party is set, are ignored.
    ''' </summary>
    Private Sub EditPartyRequested(sender As Object, e As EventArgs)

        If TypeOf sender Is cCaseParty Then
            Me.EditCaseParty(CType(sender, cCaseParty), Nothing)
        Else
            ' Determine if this is a adding an attorney and then edit the party from the parent.
            If sender IsNot Nothing Then
                ' Edits the selected party rather than the sender, so nothing happens when no
                ' party is current.
                Dim cp As cCaseParty = CurrentCaseParty
                If cp IsNot Nothing Then
                    If TypeOf sender Is SharedRemoting.FENRIZABaseClassItem Then
                        ' Determine if this is a attorney party type and if it is process it.
                        EditCaseParty(cp, CType(sender, SharedRemoting.FENRIZABaseClassItem))
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub AddCasePartyRequested(sender As Object, e As EventArgs)
        ' Re-raises the request as ShowAddPartyDropDown, with this control as the sender, for the
        ' host to handle.
        RaiseEvent ShowAddPartyDropDown(Me, EventArgs.Empty)
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Creates the Context menu
    ''' </summary>
    ''' <param name="fenrizaObject">the data object clicked on the screen.</param>
    ''' <remarks>This context menu is created by enabling or disableing the necessary menu items.</remarks>
    Private Sub SetContextMenu(fenrizaObject As SharedRemoting.FENRIZABaseClassItem)

        ' Position of a named item in cmsMenu, reused by the second loop for each entry of
        ' ContextMenuItemNames.
        Dim Index As Integer = 0
        ' Decides whether the edit, delete, add attorney and change party items can show at all.
        ' It is cleared when the user lacks the edit rights for the party.
        Dim IsvalidParty As Boolean = False
        ' Set when the menu is built for the parent of a clicked child row. In that case the add
        ' and delete items are hidden and only editing is offered.
        Dim IsEditOnly As Boolean = False
        ' 0 means neither the clicked object nor its parent is a case party. 2 means a case party
        ' was resolved. The first loop branches on this value.
        Dim fenrizaObjectType As Integer = 0
        Dim partyTypeCode As String = String.Empty
        Dim cpControl As cCaseParty = Nothing
        Dim fenrizaParent As cCaseParty = Nothing
        Dim cpt As cCasePartyType = Nothing

        ' These items get their text and visibility in the second loop. mnuChangeParty is then
        ' overridden by SetVisibilityForChangePartyContextMenuItem.
        Dim ContextMenuItemNames As String() = New String() {"mnuEditParty",
                                                       "mnuDeleteParty",
                                                       "mnuAddAttorney",
                                                       "mnuChangeParty"}
        Try


            If fenrizaObject IsNot Nothing Then

                ' ContextMenuRequested sets _LastContextMenuEventArgs just before this call. When
                ' the clicked row has no case party parent, fenrizaParent stays Nothing.
                If TypeOf _LastContextMenuEventArgs.ParentObject Is cCaseParty Then
                    ' Holds the parent case party when the clicked row belongs to one, such as an
                    ' attorney under a defendant. The ATT rules for mnuMakePrimary compare against
                    ' this parent.
                    fenrizaParent = CType(_LastContextMenuEventArgs.ParentObject, cCaseParty)
                End If

                If TypeOf fenrizaObject Is cCaseParty Then
                    IsvalidParty = True
                    ' Marks that a case party was resolved, so the first loop applies the party
                    ' rules instead of the tag-only rule.
                    fenrizaObjectType = 2
                    cpControl = CType(fenrizaObject, cCaseParty)
                    partyTypeCode = cpControl.CasePartyType

                    If cpControl.Party IsNot Nothing Then

                        ' Parties with a primary party type need the right named "EditCaseParty_"
                        ' plus that type. For example, "DEF" needs "EditCaseParty_DEF". Without
                        ' the right, IsvalidParty hides the items in ContextMenuItemNames.
                        If cpControl.Party.PrimaryPartyType <> String.Empty _
                            AndAlso Not CourtGlobal.CurrentUser.Rights.OnlyCanAccess("EditCaseParty_" & cpControl.Party.PrimaryPartyType) Then

                            IsvalidParty = False
                        ElseIf cpControl.PartyID > 0 Then
                            ' Check for Default  Plaintiff business rule.
                            If cpControl.CasePartyType = "PLTF" Then
                                ' The court type's default plaintiff needs the separate right
                                ' "EditCaseParty_DefaultPlaintiff", even when the general
                                ' plaintiff rights pass.
                                If cpControl.PartyID = CaseObject.CourtType.DefaultPlaintiffPartyID Then
                                    If Not CourtGlobal.CurrentUser.Rights.OnlyCanAccess("EditCaseParty_DefaultPlaintiff") Then
                                        IsvalidParty = False
                                    End If
                                End If
                            End If

                        End If

                    End If

                ElseIf fenrizaParent IsNot Nothing Then
                    ' A click on a child row without its own case party builds the menu for the
                    ' parent in edit-only mode.
                    cpControl = fenrizaParent
                    partyTypeCode = cpControl.CasePartyType
                    IsvalidParty = True
                    fenrizaObjectType = 2
                    IsEditOnly = True
                End If

                ' Set Seal and Expunge right clicks
                SetSealExpungeMenuVisibility(cpControl)

                ' Set Confidential right click
                SetConfidentialMenuVisibility(cpControl)

                'Remove Deactivate and activate menu items after inserting to make sure they are at bottom of the stack
                Me.cmsMenu.Items.Remove(Me.mnuDeactivate)
                ' Both items are removed and then added back at the end, so that they follow any
                ' items inserted before this point.
                Me.cmsMenu.Items.Remove(Me.mnuActivate)

                Me.cmsMenu.Items.Add(Me.mnuDeactivate)
                Me.cmsMenu.Items.AddRange(New ToolStripItem() {mnuActivate, mnuDeactivate})

                ' Show the menu
                Me.cmsMenu.Visible = True

                ' Only ToolStripMenuItem entries are changed; separators and other item kinds keep
                ' their state.
                For Each tsItem As ToolStripItem In cmsMenu.Items
                    If TypeOf tsItem Is ToolStripMenuItem Then
                        Select Case fenrizaObjectType
                            Case 0
                                ' With no case party resolved, the only rule is to show every
                                ' tagged item except the attorney one. Untagged items are hidden,
                                ' and the party rules below are skipped.
                                If tsItem.Tag IsNot Nothing AndAlso tsItem.Tag.ToString <> "ATT" Then
                                    tsItem.Visible = True
                                Else
                                    tsItem.Visible = False
                                End If
                                Continue For
                            Case 1, 2
                                ' Party items are handled below.
                            Case Else
                                Continue For
                        End Select

                        ' Both attorney information items show only for ATT parties, and the edit
                        ' item also needs the "EditCaseParty_ATT" right.
                        If tsItem.Name = btnViewAttorneyInfo.Name Then
                            tsItem.Visible = partyTypeCode = "ATT"
                        ElseIf tsItem.Name = btnEditAttorneyInfo.Name Then
                            tsItem.Visible = partyTypeCode = "ATT" AndAlso CourtGlobal.CurrentUser.Rights.OnlyCanAccess("EditCaseParty_ATT")
                        End If

                        If tsItem.Name = "mnuMakePrimary" Then

                            ' Setting the default visibility to false to clear the 
                            'state in case this was called for the attorney.
                            tsItem.Visible = False
                            ' For a defendant or plaintiff, the item shows unless this party is
                            ' already the first of its kind. For example, if FirstDefendantID is
                            ' 10, party 12 sees it and party 10 does not.
                            If partyTypeCode = "DEF" Then

                                ' Enable the menu if this is not the first party.
                                If cpControl.PartyID <> CaseObject.FirstDefendantID Then
                                    tsItem.Visible = True
                                End If

                            ElseIf partyTypeCode = "PLTF" Then

                                ' Enable the menu if this is not the first party.
                                If cpControl.PartyID <> CaseObject.FirstPlaintiffID Then
                                    tsItem.Visible = True
                                End If

                            ElseIf partyTypeCode = "ATT" Then

                                ' Enable if this is a attorney for the primary party.
                                If fenrizaParent IsNot Nothing Then

                                    'Enable the Defense Attorney if this is the primary Defendant and even if this is the first Defendant.
                                    If fenrizaParent.CasePartyType = "DEF" AndAlso fenrizaParent.PartyID = CaseObject.FirstDefendantID Then

                                        ' An attorney of the first defendant can be made primary
                                        ' only when the attorney is not already
                                        ' DefendantAttorneyID.
                                        If cpControl.PartyID <> CaseObject.DefendantAttorneyID Then
                                            tsItem.Visible = True
                                        End If

                                    End If

                                    ' Enable the Plaintiff Attorney if this is the primary Plaintiff and even if this is the first Plaintiff.
                                    If fenrizaParent.CasePartyType = "PLTF" AndAlso fenrizaParent.PartyID = CaseObject.FirstPlaintiffID Then
                                        ' The same rule applies on the plaintiff side, comparing
                                        ' the attorney against PlaintiffAttorneyID.
                                        If cpControl.PartyID <> CaseObject.PlaintiffAttorneyID Then
                                            tsItem.Visible = True
                                        End If
                                    End If

                                End If
                            Else

                                '' Not sure if I must disable Primary attornies.
                                If partyTypeCode = "ATT" Then
                                    tsItem.Visible = False
                                Else

                                    ' Allow for the traffic forms.
                                    If cpControl IsNot Nothing Then tsItem.Visible = True
                                End If


                            End If
                        End If

                        ' This runs after the rules above, so for tagged items it decides the
                        ' final visibility. A tagged item shows only when its Tag equals the party
                        ' type code. The exception is mnuEditRestitution on a VICT party, which
                        ' this block leaves unchanged.
                        If tsItem.Tag IsNot Nothing Then
                            '  Restitution can be applied to Defendants and Plaintiffs
                            If tsItem.Name <> "mnuEditRestitution" OrElse partyTypeCode <> "VICT" Then
                                If partyTypeCode = tsItem.Tag.ToString Then
                                    Dim showItem As Boolean = True

                                    ' The judge item is labelled to match the case: "Change
                                    ' &Judge" when a JudgeID is set, otherwise "Add &Judge".
                                    If partyTypeCode = "JDG" AndAlso tsItem.Name.Contains("AddJudge") Then
                                        If CaseObject.JudgeID <> 0 Then
                                            tsItem.Text = "Change &Judge"
                                        Else
                                            tsItem.Text = "Add &Judge"
                                        End If
                                    End If

                                    If IsEditOnly = True Then
                                        ' In edit-only mode, items whose names contain "mnuAdd"
                                        ' stay hidden even when their tag matches.
                                        If tsItem.Name.Contains("mnuAdd") Then
                                            showItem = False
                                        End If
                                    End If

                                    tsItem.Visible = showItem
                                Else
                                    tsItem.Visible = False
                                End If
                            End If

                        End If

                        ' Add an option for changing the party type
                        If tsItem.Name = Me.btnChangePartyType.Name AndAlso CourtGlobal.CurrentUser.Rights.CanAccess("ChangePartyType") Then
                            ' This block only runs with the "ChangePartyType" right; without the
                            ' right, the item keeps the visibility set earlier in this pass.
                            If CaseObject IsNot Nothing Then
                                Dim def As cCasePartyType = Nothing

                                'If this is a plaintiff we want to allow them to change their plaintiff type to
                                'whatever was set up as the default for plaintiffs in the case type.
                                If CaseObject.CaseType IsNot Nothing Then
                                    ' Party type settings come from the case type first and fall
                                    ' back to the court type when the case type has no entry for
                                    ' this code.
                                    def = CaseObject.CaseType.CasePartyTypes.Where(Function(ty)
                                                                                       Return ty.CasePartyType = partyTypeCode
                                                                                   End Function).FirstOrDefault
                                End If

                                'If we didn't find an allow default for primary then look to the court type for the allow changes.
                                If def Is Nothing Then
                                    def = CaseObject.CourtType.CasePartyTypes.Where(Function(ty)
                                                                                        Return ty.CasePartyType = partyTypeCode
                                                                                    End Function).FirstOrDefault
                                End If


                                If def IsNot Nothing Then
                                    ' The type change is offered when the party type allows a
                                    ' primary party type, or when the party has no primary party
                                    ' type yet.
                                    If def.AllowPrimaryPartyType OrElse cpControl.PrimaryPartyType.Length = 0 Then
                                        tsItem.Visible = True
                                    Else
                                        tsItem.Visible = False
                                    End If
                                Else
                                    tsItem.Visible = False
                                End If
                            Else
                                tsItem.Visible = False
                            End If
                        End If

                        If tsItem.Name = "mnuActivate" Then
                            Dim def As cCasePartyType = Nothing

                            ' The party type settings are looked up the same way as for the type
                            ' change: case type first, then court type.
                            If CaseObject.CaseType IsNot Nothing Then
                                def = CaseObject.CaseType.CasePartyTypes.Where(Function(ty)
                                                                                   Return ty.CasePartyType = partyTypeCode
                                                                               End Function).FirstOrDefault
                            End If

                            If def Is Nothing Then
                                ' No case party type found so find it on the court type.
                                def = CaseObject.CourtType.CasePartyTypes.Where(Function(ty)
                                                                                    Return ty.CasePartyType = partyTypeCode
                                                                                End Function).FirstOrDefault

                            End If

                            If def IsNot Nothing Then
                                If def.AllowDeactivate Then
                                    ' Activate shows only when deactivation is allowed and
                                    ' CurrentCaseParty has a deactivate date later than
                                    ' DateTime.MinValue.
                                    tsItem.Visible = CurrentCaseParty.DeactivateDate > DateTime.MinValue
                                Else
                                    tsItem.Visible = False
                                End If
                            Else
                                tsItem.Visible = False
                            End If
                        End If
                        If tsItem.Name = "mnuDeactivate" Then
                            Dim def As cCasePartyType = Nothing

                            If CaseObject.CaseType IsNot Nothing Then
                                ' The settings lookup repeats the case type, then court type order
                                ' used for mnuActivate.
                                def = CaseObject.CaseType.CasePartyTypes.Where(Function(ty)
                                                                                   Return ty.CasePartyType = partyTypeCode
                                                                               End Function).FirstOrDefault
                            End If

                            If def Is Nothing Then
                                def = CaseObject.CourtType.CasePartyTypes.Where(Function(ty)
                                                                                    Return ty.CasePartyType = partyTypeCode
                                                                                End Function).FirstOrDefault
                            End If


                            ' Attorneys never get Deactivate.
                            If def IsNot Nothing AndAlso partyTypeCode <> "ATT" Then
                                If def.AllowDeactivate Then
                                    ' Deactivate is the opposite of Activate. It reads the Visible
                                    ' value mnuActivate has at this point, which is this pass's
                                    ' value only when mnuActivate comes earlier in cmsMenu.Items.
                                    tsItem.Visible = Not cmsMenu.Items(cmsMenu.Items.IndexOf(mnuActivate)).Visible
                                Else
                                    tsItem.Visible = False
                                End If
                            Else
                                tsItem.Visible = False
                            End If
                        End If

                        If tsItem.Name = "mnuAssignAttorney" Then
                            ' Assigning an attorney is offered only on ATT parties.
                            tsItem.Visible = partyTypeCode = "ATT"
                        End If
                    End If

                Next

                'Go thru the list of menu items and make the ones that are one of the 
                '"Add New Party" items visible for only this case party type.

                For Each Tag As String In ContextMenuItemNames
                    ' IndexOfKey returns -1 when no item has the name, so names that are not in
                    ' the menu are skipped.
                    Index = Me.cmsMenu.Items.IndexOfKey(Tag)
                    If Index > 0 Then
                        With Me.cmsMenu.Items(Index)
                            ' Items start from IsvalidParty, and the branches below only narrow
                            ' them further for a valid party.
                            .Visible = IsvalidParty
                            If (IsvalidParty) Then
                                cpt = GetCasePartyTypeByCasePartyTypeCode(partyTypeCode)

                                If .Name = "mnuEditParty" Then
                                    Dim title As String = "&Edit "
                                    If Me.ReadOnly Then title = "Vi&ew "
                                    ' The text uses the party type description. For example, with
                                    ' description "Defendant" it reads "&Edit Defendant Party
                                    ' Information", or "Vi&ew ..." when the control is read only.
                                    .Text = title & If(cpt IsNot Nothing, cpt.Description, String.Empty) & " Party Information"
                                    ' Judges show the edit item only with the "EditCaseParty_JDG"
                                    ' right; every other party type shows it.
                                    If partyTypeCode <> "JDG" OrElse (partyTypeCode = "JDG" AndAlso CourtGlobal.CurrentUser.Rights.OnlyCanAccess("EditCaseParty_JDG")) Then
                                        ' don't allow the editing of the judge from here.
                                        .Visible = True
                                    Else
                                        .Visible = False

                                    End If
                                ElseIf .Name = "mnuDeleteParty" Then
                                    .Text = "&Remove " & If(cpt IsNot Nothing, cpt.Description, String.Empty) & " From Case"
                                    ' don't allow the deletion of the judge.
                                    .Visible = Not IsEditOnly AndAlso partyTypeCode <> "JDG"
                                ElseIf .Name = "mnuAddAttorney" Then
                                    ' Attorneys can be added only to defendants and plaintiffs,
                                    ' and not in edit-only mode.
                                    If partyTypeCode <> "DEF" And partyTypeCode <> "PLTF" Then
                                        .Visible = False
                                    Else
                                        .Visible = Not IsEditOnly
                                    End If
                                End If
                            End If
                        End With
                    End If
                Next

                ' Show change party type if AllowChangeParty is checked in case setup.
                SetVisibilityForChangePartyContextMenuItem(cpControl, IsEditOnly)

            End If
        Catch ex As Exception
            ' Any failure is logged as a warning instead of being raised. The menu still opens,
            ' with whatever item states were set before the failure.
            CourtGlobal.LogMessage("Could not create Party Context Menu from " & FENRIZALib.Conversion.GetObjectName(fenrizaObject) & ": " & ex.Message, ex, TraceEventType.Warning, False)
        End Try

        Me.cmsMenu.Visible = True

    End Sub

    Private Sub SetVisibilityForChangePartyContextMenuItem(ByVal pCaseParty As cCaseParty, bEditOnly As Boolean)
        Dim caseParty As cCaseParty = pCaseParty
        ' The party type code is read from the case party before the item lookup, so pCaseParty
        ' must be set.
        Dim casePartyTypeString As String = caseParty.CasePartyType

        ' The string indexer finds the item by name and returns Nothing when there is none, in
        ' which case nothing is changed.
        Dim mnuChangeParty As ToolStripItem = Me.cmsMenu.Items("mnuChangeParty")

        If mnuChangeParty IsNot Nothing Then
            Dim partyType As cCasePartyType = GetCasePartyTypeByCasePartyTypeCode(casePartyTypeString)
            ' The item shows only outside edit-only mode, for non-judge parties whose party type
            ' has AllowChangeParty set.
            mnuChangeParty.Visible = Not bEditOnly AndAlso
                                     casePartyTypeString <> "JDG" AndAlso
                                     partyType.AllowChangeParty

        End If
    End Sub

    ''' <summary>
    ''' Shows the Seal and Expunge menu items when the party type allows them and the user has the rights.
    ''' </summary>
    ''' <param name="cp">the case party the menu is shown for.</param>
    Private Sub SetSealExpungeMenuVisibility(cp As cCaseParty)
        ' Both items are looked up by name, and nothing is changed unless both exist.
        Dim mnuSeal As ToolStripItem = Me.cmsMenu.Items("mnuSealParty")
        Dim mnuExpunge As ToolStripItem = Me.cmsMenu.Items("mnuExpungeParty")
        Dim cpt As cCasePartyType = Nothing

        If mnuSeal IsNot Nothing AndAlso mnuExpunge IsNot Nothing Then
            ' Both are hidden first, so they stay hidden when no party is given or no party type
            ' settings are found.
            mnuSeal.Visible = False
            mnuExpunge.Visible = False

            If cp IsNot Nothing Then
                If CaseObject IsNot Nothing Then
                    ' The case type's party types are used when that list has entries. The court
                    ' type is the fallback, and the global list is used when there is no case
                    ' object.
                    If CaseObject.CaseType IsNot Nothing AndAlso CaseObject.CaseType.CasePartyTypes.Count() > 0 Then
                        cpt = CaseObject.CaseType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType)
                    End If

                    If cpt Is Nothing Then
                        cpt = CaseObject.CourtType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType)
                    End If
                Else
                    cpt = CourtGlobal.Globals.CasePartyTypes.GetByCasePartyType(cp.CasePartyType)
                End If

                If cpt IsNot Nothing Then
                    ' Each item needs both the party type's permission and the matching user
                    ' right.
                    mnuSeal.Visible = cpt.AllowPartySeal AndAlso CourtGlobal.CurrentUser.Rights.CanAccess("SealCase")
                    mnuExpunge.Visible = cpt.AllowPartyExpunge AndAlso CourtGlobal.CurrentUser.Rights.CanAccess("ExpungeCase")

                    Dim partySealed As Boolean = cp.IsSealed()
                    Dim partyExpunged As Boolean = cp.IsExpunged()

                    mnuSeal.Text = If(partySealed, "Un-Seal", "Seal")
                    mnuExpunge.Text = If(partyExpunged, "Un-Expunge", "Expunge")

                    ' Sealing and expunging exclude each other. Sealing is enabled only when the
                    ' party is not expunged and is either already sealed (to allow unsealing) or
                    ' has Normal security. For example, a sealed party shows "Un-Seal" enabled and
                    ' "Expunge" disabled. Expunging follows the mirror rule.
                    mnuSeal.Enabled = Not partyExpunged AndAlso (partySealed OrElse cp.PartySecurity = CourtConstants.CaseSecurity.Normal)
                    mnuExpunge.Enabled = Not partySealed AndAlso (partyExpunged OrElse cp.PartySecurity = CourtConstants.CaseSecurity.Normal)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the Confidential menu item when the party type allows it and the user has the rights.
    ''' </summary>
    ''' <param name="cp">the case party the menu is shown for.</param>
    Private Sub SetConfidentialMenuVisibility(cp As cCaseParty)
        Dim mnuConfidential As ToolStripItem = Me.cmsMenu.Items("mnuConfidentialParty")
        Dim cpt As cCasePartyType = Nothing

        If mnuConfidential IsNot Nothing Then
            ' The item is hidden first, so it stays hidden when there is no party or no matching
            ' party type.
            mnuConfidential.Visible = False

            If cp IsNot Nothing Then
                If CaseObject IsNot Nothing Then
                    ' Party type settings are resolved in the same order as for seal and expunge.
                    If CaseObject.CaseType IsNot Nothing AndAlso CaseObject.CaseType.CasePartyTypes.Count() > 0 Then
                        cpt = CaseObject.CaseType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType)
                    End If

                    If cpt Is Nothing Then
                        cpt = CaseObject.CourtType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType)
                    End If
                Else
                    cpt = CourtGlobal.Globals.CasePartyTypes.GetByCasePartyType(cp.CasePartyType)
                End If

                If cpt IsNot Nothing Then
                    ' The item needs the party type's AllowConfidentialParty setting and the
                    ' "ConfidentialCase" right.
                    mnuConfidential.Visible = cpt.AllowConfidentialParty AndAlso CourtGlobal.CurrentUser.Rights.CanAccess("ConfidentialCase")

                    Dim partyConfidential As Boolean = cp.IsConfidential()
                    mnuConfidential.Text = If(partyConfidential, "Set Public", "Set Confidential")
                    ' The item toggles between "Set Public" and "Set Confidential". It can always
                    ' make a confidential party public, but can only make a party confidential
                    ' while its security is Normal.
                    mnuConfidential.Enabled = partyConfidential OrElse cp.PartySecurity = CourtConstants.CaseSecurity.Normal
                End If
            End If
        End If
    End Sub


#End Region


End Class
