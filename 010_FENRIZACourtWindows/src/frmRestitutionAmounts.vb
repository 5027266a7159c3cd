''' <summary>
''' Edits how one restitution's victim amounts are split among the cases responsible for it. Setting
''' Restitution opens each responsible case through the shared globals, copies the case fees tied to
''' this restitution into cRestFee snapshots, and lists the victim lines in fgVictims. Selecting a
''' victim shows each case's paid and owed amounts in fgResponsibleAmounts, drawn from those
''' snapshots. Cell edits and the joint checkbox change only the snapshots, and CheckAmounts paints
''' the owed column yellow when the split does not reconcile. OK writes the snapshots back to the
''' case fees only after CheckAllAmounts passes, and disposal closes the opened cases.
''' </summary>
Public Class frmRestitutionAmounts
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Class Variables"

    ''' <summary>
    ''' Shared by every instance of the form, so each constructor call overwrites the globals and
    ''' database used by any other open instance.
    ''' </summary>
    Private Shared Globals As Business.cGlobal = Nothing
    Private Shared Database As FENRIZA.SharedRemoting.FENRIZADataBase = Nothing

    ''' <summary>
    ''' Backing field for Restitution; assigning through the property instead of this field is what
    ''' triggers SetUpDisplay.
    ''' </summary>
    Private _Restitution As Court.Business.cRestitution = Nothing
    ''' <summary>
    ''' True while fgVictims is being filled or the form is disposing, so fgVictims_AfterSelChange
    ''' does not rebuild the responsible grid in the middle of a load.
    ''' </summary>
    Private mbLoadingfgVictims As Boolean = False
    ''' <summary>
    ''' Set while fgResponsibleAmounts is being rebuilt and during disposal.
    ''' </summary>
    Private mbLoadingfgResponsibleAmounts As Boolean = False

    ''' <summary>
    ''' Cases opened for this restitution's responsible case IDs; filled by LoadGlobalCases and
    ''' closed by CloseGlobalCases when the form is disposed.
    ''' </summary>
    Private _GlobalCases As Business.cCases = Nothing

    ''' <summary>
    ''' Cell styles for the owed column when the amounts for the selected victim do not reconcile;
    ''' one is used for even rows and one for odd rows, and both are yellow.
    ''' </summary>
    Private BadNormal As C1.Win.C1FlexGrid.CellStyle = Nothing
    Private BadAlternate As C1.Win.C1FlexGrid.CellStyle = Nothing

    ''' <summary>
    ''' Editable copy of one case fee linked to this restitution, identified by the pair of CaseID
    ''' and RestitutionDetailID; edits land here and reach the real case fee only in UpdateCaseFees.
    ''' </summary>
    Private Class cRestFee
        Implements IDisposable
        Public RestitutionTotalFee As Decimal = 0
        Public CaseFeeID As Integer = 0
        Public CaseID As Integer = 0
        Public RestitutionID As Integer = 0
        Public RestitutionDetailID As Integer = 0
        Public AmountPaid As Decimal = 0

        Public Sub New(ByVal pCaseFee As Business.cCaseFee)
            MyBase.New()
            ' RestitutionTotalFee is the amount this case owes toward the victim line and is the
            ' only field the form edits; AmountPaid is only read, for display and for the joint
            ' check.
            RestitutionTotalFee = pCaseFee.RestitutionTotalFee
            RestitutionID = pCaseFee.RestitutionID
            RestitutionDetailID = pCaseFee.RestitutionDetailID
            CaseFeeID = pCaseFee.ID
            CaseID = pCaseFee.CaseID
            AmountPaid = pCaseFee.RestitutionAmountPaid
        End Sub

#Region "IDisposable Support"
        Private disposedValue As Boolean = False        ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
            End If
            Me.disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' Victim line snapshots in the order RestitutionDetails returned them, which is also the row
    ''' order of fgVictims.
    ''' </summary>
    Private _listRestDetails As List(Of cRestDetail) = New List(Of cRestDetail)
    ''' <summary>
    ''' Every case fee of the responsible cases whose RestitutionID matches this restitution, across
    ''' all victim lines.
    ''' </summary>
    Private _listRestFees As List(Of cRestFee) = New List(Of cRestFee)

    ''' <summary>
    ''' Read-only copy of one restitution detail (victim line), used to fill fgVictims.
    ''' </summary>
    Private Class cRestDetail
        Implements IDisposable

        Public RestitutionDetailID As Integer = 0
        Public RestitutionAmount As Decimal = 0
        Public AmountPaid As Decimal = 0
        Public AmountOutstanding As Decimal = 0
        Public RestitutionType As String = String.Empty
        Public VictimName As String = String.Empty

        Public Sub New(ByVal pRestDetail As Business.cRestitutionDetail)
            MyBase.New()
            RestitutionDetailID = pRestDetail.RestitutionDetailID
            RestitutionAmount = pRestDetail.RestitutionAmount
            AmountPaid = pRestDetail.AmountPaid
            AmountOutstanding = pRestDetail.AmountOutstanding
            RestitutionType = pRestDetail.RestitutionType
            VictimName = pRestDetail.VictimDisplayName
        End Sub


#Region "IDisposable Support"
        Private disposedValue As Boolean = False        ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
            End If
            Me.disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region

    End Class


#End Region

#Region "New"
    ''' <summary>
    ''' When icpGlobal is omitted, the shared CourtGlobal globals and database are used instead.
    ''' </summary>
    Public Sub New _
        ( _
            ByVal pRestitution As Business.cRestitution, _
            Optional icpGlobal As Business.cGlobal = Nothing _
        )
        'call the base class which basically does nothing but is required by VS.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        If Not icpGlobal Is Nothing Then
            Globals = icpGlobal
            Database = icpGlobal.Database
        Else
            Globals = CourtGlobal.Globals
            Database = CourtGlobal.Database
        End If

        ' Assigned after InitializeComponent because the property setter calls SetUpDisplay, which
        ' needs the grids to exist already.
        Restitution = pRestitution

    End Sub
#End Region

#Region "Public Properties"

    Public Property Restitution() As Court.Business.cRestitution
        Get
            Return _Restitution
        End Get
        Set(ByVal Value As Court.Business.cRestitution)
            _Restitution = Value

            ' A Nothing value only stores the field, so the disposal handler can clear it without
            ' reloading anything.
            If _Restitution Is Nothing = False Then
                'Set up display data.
                SetUpDisplay()
            End If
        End Set
    End Property

#End Region

#Region "Private Properties"

    ''' <summary>
    ''' Created on first access from the shared Database and Globals, so those must be set before
    ''' anything reads it.
    ''' </summary>
    Private Property MyGlobalCases() As Business.cCases
        Get
            If _GlobalCases Is Nothing Then _GlobalCases = New Business.cCases(Database, Globals)
            Return _GlobalCases
        End Get
        Set(ByVal value As Business.cCases)
            _GlobalCases = value
        End Set
    End Property


#End Region

#Region "Form Events"

    Private Sub frmRestitutionAmounts_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Both loading flags are raised first so that clearing the grids below does not set off
        ' the selection and edit handlers.
        mbLoadingfgVictims = True
        mbLoadingfgResponsibleAmounts = True

        ClearfgVictims()
        ClearfgResponsibleAmounts()
        ' Cases are closed before the lists are disposed; after this the collection is disposed
        ' and the form cannot reload.
        CloseGlobalCases()
        DisposeLists()
        Restitution = Nothing
    End Sub

#End Region

#Region "Methods"
#Region "Public"
    ''' <summary>
    ''' Loads everything in order: grid colors and the warning styles, then the cases and fee
    ''' snapshots, then the victim lines, and finally the victim grid, whose row selection fills the
    ''' responsible grid.
    ''' </summary>
    Public Sub SetUpDisplay()
        Try
            CourtGlobal.SetGridColors(fgResponsibleAmounts, "")
            CourtGlobal.SetGridColors(fgVictims, "")

            ' The caption shows the restitution total with the "N" numeric format, for example
            ' 1234.5 becomes 1,234.50 under a culture with comma grouping.
            Me.Text = "Total Restitution Amount: $" & Format(Restitution.TotalRestitutionAmount, "N")

            BadNormal = fgResponsibleAmounts.Styles.Add("BadNormal", "Normal")
            BadNormal.BackColor = Color.Yellow

            BadAlternate = fgResponsibleAmounts.Styles.Add("BadAlternate", "Normal")
            BadAlternate.BackColor = Color.Yellow

            ' LoadGlobalCases must run before LoadfgVictims because selecting the first victim row
            ' draws amounts from _listRestFees and MyGlobalCases.
            LoadGlobalCases()
            LoadRestDetails()
            LoadfgVictims()
        Catch ex As Exception
            Throw
        Finally
            ' Reset here as well so that an exception part-way through loading cannot leave the
            ' victim selection handler switched off.
            mbLoadingfgVictims = False
        End Try
    End Sub
#End Region

#Region "Private"

#Region "CONTROL : fgVictims "
    Private Sub LoadfgVictims()
        If Me.fgVictims.IsDisposed OrElse Me.fgVictims.Disposing Then Exit Sub

        mbLoadingfgVictims = True

        Try
            ' ClearfgVictims also empties fgResponsibleAmounts, so its case rows are rebuilt on
            ' the next selection.
            ClearfgVictims()

            For Each aDetail As cRestDetail In _listRestDetails
                With fgVictims.Rows.Add()
                    .Item("Type") = aDetail.RestitutionType
                    .Item("Victim") = aDetail.VictimName
                    .Item("Amount") = Format(aDetail.RestitutionAmount, "N")
                    ' The row keeps the RestitutionDetailID so later handlers can find the fee
                    ' snapshots for the selected victim.
                    .UserData = aDetail.RestitutionDetailID
                End With
            Next

            ' Cleared before the row is selected so that the AfterSelChange raised below runs
            ' LoadfgResponsibleCases.
            mbLoadingfgVictims = False

            If fgVictims.Rows.Count > fgVictims.Rows.Fixed Then
                ' Moving to -1 first makes setting the first data row a real selection change, so
                ' the handler fires even if that row was already current; with no data rows, the
                ' selection stays at -1.
                fgVictims.Row = -1
                fgVictims.Row = fgVictims.Rows.Fixed
            Else
                fgVictims.Row = -1
            End If
        Catch ex As Exception
            Throw
        Finally
            mbLoadingfgVictims = False
        End Try
    End Sub

#End Region

#Region "CONTROL : fgResponsibleAmounts "
    ''' <summary>
    ''' Builds one row per opened case, only when the grid has fewer rows than the cases plus the
    ''' fixed rows, such as after a clear. The row keeps its CaseID in UserData, and its Amount cell
    ''' holds 0 because OwnerDrawCell paints the real values.
    ''' </summary>
    Private Sub LoadfgResponsibleCases()
        If Me.fgResponsibleAmounts.IsDisposed OrElse Me.fgResponsibleAmounts.Disposing Then Exit Sub

        mbLoadingfgResponsibleAmounts = True

        Try
            If fgResponsibleAmounts.Rows.Count < MyGlobalCases.Count + fgResponsibleAmounts.Rows.Fixed Then
                ClearfgResponsibleAmounts()
                For Each aCase As Business.cCase In MyGlobalCases
                    With fgResponsibleAmounts.Rows.Add
                        .Item("CaseNumber") = aCase.CaseNumber
                        .Item("Amount") = 0
                        .UserData = aCase.CaseID
                    End With
                Next
            End If
            ' Case rows are visible only while a victim data row is selected; with no victim
            ' selected, every row, including fixed rows, is hidden.
            Dim mbShowAmounts As Boolean = fgVictims.Row >= fgVictims.Rows.Fixed
            For Each oRow As C1.Win.C1FlexGrid.Row In fgResponsibleAmounts.Rows
                oRow.Visible = mbShowAmounts
            Next

            If mbShowAmounts = True Then
                If fgResponsibleAmounts.Rows.Count > fgResponsibleAmounts.Rows.Fixed Then
                    ' Invalidating the paid and owed columns forces OwnerDrawCell to repaint them
                    ' from the newly selected victim's fee snapshots.
                    For lRowNdx As Integer = fgResponsibleAmounts.Rows.Fixed To fgResponsibleAmounts.Rows.Count - 1
                        fgResponsibleAmounts.Invalidate(lRowNdx, 1)
                        fgResponsibleAmounts.Invalidate(lRowNdx, 2)
                    Next lRowNdx
                End If
            End If

            fgResponsibleAmounts.Update()

            ' Recomputes the warning colors and the joint checkbox for the newly selected victim.
            CheckAmounts()

        Catch ex As Exception
            Throw
        Finally
            mbLoadingfgResponsibleAmounts = False
        End Try

    End Sub

    ''' <summary>
    ''' Empties fgResponsibleAmounts first, because its rows describe the victim row that is being
    ''' removed.
    ''' </summary>
    Private Sub ClearfgVictims()
        If Me.fgVictims.IsDisposed OrElse Me.fgVictims.Disposing Then Exit Sub

        ClearfgResponsibleAmounts()
        For Each oRow As C1.Win.C1FlexGrid.Row In fgVictims.Rows
            oRow.UserData = Nothing
        Next oRow
        ' Setting the row count to the fixed count removes all data rows and keeps the header.
        fgVictims.Rows.Count = fgVictims.Rows.Fixed
    End Sub

    Private Sub ClearfgResponsibleAmounts()
        If Me.fgResponsibleAmounts.IsDisposed OrElse Me.fgResponsibleAmounts.Disposing Then Exit Sub

        For Each oRow As C1.Win.C1FlexGrid.Row In fgResponsibleAmounts.Rows
            oRow.UserData = Nothing
        Next oRow
        fgResponsibleAmounts.Rows.Count = fgResponsibleAmounts.Rows.Fixed
    End Sub

#End Region


    ''' <summary>
    ''' For each responsible case ID, opens the case through Globals and collects its fees whose
    ''' RestitutionID matches this restitution. A case appears in MyGlobalCases even when none of
    ''' its fees match.
    ''' </summary>
    Private Sub LoadGlobalCases()
        Dim oCase As Business.cCase = Nothing
        For Each lCaseID As Integer In Restitution.ResponsibleCases
            oCase = Globals.OpenGlobalCase(lCaseID)
            Me.MyGlobalCases.Add(oCase)
            For Each aFee As Business.cCaseFee In oCase.CaseFees()
                If aFee.RestitutionID = Restitution.RestitutionID Then
                    _listRestFees.Add(New cRestFee(aFee))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Closes every opened case through Globals and then empties and disposes the collection;
    ''' MyGlobalCases is not used again after this.
    ''' </summary>
    Private Sub CloseGlobalCases()
        For Each oCase As Business.cCase In Me.MyGlobalCases
            Globals.CloseGlobalCase(oCase, False)
        Next
        Me.MyGlobalCases.Clear(False)
        Me.MyGlobalCases.Dispose()
    End Sub

    ''' <summary>
    ''' Leaves both lists set to Nothing, so nothing that walks them may run after disposal.
    ''' </summary>
    Private Sub DisposeLists()
        For Each aDetail As cRestDetail In _listRestDetails
            aDetail.Dispose()
        Next
        _listRestDetails.Clear()
        _listRestDetails = Nothing
        For Each aFee As cRestFee In _listRestFees
            aFee.Dispose()
        Next
        _listRestFees.Clear()
        _listRestFees = Nothing
    End Sub

    Private Sub LoadRestDetails()
        Dim aRD As cRestDetail = Nothing
        For Each oDetail As Business.cRestitutionDetail In Restitution.RestitutionDetails()
            aRD = New cRestDetail(oDetail)
            _listRestDetails.Add(aRD)
        Next

        aRD = Nothing
    End Sub

    ''' <summary>
    ''' Linear search returning the first victim snapshot with the given ID, or Nothing when there
    ''' is none.
    ''' </summary>
    Private Function FindRestDetail(ByVal pRDID As Integer) As cRestDetail
        For Each aDetail As cRestDetail In _listRestDetails
            If aDetail.RestitutionDetailID = pRDID Then
                Return aDetail
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Looks in the opened case objects, not in the snapshots, for the first fee of the given case
    ''' tied to the given victim line; returns Nothing if the case is not open or has no such fee.
    ''' </summary>
    Private Function FindCaseFee(ByVal pCaseID As Integer, ByVal pRDID As Integer) As Business.cCaseFee
        For Each oCase As Business.cCase In Me.MyGlobalCases
            If oCase.CaseID = pCaseID Then
                For Each oFee As Business.cCaseFee In oCase.CaseFees()
                    If oFee.RestitutionDetailID = pRDID Then
                        Return oFee
                    End If
                Next
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Finds the snapshot for one case and one victim line; returns the first match, or Nothing
    ''' when that case has no fee for the line.
    ''' </summary>
    Private Function FindRestFee(ByVal pCaseID As Integer, ByVal pRDID As Integer) As cRestFee
        For Each aFee As cRestFee In _listRestFees
            If aFee.RestitutionDetailID = pRDID AndAlso aFee.CaseID = pCaseID Then
                Return aFee
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies each snapshot's owed amount onto the matching case fee, recomputes what is
    ''' outstanding and saves each fee on its own. For example, a total of 150.00 with 40.00 paid
    ''' leaves 110.00 outstanding. Snapshots whose fee cannot be found are skipped.
    ''' </summary>
    Public Sub UpdateCaseFees()

        Dim oCaseFee As Business.cCaseFee = Nothing
        For Each aFee As cRestFee In _listRestFees
            oCaseFee = FindCaseFee(aFee.CaseID, aFee.RestitutionDetailID)
            If Not oCaseFee Is Nothing Then
                oCaseFee.RestitutionTotalFee = aFee.RestitutionTotalFee
                oCaseFee.RestitutionAmountOutstanding = oCaseFee.RestitutionTotalFee - oCaseFee.RestitutionAmountPaid
                oCaseFee.Save()
            End If
        Next aFee

    End Sub

#Region "CONTROL : fgVictims Events"
    Private Sub fgVictims_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgVictims.AfterSelChange
        If Me.fgResponsibleAmounts.Disposing OrElse Me.fgResponsibleAmounts.IsDisposed Then Exit Sub

        ' Selection changes that LoadfgVictims itself makes are ignored here, apart from the one
        ' it makes deliberately after clearing the flag.
        If mbLoadingfgVictims = False Then
            LoadfgResponsibleCases()
        End If

    End Sub
#End Region

#Region "CONTROL : fgResponsibleAmounts Events"

    ''' <summary>
    ''' Stores an edit to the owed column into the fee snapshot for the selected victim and edited
    ''' case, then checks the amounts again.
    ''' </summary>
    Private Sub fgResponsibleAmounts_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgResponsibleAmounts.AfterEdit
        If Me.fgResponsibleAmounts.Disposing OrElse Me.fgResponsibleAmounts.IsDisposed Then Exit Sub

        If e.Row >= fgResponsibleAmounts.Rows.Fixed Then

            ' Only the owed column (index 2) takes edits; an edit to any other column sets Cancel
            ' and changes nothing.
            If e.Col <> 2 Then
                e.Cancel = True
                Exit Sub
            End If

            Dim lRDID As Integer = FENRIZALib.Conversion.CIntFromObj(fgVictims.Rows(fgVictims.Row).UserData)

            If lRDID > 0 Then
                Dim lCaseID As Integer = FENRIZALib.Conversion.CIntFromObj(fgResponsibleAmounts.Rows(e.Row).UserData)
                Dim aFee As cRestFee = FindRestFee(lCaseID, lRDID)
                If Not aFee Is Nothing Then
                    ' Math.Round on a Decimal rounds half to even, so 12.345 becomes 12.34 and
                    ' 12.355 becomes 12.36.
                    aFee.RestitutionTotalFee = Math.Round(FENRIZALib.Conversion.CDecFromObj(fgResponsibleAmounts.Rows(e.Row)(e.Col)), 2)
                    CheckAmounts()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Paints values from the snapshots instead of the stored cell values: column 1 shows what the
    ''' case has paid to the selected victim and column 2 what it owes. Cells with no matching
    ''' snapshot keep the stored text.
    ''' </summary>
    Private Sub fgResponsibleAmounts_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fgResponsibleAmounts.OwnerDrawCell
        If Me.fgResponsibleAmounts.Disposing OrElse Me.fgResponsibleAmounts.IsDisposed Then Exit Sub

        If e.Row >= fgResponsibleAmounts.Rows.Fixed Then
            Dim lRDID As Integer = FENRIZALib.Conversion.CIntFromObj(fgVictims.Rows(fgVictims.Row).UserData)

            If lRDID > 0 Then
                Select Case e.Col
                    Case 1
                        Dim lCaseID As Integer = FENRIZALib.Conversion.CIntFromObj(fgResponsibleAmounts.Rows(e.Row).UserData)
                        Dim aFee As cRestFee = FindRestFee(lCaseID, lRDID)
                        If Not aFee Is Nothing Then
                            e.Text = Format(aFee.AmountPaid, "N")
                        End If
                    Case 2
                        Dim lCaseID As Integer = FENRIZALib.Conversion.CIntFromObj(fgResponsibleAmounts.Rows(e.Row).UserData)
                        Dim aFee As cRestFee = FindRestFee(lCaseID, lRDID)
                        If Not aFee Is Nothing Then
                            e.Text = Format(aFee.RestitutionTotalFee, "N")
                        End If
                End Select
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Sums the owed amounts of every snapshot for the selected victim line. The split is good when
    ''' the sum equals the victim amount, or when every case owes the full amount. With a victim
    ''' amount of 300.00, fees of 150.00 and 150.00 are good, and so are fees of 300.00 and 300.00.
    ''' If no snapshot belongs to the line, bMatchVictim stays True and the amounts count as good.
    ''' </summary>
    Private Sub CheckAmounts()

        If fgVictims.Row < fgVictims.Rows.Fixed Then Exit Sub

        Dim lRDID As Integer = FENRIZALib.Conversion.CIntFromObj(fgVictims.Rows(fgVictims.Row).UserData)
        Dim oTotal As Decimal = 0
        Dim bMatchVictim As Boolean = True
        Dim oTotalPerVictim As Decimal = FENRIZALib.Conversion.CDecFromObj(fgVictims.Rows(fgVictims.Row).Item("Amount"))
        Dim mbGoodAmount As Boolean = False
        Dim oAmount As Decimal = 0


        For Each aFee As cRestFee In _listRestFees
            If aFee.RestitutionDetailID = lRDID Then
                oAmount = aFee.RestitutionTotalFee
                If oAmount <> oTotalPerVictim Then bMatchVictim = False
                oTotal += oAmount
            End If
        Next

        mbGoodAmount = oTotal = FENRIZALib.Conversion.CDecFromObj(fgVictims.Rows(fgVictims.Row).Item("Amount"))

        ' The flag keeps the checkbox changes below from running the split logic in
        ' chkJoint_CheckedChanged.
        mbUpdatingCheck = True
        ' When every case owes the full amount the box is cleared; it is checked only when the
        ' fees match the even split that JointAndSeverally computes.
        If bMatchVictim = True Then
            mbGoodAmount = True
            chkJoint.Checked = False
        ElseIf JointAndSeverally(lRDID) = True Then
            chkJoint.Checked = True
        Else
            chkJoint.Checked = False
        End If
        mbUpdatingCheck = False

        ' Only the owed column is restyled, and the even and odd styles follow the grid's
        ' alternating row colors.
        For Each Cell As C1.Win.C1FlexGrid.Row In fgResponsibleAmounts.Rows
            If Cell.Index < fgResponsibleAmounts.Rows.Fixed Then Continue For
            If mbGoodAmount = True Then
                If Cell.Index Mod 2 = 0 Then
                    fgResponsibleAmounts.SetCellStyle(Cell.Index, 2, fgResponsibleAmounts.Styles.Normal)
                Else
                    fgResponsibleAmounts.SetCellStyle(Cell.Index, 2, fgResponsibleAmounts.Styles.Alternate)
                End If
            Else
                If Cell.Index Mod 2 = 0 Then
                    fgResponsibleAmounts.SetCellStyle(Cell.Index, 2, BadNormal)
                Else
                    fgResponsibleAmounts.SetCellStyle(Cell.Index, 2, BadAlternate)
                End If
            End If
        Next Cell

    End Sub

#End Region

#Region "Private Buttons"

#Region "Public buttons"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' When a victim's amounts fail the check, nothing is saved and the dialog stays open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.CheckAllAmounts Then
            UpdateCaseFees()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

#End Region

#End Region


    ''' <summary>
    ''' Splits the victim line's RestitutionAmount as evenly as possible over the opened cases and
    ''' checks that each case fee for the line takes one of those shares. For 100.00 over 3 cases
    ''' the shares are 33.33, then 66.67/2 = 33.335, rounded away from zero to 33.34, then 33.33. It
    ''' reads the amounts from the opened cases' CaseFees, not from _listRestFees.
    ''' </summary>
    Private Function JointAndSeverally(ByVal pRDID As Integer) As Boolean
        Dim lCases As Integer = Me.MyGlobalCases.Count
        If lCases <= 0 Then
            Return False
        End If
        Dim oTotalAmount As Decimal = Me.Restitution.RestitutionDetails(pRDID).RestitutionAmount
        Dim oAmount As Decimal = 0
        Dim oAmounts As List(Of Decimal) = New List(Of Decimal)
        ' Each share comes from what is left, so the shares always add up to the total even when
        ' the division leaves a remainder.
        For i As Integer = lCases To 1 Step -1
            oAmount = FENRIZALib.Conversion.CDecFromObj(Math.Round(oTotalAmount / lCases, 2, MidpointRounding.AwayFromZero))
            oTotalAmount -= oAmount
            lCases -= 1
            oAmounts.Add(oAmount)
        Next

        ' Shares are compared as a bag, not by position, so the case order does not matter; a fee
        ' whose amount is not among the remaining shares makes the result False.
        For Each oCase As Business.cCase In Me.MyGlobalCases

            For Each oFee As Business.cCaseFee In oCase.CaseFees

                If oFee.RestitutionDetailID = pRDID Then
                    ' A fee whose amount is not among the computed shares fails the test, and each
                    ' matching fee uses up one share so duplicate amounts are counted once each.
                    If oAmounts.Contains(oFee.RestitutionTotalFee) = True Then
                        Dim lNdx As Integer = -1
                        For i As Integer = oAmounts.Count - 1 To 0 Step -1
                            If oAmounts(i) = oFee.RestitutionTotalFee Then
                                lNdx = i
                                Exit For
                            End If
                        Next
                        If lNdx >= 0 And lNdx <= oAmounts.Count - 1 Then
                            oAmounts.RemoveAt(lNdx)
                        Else
                            Return False
                        End If
                        lNdx = -1
                    Else
                        Return False
                    End If
                End If

            Next

        Next

        Return True
    End Function

    ''' <summary>
    ''' Runs the check from CheckAmounts on every victim row and stops with a message at the first
    ''' failure. It does not consider the even split, only an exact sum or full amounts for every
    ''' case. Fixed rows always pass because bMatchVictim stays True for them.
    ''' </summary>
    Private Function CheckAllAmounts() As Boolean
        For Each oResponsibleRow As C1.Win.C1FlexGrid.Row In fgVictims.Rows
            Dim lRDID As Integer = FENRIZALib.Conversion.CIntFromObj(oResponsibleRow.UserData)
            Dim oTotal As Decimal = 0
            Dim bMatchVictim As Boolean = True
            Dim oTotalPerVictim As Decimal = FENRIZALib.Conversion.CDecFromObj(oResponsibleRow.Item("Amount"))
            Dim oAmount As Decimal = 0
            If oResponsibleRow.Index >= fgVictims.Rows.Fixed Then
                For Each aFee As cRestFee In _listRestFees
                    If aFee.RestitutionDetailID = lRDID Then
                        oAmount = aFee.RestitutionTotalFee
                        If oAmount <> oTotalPerVictim Then bMatchVictim = False
                        oTotal += oAmount
                    End If
                Next
            End If

            Dim mbGoodAmount = oTotal = FENRIZALib.Conversion.CDecFromObj(oResponsibleRow.Item("Amount"))

            If bMatchVictim = True Then
                mbGoodAmount = True
            End If
            If Not mbGoodAmount Then
                Dim errMsg As New System.Text.StringBuilder
                ' The message names the victim from the row's Victim cell; Chr(10) ends the first
                ' line.
                errMsg.AppendFormat("The responsible amounts for {0} are not correct.{1}", oResponsibleRow("Victim").ToString(), Chr(10))
                errMsg.AppendLine("Please correct this or press cancel.")
                MessageBox.Show(errMsg.ToString(), "Invalid Amount(s)", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        Next oResponsibleRow

        Return True
    End Function

    ''' <summary>
    ''' True while code is setting chkJoint itself, so that chkJoint_CheckedChanged ignores the
    ''' change.
    ''' </summary>
    Private mbUpdatingCheck As Boolean = False
    ''' <summary>
    ''' Checking the box divides the selected victim's amount among the case rows, in grid order,
    ''' with the same rounding as JointAndSeverally. Clearing it makes every case owe the full
    ''' amount. Either way only the snapshots change, and CheckAmounts then repaints.
    ''' </summary>
    Private Sub chkJoint_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkJoint.CheckedChanged

        If mbUpdatingCheck Then Exit Sub

        If chkJoint.Checked Then
            ' With no case rows there is nothing to split, so the box is cleared again; this
            ' nested change runs the unchecked branch, which exits on the same row-count test.
            If fgResponsibleAmounts.Rows.Count <= fgResponsibleAmounts.Rows.Fixed Then
                chkJoint.Checked = False
                Exit Sub
            End If
            Dim lRDID As Integer = FENRIZALib.Conversion.CIntFromObj(fgVictims.Rows(fgVictims.Row).UserData)
            Dim oTotal As Decimal = FENRIZALib.Conversion.CDecFromObj(fgVictims.Rows(fgVictims.Row).Item("Amount"))
            Dim oTmpTotal As Decimal = oTotal
            Dim rowCnt As Integer = Me.fgResponsibleAmounts.Rows.Count - fgResponsibleAmounts.Rows.Fixed
            Dim amount As Decimal = 0
            Dim lCaseID As Integer = 0
            ' The first pass only validates: if any case has already paid more than its share,
            ' nothing is changed and the box is cleared. For example, 100.00 over two cases gives
            ' 50.00 each, so a case that has paid 60.00 blocks the split.
            For lRowNdx As Integer = fgResponsibleAmounts.Rows.Fixed To Me.fgResponsibleAmounts.Rows.Count - 1
                If rowCnt = 0 Then Exit For
                lCaseID = FENRIZALib.Conversion.CIntFromObj(fgResponsibleAmounts.Rows(lRowNdx).UserData)
                amount = FENRIZALib.Conversion.CDecFromObj(Math.Round(oTmpTotal / rowCnt, 2, MidpointRounding.AwayFromZero))
                oTmpTotal -= amount
                rowCnt -= 1
                If FindRestFee(lCaseID, lRDID) Is Nothing = False Then
                    If FindRestFee(lCaseID, lRDID).AmountPaid > amount Then
                        Dim errMsg As New System.Text.StringBuilder
                        errMsg.AppendFormat("Case# {0} has already paid ${1} to {2}.{3}", _
                                            fgResponsibleAmounts.Rows(lRowNdx)("CaseNumber").ToString, _
                                            Format(FindRestFee(lCaseID, lRDID).AmountPaid, "N"), _
                                            fgVictims.Rows(fgVictims.Row)("Victim").ToString, Chr(10))
                        errMsg.AppendFormat("Joint and Severally would make this case responsible for ${0} of the ${1}.{2}", _
                                            Format(amount, "N"), Format(oTotal, "N"), Chr(10))
                        errMsg.AppendLine("which is less than the case has already paid.")
                        errMsg.AppendLine("Joint and Severally cannot be applied.")
                        MessageBox.Show(errMsg.ToString(), "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        mbUpdatingCheck = True
                        chkJoint.Checked = False
                        mbUpdatingCheck = False
                        Exit Sub
                    End If
                End If
            Next
            ' The counters are reset so that the second pass produces exactly the same shares per
            ' row as the validation pass.
            oTmpTotal = oTotal
            rowCnt = Me.fgResponsibleAmounts.Rows.Count - fgResponsibleAmounts.Rows.Fixed
            For lRowNdx As Integer = fgResponsibleAmounts.Rows.Fixed To Me.fgResponsibleAmounts.Rows.Count - 1
                If rowCnt = 0 Then Exit For
                lCaseID = FENRIZALib.Conversion.CIntFromObj(fgResponsibleAmounts.Rows(lRowNdx).UserData)
                amount = FENRIZALib.Conversion.CDecFromObj(Math.Round(oTmpTotal / rowCnt, 2, MidpointRounding.AwayFromZero))
                oTmpTotal -= amount
                rowCnt -= 1
                If FindRestFee(lCaseID, lRDID) Is Nothing = False Then

                    FindRestFee(lCaseID, lRDID).RestitutionTotalFee = amount
                End If

            Next
            ' Column 1 is invalidated here; CheckAmounts has just restyled column 2.
            Me.CheckAmounts()
            For lRowNdx As Integer = fgResponsibleAmounts.Rows.Fixed To fgResponsibleAmounts.Rows.Count - 1
                fgResponsibleAmounts.Invalidate(lRowNdx, 1)
            Next
            fgResponsibleAmounts.Update()
        Else

            If Me.fgResponsibleAmounts.Rows.Count <= Me.fgResponsibleAmounts.Rows.Fixed Then
                Exit Sub
            End If

            Dim lCaseID As Integer = 0
            Dim lRDID As Integer = FENRIZALib.Conversion.CIntFromObj(fgVictims.Rows(fgVictims.Row).UserData)
            Dim oTotalAmount As Decimal = FENRIZALib.Conversion.CDecFromObj(fgVictims.Rows(fgVictims.Row).Item("Amount"))
            ' Each case row gets the full victim amount in both its snapshot and its Amount cell,
            ' although OwnerDrawCell still paints column 2 from the snapshot.
            For Each cell As C1.Win.C1FlexGrid.Row In fgResponsibleAmounts.Rows
                If cell.Index < fgResponsibleAmounts.Rows.Fixed Then Continue For
                lCaseID = FENRIZALib.Conversion.CIntFromObj(cell.UserData)
                Dim oFee As cRestFee = FindRestFee(lCaseID, lRDID)
                If oFee Is Nothing = False Then
                    oFee.RestitutionTotalFee = oTotalAmount
                End If
                cell.Item("Amount") = oTotalAmount
            Next
            Me.CheckAmounts()
            For lRowNdx As Integer = fgResponsibleAmounts.Rows.Fixed To fgResponsibleAmounts.Rows.Count - 1
                fgResponsibleAmounts.Invalidate(lRowNdx, 1)
            Next
            fgResponsibleAmounts.Update()

        End If
    End Sub

#End Region

End Class
