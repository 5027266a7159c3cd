' Collects the payee name and mailing address for a check. The fields are filled by picking one of
' the case's parties from a combo, by searching all parties, or by typing. Assigning the case in
' the constructor binds the combo while a loading flag is set, so the selection handler does not
' overwrite the fields during binding. Callers read the read-only text properties after the dialog
' returns OK. The OK button sets that result only when ValidateData finds every required field
' filled.
Imports FENRIZA.Court.Business
Public Class frmSelectCheckParty

  Private _case As cCase = Nothing
  ''' <summary>
  ''' This is True while the combo is being rebound. The SelectedValueChanged handler exits while it
  ''' is set, because assigning DataSource and SelectedIndex raises selection events.
  ''' </summary>
  Private _loading As Boolean = False

  Public Sub New(ByVal pcase As cCase)
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call.
    Me.CaseObject = pcase
  End Sub
  Private Property CaseObject() As cCase
    Get
      Return _case
    End Get
    Set(ByVal value As cCase)
      ' Every assignment reloads the combo from the new case. Assigning Nothing empties the combo.
      _case = value
      SetupDisplay()
    End Set
  End Property

  Public ReadOnly Property CheckName() As String
    Get
      Return Me.txtName.Text
    End Get
  End Property
  Public ReadOnly Property Address1() As String
    Get
      Return Me.txtAddress1.Text
    End Get
  End Property
  Public ReadOnly Property Address2() As String
    Get
      Return Me.txtAddress2.Text
    End Get
  End Property
  Public ReadOnly Property City() As String
    Get
      Return Me.txtCity.Text
    End Get
  End Property
  Public ReadOnly Property State() As String
    Get
      Return Me.txtState.Text
    End Get
  End Property
  Public ReadOnly Property Zip() As String
    Get
      Return Me.txtZip.Text
    End Get
  End Property

  Private Sub SetupDisplay()
    Try
      ' The Finally block clears the flag even if loading throws. Otherwise every later user
      ' selection would be ignored.
      _loading = True
      LoadCombo()
    Finally
      _loading = False
    End Try
  End Sub
  Private Sub LoadCombo()
    If CaseObject Is Nothing Then
      cboCaseParties.DataSource = Nothing
    Else
      With cboCaseParties
        .DisplayMember = "ProperName"
        .ValueMember = "CasePartyID"
        ' Parties whose type code, once trimmed and lowercased, equals "jdg" are excluded, so "
        ' JDG " is dropped too. CasePartyID becomes the SelectedValue that the selection handler
        ' reads back.
        .DataSource = CaseObject.CaseParties.Where(Function(x) x.CasePartyType.ToLower().Trim() <> "jdg").ToList()
      End With
    End If
    ' This runs while _loading is still True, so no party is applied. The fields stay as they are
    ' until the user picks one.
    cboCaseParties.SelectedIndex = -1
  End Sub
  Private Sub SearchParty()
    Try
      Using pform As New frmSearchParty()
        pform.PartyTypeCode = "" 'no filter
        If pform.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
          Dim pparty As cParty = pform.Party
          ' Searched parties get the last-first-middle check name format. Combo picks use
          ' first-last without a middle name.
          Me.txtName.Text = pparty.GetFormattedCheckName(enumCheckNameFormat.LFM)
          Dim mostRecentAddress As cPartyAddress = pparty.MostRecentAddress("MAILING")
          ' Without a mailing address, the fields are cleared so values from an earlier pick do
          ' not remain.
          If mostRecentAddress IsNot Nothing Then
            Me.txtAddress1.Text = mostRecentAddress.Address1
            Me.txtAddress2.Text = mostRecentAddress.Address2
            Me.txtCity.Text = mostRecentAddress.City
            Me.txtState.Text = mostRecentAddress.State
            Me.txtZip.Text = mostRecentAddress.Zip
          Else
            Me.txtAddress1.Text = ""
            Me.txtAddress2.Text = ""
            Me.txtCity.Text = ""
            Me.txtState.Text = ""
            Me.txtZip.Text = ""
          End If

          mostRecentAddress = Nothing
          pparty = Nothing
        End If
        ' The found party is disposed whether or not the search returned OK. Its values have
        ' already been copied into the text boxes by this point.
        If pform.Party IsNot Nothing Then
          pform.Party.Dispose()
        End If
      End Using
    Catch ex As Exception
      CourtGlobal.ShowError(ex, "")
    End Try
  End Sub

  ''' <summary>
  ''' Returns "" when the name, first address line, city, state and zip all have non-blank text. The
  ''' second address line is optional. Otherwise it returns the header followed by one line per
  ''' missing field; for example, a blank city and zip give the header plus two lines.
  ''' </summary>
  Public Function ValidateData() As String
    Dim sb As New System.Text.StringBuilder
    Dim header As New System.Text.StringBuilder
    header.AppendLine("No check can be created until the following errors are corrected: ")
    If Me.txtName.Text.Trim().Length = 0 Then
      sb.AppendLine("The name must be filled out")
    End If
    If Me.txtAddress1.Text.Trim().Length = 0 Then
      sb.AppendLine("The first address line must be filled out")
    End If
    If Me.txtCity.Text.Trim().Length = 0 Then
      sb.AppendLine("The city must be filled out")
    End If
    If Me.txtState.Text.Trim().Length = 0 Then
      sb.AppendLine("The state must be filled out")
    End If
    If Me.txtZip.Text.Trim().Length = 0 Then
      sb.AppendLine("The zip code must be filled out")
    End If
    If sb.Length > 0 Then
      header.Append(sb.ToString())
      Return header.ToString()
    Else
      Return ""
    End If
  End Function
  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    'Validate
    Dim errorMessage As String = ValidateData()
    ' Setting DialogResult closes the modal dialog. When there are errors, the dialog stays open
    ' so the user can correct them.
    If errorMessage.Length = 0 Then
      Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Else
      MessageBox.Show(errorMessage, "Cannot Create Check", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
  End Sub
  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
  End Sub
  Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
    SearchParty()
  End Sub

  Private Sub frmSelectCheckParty_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    _case = Nothing
  End Sub

  Private Sub cboCaseParties_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCaseParties.SelectedValueChanged
    If _loading Then Exit Sub
    If CaseObject Is Nothing Then Exit Sub
    ' Values that convert to zero or less, such as when nothing is selected, leave the fields
    ' unchanged.
    Dim id As Int32 = FENRIZALib.Conversion.CIntFromObj(cboCaseParties.SelectedValue)
    If id > 0 Then
      ' The case's party collection is indexed by the selected id. If the lookup finds no party,
      ' the fields are left unchanged.
      Dim casep As cCaseParty = CaseObject.CaseParties(id)
      If casep IsNot Nothing Then
        Me.txtName.Text = casep.Party.GetFormattedCheckName(enumCheckNameFormat.FirstLastNoMiddle)
        Dim addr As cPartyAddress = casep.CurrentAddress
        ' If the party has no current address, the address fields are cleared.
        If addr IsNot Nothing Then
          With addr
            Me.txtAddress1.Text = .Address1
            Me.txtAddress2.Text = .Address2
            Me.txtCity.Text = .City
            Me.txtState.Text = .State
            Me.txtZip.Text = .Zip
          End With
        Else
          Me.txtAddress1.Text = ""
          Me.txtAddress2.Text = ""
          Me.txtCity.Text = ""
          Me.txtState.Text = ""
          Me.txtZip.Text = ""
        End If
      End If
    End If
  End Sub
End Class
