' The global lists that the main program's (010) screens read from cGlobal: the list actions,
' the export types, the document templates' prompts, and the attorneys and clerks under the
' names the screens use.
Namespace FENRIZA.Court.Business

    Partial Public Class cActions
        Inherits FENRIZABaseClassCollection(Of cAction)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cExportTypes
        Inherits FENRIZABaseClassCollection(Of cExportType)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cGlobal

        Public ReadOnly Property Actions As cActions
            Get
                Return GetGlobalCollection(Of cActions)()
            End Get
        End Property

        Public ReadOnly Property ExportTypes As cExportTypes
            Get
                Return GetGlobalCollection(Of cExportTypes)()
            End Get
        End Property

        Public ReadOnly Property DocumentTemplatePrompts As cDocumentTemplatePrompts
            Get
                Return GetGlobalCollection(Of cDocumentTemplatePrompts)()
            End Get
        End Property

        ''' <summary>The attorneys (the attorney parties).</summary>
        Public ReadOnly Property Attorneys As cPartyAttorneys
            Get
                Return PartyAttorneys
            End Get
        End Property

        ''' <summary>The clerks: the program's users.</summary>
        Public ReadOnly Property PartyClerks As cPartyUsers
            Get
                Return PartyUsers
            End Get
        End Property

    End Class

End Namespace
