' The progress callbacks that long business jobs report through, and the contract of records
' that have scanned documents.
Namespace FENRIZA.Court.Business

    Public Delegate Sub StartProgress(ByVal pMessage As String, ByVal pMaxValue As Integer, ByVal pMinValue As Integer)
    Public Delegate Sub Increment(ByVal pAmount As Integer)
    Public Delegate Sub ChangeMessage(ByVal pMessage As String)

    ''' <summary>A record that documents are filed under (by its table and ID).</summary>
    Public Interface IImageClass
        ReadOnly Property Documents As cDocuments
        ReadOnly Property Documents(Optional ByVal pGroup As Integer = DocumentTypeGroup.None, Optional ByVal boundType As OnDemandServiceTypeEnum = OnDemandServiceTypeEnum.Default) As cDocuments
        Property DocumentCount As Integer
        ReadOnly Property ClassID As Integer
        ''' <summary>The text the image screens (frmImageControl's list) show the record by.</summary>
        ReadOnly Property DisplayText As String
        Function ClassGetTableName() As String
    End Interface

    Partial Public Class cDocument

        ''' <summary>The record the document is filed under, when it was loaded through that record.</summary>
        Public ReadOnly Property ImageParent As IImageClass
            Get
                Return If(ParentCollection Is Nothing, Nothing, TryCast(ParentCollection.ParentItem, IImageClass))
            End Get
        End Property

    End Class

End Namespace
