' Shows one split-check payee record in an editable panel and writes the user's edits back to it.
' Assigning SplitInfo fills the text boxes, buttons and labels, then shows the panel, or clears
' and hides it when the record is Nothing. Each Validating handler copies one box into the record,
' recolors the labels from the record's IsValid flags, and then calls the parent's
' UsedAmountChanged. The party button and the address picker open modal dialogs that change the
' record, and the control then reloads from it.
Imports FENRIZA.Court.Business
Public Class ucSplitAmount

    Public Event AddSplitInfo(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Backing record for every handler; while it is Nothing the panel is blank, its text boxes are
    ''' disabled, and it is hidden.
    ''' </summary>
    Private _splitInfo As cSplitInfo = Nothing
    Public Property SplitInfo() As cSplitInfo
        Get
            Return _splitInfo
        End Get
        Set(ByVal value As cSplitInfo)
            ' The field is stored before LoadControl runs, because LoadControl reads the record
            ' through the property.
            _splitInfo = value
            LoadControl()
            Me.Visible = (_splitInfo IsNot Nothing)
        End Set
    End Property


    Public Sub RefreshControl()
        LoadControl()
    End Sub

    ''' <summary>
    ''' Both branches end by enabling or disabling the text boxes and recoloring the labels, so the
    ''' panel always matches the current record.
    ''' </summary>
    Private Sub LoadControl()
        Dim enabled As Boolean = True
        If SplitInfo IsNot Nothing Then
            With SplitInfo
                txtCheckName.Text = .CheckName
                txtAddress1.Text = .Address1
                txtAddress2.Text = .Address2
                txtCity.Text = .City
                txtState.Text = .State
                txtZip.Text = .Zip
                ' Uses the value's default string form with no fixed decimals, so an available
                ' amount of 25 shows as "$25 Available".
                lblAmountAvailable.Text = String.Format("${0} Available", SplitInfo.AmountAvailable)
                txtSplitAmount.Text = .SplitAmount.ToString
            End With
            btnSearchParty.Visible = True
            ' The button's caption is its mode: the click handler tests the same Party value to
            ' choose between searching and clearing.
            If SplitInfo.Party Is Nothing Then
                btnSearchParty.Text = "Search"
            Else
                btnSearchParty.Text = "Clear"
            End If
            ' The address picker is offered only when PartyID is greater than zero.
            btnSelectAddress.Visible = (SplitInfo.PartyID > 0)
            lblAmountAvailable.Visible = True
            ' Index is zero-based, so the record at Index 0 is labelled "1".
            Me.lblIndex.Text = (SplitInfo.Index + 1).ToString
        Else
            txtSplitAmount.Text = String.Empty
            txtCheckName.Text = String.Empty
            txtAddress1.Text = String.Empty
            txtAddress2.Text = String.Empty
            txtCity.Text = String.Empty
            txtState.Text = String.Empty
            txtZip.Text = String.Empty
            enabled = False

            btnSearchParty.Visible = False
            btnSelectAddress.Visible = False
            lblAmountAvailable.Visible = False
            lblIndex.Text = String.Empty
            Me.Visible = False
        End If
        EnableControls(enabled)
        SetColorOnLabels()
    End Sub

    Private Sub EnableControls(ByVal enabled As Boolean)
        ' Only TextBox controls placed directly in pnlBase are switched; buttons, labels and boxes
        ' inside nested containers are left alone.
        For Each c As Control In pnlBase.Controls
            If TypeOf c Is TextBox Then
                c.Enabled = enabled
            End If
        Next
    End Sub

    Private Sub SetColorOnLabels()
        ' With no record every label turns red; otherwise each label is black only while its
        ' matching IsValid flag is true.
        If SplitInfo Is Nothing Then
            lblCheckName.ForeColor = System.Drawing.Color.Red
            lblAddress1.ForeColor = System.Drawing.Color.Red
            lblAddress2.ForeColor = System.Drawing.Color.Red
            lblCity.ForeColor = System.Drawing.Color.Red
            lblState.ForeColor = System.Drawing.Color.Red
            lblZip.ForeColor = System.Drawing.Color.Red
            lblSplitAmount.ForeColor = System.Drawing.Color.Red
            lblAmountAvailable.ForeColor = System.Drawing.Color.Red

        Else
            lblCheckName.ForeColor = GetColor(SplitInfo.IsValid_CheckName)
            lblAddress1.ForeColor = GetColor(SplitInfo.IsValid_Address1)
            lblAddress2.ForeColor = GetColor(SplitInfo.IsValid_Address2)
            lblCity.ForeColor = GetColor(SplitInfo.IsValid_City)
            lblState.ForeColor = GetColor(SplitInfo.IsValid_State)
            lblZip.ForeColor = GetColor(SplitInfo.IsValid_Zip)
            lblSplitAmount.ForeColor = GetColor(SplitInfo.IsValid_SplitAmount)

            ' This label is black only when nothing remains to allocate. For example, 15 still
            ' available gives red and 0 gives black.
            lblAmountAvailable.ForeColor = GetColor(SplitInfo.AmountAvailable = 0)
        End If
    End Sub

    Private Function GetColor(ByVal value As Boolean) As System.Drawing.Color
        If value Then
            Return System.Drawing.Color.Black
        Else
            Return System.Drawing.Color.Red
        End If
    End Function

    ''' <summary>
    ''' One handler serves six boxes and picks the record field by control Name, so renaming a box
    ''' in the designer silently stops it writing back.
    ''' </summary>
    Private Sub txtCheckName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCheckName.Validating, txtAddress1.Validating, txtAddress2.Validating, txtCity.Validating, txtState.Validating, txtZip.Validating
        If SplitInfo Is Nothing Then
        Else
            Dim textBox As TextBox = TryCast(sender, TextBox)
            If textBox Is Nothing Then
            Else

                With SplitInfo
                    Select Case textBox.Name
                        Case "txtCheckName"
                            .CheckName = textBox.Text
                        Case "txtAddress1"
                            .Address1 = textBox.Text
                        Case "txtAddress2"
                            .Address2 = textBox.Text
                        Case "txtCity"
                            .City = textBox.Text
                        Case "txtState"
                            .State = textBox.Text
                        Case "txtZip"
                            .Zip = textBox.Text
                    End Select

                End With
            End If
        End If
        ' The labels are recolored and the parent is told even when the sender was not a TextBox,
        ' so totals are recomputed after every edit.
        SetColorOnLabels()
        If SplitInfo IsNot Nothing AndAlso SplitInfo.Parent IsNot Nothing Then SplitInfo.Parent.UsedAmountChanged()
    End Sub


    ''' <summary>
    ''' The checks run in order: parse, then negative, then MaxSplitAmount. Setting Cancel keeps
    ''' focus in the box. With MaxSplitAmount 100, typing 150 shows the message and leaves the
    ''' record unchanged. Zero and exactly 100 are accepted.
    ''' </summary>
    Private Sub txtSplitAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSplitAmount.Validating
        If SplitInfo Is Nothing Then
        Else
            Dim textBox As TextBox = TryCast(sender, TextBox)
            If textBox Is Nothing Then
            Else
                Dim SplitAmount As Decimal = Nothing
                If Decimal.TryParse(textBox.Text, SplitAmount) = False Then
                    e.Cancel = True
                    Me.txtSplitAmount.SelectAll()
                    MessageBox.Show("Please enter a valid dollar amount.", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Each rejection exits early, so on bad input the labels are not recolored and
                    ' the parent is not notified.
                    Exit Sub
                ElseIf SplitAmount < 0 Then
                    e.Cancel = True
                    Me.txtSplitAmount.SelectAll()
                    MessageBox.Show("Please enter a positive dollar amount.", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub

                ElseIf SplitAmount > SplitInfo.MaxSplitAmount Then
                    e.Cancel = True
                    Me.txtSplitAmount.SelectAll()
                    MessageBox.Show("The amount (" & SplitAmount & ") exceeds the amount available to split (" & SplitInfo.MaxSplitAmount & ").", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Exit Sub
                Else
                    SplitInfo.SplitAmount = SplitAmount
                End If
            End If
        End If
        SetColorOnLabels()
        If SplitInfo IsNot Nothing AndAlso SplitInfo.Parent IsNot Nothing Then SplitInfo.Parent.UsedAmountChanged()
    End Sub

    ''' <summary>
    ''' Clicking either starts a party search or removes the current party. The reload afterwards
    ''' updates the button caption and whether the address button is shown.
    ''' </summary>
    Private Sub btnSearchParty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchParty.Click
        If SplitInfo Is Nothing Then
        Else

            If SplitInfo.Party Is Nothing Then
                SearchParty()
            Else
                SplitInfo.Party = Nothing
            End If
            LoadControl()
            SplitInfo.Parent.UsedAmountChanged()
        End If
    End Sub

    Private Sub SearchParty()
        If SplitInfo Is Nothing Then
        Else

            ' Party is assigned only when the search dialog returns OK. Cancelling leaves the
            ' record as it was.
            Using f As New frmSearchParty("")
                If f.ShowDialog() = DialogResult.OK Then

                    SplitInfo.Party = f.Party
                End If
            End Using
        End If
    End Sub
    Private Sub btnSelectAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAddress.Click
        If SplitInfo Is Nothing OrElse SplitInfo.Party Is Nothing Then
        Else
            SelectPartyAddress()
            SplitInfo.Parent.UsedAmountChanged()
        End If
    End Sub

    Private Sub SelectPartyAddress()
        If SplitInfo Is Nothing AndAlso SplitInfo.Party IsNot Nothing Then
        Else

            ' Opens a modal window that hosts the party's address grid and lets the user pick one
            ' row.
            Using genericForm As New frmGeneric()
                genericForm.Name = "SelectPartyAdressForSplitCheck"
                genericForm.Text = "Select Party"
                Dim ucCase As New ucCasePartyAddressGrid(SplitInfo.Party.PartyAddresses)
                ucCase.LoadPartyAddresses()
                ucCase.Dock = DockStyle.Fill
                genericForm.MainContainer.Controls.Add(ucCase)
                ' The first grid column is hidden and the grid is made read-only, so the dialog
                ' can only select a row, not edit it.
                ucCase.fgCaseAddresses.Cols(0).Visible = False
                ucCase.fgCaseAddresses.AllowEditing = False
                ucCase.MakeGridUneditable = True
                If genericForm.ShowDialog() = DialogResult.OK Then
                    ' The current row must be a data row: at or past the fixed header rows and
                    ' below the row count. Otherwise nothing is copied.
                    If ucCase.fgCaseAddresses.Row >= ucCase.fgCaseAddresses.Rows.Fixed AndAlso ucCase.fgCaseAddresses.Row < ucCase.fgCaseAddresses.Rows.Count Then
                        Dim row As C1.Win.C1FlexGrid.Row = ucCase.fgCaseAddresses.Rows(ucCase.fgCaseAddresses.Row)
                        If row IsNot Nothing Then
                            ' The cPartyAddress is carried in the row's UserData. A row without
                            ' one is ignored.
                            Dim partyAddress As cPartyAddress = TryCast(row.UserData, cPartyAddress)
                            If partyAddress IsNot Nothing Then
                                With partyAddress

                                    ' Only the address fields are copied; the check name is left
                                    ' as it was.
                                    SplitInfo.Address1 = .Address1
                                    SplitInfo.Address2 = .Address2
                                    SplitInfo.City = .City
                                    SplitInfo.State = .State
                                    SplitInfo.Zip = .Zip
                                End With
                                ' Reloads so the boxes and label colors show the copied address.
                                ' The click handler then notifies the parent.
                                LoadControl()
                            End If
                        End If

                    End If
                End If
            End Using
        End If
    End Sub

End Class
