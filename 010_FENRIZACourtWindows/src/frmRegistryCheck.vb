' Collects a payee, a mailing address and an amount for a check paid from case funds, and lets the
' operator pick one eligible case docket. The constructor fills the payee combo from the case
' parties, filtered by the user's rights on sealed, expunged and confidential parties. It then
' lists the dockets flagged for registry or garnishment disbursement, with _loading set so the
' payee handler stays quiet during setup. Picking a payee or running a party search fills the name
' and address boxes. OK sets DialogResult only when ValidateData returns an empty string, and the
' amount is capped at the maximum given to the constructor.
Imports FENRIZA.Court.Business.cGlobal
Imports FENRIZA.Court.Business
Imports System.Text
Imports System.Windows.Forms
Imports System.ComponentModel
Imports FENRIZA.Court.CourtControls

Public Class frmRegistryCheck

  'Incoming Properties

  Private _MaxAmount As Decimal = 0

  'Current State
  Private _PrevSelIndex As Integer = -1
  ''' <summary>
  ''' When set, switches the docket filter columns and the form caption to garnishment.
  ''' </summary>
  Private _garnishment As Boolean = False
  ''' <summary>
  ''' Returns the highlighted item, not necessarily a checked one, or Nothing when nothing is
  ''' selected or the item is not a cCaseDocket.
  ''' </summary>
  Public ReadOnly Property SelectedCaseDocket As cCaseDocket
    Get
      If Not CaseDocketsCheckedListBox.SelectedItem Is Nothing AndAlso TypeOf (CaseDocketsCheckedListBox.SelectedItem) Is cCaseDocket Then
        Return CType(CaseDocketsCheckedListBox.SelectedItem, cCaseDocket)
      Else
        Return Nothing
      End If
    End Get
  End Property

  ''' <summary>
  ''' InitializeComponent must run before any control is touched, and _MaxAmount must be set before
  ''' SetupDisplay formats it. Errors are shown but the form is still built.
  ''' </summary>
  Public Sub New(ByVal tCaseID As Integer, ByVal pMaxAmount As Decimal, Optional ByVal garnishment As Boolean = False)
    InitializeComponent()
    'Copy Properties
    _MaxAmount = pMaxAmount
    _garnishment = garnishment
    Try
      ' Binding the combo's DataSource raises SelectedValueChanged, which would otherwise load a
      ' party during construction.
      _loading = True
      LoadCasePartyListForComboBox(cboPayee, tCaseID)
      SetupDisplay(tCaseID)
    Catch ex As Exception
      ShowError(ex, "")
    Finally
      _loading = False
    End Try
  End Sub
  Private Sub SetupDisplay(ByVal tCaseID As Integer)
    ' "N" gives a value such as 1234.5 as "1,234.50", which Decimal.TryParse in the Validating
    ' handler reads back, because its default style allows thousands separators.
    txtAmount.Text = Format(_MaxAmount, "N")
    txtAmount.Focus()

    Dim fieldName = "RegistryFlag"
    Dim certification = "DisburseFunds"
    ' Registry checks select dockets with RegistryFlag = 1 and DisburseFunds = 1, and garnishment
    ' checks use GarnishmentFlag and DisburseGarnishmentFunds instead.
    If _garnishment Then
      fieldName = "GarnishmentFlag"
      certification = "DisburseGarnishmentFunds"
      Me.Text = "Garnishment"
    End If

    Dim docketsTemp As New cCaseDockets(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
    With docketsTemp
      ' Placeholder {4} takes the certification column and {3} takes the flag column, so the
      ' argument order differs from the placeholder numbers.
      docketsTemp.Load(String.Format("SELECT {0} FROM {1} WITH (NOLOCK) WHERE CaseID = {2} AND {4} = 1 AND {3} = 1", .GetCSVListofDBFields, .GetTableName, tCaseID, fieldName, certification))
      For Each cd As cCaseDocket In docketsTemp
        Me.CaseDocketsCheckedListBox.Items.Add(cd, False)
      Next cd
    End With
  End Sub

  ''' <summary>
  ''' Parties of type "jdg" and rows with no PartyID are dropped. Unrestricted parties (security 0)
  ''' appear under their own ID. Sealed, expunged and confidential parties appear only with the
  ''' matching right, and they are listed under OriginalPartyID with that party's display name
  ''' looked up.
  ''' </summary>
  Public Function GetPayeePartyCandidates(ByVal pCaseId As Integer) As List(Of KeyValuePair(Of Integer, String))

    'looks like the case party section copies the payee info out of the base case party 
    Dim lst As New List(Of KeyValuePair(Of Integer, String))

    Dim GlobalCase As cCase = Nothing
    Try
      GlobalCase = Globals.OpenGlobalCase(pCaseId)
      If Not GlobalCase Is Nothing AndAlso Not GlobalCase.CaseParties Is Nothing Then
        Dim AllPayee = (From x In GlobalCase.CaseParties Where x.CasePartyType.ToLower.Trim <> "jdg" AndAlso x.PartyID > 0).ToList
        Dim NormalPayee = From x In AllPayee Where x.PartySecurity = 0
        Dim z = (From y In NormalPayee Select New KeyValuePair(Of Integer, String)(y.PartyID, y.DisplayName))

        ' Except compares both key and value and also removes duplicates. For example, two pairs
        ' (7, "Doe") collapse to one, while (7, "Doe") and (7, "J Doe") both stay.
        lst.AddRange(z.Except(lst).ToList)

        If Globals.Database.CurrentUser.Rights.CanAccess("AllowViewSealedParty") Then
          Dim GreySafe = From x In AllPayee Where x.PartySecurity = PartySecurityLevelID.Sealed AndAlso x.OriginalPartyID > 0
          Dim y = From x In GreySafe Select New KeyValuePair(Of Integer, String)(x.OriginalPartyID, cParty.GetPartyDisplayName(x.OriginalPartyID))
          lst.AddRange(y.Except(lst).ToList)
        End If

        If Globals.Database.CurrentUser.Rights.CanAccess("AllowViewExpungedParty") Then
          Dim RedSafe = From x In AllPayee Where x.PartySecurity = PartySecurityLevelID.Expunged AndAlso x.OriginalPartyID > 0
          Dim z1 = From x In RedSafe Select New KeyValuePair(Of Integer, String)(x.OriginalPartyID, cParty.GetPartyDisplayName(x.OriginalPartyID))
          lst.AddRange(z1.Except(lst).ToList)
        End If

        If Globals.Database.CurrentUser.Rights.CanAccess("AllowViewConfidentialParty") Then
          Dim PurpleSafe = From x In AllPayee Where x.PartySecurity = PartySecurityLevelID.Confidential AndAlso x.OriginalPartyID > 0
          Dim y = (From x In PurpleSafe Select New KeyValuePair(Of Integer, String)(x.OriginalPartyID, cParty.GetPartyDisplayName(x.OriginalPartyID)))
          lst.AddRange(y.Except(lst).ToList)
        End If
      End If
    Catch ex As Exception
      ShowError(ex, "")
    Finally
      ' Runs even when opening failed and GlobalCase is still Nothing.
      Globals.CloseGlobalCase(GlobalCase, False)
    End Try

    ' The list is sorted by display name first, and then the key-0 placeholder is put at index 0.
    ' The rest of the form treats id 0 as "no party".
    lst = (From x In lst Order By x.Value).ToList
    lst.Insert(0, New KeyValuePair(Of Integer, String)(0, "Select a Party"))
    Return lst
  End Function

  Private Sub LoadCasePartyListForComboBox(ByRef pCbo As ComboBox, ByVal pCaseId As Integer)

    Dim pList As List(Of KeyValuePair(Of Integer, String)) = GetPayeePartyCandidates(pCaseId)
    With pCbo
      .ValueMember = "Key"
      .DisplayMember = "Value"
      .DataSource = pList
    End With
  End Sub

  Private Sub SetBlankPartyInfo()
    txtName.Text = String.Empty
    SetBlankPartyAddress()
  End Sub

  Private Sub SetBlankPartyAddress()
    txtAddress1.Text = String.Empty
    txtAddress2.Text = String.Empty
    txtCity.Text = String.Empty
    txtState.Text = String.Empty
    txtZip.Text = String.Empty
    txtCountry.Text = String.Empty
  End Sub

  Private Sub PopulatePartyAddressFieldsFromPartyAddress(ByVal pPartyAddress As cPartyAddress)
    txtAddress1.Text = pPartyAddress.Address1
    txtAddress2.Text = pPartyAddress.Address2
    txtCity.Text = pPartyAddress.City
    txtState.Text = pPartyAddress.State
    txtZip.Text = pPartyAddress.Zip
    txtCountry.Text = pPartyAddress.Country
  End Sub

  Private Sub PopulatePartyInfoFromParty(ByVal pParty As cParty)
    With pParty
      ' The name is always replaced, and the address is cleared when the party has no MAILING
      ' address, so no field is left over from an earlier payee.
      txtName.Text = .GetFormattedCheckName(enumCheckNameFormat.FirstMiddleLast)
      Dim pAddress As cPartyAddress = .MostRecentAddress("MAILING")
      If Not pAddress Is Nothing Then
        PopulatePartyAddressFieldsFromPartyAddress(pAddress)
      Else
        SetBlankPartyAddress()
      End If
      pAddress = Nothing
    End With
  End Sub

  Private Sub SearchParty()
    Try
      'This forces the base to prompt for the uber selection
      cboPayee.SelectedIndex = 0
      Using pSP As New frmSearchParty()
        'Set the party properties
        pSP.PartyTypeCode = ""
        If pSP.ShowDialog = System.Windows.Forms.DialogResult.OK Then
          'Load the Existing Values
          PopulatePartyInfoFromParty(pSP.Party)
        End If
        'Release the Party object
        If Not pSP.Party Is Nothing Then
          ' The fields have already been copied, so the party object is no longer needed.
          pSP.Party.Dispose()
        End If
      End Using
    Catch exp As Exception
      'There has been an error of some type show it to the user
      ShowError(exp, "")
    End Try
  End Sub

  ''' <summary>
  ''' Returns "" when the data is valid, or a header line followed by one line per error. Address2
  ''' and Country are optional.
  ''' </summary>
  Public Function ValidateData() As String
    Dim ErrorText As New StringBuilder
    Dim DisplayText As New StringBuilder

    DisplayText.AppendLine("No check can be created until the following errors are corrected: ")

    'Check the Name
    If txtName.Text.Trim.Length = 0 Then
      ErrorText.AppendLine("The name must be filled out")
    End If

    'Check the ADDRESS1
    If txtAddress1.Text.Trim.Length = 0 Then
      ErrorText.AppendLine("The first address line must be filled out")
    End If

    'Check the City
    If txtCity.Text.Trim.Length = 0 Then
      ErrorText.AppendLine("The city must be filled out")
    End If

    'Check the State
    If txtState.Text.Trim.Length = 0 Then
      ErrorText.AppendLine("The state must be filled out")
    End If

    'Check the Zip
    If txtZip.Text.Trim.Length = 0 Then
      ErrorText.AppendLine("The zip code must be filled out")
    End If

    'Make Sure amount is not over original amount
    If FENRIZALib.Conversion.CDecFromObj(txtAmount.Text) <= 0D Then
      ErrorText.AppendLine("The check amount must be greater than $0.00")
    End If
    If FENRIZALib.Conversion.CDecFromObj(txtAmount.Text) > _MaxAmount Then
      ErrorText.AppendLine("The check amount must be less than or equal to " & _MaxAmount.ToString("$#,##0.00"))
    End If

    'If they do not have anything in it then we are done
    'Otherwise, return the errors
    If ErrorText.Length > 0 Then
      DisplayText.Append(ErrorText.ToString)
      Return DisplayText.ToString
    Else
      Return ""
    End If
  End Function

  Private Sub frmRegistryCheck_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
    ' Selecting the text lets typing replace the default amount at once.
    txtAmount.Focus()
    txtAmount.SelectAll()
  End Sub


  Private Sub btnSearchParty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchParty.Click
    SearchParty()
  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    Dim ErrorMessage = ValidateData()
    ' Setting DialogResult closes the modal dialog and passes OK back to the caller.
    If ErrorMessage.Length = 0 Then
      'Inform the client, that the operator wants to create a new cCheck for the party
      DialogResult = System.Windows.Forms.DialogResult.OK
    Else
      MessageBox.Show(ErrorMessage, "Cannot Create Check", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
  End Sub

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    DialogResult = System.Windows.Forms.DialogResult.Cancel
  End Sub

  Private Sub txtAmount_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtAmount.Validating
    ' Skips the check while the form is closing, so no message box appears during teardown.
    If Not Disposing AndAlso Not IsDisposed Then
      Dim curAmount As Decimal = 0D
      'Make sure it can be parsed
      If Not Decimal.TryParse(txtAmount.Text, curAmount) Then
        MessageBox.Show("Please enter a monetary amount", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Cancelling keeps the focus in the amount box until the value is valid.
        e.Cancel = True
      ElseIf curAmount <= 0D OrElse curAmount > _MaxAmount Then
        MessageBox.Show("Please enter an amount greater than 0 and less than or equal to " & Format(_MaxAmount, "N"), "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Information)
        e.Cancel = True
      End If

    End If
  End Sub
  Private Sub txtZip_Leave(sender As Object, e As EventArgs) Handles txtZip.Leave
    ' Passes the zip, city and state boxes to the shared zip helper each time the zip box loses
    ' focus.
    CourtControlsGlobals.AutoAssignZipCode(txtZip, txtCity, txtState)
  End Sub
  Private Sub CaseDocketsCheckedListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CaseDocketsCheckedListBox.SelectedIndexChanged
    ' Makes the docket list act as a single choice. For example, if index 2 is checked and the
    ' user selects index 0, index 2 is unchecked.
    If _PrevSelIndex >= 0 AndAlso _PrevSelIndex <> CaseDocketsCheckedListBox.SelectedIndex Then
      'Uncheck the old item
      CaseDocketsCheckedListBox.SetItemChecked(_PrevSelIndex, False)
    End If
    _PrevSelIndex = CaseDocketsCheckedListBox.SelectedIndex
  End Sub
  ''' <summary>
  ''' True only while the constructor runs, and it suppresses the payee load in
  ''' cboPayee_SelectedValueChanged.
  ''' </summary>
  Private _loading As Boolean = False
  Private Sub cboPayee_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboPayee.SelectedValueChanged
    If Not _loading Then
      ' The placeholder has key 0, so choosing it only blanks the fields.
      Dim id = CInt(cboPayee.SelectedValue)
      SetBlankPartyInfo()
      If id > 0 Then
        Using pParty As New cParty(Globals.Database, Globals)
          ' The party is loaded by ID and disposed by the Using block once its data has been
          ' copied to the form.
          pParty.Load(id)

          If Not pParty Is Nothing Then
            PopulatePartyInfoFromParty(pParty)
          End If
        End Using
      End If
    End If
  End Sub
End Class
