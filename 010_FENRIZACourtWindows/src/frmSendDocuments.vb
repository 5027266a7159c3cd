' Lets the user mark case dockets that have documents for signing or review, choose a recipient
' party, and submit them as one package. The constructor fills the docket grid, and the Load
' handler fills the recipient list from case parties with a login plus active judges with a login,
' preselecting the case's judge. The party search button can add one party from outside that list.
' OK runs Valid before ProcessAndSubmit, which saves the package, one package docket per marked
' row, and each marked docket's action-required user.
Option Explicit On

Imports System.ComponentModel
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class frmSendDocuments

    ''' <summary>
    ''' Set before InitializeComponent; LoadDockets and ProcessAndSubmit read it without a Nothing
    ''' check.
    ''' </summary>
    Private _case As cCase
    Private _loading As Boolean = True
    ''' <summary>
    ''' Party chosen through the search button, kept so that a later search can take its entry out
    ''' of the list again.
    ''' </summary>
    Private _selectedPartyID As Integer
    ''' <summary>
    ''' True when the searched party was already in the list, so BtnParty_Click leaves its entry in
    ''' place on the next search.
    ''' </summary>
    Private _selectedExistingParty As Boolean

    Public Sub New(ByVal pcCase As cCase)

        _case = pcCase

        ' This call is required by the designer.
        InitializeComponent()

        'SET THE OBJECT PROPERTIES
        'formatting
        CourtGlobal.SetGridColors(fgDockets, "")
        ' Runs in the constructor, so the grid is filled before the Load handler fills the party
        ' list.
        LoadDockets()

    End Sub

    Private Sub frmSendDocuments_Load(sender As Object, e As EventArgs) _
    Handles Me.Load
        fgDockets.Enabled = True

        SetcboPartyDatasource()

        _loading = False
    End Sub

    Private Sub SetcboPartyDatasource()

        ' Stays 0 when the case has no judge party, and the preselect step then matches only an
        ' entry whose value is 0.
        Dim partyIDOfJudge As Integer = 0
        Dim blist As New BindingList(Of cComboItem)
        Dim bsource As BindingSource

        If _case IsNot Nothing AndAlso _case.CaseParties IsNot Nothing Then
            'get the judge ID
            If _case.JudgeID > 0 AndAlso _case.Judge IsNot Nothing AndAlso _
            _case.Judge.PartyID > 0 Then
                partyIDOfJudge = _case.Judge.PartyID
            End If

            ' GroupBy on PartyID keeps one entry per party, taking the first. The case parties
            ' come first in the union, so their display name wins over a judge entry for the same
            ' party. The result is then sorted by name.
            blist = New BindingList(Of cComboItem)(_case.CaseParties.
                                     Where(Function(x) x.Party IsNot Nothing AndAlso
                                           x.Party.UserLogin IsNot Nothing AndAlso _
                                           x.Party.UserLogin.Trim.Length > 0).
                                    Select(Function(x) New With {.DisplayName = x.DisplayName,
                                                                 .PartyID = x.PartyID}).Union(
                                    CourtGlobal.Globals.PartyJudges_Active.
                                    Where(Function(x) x.UserLogin IsNot Nothing AndAlso x.UserLogin.Trim.Length > 0).
                                    Select(Function(x) New With {.DisplayName = x.DisplayName,
                                                                 .PartyID = x.PartyID})).
                                    GroupBy(Function(x) x.PartyID).Select(Function(x) x.First).
                                    OrderBy(Function(x) x.DisplayName).
                              Select(Function(cp) New cComboItem(cp.DisplayName, cp.PartyID)).ToList)
        End If

        ' The BindingList sits behind a BindingSource so BtnParty_Click can add and remove entries
        ' and the combo picks up the change.
        bsource = New BindingSource

        bsource.DataSource = blist

        With cboToParty
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = bsource
        End With
        If blist.Any(Function(x) DirectCast(x.Value, Integer) = partyIDOfJudge) Then
            cboToParty.SelectedValue = partyIDOfJudge
        End If

    End Sub

    Private Sub LoadDockets()

        Dim docket As cCaseDocket

        ' Keeps only row 0, the header row, so the loops over data rows start at index 1.
        fgDockets.Rows.Count = 1

        For docketCount As Integer = 0 _
        To _case.CaseDockets.Count - 1
            docket = _case.CaseDockets.Items(docketCount)

            If docket.DocumentCount > 0 Then
                With fgDockets.Rows.Add
                    ' The docket object rides on the row and is read back in ProcessAndSubmit.
                    .UserData = docket
                    .Item("DocketDate") = docket.DocketDate.ToShortDateString
                    .Item("DocketText") = docket.DocketText
                End With
            End If
        Next

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) _
    Handles cmdOk.Click
        Dim msg As String = String.Empty

        If Valid(msg) Then
            ProcessAndSubmit()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show(msg, "Cannot Send Documents",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) _
    Handles cmdCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Function Valid(ByRef msg As String) As Boolean
        Dim reviewCheckedCount As Integer
        Dim signCheckedCount As Integer
        Dim partyIDSelected As Integer
        Dim toPartyHasLogin As Boolean = False
        Dim party As cParty

        If cboToParty.SelectedItem IsNot Nothing Then
            ' Reloads the party from the database, because an entry added through the search
            ' button never passed the login filter used to build the list.
            partyIDSelected = CIntFromObj(CType(cboToParty.SelectedItem, cComboItem).Value)
            party = New cParty(CourtGlobal.Database, CourtGlobal.Globals)
            party.Load(partyIDSelected)
            toPartyHasLogin = party.UserLogin IsNot Nothing AndAlso party.UserLogin.Trim.Length > 0
        End If

        If Not toPartyHasLogin Then
            msg = "No Party Selected or Party does not have a valid login"
        End If

        For rowNdex As Integer = 1 To fgDockets.Rows.Count - 1
            With fgDockets.Rows(rowNdex)
                ' Column 0 holds the sign flag and column 1 the review flag.
                If CBool(.Item(0)) Then signCheckedCount += 1
                If CBool(.Item(1)) Then reviewCheckedCount += 1
            End With
        Next

        ' Example: one row marked for review and a recipient with a login gives True. With no
        ' recipient and no marked rows, msg gets both lines. With a valid recipient and no marked
        ' rows, msg starts with a line break.
        If (reviewCheckedCount > 0 OrElse signCheckedCount > 0) AndAlso _
        toPartyHasLogin Then
            Valid = True
        Else
            'display an instruction message if the user hasn't selected a row
            If reviewCheckedCount = 0 AndAlso signCheckedCount = 0 Then
                msg &= Environment.NewLine & "0 Documents Selected"
            End If
            Valid = False
        End If

    End Function

    Private Sub ProcessAndSubmit()
        Dim package As New cPackage(Nothing, Nothing)
        Dim sign As Boolean
        Dim review As Boolean
        Dim docket As cCaseDocket
        Dim pkgDocket As cPackageCaseDocket = Nothing

        package.CaseID = _case.ID
        package.Subject = txtSubject.Text.Trim
        package.Comments = txtComments.Text.Trim
        package.ToPartyID = CIntFromObj(CType(cboToParty.SelectedItem, cComboItem).Value)
        package.Status = cPackage.PackageStatuses.Submitted
        package.StatusDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
        package.CreateByUserID = CourtGlobal.Globals.LoggedInParty.ID
        package.FromPartyID = CourtGlobal.Globals.LoggedInParty.ID
        package.CreateDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime

        ' The package is saved before the loop, so it is stored before any of its docket records
        ' are created and saved.
        package.Save()

        For rowNdex As Integer = 1 To fgDockets.Rows.Count - 1
            docket = CType(fgDockets.Rows(rowNdex).UserData, cCaseDocket)
            sign = CBool(fgDockets.Rows(rowNdex).Item(0))
            review = CBool(fgDockets.Rows(rowNdex).Item(1))

            ' A sign row gets a package docket with Sign and Reject set, and the docket now waits
            ' on the recipient.
            If sign Then
                docket.ClearActionRequiredByFields()
                pkgDocket = package.PackageCaseDockets.CreateNew
                pkgDocket.CaseDocketID = docket.ID
                pkgDocket.Sign = True
                pkgDocket.Reject = True
                docket.ActionRequiredByUserID = package.ToPartyID
                docket.Save()
            End If

            If review Then
                ' If the row was also marked to sign, the record made above is reused. Both flags
                ' give one record with Sign, Reject and Review set. Review alone gives Review
                ' only.
                If pkgDocket Is Nothing Then
                    docket.ClearActionRequiredByFields()
                    pkgDocket = package.PackageCaseDockets.CreateNew
                    pkgDocket.CaseDocketID = docket.ID
                    docket.ActionRequiredByUserID = package.ToPartyID
                    docket.Save()
                End If
                pkgDocket.Review = True
            End If

            If pkgDocket IsNot Nothing Then
                pkgDocket.Save()
                ' Reset so the next row does not reuse this row's record.
                pkgDocket = Nothing
            End If
        Next

    End Sub

    Private Sub BtnParty_Click(sender As System.Object, e As System.EventArgs) Handles btnParty.Click
        Using frm As New frmSearchParty("")
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim cblist As BindingList(Of cComboItem) = _
                    CType(cboToParty.DataSource, BindingSource).DataSource
                ' Example: a search picks party 42, which is not listed, so an entry is added. A
                ' later search picks listed party 15, so 42 is removed, 15 is selected, and
                ' nothing is added.
                If _selectedPartyID > 0 AndAlso Not _selectedExistingParty Then
                    cblist.Remove(cblist.FirstOrDefault(Function(x) DirectCast(x.Value, Integer) = _selectedPartyID))
                End If
                _selectedExistingParty = cblist.Any(Function(x) DirectCast(x.Value, Integer) = frm.Party.PartyID)
                _selectedPartyID = frm.Party.PartyID
                If Not _selectedExistingParty Then
                    cblist.Add(New cComboItem(frm.Party.DisplayName, frm.Party.PartyID))
                End If
                cboToParty.SelectedValue = _selectedPartyID
            End If
        End Using
    End Sub
End Class
