' Manages a case's bonds in a user control, either tied to a case, whose ChildAdded events it
' forwards, or to a bare bond collection. Deletion comes in through the CaseBondDeleted event. It
' either drops only a relation link, refuses bonds whose posting is already in a closeout, or
' unlinks and deletes the bond and reloads the grid. Unassigning detaches a bond from the case,
' dockets the removal and moves its post docket and documents to a copy with no case. Boolean
' flags guard re-entry, and the before-change handlers read them to skip checks during internal
' updates.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports C1.Win.C1FlexGrid
Imports FENRIZA.DradaNo

Partial Public Class ucBondManagement
    Inherits FENRIZABaseCollectionUC

#Region " Constructors "

    ''' <summary>
    ''' Builds the base collection from the case's bonds. Assigning _Case after the handler wiring
    ''' also attaches the ChildAdded handler, and it happens before LoadRelatedBonds runs.
    ''' </summary>
    Public Sub New(ByRef pcCase As cCase)
        MyBase.New(pcCase.CaseBonds)
        InitializeComponent()
        AddHandler MyBase.ReadOnlyChanged, AddressOf ucBondManagement_ReadOnlyChanged
        _Case = pcCase
        LoadRelatedBonds()
    End Sub

    ''' <summary>
    ''' Works on a bond collection alone. _Case stays Nothing, so HandleUnassignBond skips its
    ''' docket work and only updates the grid.
    ''' </summary>
    Public Sub New(ByRef pcCasebonds As cCaseBonds)
        MyBase.New(pcCasebonds)
        InitializeComponent()
        AddHandler MyBase.ReadOnlyChanged, AddressOf ucBondManagement_ReadOnlyChanged
        _Case = Nothing
        LoadRelatedBonds()
    End Sub

#End Region

#Region " Events "

    Public Event CaseBondsAdded As CaseBondsAddedEventHandler
    Public Event CaseBondDeleted As CaseBondDeletedEventHandler

    ''' <summary>
    ''' Only cCaseBond children are re-raised as CaseBondsAdded, keeping the original sender. Other
    ''' child types added to the case are ignored.
    ''' </summary>
    Private Sub NewChildAddedToCurrentBond(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _Case.ChildAdded
        If TypeOf e.ItemAdded Is cCaseBond Then
            Dim cbae As New CaseBondsAddedEventArgs(CType(e.ItemAdded, cCaseBond))
            RaiseEvent CaseBondsAdded(sender, cbae)
        End If
    End Sub

    ''' <summary>
    ''' Filters property changes so that only InitialStatuteID reaches the general bond property
    ''' handler.
    ''' </summary>
    Private Sub HandleInitialStatuteChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        Select Case e.PropertyName
            Case "InitialStatuteID"
                _CurrentCaseBond_PropertyChanged(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' A full Party object is preferred over loose PartyFields. When both are Nothing nothing
    ''' changes, and any failure is wrapped with a prefixed message and shown rather than thrown.
    ''' </summary>
    Private Sub HandlePartyChosen(ByVal sender As Object, ByVal e As PartyChosenEventArgs)
        Try
            If Not e.Party Is Nothing Then
                UpdateLastParty(e.PartyType, e.Party)
            ElseIf Not e.PartyFields Is Nothing Then
                UpdateLastParty(e.PartyType, e.PartyFields)
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New System.ApplicationException(String.Concat("Error Handling Updating the last party: ", ex.Message), ex), "")
        End Try
    End Sub

    Private Sub DeleteCaseBond(ByVal sender As Object, ByVal e As CaseBondsDeletedEventArgs) Handles Me.CaseBondDeleted
        Dim CaseBond As cCaseBond
        Try
            ' A positive RelatedCaseBondID means the bond is shown here through a relation to a
            ' bond on another case, whose case number the prompt names.
            If e.DeletedCaseBond.RelatedCaseBondID > 0 Then
                'this is a related bond.  Since the issue bond (source bond) can be related.  This is an easy fix.  Just delete the RelatedCaseBond record for this related bond.
                Dim rcb As cRelatedCaseBond = _Case.RelatedCaseBonds(e.DeletedCaseBond.RelatedCaseBondID)

                Dim b2Delete As New cCaseBond(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                b2Delete.Load(rcb.CaseBondID)

                Dim answer As MsgBoxResult = MessageBox.Show(String.Concat("Do you also want to delete the bond from case ", b2Delete.ParentCase.CaseNumber, "?"), "Delete Bond", MessageBoxButtons.YesNo)
                ' Any answer other than Yes deletes only the relation record and removes the bond
                ' from this list. Yes falls through to the full delete of the source bond below.
                If Not answer = MsgBoxResult.Yes Then
                    rcb.Delete(True)

                    If Me.CaseBonds.Contains(e.DeletedCaseBond) Then
                        Me.RemoveCaseBond(e.DeletedCaseBond)
                    End If
                    LoadFG()
                    Exit Sub
                End If
            End If
            CaseBond = e.DeletedCaseBond
            Dim plCloseoutID As Integer = 0
            ' A posted bond is checked through its first payment's CloseoutID. A positive value
            ' means it was reconciled, so deletion stops. Otherwise the posting transaction is
            ' deleted before the bond.
            If CaseBond.PostTransactionID > 0 Then
                plCloseoutID = CaseBond.PostTransaction.TransactionPayments.Items(0).CloseoutID
                If plCloseoutID > 0 Then
                    Dim Closeout As New cCloseout(Nothing, Nothing)
                    Closeout.Load(plCloseoutID)
                    Dim sQuestion As New System.Text.StringBuilder
                    sQuestion.Append(String.Concat("This bond has been included in the closeout on ", Closeout.CashierReconciledDate.ToShortDateString, ".", ControlChars.Lf))
                    sQuestion.Append("This bond cannot be deleted.")
                    MessageBox.Show(sQuestion.ToString, "Cannot delete bond", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Closeout.Dispose()

                    Exit Sub
                Else
                    CaseBond.PostTransaction.Delete(False)
                End If
            End If

            ' The bond is taken out of the case's collection and then out of either this control's
            ' list or the current bond's siblings, whichever holds it.
            If Not Me._Case Is Nothing Then
                If Me._Case.CaseBonds.Contains(CaseBond) Then Me._Case.CaseBonds.Remove(CaseBond)
            End If
            If Me.CaseBonds.Contains(CaseBond) Then
                Me.RemoveCaseBond(CaseBond)
            ElseIf Me.CurrentCaseBond.BondNumberSiblings.Contains(CaseBond) Then
                Me.CurrentCaseBond.BondNumberSiblings.Remove(CaseBond)
            End If
            ' The NewBond flag is handed on so that one bond still carries it. For example, with
            ' new bonds [A (NewBond), B], deleting A sets B.NewBond to True. If A was not a new
            ' bond, the first remaining saved bond gets the flag.
            If Me.NewCaseBondsContains(CaseBond) Then
                Me.NewCaseBonds.Remove(CaseBond)
                If CaseBond.NewBond Then
                    If Me.NewCaseBonds.Count > 0 Then
                        Me.NewCaseBonds(0).NewBond = True
                    End If
                End If
            ElseIf CaseBond.NewBond Then
                If Me.CaseBonds.Count > 0 Then
                    Me.CaseBonds(0).NewBond = True
                End If
            End If
            ' Relations are deleted and the charge link is cleared with -1 and saved before the
            ' bond itself is deleted.
            CaseBond.RelatedCaseBonds.DeleteAllItemsInCollection(True)
            CaseBond.CaseChargeID = -1
            CaseBond.Save()
            CaseBond.Delete(True)
            LoadFG()
            ' Selection moves to the first data row. With no data rows, for example Fixed = 1 and
            ' Count = 1, Row becomes 0, which is below Fixed, so the detail panel is cleared with
            ' DisplayBond(Nothing).
            If Me.fgCaseBonds.Rows.Count > Me.fgCaseBonds.Rows.Fixed Then
                Me.fgCaseBonds.Row = Me.fgCaseBonds.Rows.Fixed
            Else
                Me.fgCaseBonds.Row = Me.fgCaseBonds.Rows.Count - 1
                If Me.fgCaseBonds.Row < Me.fgCaseBonds.Rows.Fixed Then
                    Me.DisplayBond(Nothing, False)
                End If
            End If
            CaseBond.Dispose()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub HandleUnassignBond(ByVal sender As Object, ByVal e As CaseBondsDeletedEventArgs)
        'need to create a document tracking docket so we know who and why this bond was removed since it is an undo 
        'action and therefore we will remove all records of the bond from the case
        If Not Me._Case Is Nothing AndAlso Me._Case.CaseID > 0 Then
            If Me._Case.CaseBonds.Contains(e.DeletedCaseBond) Then Me._Case.CaseBonds.Remove(e.DeletedCaseBond)
            Dim cdNew As cCaseDocket = Me._Case.CaseDockets.CreateNew
            ' The docket code is found by its default image "unassignbond" for the case's court
            ' type.
            Dim dc As cDocketCode = CourtGlobal.Globals.DocketCodes.GetByDefaultImage("unassignbond", _Case.CourtTypeCode)
            cdNew.DocketCodeID = dc.DocketCodeID
            ' The date goes through a short-date string, so the docket date keeps no time of day.
            cdNew.DocketDate = FENRIZALib.Conversion.CDateFromObj(CourtGlobal.Database.GetCurrentDateTime().ToShortDateString)
            ' "freetype" codes get built text that includes the charge's statute description when
            ' a charge exists. Other codes fill text and date through the code's own Parse
            ' methods.
            If dc.DocketCode.ToLower.Trim = "freetype" Then
                If Not e.DeletedCaseBond.CaseCharge Is Nothing Then
                    cdNew.DocketText = (String.Concat("REMOVED BOND# ", e.DeletedCaseBond.BondNumber, " FOR CHARGE: ", e.DeletedCaseBond.CaseCharge.CurrentPhaseStatuteDescription)).ToUpper
                Else
                    cdNew.DocketText = (String.Concat("REMOVED BOND# ", e.DeletedCaseBond.BondNumber)).ToUpper
                End If
            Else
                cdNew.DocketText = dc.Parse(e.DeletedCaseBond)
                dc.ParseDate(e.DeletedCaseBond, cdNew.DocketDate)
            End If
            cdNew.Save()
            ' Setting CaseID and CaseChargeID to -1 detaches the bond from the case and its
            ' charge.
            e.DeletedCaseBond.CaseID = -1
            e.DeletedCaseBond.CaseChargeID = -1
            e.DeletedCaseBond.Save()
            ' The post docket is copied to a new docket with CaseID -1. Each document is copied
            ' with SourceTableID pointing at that copy, and its image is saved when present. The
            ' bond is then repointed to the copy.
            If Not e.DeletedCaseBond.PostCaseDocket Is Nothing Then
                Dim clsNewCaseDocketRecord As New cCaseDocket(CourtGlobal.Database, CourtGlobal.Globals)
                'copy current casebonds post docket
                e.DeletedCaseBond.PostCaseDocket.CopyTo(clsNewCaseDocketRecord)
                clsNewCaseDocketRecord.CaseID = -1
                clsNewCaseDocketRecord.Save()
                Dim clsDocument As cDocument = Nothing
                For Each Document As cDocument In e.DeletedCaseBond.PostCaseDocket.Documents
                    clsDocument = New cDocument(CourtGlobal.Database, CourtGlobal.Globals)
                    Document.CopyTo(clsDocument)
                    clsDocument.SourceTableID = clsNewCaseDocketRecord.CaseDocketID
                    clsDocument.Save()
                    If Not Document Is Nothing Then
                        If Not Document.ImageStream Is Nothing Then
                            clsDocument.SaveImage(Document.ImageStream)
                        End If
                    End If
                    Document.DisposeOfImageStream()
                Next
                e.DeletedCaseBond.PostCaseDocketID = clsNewCaseDocketRecord.CaseDocketID
                e.DeletedCaseBond.Save()
            End If
        End If

        ' If the bond was not in this control's list, the related-bonds grid Tag is reset to 0
        ' before the reload.
        If CaseBondsContains(e.DeletedCaseBond) Then
            RemoveCaseBond(e.DeletedCaseBond)
            LoadFG()
            If fgCaseBonds.Rows.Count > fgCaseBonds.Rows.Fixed Then
                fgCaseBonds.Row = fgCaseBonds.Rows.Fixed
            Else
                fgCaseBonds.Row = 0
                DisplayBond(Nothing, False)
            End If
        Else
            fgRelatedCaseBonds.Tag = 0
            LoadFG()
        End If

        ' Row is set to -1 first so that selecting the first data row is a real change even when
        ' that row was already selected.
        If Me.fgCaseBonds.Rows.Count > Me.fgCaseBonds.Rows.Fixed Then
            Me.fgCaseBonds.Row = -1
            Me.fgCaseBonds.Row = Me.fgCaseBonds.Rows.Fixed
        Else
            Me.fgCaseBonds.Row = -1
        End If
    End Sub

#End Region

#Region " Fields "

#Region " Controls "

#End Region

    Private _BookingNumber As String = String.Empty
    Private _BondNumber As String = String.Empty
    Private _DateIssued As DateTime = DateTime.MinValue
    Private _NonCase As Boolean = False
    Private _Blanket As Boolean = False

#Region " Collections "

#End Region

    ''' <summary>
    ''' Re-entry guards for loading, searching and display. The two before-change handlers below
    ''' read bUpdatingCasebond and mbDisplayingBond.
    ''' </summary>
    Private mbLoading As Boolean = False
    Private mbSearchingForBonds As Boolean = False
    Private mbLoadingCaseBonds As Boolean = False
    Private mbLoadingRelatedCaseBonds As Boolean = False
    Private mbCheckingForBonds As Boolean = False
    Private DummyCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
    Private bSilentBondNumberUpdate As Boolean = False
    Private FirstLoad As Boolean = True
    Public _ShowRelatedBondsPanel As Boolean = False
    Private _Mode As eMode = eMode.NotSet
    Private bUpdatingCasebond As Boolean = False
    Private mbDisplayingBond As Boolean = False
    Private bUpdateSiblings As Boolean = True
    Private _bDocketsShowing As Boolean = False

#Region " Collections "

    Private newBonds As New SortedList(Of String, SortedList(Of Integer, cCaseBond))

#End Region

#End Region


#Region " Handlers "

    ''' <summary>
    ''' The number check runs only for bonds flagged NewBond, and only when the control is not
    ''' updating or displaying a bond itself. e is passed ByRef so CheckBonds1 can cancel the
    ''' change.
    ''' </summary>
    Private Sub _ucCaseBond_BeforeBondNumberChanged(ByVal sender As Object, ByRef e As System.ComponentModel.CancelEventArgs, ByVal pBondNumber As String) Handles _ucCaseBond.BeforeBondNumberChanged
        Dim NewBond As cCaseBond = CType(sender, cCaseBond)
        If Not bUpdatingCasebond AndAlso Not mbDisplayingBond Then
            If NewBond.NewBond Then
                CheckBonds1(NewBond, e, pBondNumber)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the bond-number handler for booking numbers, passing the proposed value to
    ''' CheckBonds2 under the same guards.
    ''' </summary>
    Private Sub _ucCaseBond_BeforeBookingNumberChanged(ByVal sender As Object, ByRef e As System.ComponentModel.CancelEventArgs, ByVal pBookingNumber As String) Handles _ucCaseBond.BeforeBookingNumberChanged
        Dim NewBond As cCaseBond = CType(sender, cCaseBond)
        If Not bUpdatingCasebond AndAlso Not mbDisplayingBond Then
            If NewBond.NewBond Then
                CheckBonds2(NewBond, e, pBookingNumber)
            End If
        End If
    End Sub

#End Region


End Class
