' Generated: the child collections (loaded by CheckID) and the referenced objects of cCheck.
Namespace FENRIZA.Court.Business

    Partial Public Class cCheck
        Implements IImageClass

        Private _DocumentCount As Integer?

        ''' <summary>The page count: as last set (callers keep it as they add pages), else counted; a negative count is counted again.</summary>
        Public Property DocumentCount As Integer Implements IImageClass.DocumentCount
            Get
                Return If(_DocumentCount, Documents.Count)
            End Get
            Set(ByVal value As Integer)
                _DocumentCount = If(value < 0, New Integer?, value)
                OnValueChanged("DocumentCount", "DocumentCount")
            End Set
        End Property

        Public ReadOnly Property ClassID As Integer Implements IImageClass.ClassID
            Get
                Return ID
            End Get
        End Property

        ''' <summary>The text the image screens list the record by.</summary>
        Public ReadOnly Property DisplayText As String Implements IImageClass.DisplayText
            Get
                Return CheckNumber
            End Get
        End Property

        Public Function ClassGetTableName() As String Implements IImageClass.ClassGetTableName
            Return GetTableName()
        End Function

        ''' <summary>The cCheckAccount of CheckAccountID, from the global list.</summary>
        Public ReadOnly Property CheckAccount As cCheckAccount
            Get
                Return CType(GlobalClass, cGlobal).CheckAccounts.GetByID(CheckAccountID)
            End Get
        End Property

        Private _CheckDetails As cCheckDetails

        <ForeignKeyTable("tblCheckDetail")>
        Public ReadOnly Property CheckDetails As cCheckDetails
            Get
                Return ChildList(_CheckDetails, Me)
            End Get
        End Property

        Private _Documents As cDocuments

        <ForeignKeyTable("tblDocument")>
        Public ReadOnly Property Documents As cDocuments Implements IImageClass.Documents
            Get
                If _Documents Is Nothing Then
                    _Documents = New cDocuments(Me)
                    If Not IsNew Then _Documents.LoadBySourceTableIDSourceTableName(ID, GetTableName())
                End If
                Return _Documents
            End Get
        End Property

        ''' <summary>The cChecks that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentChecks As cChecks
            Get
                Return TryCast(ParentCollection, cChecks)
            End Get
        End Property

    End Class

End Namespace
