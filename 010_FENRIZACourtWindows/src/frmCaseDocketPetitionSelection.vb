''' <summary>
''' Lets the user pick among a set of petitions for one case docket. The petitions and docket ID
''' arrive through the constructor. On load each petition becomes a CasePetitionSelection row, and
''' the list is kept in Output and bound to the grid fg. The caller reads Output after the form
''' closes.
''' </summary>
Public Class frmCaseDocketPetitionSelection

    Private _caseDocketId As Integer
    Private _petitions As Business.cCasePetitions

    Public Property Output As List(Of CasePetitionSelection)

    Public Sub New(ByVal pets As Business.cCasePetitions, ByVal caseDocketId As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _petitions = pets
        _caseDocketId = caseDocketId
    End Sub

    Private Sub frmCaseDocketPetitionSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A row starts as selected when any of the petition's docket links has the docket ID given
        ' to the constructor. Output stays Nothing until the form has loaded.
        Output = ( _
            From p As Business.cCasePetition In _petitions _
            Select New CasePetitionSelection With _
            { _
                .ID = p.CasePetitionID, _
                .PetitionDate = p.PetitionDate, _
                .PetitionType = p.PetitionType, _
                .Selected = p.CasePetitionCaseDockets.Any(Function(y) y.CaseDocketID = _caseDocketId) _
            } _
            ).ToList
        fg.DataSource = Output
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Setting OK before closing tells the caller to use Output.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

End Class

''' <summary>
''' One grid row per petition; ID holds the petition's CasePetitionID.
''' </summary>
Public Class CasePetitionSelection
    Public Property ID As Integer
    Public Property Selected As Boolean
    Public Property PetitionType As String
    Public Property PetitionDate As Date
End Class
