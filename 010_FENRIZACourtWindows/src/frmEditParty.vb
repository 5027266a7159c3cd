' Hosts the party edit dialog. It builds one grid per tab (info, names, addresses, phones, emails,
' relationships, images, attributes) around a single cParty object, and writes them all back when
' OK is pressed. A caller constructs the form and may set IsCaseParty, CasePartyID, PartyTypeCode
' and IsCaseNew. It then calls LoadPartyInformation, because the save, delete and select routines
' all read each panel's first control. Saving runs in a fixed order: validate the party type and
' code, save the party row, have each grid save and re-point its records to the party's ID,
' validate the case citations when tracked party fields changed, then save the party. Toolbar
' tools and shortcut keys lead into the same delete, merge, relationship, image and signature
' routines, and SetToolPermissions keeps the title and tool states in step with ReadOnly and the
' current user's rights.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo

Public Class frmEditParty

    ''' <summary>
    ''' Read only through IsCaseNew, which hands it to each address grid the form builds.
    ''' </summary>
    Private _isCaseNew As Boolean = False
    ''' <summary>
    ''' Shared by every instance of the form. The second constructor overwrites it whenever it runs,
    ''' and the third fills it only while it is still empty, so a cGlobal passed explicitly to one
    ''' form becomes the one every later form uses.
    ''' </summary>
    Private Shared Globals As FENRIZA.Court.Business.cGlobal
    Public Shared Shadows Event DLInfoChanged(ByVal pCaseID As Integer)

    ''' <summary>
    ''' Builds a fresh cParty from the shared Globals, so this constructor relies on another
    ''' constructor having set Globals earlier in the session.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Party = New FENRIZA.Court.Business.cParty(Globals.Database, Globals)

    End Sub

    ''' <summary>
    ''' Edits a party outside any case. When no cGlobal is passed, the application-wide
    ''' CourtGlobal.Globals is used. isPartyNew makes SaveParty expire the party's password on the
    ''' first save only.
    ''' </summary>
    Public Sub New(ByRef pcParty As Business.cParty, _
                   Optional ByVal isPartyNew As Boolean = False, _
                   Optional ByVal icpGlobals As FENRIZA.Court.Business.cGlobal = Nothing)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not (icpGlobals Is Nothing) Then
            Globals = icpGlobals
        Else
            Globals = CourtGlobal.Globals
        End If
        _Party = pcParty
        _isPartyNew = isPartyNew

    End Sub

    ''' <summary>
    ''' Edits a party in the context of a case. The case is kept so that edits to tracked party
    ''' properties lead to citation validation on save, and the case-level address and email
    ''' collections for this party are pulled from the matching case party.
    ''' </summary>
    Public Sub New(ByRef pcParty As Business.cParty, _
                    ByRef pcCase As Business.cCase)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Globals Is Nothing Then
            Globals = CourtGlobal.Globals
        End If
        _Party = pcParty
        _Case = pcCase
        ' Looks for the case party by the current PartyID first. Only when that fails does it fall
        ' back to a case party whose OriginalPartyID matches, and only that fallback path is
        ' checked against the view rights.
        Dim lcCaseParty As cCaseParty = pcCase.CaseParties.GetByPartyID(pcParty.PartyID)
        ' Copied into a local so the lambda below captures a plain integer rather than reading
        ' pcParty again.
        Dim lnPartyID As Integer = pcParty.PartyID
        If lcCaseParty Is Nothing Then
            lcCaseParty = pcCase.CaseParties.Where(Function(x) x.OriginalPartyID = lnPartyID).FirstOrDefault()

            'VALIDATE SECURITY
            Dim sSecurity As String = String.Empty
            ' The right to test follows the matched case party's security level; for example, a
            ' Sealed party needs AllowViewSealedParty.
            If Not lcCaseParty Is Nothing Then
                Select Case lcCaseParty.PartySecurity
                    Case CourtConstants.CaseSecurity.Sealed
                        sSecurity = "AllowViewSealedParty"
                    Case CourtConstants.CaseSecurity.Expunged
                        sSecurity = "AllowViewExpungedParty"
                    Case CourtConstants.CaseSecurity.Confidential
                        sSecurity = "AllowViewConfidentialParty"
                End Select
            End If
            ' If the user lacks the chosen right, the fallback match is dropped, and the address
            ' and email grids then get no case-level collections for this party.
            If Not CourtGlobal.Database.CurrentUser.Rights.OnlyCanAccess(sSecurity) Then
                lcCaseParty = Nothing
            End If
        End If

        ' The case party is needed only to reach its two collections, which LoadPartyAddresses and
        ' LoadPartyEmails later hand to their grids.
        If Not lcCaseParty Is Nothing Then
            _CasePartyAddresses = lcCaseParty.CasePartyAddresses
            _CasePartyEmailAddresses = lcCaseParty.CasePartyEmailAddresss
            lcCaseParty = Nothing
        End If

    End Sub

    Public Property IsCaseNew() As Boolean
        Get
            Return _isCaseNew
        End Get
        Set(ByVal value As Boolean)
            _isCaseNew = value
        End Set
    End Property

    ''' <summary>
    ''' Declared WithEvents so that _Party_ChildChanged and _Party_PropertyChanged receive its
    ''' events; assigning a new object through Party moves those handlers onto the new object.
    ''' </summary>
    Private WithEvents _Party As Business.cParty = Nothing
    Public Property Party() As Business.cParty
        Get
            Return _Party
        End Get
        Set(ByVal value As Business.cParty)
            _Party = value
        End Set
    End Property
    ''' <summary>
    ''' Set only by the case constructor and Nothing otherwise. Its grid's constructor receives it
    ''' only in case-party mode, but the grid's CasePartyAddresses property is always assigned it.
    ''' FormClosing refreshes it when changes are abandoned.
    ''' </summary>
    Private WithEvents _CasePartyAddresses As FENRIZA.Court.Business.cCasePartyAddresses = Nothing
    ''' <summary>
    ''' Set only by the case constructor. It is passed to the email grid even when it is Nothing.
    ''' </summary>
    Private WithEvents _CasePartyEmailAddresses As FENRIZA.Court.Business.cCasePartyEmailAddresss = Nothing
    ''' <summary>
    ''' A non-Nothing _Case marks case context: it gates the _dlInfoChanged flag and supplies the
    ''' case ID for new party images.
    ''' </summary>
    Private _Case As Business.cCase = Nothing
    Private _isPartyNew As Boolean = False

#Region " Properties "

    ''' <summary>
    ''' Chooses the case-filtered address grid in LoadPartyAddresses, so it must be set before
    ''' LoadPartyInformation runs.
    ''' </summary>
    Private mbIsCaseParty As Boolean = False
    Public Property IsCaseParty() As Boolean
        Get
            Return mbIsCaseParty
        End Get
        Set(ByVal Value As Boolean)
            mbIsCaseParty = Value
        End Set
    End Property

    ''' <summary>
    ''' Passed to the address grid's save and used to look up the case ID for the images control; it
    ''' stays 0 when no case party is involved.
    ''' </summary>
    Private miCasePartyID As Integer = 0
    Public Property CasePartyID() As Integer
        Get
            Return miCasePartyID
        End Get
        Set(ByVal Value As Integer)
            miCasePartyID = Value
        End Set
    End Property

    ''' <summary>
    ''' Used as the party's PrimaryPartyType only when SaveParty finds the party has not yet been
    ''' stored (PartyID 0).
    ''' </summary>
    Private msPartyTypeCode As String = String.Empty
    Public Property PartyTypeCode() As String
        Get
            Return msPartyTypeCode
        End Get
        Set(ByVal Value As String)
            msPartyTypeCode = Value
        End Set
    End Property

#End Region

#Region " Form Events"

    ''' <summary>
    ''' Shortcut keys lead into the same routines as the toolbar. Add Relationship is honored only
    ''' while its tool is enabled, and SetToolPermissions ties that to ReadOnly.
    ''' </summary>
    Private Sub frmEditParty_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case CourtGlobal.CourtKeys.ViewAuditTree
                CourtGlobal.ShowAuditTree(_Party)
            Case CourtGlobal.CourtKeys.AddRow
                If utmParty.Tools.Item("Add Relationship").SharedProps.Enabled Then AddPartyRelationship()
            Case CourtGlobal.CourtKeys.DeleteRow
                'when on .ucPartyAddressGrid or .ucPartyPhoneGrid, the child will handle this key command

                Select Case utcParty.SelectedTab.Key.ToLower
                    Case "ucpartyaddressgrid"
                    Case "ucpartyphonegrid"
                    Case "ucpartyrelationshipgrid"
                        DeletePartyRelationship()
                End Select

            ' Either Ctrl+M or Ctrl+F3 starts a merge; MergeParty checks the merge right itself.
            Case Keys.Control Or Keys.M, Keys.Control Or Keys.F3
                MergeParty()

        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the title and tool states whenever ReadOnly flips.
    ''' </summary>
    Private Sub frmEditParty_ReadOnlyChanged(sender As Object, e As System.EventArgs) Handles Me.ReadOnlyChanged
        SetToolPermissions()
    End Sub

    ''' <summary>
    ''' Only a Cancel result on a dirty party triggers the prompt; with ShowDialog, closing from the
    ''' title bar also reports Cancel. Answering No keeps the form open. Answering Yes refreshes the
    ''' party, and the case addresses if present, because the caller still holds the same cParty
    ''' object after the form closes.
    ''' </summary>
    Private Sub frmEditParty_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            'Make sure to verify save
            If _Party IsNot Nothing Then
                If _Party.IsDirty Then
                    If Me.DialogResult = DialogResult.Cancel Then
                        If MessageBox.Show("Are you sure you want to cancel and lose your changes?", "Court", _
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                            e.Cancel = True
                        Else
                            _Party.Refresh()
                            If _CasePartyAddresses IsNot Nothing Then
                                _CasePartyAddresses.Refresh()
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Image.FromFile keeps its file open until the image is disposed, so the picture is disposed
    ''' before the temp signature file written by LoadSignature is deleted. A failed delete is
    ''' ignored.
    ''' </summary>
    Private Sub frmEditParty_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        _Case = Nothing
        _CasePartyAddresses = Nothing
        _Party = Nothing
        If Me.picSignature IsNot Nothing AndAlso Me.picSignature.Image IsNot Nothing Then
            Me.picSignature.Image.Dispose()

            'just in case delete the file if it was extracted onto the disk
            Try
                If PicSigTempFilePath.Length > 0 Then System.IO.File.Delete(PicSigTempFilePath)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' At this point the image control does not exist yet, so SetToolPermissions skips the images
    ''' tool rights; LoadPartyImages applies them.
    ''' </summary>
    Private Sub frmEditParty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call SetToolPermissions()
        ' Relationship tools start hidden; utcParty_ActiveTabChanged shows them only while the
        ' relationship tab is active.
        Call ShowRelationshipTools(False)
        ' Also sets or clears the check mark on the signature tab.
        Call LoadSignature()

    End Sub

    ''' <summary>
    ''' Setting Cancel before closing is what makes FormClosing ask about unsaved changes.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The form closes only when SavePartyInfo returns True. A validation failure or a save error
    ''' leaves it open with the user's edits intact.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If SavePartyInfo() Then
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

#End Region

#Region " Toolbar Events"

    ''' <summary>
    ''' Stops the Edit User Login tool from firing for users without ViewEditUserInfo;
    ''' LaunchEditUserLogin repeats the check and shows a message.
    ''' </summary>
    Private Sub utmParty_BeforeToolActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.CancelableToolEventArgs) Handles utmParty.BeforeToolActivate
        If e.Tool.Key = "Edit User Login" Then
            If Not Globals.Database.CurrentUser.Rights.CanAccess("ViewEditUserInfo") Then e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the tool key. Any exception is wrapped with the tool key, its caption and the
    ''' party's PINWithName, so the error shown identifies both the action and the party.
    ''' </summary>
    Private Sub utmParty_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmParty.ToolClick
        Try
            Select Case e.Tool.Key
                Case "Delete Party"
                    DeleteParty()
                Case "From File"
                    ImportSignature(False)
                Case "From Sign Pad"
                    ImportSignature(True)
                Case "Edit User Login"
                    LaunchEditUserLogin()
                Case "Add Relationship"
                    AddPartyRelationship()
                Case "Delete Relationship"
                    DeletePartyRelationship()
                Case "Merge Party"
                    MergeParty()
                Case "addpartyimage"
                    AddPartyImage()
                Case "Clear Signature"
                    ClearSignature()
            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Failure on Edit Party Tool """ &
                                                           e.Tool.Key & """ (" &
                                                           e.Tool.SharedProps.Caption & ") for party " &
                                                           Me.Party.PINWithName & ": " & ex.Message, ex))
        End Try
    End Sub

    ''' <summary>
    ''' Moves to the tab and row that match a table name and record ID; for example, tblPartyPhone
    ''' with ID 15 selects the phone tab and then row 15. Each panel's first control is cast to its
    ''' grid type, so LoadPartyInformation must have filled the panels first. tblParty selects a
    ''' field only when psField is non-empty, and unknown tables do nothing.
    ''' </summary>
    Public Sub SelectByTableNameIDField(ByVal psTableName As String, ByVal pnID As Integer, ByVal psField As String)
        Select Case psTableName
            Case "tblPartyName"
                With CType(pnlPartyAKAs.Controls(0), ucCasePartyGrid)
                    Me.utcParty.SelectedTab = Me.utcParty.Tabs("ucPartyNames")
                    .SelectByID(pnID)
                    .Focus()
                End With
            Case "tblPartyAddress"
                With CType(pnlPartyAddress.Controls(0), ucCasePartyAddressGrid)
                    Me.utcParty.SelectedTab = Me.utcParty.Tabs("ucPartyAddressGrid")
                    .SelectByID(pnID)
                    .Focus()
                End With
            Case "tblPartyPhone"
                With CType(pnlPartyPhone.Controls(0), ucCasePartyPhoneGrid)
                    Me.utcParty.SelectedTab = Me.utcParty.Tabs("ucPartyPhoneGrid")
                    .SelectByID(pnID)
                    .Focus()
                End With
            Case "tblPartyEmail"
                With CType(pnlPartyEmail.Controls(0), ucCasePartyEmailGrid)
                    Me.utcParty.SelectedTab = Me.utcParty.Tabs("ucPartyEmailGrid")
                    .SelectByID(pnID)
                    .Focus()
                End With
            Case "tblSignature"
                Me.utcParty.SelectedTab = Me.utcParty.Tabs("signature")
            Case "tblPartyRelationship"
                Me.utcParty.SelectedTab = Me.utcParty.Tabs("ucPartyRelationshipGrid")
            Case "tblParty"
                If psField <> "" Then
                    With CType(pnlPartyInfo.Controls(0), ucPartyInfoGrid)
                        .SelectPartyField(psField)
                    End With
                End If
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Each child save catches and shows its own errors, so a failure in one grid does not stop the
    ''' rest or the final _Party.Save. Returns False when validation fails, or when an exception
    ''' reaches the Catch, because the function then ends with the default Boolean value.
    ''' </summary>
    Public Function SavePartyInfo() As Boolean
        Try
            If VerifyPrimaryPartyTypePartyCode() Then
                SaveParty()
                SavePartyAKAs()
                SavePartyAddresses()
                SavePartyPhones()
                SavePartyEmails()
                SavePartyRelationships()
                'Now Check To See if DL Info has changed
                If _dlInfoChanged Then
                    _Case.Citations.ValidateForTCATS()
                End If

                ' The party is saved last, after every child collection has been saved and
                ' re-pointed.
                _Party.Save()

                Return True
            End If
            Return False
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Saving Party Info for " & Party.PINWithName & ":" & ex.Message, ex))
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the type is valid and the type/code pair is free. Example: while editing
    ''' party 12, type X with code 500 resolves to party 57. The duplicate setting or an inactive
    ''' party 57 still lets the save go ahead; otherwise a message names party 57 and False is
    ''' returned. A blank type or code skips the uniqueness check, and errors are shown and yield
    ''' False.
    ''' </summary>
    Private Function VerifyPrimaryPartyTypePartyCode() As Boolean

        Try

            ' verify the party type
            If _Party.PrimaryPartyType.Length > 0 Then
                If Not ValidPartyType(_Party.PrimaryPartyType) Then
                    MessageBox.Show(_Party.PrimaryPartyType & " is not a valid party type.", "Edit Party", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Return False
                End If
            End If

            ' insure that the party id/type/code is unique.
            '   this should trap users who are using the same masspay/pay by mail code
            '   for both individuals and companies.

            If _Party.PrimaryPartyType.Length = 0 OrElse _Party.PartyCode.Length = 0 Then
                Return True
            End If

            Dim nPartyID As Integer = _Party.GetPartyIDByPrimaryPartyTypePartyCode(_Party.PrimaryPartyType, _Party.PartyCode)

            ' 0 means no party uses the pair; a match on this party's own PartyID is the same
            ' party being saved again.
            If nPartyID = 0 OrElse nPartyID = _Party.PartyID Then
                Return True
            End If

            'Should we allow duplicates anyway
            If Globals.Settings.AllowDuplicatePartyCodeByPrimaryPartyType Then
                Return True
            End If

            ' A second cParty is loaded only to read Active and is disposed when the Using block
            ' ends.
            Using lcParty As New Business.cParty(CourtGlobal.Database, Globals)
                lcParty.Load(nPartyID)
                If Not lcParty.Active Then
                    Return True
                End If
            End Using

            MessageBox.Show("There is already an " & _Party.PrimaryPartyTypeDescription & " with party id " & nPartyID & " using the party code " & _Party.PartyCode, "Edit Party", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Accepts a code only when Globals.Lookups holds an entry in the PrimaryPartyType group with
    ''' exactly that code.
    ''' </summary>
    Private Function ValidPartyType(ByVal partyTypeCode As String) As Boolean
        If Globals.Lookups.Where(Function(x) x.LookupGroup = "PrimaryPartyType" And x.Code = partyTypeCode).FirstOrDefault() IsNot Nothing Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Both relationship tools are always shown or hidden together.
    ''' </summary>
    Protected Sub ShowRelationshipTools(ByVal bVisible As Boolean)
        utmParty.Tools("Add Relationship").SharedProps.Visible = bVisible
        utmParty.Tools("Delete Relationship").SharedProps.Visible = bVisible
    End Sub


    ''' <summary>
    ''' Title example: a read-only form for party 42 reads "View Party Detail - PIN# 42
    ''' (DisplayName)", and an editable one reads "Edit Party - PIN# 42 (DisplayName)". Errors are
    ''' shown rather than thrown, because this runs from Load and ReadOnlyChanged.
    ''' </summary>
    Protected Sub SetToolPermissions()
        Try
            Dim sFormText As String = "Party"

            If Me.ReadOnly Then sFormText = "View " & sFormText & " Detail" Else sFormText = "Edit " & sFormText
            If Me.Party IsNot Nothing Then sFormText &= " - PIN# " & Me.Party.ID.ToString & " (" & Me.Party.DisplayName & ")"

            ' This reaches the images tool only when it runs after LoadPartyImages, which sets
            ' ShowAddRemoveTools from the same right.
            If _ucPartyImages IsNot Nothing Then _ucPartyImages.ShowAddRemoveTools = Globals.Database.CurrentUser.Rights.CanUpdate("AccessPartyType_" + Me._Party.PrimaryPartyType)

            Me.Text = sFormText
            ' Delete Party needs an editable form plus delete rights on AccessPartyType_ followed
            ' by the party's primary type.
            utmParty.Tools("Delete Party").SharedProps.Enabled = (Not Me.ReadOnly And Globals.Database.CurrentUser.Rights.CanDelete("AccessPartyType_" + Me._Party.PrimaryPartyType))
            ' Signature import needs an editable form and either the ManagePartySignature right or
            ' a current user who is this party.
            utmParty.Tools("Import Signature").SharedProps.Enabled = (Not Me.ReadOnly AndAlso (CourtGlobal.CurrentUser.Rights.CanAccess("ManagePartySignature") OrElse CourtGlobal.CurrentUser.PartyID = Me.Party.ID))
            utmParty.Tools("Add Relationship").SharedProps.Enabled = (Not Me.ReadOnly)
            utmParty.Tools("Delete Relationship").SharedProps.Enabled = (Not Me.ReadOnly)
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

#End Region

#Region " Grid Dealings "

    ''' <summary>
    ''' Skipped when read-only. A new party has its password expired once, and the flag is cleared
    ''' so later saves do not repeat it.
    ''' </summary>
    Private Sub SaveParty()
        Try
            If Me.ReadOnly Then Exit Sub
            If _isPartyNew Then
                _Party.ExpirePassword()
                _isPartyNew = False
            End If

            CType(pnlPartyInfo.Controls(0), ucPartyInfoGrid).SaveParty()

            ' A party still at PartyID 0 after the info grid saves gets PartyTypeCode as its type
            ' and is saved before any child grid runs.
            If Party.PartyID = 0 Then
                Party.PrimaryPartyType = msPartyTypeCode
                Party.Save()
            End If


            ' Keeps the cached PartyUsers list in step with the login: a blank login removes the
            ' party from the list; otherwise its cached entry is refreshed, or the whole list when
            ' the party is not cached yet.
            If Me._Party.UserLogin.Trim = "" Then
                If Globals.PartyUsers.Contains(Me._Party.ID) Then Globals.PartyUsers.Remove(Me._Party.ID)
            Else
                Dim lcRefreshUser As cPartyUser = CType(Globals.PartyUsers.Item(Me._Party.ID), cPartyUser)
                If lcRefreshUser Is Nothing Then
                    Globals.PartyUsers.Refresh()
                Else
                    lcRefreshUser.Refresh()
                End If
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each child save follows one pattern. The grid saves its rows, then any row whose PartyID
    ''' differs from the party's is re-pointed and saved again. This covers rows created under
    ''' another or unset PartyID, such as rows entered before a new party was first stored.
    ''' </summary>
    Private Sub SavePartyAKAs()

        Dim lcPartyNames As cPartyNames

        Try

            If Me.ReadOnly Then Exit Sub

            With CType(pnlPartyAKAs.Controls(0), ucCasePartyGrid)
                .SavePartyNames()
                lcPartyNames = .PartyNames
            End With

            For Each lcPartyName As cPartyName In lcPartyNames
                If lcPartyName.PartyID <> _Party.PartyID Then
                    lcPartyName.PartyID = _Party.PartyID
                    lcPartyName.Save()
                End If
            Next

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Passes CasePartyID so the address grid can relate its saves to the case party; the
    ''' re-pointing loop is the same as for names.
    ''' </summary>
    Private Sub SavePartyAddresses()

        Try

            If Me.ReadOnly Then Exit Sub

            Dim lcPartyAddresses As cPartyAddresses

            With CType(pnlPartyAddress.Controls(0), ucCasePartyAddressGrid)
                .SavePartyAddresses(miCasePartyID)
                lcPartyAddresses = .PartyAddresses
            End With

            For Each lcPartyAddress As cPartyAddress In lcPartyAddresses
                If lcPartyAddress.PartyID <> _Party.PartyID Then
                    lcPartyAddress.PartyID = _Party.PartyID
                    lcPartyAddress.Save()
                End If
            Next

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the names: the grid saves, then rows with a different PartyID are re-pointed
    ''' and saved.
    ''' </summary>
    Private Sub SavePartyPhones()
        Dim lcPartyPhones As cPartyPhones

        Try
            If Me.ReadOnly Then Exit Sub

            With CType(pnlPartyPhone.Controls(0), ucCasePartyPhoneGrid)
                .SavePartyPhones()
                lcPartyPhones = .PartyPhones
            End With

            For Each lcPartyPhone As cPartyPhone In lcPartyPhones
                If lcPartyPhone.PartyID <> _Party.PartyID Then
                    lcPartyPhone.PartyID = _Party.PartyID
                    lcPartyPhone.Save()
                End If
            Next

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the names, applied to the party's email records.
    ''' </summary>
    Private Sub SavePartyEmails()
        Dim lcPartyEmails As cPartyEMails

        Try
            If Me.ReadOnly Then Exit Sub

            With CType(pnlPartyEmail.Controls(0), ucCasePartyEmailGrid)
                .SavePartyEmails()
                lcPartyEmails = .PartyEmails
            End With

            For Each lcPartyEmail As cPartyEMail In lcPartyEmails
                If lcPartyEmail.PartyID <> _Party.PartyID Then
                    lcPartyEmail.PartyID = _Party.PartyID
                    lcPartyEmail.Save()
                End If
            Next

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Works through the _ucPartyRelationshipGrid field set by LoadPartyRelationships rather than
    ''' through the panel's first control.
    ''' </summary>
    Private Sub SavePartyRelationships()
        Dim lcPartyRelationships As cPartyRelationships

        Try
            If Me.ReadOnly Then Exit Sub

            ' The early exit above means ReadOnly is False here, so the grid is always made
            ' editable before it saves.
            _ucPartyRelationshipGrid.ReadOnly = Me.ReadOnly
            _ucPartyRelationshipGrid.SavePartyRelationships()
            lcPartyRelationships = _ucPartyRelationshipGrid.PartyRelationships

            For Each lcPartyRelationship As cPartyRelationship In lcPartyRelationships
                If lcPartyRelationship.PartyID <> _Party.PartyID Then
                    lcPartyRelationship.PartyID = _Party.PartyID
                    lcPartyRelationship.Save()
                End If
            Next

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds every tab from _Party in a fixed order. Call it after setting IsCaseParty,
    ''' CasePartyID and IsCaseNew, which the grids read as they are built. MergeParty calls it again
    ''' to show merged data, and each loader shows its own errors, so one failing tab does not block
    ''' the others.
    ''' </summary>
    Public Sub LoadPartyInformation()
        Try
            LoadParty()
            LoadPartyAKAs()
            LoadPartyAddresses()
            LoadPartyPhones()
            LoadPartyEmails()
            LoadPartyRelationships()
            LoadPartyImages()
            LoadPartyAttributes()
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every loader clears its panel first, so the new grid is always Controls(0), the slot the
    ''' save, delete and select routines read.
    ''' </summary>
    Private Sub LoadParty()
        Try

            Dim ucPartyInfoGrid As ucPartyInfoGrid
            pnlPartyInfo.Controls.Clear()
            ucPartyInfoGrid = New ucPartyInfoGrid(_Party)
            ucPartyInfoGrid.ReadOnly = Me.ReadOnly
            pnlPartyInfo.Controls.Add(ucPartyInfoGrid)
            ucPartyInfoGrid.Dock = DockStyle.Fill
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    Private Sub LoadPartyAKAs()
        Try

            Dim ucPartyNames As ucCasePartyGrid
            pnlPartyAKAs.Controls.Clear()

            ' An empty name list gets one Individual name, so the names grid always has a row to
            ' edit.
            If _Party.PartyNames.Count = 0 Then
                CType(_Party.PartyNames.Add(), FENRIZA.Court.Business.cPartyName).PartyNameType = FENRIZA.Court.Business.cPartyName.NameTypeEnum.Individual
            End If
            ' Sort the party Names, in case a name was just turned to primary
            _Party.SortPartyNames()
            ucPartyNames = New ucCasePartyGrid(_Party.PartyNames)
            ucPartyNames.ReadOnly = Me.ReadOnly
            pnlPartyAKAs.Controls.Add(ucPartyNames)
            ucPartyNames.LoadPartyNames()
            ucPartyNames.Dock = DockStyle.Fill


        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    Private Sub LoadPartyAddresses()
        Try

            Dim ucCasePartyAddressGrid As ucCasePartyAddressGrid

            pnlPartyAddress.Controls.Clear()
            ' In case-party mode the grid gets both the party's addresses and the case-level
            ' collection taken by the case constructor; otherwise it gets only the party's
            ' addresses.
            If Me.mbIsCaseParty Then
                ucCasePartyAddressGrid = New ucCasePartyAddressGrid(_Party.PartyAddresses, _CasePartyAddresses)
            Else
                ucCasePartyAddressGrid = New ucCasePartyAddressGrid(_Party.PartyAddresses)
            End If
            ucCasePartyAddressGrid.IsCaseNew = Me.IsCaseNew
            ucCasePartyAddressGrid.ReadOnly = Me.ReadOnly

            pnlPartyAddress.Controls.Add(ucCasePartyAddressGrid)
            ucCasePartyAddressGrid.IsCaseParty = Me.mbIsCaseParty
            ucCasePartyAddressGrid.CasePartyAddresses = _CasePartyAddresses
            ucCasePartyAddressGrid.LoadPartyAddresses()
            ucCasePartyAddressGrid.Dock = DockStyle.Fill

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    Private Sub LoadPartyPhones()
        Try

            Dim ucCasePartyPhoneGrid As ucCasePartyPhoneGrid
            pnlPartyPhone.Controls.Clear()
            ucCasePartyPhoneGrid = New ucCasePartyPhoneGrid(_Party.PartyPhones)
            pnlPartyPhone.Controls.Add(ucCasePartyPhoneGrid)
            ucCasePartyPhoneGrid.ReadOnly = Me.ReadOnly
            ucCasePartyPhoneGrid.LoadPartyPhones()
            ucCasePartyPhoneGrid.Dock = DockStyle.Fill

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    Private Sub LoadPartyEmails()
        Try

            Dim ucCasePartyEmailGrid As ucCasePartyEmailGrid
            pnlPartyEmail.Controls.Clear()
            ' _CasePartyEmailAddresses is passed even outside case context, where it is Nothing.
            ucCasePartyEmailGrid = New ucCasePartyEmailGrid(_Party.PartyEMails, _CasePartyEmailAddresses)
            pnlPartyEmail.Controls.Add(ucCasePartyEmailGrid)
            ucCasePartyEmailGrid.ReadOnly = Me.ReadOnly
            ucCasePartyEmailGrid.LoadPartyEmails()
            ucCasePartyEmailGrid.Dock = DockStyle.Fill

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Kept as a field because relationship add, delete and save call into it directly; it stays
    ''' Nothing until LoadPartyRelationships runs.
    ''' </summary>
    Protected WithEvents _ucPartyRelationshipGrid As ucPartyRelationshipGrid = Nothing
    Private Sub LoadPartyRelationships()
        Try

            pnlPartyRelationship.Controls.Clear()
            _ucPartyRelationshipGrid = New ucPartyRelationshipGrid(_Party.PartyRelationships)
            pnlPartyRelationship.Controls.Add(_ucPartyRelationshipGrid)
            _ucPartyRelationshipGrid.ReadOnly = Me.ReadOnly
            _ucPartyRelationshipGrid.LoadPartyRelationships()
            _ucPartyRelationshipGrid.Dock = DockStyle.Fill

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Kept as a field so SetToolPermissions can apply the add/remove right again once the control
    ''' exists.
    ''' </summary>
    Protected WithEvents _ucPartyImages As ucPartyImages
    Private Sub LoadPartyImages()
        Try
            Me.pnlPartyImages.Controls.Clear()
            ' The images control receives the case ID looked up from CasePartyID.
            _ucPartyImages = New ucPartyImages(_Party, Business.cCaseParty.CaseIDByCasePartyID(Me.CasePartyID))
            _ucPartyImages.Dock = DockStyle.Fill
            Me.pnlPartyImages.Controls.Add(_ucPartyImages)
            _ucPartyImages.ShowAddRemoveTools = Globals.Database.CurrentUser.Rights.CanUpdate("AccessPartyType_" + Me._Party.PrimaryPartyType)
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    Private Sub LoadPartyAttributes()
        Try
            pnlPartyAttributes.Controls.Clear()
            Dim ucPartyAttributes As ucPartyAttributesGrid
            ucPartyAttributes = New ucPartyAttributesGrid(_Party)
            ucPartyAttributes.ReadOnly = Me.ReadOnly
            ucPartyAttributes.Dock = DockStyle.Fill
            pnlPartyAttributes.Controls.Add(ucPartyAttributes)
            ucPartyAttributes.LoadPartyAttributes()
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Without ViewEditUserInfo the user sees a refusal naming their role. Otherwise the login
    ''' editor opens modally on the same party and in the same read-only mode.
    ''' </summary>
    Public Sub LaunchEditUserLogin()
        Try
            If Not CourtGlobal.Rights.CanAccess("ViewEditUserInfo") Then
                MsgBox("Your role (" & Globals.Roles(Globals.Database.CurrentUser.RoleID).RoleName & ") does not have the rights to view/edit a Parties User Login Information.", MsgBoxStyle.Exclamation, "View/Edit Login Info Not Allowed")
                Exit Sub
            End If
            Using lcEditUserLoginForm As New frmPartyUserInfo
                lcEditUserLoginForm.Party = Me.Party
                lcEditUserLoginForm.Name = "fPartyUserInfoUnderEditParty"
                lcEditUserLoginForm.ReadOnly = Me.ReadOnly
                lcEditUserLoginForm.ShowDialog()
            End Using

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' On a child tab, Delete removes the current row of that tab's grid instead of the party, and
    ''' only when the panel holds exactly one collection control. From any other tab, the whole
    ''' party is checked for foreign-key references, then each of its names, and any reference
    ''' blocks the delete.
    ''' </summary>
    Private Sub DeleteParty()

        Try

            If Me.ReadOnly Then
                MessageBox.Show("Read Only Set, Unable to delete the party " & Me._Party.DisplayName & _
                                 " because they belong to a case.", "Form is Read Only", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' A party never stored (PartyID 0) has nothing to check or delete.
            If Me._Party.PartyID = 0 Then Exit Sub
            Select Case utcParty.SelectedTab.Key
                Case "ucPartyNames"
                    If pnlPartyAKAs.Controls.Count = 1 AndAlso TypeOf pnlPartyAKAs.Controls(0) Is FENRIZABaseCollectionUC Then
                        Dim lcUC As FENRIZABaseCollectionUC = CType(pnlPartyAKAs.Controls.Item(0), FENRIZABaseCollectionUC)
                        lcUC.DeleteCurrentEntry()
                    End If
                    Exit Sub
                Case "ucPartyAddressGrid"
                    If pnlPartyAddress.Controls.Count = 1 AndAlso TypeOf pnlPartyAddress.Controls(0) Is FENRIZABaseCollectionUC Then
                        Dim lcUC As FENRIZABaseCollectionUC = CType(pnlPartyAddress.Controls.Item(0), FENRIZABaseCollectionUC)
                        lcUC.DeleteCurrentEntry()
                    End If
                    Exit Sub
                Case "ucPartyPhoneGrid"
                    If pnlPartyPhone.Controls.Count = 1 AndAlso TypeOf pnlPartyPhone.Controls(0) Is FENRIZABaseCollectionUC Then
                        Dim lcUC As FENRIZABaseCollectionUC = CType(pnlPartyPhone.Controls.Item(0), FENRIZABaseCollectionUC)
                        lcUC.DeleteCurrentEntry()
                    End If
                    Exit Sub
                Case "ucPartyEmailGrid"
                    If pnlPartyEmail.Controls.Count = 1 AndAlso TypeOf pnlPartyEmail.Controls(0) Is FENRIZABaseCollectionUC Then
                        Dim lcUC As FENRIZABaseCollectionUC = CType(pnlPartyEmail.Controls.Item(0), FENRIZABaseCollectionUC)
                        lcUC.DeleteCurrentEntry()
                    End If
                    Exit Sub
                Case "ucPartyAttributes"
                    If pnlPartyAttributes.Controls.Count = 1 AndAlso TypeOf pnlPartyAttributes.Controls(0) Is FENRIZABaseCollectionUC Then
                        Dim lcUC As FENRIZABaseCollectionUC = CType(pnlPartyAttributes.Controls.Item(0), FENRIZABaseCollectionUC)
                        lcUC.DeleteCurrentEntry()
                    End If
                    Exit Sub
            End Select

            If MessageBox.Show("Confirming that no references to this Party exists could take a few minutes. Do you wish to continue?", _
                               "Time Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

            'Confirm that there are no references on leaving the form, inform user and exit
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim lcReferencesString As System.Text.StringBuilder
                Dim lcNameReferenceString As New System.Text.StringBuilder
                ' A non-empty result lists the referencing places, which are shown to the user
                ' before the delete is refused.
                lcReferencesString = Globals.FindAllForeignKeyReferences("tblParty", "PartyID", Me._Party.ID)
                If lcReferencesString.Length > 0 Then
                    '   build reference string
                    Dim lcStringMsg As New System.Text.StringBuilder
                    lcStringMsg.AppendLine("This item is referenced in the following places:")
                    lcStringMsg.Append(lcReferencesString.ToString)
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(lcStringMsg.ToString, "Item References", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    MessageBox.Show("This item cannot be deleted until no references exist.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                '   Party exists in other tables, confirm that names records are not referenced elsewhere
                '   If Party records had multiple PartyNameID values, would have to confirm each record, VIN may have this scenario
                For Each lcPartyName As cPartyName In Me._Party.PartyNames
                    ' Each name's references are appended to one builder, so a single message
                    ' lists the references for all names.
                    lcReferencesString = Globals.FindAllForeignKeyReferences("tblPartyName", "PartyNameID", lcPartyName.ID)
                    lcNameReferenceString.Append(lcReferencesString)
                Next
                If lcNameReferenceString.Length > 0 Then
                    '   build reference string
                    Dim lcStringMsg As New System.Text.StringBuilder
                    lcStringMsg.AppendLine("Name record(s) is referenced in the following places:")
                    lcStringMsg.Append(lcNameReferenceString.ToString)
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(lcStringMsg.ToString, "Name References", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    MessageBox.Show("This item cannot be deleted until no references exist.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            Catch ex As Exception
                ' Rethrowing hands the error to the outer Catch; the Finally restores the cursor
                ' on every path, including the early Exit Sub calls.
                Throw
            Finally
                Me.Cursor = Cursors.Default
            End Try
            '   If no reference exist, then ask user if they want to delete the item


            If MessageBox.Show("Are you sure you want to delete the party?", "Court", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If


            ' delete all names and set names to inactive
            _Party.PartyNames.DeleteAllItemsInCollection(True)

            ' delete the users login information
            _Party.UserPassword = ""

            ' delete the party
            _Party.IsDeleted = True
            ' The names, password and IsDeleted changes are made only on the in-memory party here.
            ' Setting DialogResult to OK closes a modal form without the cancel prompt.
            MessageBox.Show("This Party is deleted.", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The image record is saved before any picture is attached. Up to three pictures then go into
    ''' slots 1, 2 and 3 as JPG, and the case ID stays 0 when the form has no case.
    ''' </summary>
    Private Sub AddPartyImage()
        Using lcform As New frmAddPartyImage()
            If lcform.ShowDialog() = DialogResult.OK Then
                Dim lcCaseID As Integer = 0
                If _Case IsNot Nothing Then
                    lcCaseID = _Case.CaseID
                End If

                Dim lcNew As cPartyImage = Me.Party.PartyImages.CreateNew()
                lcNew.PartyID = Me.Party.ID
                lcNew.CaseID = lcCaseID
                lcNew.Save()
                If Not (lcform.Image1 Is Nothing) Then
                    lcNew.SaveImage(lcform.Image1, 1, "", "", "JPG")
                End If
                If Not (lcform.Image2 Is Nothing) Then
                    lcNew.SaveImage(lcform.Image2, 2, "", "", "JPG")
                End If
                If Not (lcform.Image3 Is Nothing) Then
                    lcNew.SaveImage(lcform.Image3, 3, "", "", "JPG")
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The merge dialog reports MergeComplete, and the tabs are reloaded either way. After a
    ''' successful merge, every address is set inactive and saved, the address grid is rebuilt
    ''' without the case filter, and the user is sent to the address tab to choose the active one.
    ''' </summary>
    Protected Sub MergeParty()


        If Not Globals.Database.CurrentUser.Rights.CanAccess("MergeParties") Then
            MessageBox.Show("You do not have permission to Merge Parties", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim bMergeSuccess As Boolean = False

        Using lcForm As New frmMergeParty(Me.Party)
            lcForm.ShowDialog(Me)
            bMergeSuccess = lcForm.MergeComplete
        End Using
        ' reload information in case of merge change
        LoadPartyInformation()

        If bMergeSuccess Then
            ' reload party address 
            ' deactivate party addresses (don't know which address will be removed
            DeactivatePartyAddresses()
            ' reload party address grid without case filter (show all address)
            Me.LoadPartyAddressesClean()
            MessageBox.Show("Please choose an address to set as 'Active' for the merged party.", "Select Active Party Address", MessageBoxButtons.OK)

            Me.utcParty.SelectedTab = Me.utcParty.Tabs("ucPartyAddressGrid")
        End If

    End Sub

    ''' <summary>
    ''' Same as LoadPartyAddresses with case mode forced off and no case collection, so every party
    ''' address shows.
    ''' </summary>
    Public Sub LoadPartyAddressesClean()
        Try

            pnlPartyAddress.Controls.Clear()
            Dim ucCasePartyAddressGrid As New ucCasePartyAddressGrid(_Party.PartyAddresses)
            ucCasePartyAddressGrid.IsCaseNew = Me.IsCaseNew
            ucCasePartyAddressGrid.ReadOnly = Me.ReadOnly

            pnlPartyAddress.Controls.Add(ucCasePartyAddressGrid)
            ucCasePartyAddressGrid.IsCaseParty = False
            ucCasePartyAddressGrid.CasePartyAddresses = Nothing
            ucCasePartyAddressGrid.LoadPartyAddresses()
            ucCasePartyAddressGrid.Dock = DockStyle.Fill
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every address is set inactive first, then the whole collection is saved in one call.
    ''' </summary>
    Public Sub DeactivatePartyAddresses()
        ' only deactivate is this is a valid party object with addresses populated
        If Party IsNot Nothing AndAlso Party.PartyAddresses IsNot Nothing Then
            For Each lcPartyAddress As cPartyAddress In Party.PartyAddresses
                lcPartyAddress.Active = False
            Next
            Party.PartyAddresses.Save()
        End If
    End Sub

    ''' <summary>
    ''' Add a new party relationship.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddPartyRelationship()

        Try

            If Me.ReadOnly Then Exit Sub
            _ucPartyRelationshipGrid.AddPartyRelationship()

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Delete party relationship.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeletePartyRelationship()

        Try

            If Me.ReadOnly Then
                MessageBox.Show("Read Only Set, Unable to delete the party relationship " & Me._Party.DisplayName & _
                                 " because they belong to a case.", "Form is Read Only", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            _ucPartyRelationshipGrid.DeletePartyRelationship()

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Pad capture needs frmSignature to report IsReady, and file import needs the chosen file to
    ''' exist. LoadSignature runs afterward in every case, even when the user cancelled, to refresh
    ''' the picture and the tab mark.
    ''' </summary>
    Private Sub ImportSignature(ByVal fromPad As Boolean)
        Try
            If Me.ReadOnly Then
                MessageBox.Show("Unable to Import Signature, Read Only Set for form.", "Form is Read Only", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            If fromPad Then
                Using lcSigForm As New frmSignature
                    If Not lcSigForm.IsReady Then
                        MessageBox.Show("Could not initialize SigPlusNet for signature.", "Cannot Perform Function", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        If lcSigForm.ShowDialog() = DialogResult.OK AndAlso lcSigForm.Signature IsNot Nothing Then
                            Me.Party.ImportSignature(lcSigForm.Signature)
                        End If
                    End If
                End Using
            Else
                Dim sFileName As String = String.Empty
                Using lcOpenFileDialog As New OpenFileDialog
                    With lcOpenFileDialog
                        .Title = "Choose Signature File"
                        .InitialDirectory = "c:"
                        .Multiselect = False
                        If .ShowDialog = DialogResult.OK AndAlso _
                            .FileName.Length > 0 AndAlso _
                            System.IO.File.Exists(.FileName) Then
                            Me.Party.ImportSignature(.FileName)
                        End If
                    End With
                End Using
            End If
            LoadSignature()
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Holds the last temp file written by LoadSignature, which frmEditParty_Disposed deletes.
    ''' </summary>
    Private Property PicSigTempFilePath As String = String.Empty
    ''' <summary>
    ''' Shows the party's stored signature. If there is none but TempSigArray holds bytes, they are
    ''' written to a new temp file and loaded from there. The signature tab shows a check icon only
    ''' while a picture is present.
    ''' </summary>
    Private Sub LoadSignature()
        Me.picSignature.Image = Me.Party.GetSignature
        If Me.picSignature.Image Is Nothing AndAlso _
            Me.Party.TempSigArray IsNot Nothing Then
            PicSigTempFilePath = System.IO.Path.GetTempFileName()
            System.IO.File.WriteAllBytes(PicSigTempFilePath, Me.Party.TempSigArray)
            Me.picSignature.Image = Image.FromFile(PicSigTempFilePath)
        End If

        If Me.picSignature.Image IsNot Nothing Then
            utcParty.Tabs.Item("signature").Appearance.Image = My.Resources.Check_16
        Else
            utcParty.Tabs.Item("signature").Appearance.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Clears the signature on the party, then reloads so the picture and the tab check mark
    ''' disappear.
    ''' </summary>
    Private Sub ClearSignature()
        Party.ClearSignature()
        Call LoadSignature()
    End Sub

    Private Sub LoadImages()
    End Sub

    ''' <summary>
    ''' The relationship tools are visible only while the relationship tab is active and hidden on
    ''' every other tab.
    ''' </summary>
    Private Sub utcParty_ActiveTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles utcParty.ActiveTabChanged
        If CType(sender, Infragistics.Win.UltraWinTabControl.UltraTabControl).ActiveTab.Key = "ucPartyRelationshipGrid" Then
            ShowRelationshipTools(True)
        Else
            ShowRelationshipTools(False)
        End If
    End Sub

#End Region

#Region " Changes "

    ''' <summary>
    ''' Reacts only to changes on Individual-type names. The title and tool states are rebuilt, and
    ''' in case context the change also sets _dlInfoChanged.
    ''' </summary>
    Private Sub _Party_ChildChanged(sender As Object, e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _Party.ChildChanged
        If Not TypeOf (e.Item) Is FENRIZA.Court.Business.cPartyName Then Exit Sub

        ' make sure to set primary name for display on formText
        Dim lcPartyName As cPartyName = CType(e.Item, cPartyName)
        If lcPartyName.PartyNameType <> Business.cPartyName.NameTypeEnum.Individual Then Exit Sub

        SetToolPermissions()

        'Check to See if DL Info Needs updated
        If Not _Case Is Nothing Then
            _dlInfoChanged = True
        End If
    End Sub

    ''' <summary>
    ''' In case context only, a change to DriversLicenseNumber, DLOverride, DriversLicenseState or
    ''' DOB sets _dlInfoChanged, so SavePartyInfo runs ValidateForTCATS on the case citations.
    ''' </summary>
    Private Sub _Party_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _Party.PropertyChanged
        If Not _Case Is Nothing Then
            Select Case e.PropertyName
                Case "DriversLicenseNumber"
                    _dlInfoChanged = True
                Case "DLOverride"
                    _dlInfoChanged = True
                Case "DriversLicenseState"
                    _dlInfoChanged = True
                Case "DOB"
                    _dlInfoChanged = True
            End Select
        End If
    End Sub

#End Region

#Region " Paint "
    Private Sub pnlPartyInfo_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnlPartyInfo.Paint

    End Sub
#End Region

    ''' <summary>
    ''' Set by the two _Party handlers only while _Case is assigned; read by SavePartyInfo.
    ''' </summary>
    Private _dlInfoChanged As Boolean = False


End Class
