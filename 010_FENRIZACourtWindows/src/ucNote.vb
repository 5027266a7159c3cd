' A user control that shows one case note and writes edits straight into it: the type combo, note
' text box and date picker each copy their value into the held note and raise NoteChanged.
' LoadNote and ClearData both call Save on the note already held before replacing or dropping it,
' so moving between notes persists pending edits. The combo list is built once in the constructor,
' either from active "NoteType" lookups or from the fixed NoteTypeEnum values filtered by the
' current user's rights. The _loading flag keeps the change handlers from writing back while the
' control is being filled in code.
Imports FENRIZA.Court.Business

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucNote
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region "private data"
    ''' <summary>
    ''' Shared, so each constructor call replaces it for every instance of the control.
    ''' </summary>
    Private Shared Globals As cGlobal = Nothing
    Private _note As cCaseNote = Nothing
    ''' <summary>
    ''' True while SetComboDatasource or LoadNote assign control values, so the resulting change
    ''' events do not write into the note.
    ''' </summary>
    Private _loading As Boolean = False
    Public Event NoteChanged(ByVal note As cCaseNote)
#End Region

#Region "properties"
    ''' <summary>
    ''' Filled on first read of CustomNoteTypes; an empty list is cached too, so the lookup query
    ''' runs at most once per instance.
    ''' </summary>
    Private Property _customNoteTypes As List(Of cNoteType)
    Private ReadOnly Property CustomNoteTypes() As List(Of cNoteType)
        Get
            If _customNoteTypes Is Nothing Then
                _customNoteTypes = GetCustomNoteTypes()
            End If

            Return _customNoteTypes
        End Get
    End Property
#End Region

#Region "constructors"
    Public Sub New(ByVal cglobals As cGlobal)

        Globals = cglobals

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must follow both the Globals assignment and InitializeComponent, since it reads the
        ' lookups and binds cboNoteType.
        SetComboDatasource()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "private methods"
    Private Function GetCustomNoteTypes() As List(Of cNoteType)
        Dim list As New List(Of cNoteType)

        If Globals.Lookups.LookupGroupExists("NoteType") Then
            Using ls As cLookups = Globals.Lookups.GetLookups("NoteType", "", "")
                ' Inactive lookups are skipped, and a lookup whose code does not parse as Int16 is
                ' dropped without notice.
                For Each lk As cLookup In ls.Where(Function(x As cLookup) x.Active)
                    Dim code As Int16 = 0
                    If Int16.TryParse(lk.Code, code) Then
                        Dim nt As New cNoteType
                        nt.RightKey = lk.LookupKey
                        nt.Description = lk.Description
                        nt.NoteTypeCode = code
                        list.Add(nt)
                    End If
                Next lk
            End Using
        End If

        Return list
    End Function

    Private Sub SetComboDatasource()
        _loading = True
        Dim ds As New List(Of cComboItem)

        ' Once any custom type exists, none of the built-in types are offered.
        If CustomNoteTypes.Count > 0 Then
            For Each row As cNoteType In CustomNoteTypes
                If String.IsNullOrWhiteSpace(row.RightName) OrElse CourtGlobal.CurrentUser.Rights.CanAccess(row.RightName) Then
                    ds.Add(New cComboItem(row.Description, CInt(row.NoteTypeCode)))
                End If
            Next
        Else
            ' In the fallback list Public is always offered, while Private and WebPersonal share
            ' the ViewEditPrivateNote right.
            ds.Add(New cComboItem("Public", CInt(cBaseCaseNote.NoteTypeEnum.NotePublic)))
            If CourtGlobal.CurrentUser.Rights.CanAccess("ViewEditPrivateNote") Then
                ds.Add(New cComboItem("Private", CInt(cBaseCaseNote.NoteTypeEnum.NotePrivate)))
                ds.Add(New cComboItem("WebPersonal", CInt(cBaseCaseNote.NoteTypeEnum.NoteWebPersonalOnly)))
            End If
            If CourtGlobal.CurrentUser.Rights.CanAccess("ViewEditJudgeNote") Then ds.Add(New cComboItem("Judge", CInt(cBaseCaseNote.NoteTypeEnum.NoteJudge)))
            If CourtGlobal.CurrentUser.Rights.CanAccess("ViewEditCourtNote") Then ds.Add(New cComboItem("Court", CInt(cBaseCaseNote.NoteTypeEnum.NoteCourt)))
            If CourtGlobal.CurrentUser.Rights.CanAccess("ViewEditProsecutorNote") Then ds.Add(New cComboItem("Prosecutor", CInt(cBaseCaseNote.NoteTypeEnum.NoteProsecutor)))
        End If

        ' DisplayMember and ValueMember are set before DataSource so the binding picks them up.
        With Me.cboNoteType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = ds
        End With
        _loading = False
    End Sub
#End Region

#Region "public methods"
    Public Sub ClearData()
        Save()
        _note = Nothing

        Me.txtNote.Text = ""
        Me.lblCreatedBy.Text = ""
        Me.lblCreateDate.Text = ""

        Me.lblModifiedBy.Text = ""
        Me.lblModifiedDate.Text = ""

        Me.lblModifiedDate.Text = ""

        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Guards the combo handler against re-entry, because restoring SelectedItem after a refused
    ''' change raises SelectedValueChanged again.
    ''' </summary>
    Private _editing As Boolean = False
    Public Sub LoadNote(ByVal note As cCaseNote)
        Try
            _loading = True
            Me.Visible = True

            Save()
            _note = note

            If _note Is Nothing Then
                _loading = False
                Exit Sub
            End If

            ' Picks the item whose value equals the note's stored type code; if no item matches,
            ' nothing is selected.
            Me.cboNoteType.SelectedItem = (TryCast(Me.cboNoteType.DataSource, List(Of cComboItem))).FirstOrDefault(Function(x As cComboItem) x.Value.Equals(CInt(_note.PrivateNote)))
            Me.cboNoteType.Enabled = _note.LoggedInUserCanUpdate
            Me.txtNote.Text = _note.NoteText
            Me.txtNote.ReadOnly = Not _note.LoggedInUserCanUpdate
            Me.ptdNoteDate.Value = _note.NoteDate
            Me.ptdNoteDate.Enabled = _note.LoggedInUserCanUpdate

            Dim pty As cParty = Nothing

            ' A user ID of 0 means no user, so the lookup is skipped and the label is cleared.
            If _note.CreateByUserID <> 0 Then pty = Globals.PartyUsers.Item(_note.CreateByUserID)
            If Not pty Is Nothing Then
                Me.lblCreatedBy.Text = pty.UserLogin
            Else
                Me.lblCreatedBy.Text = ""
            End If
            ' Comparing with Nothing tests for the default DateTime; set dates show as
            ' month/day/year with 12-hour time and AM/PM.
            If _note.CreateDate <> Nothing Then
                Me.lblCreateDate.Text = _note.CreateDate.ToString("MM/dd/yyyy h:mm tt")
            Else
                Me.lblCreateDate.Text = ""
            End If

            pty = Nothing

            If _note.ModifyByUserID <> 0 Then pty = Globals.PartyUsers.Item(_note.ModifyByUserID)
            If Not pty Is Nothing Then
                Me.lblModifiedBy.Text = pty.UserLogin
            Else
                Me.lblModifiedBy.Text = ""
            End If

            If _note.ModifyDate <> Nothing Then
                Me.lblModifiedDate.Text = _note.ModifyDate.ToString("MM/dd/yyyy h:mm tt")
            Else
                Me.lblModifiedDate.Text = ""
            End If

            'For backward compatibility
            Me.cboNoteType.Enabled = _note.LoggedInUserCanUpdate
            ' Disabling the whole control also blocks the text box and date picker, whatever their
            ' own ReadOnly or Enabled state.
            Me.Enabled = _note.LoggedInUserCanUpdate
        Finally
            ' Runs on every exit, including the early one and any exception, so the change
            ' handlers are never left switched off.
            _loading = False
        End Try
    End Sub

    Public Sub Save()
        If Not _note Is Nothing Then
            _note.Save()
        End If
    End Sub
#End Region

#Region "control event procedures"
    Private Sub cboNoteType_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboNoteType.SelectedValueChanged
        If _loading OrElse _editing Then Exit Sub
        _editing = True
        Dim hasEditNoteTypeRights As Boolean = False
        If Me.CustomNoteTypes.Count > 0 Then
            ' SelectedValue is converted to Int16 so it can be compared with NoteTypeCode.
            Dim nt As cNoteType = Me.CustomNoteTypes.FirstOrDefault(Function(x) x.NoteTypeCode = FENRIZALib.Conversion.CInt16FromObj(cboNoteType.SelectedValue))
            ' A custom type with no RightKey can be changed to by anyone.
            If Not String.IsNullOrWhiteSpace(nt.RightKey) Then
                hasEditNoteTypeRights = CourtGlobal.CurrentUser.Rights.CanUpdate(nt.RightName)
            Else
                hasEditNoteTypeRights = True
            End If
        Else
            ' A value that matches none of these cases leaves the flag False, so the change is
            ' refused.
            Select Case FENRIZALib.Conversion.CInt16FromObj(cboNoteType.SelectedValue)
                Case cBaseCaseNote.NoteTypeEnum.NotePublic
                    hasEditNoteTypeRights = True
                Case cBaseCaseNote.NoteTypeEnum.NotePrivate
                    hasEditNoteTypeRights = CourtGlobal.CurrentUser.Rights.CanUpdate("ViewEditPrivateNote")
                Case cBaseCaseNote.NoteTypeEnum.NoteJudge
                    hasEditNoteTypeRights = CourtGlobal.CurrentUser.Rights.CanUpdate("ViewEditJudgeNote")
                Case cBaseCaseNote.NoteTypeEnum.NoteWebPersonalOnly
                    hasEditNoteTypeRights = CourtGlobal.CurrentUser.Rights.CanUpdate("ViewEditPrivateNote")
                Case cBaseCaseNote.NoteTypeEnum.NoteCourt
                    hasEditNoteTypeRights = CourtGlobal.CurrentUser.Rights.CanUpdate("ViewEditCourtNote")
                Case cBaseCaseNote.NoteTypeEnum.NoteProsecutor
                    hasEditNoteTypeRights = CourtGlobal.CurrentUser.Rights.CanUpdate("ViewEditProsecutorNote")
            End Select
        End If

        ' Changes apply only while a note is loaded. A refused change puts back the item for the
        ' note's current type, and _editing is still True at that point, so the nested event is
        ' ignored.
        If Not _note Is Nothing Then
            If hasEditNoteTypeRights Then
                _note.PrivateNote = FENRIZALib.Conversion.CInt16FromObj(Me.cboNoteType.SelectedValue)
                RaiseEvent NoteChanged(_note)
            Else
                MessageBox.Show("You do not have permission to edit this type of note.", "Invalid Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.cboNoteType.SelectedItem = (TryCast(Me.cboNoteType.DataSource, List(Of cComboItem))).Where(Function(x As cComboItem) x.Value.Equals(CInt(_note.PrivateNote))).FirstOrDefault
            End If
        End If
        _editing = False
    End Sub

    Private Sub txtNote_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNote.GotFocus
        ' The placeholder is matched after trimming and lowercasing, then selected whole so typing
        ' replaces it. Any other text gets the caret at its end.
        If Me.txtNote.Text.Trim.ToLower = "<new note>" Then
            Me.txtNote.SelectionStart = 0
            Me.txtNote.SelectionLength = Me.txtNote.Text.Length
        Else
            Me.txtNote.SelectionStart = Me.txtNote.Text.Length
        End If
    End Sub

    Private Sub txtNote_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNote.TextChanged
        ' Every edit is copied into the note and announced, but nothing is persisted until Save
        ' runs.
        If _note Is Nothing OrElse _loading Then Exit Sub
        _note.NoteText = Me.txtNote.Text
        RaiseEvent NoteChanged(_note)
    End Sub
    ''' <summary>
    ''' Works the same way as the text handler: the date goes into the note now and is persisted by
    ''' a later Save.
    ''' </summary>
    Private Sub ptdNoteDate_ValueChanged(sender As Object, e As EventArgs) Handles ptdNoteDate.ValueChanged
        If _note Is Nothing OrElse _loading Then Exit Sub
        _note.NoteDate = Me.ptdNoteDate.Value
        RaiseEvent NoteChanged(_note)
    End Sub
#End Region

End Class
