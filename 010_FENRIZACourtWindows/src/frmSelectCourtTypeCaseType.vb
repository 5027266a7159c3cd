' A dialog for choosing the court type and case type of an existing case, in which the bound
' controls write straight into the case object. The constructor records the case's starting IDs.
' On load, the controls are bound to the case and the case-type combo is filled for the current
' court type. Later court-type changes reach the form through the case's PropertyChanged event,
' which refills the combo. Both buttons save the case, but Cancel first puts the recorded IDs
' back.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.DataCache

Public Class frmSelectCourtTypeCaseType
    Inherits FENRIZAForm

    ''' <summary>
    ''' Court type and case type as they were at construction, written back into the case by
    ''' Button2_Click before it saves.
    ''' </summary>
    Private _courtTypeId As Integer
    Private _caseTypeId As Integer
    ''' <summary>
    ''' Stays True until Load finishes, so property changes raised while controls are being bound do
    ''' not refill the combo early.
    ''' </summary>
    Private _loading As Boolean = True
    Dim _AllowedCourtTypes As cCourtTypes = Nothing
    Dim _AllowedCaseTypes As cCaseTypes = Nothing

    ''' <summary>
    ''' WithEvents wires PropertyChangeHandler to this case, and the Disposed handler detaches it.
    ''' </summary>
    Private WithEvents _case As cCase

    Public Sub New(ByVal caseFile As cCase)
        MyBase.New()
        InitializeComponent()
        Me._case = caseFile
        Me._caseTypeId = Me._case.CaseTypeID
        Me._courtTypeId = Me._case.CourtTypeID
    End Sub

    Property CaseFile As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            _case = value

        End Set
    End Property

    ''' <summary>
    ''' Must run before DoCourtType, because it binds every translation control to CaseFile and
    ''' fills the allowed court-type and case-type lists.
    ''' </summary>
    Protected Sub SetupTranslation()
        With pitlCourtTypeDescription
            .FENRIZASelectedObject = CaseFile
            .FENRIZAValueFieldName = "CourtTypeID"
            .NULLText = "(Not Selected)"
            .SetTranslationFromFieldDefaults()
            .Init()
        End With

        With ptlCountyBranch
            .FENRIZASelectedObject = CaseFile
            .FENRIZAValueFieldName = "CountyBranchID"
            .NULLText = "(Not Selected)"
            .SetTranslationFromFieldDefaults()
            .Init()
        End With

        With pittCourtType
            .FENRIZASelectedObject = CaseFile
            .FENRIZAValueFieldName = "CourtTypeID"

            .SetTranslationFromFieldDefaults()
            _AllowedCourtTypes = CourtGlobal.Globals.CourtTypes.GetCollectionByCreatePermissions(False)

            .FENRIZADisplayClassObject = _AllowedCourtTypes


            .Init()
        End With

        With pitlCaseTypeDescription
            .FENRIZASelectedObject = CaseFile
            .FENRIZAValueFieldName = "CaseTypeID"
            .SetTranslationFromFieldDefaults()
            _AllowedCaseTypes = CourtGlobal.Globals.CaseTypes.GetCollectionByCreatePermissions()
            .FENRIZADisplayClassObject = _AllowedCaseTypes
            .NULLText = "(Not Selected)"
            .Init()
        End With

    End Sub


    Private Sub DoCourtType()

        'change the case types combo list to match the selected court type
        Dim [cType] As cCourtType

        ' A court type ID of zero means none is chosen, so the combo is left as it is.
        If _case.CourtTypeID = 0 Then
            Exit Sub
        End If

        Dim ID As Integer = _case.CourtTypeID
        If CourtGlobal.Globals.CourtTypes.Contains(ID) Then
            [cType] = CourtGlobal.Globals.CourtTypes(ID)
        End If

        cboCaseType.DropDownStyle = ComboBoxStyle.DropDownList
        ' DataSource is cleared first because WinForms does not allow Items to be modified while a
        ' DataSource is set.
        cboCaseType.DataSource = Nothing

        'If there are no case types for this court type, then there's something wrong!
        If _case.CourtType.CaseTypes.Count = 0 Then
            ' With no case types for the court, the combo is disabled and the case's case type is
            ' reset to zero.
            cboCaseType.Items.Clear()
            cboCaseType.Text = "A"
            cboCaseType.Enabled = False
            _case.CaseTypeID = 0
            Exit Sub
        Else
            cboCaseType.Items.Clear()
            cboCaseType.DisplayMember = "CaseTypeWithDescription"
            cboCaseType.ValueMember = "CaseTypeID"
            ' Only permitted case types are listed, sorted by CaseType before they are bound.
            Dim caseTypes As cCaseTypes = _case.CourtType.CaseTypesByPermissions()
            caseTypes.Sort("CaseType")
            cboCaseType.DataSource = caseTypes
            cboCaseType.Enabled = True
        End If


    End Sub

    Private Sub frmSelectCourtTypeCaseType_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetupTranslation()
        DoCourtType()
        _loading = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CaseFile.Save()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The bound controls have already changed the case, so cancelling restores the recorded IDs
    ''' and saves them.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        _case.CaseTypeID = _caseTypeId
        _case.CourtTypeID = _courtTypeId
        CaseFile.Save()
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' After load, a court-type change updates the description text and rebuilds the case-type
    ''' list, and other property changes are ignored.
    ''' </summary>
    Private Sub PropertyChangeHandler(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _case.PropertyChanged
        Select Case (e.PropertyName)
            Case "CourtTypeID"
                If Not _loading Then
                    Me.pitlCourtTypeDescription.Text = _case.CourtType.CourtTypeDescription
                    DoCourtType()
                End If
        End Select
    End Sub

    Private Sub frmSelectCourtTypeCaseType_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If _case IsNot Nothing Then
            RemoveHandler _case.PropertyChanged, AddressOf PropertyChangeHandler
        End If
    End Sub
End Class
