' Checks a booking or bond number against stored bonds and cases, then loads the matches into the
' bond-management control. It also keeps the merged lists of bonds, cases and charges free of
' duplicates, and shows or hides a case docket panel. The Check* lookups fill shared ID lists, and
' RetrieveCaseBonds reads those lists according to the search mode it is given. Every lookup first
' calls ClearNumbers, so only the most recent lookup's results survive. A lookup must run
' immediately before the search mode that reads its list: Search1 reads CaseBondIDs1, Search2
' reads CaseBondIDs2 and Search3 reads CaseIDsFromtblCase.
Imports FENRIZA.Court
Imports System.Text
Imports FENRIZA.Court.Business
Imports FENRIZA.FENRIZALib.Core.FENRIZAValidation
Partial Public Class ucBondManagement
   Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region "Validation Functions"

   ''' <summary>
   ''' Validates a booking number entered in bond-entry mode and offers to pull in bonds or cases
   ''' that already use it. In case mode it only records the number. Setting e.Cancel cancels the
   ''' validation, so the booking box keeps focus after being blanked.
   ''' </summary>
   Private Sub CheckBonds2(ByVal pCaseBond As cCaseBond, ByRef e As System.ComponentModel.CancelEventArgs, ByVal pBookingNumber As String)


      ' Guards against re-entry: each MessageBox below pumps messages and can fire validation
      ' again. The Finally below clears the flag on every exit, errors included.
      If pBookingNumber.Length = 0 OrElse mbCheckingForBonds = True Then
         Exit Sub
      End If
      mbCheckingForBonds = True
      Try
      Dim sb As New System.Text.StringBuilder

      ' When bonds match and the user answers Yes, those bonds are loaded. When the user answers
      ' No, the method falls back to cases that carry the booking number. When neither applies,
      ' the entry is rejected.
      If Me._Mode = eMode.BondEntry Then

         'Code to warn if casebond is ok to have same booking number as casebond from another case.
         If CheckForExistingCaseBonds2(pBookingNumber) > 0 Then
            sb.AppendLine(String.Format("Found an existing bond with booking # {0}.", pBookingNumber))
            sb.AppendLine("Would you like to retrieve this bond?")
            If MessageBox.Show(sb.ToString, "Found Existing Bond", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
               SetNewBondFields(pCaseBond)
               Me._BookingNumber = pBookingNumber
               Me.RetrieveCaseBonds(eSearchMode.Search2)
            ElseIf CheckForCasesByBookingnumber(pBookingNumber) > 0 Then
               ' Starts a new builder so the earlier "retrieve this bond" text is not repeated in
               ' the case message.
               sb = New System.Text.StringBuilder
               Me.RetrieveCaseBonds(eSearchMode.Search3)
               ' For example, 3 matching cases give the title "Cases Found", and 1 case gives
               ' "Case Found".
               Dim sPlural As String = IIf(Me.CaseIDsFromtblCase.Count > 1, "s", "").ToString
               sb.AppendLine(String.Format("Found {0} case{1} with booking # {2}.", Me.CaseIDsFromtblCase.Count, sPlural, pBookingNumber))
               MessageBox.Show(sb.ToString, String.Format("Case{0} Found", sPlural), MessageBoxButtons.OK, MessageBoxIcon.Information)

               Me._BookingNumber = pBookingNumber
               Me.AddToCurrentBond(True)
            Else
               Me._ucCaseBond.txtBookingNumber.Text = ""
               Me.mbCheckingForBonds = False
               e.Cancel = True
               Exit Sub

            End If
            Me.mbCheckingForBonds = False
            Exit Sub
         Else
            ' No bond uses this number, so cases with it are merged without asking. Unlike the
            ' branch above, this path continues on to the booking-not-found check below.
            If CheckForCasesByBookingnumber(pBookingNumber) > 0 Then

               Me.RetrieveCaseBonds(eSearchMode.Search3)
               Dim sPlural As String = IIf(Me.CaseIDsFromtblCase.Count > 1, "s", "").ToString

               sb.AppendLine(String.Format("Found {0} case{1} with booking # {2}.", Me.CaseIDsFromtblCase.Count, sPlural, pBookingNumber))

               MessageBox.Show(sb.ToString, String.Format("Case{0} Found", sPlural), MessageBoxButtons.OK, MessageBoxIcon.Information)
               Me._BookingNumber = pBookingNumber
               Me.AddToCurrentBond(True)
            End If
         End If

         ' The warning depends on the bond type's setting and fires only while the bond still has
         ' no case (CaseID of zero or less).
         If Not pCaseBond.BondType Is Nothing Then
            If pCaseBond.BondType.WarnIfBookingNumberNotFound And pCaseBond.CaseID <= 0 Then
               MessageBox.Show("Booking Number " & pBookingNumber & " was not found.  Please check the booking number entered.", "Booking Number Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
         End If
      ElseIf Me._Mode = eMode.InCase Then
         Me._BookingNumber = pBookingNumber

      End If
      Me.mbCheckingForBonds = False
      Finally
         Me.mbCheckingForBonds = False
      End Try

   End Sub


   ''' <summary>
   ''' Empties all four shared ID lists, so each lookup starts from nothing and cancels the results
   ''' of any earlier lookup.
   ''' </summary>
   Private Sub ClearNumbers()
      Me.CaseBondIDs1.Clear()

      Me.CaseBondIDs2.Clear()
      Me.CaseBondNumbers2.Clear()
      Me.CaseIDsFromtblCase.Clear()

   End Sub
   ''' <summary>
   ''' Returns how many stored bonds carry this bond number and leaves their IDs in CaseBondIDs1 for
   ''' Search1. The length test uses the trimmed value, so a blank or whitespace-only number returns
   ''' 0 without a lookup.
   ''' </summary>
   Private Function CheckForExistingCaseBonds1(ByVal psBondNumber As String) As Integer
      'for validating casebond.bondnumber, 1-12-2008
      Me.ClearNumbers()
      If psBondNumber.Trim.Length > 0 Then
         Me.CaseBondIDs1 = cCaseBond.CaseBondIDsByBondNumber(psBondNumber)
         Return Me.CaseBondIDs1.Count
      End If
      Return 0

   End Function

   ''' <summary>
   ''' Returns how many stored bonds carry this booking number and leaves their IDs in CaseBondIDs2
   ''' for Search2. It also gathers their distinct bond numbers. For example, three IDs that share
   ''' two bond numbers return 3, and CaseBondNumbers2 holds 2 entries.
   ''' </summary>
   Private Function CheckForExistingCaseBonds2(ByVal psBookingNumber As String) As Integer
      'for validating casebond.bookingnumber, 1-12-2008
      Me.ClearNumbers()
      If psBookingNumber.Trim.Length > 0 Then
         Me.CaseBondIDs2 = cCaseBond.CaseBondIDsByBookingNumber(psBookingNumber)
         If Me.CaseBondIDs2.Count > 0 Then
            Dim bondNumber As String = String.Empty

            Dim caseBondID As Integer
            For Each caseBondID In Me.CaseBondIDs2
               bondNumber = cCaseBond.BondNumberFromCaseBondID(caseBondID)
               If Not Me.CaseBondNumbers2.Contains(bondNumber) Then
                  Me.CaseBondNumbers2.Add(bondNumber)
               End If
            Next

         End If
         Return Me.CaseBondIDs2.Count
      End If
      Return 0

   End Function


   ''' <summary>
   ''' Returns the number of cases recorded with this booking number and leaves their IDs in
   ''' CaseIDsFromtblCase for Search3.
   ''' </summary>
   Private Function CheckForCasesByBookingnumber(ByVal psBookingNumber As String) As Integer
      'for validating casebond.bookingnumber, 1-12-2008
      Me.ClearNumbers()
      If psBookingNumber.Length > 0 Then
         Me.CaseIDsFromtblCase = cCase.CaseIDsByBookingNumber(psBookingNumber)
         Return Me.CaseIDsFromtblCase.Count
      End If
      Return 0

   End Function

   ''' <summary>
   ''' Copies the header fields of the given bond (booking and bond numbers, issue date, non-case
   ''' and blanket flags) into the control's own fields.
   ''' </summary>
   Private Sub SetNewBondFields(ByVal pCaseBond As cCaseBond)
      With pCaseBond
         Me._BookingNumber = .BookingNumber
         Me._BondNumber = .BondNumber
         Me._DateIssued = .DateIssued
         Me._NonCase = .NonCase
         Me._Blanket = .Blanket
      End With

   End Sub

#End Region


   ''' <summary>
   ''' Loads the bonds or cases found by the most recent lookup. Each distinct case is opened once
   ''' through the global case cache, and its charges are merged into CaseCharges, skipping
   ''' duplicates by CaseChargeID. Search1 and Search2 clear the screen first. Search3 adds to what
   ''' is already shown.
   ''' </summary>
   Public Sub RetrieveCaseBonds(ByVal peSearchMode As eSearchMode)
      Dim oGlobalCase As cCase = Nothing
      Dim iCaseCount As Integer = 0
      Select Case peSearchMode
         Case eSearchMode.Search1
            Me.ClearScreen()
            Dim alCaseIDs As New List(Of Integer)
            Dim oCaseBond As cCaseBond = Nothing
            If Me.CaseBondIDs1.Count > 0 Then
               ' The counter is raised once before the loop, so it equals 1 on every pass. Each
               ' newly loaded bond therefore overwrites the header fields, and the last one loaded
               ' wins until the code after the Select runs.
               iCaseCount += 1
               For Each caseBondID As Integer In Me.CaseBondIDs1
                  If Not Me.CaseBondsContains(caseBondID) Then
                     oCaseBond = New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals)
                     oCaseBond.Load(caseBondID)
                     Me.AddCaseBond(oCaseBond)

                     If iCaseCount = 1 Then
                        Me.SetNewBondFields(oCaseBond)
                     End If
                  End If
                  If oCaseBond.CaseID > 0 Then
                     If Not alCaseIDs.Contains(oCaseBond.CaseID) Then
                        alCaseIDs.Add(oCaseBond.CaseID)
                     End If
                  End If
               Next
            End If
            ' Cases already in GlobalCases are skipped entirely here, so their charges are assumed
            ' to be merged already.
            For Each caseID As Integer In alCaseIDs
               If Not GlobalCasesContains(caseID) Then
                  oGlobalCase = CourtGlobal.Globals.OpenGlobalCase(caseID)
                  GlobalCases.Add(oGlobalCase)
                  For Each oCaseCharge As cCaseCharge In oGlobalCase.CaseCharges
                     If Not CaseChargesContains(oCaseCharge) Then
                        CaseCharges.Add(oCaseCharge)
                     End If
                  Next

               End If

            Next
         Case eSearchMode.Search2
            Me.ClearScreen()
            Dim alCaseIDs As New List(Of Integer)

            If Me.CaseBondIDs2.Count > 0 Then
               iCaseCount += 1
               Dim caseBond As cCaseBond = Nothing
               For Each CaseBondID As Integer In Me.CaseBondIDs2
                  If Not CaseBondsContains(CaseBondID) Then
                     caseBond = New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals)
                     caseBond.Load(CaseBondID)
                     Me.AddCaseBond(caseBond)
                     If iCaseCount = 1 Then
                        Me.SetNewBondFields(caseBond)
                     End If
                  End If
                  If caseBond.CaseID > 0 Then
                     If Not alCaseIDs.Contains(caseBond.CaseID) Then
                        alCaseIDs.Add(caseBond.CaseID)
                     End If
                  End If
               Next
            End If

            For Each caseID As Integer In alCaseIDs
               If Not GlobalCasesContains(caseID) Then
                  oGlobalCase = CourtGlobal.Globals.OpenGlobalCase(caseID)
                  GlobalCases.Add(oGlobalCase)
                  For Each oCaseCharge As cCaseCharge In oGlobalCase.CaseCharges
                     If Not CaseChargesContains(oCaseCharge) Then
                        CaseCharges.Add(oCaseCharge)
                     End If
                  Next
               End If
            Next
         Case eSearchMode.Search3
            If Me.CaseIDsFromtblCase.Count > 0 Then
               For Each caseID As Integer In Me.CaseIDsFromtblCase
                  ' Zero or negative IDs are ignored. A case that is already open is reused rather
                  ' than reopened, but its charges are still merged.
                  If caseID > 0 Then
                     If Not GlobalCasesContains(caseID) Then
                        oGlobalCase = CourtGlobal.Globals.OpenGlobalCase(caseID)
                        GlobalCases.Add(oGlobalCase)

                     Else
                        oGlobalCase = GetGlobalCase(caseID)
                     End If
                     For Each oCaseCharge As cCaseCharge In oGlobalCase.CaseCharges
                        If Not CaseChargesContains(oCaseCharge) Then
                           CaseCharges.Add(oCaseCharge)
                        End If

                     Next
                  End If
               Next
            End If
      End Select


      ' The first bond in the list sets the header. Search1 looked bonds up by bond number, so it
      ' takes the booking number from that bond. The other modes looked up by booking number, so
      ' they take the bond number instead.
      If Me.CaseBonds.Count > 0 Then
         If peSearchMode = eSearchMode.Search1 Then
            Me._BookingNumber = Me.CaseBonds(0).BookingNumber
         Else
            Me._BondNumber = Me.CaseBonds(0).BondNumber
         End If
         Me.DateIssued = Me.CaseBonds(0).DateIssued
         Me._NonCase = Me.CaseBonds(0).NonCase
         Me._Blanket = Me.CaseBonds(0).Blanket
      End If

      Me.LoadFG()

      ' Moving the row to the first data row, then to -1, then back makes the last assignment a
      ' real change of the current row even when that row was already selected. When the grid has
      ' no data rows, the detail view is cleared.
      If Me.fgCaseBonds.Rows.Count > Me.fgCaseBonds.Rows.Fixed Then
         Me.fgCaseBonds.Row = Me.fgCaseBonds.Rows.Fixed
         Me.fgCaseBonds.Row = -1
         Me.fgCaseBonds.Row = Me.fgCaseBonds.Rows.Fixed
         Me.fgCaseBonds.Focus()
      Else

         DisplayBond(Nothing, False)
      End If
      ' Focus ends on the bond number box, replacing the focus just given to the grid.
      If Not Me._ucCaseBond Is Nothing Then
         Me._ucCaseBond.txtBondNumber.Focus()
      End If

   End Sub

#Region "Event Handlers"

   ''' <summary>
   ''' Refreshes the grid row of a bond whose displayed property changed. Changes to other
   ''' properties, and all changes while Bugoff is set, are ignored.
   ''' </summary>
   Private Sub HandlePropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
      If Me.Bugoff Then
         Exit Sub
      End If
      Select Case e.PropertyName
         Case "CaseID", "BondNumber", "CaseChargeID", "BondAmount", "BondStatus"
            Me.RefreshRow(Me.IndexOfCaseBond(TryCast(sender, Business.cCaseBond)))
      End Select
   End Sub

   ''' <summary>
   ''' Returns the row index for the specified bond.  If the bond is not found then -1 is returned.
   ''' </summary>
   ''' <param name="pbond"></param>
   ''' <returns></returns>
   Private Function IndexOfCaseBond(ByVal pbond As Business.cCaseBond) As Integer
      If Me.Bugoff Then
         Return -1
      End If
      Dim iRow As Integer = -1
      Dim obond As Business.cCaseBond = Nothing
      For i As Integer = Me.fgCaseBonds.Rows.Fixed To Me.fgCaseBonds.Rows.Count - 1
         obond = TryCast(Me.fgCaseBonds.Rows(i).Item(5), Business.cCaseBond)
         If Not obond Is Nothing AndAlso obond.ID = pbond.ID Then
            iRow = i
         End If
      Next
      Return iRow
   End Function

   ''' <summary>
   ''' Selects the first row whose bond has the same HashCode. Comparing by HashCode lets a bond
   ''' that is not yet saved be found. When nothing matches, the current row stays as it was.
   ''' </summary>
   Private Sub SelectGridRow(ByVal pbond As Business.cCaseBond)
      Dim obond As cCaseBond = Nothing

      For Each row As C1.Win.C1FlexGrid.Row In Me.fgCaseBonds.Rows
         obond = TryCast(row.Item(5), Business.cCaseBond)
         If Not obond Is Nothing AndAlso obond.HashCode = pbond.HashCode Then
            Me.fgCaseBonds.Row = row.Index
            Exit For
         End If
      Next

   End Sub


   ''' <summary>
   ''' Has an event-handler signature so it can be wired directly to a button or menu item.
   ''' </summary>
   Public Sub ShowBondCheckDockets(ByVal sender As Object, ByVal e As System.EventArgs)
      Me.DisplayBondCheckDocketsModal()
   End Sub

   ''' <summary>
   ''' Undoes DisplayBondCheckDocketsWithSplit by moving pnlBase back onto the control and detaching
   ''' the docket grid and the splitter. The method reads _splitter's panels straight away, so it
   ''' may be called only after the splitter has been created.
   ''' </summary>
   Private Sub HideBondCheckDocketsWithSplit()
      If Me._splitter.Panel1.Controls.Contains(Me.pnlBase) Then
         Me.pnlBase.Dock = DockStyle.None
         Me._splitter.Panel1.Controls.Remove(Me.pnlBase)
         Me.Controls.Add(Me.pnlBase)
         Me.pnlBase.Dock = DockStyle.Fill
      End If

      If Me._splitter.Panel2.Controls.Contains(Me._ucCaseDocketGridControl) Then
         Me._ucCaseDocketGridControl.Dock = DockStyle.None
         Me._splitter.Panel2.Controls.Remove(Me._ucCaseDocketGridControl)
      End If

      If Me.Controls.Contains(Me._splitter) Then
         Me._splitter.Visible = False
         Me._splitter.Dock = DockStyle.None
         Me.Controls.Remove(Me._splitter)

      End If

   End Sub
   ''' <summary>
   ''' The splitter and the docket grid are created once and kept. Later calls only refresh the grid
   ''' for the current case. The docket grid is set up read-only, with editing, adding and the
   ''' registry column turned off. Each move is guarded by a Contains check, so repeated calls leave
   ''' the layout unchanged.
   ''' </summary>
   Private Sub DisplayBondCheckDocketsWithSplit()
      If Me._splitter Is Nothing Then
         Me._splitter = New SplitContainer
         Me._splitter.Orientation = Orientation.Horizontal

         Me._splitter.SplitterWidth = 5
      End If
      If Me._ucCaseDocketGridControl Is Nothing Then
         Me._ucCaseDocketGridControl = New FENRIZA.Court.Windows.ucCaseDocketGridControl(Me._Case)
         Me._ucCaseDocketGridControl.ShowDisburseFundsOnly = True
         Me._ucCaseDocketGridControl.ImageControl.ReadOnly = True

         Me._ucCaseDocketGridControl.PreventChanges = True
         Me._ucCaseDocketGridControl.CaseDocketGrid.AllowEditing = False
         Me._ucCaseDocketGridControl.CaseDocketGrid.AllowAddNew = False
         Me._ucCaseDocketGridControl.CaseDocketGrid.ShowRegistryFlagColumn = False

         Me._ucCaseDocketGridControl.Visible = True
      Else
         Me._ucCaseDocketGridControl.RefreshControl(Me._Case)
      End If

      If Not Me._splitter.Panel1.Controls.Contains(Me.pnlBase) Then

         Me.pnlBase.Dock = DockStyle.None
         Me.Controls.Remove(Me.pnlBase)
         Me._splitter.Panel1.Controls.Add(Me.pnlBase)
         Me.pnlBase.Dock = DockStyle.Fill
      End If

      If Not Me._splitter.Panel2.Controls.Contains(Me._ucCaseDocketGridControl) Then

         Me._splitter.Panel2.Controls.Add(Me._ucCaseDocketGridControl)
         Me._ucCaseDocketGridControl.Dock = DockStyle.Fill
      End If

      If Not Me.Controls.Contains(Me._splitter) Then
         Me.Controls.Add(Me._splitter)
         Me._splitter.Visible = True
         Me._splitter.Dock = DockStyle.Fill
         ' Splits the height evenly. CInt rounds halves to even, so a height of 601 gives 300.5,
         ' which becomes 300.
         Me._splitter.SplitterDistance = CInt(Me.Height / 2)
      End If

   End Sub
   ''' <summary>
   ''' The Using block disposes the dialog once ShowDialog returns.
   ''' </summary>
   Private Sub DisplayBondCheckDocketsModal()
      Using dlg As New frmAttachImageToBondCheck(Me._Case, Me.CurrentCaseBond)

         dlg.ShowDialog()
      End Using
   End Sub
   ''' <summary>
   ''' Only a cCase is accepted. For any other item nothing happens, and the base refresh is not
   ''' called. The remembered parties are cleared so that parties from the previous case are not
   ''' carried over into the new one.
   ''' </summary>
   Public Overrides Sub RefreshControl(ByVal pCase As FENRIZA.SharedRemoting.FENRIZABaseClassItem)

      If TypeOf pCase Is cCase Then
         Me._Case = CType(pCase, cCase)

         Me._LastDefendant = Nothing
         Me._LastDefendantFields = Nothing

         Me._LastDepositor = Nothing
         Me._LastDepositorFields = Nothing

         Me._LastInsurer = Nothing
         Me._LastInsurerFields = Nothing
         Me._LastAssignedTo = Nothing
         Me._LastAssignedToFields = Nothing

         Me.SetupDisplay()
         MyBase.RefreshControl(pCase)
      End If

   End Sub

#Region "Private methods"
   ''' <summary>
   ''' The cursor is restored in Finally. Errors are shown to the user rather than thrown, so
   ''' _StatuteLookupForm may be left unset.
   ''' </summary>
   Private Sub CreateStatuteLookupForm()
      Try
         Me.Cursor = Cursors.WaitCursor
         Me._StatuteLookupForm = CourtGlobal.InitLookupForm("tblCaseCharge", "InitialStatuteID")
         Me._StatuteLookupForm.Text = "Please choose a statute for this bond."
      Catch ex As Exception
         CourtGlobal.ShowError(ex, "")
      Finally
         Me.Cursor = Cursors.Default
      End Try
   End Sub

   ''' <summary>
   ''' Releases every cached case and then sets GlobalCases to Nothing. The Contains and Get helpers
   ''' below iterate that list, so it must be assigned again before they are used. An error partway
   ''' through skips the clearing.
   ''' </summary>
   Private Sub CloseGlobalCases()
      Try

         For Each gcase As cCase In Me.GlobalCases
            CourtGlobal.Globals.CloseGlobalCase(gcase)
         Next

         Me.GlobalCases.Clear()
         Me.GlobalCases = Nothing

      Catch ex As Exception
         CourtGlobal.ShowError(ex)
      End Try
   End Sub
   ''' <summary>
   ''' Remembers the last party chosen for the given role. Roles not listed are ignored.
   ''' </summary>
   Private Sub UpdateLastParty(ByVal pePartyType As FENRIZA.Court.Windows.ucCaseBond.ePartyType, ByRef pcParty As FENRIZA.Court.Business.cParty)
      Try
         Select Case pePartyType
            Case ucCaseBond.ePartyType.Defendant
               Me._LastDefendant = pcParty
            Case ucCaseBond.ePartyType.Depositor
               Me._LastDepositor = pcParty
            Case ucCaseBond.ePartyType.Insurer
               Me._LastInsurer = pcParty
            Case ucCaseBond.ePartyType.AssignedTo
               Me._LastAssignedTo = pcParty
         End Select
      Catch ex As Exception
         CourtGlobal.ShowError(ex, "")
      End Try
   End Sub

   ''' <summary>
   ''' Same as the overload above, but stores the party's field set instead of the party object.
   ''' </summary>
   Private Sub UpdateLastParty(ByVal pePartyType As FENRIZA.Court.Windows.ucCaseBond.ePartyType, ByRef pcPartyFields As FENRIZA.Court.Business.cPartyFields)
      Try
         Select Case pePartyType
            Case ucCaseBond.ePartyType.Defendant
               Me._LastDefendantFields = pcPartyFields
            Case ucCaseBond.ePartyType.Depositor
               Me._LastDepositorFields = pcPartyFields
            Case ucCaseBond.ePartyType.Insurer
               Me._LastInsurerFields = pcPartyFields
            Case ucCaseBond.ePartyType.AssignedTo
               Me._LastAssignedToFields = pcPartyFields

         End Select
      Catch ex As Exception
         CourtGlobal.ShowError(ex, "")
      End Try
   End Sub

   ''' <summary>
   ''' Refreshes the case before reading its bonds. Union merges the case's own bonds with its
   ''' related bonds and drops duplicates according to cCaseBond's equality. The result is produced
   ''' only when it is enumerated.
   ''' </summary>
   Private Function GetCaseBonds() As IEnumerable(Of FENRIZA.Court.Business.cCaseBond)
      Me._Case.Refresh()
      Return Me._Case.CaseBonds.Union(Me._Case.RelatedBonds)
   End Function
   ''' <summary>
   ''' Rebuilds the template table from CaseBonds after merging in the case's bonds. Bonds added
   ''' earlier by searches therefore get rows too. The table must have CaseBond and CaseBondID
   ''' columns. After an error the table may be left partly filled.
   ''' </summary>
   Private Sub FillTemplateDataTable()

      Try
         Me.ClearTemplateDataTable()
         If Not Me._Case Is Nothing Then
            For Each bond As cCaseBond In Me.GetCaseBonds()
               If Not Me.CaseBondsContains(bond) Then
                  Me.AddCaseBond(bond)
               End If

            Next


         End If

         Dim row As DataRow = Nothing
         For Each bond As cCaseBond In Me.CaseBonds
            ' Each bond is refreshed first, so its row holds current data.
            bond.Refresh()
            row = Me.TemplateDataTable.NewRow
            row("CaseBond") = bond
            row("CaseBondID") = bond.CaseBondID
            Me.TemplateDataTable.Rows.Add(row)
         Next
      Catch ex As Exception
         CourtGlobal.ShowError(ex, "")
      End Try
   End Sub
#End Region

   Public Function CaseChargesContains(ByVal pcCaseCharge As cCaseCharge) As Boolean
      Dim bFound As Boolean = False
      For Each oCaseCharge As cCaseCharge In Me.CaseCharges
         If oCaseCharge.CaseChargeID = pcCaseCharge.CaseChargeID Then
            bFound = True
            Exit For
         End If
      Next
      Return bFound

   End Function

   ''' <summary>
   ''' A saved bond (ID above 0) matches only by CaseBondID. An unsaved bond matches through Equals.
   ''' For example, a new bond with ID 0 is compared by Equals against every entry, while a bond
   ''' with ID 12 matches only an entry with ID 12.
   ''' </summary>
   Public Function CaseBondsContains(ByVal pcCasebond As cCaseBond) As Boolean
      Dim bFound As Boolean = False
      For Each casebond As cCaseBond In Me.CaseBonds
         If pcCasebond.CaseBondID > 0 Then
            If casebond.CaseBondID <> pcCasebond.CaseBondID Then
               Continue For
            End If
            bFound = True
            Exit For
         End If
         If casebond.Equals(pcCasebond) Then
            bFound = True
            Exit For
         End If
      Next
      Return bFound

   End Function

   ''' <summary>
   ''' Follows the same rule as CaseBondsContains for NewCaseBonds, except that unsaved bonds are
   ''' matched by HashCode instead of Equals.
   ''' </summary>
   Public Function NewCaseBondsContains(ByVal pcCasebond As cCaseBond) As Boolean
      Dim bFound As Boolean = False
      For Each casebond As cCaseBond In Me.NewCaseBonds
         If pcCasebond.CaseBondID > 0 Then
            If casebond.CaseBondID <> pcCasebond.CaseBondID Then
               Continue For
            End If
            bFound = True
            Exit For
         End If

         If casebond.HashCode = pcCasebond.HashCode Then
            bFound = True
            Exit For
         End If

      Next
      Return bFound

   End Function

   ''' <summary>
   ''' Compares IDs only, with no special handling for unsaved bonds.
   ''' </summary>
   Public Function NewCaseBondsContains(ByVal iCasebondID As Integer) As Boolean
      Dim bFound As Boolean = False
      For Each casebond As cCaseBond In Me.NewCaseBonds
         If casebond.CaseBondID = iCasebondID Then
            bFound = True
            Exit For
         End If
      Next
      Return bFound
   End Function
   Public Function CaseBondsContains(ByVal iCasebondID As Integer) As Boolean
      Dim bFound As Boolean = False
      For Each casebond As cCaseBond In Me.CaseBonds
         If casebond.CaseBondID = iCasebondID Then
            bFound = True
            Exit For
         End If
      Next
      Return bFound

   End Function

   ''' <summary>
   ''' Returns the first cached case with this ID, or Nothing when none is cached.
   ''' </summary>
   Private Function GetGlobalCase(ByVal iCaseID As Integer) As cCase
      For Each oCase As cCase In Me.GlobalCases
         If oCase.CaseID = iCaseID Then
            Return oCase

         End If

      Next
      Return Nothing
   End Function
   Private Function GlobalCasesContains(ByVal pCaseID As Integer) As Boolean
      Dim bRetVal As Boolean = False
      For Each caze As Business.cCase In Me.GlobalCases
         If caze.CaseID = pCaseID Then
            bRetVal = True
            Exit For
         End If
      Next
      Return bRetVal
   End Function

#End Region

End Class
