' Generated layer of the court's business objects: the columns of tblCaseChargeSentenceStatus as properties.
' The business rules of cCaseChargeSentenceStatus, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseChargeSentenceStatus")>
    Public Class cBaseCaseChargeSentenceStatus
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Database to the base first; GlobalClass is replaced only when pGlobals is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID.
        ''' </summary>
        Public Property CaseChargeSentenceStatusID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceStatusType As String
            Get
                Return CStrFromObj(GetValue("SentenceStatusType"))
            End Get
            Set(ByVal value As String)
                SetValue("SentenceStatusType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CaseNumber As String
            Get
                ' CaseNumber is kept as text beside the integer CaseID. Nothing here keeps the two
                ' consistent with each other.
                Return CStrFromObj(GetValue("CaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseNumber", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                ' Integer column, stored as given; 0 stays 0.
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property TargetCaseChargeID As Integer
            Get
                ' TargetCaseChargeID and CaseChargeID below are separate columns: setting one does
                ' not change the other.
                Return CIntFromObj(GetValue("TargetCaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TargetCaseChargeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ChargeCount As Integer
            Get
                ' Stored exactly as assigned; this value is not counted from any charges here.
                Return CIntFromObj(GetValue("ChargeCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ChargeCount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceStatus As String
            Get
                Return CStrFromObj(GetValue("SentenceStatus"))
            End Get
            Set(ByVal value As String)
                ' SentenceStatus and SentenceStatusType are separate string columns, written
                ' independently.
                SetValue("SentenceStatus", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseChargeID As Integer
            Get
                ' Second charge link, independent of TargetCaseChargeID.
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseChargeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseChargeSentenceStatus
        Inherits cBaseCaseChargeSentenceStatus

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseChargeSentenceStatuses
        Inherits FENRIZABaseClassCollection(Of cCaseChargeSentenceStatus)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Assigns _DB directly and, when given, the Shared GlobalClass, which changes the
            ' globals for every item, not only this collection's.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes only the parent item to FENRIZABaseClassCollection.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
