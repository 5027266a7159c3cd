' Shows one party's data in a question/answer grid. On load the grid template comes from the
' party's primary type, or "PartyDefault" when that is blank. Before the grid rebuilds, it gets
' the party and its primary name as sources and takes this control's read-only flag. Errors from
' loading and saving are shown through CourtGlobal.ShowError instead of being raised.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo

Public Class ucPartyInfoGrid
    Inherits FENRIZABaseSingleUC

    Private miQAGridQuestion As Integer = 0
    Private miQAGridAnswer As Integer = 0

    Public Sub New(ByRef pcParty As cParty)
        MyBase.New(pcParty)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Property Party() As cParty
        Get
            Return DirectCast(ClassObject, cParty)
        End Get
        Set(ByVal Value As cParty)
            ClassObject = Value
        End Set
    End Property
    Private Sub ucPartyInfoGrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Try
            ' Trim makes a type made only of spaces count as blank, so it also gets the default
            ' template.
            If Party.PrimaryPartyType.Trim.Length = 0 Then
                qagParty.TemplateKey = "PartyDefault"
            Else
                qagParty.TemplateKey = Party.PrimaryPartyType
            End If

            qagParty.SourceObjects.Add(Party)
            qagParty.SourceObjects.Add(Party.PrimaryPartyName)
            qagParty.ReadOnly = Me.ReadOnly

            qagParty.RebuildQA(False)
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Public Function SelectPartyField(ByVal psField As String) As Boolean
        Return qagParty.SelectRowByObjectFieldName(Party, psField)
    End Function

    Public Sub SaveParty()
        Try
            Save()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    Private Sub qagParty_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles qagParty.SetupEditor
        ' With the question column at index 0, the editor for every later column is switched to
        ' upper-case typing, except date boxes.
        If qagParty.Col > miQAGridQuestion Then
            If Not TypeOf qagParty.Editor Is DradaNo.FENRIZADateBox Then
                CType(qagParty.Editor, TextBox).CharacterCasing = CharacterCasing.Upper
            End If
        End If
    End Sub

End Class
