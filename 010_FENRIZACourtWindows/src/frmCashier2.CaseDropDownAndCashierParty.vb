' Extends the cashier form with a drop-down of case numbers that opens the clicked case, plus
' handlers that keep the refund reason and payment location members in step with their text boxes.
' UpdateCasesInDropDown rebuilds the items from cMF on each call and stores each case ID in the
' item's Tag, which HandleToolClick parses back. cCashierParty holds a case party's ID and display
' name for listing.
Imports CourtControls
Imports CourtControls.CourtControlsGlobals
Imports FENRIZA.Core
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.BusinessConstants
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.FinancialConstants
Imports FENRIZA.Court.GenericFinancialConstants
Imports FENRIZA.Global
Imports FENRIZA.Global.cGlobals
Imports FENRIZA.FENRIZAClasses
Imports FENRIZA.Utility

Partial Public Class frmCashier2
  Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Delegates"
  Public Delegate Sub RestartProgressEventHandler(ByVal pMessage As String, ByVal pMax As Integer, ByVal pMin As Integer)
  Public Delegate Sub UpdateMessageEventHandler(ByVal pMessage As String)
  Public Delegate Sub UpdateProgressEventHandler(ByVal pAmount As Integer)
#End Region

#Region "Methods"

  Private Sub UpdateCasesInDropDown()

    ' Removing before adding leaves one subscription no matter how often the list is rebuilt,
    ' since the Handles clause wires the same method.
    RemoveHandler btnOpenCase.DropDownItemClicked, AddressOf HandleToolClick
    AddHandler btnOpenCase.DropDownItemClicked, AddressOf HandleToolClick

    ' Items are disposed back to front before Clear, so they are released and not just detached.
    For x = btnOpenCase.DropDownItems.Count - 1 To 0 Step -1
      btnOpenCase.DropDownItems(x).Dispose()
    Next
    btnOpenCase.DropDownItems.Clear()

    Dim tMenuItem As ToolStripMenuItem = Nothing
    If cMF IsNot Nothing Then
      For Each tCase In cMF

        ' Only cases with a positive ID are listed, matching the positive-ID check when an item is
        ' clicked.
        If tCase.CaseID > 0 Then
          tMenuItem = New ToolStripMenuItem(tCase.CaseNumber)
          tMenuItem.Name = tCase.CaseNumber
          tMenuItem.Tag = tCase.CaseID
          tMenuItem.ForeColor = Color.FromArgb(21, 66, 139)
          btnOpenCase.DropDownItems.Add(tMenuItem)
        End If
      Next
    End If

    ' With exactly one case listed, a throwaway item is added, removed by key and disposed,
    ' leaving the real item as the only entry.
    If btnOpenCase.DropDownItems.Count = 1 Then
      tMenuItem = New ToolStripMenuItem("removemeplease")
      tMenuItem.Name = "removemeplease"
      btnOpenCase.DropDownItems.Add(tMenuItem)
      btnOpenCase.DropDownItems.RemoveByKey("removemeplease")
      tMenuItem.Dispose()
      tMenuItem = Nothing
    End If

  End Sub

  Private Sub HandleToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles btnOpenCase.DropDownItemClicked
    If e.ClickedItem IsNot Nothing Then
      Dim tCaseID As Integer = 0
      ' A missing or non-numeric Tag leaves tCaseID at 0, so nothing opens.
      If Integer.TryParse(FENRIZALib.Conversion.CStrFromObj(e.ClickedItem.Tag), tCaseID) Then
        If tCaseID > 0 Then
          CourtGlobal.HandleToMainForm.OpenSingleCase(tCaseID, "ucCaseFeesGrid")
        End If
      End If
    End If
  End Sub

  Private Sub txtZip_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZip.Leave
    AutoAssignZipCode(CType(sender, TextBox), txtCity, txtState)
  End Sub

  Private Sub RefundReasonFenrizaTranslatedTextBox_ValueChanged(sender As Object, e As EventArgs) Handles RefundReasonFenrizaTranslatedTextBox.ValueChanged
    ' A null value clears RefundReason instead of keeping the previous text.
    If RefundReasonFenrizaTranslatedTextBox.Value Is Nothing Then RefundReason = String.Empty : Return

    RefundReason = RefundReasonFenrizaTranslatedTextBox.Value.ToString
  End Sub

  Private Sub PaymentLocFenrizaTranslatedTextBox_ValueChanged(sender As Object, e As EventArgs) Handles PaymentLocFenrizaTranslatedTextBox.ValueChanged
    If PaymentLocFenrizaTranslatedTextBox.Value Is Nothing OrElse String.IsNullOrEmpty(PaymentLocFenrizaTranslatedTextBox.Value.ToString) Then PaymentLocation = String.Empty : Return
    ' A code not found in the CashierPaymentLocations lookup group leaves PaymentLocation at its
    ' previous value, while an empty value clears it.
    If Globals.Lookups.GetByCodeLookupGroup(PaymentLocFenrizaTranslatedTextBox.Value.ToString, "CashierPaymentLocations") Is Nothing Then Return

    PaymentLocation = PaymentLocFenrizaTranslatedTextBox.Value.ToString
  End Sub

#End Region

End Class

Public Class cCashierParty
  Implements IDisposable

  Public CasePartyID As Integer = 0
  Public DisplayName As String = String.Empty

  Public Sub New()

  End Sub

  Public Sub New(pCaseParty As cCaseParty)
    CasePartyID = pCaseParty.CasePartyID
    DisplayName = pCaseParty.DisplayName
  End Sub

  ''' <summary>
  ''' Returns the name so list controls show it as the item text.
  ''' </summary>
  Public Overrides Function ToString() As String
    Return DisplayName
  End Function

#Region "IDisposable Support"
  Private disposedValue As Boolean ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(disposing As Boolean)
    ' No resources are held, so the flag only makes repeat calls do nothing.
    If Not Me.disposedValue Then
      If disposing Then
      End If

    End If
    Me.disposedValue = True
  End Sub

#Region " IDisposable Support "
  ' Do not change or add Overridable to these methods.
  ' Put cleanup code in Dispose(ByVal disposing As Boolean).
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

#End Region
#End Region

End Class
