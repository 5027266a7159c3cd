' Generated: the child collections (loaded by CaseDocketID) and the referenced objects of cCaseDocket.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseDocket
        Implements IImageClass

        Private _DocumentCount As Integer?

        ''' <summary>
        ''' The docket's page count: as last set (callers keep it as they add pages), else counted;
        ''' a negative count is unknown, and the pages are counted again.
        ''' </summary>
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
                Return ToString()
            End Get
        End Property

        Public Function ClassGetTableName() As String Implements IImageClass.ClassGetTableName
            Return GetTableName()
        End Function

        Private _CaseNotes As cCaseNotes

        <ForeignKeyTable("tblCaseNote")>
        Public ReadOnly Property CaseNotes As cCaseNotes
            Get
                Return ChildList(_CaseNotes, Me)
            End Get
        End Property

        Private _CasePetitionCaseDockets As cCasePetitionCaseDockets

        <ForeignKeyTable("tblCasePetitionCaseDocket")>
        Public ReadOnly Property CasePetitionCaseDockets As cCasePetitionCaseDockets
            Get
                Return ChildList(_CasePetitionCaseDockets, Me)
            End Get
        End Property

        ''' <summary>The code of the cDocketCode of DocketCodeID; "" when there is none.</summary>
        Public ReadOnly Property DocketCode As String
            Get
                Return If(DocketCodeObject Is Nothing, "", DocketCodeObject.DocketCode)
            End Get
        End Property

        ''' <summary>The cDocketCode of DocketCodeID, from the global list.</summary>
        Public Property DocketCodeObject As cDocketCode
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return If(lGlobals Is Nothing, Nothing, lGlobals.DocketCodes.GetByID(DocketCodeID))
            End Get
            Set(ByVal value As cDocketCode)
                DocketCodeID = If(value Is Nothing, 0, value.DocketCodeID)
            End Set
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

        ''' <summary>The cCaseDockets that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseDockets As cCaseDockets
            Get
                Return TryCast(ParentCollection, cCaseDockets)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
