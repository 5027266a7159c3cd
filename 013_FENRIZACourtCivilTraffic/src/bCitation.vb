' Turns traffic citations into court cases and tracks which user is working on each citation.
' SaveCitationAndCreateCase is the main path: when the "allowMultipleCitationsPerCase" service
' setting is on, it asks DoesCaseExistWithSimilarCitation for an existing case to reuse. It then
' saves or reuses the case and attaches the citation, charges, parties, fees and autodocket
' images. Finally it calls CheckInCitation, which can mark the whole batch complete through
' UpdateBatchCompleteDate. CheckOutCitation, GetBatch and GetNextCitation write the logged-in
' party and the database time into CheckOutByUserID and CheckOutDate, and both CheckInCitation
' overloads clear those same fields. The remaining members load batches, agencies, officers and
' county branches, and build printable batch text.
Imports Court.Business
Imports Court.Common
Imports FENRIZA.Court.Common
Imports FENRIZA.Court.Business
Imports System.Text

''' <summary>
''' Every member is Shared and the class keeps no fields of its own. All state lives in
''' CourtGlobals.Globals, in the cGlobal passed by callers, and in the business objects handed in.
''' </summary>
Public NotInheritable Class bCitation

    ''' <summary>
    ''' Determines whether there is an existing case in the Court database with a 
    ''' similar citation (same defendent, offense date, officer).
    ''' If there is, but it has been deleted, will return negative the case id.
    ''' </summary>
    ''' <param name="citation"></param>
    ''' <param name="defendant"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DoesCaseExistWithSimilarCitation(ByVal citation As cCitation, ByVal defendant As cParty, ByVal pglobals As cGlobal) As Integer
        ' Zero is the result whenever any guard below fails. SaveCitationAndCreateCase only reuses
        ' a case when the value is greater than zero, so zero and negative results both lead to a
        ' new case.
        Dim similarCitationCaseID As Integer = 0

        ' A date, an officer and a defendant are all needed because each one feeds a parameter of
        ' the stored procedure. DateTime.MinValue is treated as "no violation date entered".
        If citation IsNot Nothing AndAlso citation.ViolationDate <> DateTime.MinValue AndAlso citation.OfficerID > 0 Then
            If Not defendant Is Nothing Then
                Dim defendantID As Integer = defendant.ID
                ' The officer is looked up in the officer list cached on pglobals, not in the
                ' database. If the citation's OfficerID is not in that list, no search runs and 0
                ' is returned. The procedure matches on badge number, so the party ID alone is not
                ' enough.
                Dim citationOfficer As cParty = pglobals.PartyOfficers.Where(Function(x) x.PartyID = citation.OfficerID).FirstOrDefault()

                If defendantID > 0 AndAlso citationOfficer IsNot Nothing AndAlso citationOfficer.PartyID > 0 Then
                    ' Look for a non deleted case that allows multiple citations per case.
                    Dim parameters = New List(Of KeyValuePair(Of String, Object)) From
                    {
                        New KeyValuePair(Of String, Object)("DefendantID", defendantID),
                        New KeyValuePair(Of String, Object)("OffenseDate", citation.ViolationDate.ToShortDateString()),
                        New KeyValuePair(Of String, Object)("OfficerBadgeNumber", citationOfficer.BadgeNumber)
                    }
                    ' The offense date is sent as a short date string in the current culture's
                    ' format, so the time of day is dropped and cases match by calendar day only.
                    ' The scalar result is converted to an integer by the conversion helper before
                    ' it is returned.
                    similarCitationCaseID = FENRIZALib.Conversion.CIntFromObj(pglobals.Database.ExecuteScalarProcedure("win_FindCaseForSimilarCitation_2_7", parameters))

                End If
            End If
        End If

        ' The value is returned exactly as the procedure produced it after conversion; this method
        ' does not change its sign or range.
        Return similarCitationCaseID
    End Function

    ''' <summary>
    ''' Creates a case using the information in the citation, or adds the citation to an
    ''' existing case with a similar citation when multiple citations per case are allowed.
    ''' </summary>
    ''' <returns>Returns the case, or Nothing if the case could not be created.</returns>
    ''' <remarks></remarks>
    Public Shared Function SaveCitationAndCreateCase(ByVal caseCharge As cCaseCharge, ByVal party As cParty,
                                           ByVal citation As cCitation, ByVal userID As Integer, ByVal pGlobals As cGlobal,
                                           ByVal pCountyBranchID As Integer, ByVal pAdditionalParties As List(Of cPartyInfo),
                                           ByVal pcharges As List(Of cCaseCharge)) As cCase

        ' This outer Try catches anything the inner handlers do not. It shows an "Error Creating
        ' Case" court exception built from the exception message and returns Nothing.
        Try
            ' Starts as a new, unsaved case. It is loaded with an existing case only when a
            ' similar citation's case is found below.
            Dim tempCase As New cCase(Nothing, Nothing)
            ' Stays 0 unless DoesCaseExistWithSimilarCitation returns a positive case ID.
            Dim existingCaseID As Integer = 0
            ' True means an existing case is being reused. In that case the court type, case type,
            ' branch and open-date setup and the plaintiff, defendant and officer parties are all
            ' skipped, because the case already has them.
            Dim load As Boolean = False

            ' The setting name is compared without regard to case, and the first matching service
            ' setting wins.
            Dim tempCitationSetting = CourtGlobals.Globals.ServiceSettings.
                                                        Where(Function(x) String.Compare(x.SettingName, "allowMultipleCitationsPerCase", True) = 0).FirstOrDefault()
            ' A case is reused only if the setting value is "true" in any letter case and the
            ' citation has a violation date, an officer and a defendant party with a positive
            ' PartyID. If any of these is missing, a new case is always created.
            If tempCitationSetting IsNot Nothing AndAlso
                String.Compare(tempCitationSetting.SettingValue, "true", True) = 0 AndAlso
                citation IsNot Nothing AndAlso
                citation.ViolationDate > DateTime.MinValue AndAlso
                citation.OfficerID > 0 AndAlso
                party.PartyID > 0 Then

                ' A result of 0 or a negative value leaves tempCase as the new unsaved case.
                existingCaseID = DoesCaseExistWithSimilarCitation(citation, party, pGlobals)
                If existingCaseID > 0 Then
                    load = True
                    tempCase.Load(existingCaseID)
                End If
            End If

            ' Failures while saving the case or choosing its court type show "Failed to create a
            ' case." and return Nothing before any summary text is built.
            Try
                ' Save the case. subsequent linking and adding of related parties, charges etc. will be done
                ' within the newly created case object.
                tempCase.Save()
                ' After the save, only the ID is kept. The local object is disposed, and the rest
                ' of the method works on the instance CourtGlobals.Globals.OpenGlobalCase returns
                ' for that ID.
                Dim tempID As Integer = tempCase.ID
                tempCase.Dispose()
                tempCase = Nothing

                tempCase = CourtGlobals.Globals.OpenGlobalCase(tempID)

                ' The arresting case number is copied only when it is not blank. Trim is called
                ' directly, so MemoryArrestingCaseNumber is expected to be non-Nothing.
                If citation.MemoryArrestingCaseNumber.Trim.Length > 0 Then tempCase.ArrestingCaseNumber = citation.MemoryArrestingCaseNumber

                ' Link the citation to the case.
                tempCase.Citations.Add(citation)
                ' The citation gets both the CaseID and the case's Citations collection as its
                ' parent. The same link is made again near the end, after the case has been fully
                ' saved.
                citation.CaseID = tempCase.CaseID
                citation.ParentCollection = tempCase.Citations

                ' link the charge to the case.
                If pcharges.Count = 0 Then
                    ' Single-charge path: with no separate charge list, caseCharge is the one
                    ' charge for the citation, and it is tied to the case and to the citation.
                    tempCase.CaseCharges.Add(caseCharge)
                    caseCharge.CaseID = tempCase.CaseID
                    caseCharge.ParentCollection = tempCase.CaseCharges

                    ' set the charge citation id
                    caseCharge.SetCitation(citation)

                    ' Set the citation id.
                    caseCharge.CitationID = citation.CitationID
                Else
                    ' Multi-charge path: each charge not already in the case is linked to the case
                    ' and the citation. Its ProsecutorSequenceNumber is the collection count after
                    ' adding it, so numbering continues from existing charges. For example, a
                    ' reused case with 2 charges plus 3 new ones gives the new charges 3, 4 and 5.
                    For Each cc As cCaseCharge In pcharges
                        ' Read-only is cleared on every charge in the list, including ones the
                        ' case already holds, so the later status and fee updates can change them.
                        cc.BaseObjectReadOnly = False
                        If tempCase.CaseCharges.Contains(cc) = False Then
                            cc.CaseID = tempCase.CaseID
                            cc.CitationID = citation.ID

                            cc.ParentCollection = tempCase.CaseCharges

                            tempCase.CaseCharges.Add(cc)
                            cc.ProsecutorSequenceNumber = tempCase.CaseCharges.Count()
                        End If
                    Next

                    ' All charges are saved in one call before caseCharge is replaced by the one
                    ' with the lowest sequence number.
                    tempCase.CaseCharges.Save()
                    ' The charge with the lowest sequence number becomes caseCharge. The rest of the
                    ' method uses it as the primary charge.
                    caseCharge = pcharges.OrderBy(Function(x) x.ProsecutorSequenceNumber).FirstOrDefault()
                End If

                ' Update the party address row so it no longer has null CaseID
                If party IsNot Nothing Then
                    ' Addresses created before a case existed carry CreatedWithinCaseID -1. Each
                    ' of these is stamped with the case ID and saved one by one. Addresses with
                    ' any other value are left alone.
                    For nAddr = 0 To party.PartyAddresses.Count() - 1
                        If party.PartyAddresses.ElementAt(nAddr).CreatedWithinCaseID = -1 Then
                            party.PartyAddresses.ElementAt(nAddr).CreatedWithinCaseID = tempCase.CaseID
                            party.PartyAddresses.ElementAt(nAddr).Save()
                        End If
                    Next
                End If

                ' if the case is open set the charges to be read/write (temporarily)
                If Not (caseCharge Is Nothing) Then
                    ' A read-only primary charge is made writable and saved at once, so the later
                    ' edits and the final save in this method can change it.
                    If caseCharge.BaseObjectReadOnly Then
                        caseCharge.BaseObjectReadOnly = False
                        caseCharge.Save()
                    End If
                End If

                ' Runs only for a new case: it chooses the court type and case type, then sets the
                ' branch, open date, agency and jurisdiction and calls CreateNewCase.
                If (Not load) Then
                    ' A blank DefaultCourtTypeCode on the statute sends control to the Else
                    ' branch, where the court type is chosen without any statute default.
                    If (caseCharge.InitialStatute.DefaultCourtTypeCode.Trim.Length > 0) Then
                        ' don't bother asking user permission if they already have permission for the court type
                        ' Only ask if the user doesn't have permission to use that court type
                        If CourtGlobals.Globals.CourtTypes.Contains(caseCharge.InitialStatute.DefaultCourtTypeID) AndAlso
                            Not CourtGlobals.Globals.LoggedInParty.Rights.CanAdd(CourtGlobals.Globals.CourtTypes.Item(caseCharge.InitialStatute.DefaultCourtTypeID).GetRightName) Then
                            ' Reached when the statute's default court type is known but the
                            ' logged-in party lacks add rights for it. The user must pick from the
                            ' court types they may create. If exactly one is allowed, it is used
                            ' without showing a dialog.
                            If CourtGlobals.Globals.CourtTypes.GetCollectionByCreatePermissions(False).Count() = 1 Then
                                tempCase.CourtTypeID = CourtGlobals.Globals.CourtTypes.GetCollectionByCreatePermissions(False).Items(0).CourtTypeID
                            Else
                                ' The lookup dialog lists the creatable court types with their
                                ' code and description. The ID column is hidden and serves as the
                                ' value. A cancelled dialog leaves CourtTypeID unchanged, and if
                                ' it is still 0 the traffic fallback below applies.
                                Using tlookup As New DradaNo.frmLookup(String.Empty, Nothing)
                                    ' The permission-filtered collection is fetched again for each
                                    ' use rather than stored in a variable.
                                    tlookup.DataSource = CourtGlobals.Globals.CourtTypes.GetCollectionByCreatePermissions(False)

                                    ' initialize the lookup control
                                    Dim ccol As New DradaNo.FENRIZAColumnInfo("CourtType")
                                    ccol.Caption = "CourtType"
                                    ccol.ShowOnSearch = False

                                    Dim ccol2 As New DradaNo.FENRIZAColumnInfo("CourtTypeDescription")
                                    ccol2.Caption = "Description"
                                    ccol2.ShowOnSearch = False

                                    Dim ccol3 As New DradaNo.FENRIZAColumnInfo("CourtTypeID")
                                    ccol3.Hidden = True
                                    ccol3.ShowOnSearch = False

                                    ' Add the columns to the result lookup control
                                    tlookup.LookupControl.GridColumns.Add(ccol)
                                    tlookup.LookupControl.GridColumns.Add(ccol2)
                                    tlookup.LookupControl.GridColumns.Add(ccol3)

                                    ' Because the value field is CourtTypeID, SelectedValue holds
                                    ' the chosen ID, which CIntFromObj converts when the user
                                    ' clicks OK.
                                    tlookup.LookupControl.ValueFieldName = "CourtTypeID"

                                    ' Search is turned off, and no column shows on search, so the
                                    ' dialog works as a plain pick list.
                                    tlookup.LookupControl.ShowSearch = False

                                    If tlookup.ShowDialog() = DialogResult.OK Then
                                        tempCase.CourtTypeID = FENRIZALib.Conversion.CIntFromObj(tlookup.SelectedValue)
                                    End If
                                End Using
                            End If
                        Else
                            ' Reached when the user can add the statute's court type, and also
                            ' when that court type ID is not in CourtTypes at all. The statute's
                            ' default ID is assigned in both cases.
                            tempCase.CourtTypeID = caseCharge.InitialStatute.DefaultCourtTypeID
                        End If

                        ' Default Case Type.
                        If caseCharge.InitialStatute.DefaultCaseTypeID > 0 AndAlso tempCase.CaseTypeID = 0 Then
                            ' The statute's DefaultCaseTypeID is preferred over its CaseTypeID,
                            ' and either is applied only while the case has no case type yet. For
                            ' example, if Default is 0 and CaseTypeID is 7, the case gets 7.
                            tempCase.CaseTypeID = caseCharge.InitialStatute.DefaultCaseTypeID
                        ElseIf caseCharge.InitialStatute.CaseTypeID > 0 AndAlso tempCase.CaseTypeID = 0 Then
                            tempCase.CaseTypeID = caseCharge.InitialStatute.CaseTypeID
                        End If
                    Else
                        ' if a court type is not defined, intialize court type to traffic. so we dont get a null foreign key exception

                        If CourtGlobals.Globals.CourtTypes.GetCollectionByCreatePermissions(False).Count() = 1 Then
                            ' With no court type on the statute, the same choice is made as above:
                            ' the only creatable court type if there is one, otherwise the lookup
                            ' dialog.
                            tempCase.CourtTypeID = CourtGlobals.Globals.CourtTypes.GetCollectionByCreatePermissions(False).Items(0).CourtTypeID
                        Else
                            ' This dialog is set up exactly like the one in the statute branch. A
                            ' change to one usually needs the same change in the other.
                            Using tlookup As New DradaNo.frmLookup(String.Empty, Nothing)
                                tlookup.DataSource = CourtGlobals.Globals.CourtTypes.GetCollectionByCreatePermissions(False)

                                ' initialize the lookup control
                                Dim ccol As New DradaNo.FENRIZAColumnInfo("CourtType")
                                ccol.Caption = "CourtType"
                                ccol.ShowOnSearch = False

                                Dim ccol2 As New DradaNo.FENRIZAColumnInfo("CourtTypeDescription")
                                ccol2.Caption = "Description"
                                ccol2.ShowOnSearch = False

                                Dim ccol3 As New DradaNo.FENRIZAColumnInfo("CourtTypeID")
                                ccol3.Hidden = True
                                ccol3.ShowOnSearch = False

                                ' Add the columns to the result lookup control
                                tlookup.LookupControl.GridColumns.Add(ccol)
                                tlookup.LookupControl.GridColumns.Add(ccol2)
                                tlookup.LookupControl.GridColumns.Add(ccol3)

                                tlookup.LookupControl.ValueFieldName = "CourtTypeID"

                                tlookup.LookupControl.ShowSearch = False

                                If tlookup.ShowDialog() = DialogResult.OK Then
                                    tempCase.CourtTypeID = FENRIZALib.Conversion.CIntFromObj(tlookup.SelectedValue)
                                End If
                            End Using
                        End If
                    End If

                    ' if the court type was not set, then set it to traffic.
                    If tempCase.CourtTypeID = 0 Then
                        ' A case still without a court type, for example after a cancelled dialog,
                        ' gets the court type whose code is "TR".
                        tempCase.CourtTypeID = CourtGlobals.Globals.CourtTypes.GetByCourtType("TR").CourtTypeID
                    End If


                    ' save parties and charge.
                    With tempCase
                        ' A positive branch passed in by the caller wins. Otherwise the current
                        ' database user's party record is loaded into a temporary party that is
                        ' disposed right after its CountyBranchID is copied.
                        If pCountyBranchID > 0 Then
                            .CountyBranchID = pCountyBranchID
                        Else
                            Dim p As New cParty(Nothing, Nothing)
                            p.Load(CourtGlobals.Globals.Database.CurrentUser.PartyID)
                            ' Set the Countybranchid to the current clerk
                            .CountyBranchID = p.CountyBranchID
                            p.Dispose()
                        End If

                        ' The open date comes from the database's current date and time, not the
                        ' local clock, and the same value is passed to CreateNewCase.
                        .CaseOpenDate = CourtGlobals.Globals.Database.GetCurrentDateTime()
                        .AgencyID = citation.AgencyID
                        .JurisdictionID = citation.JurisdictionID
                        ' CreateNewCase runs only after the court type, branch, agency and
                        ' jurisdiction are set. The case is then saved and its docket images
                        ' resaved with 0 as the argument.
                        .CreateNewCase(.CaseOpenDate, False, 0, False, False)

                        ' save the case.
                        .Save()
                        .ResaveDocketImagesIfNecessary(0)

                    End With
                End If
            Catch ex As Exception
                DradaNo.FENRIZAControlGlobal.ShowError(ex, "Failed to create a case.")
                Return Nothing
            End Try

            Dim sb As New StringBuilder()
            ' This first summary line is the same whether the case was newly created or reused.
            sb.AppendLine(String.Format("Case # {0} has been created for this citation.", tempCase.CaseNumber))

            ' For each charge on the case, CaseID and InitialStatuteID are reset to 0 with dirty
            ' marking suppressed. The original values are then assigned again through the normal
            ' setters, and each charge is saved.
            For Each c As cCaseCharge In tempCase.CaseCharges
                ' The statute ID is saved here because it is zeroed just below and restored
                ' afterwards.
                Dim tnewID As Integer = c.InitialStatuteID

                ' The Finally block turns the suppression flag off even if one of the assignments
                ' throws.
                Try
                    c.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
                    c.CaseID = 0
                    c.InitialStatuteID = 0
                Finally
                    c.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
                End Try

                c.CaseID = tempCase.CaseID

                ' Avoid duplicate calls to AddFees by setting a flag in cCaseCharge. The fees are updated below.
                c.SuppressAddFees = True
                c.InitialStatuteID = tnewID
                c.SuppressAddFees = False

                c.Save()
            Next

            With tempCase
                ' The plaintiff, defendant and officer parties are added only to a new case.
                If (Not load) Then
                    ' Add the parties
                    ' In case the plaintiff is null, we use the agency.
                    'Plaintiff
                    Dim caseParty As cCaseParty = Nothing
                    ' This party is loaded from citation.AgencyID only for its display name in the
                    ' summary. The party actually linked is the court type's
                    ' DefaultPlaintiffPartyID when it is positive, otherwise the case AgencyID
                    ' taken from the citation.
                    Dim plaintiffParty = New cParty(Nothing, Nothing)
                    plaintiffParty.Load(citation.AgencyID)
                    ' Each party has its own Try. A failure appends a failure line, shows the
                    ' whole summary so far as a critical court exception, and then moves on to the
                    ' next party.
                    Try
                        ' Also use the default plaintiff party of the court type when the case gets created from a citation
                        caseParty = tempCase.CaseParties.CreateNew("PLTF")
                        If Not tempCase.CourtType Is Nothing AndAlso tempCase.CourtType.DefaultPlaintiffPartyID > 0 Then
                            caseParty.PartyID = tempCase.CourtType.DefaultPlaintiffPartyID
                        Else
                            caseParty.PartyID = .AgencyID

                        End If
                        caseParty.Save()

                        sb.AppendLine(String.Format("Plaintiff {0} has been added to the case.", plaintiffParty.DisplayName))
                    Catch ex As Exception
                        sb.AppendLine(String.Format("Failed to add plaintiff {0} to the case.", plaintiffParty.DisplayName))
                        Dim ce = New CourtException(sb.ToString, CourtException.ExceptionType.Database, CourtException.ResponseType.OK)
                        pGlobals.ShowCourtException("Failed To Add Plaintiff", CourtException.MessageType.Critical, ce)
                    End Try

                    plaintiffParty = Nothing

                    'Defendant
                    Try
                        ' The defendant is the party passed in, added with the "DEF" case party
                        ' type.
                        caseParty = tempCase.CaseParties.CreateNew("DEF")
                        caseParty.PartyID = party.PartyID
                        caseParty.Save()
                        sb.AppendLine(String.Format("Defendant {0} has been added to the case", party.DisplayName))

                        'Add address
                        If Not caseParty.Party Is Nothing Then
                            ' The defendant's address is the first party address flagged
                            ' UseForCitation, or the CurrentAddress if none is flagged. A case
                            ' party address is created only when the case party has none yet.
                            Dim defAddress As cPartyAddress = caseParty.Party.PartyAddresses.Where(Function(x) x.UseForCitation).FirstOrDefault()
                            If defAddress Is Nothing Then defAddress = caseParty.Party.CurrentAddress
                            If Not defAddress Is Nothing Then
                                If caseParty.CasePartyAddresses.Count() = 0 Then
                                    Dim defCaseAddress As cCasePartyAddress = caseParty.CasePartyAddresses.CreateNew()
                                    defCaseAddress.PartyAddressID = defAddress.PartyAddressID
                                End If
                            End If
                        End If

                    Catch ex As Exception
                        sb.AppendLine(String.Format("Failed to add defendant {0} to the case.", party.DisplayName))
                        Dim ce = New CourtException(sb.ToString, CourtException.ExceptionType.Database, CourtException.ResponseType.OK)
                        pGlobals.ShowCourtException("Failed To Add Defendant", CourtException.MessageType.Critical, ce)
                    End Try

                    'Officer
                    If citation.OfficerID > 0 Then
                        ' The officer party is loaded only for its display name in the summary.
                        ' The case party itself takes citation.OfficerID directly.
                        Dim officerParty = New cParty(Nothing, Nothing)
                        officerParty.Load(citation.OfficerID)
                        Try
                            caseParty = tempCase.CaseParties.CreateNew("OFF")
                            caseParty.PartyID = citation.OfficerID
                            caseParty.Save()
                            sb.AppendLine(String.Format("Officer {0} has been added to the case", officerParty.DisplayName))
                        Catch ex As Exception
                            sb.AppendLine(String.Format("Failed to add officer {0} to the case.", officerParty.DisplayName))
                            Dim ce = New CourtException(sb.ToString, CourtException.ExceptionType.Database, CourtException.ResponseType.OK)
                            pGlobals.ShowCourtException("Failed To Add Officer", CourtException.MessageType.Critical, ce)
                        End Try
                    End If
                End If

                'Save the additional parties (e.g. a transferee) to the case per citation.  This adds only 
                'newly added parties on the transfer, and this is the only place we will be able to get 
                'the "creator" role that may have already been used before in an ongoing case that uses this citation.
                If pAdditionalParties.Count > 0 Then
                    ' Additional parties are added for both new and reused cases. The party types
                    ' used to decide on addresses are those for the case's case type, or for its
                    ' court type if the case type has none.
                    Dim caseParty As cCaseParty = Nothing
                    Try
                        Dim tempParties As List(Of cCasePartyType) = CourtGlobals.Globals.CasePartyTypes.Where(Function(x) x.CaseTypeID = tempCase.CaseTypeID).ToList()
                        If tempParties.Count() = 0 Then
                            tempParties = CourtGlobals.Globals.CasePartyTypes.Where(Function(x) x.CourtTypeID = tempCase.CourtTypeID).ToList()
                        End If

                        Dim partyType As cCasePartyType = Nothing
                        Dim additionalParty As cPartyInfo = Nothing
                        For Each additionalParty In pAdditionalParties
                            ' Each additional party is saved before its address is considered. One
                            ' Try wraps the whole loop, so a failure skips every party after it.
                            caseParty = tempCase.CaseParties.CreateNew(additionalParty.CasePartyType)
                            caseParty.PartyID = additionalParty.PartyID
                            caseParty.Save()

                            ' A current address is attached only when the party type is found and
                            ' its SpecialUseCode is neither 3 nor 4. Unknown types get no address.
                            partyType = tempParties.Where(Function(x) x.CasePartyType = additionalParty.CasePartyType).FirstOrDefault()
                            If Not partyType Is Nothing AndAlso partyType.SpecialUseCode <> 3 AndAlso partyType.SpecialUseCode <> 4 Then
                                If Not caseParty.Party.CurrentAddress Is Nothing Then
                                    caseParty.CasePartyAddresses.CreateNew().PartyAddressID = caseParty.Party.CurrentAddress.PartyAddressID
                                End If
                            End If

                        Next
                    Catch ex As Exception
                        sb.AppendLine("Failed to add additional parties to the case.")
                        Dim ce = New CourtException(sb.ToString, CourtException.ExceptionType.Database, CourtException.ResponseType.OK)
                        pGlobals.ShowCourtException("Failed To Add Additional Parties", CourtException.MessageType.Critical, ce)
                    End Try
                End If

                ' The case is saved after the parties are added, before the primary charge and the
                ' citation are linked again.
                .Save()

                Try
                    ' AddCharge is called only if the primary charge is not already in the
                    ' collection, for example when an earlier step did not add it.
                    If Not tempCase.CaseCharges.Contains(caseCharge) Then
                        caseCharge.CaseID = tempCase.CaseID
                        tempCase.CaseCharges.AddCharge(caseCharge)
                        caseCharge.ParentCollection = tempCase.CaseCharges
                    End If
                    sb.AppendLine(String.Format("Charge {0} has been added to the case", caseCharge.SummaryText))
                Catch ex As Exception
                    sb.AppendLine(String.Format("Failed to add charge {0} to the case.", caseCharge.SummaryText))
                    Dim ce = New CourtException(sb.ToString, CourtException.ExceptionType.Database, CourtException.ResponseType.OK)
                    pGlobals.ShowCourtException("Failed To Add Charge", CourtException.MessageType.Critical, ce)
                End Try

                ' The citation is linked again after the case saves, added with AddItem only when
                ' it is missing, and then saved.
                citation.CaseID = tempCase.CaseID
                'set the citation parent collection to the cases citations collection
                citation.ParentCollection = tempCase.Citations
                If Not tempCase.Citations.Contains(citation) Then
                    tempCase.Citations.AddItem(citation)
                End If
                citation.Save()
                sb.AppendLine("Citation has been linked to the case.")

                ' Single-charge path: the primary charge takes its status, arrest details and
                ' sequence from the case. The count fields all equal the case's charge count, so a
                ' reused case that now holds 3 charges gives this charge 3 for each.
                If pcharges.Count = 0 Then

                    With caseCharge
                        .SetCitation(citation)
                        .CitationID = citation.CitationID
                        .ChargeCount = tempCase.CaseCharges.Count()
                        .InitialSequenceNumber = tempCase.CaseCharges.Count()
                        .ProsecutorSequenceNumber = tempCase.CaseCharges.Count()
                        ' "CI" is the fallback when the lookup group InitialChargeStatus has no
                        ' "citationfiled" entry. Otherwise that lookup's Code is used.
                        Dim chargeStatusCode As String = "CI"
                        Dim l As cLookup = CourtGlobals.Globals.Lookups.GetByLookupGroupLookupKey("InitialChargeStatus", "citationfiled")
                        If l IsNot Nothing Then chargeStatusCode = l.Code
                        .InitialChargeStatus = chargeStatusCode
                        .ArrestingAgencyID = citation.AgencyID
                        ' A non-blank memory arresting case number is used trimmed. Otherwise the
                        ' value is the citation number, a hyphen and the check digit, so "A123"
                        ' with check digit "4" gives "A123-4".
                        If citation.MemoryArrestingCaseNumber.Trim.Length > 0 Then .ArrestingCaseNumber = citation.MemoryArrestingCaseNumber.Trim Else .ArrestingCaseNumber = citation.CitationNumber + "-" + citation.CheckDigit
                        .OffenseDate = citation.ViolationDate
                        ' ArrestDate is the database's current time, while OffenseDate keeps the
                        ' citation's violation date.
                        .ArrestDate = .GlobalClass.Database.GetCurrentDateTime()
                        ' The arrest name is the defendant's party name of the Person type.
                        .ArrestPartyNameID = party.PartyNames.GetByPartyNameType(cPartyName.enumPartyNameType.Person).PartyNameID
                        Try
                            ' A fee failure is reported to the user, but the charge is still saved
                            ' afterwards.
                            .UpdateCaseFees(False, "")
                            sb.AppendLine("Fees on this case have been updated")
                        Catch ex As Exception
                            sb.AppendLine("An error occurred while updating fees on the case")
                            sb.AppendLine("Please inspect the fees on this case to make sure they are correct")
                            Dim ce = New CourtException(sb.ToString, CourtException.ExceptionType.Database, CourtException.ResponseType.OK)
                            pGlobals.ShowCourtException("Failed To Update Fees", CourtException.MessageType.Critical, ce)
                        End Try

                        .Save()
                    End With
                Else
                    'citation may have multiple charges
                    For Each tcharge As cCaseCharge In pcharges

                        ' Multi-charge path: a charge whose parent case has no court type gets the
                        ' case's type. The charges then get the same status, arresting and fee
                        ' settings as the single path, but their sequence numbers keep the values
                        ' set in the first loop.
                        If tcharge.ParentCase.CourtTypeID <= 0 Then
                            tcharge.ParentCase.CourtTypeID = tempCase.CourtTypeID
                        End If
                        tcharge.SetCitation(citation)
                        tcharge.CitationID = citation.CitationID
                        Dim chargeStatusCode As String = "CI"
                        Dim l As cLookup = CourtGlobals.Globals.Lookups.GetByLookupGroupLookupKey("InitialChargeStatus", "citationfiled")
                        If l IsNot Nothing Then chargeStatusCode = l.Code
                        tcharge.InitialChargeStatus = chargeStatusCode
                        tcharge.ArrestingAgencyID = citation.AgencyID
                        If citation.MemoryArrestingCaseNumber.Trim.Length > 0 Then tcharge.ArrestingCaseNumber = citation.MemoryArrestingCaseNumber.Trim Else tcharge.ArrestingCaseNumber = citation.CitationNumber + "-" + citation.CheckDigit
                        tcharge.OffenseDate = citation.ViolationDate
                        tcharge.ArrestDate = tcharge.GlobalClass.Database.GetCurrentDateTime()
                        tcharge.ArrestPartyNameID = party.PartyNames.GetByPartyNameType(cPartyName.enumPartyNameType.Person).PartyNameID
                        Try
                            tcharge.UpdateCaseFees(False, "")
                            sb.AppendLine("Fees on this case have been updated")
                        Catch ex As Exception
                            sb.AppendLine("An error occurred while updating fees on the case")
                            sb.AppendLine("Please inspect the fees on this case to make sure they are correct")
                            Dim ce = New CourtException(sb.ToString, CourtException.ExceptionType.Database, CourtException.ResponseType.OK)
                            pGlobals.ShowCourtException("Failed To Update Fees", CourtException.MessageType.Critical, ce)
                        End Try
                        tcharge.Save()

                    Next
                End If

                ' The case's dockets are reloaded after all the saves above, before the citation's
                ' autodocket is read.
                .CaseDockets.Refresh()

                'autodocket the citation image

                Try
                    ' When the citation has no autodocket, this whole image step is skipped, yet
                    ' the success line below is still appended.
                    Dim d As cCaseDocket = citation.CitationAutoDocket
                    If d IsNot Nothing Then
                        'Moving all Documents to Non New state
                        Dim images As cDocuments = cDocuments.LoadDocumentsForCitation(citation.ID)

                        ' pagecnt is the current count of the docket's first document set. Each
                        ' citation image is moved under the docket, given DocumentSequence 1, and
                        ' has its PageSequence shifted by pagecnt. For example, with 2 existing
                        ' pages, images numbered 1 and 2 become 3 and 4.
                        Dim pagecnt = d.Documents(0).Count(1)
                        For Each img As cDocument In images
                            img.SourceTableName = d.GetTableName
                            img.SourceTableID = d.CaseDocketID
                            img.DocumentSequence = 1
                            img.PageSequence += pagecnt
                        Next
                        ' The new page order and source are saved before the images are moved into
                        ' the docket's document set.
                        images.Save()

                        Dim doc As cDocument = Nothing
                        ' The loop runs backwards because images.Remove shrinks the collection; a
                        ' forward loop would skip the item after each removal. Only images not
                        ' already in the docket's first set are moved.
                        For i = images.Count() - 1 To 0 Step -1
                            doc = images.Items(i)
                            If Not d.Documents(0).ContainsItem(doc.ID) Then
                                images.Remove(doc)
                                d.Documents(0).Add(doc)
                            End If
                        Next
                        doc = Nothing
                        ' The image collection is disposed after its items are handed to the
                        ' docket. The documents it held now live in the docket's set.
                        images.Dispose()

                        tempCase.ResaveDocketImagesIfNecessary(0)

                        ' Stamp the images that were not stamped yet and wait for the stamping to finish.
                        If CourtGlobals.Globals.Settings.CentralScanImprint Then
                            ' When CentralScanImprint is on, each unstamped document gets its
                            ' stream copied to ImageToImprint, is queued, and starts stamping
                            ' asynchronously. The current page count of the set is passed as the
                            ' imprint text.
                            Dim stampQueue As New Queue(Of cDocument)
                            Dim stampDoc As cDocument
                            For Each stampDoc In d.Documents(0)
                                If Not stampDoc.ImageStamped Then
                                    stampDoc.ImageToImprint = stampDoc.ImageStream
                                    stampQueue.Enqueue(stampDoc)
                                    stampDoc.StampImageAsync(d.Documents(0).Count(1).ToString(), False, "")
                                End If
                            Next

                            If stampQueue.Count > 0 Then
                                Try
                                    Dim waitCount As Integer = 0
                                    Dim processedCount As Integer = 0
                                    Dim timedOut As Boolean = False
                                    Dim stampedDoc As cDocument = Nothing
                                    ' The queue is polled every 100 ms. Each document that has
                                    ' finished but is not yet processed is rolled back if stamping
                                    ' failed, then saved, its stream disposed, and marked
                                    ' processed. Nothing is dequeued in this loop, so the queue
                                    ' count stays fixed.
                                    While stampQueue.Count > 0 AndAlso Not timedOut
                                        For j = 0 To stampQueue.Count - 1
                                            If stampQueue.ElementAt(j).ImprintFinished AndAlso Not stampQueue.ElementAt(j).AsyncImprintProcessed Then
                                                processedCount += 1
                                                waitCount = 0
                                                stampedDoc = stampQueue.ElementAt(j)
                                                If Not stampedDoc.AsyncImprintSuccessful Then
                                                    stampedDoc.RollBackImprint()
                                                End If
                                                stampedDoc.Save()
                                                stampedDoc.DisposeOfImageStream()
                                                stampedDoc.AsyncImprintProcessed = True
                                                stampedDoc = Nothing
                                            End If
                                        Next
                                        ' processedCount adds up the documents handled across all
                                        ' passes, so it equals the queue count once every document
                                        ' is done.
                                        If processedCount = stampQueue.Count Then
                                            Exit While
                                        End If
                                        System.Threading.Thread.Sleep(100)
                                        waitCount += 1
                                        ' waitCount resets whenever a document finishes, so the
                                        ' timeout means 150 polls in a row without progress, about
                                        ' 15 seconds.
                                        If waitCount >= 150 Then
                                            timedOut = True
                                        End If
                                    End While
                                    ' On timeout, every queued document whose stamp did not
                                    ' succeed is rolled back, including ones still in progress.
                                    ' The queue is emptied and the user is told that not all
                                    ' images were stamped.
                                    If timedOut Then
                                        While stampQueue.Count > 0
                                            stampedDoc = stampQueue.Dequeue()
                                            If stampedDoc IsNot Nothing AndAlso Not stampedDoc.AsyncImprintSuccessful Then
                                                stampedDoc.RollBackImprint()
                                            End If
                                        End While
                                        stampedDoc = Nothing
                                        MessageBox.Show("Not all images were stamped", "Stamping Failure", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                    End If
                                Catch ex As Exception
                                    ' The exception is rethrown after the Finally block clears the
                                    ' queue. It then reaches the handler below, which reports that
                                    ' the citation images could not be copied.
                                    Throw
                                Finally
                                    stampQueue.Clear()
                                End Try
                            End If
                        End If

                        ' The docket's DocumentCount is taken from its first document set after
                        ' the moves and stamping. The icon is updated, the docket saved, and only
                        ' this docket's images resaved.
                        d.DocumentCount = d.Documents(0).Count(1)
                        d.SetDocketIcon()
                        d.Save()
                        tempCase.ResaveDocketImagesIfNecessary(d.ID)
                        d = Nothing

                    End If

                    sb.AppendLine("Citation images have been copied to the citation autodocket.")
                Catch ex As Exception


                    sb.AppendLine("Failed to copy the citation images to the citation autodocket.")
                    Dim ce = New CourtException(sb.ToString, CourtException.ExceptionType.Database, CourtException.ResponseType.OK)
                    pGlobals.ShowCourtException("Failed To Copy Citation Image", CourtException.MessageType.Critical, ce)
                End Try

                ' The validation flag is set just before the final citation save so that it is
                ' stored.
                citation.ValidateCitationForTCATS = True

                citation.Save()
                caseCharge.Save()
                tempCase.AssignJudge()
                ' The judge is assigned before the final case save. After that the citation is
                ' checked in with hasCase equal to CaseID > 0, which stamps completion and may
                ' mark its batch complete.
                tempCase.Save()

                ' Check in the citation into a case immediately instead of waiting for Complete.
                CheckInCitation(citation, (tempCase.CaseID > 0))
                Return tempCase
            End With
        Catch ex As Exception
            ' Only the exception's message is kept, wrapped in a critical court exception shown to
            ' the user.
            Dim ce = New CourtException(ex.Message, CourtException.ExceptionType.Database, CourtException.ResponseType.OK)
            pGlobals.ShowCourtException("Error Creating Case", CourtException.MessageType.Critical, ce)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Adds a citation, its charges, the defendant and any extra parties to a case that already
    ''' exists. It creates no case and calculates no fees. Nothing is caught here, so exceptions go
    ''' to the caller. The case itself is saved before the additions, and the charges, parties and
    ''' citation are saved at the end.
    ''' </summary>
    Public Shared Sub SaveCitationInfo(ByVal pcase As cCase, ByVal caseCharge As cCaseCharge, ByVal party As cParty, ByVal statute As cStatute,
                                       ByVal citation As cCitation, ByVal pAdditionalParties As List(Of cPartyInfo),
                                       ByVal pCharges As List(Of cCaseCharge))
        ' Save case information.
        ' Set the citation id.
        ' Link the party with the case
        ' Link the citation with the case.
        ' Link/add charge to the case.

        If citation.MemoryArrestingCaseNumber.Trim.Length > 0 Then pcase.ArrestingCaseNumber = citation.MemoryArrestingCaseNumber

        ' save the case.
        pcase.Save()

        ' save citation.
        If Not citation Is Nothing AndAlso Not (pcase.Citations.Contains(citation.ID)) Then
            ' Citations.Contains is checked by citation ID, so a citation already on the case is
            ' not added twice.
            pcase.Citations.Add(citation)
        End If

        ' save parties.
        Dim sissuingcharge As cCaseCharge
        ' With no charge list, one charge for the statute is created unless the case already holds
        ' it. If it does, the existing charge with that statute is pointed at the citation.
        If pCharges.Count = 0 Then
            'non supplemental case flow
            If pcase.CaseCharges.ContainsCharge(statute.StatuteID) <= 0 Then
                ' The new charge gets the statute and the citation ID. The remaining charge fields
                ' keep whatever CreateNew gives them.
                With pcase.CaseCharges.CreateNew
                    .InitialStatuteID = statute.StatuteID
                    .CitationID = citation.ID
                End With
            Else
                sissuingcharge = pcase.CaseCharges.Where(Function(x) x.InitialStatuteID = statute.ID).FirstOrDefault()
                If sissuingcharge IsNot Nothing Then
                    sissuingcharge.CitationID = citation.ID
                End If
            End If
        Else
            'one or more charges on the citation
            For Each cc As cCaseCharge In pCharges
                ' Multi-charge path: read-only is cleared on every charge, and only charges
                ' missing from the case are linked and added.
                cc.BaseObjectReadOnly = False
                If Not pcase.CaseCharges.Contains(cc) Then
                    cc.CaseID = pcase.CaseID
                    cc.CitationID = citation.ID
                    pcase.CaseCharges.Add(cc)
                    cc.ParentCollection = pcase.CaseCharges
                End If
            Next
            ' The caller's charge list is emptied once its charges have been moved onto the case.
            pCharges.Clear()
        End If

        ' The defendant is added with the court type's defendant party type only if that party is
        ' not already on the case with that type.
        If Not pcase.CaseParties.ContainsPartyIDCasePartyType(party.PartyID, pcase.CourtType.CasePartyTypeDEF) Then
            Dim defaultParty As cCaseParty = pcase.CaseParties.CreateNew()
            defaultParty.PartyID = party.PartyID
            defaultParty.CasePartyType = pcase.CourtType.CasePartyTypeDEF
        End If

        If pAdditionalParties.Count > 0 Then
            ' Additional parties are added each call with no duplicate check, and each one is
            ' saved as soon as it is created.
            For Each tparty As cPartyInfo In pAdditionalParties
                Dim newCaseParty As cCaseParty = pcase.CaseParties.CreateNew(tparty.CasePartyType)
                newCaseParty.PartyID = tparty.PartyID
                newCaseParty.Save()

            Next
        End If

        ' save case charge.
        pcase.CaseCharges.Save()
        ' Charges are saved before parties, and the citation is saved last.
        pcase.CaseParties.Save()
        citation.Save()
    End Sub

    ''' <summary>
    ''' Checks in each citation in the batch.
    ''' </summary>
    ''' <param name="batch"></param>
    ''' <remarks></remarks>
    Public Shared Sub CheckInCitation(ByVal batch As cBatch)
        ' Every citation in the batch has its check-out cleared and is saved. Completion is
        ' stamped only on citations linked to a case, and this overload never updates the batch's
        ' own complete date.
        For Each citation As cCitation In batch.Citations
            If citation.CaseID > 0 Then
                citation.CompleteDate = CourtGlobals.Globals.Database.GetCurrentDateTime()
                citation.CompleteByUserID = CourtGlobals.Globals.LoggedInParty.PartyID
            End If

            ' Clearing both check-out fields is what frees a citation for GetBatch and
            ' GetNextCitation to check out again.
            citation.CheckOutByUserID = 0
            citation.CheckOutDate = Nothing
            citation.Save()
        Next
    End Sub

    ''' <summary>
    ''' Meant to be used exclusively by the citation search form.
    ''' </summary>
    ''' <param name="fullCitationNumber">A full, 15 digit citation number.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CheckOutCitation(ByVal fullCitationNumber As String) As cCitation
        ' CitationID 0 on the returned citation means no match, and Nothing is returned without a
        ' check-out. A match is checked out to the logged-in party whatever its current check-out
        ' state.
        Dim citation As cCitation = cCitations.GetCitationByCitationNumber(fullCitationNumber)
        If citation.CitationID = 0 Then
            Return Nothing
        Else
            With citation
                .CheckOutByUserID = CourtGlobals.Globals.LoggedInParty.PartyID
                .CheckOutDate = CourtGlobals.Globals.Database.GetCurrentDateTime()
                .Save()
            End With

            Return citation
        End If
    End Function

    ''' <summary>
    ''' Assumes the citation has been successfully entered into a case.  Marks citation record
    ''' appropriately and checks in the citation. If all citations in a batch are complete, marks
    ''' the batch complete too
    ''' </summary>
    ''' <param name="citation"></param>
    ''' <remarks></remarks>
    Public Shared Sub CheckInCitation(ByVal citation As cCitation, ByVal hasCase As Boolean)
        ' hasCase controls only the completion stamp. The check-out is cleared and the citation
        ' saved in every case, and then the batch is checked for completion.
        With citation
            If hasCase Then
                .CompleteDate = CourtGlobals.Globals.Database.GetCurrentDateTime()
                .CompleteByUserID = CourtGlobals.Globals.LoggedInParty.PartyID
            End If
            .CheckOutByUserID = 0
            .CheckOutDate = Nothing

            .Save()
        End With

        UpdateBatchCompleteDate(citation.BatchID)
    End Sub

    ''' <summary>
    ''' If indicated batch has no incomplete citations (typically because the final one was just checked in), update column
    ''' that indicates the batch entry completion.
    ''' </summary>
    ''' <param name="batchId"></param>
    ''' <remarks></remarks> 
    Private Shared Sub UpdateBatchCompleteDate(ByVal batchId As Integer)
        ' A BatchID of 0 means the citation belongs to no batch, so there is nothing to update.
        If batchId = 0 Then Exit Sub

        ' The Using block disposes the batch on every path, including the early Exit Sub.
        Using batch As New cBatch(Nothing, Nothing)
            batch.Load(batchId)

            ' Only proceed if the batch was loaded.
            If batch.BatchID <= 0 Then Exit Sub

            ' The complete date is written only once: when no citations are left incomplete and
            ' the batch has no complete date yet (MinValue). Later check-ins never overwrite it.
            If batch.CitationCountNotComplete(0) = 0 AndAlso batch.CompleteDate = DateTime.MinValue Then
                batch.CompleteDate = CourtGlobals.Globals.Database.GetCurrentDateTime
                batch.Save()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Returns true if all of the citations in the current batch have been entered, false
    ''' otherwise.
    ''' </summary>
    ''' <param name="batch"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function AllCitationsComplete(ByVal batch As cBatch) As Boolean
        ' Applies the same zero-incomplete test that UpdateBatchCompleteDate uses, without
        ' checking the batch's complete date.
        Return batch.CitationCountNotComplete(0) = 0

    End Function

    ''' <summary>
    ''' Loads the batch and checks out to the current user each of its citations
    ''' that has a document and is not yet complete, checked out or linked to a case.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function GetBatch(ByVal batchID As Integer) As cBatch
        ' The batch is returned undisposed, so the caller owns it. Only citations that have a
        ' document and are not completed, checked out or linked to a case are checked out; the
        ' others keep their state.
        Dim b As New cBatch(Nothing, Nothing)


        b.Load(batchID)


        ' Check out the citations.
        For Each c As cCitation In b.Citations
            If c.DocumentID > 0 AndAlso c.CompleteByUserID = 0 AndAlso c.CheckOutByUserID = 0 AndAlso c.CaseID = 0 Then
                c.CheckOutByUserID = CourtGlobals.Globals.LoggedInParty.PartyID
                c.CheckOutDate = CourtGlobals.Globals.Database.GetCurrentDateTime()
                c.Save()
            End If
        Next

        Return b
    End Function

    ''' <summary>
    ''' Given batch, returns the first citation with incomplete data, or to-be-scanned image.
    ''' If batch is Nothing, simply gets the next available citation.
    ''' </summary>
    ''' <param name="batch"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetNextCitation(ByVal batch As cBatch) As cBatchCitation
        ' With no batch, the next citation system-wide is fetched and checked out. With a batch,
        ' NextIncompleteCitation is wrapped without a check-out, and Nothing is returned when that
        ' call returns Nothing.
        If batch Is Nothing Then
            Return GetNextCitation()
        Else
            Dim c As cCitation = batch.NextIncompleteCitation()
            If c IsNot Nothing Then
                Return New cBatchCitation(c)
            Else
                Return Nothing
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns next available citation 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetNextCitation() As cBatchCitation
        ' The logged-in party ID is passed to the lookup. A CitationID of 0 means none is
        ' available; the citation is then not saved but is still wrapped and returned, unlike the
        ' batch overload.
        Dim citation As cCitation = cCitations.GetNextCitation(CourtGlobals.Globals.LoggedInParty.PartyID)
        If citation.CitationID > 0 Then
            citation.CheckOutByUserID = CourtGlobals.Globals.LoggedInParty.PartyID
            citation.CheckOutDate = CourtGlobals.Globals.Database.GetCurrentDateTime()
            citation.Save()
        End If

        Return New cBatchCitation(citation)
    End Function

    Public Shared Sub PrintBatchWrapper(ByVal batchid As Integer)
        ' The batch is loaded by ID, its summary printed through Print.PrintSummary, and then
        ' disposed by the Using block.
        Using batch As New cBatch(Nothing, Nothing)
            batch.Load(batchid)
            If batch IsNot Nothing Then
                Print.PrintSummary(batch)
            End If
        End Using
    End Sub

    Public Shared Function GetBatchesForAgency(ByVal agency As String, ByVal fromDate As Date, ByVal toDate As Date) As cBatchs

        ' The query is built as text. "ALL" leaves out the agency filter; otherwise the agency is
        ' placed inside quotes with its single quotes doubled. Dates use the current culture's
        ' short format. Adding 1 to the upper bound includes the whole toDate day, so the same
        ' from and to date returns that day's batches. Only batches with a ScanCompleteDate are
        ' returned, newest first.
        Dim sql As String = "SELECT *  " +
            "FROM tblBatch b WITH(NOLOCK) " +
            "WHERE"

        If agency <> "ALL" Then
            sql = sql + " Agency = '@agency' AND "
        End If

        ' Display only successful batches.
        sql = sql + " b.ScanCompleteDate IS NOT NULL" + vbTab + "AND b.CreateDate >= dbo.fnToShortDateTime('@fromDate')" + vbTab + "AND b.CreateDate < dbo.fnToShortDateTime('@toDate') + 1 ORDER BY b.BatchID DESC"

        sql = sql.Replace("@agency", If(agency, String.Empty).Replace("'", "''"))
        sql = sql.Replace("@fromDate", fromDate.ToShortDateString())
        sql = sql.Replace("@toDate", toDate.ToShortDateString())

        Dim batchs As New cBatchs(Nothing, Nothing)
        batchs.Load(sql)
        Return batchs
    End Function

    ''' <summary>
    ''' Loads batches from whatever SQL the caller supplies, with no changes made to it.
    ''' </summary>
    Public Shared Function GetBatchesForAgency(ByVal pSql As String) As cBatchs
        Dim batchs As New cBatchs(Nothing, Nothing)
        batchs.Load(pSql)
        Return batchs
    End Function

    Public Shared Function GetAgencies() As List(Of AgencyCitationResult)
        Dim alist As New List(Of AgencyCitationResult)
        ' Agencies come from the citation search stored procedure.
        Dim reader = CourtGlobals.Globals.Database.ExecuteProcedure("win_GetAgenciesForCitationSearch_2_5", New KeyValuePair(Of String, Object)("@PartyType", "AGCY"))
        ' The reader rows are mapped to result objects. An "ALL" entry is put first, matching the
        ' "ALL" value GetBatchesForAgency treats as no agency filter.
        alist = FENRIZA.SharedRemoting.Utilities.ReaderToCoreObjectCollection(Of List(Of AgencyCitationResult), AgencyCitationResult)(reader)
        alist.Insert(0, New AgencyCitationResult With {.PartyCode = "ALL"})
        Return alist
    End Function

#Region " Officers "

    ''' <summary>
    ''' Passes through to cParty and adds no entry of its own.
    ''' </summary>
    Public Shared Function GetOfficers() As List(Of PartyOfficerCitationResult)
        ' Uses the stored procedure found in cParty.GetPartyOfficersForCitationEntry().
        Return cParty.GetPartyOfficersForCitationEntry()
    End Function

#End Region


#Region " CountyBranches "

    Public Shared Function GetCountyBranches() As List(Of CountyBranchCitationResult)
        Dim clist As New List(Of CountyBranchCitationResult)
        ' County branches come from the citation search stored procedure.
        Dim reader = CourtGlobals.Globals.Database.ExecuteProcedure("win_GetCountyBranchesForCitationSearch_2_5")
        ' Branch rows are mapped the same way as agencies, with an "ALL" entry inserted at index
        ' 0.
        clist = FENRIZA.SharedRemoting.Utilities.ReaderToCoreObjectCollection(Of List(Of CountyBranchCitationResult), CountyBranchCitationResult)(reader)
        clist.Insert(0, New CountyBranchCitationResult With {.CountyBranchCode = "ALL"})
        Return clist
    End Function

#End Region

#Region " Printing "

    ''' <summary>
    ''' Builds a header with the batch ID, agency, sequence, created date and scan complete date,
    ''' followed by one line per citation and a signature line.
    ''' </summary>
    Public Shared Function BatchPrintText(ByVal batch As cBatch) As String
        Dim sb As New StringBuilder()

        With batch
            sb.Append("BATCH ID: " + .BatchID.ToString)
            sb.Append(vbNewLine)
            sb.Append("AGENCY: " + .Agency)
            sb.Append(vbNewLine)
            sb.Append("SEQUENCE: " + .Sequence.ToString())
            sb.Append(vbNewLine)
            sb.Append("CREATED: " + .CreateDate.ToString)
            sb.Append(vbNewLine)
            sb.Append("SCAN COMPLETE DATE: " + .ScanCompleteDate.ToString)
            sb.Append(vbNewLine)
            sb.Append(vbNewLine)
            sb.Append("CITATIONS UPLOADED")
            sb.Append(vbNewLine)
            sb.Append("---------------------------------------------")
            sb.Append(vbNewLine)
        End With

        Dim cnt = 0
        Dim aCase As cCase = Nothing


        ' Each linked citation's case is loaded only to read its case number and is disposed
        ' before the next citation. Unlinked citations print no case column.
        For Each c As cCitation In batch.Citations
            If c.CaseID > 0 Then
                aCase = New cCase(Nothing, Nothing)
                aCase.Load(c.CaseID)
            End If
            cnt += 1
            ' The counter is right-aligned to width 3 and the citation number to 15. The 7th
            ' citation "A1" prints as " 7." followed by 13 spaces and "A1". From 100 on, the
            ' counter is wider than the column.
            sb.Append((cnt.ToString & ".").PadLeft(3, Convert.ToChar(" ")))
            sb.Append(c.CitationNumber.PadLeft(15, Convert.ToChar(" ")))
            If aCase IsNot Nothing Then
                sb.Append(aCase.CaseNumber.PadLeft(15, Convert.ToChar(" ")))
            End If
            sb.Append(vbNewLine)
            If aCase IsNot Nothing Then
                aCase.Dispose()
                aCase = Nothing
            End If
        Next


        sb.AppendLine()
        sb.AppendLine()
        sb.AppendLine()
        ' Three blank lines come before the clerk's signature line.
        sb.AppendLine("Clerk Signature: ____________________________________________________")
        Return sb.ToString
    End Function


#End Region

    ''' <summary>
    ''' Returns cCitations.GetIncompleteCitations unchanged, with no filtering and no check-out.
    ''' </summary>
    Public Shared Function GetInCompleteCitationList() As List(Of String)
        Return cCitations.GetIncompleteCitations()
    End Function

End Class
