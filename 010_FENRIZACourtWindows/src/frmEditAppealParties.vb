' Lists the parties of every case in an appeal and lets the user mark each as appellant or
' appellee, then writes those choices back as appeal party records. The constructor stores the
' appeal and calls SetupDisplay, which opens each case through the global case cache, keeps
' parties whose type fits the case's court and case type, and adds one grid row per distinct
' party. Each row's UserData holds a two-item list of the case party and its existing appeal party
' or Nothing, which GridContainsThisParty, btnOK_Click and ClearFgParties all read. On OK, checked
' rows are created or updated and saved, unchecked rows that had a record are deleted, and
' attorneys may be added as child records.
Imports CourtBusiness = FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class frmEditAppealParties

    Public Sub New(ByVal pAppeal As FENRIZA.Court.Business.cAppeal)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Appeal must be assigned before SetupDisplay runs, because SetupDisplay reads it straight
        ' away.
        Me.Appeal = pAppeal  ' Add any initialization after the InitializeComponent() call.
        Me.SetupDisplay()
    End Sub

    ''' <summary>
    ''' Backing field for Appeal; btnOK_Click works on this field directly.
    ''' </summary>
    Private WithEvents _Appeal As FENRIZA.Court.Business.cAppeal = Nothing
    Public Property Appeal() As FENRIZA.Court.Business.cAppeal
        Get
            Return _Appeal
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cAppeal)
            _Appeal = value
        End Set
    End Property

    Private Sub SetupDisplay()
        ' With no appeal there is nothing to list, so the user is told and the form is closed;
        ' Exit Sub skips the rest of the setup.
        If Me.Appeal Is Nothing Then
            MessageBox.Show(String.Format("Passed Appeal is nothing.{0}  Unable to continue.", vbLf), "Missing Appeal", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If

        ' The grid is rebuilt from scratch, dropping any earlier rows and their UserData lists.
        Me.ClearFgParties()

        'add a row for each party of each case in the appeal
        Dim lCaseParty As CourtBusiness.cCaseParty
        Dim lAppealParty As CourtBusiness.cAppealParty = Nothing
        Dim lCase As CourtBusiness.cCase = Nothing
        ' Holds the party type codes allowed for the current case; it is cleared for each case.
        Dim lList As New List(Of String)

        For Each lAppealCase As CourtBusiness.cAppealCase In Me.Appeal.AppealCases
            'Use the global case object since we just need to look at the data and not modify/save it
            lCase = CourtGlobal.Globals.OpenGlobalCase(lAppealCase.CaseID)

            If Not lCase Is Nothing Then
                lList.Clear()

                'Get the party types for the case in the appeal
                Dim lStop As Boolean = True
                For Each lPartyType As CourtBusiness.cCasePartyType In CourtGlobal.Globals.CasePartyTypes
                    'only want party types from the case's court
                    If lPartyType.CourtTypeID = lCase.CourtTypeID Then
                        ' Attorney and interpreter types are never offered, even when they match
                        ' the court.
                        If CInt(lPartyType.SpecialUseCode) <> CourtBusiness.cCasePartyType.enumSpecialUseCode.eAttorney AndAlso _
                           CInt(lPartyType.SpecialUseCode) <> CourtBusiness.cCasePartyType.enumSpecialUseCode.eInterpreter Then

                            ' A type is kept when its CaseTypeID is 0, meaning it applies to any
                            ' case type, or equals this case's type. For example, a type with
                            ' CaseTypeID 5 is kept only for a case of type 5, while one with 0 is
                            ' kept for all. Every branch sets lStop, so its starting value never
                            ' matters.
                            If lPartyType.CaseTypeID > 0 AndAlso CourtBusiness.cCase.CaseTypeIDByCaseID(lAppealCase.CaseID) = lPartyType.CaseTypeID Then
                                lStop = True
                            ElseIf lPartyType.CaseTypeID = 0 Then
                                lStop = True
                            Else
                                lStop = False
                            End If
                            If lStop Then
                                ' Several party types can share one code, so a code is added only
                                ' once.
                                If Not lList.Contains(lPartyType.CasePartyType) Then
                                    lList.Add(lPartyType.CasePartyType)
                                End If
                            End If

                        End If
                    End If
                Next

                'now get each party for the case and see if the party types are in the list lets show
                For Each lCaseParty In lCase.CaseParties
                    'find the appeal party for this party, if any
                    For Each lFoundParty As CourtBusiness.cAppealParty In Me.Appeal.AppealPartys
                        ' The first appeal party with the same PartyID is taken as this party's
                        ' record.
                        If lFoundParty.PartyID = lCaseParty.PartyID Then
                            lAppealParty = lFoundParty
                            Exit For
                        End If
                    Next

                    If lList.Contains(lCaseParty.CasePartyType) Then
                        ' GridContainsThisParty matches on PartyID, so a party found in two cases
                        ' of the appeal is shown once, from the first case that lists it.
                        If Not Me.GridContainsThisParty(lCaseParty) Then
                            Me.AddRow(lCaseParty, lAppealParty)
                        End If
                    End If
                    ' Reset so the next case party does not inherit this party's match.
                    lAppealParty = Nothing
                Next
                ' The case is handed back to the global cache before the next case is opened.
                CourtGlobal.Globals.CloseGlobalCase(lCase, False)
                lCase = Nothing
            End If


        Next

    End Sub

    ''' <summary>
    ''' Returns True on the first row whose UserData list starts with a case party of the same
    ''' PartyID; rows with no list, such as header rows, are skipped.
    ''' </summary>
    Private Function GridContainsThisParty(ByVal pCP As CourtBusiness.cCaseParty) As Boolean

        Dim lRow As C1.Win.C1FlexGrid.Row
        Dim lList As List(Of Object) = Nothing
        Dim lCP As CourtBusiness.cCaseParty = Nothing

        For Each lRow In Me.fgParties.Rows
            lList = TryCast(lRow.UserData, List(Of Object))
            If Not lList Is Nothing Then
                lCP = TryCast(lList.Item(0), CourtBusiness.cCaseParty)
                If Not lCP Is Nothing Then
                    If pCP.PartyID = lCP.PartyID Then
                        lList = Nothing
                        lCP = Nothing
                        Return True
                    End If
                End If
            End If
            lList = Nothing
            lCP = Nothing
        Next

        Return False

    End Function

    ''' <summary>
    ''' Column order matches the fixed indexes 0 to 3 that AddRow writes to.
    ''' </summary>
    Private Enum enumfgCols
        CasePartyType = 0
        Name
        Appellant
        Appellee
    End Enum

    Private Sub fgParties_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgParties.AfterEdit
        If Me.fgParties.IsDisposed = False AndAlso Me.fgParties.Disposing = False Then
            Select Case e.Col
                ' Keeps the two check columns exclusive: checking Appellant clears Appellee and
                ' the reverse. Unchecking touches nothing, so both can end up false.
                Case Is = enumfgCols.Appellant
                    If CBoolFromObj(Me.fgParties.Rows(e.Row).Item(enumfgCols.Appellant)) = True Then
                        Me.fgParties.Rows(e.Row).Item(enumfgCols.Appellee) = False
                    End If

                Case Is = enumfgCols.Appellee
                    If CBoolFromObj(Me.fgParties.Rows(e.Row).Item(enumfgCols.Appellee)) = True Then
                        Me.fgParties.Rows(e.Row).Item(enumfgCols.Appellant) = False
                    End If
            End Select
        End If
    End Sub

    Private Sub AddRow(ByVal pCP As CourtBusiness.cCaseParty, ByVal pAP As CourtBusiness.cAppealParty)
        If Me.fgParties.IsDisposed OrElse Me.fgParties.Disposing Then Exit Sub
        Dim lrow As C1.Win.C1FlexGrid.Row = Me.fgParties.Rows.Add()
        ' When the case's court type is known (greater than 0), the party type description is
        ' looked up by court type and code; otherwise the raw code is shown.
        Dim lCourtType As Integer = CourtBusiness.cCase.CourtTypeIDByCaseID(pCP.CaseID)

        If lCourtType > 0 Then
            lrow.Item(0) = CourtGlobal.Globals.CasePartyTypes.GetByCourtTypeIDCasePartyType(lCourtType, pCP.CasePartyType).Description
        Else
            lrow.Item(0) = pCP.CasePartyType
        End If
        lrow.Item(1) = pCP.DisplayName
        If pAP Is Nothing Then
            lrow.Item(2) = False
            lrow.Item(3) = False
        Else
            ' The comparison ignores case, so a stored "Appellant" checks column 2; any other
            ' value leaves both boxes unchecked.
            lrow.Item(2) = String.Compare(pAP.PartyType, "appellant", True) = 0
            lrow.Item(3) = String.Compare(pAP.PartyType, "appellee", True) = 0
        End If
        ' chkCounter is one box for the whole form: it is checked if any listed appeal party has
        ' Counter set, and is never cleared here.
        If Not pAP Is Nothing AndAlso pAP.Counter = True Then
            chkCounter.Checked = True
        End If

        ' Item 0 is the case party and item 1 the appeal party; other methods read them by these
        ' positions.
        Dim lList As New List(Of Object)
        lList.Add(pCP)
        lList.Add(pAP)
        lrow.UserData = lList

    End Sub

    Private Sub ClearFgParties()
        If Me.fgParties.IsDisposed OrElse Me.fgParties.Disposing Then Exit Sub
        For Each lrow As C1.Win.C1FlexGrid.Row In Me.fgParties.Rows
            If Not lrow.UserData Is Nothing Then
                CType(lrow.UserData, List(Of Object)).Clear()
            End If
            lrow.UserData = Nothing
        Next
        ' Setting the count to the fixed row count removes all data rows and leaves only the
        ' header rows.
        Me.fgParties.Rows.Count = Me.fgParties.Rows.Fixed

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Dim lAppealParty As CourtBusiness.cAppealParty
            ' The auto-attorney setting is read once for the whole save.
            Dim lAutoAttorneys As Boolean = CourtGlobal.Globals.Settings.AutoPopulateAppealAttorneyParties
            Dim lRow As C1.Win.C1FlexGrid.Row = Nothing
            Dim lList As List(Of Object) = Nothing
            Dim lCaseParty As CourtBusiness.cCaseParty = Nothing
            Dim lPartyType As CourtBusiness.cAppealParty.enumAppealPartyType
            Dim lAttorneyPartyType As CourtBusiness.cAppealParty.enumAppealPartyType

            'loop through rows and add/update appealparty row as needed
            For i As Integer = Me.fgParties.Rows.Fixed To Me.fgParties.Rows.Count - 1
                ' The loop starts at Rows.Fixed, so header rows are never treated as parties.
                lRow = Me.fgParties.Rows(i)
                If Not lRow.UserData Is Nothing Then
                    lList = CType(lRow.UserData, List(Of Object))
                    lAppealParty = TryCast(lList.Item(1), CourtBusiness.cAppealParty)

                    If CBoolFromObj(lRow.Item(enumfgCols.Appellant)) = True OrElse _
                          CBoolFromObj(lRow.Item(enumfgCols.Appellee)) = True _
                    Then
                        ' A new record is made only when the row had none, using the PartyID of
                        ' the row's case party.
                        If lAppealParty Is Nothing Then
                            'grab the case party from the row and create the appealparty record for reference
                            lCaseParty = TryCast(lList.Item(0), CourtBusiness.cCaseParty)
                            lAppealParty = Me._Appeal.AppealPartys.CreateNew
                            lAppealParty.AppealID = Me._Appeal.AppealID
                            lAppealParty.PartyID = lCaseParty.PartyID
                        End If

                        With lAppealParty
                            ' If Appellant is checked, the role is appellant; otherwise it is
                            ' appellee, since this branch is only reached when at least one box is
                            ' checked.
                            lPartyType = CourtBusiness.cAppealParty.enumAppealPartyType.eAppellant
                            If CBoolFromObj(lRow.Item(enumfgCols.Appellant)) = True Then
                                lPartyType = CourtBusiness.cAppealParty.enumAppealPartyType.eAppellant
                            Else
                                lPartyType = CourtBusiness.cAppealParty.enumAppealPartyType.eAppellee
                            End If
                            .ePartyType = lPartyType
                            ' Every selected party gets the same Counter flag from the single form
                            ' checkbox.
                            .Counter = Me.chkCounter.Checked

                            'after this save all other find/created appealpartys will be parents of this one
                            .Save()

                            ' The attorney role follows the party's role: appellant gives
                            ' eAppellantAttorney, appellee gives eAppelleeAttorney.
                            If lAutoAttorneys = True Then
                                lCaseParty = TryCast(lList.Item(0), CourtBusiness.cCaseParty)
                                If Not lCaseParty Is Nothing AndAlso Not lCaseParty.Attorneys Is Nothing Then
                                    Select Case lPartyType
                                        Case CourtBusiness.cAppealParty.enumAppealPartyType.eAppellant
                                            lAttorneyPartyType = CourtBusiness.cAppealParty.enumAppealPartyType.eAppellantAttorney
                                        Case CourtBusiness.cAppealParty.enumAppealPartyType.eAppellee
                                            lAttorneyPartyType = CourtBusiness.cAppealParty.enumAppealPartyType.eAppelleeAttorney
                                    End Select
                                    For Each lPartyAttorney As CourtBusiness.cCaseParty In lCaseParty.Attorneys
                                        'make sure this attorneyparty does not exist
                                        If Me._Appeal.AppealPartys.FirstOrDefault(Function(lAP As CourtBusiness.cAppealParty) _
                                            lAP.ParentAppealPartyID = lAppealParty.AppealPartyID AndAlso lAP.PartyID = lPartyAttorney.PartyID) Is Nothing Then
                                            ' A child record is created only if none already links
                                            ' this attorney to this parent, so pressing OK again
                                            ' does not add duplicates.
                                            Dim lNewAP As CourtBusiness.cAppealParty = Me._Appeal.AppealPartys.CreateNew
                                            lNewAP.AppealID = Me._Appeal.AppealID
                                            lNewAP.PartyID = lPartyAttorney.PartyID
                                            lNewAP.ParentAppealPartyID = lAppealParty.AppealPartyID
                                            lNewAP.ePartyType = lAttorneyPartyType
                                            lNewAP.Save()
                                        End If
                                    Next
                                End If

                            End If
                        End With

                    ElseIf Not lAppealParty Is Nothing Then
                        ' A row with neither box checked loses its existing appeal party record;
                        ' rows that never had one are left alone.
                        lAppealParty.Delete(True)
                    End If
                End If
                lList = Nothing
                lAppealParty = Nothing
                lCaseParty = Nothing
            Next

            ' The whole collection is saved once after all rows are handled. DialogResult is set
            ' to OK only if nothing threw. On an error, the message is shown and the dialog stays
            ' open.
            Me._Appeal.AppealPartys.Save()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub frmEditAppealParties_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether the user pressed OK or Cancel, clearing the rows and their
        ' UserData lists.
        ClearFgParties()
    End Sub

End Class
