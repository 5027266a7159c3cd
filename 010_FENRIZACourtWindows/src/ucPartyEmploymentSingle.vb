''' <summary>
''' A user control that edits a single party employment record and lays out its fields for one of
''' three activity kinds: employment, program or school. Assigning Employment saves any different
''' record it was holding, hands the new one to the base control, and matches the record's activity
''' text against the ActivityType lookups. Assigning ActivityType reapplies the field layout, and an
''' empty type falls back to the first ActivityType lookup by display order. Clicking the search
''' label links a chosen party as the employer and copies that party's name, address and phone into
''' fields that are empty.
''' </summary>
Public Class ucPartyEmploymentSingle
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC


#Region "Properties & Locals"
    ''' <summary>
    ''' The record being edited; when it is replaced by a different object, the old one is saved
    ''' first.
    ''' </summary>
    Private _emp As FENRIZA.Court.Business.cPartyEmployment = Nothing
    Private _activityType As FENRIZA.Court.Business.cLookup = Nothing
#End Region

    ''' <summary>
    ''' per must not be Nothing, because ToBaseItem is called on it before anything else runs.
    ''' </summary>
    Public Sub New(ByVal per As FENRIZA.Court.Business.cPartyEmployment)
        MyBase.New(per.ToBaseItem())

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Employment = per
        If Not Me.Employment Is Nothing Then
            Dim activityLookup As FENRIZA.Court.Business.cLookup
            ' The setter above has already set ActivityType. This match, which ignores case and
            ' surrounding spaces, replaces it, and if it finds nothing, the first type by display order is used.
            activityLookup = (From x In CourtGlobal.Globals.Lookups _
                            Where x.LookupGroup = "ActivityType" AndAlso x.Code.ToLower.Trim = Employment.ActivityType.ToLower.Trim).FirstOrDefault()
            Me.ActivityType = activityLookup
        End If
    End Sub

    ''' <summary>
    ''' Assigning the same object again does not save it; only a different object, including
    ''' Nothing, causes the held record to be saved.
    ''' </summary>
    Public Property Employment() As FENRIZA.Court.Business.cPartyEmployment
        Set(ByVal value As FENRIZA.Court.Business.cPartyEmployment)
            If Not _emp Is Nothing Then
                If Not _emp Is value Then
                    _emp.Save()
                End If
            End If
            _emp = value

            ' The base control receives the new record even when it is Nothing.
            Me.ClassObject = value

            If Not _emp Is Nothing Then
                Dim activityLookup As FENRIZA.Court.Business.cLookup
                ' The match compares the lookup's Code with the record's text, ignoring case and
                ' surrounding spaces, so " School " matches the Code "school". The layout is then
                ' chosen by the lookup's LookupKey, not by its Code.
                activityLookup = (From x In CourtGlobal.Globals.Lookups _
                                Where x.LookupGroup = "ActivityType" AndAlso x.Code.ToLower.Trim = _emp.ActivityType.ToLower.Trim).FirstOrDefault()
                Me.ActivityType = activityLookup
            Else
                ' Going through the property instead of the field makes SetFieldsPerType fall back
                ' to the default type.
                ActivityType = Nothing
            End If
        End Set
        Get
            Return _emp
        End Get
    End Property

    'Note: This just tells this user control which kind of party they are looking at
    Public Property ActivityType As FENRIZA.Court.Business.cLookup
        Set(ByVal value As FENRIZA.Court.Business.cLookup)
            ' Every assignment, including Nothing or the same value, reruns the layout.
            _activityType = value

            SetFieldsPerType()
        End Set
        Get
            Return _activityType
        End Get
    End Property
    Private Sub SetFieldsPerType()
        'If no activity type is set, use the first activity type by display order
        If ActivityType Is Nothing Then
            Dim options = (From partyTypeOption In CourtGlobal.Globals.Lookups
                            Where partyTypeOption.LookupGroup = "ActivityType").OrderBy(Function(x) x.DisplayOrder).ToList

            If options.Count > 0 Then
                ' This assignment re-enters SetFieldsPerType through the setter, and that inner
                ' call applies the layout. The outer call then applies it again, which has the
                ' same result. If no ActivityType lookups exist, the type stays Nothing and no
                ' controls change.
                ActivityType = options(0)
            End If
        End If

        If Not ActivityType Is Nothing Then
            ' Keys other than these three leave every control as the previous call set it.
            Select Case ActivityType.LookupKey.ToLower.Trim
                Case "employment"
                    ' The employer text box and the program type combo share one place on the
                    ' form. Z-order decides which is visible: employment and school show the text
                    ' box, and program shows the combo.
                    txtEmployer.BringToFront()
                    cboProgramType.SendToBack()
                    ugbPartyType.Text = "Employment"
                    lblEmployer.Text = "Employer"
                    lblSupervisor.Text = "Supervisor"

                    lblOutcome.Visible = False
                    cboOutcome.Visible = False

                    lblSpecEd.Visible = False
                    cboSpecEd.Visible = False
                    lblDistrict.Visible = False
                    cboDistrict.Visible = False
                    lblGrade.Visible = False
                    txtGrade.Visible = False


                Case "program"
                    txtEmployer.SendToBack()
                    cboProgramType.BringToFront()
                    ugbPartyType.Text = "Program"
                    lblEmployer.Text = " Program"
                    lblSupervisor.Text = "Supervisor"
                    lblOutcome.Visible = True
                    cboOutcome.Visible = True

                    lblSpecEd.Visible = False
                    cboSpecEd.Visible = False
                    lblDistrict.Visible = False
                    cboDistrict.Visible = False
                    lblGrade.Visible = False
                    txtGrade.Visible = False

                Case "school"
                    txtEmployer.BringToFront()
                    cboProgramType.SendToBack()
                    ugbPartyType.Text = "School"
                    lblEmployer.Text = "  School"
                    lblSupervisor.Text = " Principal"

                    lblOutcome.Visible = False
                    cboOutcome.Visible = False

                    lblSpecEd.Visible = True
                    cboSpecEd.Visible = True
                    lblDistrict.Visible = True
                    cboDistrict.Visible = True
                    lblGrade.Visible = True
                    txtGrade.Visible = True
            End Select
        End If


    End Sub
    ''' <summary>
    ''' An empty group, or a missing combo, skips all work.
    ''' </summary>
    Private Sub InitializeComboBox(ByVal cbo As System.Windows.Forms.ComboBox, ByVal group As String)
        If Not cbo Is Nothing Then
            If group.Trim.Length > 0 Then
                Dim items As New List(Of FENRIZA.Court.Business.cComboItem)
                ' A blank item is placed first in the list, ahead of the active lookups of the
                ' group, which are sorted by display order.
                items.Add(New FENRIZA.Court.Business.cComboItem("", ""))

                Dim s = (From lk As FENRIZA.Court.Business.cLookup In CourtGlobal.Globals.Lookups
                                Where lk.LookupGroup = group AndAlso lk.Active).OrderBy(Function(x) x.DisplayOrder).ToList
            End If
        End If
    End Sub

    Private Sub lblSearchParty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSearchParty.Click
        If Not Me.Employment Is Nothing Then
            Using searchParty = New frmSearchParty(True)
                If searchParty.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    'Link to this party
                    Me.Employment.EmployerID = searchParty.Party.PartyID
                    If Me.Employment.Name.Trim.Length = 0 Then
                        Me.Employment.Name = searchParty.Party.DisplayName
                    End If
                    ' When Address1 is empty, all five address fields are overwritten. The phone
                    ' is filled when it is empty, whether or not the record already has Address1.
                    If Me.Employment.Address1.Trim.Length = 0 OrElse Me.Employment.Phone.Trim.Length = 0 Then  'Go grab the data if we don't have it
                        ' The chosen party is loaded fresh from the database by its ID. An ID
                        ' above zero is taken to mean the record was found.
                        Dim p As New FENRIZA.Court.Business.cParty(CourtGlobal.Database, CourtGlobal.Globals)
                        p.Load(Me.Employment.EmployerID)
                        If p.ID > 0 Then
                            ' Address fields are copied only when the party has a current address.
                            ' Otherwise they stay empty.
                            If Me.Employment.Address1.Trim.Length = 0 AndAlso Not p.CurrentAddress Is Nothing Then
                                With p.CurrentAddress
                                    Me.Employment.Address1 = .Address1
                                    Me.Employment.Address2 = .Address2
                                    Me.Employment.City = .City
                                    Me.Employment.State = .State
                                    Me.Employment.Zip = .Zip
                                End With
                            End If
                            If Me.Employment.Phone.Trim.Length = 0 Then  'Go grab the data if we don't have it
                                ' The phone is picked by the party's own helper, which returns
                                ' Nothing when no number qualifies. In that case the phone stays
                                ' blank.
                                If Not p.PartyPhones.GetLatestPrimaryPhoneHomePhoneAnyPhone() Is Nothing Then
                                    Me.Employment.Phone = p.PartyPhones.GetLatestPrimaryPhoneHomePhoneAnyPhone().PhoneNumber
                                End If
                            End If

                        End If
                    End If
                End If
            End Using
        End If
    End Sub

    Private Sub ucPartyEmploymentSingle_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Only the activity type reference is released here. The employment record is not saved on
        ' disposal.
        _activityType = Nothing
    End Sub
End Class
