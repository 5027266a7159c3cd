' A modal dialog that asks the user to pick a court type from a lookup filled on load, closing
' with OK only once a positive court type ID is chosen and exposing that ID through
' SelectedCourtTypeID.
Imports System.Windows.Forms
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business

Public Class frmSelectCourtType
    Public ReadOnly Property SelectedCourtTypeID() As Integer
        Get
            Dim iCourtTypeID As Integer = 0
            ' If the lookup's value text is not an integer, TryParse sets the ID to 0, which
            ' btnContinue_Click treats as no selection.
            Integer.TryParse(pittCourtType.Value.ToString, iCourtTypeID)
            Return iCourtTypeID
        End Get
    End Property

    Private Sub frmSelectCourtType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetupTranslation()
    End Sub

    Protected Sub SetupTranslation()
        Dim FieldDefault As cFieldDefault = New cFieldDefault(Globals.Database, Globals)

        FieldDefault.SuppressDirty = True
        ' Reads the field default row for the CourtTypeID field of tblPurge, which supplies the
        ' lookup's translation settings.
        FieldDefault.Load("SELECT " & FieldDefault.GetCSVListofDBFields() & _
          " FROM " & FieldDefault.GetTableName & _
          " WHERE FieldTableName = 'tblPurge' AND FieldName = 'CourtTypeID'")

        With Me.pittCourtType
            .FENRIZASelectedObject = Nothing
            .FENRIZAValueFieldName = "CourtTypeID"
            ' A FieldDefaultID of 0 or less means no matching row was loaded, so the lookup gets
            ' Nothing instead.
            .LookupFieldDefault = If(FieldDefault.FieldDefaultID > 0, FieldDefault, Nothing)
            .FENRIZADisplayClassObject = Globals.CourtTypes
            .SetTranslationFromFieldDefaults()
            .Init()
        End With

        FieldDefault = Nothing

    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        ' Zero or negative means no valid court type was picked, so the dialog stays open.
        If Me.SelectedCourtTypeID <= 0 Then
            MessageBox.Show("Please select a court type", "Missing Court Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
