' A dialog for choosing the collection agency that a case is sent to. The constructor stores the
' title and the case. On Load the agency control is bound to the case's SentToCollectionAgencyID
' field, with the global party agencies as its display source. Callers read the code from the
' control text, and AgencyPartyID looks that code up.
Imports CourtBusinessGlobals = FENRIZA.Court.Business
Public Class frmSelectAgency
    Private _case As CourtBusinessGlobals.cCase = Nothing
    Private Sub frmSelectAgency_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With pittAgency
            .FENRIZASelectedObject = _case
            .FENRIZAValueFieldName = "SentToCollectionAgencyID"
            .SetTranslationFromFieldDefaults()
            .FENRIZADisplayClassObject = CourtGlobal.Globals.PartyAgencies
            .Init()
        End With

    End Sub
    ''' <summary>
    ''' Each read queries the database by the control's text and returns 0 when the lookup throws or
    ''' finds no positive PartyID.
    ''' </summary>
    Public ReadOnly Property AgencyPartyID As Integer
        Get
            Try
                Dim agency As New CourtBusinessGlobals.cPartyAgency(CourtGlobal.Database, CourtGlobal.Globals)
                agency.LoadByPartyCode(pittAgency.Text)
                If agency IsNot Nothing And agency.PartyID > 0 Then
                    Return agency.PartyID
                End If
            Catch

            End Try
            Return 0
        End Get
    End Property
    Public ReadOnly Property AgencyPartyCode As String
        Get
            Return pittAgency.Text
        End Get
    End Property
    Public Sub New(ByVal frmText As String, ByVal caseObject As CourtBusinessGlobals.cCase)
        InitializeComponent()
        Me.Text = frmText
        _case = caseObject
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        ' Setting DialogResult on a modal form closes it.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
