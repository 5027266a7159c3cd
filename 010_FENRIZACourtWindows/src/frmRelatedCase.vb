' Shows a dialog listing the cases related to one case number and returns the case the user picks.
' The constructor first replaces column-header texts with saved text replacements for this form,
' then binds the given table to the grid, whose captions are taken from those headers.
' Double-clicking a row stores that row's case id, sets the result to OK and closes the form.
' After the dialog closes, the caller reads SelectedCase.
Imports FENRIZA.SharedRemoting

Public Class frmRelatedCase

    Private _caseId As Integer
    ''' <summary>
    ''' Stays 0 (the Integer default) unless a row was double-clicked.
    ''' </summary>
    Public ReadOnly Property SelectedCase() As Integer
        Get
            Return _caseId
        End Get
    End Property

    Public Sub New(ByVal relatedCases As DataTable, ByVal caseNumber As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim data As List(Of PersistText) = PersistUI.GetTextPersistData(Me.Name, "")
        ' Each header uses the first saved entry with its control name; with no match, the
        ' designer text is kept.
        Dim t As PersistText = (From x In data Where x.ControlName = "AlertsColumnHeader").FirstOrDefault
        If Not t Is Nothing Then
            Me.AlertsColumnHeader.Text = t.TextReplacement
        End If
        t = (From x In data Where x.ControlName = "CaseNumberColumnHeader").FirstOrDefault
        If Not t Is Nothing Then
            Me.CaseNumberColumnHeader.Text = t.TextReplacement
        End If
        t = (From x In data Where x.ControlName = "CaseStatusColumnHeader").FirstOrDefault
        If Not t Is Nothing Then
            Me.CaseStatusColumnHeader.Text = t.TextReplacement
        End If
        t = (From x In data Where x.ControlName = "ChargeColumnHeader").FirstOrDefault
        If Not t Is Nothing Then
            Me.ChargeColumnHeader.Text = t.TextReplacement
        End If
        t = (From x In data Where x.ControlName = "PartyNameColumnHeader").FirstOrDefault
        If Not t Is Nothing Then
            Me.PartyNameColumnHeader.Text = t.TextReplacement
        End If
        t = (From x In data Where x.ControlName = "RelationshipColumnHeader").FirstOrDefault
        If Not t Is Nothing Then
            Me.RelationshipColumnHeader.Text = t.TextReplacement
        End If

        CourtGlobal.SetGridColors(fgRelated, "")
        ' Must run after the header overrides, because LoadGrid copies the header texts into the
        ' grid captions.
        LoadGrid(relatedCases)
        ' For example, caseNumber "CR-12" appends " - CR-12" to the existing title.
        Me.Text &= " - " & caseNumber

    End Sub
    Private Sub LoadGrid(ByVal dt As DataTable)

        fgRelated.AutoResize = True
        Me.fgRelated.DataSource = dt
        ' The table must supply these column names; CaseId stays hidden but is still read on
        ' double-click.
        Me.fgRelated.Cols("CaseId").Visible = False
        Me.fgRelated.Cols("Case Number").Caption = CaseNumberColumnHeader.Text
        Me.fgRelated.Cols("Charge").Caption = ChargeColumnHeader.Text
        Me.fgRelated.Cols("Case Status").Caption = CaseStatusColumnHeader.Text
        Me.fgRelated.Cols("Party Name").Caption = PartyNameColumnHeader.Text
        Me.fgRelated.Cols("Relation").Caption = RelationshipColumnHeader.Text
        Me.fgRelated.Cols("Alerts").Caption = AlertsColumnHeader.Text

        Me.fgRelated.AutoSizeCols()

    End Sub

    Private Sub fgRelated_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgRelated.DoubleClick
        ' Uses the row at RowSel, the grid's current selection row.
        Me._caseId = Convert.ToInt32(Me.fgRelated.Rows(fgRelated.RowSel)("CaseID"))
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
