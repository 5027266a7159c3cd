' Lets the user choose which of a case's fees a lien covers and see the sum of their outstanding
' amounts. Setting CaseObject rebuilds a grid with one row per eligible fee, holding the cCaseFee
' in the row's UserData. Ticking the Select column updates the total. OK checks the dates and that
' at least one fee is ticked, then copies the choices into the public properties for the caller to
' read once the dialog closes with DialogResult.OK.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports FENRIZALib.Conversion

Public Class frmEditLien

#Region "Global Data"
    ''' <summary>
    ''' Grid column indexes. Select is 0, which is why other methods read and write the tick box as
    ''' Item(0).
    ''' </summary>
    Private Enum fgcol
        [Select] = 0
        Fee
        Count
        Total
        Due

    End Enum

    Private Shared Globals As cGlobal = Nothing

    Private WithEvents _lien As cCaseLien = Nothing
    Private WithEvents _case As cCase = Nothing
#End Region

#Region "Constructor"
    Public Sub New(ByVal pCase As cCase, ByVal plien As cCaseLien, Optional ByVal cglobals As cGlobal = Nothing)

        ' Shared, so each new dialog replaces it for all instances; without one, the program's
        ' globals serve. The Load handler and OK use it to look up the interest type.
        Globals = If(cglobals, CourtGlobal.Globals)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.LienObject = plien
        ' Must follow LienObject: this setter loads the grid, and LoadFG adds no rows while
        ' LienObject is Nothing.
        Me.CaseObject = pCase
       
    End Sub

#End Region

    ''' <summary>
    ''' Results for the caller. Only btnOK_Click assigns them, so after Cancel they keep these
    ''' defaults.
    ''' </summary>
    Public Property SelectedInterestType As cInterestType = Nothing
    Public Property SelectedFees As List(Of cCaseFee) = New List(Of cCaseFee)
    Public Property Percentagerate As Decimal = 0D
    Public Property InterestStartDate As Date = Nothing
    Public Property JudgementDate As Date = Nothing
    Public Property Description As String = String.Empty

    Public Property LienObject() As cCaseLien
        Get
            Return _lien
        End Get
        Set(ByVal value As cCaseLien)
            _lien = value
        End Set
    End Property

    Public Property CaseObject() As FENRIZA.Court.Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cCase)
            _case = value
            Me.SetupDisplay()
        End Set
    End Property

#Region "Private Methods"

    ''' <summary>
    ''' Leaves the cursor on the first data row, or on no row (-1) when no fee qualified.
    ''' </summary>
    Private Sub SetupDisplay()

        ClearFG()
        LoadFG()

        Me.fg.Row = -1
        If Me.fg.Rows.Count > Me.fg.Rows.Fixed Then
            Me.fg.Row = Me.fg.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' True once the grid is disposed or disposing. Every method that touches the grid checks it
    ''' first.
    ''' </summary>
    Private Function BugOff() As Boolean

        Return ((Me.fg.IsDisposed) OrElse (Me.fg.Disposing))

    End Function

    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        ' Also true for header (fixed) rows, so callers only ever act on data rows.
        Return ((Me.BugOff()) OrElse ((index < Me.fg.Rows.Fixed) OrElse (index > (Me.fg.Rows.Count - 1))))
    End Function

    Private Sub ClearFG()

        If Not (BugOff()) Then
            Dim i As Integer
            For i = 0 To Me.fg.Rows.Count - 1
                ' Drops the fee references from all rows, fixed rows included, before the data
                ' rows are removed.
                Me.fg.Rows(i).UserData = Nothing
            Next
            Me.fg.Rows.Count = Me.fg.Rows.Fixed
        End If

    End Sub

    Private Sub LoadFG()

        ' Exit if bugged off
        If BugOff() Then Exit Sub

        ClearFG()

        ' Skip if need one is nothing
        If CaseObject IsNot Nothing AndAlso LienObject IsNot Nothing Then
            Dim cf As cCaseFee
            Dim r As Row = Nothing
            For index = 0 To CaseObject.CaseFees.Count - 1
                cf = CaseObject.CaseFees.Items(index)
                ' A result of 0 from this call, together with being assessed and still owing,
                ' makes a fee eligible.
                Dim CaseFeeID = cCaseFees.CaseFeeHasLien(cf.CaseFeeID)
                ' Fees already linked to this lien are listed whatever the other tests say, and
                ' they start ticked.
                Dim isSelectedFee = LienObject.CaseLienCaseFees.Where(Function(x) x.CaseFeeID = cf.CaseFeeID).Count() > 0

                If (CaseFeeID = 0 AndAlso cf.Assessed AndAlso cf.AmountOutstanding > 0) OrElse isSelectedFee Then
                    r = Me.fg.Rows.Add
                    r.UserData = cf
                    ' add row
                    RefreshRow(r.Index, isSelectedFee)
                End If
            Next

            UpdateLienTotal()

        End If

    End Sub

    Private Sub RefreshRow(ByVal index As Integer, Optional ByVal bSelect As Boolean = False)

        If Not (IndexOutOfRange(index)) Then
            Dim r As Row = Me.fg.Rows(index)
            Dim obj = TryCast(r.UserData, cCaseFee)
            If obj IsNot Nothing Then
                With obj
                    r.Item(fgcol.Fee) = .Fee.FeeCode
                    r.Item(fgcol.Count) = .Count()
                    r.Item(fgcol.Total) = .TotalFee
                    r.Item(fgcol.Due) = .AmountOutstanding
                    ' Overwrites the tick, so refreshing a row without bSelect unticks it.
                    r.Item(fgcol.Select) = bSelect
                End With
            End If

        End If


    End Sub

    Private Sub frmAddLien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A zero percentage is replaced by the value from UpdateCaseLienPercentage before it is
        ' shown.
        If LienObject.LienPercentage = 0 Then
            LienObject.LienPercentage = cCaseFees.UpdateCaseLienPercentage(LienObject.CaseLienID)
        End If
        Me.txtDescription.Text = LienObject.Description
        Me.pdbJudgement.Value = LienObject.LienDate
        Me.pdbInterest.Value = Me.LienObject.InterestStartDate
        Me.lblInterestType.Text = Globals.InterestTypes.GetByID(Me.LienObject.InterestTypeID).Description
        ' The stored rate is a fraction shown as a percent: 0.05 displays as 5 %.
        Me.lblPercentageRate.Text = Me.LienObject.LienPercentage * 100 & " %"
    End Sub

    Private Sub chkSelectAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        If (Me.chkSelectAll.Checked) Then
            Me.SelectAllRows()
        Else
            Me.DeselectAllRows()
        End If
    End Sub

    Private Sub SelectAllRows()

        If Not (Me.BugOff) Then
            For Each r As Row In Me.fg.Rows
                ' Header rows hold no cCaseFee, so only data rows are ticked.
                If (TypeOf r.UserData Is cCaseFee) Then
                    r.Item(0) = True
                End If
            Next
            Me.UpdateLienTotal()
        End If
    End Sub

    Private Sub DeselectAllRows()

        If Not (Me.BugOff) Then
            For Each r As Row In Me.fg.Rows
                If (TypeOf r.UserData Is cCaseFee) Then
                    r.Item(0) = False
                End If
            Next
            Me.UpdateLienTotal()
        End If

    End Sub

    Private Function GetSelectedFees() As List(Of cCaseFee)

        Dim fees As New List(Of cCaseFee)
        For Each r As Row In Me.fg.Rows
            ' CBoolFromObj turns the cell value into a Boolean, so only ticked rows are returned.
            If (TypeOf r.UserData Is cCaseFee AndAlso CBoolFromObj(r.Item(0))) Then
                fees.Add(TryCast(r.UserData, cCaseFee))
            End If
        Next

        Return fees

    End Function

    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If Not (Me.IndexOutOfRange(e.Row)) Then
            Select Case e.Col
                Case fgcol.Select
                    Me.UpdateLienTotal()
            End Select
        End If
    End Sub

    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit

        If (Me.IndexOutOfRange(e.Row)) Then
            e.Cancel = True
        Else
            Select Case e.Col
                ' An empty case lets the edit go ahead: the tick box is the only editable cell.
                Case fgcol.Select

                Case Else
                    ' Fee, count, total and due are shown for reference only and cannot be edited.
                    e.Cancel = True
            End Select
        End If

    End Sub

    Private Sub UpdateLienTotal()

        If Not (Me.BugOff) Then

            Dim Total As Decimal = 0D

            For ix As Integer = 0 To Me.fg.Rows.Count - 1
                If TypeOf Me.fg.Rows(ix).UserData Is cCaseFee _
                AndAlso CBoolFromObj(Me.fg.Rows(ix).Item(0)) Then
                    ' Sums the amounts still due, not the full fees. With 100.00 and 250.50
                    ' ticked, the total is 350.50.
                    Total += TryCast(Me.fg.Rows(ix).UserData, cCaseFee).AmountOutstanding
                End If
            Next

            ' The "N" format adds group separators and two decimals, for example 1,234.50.
            Me.lblTotal.Text = Format(Total, "N")

        End If

    End Sub

#End Region

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If Not Me.BugOff AndAlso Me.ValidData Then
            ' Read before ClearFG, which removes the rows that hold the ticks.
            Me.SelectedFees = Me.GetSelectedFees()
            Me.ClearFG()
            Me.Description = Me.txtDescription.Text
            Me.JudgementDate = Me.pdbJudgement.Value
            Me.InterestStartDate = Me.pdbInterest.Value
            ' The interest type and rate come from the lien itself, not from anything chosen in
            ' this dialog.
            Me.SelectedInterestType = Globals.InterestTypes.GetByID(Me.LienObject.InterestTypeID)
            Me.Percentagerate = LienObject.LienPercentage
            ' Setting DialogResult closes the modal dialog. When validation fails it stays open
            ' and no property changes.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.ClearFG()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Function ValidData() As Boolean

        Dim sb As New System.Text.StringBuilder

        ' This literal is the default Date value. A picker still at that value counts as not
        ' chosen.
        If Me.pdbJudgement.Value = #12:00:00 AM# Then
            sb.AppendLine("Judgment date is not selected.")
        End If

        If Me.pdbInterest.Value = #12:00:00 AM# Then
            sb.AppendLine("Interest start date is not selected.")
        End If

        If Me.GetSelectedFees.Count = 0 Then
            sb.AppendLine("Please choose at least one fee.")
        End If


        If sb.Length > 0 Then
            ' All problems found are shown together in one message, under a single heading line.
            sb.Insert(0, "Please correct the following problems." & vbLf)
            MessageBox.Show(sb.ToString, "Invalid Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Else
            Return True
        End If

    End Function

End Class
