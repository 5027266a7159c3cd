''' <summary>
''' Lets the user pick a type from a table list and shows that type's fields in a docked listing
''' pane. The pane caption comes from the type's FENRIZATableInfo attribute, or else its Description
''' attribute, or else its bare type name. On load, a startup table name can be resolved to a global
''' object, and that object's runtime type is selected in the list.
''' </summary>
Public Class frmFENRIZAObjectExplorer

    ''' <summary>
    ''' Backing fields start as empty strings, which matches the DefaultValue("") shown to the
    ''' designer.
    ''' </summary>
    Protected _StartupField As String = String.Empty
    Protected _StartupTable As String = String.Empty

    <ComponentModel.Description("Sets the Startup table by name"), ComponentModel.Category("FENRIZA"), ComponentModel.DefaultValue("")> _
    Public Property StartupTable() As String
        Get
            Return _StartupTable
        End Get
        Set(ByVal value As String)
            _StartupTable = value
        End Set
    End Property

    <ComponentModel.Description("Sets the Startup Field by name"), ComponentModel.Category("FENRIZA"), ComponentModel.DefaultValue("")> _
    Public Property StartupField() As String
        Get
            Return _StartupField
        End Get
        Set(ByVal value As String)
            _StartupField = value
        End Set
    End Property

    Protected Sub pnlTableList_SelectedTypeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlTableList.SelectedTypeChanged

        ' Kept as the caption when the selection is cleared.
        Dim DocumentName As String = "(No Table Selected)"


        If Not pnlTableList.SelectedType Is Nothing Then

            Dim TheTableInfo As FENRIZA.SharedRemoting.Attributes.FENRIZATableInfo = Nothing

            TheTableInfo = FENRIZALib.Shared.GetFirstAttributeFrom(pnlTableList.SelectedType, GetType(FENRIZA.SharedRemoting.Attributes.FENRIZATableInfo))
            If Not TheTableInfo Is Nothing Then
                ' For example, TableName "CASES", SingleClassName "Case" and Description "Court
                ' cases" give "CASES (Case) - Court cases".
                DocumentName = TheTableInfo.TableName & " (" & TheTableInfo.SingleClassName & ")" & " - " & TheTableInfo.Description
            Else
                ' Without table metadata, fall back to the Description attribute, then to the type
                ' name alone.
                Dim TheDescription As ComponentModel.DescriptionAttribute = FENRIZALib.Shared.GetFirstAttributeFrom(pnlTableList.SelectedType, GetType(ComponentModel.DescriptionAttribute))
                If Not TheDescription Is Nothing Then
                    DocumentName = pnlTableList.SelectedType.Name & " - " & TheDescription.Description
                Else
                    DocumentName = pnlTableList.SelectedType.Name
                End If
            End If

        End If

        ' Runs even with no selection, so the pane is relabelled and the listing receives Nothing.
        UltraDockManager1.PaneFromControl(ClassFieldListing).Text = DocumentName
        ClassFieldListing.SelectedType = pnlTableList.SelectedType

    End Sub

    Private Sub frmFENRIZAObjectExplorer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only Nothing is skipped here, so an empty name still goes to the lookup.
        If Not StartupTable Is Nothing Then
            Dim nGlobalObject As Object
            nGlobalObject = CourtControlsGlobals.Globals.GetGlobalFromTableName(StartupTable, "", "", "")
            If Not nGlobalObject Is Nothing Then
                ' The list selects the runtime type of the returned object, not a type found by
                ' name.
                pnlTableList.SelectedType = nGlobalObject.GetType
            End If

        End If
    End Sub
End Class
