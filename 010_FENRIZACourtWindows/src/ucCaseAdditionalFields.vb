' A user control that shows a question-and-answer grid for either a case's additional fields or a
' case party's attributes, depending on which constructor is called. Each constructor makes sure
' one record exists: it creates and saves a new one if the collection is empty, otherwise it takes
' the first. It then calls the matching setup routine. That routine picks a court-type-specific
' template when one is registered and otherwise uses the generic key. It then gives the source
' objects to qaGrid and rebuilds it.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business

Public Class ucCaseAdditionalFields
    Inherits DradaNo.FENRIZABaseSingleUC

    Dim _Case As FENRIZA.Court.Business.cCase = Nothing

    Dim _CaseAdditionalField As FENRIZA.Court.Business.cCaseAdditionalField = Nothing
    Dim _CaseParty As FENRIZA.Court.Business.cCaseParty = Nothing
    Dim _CasePartyAttribute As FENRIZA.Court.Business.cCasePartyAttribute = Nothing

    Public Sub New(ByRef CaseObject As cCase)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _Case = CaseObject
        ' Only the first record is ever edited here. An empty collection gets a new record that is
        ' saved at once, so the grid always has an object to bind.
        If CaseObject.CaseAdditionalFields.Count = 0 Then
            _CaseAdditionalField = CaseObject.CaseAdditionalFields.CreateNew
            _CaseAdditionalField.Save()
        Else
            _CaseAdditionalField = _Case.CaseAdditionalFields.Items(0)
        End If

        Call SetupDisplayCaseAdditionalFields()

    End Sub
    Public Sub New(ByRef CaseObject As cCase, ByRef CaseParty As cCaseParty)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Case = CaseObject
        _CaseParty = CaseParty

        If _CaseParty.CasePartyAttributes.Count = 0 Then
            _CasePartyAttribute = _CaseParty.CasePartyAttributes.CreateNew
            _CasePartyAttribute.Save()
        Else
            _CasePartyAttribute = _CaseParty.CasePartyAttributes.Items(0)
        End If

        Call SetupDisplayCasePartyAttributes()
    End Sub

    Private Sub SetupDisplayCaseAdditionalFields()
        Try
            Dim strTemplateKey As String = "CaseAdditionalFields"

            ' With a court type code of X, the key CaseAdditionalFieldsX is used if that template
            ' exists; otherwise the plain CaseAdditionalFields key stays.
            If CourtGlobal.Globals.Templates.GetByTemplateKey("CaseAdditionalFields" & _Case.CourtTypeCode) IsNot Nothing Then
                strTemplateKey = "CaseAdditionalFields" & _Case.CourtTypeCode
            End If

            qaGrid.TemplateKey = strTemplateKey
            qaGrid.SourceObjects.Add(_Case)
            qaGrid.SourceObjects.Add(_CaseAdditionalField)
            qaGrid.RebuildQA(False)
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub SetupDisplayCasePartyAttributes()
        Try
            Dim strTemplateKey As String = "CasePartyAttributes"

            If CourtGlobal.Globals.Templates.GetByTemplateKey("CasePartyAttributes" & _Case.CourtTypeCode) IsNot Nothing Then
                strTemplateKey = "CasePartyAttributes" & _Case.CourtTypeCode
            End If

            qaGrid.TemplateKey = strTemplateKey
            qaGrid.SourceObjects.Add(_Case)
            qaGrid.SourceObjects.Add(_CaseParty)
            qaGrid.SourceObjects.Add(_CasePartyAttribute)
            qaGrid.RebuildQA(False)
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub qaGrid_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles qaGrid.SetupEditor
        ' Column 0 and date box editors are skipped. The DirectCast treats every other editor as a
        ' TextBox and forces its input to upper case.
        If qaGrid.Col > 0 AndAlso TypeOf qaGrid.Editor Is DradaNo.FENRIZADateBox = False Then
            DirectCast(qaGrid.Editor, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub
End Class
