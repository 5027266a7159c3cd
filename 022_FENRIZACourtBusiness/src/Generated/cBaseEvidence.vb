' Generated layer of the court's business objects: the columns of tblEvidence as properties.
' The business rules of cEvidence, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblEvidence")>
    Public Class cBaseEvidence
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property EvidenceID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ' The setter returns early when the value equals the current ID, so reassigning
                ' the same ID neither writes it nor raises EvidenceIDChanged. For example, setting
                ' 42 when EvidenceID is already 42 does nothing.
                If value = EvidenceID Then Exit Property
                ID = value
                ' The event is raised only after ID has been updated, so handlers reading
                ' EvidenceID see the new value.
                RaiseEvent EvidenceIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property EvidenceTypeID As Integer
            Get
                Return CIntFromObj(GetValue("EvidenceTypeID"))
            End Get
            Set(ByVal value As Integer)
                ' The comparison uses the getter, which goes through CIntFromObj, so the new value
                ' is checked against the converted stored value. Only a differing value is written
                ' and then announced with EvidenceTypeIDChanged.
                If value = EvidenceTypeID Then Exit Property
                SetValue("EvidenceTypeID", value)
                RaiseEvent EvidenceTypeIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ReleaseDate As Date
            Get
                Return CDateFromObj(GetValue("ReleaseDate"))
            End Get
            Set(ByVal value As Date)
                ' ReleaseDate, RetentionDate and PurgeID raise no change events. They write
                ' straight through, and a Date.MinValue date is stored as Nothing.
                SetValue("ReleaseDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property RetentionDate As Date
            Get
                Return CDateFromObj(GetValue("RetentionDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("RetentionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PurgeID As Integer
            Get
                Return CIntFromObj(GetValue("PurgeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PurgeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cEvidence
        Inherits cBaseEvidence

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cEvidences
        Inherits FENRIZABaseClassCollection(Of cEvidence)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is set after the base collection's parameterless constructor; the globals change
            ' only for a non-Nothing pGlobals.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' The parent item goes to the base collection; no database handle or globals are set
            ' on this path.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
