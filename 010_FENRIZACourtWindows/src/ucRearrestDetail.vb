' Shows a case rearrest and lets the user edit it. Setting Rearrest stores it as the base
' ClassObject and calls SetupDisplay, which fills the arrested-party combo from the parent case's
' party names. The constructor sets Rearrest after InitializeComponent, so the controls exist
' before SetupDisplay uses them.
Option Strict On
Option Explicit On

Imports FENRIZA.Court.Business

Public Class ucRearrestDetail


#Region "Fields"


#End Region

#Region "Constructors"

    Public Sub New(ByVal prearrest As cCaseRearrest)
        MyBase.New(prearrest)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Rearrest = prearrest


    End Sub


#End Region

#Region "Properties"
    Public Property Rearrest() As cCaseRearrest
        Get
            ' TryCast gives Nothing when ClassObject holds another type, and SetupDisplay then
            ' treats it as no rearrest.
            Return TryCast(Me.ClassObject, cCaseRearrest)
        End Get
        Set(ByVal value As cCaseRearrest)
            ' Must come before SetupDisplay, because the display reads Rearrest back from
            ' ClassObject.
            Me.ClassObject = value
            SetupDisplay()
        End Set
    End Property
#End Region

#Region "Methods"
    Private Sub SetupDisplay()
        'setup all controls
        LoadPartyNameCombo()

        ' Only the empty case clears fields here.
        If Me.Rearrest Is Nothing Then
            pttAgency.Text = String.Empty
            pttAgency.Value = Nothing
            txtRearrestCaseNumber.Clear()
            txtRearrestOBTSNumber.Clear()
        End If
    End Sub

    Private Sub LoadPartyNameCombo()
        ' Cleared first so the combo stays empty when any link in the parent chain is missing.
        Me.cboArrestedParty.DataSource = Nothing

        If Me.Rearrest IsNot Nothing AndAlso Me.Rearrest.ParentCaseRearrests IsNot Nothing Then
            If Me.Rearrest.ParentCaseRearrests.ParentCase IsNot Nothing Then
                ' The party type is looked up from the court type of the parent case's
                ' CourtTypeID.
                Dim cp As cCaseParty = Me.Rearrest.ParentCaseRearrests.ParentCase.CaseParties.GetByCasePartyType(CourtGlobal.Globals.CourtTypes(Me.Rearrest.ParentCaseRearrests.ParentCase.CourtTypeID).CasePartyTypeDEF)

                If cp IsNot Nothing Then
                    With Me.cboArrestedParty
                        .DisplayMember = "ProperName"
                        .ValueMember = "PartyNameID"
                        .DataSource = cp.Party.PartyNames
                    End With
                End If
            End If
        End If

    End Sub

    Private Sub DisposeControl()

    End Sub

    Private Sub txtRearrestOBTSNumber_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtRearrestOBTSNumber.Validating
        ' Blank is allowed; for example, 9 characters fails and 10 passes.
        If Me.txtRearrestOBTSNumber.Text.Length <> 0 AndAlso Me.txtRearrestOBTSNumber.Text.Length <> 10 Then
            MessageBox.Show("OBTS Number must be 10 characters in length", "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If Me.Rearrest IsNot Nothing Then
                Me.Rearrest.RearrestOBTSNumber = String.Empty
            End If
            Me.txtRearrestOBTSNumber.Text = String.Empty
            ' Cancelling keeps focus in the box until a valid value is entered.
            e.Cancel = True
        End If
    End Sub

#End Region
End Class
