' A touch-screen control that shows one case fee and lets the user edit it. It displays amounts,
' dates, the victim and the linked charge count, and saves each edit at once. A button click
' highlights that button and brings a shared number pad or calendar to the front of Panel2. When
' that editor's value changes, its handler reads _selected to pick the fee field, saves the fee
' and rebuilds the display with SetupDisplay. While SetupDisplay runs, the _loading flag stops the
' charge-count combo from saving. The host hears about changes through the FeeChange, RemoveFee
' and FeePropertyChanged events.
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports CourtConstants
Imports System.Windows
Imports System.ComponentModel
<ToolboxItem(False)> _
Public Class ucCaseFee
    Inherits DradaNo.FENRIZABaseSingleUC

    ''' <summary>
    ''' parentCase is kept because SetupDisplay builds the charge-count list from its CaseCharges.
    ''' Because _cf is declared WithEvents, assigning it after InitializeComponent hooks up
    ''' _cf_PropertyChanged for this fee.
    ''' </summary>
    Public Sub New(ByVal pcCaseFee As cCaseFee, parentCase As Business.cCase)
        MyBase.New(pcCaseFee.ToBaseItem)
        _parentCase = parentCase
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _cf = pcCaseFee
    End Sub

    Public Event RemoveFee(ByVal sender As Object, ByVal e As EventArgs)
    Public Event FeeChange(ByVal sender As Object, ByVal e As EventArgs)
    Public Event FeePropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)

    Private WithEvents _numPad As ucNumberPad
    Private WithEvents _cal As Calendar
    Dim _parentCase As cCase
    Private _loading As Boolean = False
    ''' <summary>
    ''' Holds the same fee as ClassObject so that the fee's PropertyChanged events refresh this
    ''' control. The Disposed handler sets it back to Nothing.
    ''' </summary>
    Private WithEvents _cf As cCaseFee = Nothing

    Public WriteOnly Property TotalCaseFeesAmount() As Decimal
        Set(ByVal value As Decimal)
            ' The "#,###.00" pattern drops a leading zero. For example, 1234.5 shows as
            ' "$1,234.50" and 0.5 shows as "$.50".
            lblTotalFees.Text = String.Format("Total Case Fees : {0}", value.ToString("$#,###.00"))
        End Set
    End Property

    Public Property CaseFee() As cCaseFee
        Get
            Return ClassObject
        End Get
        Set(ByVal value As cCaseFee)
            ' A different fee is saved before it is replaced, so pending edits on the old fee are
            ' written first.
            If value IsNot CaseFee Then
                CaseFee.Save()
                ClassObject = value
                _cf = value
            End If
            ' The parent case is taken from the new fee's collection when that chain exists;
            ' otherwise the earlier parent case is kept.
            If CaseFee IsNot Nothing AndAlso CaseFee.ParentCaseFees IsNot Nothing AndAlso CaseFee.ParentCaseFees.ParentCase IsNot Nothing Then
                _parentCase = CaseFee.ParentCaseFees.ParentCase
            End If

            ' The display is rebuilt and the control enabled even when the same fee is assigned
            ' again.
            SetupDisplay()

            MyBase.Enabled = True
        End Set
    End Property

    ''' <summary>
    ''' Created on first use and docked into Panel2, and shared by the due date and effective date
    ''' buttons. Assigning the WithEvents _cal field connects DateSelected.
    ''' </summary>
    Private ReadOnly Property Calendar() As Calendar
        Get
            If _cal Is Nothing Then
                _cal = New Calendar
                _cal.DayBackcolor = System.Drawing.Color.Silver
                _cal.Dock = DockStyle.Fill
                Panel2.Controls.Add(_cal)
            End If

            Return _cal
        End Get
    End Property

    ''' <summary>
    ''' Created on first use and shared by the amount and total fee buttons. Its TermChanged event
    ''' drives NumberPadValue_Changed, and it also recolours Panel2.
    ''' </summary>
    Private ReadOnly Property NumberPad() As ucNumberPad
        Get
            If _numPad Is Nothing Then
                _numPad = New ucNumberPad
                _numPad.DisplayMode = ucNumberPad.NumberPadDisplayMode.All
                _numPad.Dock = DockStyle.Fill
                _numPad.BackColor = Drawing.Color.Gainsboro
                Panel2.BackColor = Drawing.Color.Gainsboro
                Panel2.Controls.Add(_numPad)
            End If
            Return _numPad
        End Get
    End Property

    Private Sub SetupDisplay()
        ' _loading stays True while the combo is rebound below, so
        ' ChargeCountComboBox_SelectedIndexChanged does not save during the rebuild.
        _loading = True
        With CaseFee
            Me.lblFeeDetail.Text = .Fee.FeeShortDescription

            ' The old button image is disposed only when it has actually been replaced.
            Dim oldImg As System.Drawing.Image = Me.btnAssessed.Image
            If .Assessed Then
                Me.btnAssessed.Image = My.Resources.Check2_24
                Me.btnAssessed.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
            Else
                ' An unassessed fee shows a blank 1x1 bitmap rather than no image.
                Dim img As New Bitmap(1, 1)
                Me.btnAssessed.Image = img
            End If
            If oldImg IsNot Nothing AndAlso oldImg IsNot Me.btnAssessed.Image Then
                oldImg.Dispose()
            End If

            If CaseFee.Fee.FeeType <> CourtFeeType.Amount Then
                btnAmount.Visible = False
                lblAmount.Visible = False
            Else
                btnAmount.Visible = True
                lblAmount.Visible = True
            End If

            btnAmount.Text = FormatNumber(.BaseFineAmount, 2)
            btnTotalFee.Text = FormatNumber(.TotalFee, 2)

            ' Comparing with Nothing compares with DateTime.MinValue, so a date left at its
            ' default shows "NOT SET".
            If System.DateTime.Compare(.DueDate, Nothing) > 0 Then
                btnDueDate.Text = .DueDate.ToShortDateString
            Else
                btnDueDate.Text = "NOT SET"
            End If

            btnWaived.Text = FormatNumber(.WaivedAmount, 2)
            btnPaid.Text = FormatNumber(.AmountPaid, 2)
            btnOutstanding.Text = FormatNumber(.AmountOutstanding, 2)

            If System.DateTime.Compare(.EffectiveDate, Nothing) > 0 Then
                btnEffectiveDate.Text = .EffectiveDate.ToShortDateString
            Else
                btnEffectiveDate.Text = "NOT SET"
            End If

            ' The victim row is only updated when the fee has a parent case; otherwise its
            ' visibility stays as it was.
            If CaseFee.ParentCaseFees IsNot Nothing AndAlso CaseFee.ParentCaseFees.ParentCase IsNot Nothing Then
                If CourtGlobals.Globals.CourtTypeFees.IsRestitutionFeeID(.FeeID, CaseFee.ParentCaseFees.ParentCase.CourtTypeID) = True Then
                    lblVictim.Visible = True
                    btnVictim.Visible = True
                    If .RestitutionDetail IsNot Nothing Then
                        btnVictim.Text = .RestitutionDetail.VictimDisplayName
                    Else
                        btnVictim.Text = "Not Available"

                    End If
                Else
                    btnVictim.Text = ""
                    btnVictim.Visible = False
                    lblVictim.Visible = False
                End If
            End If

            ' Only charges with a prosecutor sequence number above zero are listed. For example,
            ' charges 10 (seq 1), 11 (seq 0) and 12 (seq 2) give [(0,"None"),(10,"1"),(12,"2")].
            Dim CaseCountList As List(Of KeyValuePair(Of Integer, String)) = (From x In _parentCase.CaseCharges Where x.ProsecutorSequenceNumber > 0 Select New KeyValuePair(Of Integer, String)(x.CaseChargeID, Convert.ToString(x.ProsecutorSequenceNumber))).ToList
            ' The "None" entry has key 0, so choosing it stores a CaseChargeID of 0.
            CaseCountList.Insert(0, New KeyValuePair(Of Integer, String)(0, "None"))
            Me.ChargeCountComboBox.DataSource = CaseCountList
            Me.ChargeCountComboBox.DisplayMember = "Value"
            Me.ChargeCountComboBox.ValueMember = "Key"
            ' When CaseChargeID is 0, no value is forced, and the combo keeps whatever item the
            ' binding selected.
            If CaseFee.CaseChargeID > 0 Then
                Me.ChargeCountComboBox.SelectedValue = CaseFee.CaseChargeID
            End If

        End With
        _loading = False

    End Sub

    Private Sub btnAssessed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAssessed.Click
        ' The flag is flipped and saved straight away, with no editor panel involved.
        CaseFee.Assessed = Not CaseFee.Assessed
        CaseFee.Save()
        SetupDisplay()
        RaiseEvent FeeChange(CaseFee, Nothing)
    End Sub

    Private Sub btnAmount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAmount.Click
        ' Only loads the current base fine into the pad. The fee is written later, when
        ' TermChanged reaches NumberPadValue_Changed.
        With NumberPad
            .Title = "Amount"
            .CourtCosts = CaseFee.BaseFineAmount
            .BringToFront()
        End With
        Me.SelectButton(btnAmount)
        RaiseEvent FeeChange(CaseFee, Nothing)
    End Sub

    Private Sub btnTotalFee_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTotalFee.Click
        With NumberPad
            .Title = "Total Fee"
            .CourtCosts = CaseFee.TotalFee
            .BringToFront()
        End With

        Me.SelectButton(btnTotalFee)
        RaiseEvent FeeChange(CaseFee, Nothing)
    End Sub

    Private Sub btnEffectiveDate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEffectiveDate.Click
        With Calendar
            ' The calendar is preset only when a date exists; otherwise it keeps its previous
            ' selection.
            If System.DateTime.Compare(CaseFee.EffectiveDate, Nothing) > 0 Then
                .SelectedDate = CaseFee.EffectiveDate
            End If
            .BringToFront()
        End With
        Me.SelectButton(btnEffectiveDate)
    End Sub

    Private Sub btnDueDate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDueDate.Click
        With Calendar
            If System.DateTime.Compare(CaseFee.DueDate, Nothing) > 0 Then
                .SelectedDate = CaseFee.DueDate
            End If
            .BringToFront()
        End With
        Me.SelectButton(btnDueDate)
    End Sub

    Private Sub DateSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cal.SelectedDateChanged
        ' The target field is chosen by the selected button's name. If another button is selected,
        ' the date is ignored.
        Select Case _selected.Name
            Case btnDueDate.Name
                CaseFee.DueDate = _cal.Value
                CaseFee.Save()
                Me.SetupDisplay()
            Case btnEffectiveDate.Name
                CaseFee.EffectiveDate = _cal.Value
                CaseFee.Save()
                Me.SetupDisplay()
        End Select
    End Sub

    Private Sub NumberPadValue_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _numPad.TermChanged
        Select Case _selected.Name
            Case btnTotalFee.Name
                CaseFee.TotalFee = _numPad.CourtCosts
                ' When this fee is the court type's restitution fee, the restitution totals and
                ' outstanding amounts are reset to the new total. They are saved before the fee
                ' itself.
                If CaseFee.ParentCaseFees.ParentCase.CourtType.RestitutionFeeID = CaseFee.FeeID Then
                    CaseFee.RestitutionTotalFee = CaseFee.TotalFee
                    CaseFee.RestitutionAmountOutstanding = CaseFee.TotalFee
                    If CaseFee.RestitutionDetail IsNot Nothing Then
                        CaseFee.RestitutionDetail.RestitutionAmount = CaseFee.TotalFee
                        CaseFee.RestitutionDetail.AmountOutstanding = CaseFee.TotalFee
                    End If
                    CaseFee.Restitution.TotalRestitutionAmount = CaseFee.TotalFee
                    CaseFee.Restitution.TotalAmountOutstanding = CaseFee.TotalFee
                    CaseFee.Restitution.Save()
                    If CaseFee.RestitutionDetail IsNot Nothing Then
                        CaseFee.RestitutionDetail.Save()
                    End If
                End If

                CaseFee.Save()
                Me.SetupDisplay()
            Case btnAmount.Name
                CaseFee.BaseFineAmount = _numPad.CourtCosts
                CaseFee.Save()
                Me.SetupDisplay()

        End Select
        ' FeeChange is raised for every TermChanged, even when no field was updated.
        RaiseEvent FeeChange(CaseFee, Nothing)
    End Sub

    ''' <summary>
    ''' The button whose editor is currently shown. Only SelectButton sets it, and the editor
    ''' handlers read it.
    ''' </summary>
    Dim _selected As CourtControls.Touch.GlassButton
    Private Sub SelectButton(ByVal button As CourtControls.Touch.GlassButton)
        _selected = button
        With button
            .BackColor = System.Drawing.Color.DarkOrange
            .ForeColor = System.Drawing.Color.Black
            .GlowColor = System.Drawing.Color.White
            .InnerBorderColor = System.Drawing.Color.DarkOrange

            ' Only GlassButtons placed directly in TableLayoutPanel2 are reset to the unselected
            ' colours.
            For Each ctl As Control In TableLayoutPanel2.Controls
                If TypeOf ctl Is CourtControls.Touch.GlassButton AndAlso button IsNot ctl Then
                    Me.DeSelectButton(ctl)
                End If
            Next
        End With
    End Sub

    Private Sub DeSelectButton(ByVal button As CourtControls.Touch.GlassButton)
        With button
            .BackColor = System.Drawing.Color.FromArgb(55, 121, 205)
            .ForeColor = System.Drawing.Color.Black
            .GlowColor = System.Drawing.Color.White
            .InnerBorderColor = System.Drawing.Color.DarkSlateGray
        End With
    End Sub

    ''' <summary>
    ''' Checks reference identity with the currently selected button.
    ''' </summary>
    Private Function Selected(ByVal button As CourtControls.Touch.GlassButton) As Boolean
        Return _selected Is button
    End Function

    Private Sub btnDueDateCalculator_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDueDateCalculator.Click

        Dim effectiveDate As Date = CaseFee.EffectiveDate

        ' An unset effective date falls back to the database's current date and time as the
        ' calculator's starting point.
        If System.DateTime.Compare(effectiveDate, Nothing) = 0 Then
            effectiveDate = CourtGlobals.Globals.Database.GetCurrentDateTime
        End If

        Using dlg As New frmDueDateCalculator(effectiveDate, CourtGlobals.Globals)
            ' The due date is written only when the dialog returns OK. The Using block disposes
            ' the dialog either way.
            If dlg.ShowDialog = DialogResult.OK Then
                CaseFee.DueDate = dlg.DueDate
                CaseFee.Save()
                SetupDisplay()
                RaiseEvent FeeChange(CaseFee, Nothing)
            End If
        End Using
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemove.Click
        ' The control only raises the event; the host must remove the fee.
        RaiseEvent RemoveFee(CaseFee, Nothing)
    End Sub

    Private Sub ChargeCountComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChargeCountComboBox.SelectedIndexChanged
        ' Skipped during SetupDisplay, because rebinding DataSource raises this event and would
        ' otherwise save the charge link during a redraw.
        If Not _loading Then
            If Me.ChargeCountComboBox.Items.Count > 0 Then
                CaseFee.CaseChargeID = Convert.ToInt32(Me.ChargeCountComboBox.SelectedValue)
                CaseFee.Save()
            End If
        End If
    End Sub

    Private Sub _cf_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _cf.PropertyChanged
        ' Only a TotalFee change is forwarded as FeeChange. The other listed properties just
        ' redraw, and any other property is ignored.
        Select Case e.PropertyName
            Case "TotalFee"
                SetupDisplay()
                RaiseEvent FeeChange(ClassObject, e)
            Case "Assessed", "BaseFineAmount", "DueDate", "WaivedAmount", "AmountPaid", "AmountOutstanding", "EffectiveDate", "CaseChargeID"
                SetupDisplay()
        End Select
    End Sub

    Private Sub ucCaseFee_ClassValueChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles Me.ClassValueChanged
        ' Relays the base class's ClassValueChanged to the host with ClassObject as the sender.
        RaiseEvent FeePropertyChanged(ClassObject, e)
    End Sub


    Private Sub ucCaseFee_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clearing the WithEvents field detaches _cf_PropertyChanged from the fee.
        _cf = Nothing
    End Sub
End Class
