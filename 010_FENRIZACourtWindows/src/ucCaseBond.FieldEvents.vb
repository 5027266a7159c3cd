' Handles the field events of the case bond control. Lookups, checks and edits made in its text
' boxes, check boxes and receipt combo are pushed into the bound CaseBond, which is sometimes
' saved at once, or raised as events so the host can veto a bond or booking number change. Several
' handlers return early while mbLoading is set, so filling the controls in code does not write
' back to the bond. The receipt combo uses its own mbLoadingReceiptCombo flag.
' PartyChosenEventArgs carries a chosen party, its role and its field set to PartyChosen
' listeners.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports System.ComponentModel
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Controls

Partial Public Class ucCaseBond
    Inherits FENRIZABaseSingleUC

#Region " Member Variables "
#End Region

#Region "Enum"

    ''' <summary>
    ''' The values are explicit and skip 2, so code that casts integers to this enum must not assume
    ''' a contiguous range.
    ''' </summary>
    Public Enum ePartyType
        Defendant = 0
        Depositor = 1
        Insurer = 3
        AssignedTo = 4
    End Enum
#End Region

#Region "Event"

    ''' <summary>
    ''' The CancelEventArgs is passed ByRef, and the Validating handlers hand on the same object. A
    ''' listener that sets Cancel therefore cancels the text box's validation.
    ''' </summary>
    Public Delegate Sub BeforeBondNumberChangedEventHandler(ByVal sender As Object, ByRef e As System.ComponentModel.CancelEventArgs, ByVal pBondNumber As String)
    Public Delegate Sub BeforeBookingNumberChangedEventHandler(ByVal sender As Object, ByRef e As System.ComponentModel.CancelEventArgs, ByVal PBookingNumber As String)
    Public Delegate Sub ChooseStatuteEventHandler()
    Public Delegate Sub DeleteMeEventHandler(ByVal sender As Object, ByVal e As CaseBondsDeletedEventArgs)
    Public Delegate Sub PartyChosenEventHandler(ByVal sender As Object, ByVal e As PartyChosenEventArgs)
    Public Delegate Sub RemoveMeEventHandler(ByVal sender As Object, ByVal e As CaseBondsDeletedEventArgs)

#End Region

    ''' <summary>
    ''' Looks up a party with primary party type "BI" by the typed code. Only a hit (PartyID &gt; 0)
    ''' with a bound bond changes anything. An empty or unknown code leaves the current insurer in
    ''' place.
    ''' </summary>
    Private Sub txtInsurerPartyCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInsurerPartyCode.Leave
        Try
            If mbLoading Then Return

            Dim PartyCode As String = txtInsurerPartyCode.Text
            If PartyCode.Length = 0 Then Return

            Dim tmpInsurer As New cParty(Nothing, Nothing)
            tmpInsurer.LoadByPrimaryPartyTypePartyCode("BI", PartyCode)
            If tmpInsurer.PartyID > 0 Then
                If CaseBond IsNot Nothing Then
                    ' Both the ID and the loaded object are set, so the bond's key and its cached
                    ' insurer agree before UpdateInsurer redraws.
                    CaseBond.InsurancePartyID = tmpInsurer.PartyID
                    CaseBond.Insurer = tmpInsurer
                    UpdateInsurer()
                End If
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub


    ''' <summary>
    ''' Compares trimmed values, so "A12 " against "A12" raises nothing. Listeners get the untrimmed
    ''' text, and the bond rather than the text box as sender.
    ''' </summary>
    Private Sub txtBondNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBondNumber.Validating

        If CaseBond IsNot Nothing Then
            If CaseBond.BondNumber.Trim <> txtBondNumber.Text.Trim Then
                RaiseEvent BeforeBondNumberChanged(CaseBond, e, txtBondNumber.Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only warns and never cancels or clears the field. The limits come from the county row that
    ''' matches the configured OBTS county code.
    ''' </summary>
    Private Sub txtBookingNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBookingNumber.Leave
        Dim CountyRow As cCounty = CourtGlobal.Globals.Counties.GetByOBTSCode(CourtGlobal.Globals.Settings.CountyCode)


        If CountyRow Is Nothing Then
            Dim sb As New Text.StringBuilder
            sb.AppendLine(String.Format("Could not find tblSetting OBTS County Code '{0}' in tblCounty.", CourtGlobal.Globals.Settings.CountyCode))
            sb.AppendLine("Booking number could not be validated.")
            MessageBox.Show(sb.ToString, "Missing County", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim lnMax As Integer = CountyRow.BookingNumberLengthMax
            Dim lnMin As Integer = CountyRow.BookingNumberLengthMin
            Dim lsBookingNumber As String = txtBookingNumber.Text.Trim

            ' A maximum of 0 turns the check off, and an empty entry is never checked. With min 8
            ' and max 10, "1234567" (length 7) gets the ">= 8 and <= 10" message. With min = max =
            ' 9 it gets "must be 9 characters".
            If lnMax > 0 Then
                If lsBookingNumber.Length <> 0 Then
                    If (lsBookingNumber.Length < lnMin) OrElse
                                (lsBookingNumber.Length > lnMax) Then
                        If (lnMin = lnMax) Then
                            MessageBox.Show(String.Format("Booking Number must be {0} characters in length", lnMin), "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            MessageBox.Show(String.Format("Booking Number must be >= {0} and <= {1} characters in length", lnMin, lnMax), "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If

                    End If

                End If
            End If

        End If


        CountyRow = Nothing
    End Sub

    ''' <summary>
    ''' Unlike the bond number, this raises on every validation, even when nothing changed or no
    ''' bond is bound.
    ''' </summary>
    Private Sub txtBookingNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBookingNumber.Validating
        RaiseEvent BeforeBookingNumberChanged(CaseBond, e, txtBookingNumber.Text)
    End Sub

    ''' <summary>
    ''' Looks up a party with primary party type "BD". The depositor is set and redrawn before it is
    ''' linked to the insurer recorded on that party.
    ''' </summary>
    Private Sub txtPartyCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartyCode.Leave
        Try
            If mbLoading Then Return

            Dim PartyCode As String = txtPartyCode.Text
            If PartyCode.Length = 0 Then Return

            Dim tmpDepositor As New cParty(Nothing, Nothing)
            tmpDepositor.LoadByPrimaryPartyTypePartyCode("BD", PartyCode)
            If tmpDepositor.PartyID > 0 AndAlso CaseBond IsNot Nothing Then
                CaseBond.DepositorPartyID = tmpDepositor.PartyID
                CaseBond.Depositor = tmpDepositor
                UpdateDepositor()
                LinkBondDepositorToBondInsurer(tmpDepositor.BondInsurancePartyID)
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub txtDefZip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefZip.Leave
        ' Runs first so the city and state read below already reflect the zip lookup.
        CourtControlsGlobals.AutoAssignZipCode(txtDefZip, txtDefCity, txtDefState)

        If CaseBond IsNot Nothing Then
            Dim lsState As String = txtDefState.Text
            Dim lsZip As String = txtDefZip.Text

            CaseBond.DefendantCity = txtDefCity.Text
            CaseBond.DefendantState = lsState
            CaseBond.DefendantZip = lsZip
            ' Saves on every leave, even when the zip did not change.
            CaseBond.Save()

        End If


    End Sub

    Private Sub txtDepZip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDepZip.Leave
        CourtControlsGlobals.AutoAssignZipCode(txtDepZip, txtDepCity, txtDepState)

        If CaseBond IsNot Nothing Then
            Dim lsState As String = txtDepState.Text
            Dim lsZip As String = txtDepZip.Text

            CaseBond.DepositorCity = txtDepCity.Text
            CaseBond.DepositorState = lsState
            CaseBond.DepositorZip = lsZip
            CaseBond.Save()

        End If

    End Sub

    Private Sub SameAsDefendantCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SameAsDefendantCheckBox.CheckedChanged
        ' Callers clear DoSameAsDefendantCheck to set the box in code without prompting or
        ' copying.
        If Not DoSameAsDefendantCheck Then Return

        If CaseBond IsNot Nothing Then
            ' Relies on the enum's ordering: any status at or past Posted needs an override.
            If CaseBond.CurrentBondStatus.EnumBondStatus >= cCaseBond.eBondStatus.Posted Then
                Using loOverrideForm As New frmOverride(CaseBond.ToBaseItem, "Change Bond Depositor after bond is posted")
                    If loOverrideForm.ShowDialog <> DialogResult.OK Then
                        ' The handler is detached while the box is flipped back. Without this the
                        ' revert would re-enter this method and show the override prompt again.
                        RemoveHandler SameAsDefendantCheckBox.CheckedChanged, AddressOf SameAsDefendantCheckBox_CheckedChanged
                        SameAsDefendantCheckBox.Checked = Not SameAsDefendantCheckBox.Checked
                        AddHandler SameAsDefendantCheckBox.CheckedChanged, AddressOf SameAsDefendantCheckBox_CheckedChanged
                        Return
                    End If
                End Using
            End If
        End If


        If SameAsDefendantCheckBox.Checked Then
            If Defendant IsNot Nothing Then Depositor = Defendant
            CopyDefendantDataToDepositor()
        Else
            ' Unchecking reuses the depositor Clear button's handler, so clearing behaves the same
            ' as a click.
            btnClear_Click(btnClearDepositor, Nothing)
        End If

    End Sub

    Private Sub chkNonCase_CheckedChanged(sender As Object, e As EventArgs) Handles chkNonCase.CheckedChanged
        If mbLoading Then Return

        ' Skips writes while the control is being torn down and its controls may fire change
        ' events.
        If Disposing Then Return

        If CaseBond IsNot Nothing Then
            CaseBond.NonCase = chkNonCase.Checked
        End If
    End Sub

    Private Sub chkBlanket_CheckedChanged(sender As Object, e As EventArgs) Handles chkBlanket.CheckedChanged
        ' Acts only when the event comes from the box named "chkBlanket".
        If Not mbLoading AndAlso TypeOf (sender) Is CheckBox AndAlso (CType(sender, CheckBox)).Name = "chkBlanket" Then
            ' A bond with an empty number has no siblings to keep in step, so nothing is written.
            If CaseBond IsNot Nothing AndAlso CaseBond.BondNumber.Length > 0 Then
                CaseBond.Blanket = chkBlanket.Checked
                ' Every bond that shares this bond number gets the same Blanket value.
                For Each loCaseBond As cCaseBond In CaseBond.BondNumberSiblings()
                    loCaseBond.Blanket = CaseBond.Blanket
                Next
            End If
        End If


    End Sub

    Private Sub cboReceiptNumber_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReceiptNumber.SelectedIndexChanged
        If Not mbLoadingReceiptCombo Then
            If (CaseBond IsNot Nothing) Then
                ' The selected value is converted to Long. A value of 0 means no receipt, and the
                ' label is then cleared instead of queried.
                CaseBond.HoldFeeReceiptNumber = FENRIZALib.Conversion.CLngFromObj(cboReceiptNumber.SelectedValue)
                If Not CaseBond.HoldFeeReceiptNumber = 0 Then
                    ' Shows the amount left on the receipt for this bond type's hold fee,
                    ' formatted with "N".
                    lblReceiptAvailable.Text = String.Format("(${0} available)", Format(cTransaction.AmountRemainingOnGeneralBondRecipt(CaseBond.BondType.HoldFee(CaseBond).FeeID, CaseBond.HoldFeeReceiptNumber), "N"))
                Else
                    lblReceiptAvailable.Text = String.Empty
                End If
            End If

        End If
    End Sub

End Class

''' <summary>
''' Read-only carrier built once in the constructor. The field initialisers are always overwritten
''' there.
''' </summary>
Public Class PartyChosenEventArgs
    Inherits System.EventArgs

    Private _Party As cParty = Nothing
    Private _PartyType As ucCaseBond.ePartyType = ucCaseBond.ePartyType.Defendant
    Private _PartyFields As cPartyFields = Nothing

    Public Sub New(ByVal pePartyType As ucCaseBond.ePartyType, _
                   ByVal pcParty As cParty, _
                   ByVal pcPartyFields As cPartyFields)

        _Party = pcParty
        _PartyType = pePartyType
        _PartyFields = pcPartyFields

    End Sub

    Public ReadOnly Property Party() As cParty
        Get
            Return _Party
        End Get
    End Property

    Public ReadOnly Property PartyType() As ucCaseBond.ePartyType
        Get
            Return _PartyType
        End Get
    End Property

    Public ReadOnly Property PartyFields() As cPartyFields
        Get
            Return _PartyFields
        End Get
    End Property

End Class
