' Lets the user choose a new party type for a case party and exposes the chosen code through
' SelectedPartyType. On load, the combo lists the active party types of the case's case type, or
' of the court type when the case type has none, minus the party's current type and certain
' special-use codes. Each user selection is validated, and a warning is raised if the party has
' attorneys that the new type would not allow. The warning text is stored so the warning icon can
' show it again. A loading flag keeps selection events raised during binding or disposal from
' running that logic.
Imports System.Text
Imports FENRIZA.Court.Business

Public Class ucChangePartyType

    Private Property CaseParty As cCaseParty = Nothing
    Private Property CurrentWarning As String = String.Empty

    Public Property SelectedPartyType As String = String.Empty

    Public Sub New()
        InitializeComponent()

        picWarning.Visible = False
    End Sub

    Public Sub New(ByVal cp As cCaseParty)
        InitializeComponent()

        CaseParty = cp

        picWarning.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the icon and a message box when the party has attorneys and the chosen type forbids
    ''' them. For example, 1 attorney gives "1 attorney that will be" and 2 give "2 attorneys which
    ''' will be". Any other choice clears the warning and hides the icon.
    ''' </summary>
    Private Sub ValidateChoice(ByVal cpt As cCasePartyType)
        If cpt IsNot Nothing Then
            Dim nAttorneys As Integer = CaseParty.Attorneys.Count
            If nAttorneys > 0 AndAlso Not cpt.AllowAttorney Then
                picWarning.Visible = True
                Dim sb As New StringBuilder
                sb.AppendLine("The selected party type does not allow attorneys.")
                sb.AppendLine("The case party has " & nAttorneys.ToString & " attorney" & If(nAttorneys > 1, "s which ", " that ") & "will be")
                sb.AppendLine("deactivated if this choice is made.")

                CurrentWarning = sb.ToString
                MessageBox.Show(CurrentWarning, "Allow Attorney Mismatch", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                CurrentWarning = String.Empty
                picWarning.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' True while the combo is being bound or unbound, so SelectedValueChanged ignores the events
    ''' this raises.
    ''' </summary>
    Private _loadingCombo As Boolean = False
    Private Sub ucChangePartyType_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _loadingCombo = True
        ' Unbinding raises selection events, which the flag set above suppresses.
        cboTargetPartyType.DataSource = Nothing
    End Sub

    Private Sub ucChangePartyType_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            _loadingCombo = True

            If CaseParty IsNot Nothing Then
                If CaseParty.ParentCaseParties IsNot Nothing Then
                    Dim courtCase As cCase = CaseParty.ParentCaseParties.ParentCase
                    If courtCase IsNot Nothing Then
                        Dim casePartyTypes As List(Of cCasePartyType) = Nothing
                        If courtCase.CaseType IsNot Nothing Then
                            casePartyTypes = courtCase.CaseType.CasePartyTypes.Where(Function(x) x.Active).ToList()
                        End If
                        ' Falls back to the court type when there is no case type or its list has
                        ' no active entries.
                        If casePartyTypes Is Nothing OrElse casePartyTypes.Count = 0 Then
                            casePartyTypes = courtCase.CourtType.CasePartyTypes.Where(Function(x) x.Active).ToList()
                        End If
                        casePartyTypes.RemoveAll(Function(x) x.CasePartyType = CaseParty.CasePartyType)
                        ' Also excludes special-use codes 3 through 8 and 13 or higher.
                        casePartyTypes.RemoveAll(Function(x) (x.SpecialUseCode >= 3 AndAlso x.SpecialUseCode <= 8) OrElse (x.SpecialUseCode >= 13))

                        With cboTargetPartyType
                            .DisplayMember = "Description"
                            .DataSource = casePartyTypes
                            ' Starts with no selection, so the user must make an explicit choice.
                            cboTargetPartyType.SelectedIndex = -1
                        End With
                    End If
                End If
            End If
        Finally
            _loadingCombo = False
        End Try
    End Sub

    Private Sub picWarning_Click(sender As System.Object, e As System.EventArgs) Handles picWarning.Click
        If CurrentWarning.Length > 0 Then MessageBox.Show(CurrentWarning, "Allow Attorney Mismatch", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' With no ValueMember set, SelectedValue is the bound cCasePartyType itself.
    ''' </summary>
    Private Sub cboTargetPartyType_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboTargetPartyType.SelectedValueChanged
        If Not _loadingCombo Then
            If cboTargetPartyType.SelectedValue IsNot Nothing Then
                Dim cpt As cCasePartyType = TryCast(cboTargetPartyType.SelectedValue, cCasePartyType)
                If cpt IsNot Nothing Then
                    SelectedPartyType = cpt.CasePartyType
                    ValidateChoice(cpt)
                End If
            End If
        End If
    End Sub
End Class
