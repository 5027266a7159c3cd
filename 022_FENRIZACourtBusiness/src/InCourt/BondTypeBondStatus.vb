' Which bond actions a bond may take: by its type's current status (tblBondTypeBondStatus), the
' actions and undoings that status allows (tblBondStatusBondAction), for the bond screens.
Imports System.Data.Common
Namespace FENRIZA.Court.Business

    ''' <summary>A status that bonds of a type may have.</summary>
    <FENRIZATableInfo("tblBondTypeBondStatus")>
    Public Class cBondTypeBondStatus
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' GlobalClass is read through the type name elsewhere in this class family, so passing
        ''' pGlobals sets it for every item, not just this one; passing Nothing leaves the current
        ''' value in place.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This is another name for the base ID, so setting either one changes both.
        ''' </summary>
        Public Property BondTypeBondStatusID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <FENRIZA.SharedRemoting.Attributes.DBColumn("int")>
        Public Property BondTypeID As Integer
            Get
                Return CIntFromObj(GetValue("BondTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BondTypeID", value)
            End Set
        End Property

        <FENRIZA.SharedRemoting.Attributes.DBColumn("int")>
        Public Property BondStatusID As Integer
            Get
                Return CIntFromObj(GetValue("BondStatusID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BondStatusID", value)
            End Set
        End Property

        ''' <summary>The actions (and undoings) this status allows, from the global list.</summary>
        Public ReadOnly Property BondStatusBondActions As List(Of cBondStatusBondAction)
            Get
                ' Without a cGlobal in GlobalClass, this returns an empty list rather than
                ' Nothing, so callers can enumerate it without a check.
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                If lGlobals Is Nothing Then Return New List(Of cBondStatusBondAction)
                ' Each read filters the global list again and builds a new List. Adding to or
                ' removing from that list leaves the global list unchanged, though its items are
                ' the same objects. For example, ID 7 keeps only the actions whose
                ' BondTypeBondStatusID is 7.
                Return lGlobals.BondStatusBondActions.Where(Function(a) a.BondTypeBondStatusID = ID).ToList
            End Get
        End Property
    End Class

    Partial Public Class cBondTypeBondStatuses
        Inherits FENRIZABaseClassCollection(Of cBondTypeBondStatus)
    End Class

    Partial Public Class cCaseBond
        ''' <summary>The bond type's entry for the bond's current status; Nothing when the type has none.</summary>
        Public ReadOnly Property CurrentBondTypeBondStatus As cBondTypeBondStatus
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                If lGlobals Is Nothing Then Return Nothing
                ' Both the bond type and the current status must match; for type 3 and status 5,
                ' only entries with BondTypeID 3 and BondStatusID 5 qualify. If there are
                ' duplicates, the collection's order decides which one is returned.
                Return lGlobals.BondTypeBondStatuses.FirstOrDefault(Function(s) s.BondTypeID = BondTypeID AndAlso s.BondStatusID = CurrentBondStatusID)
            End Get
        End Property
    End Class

    Partial Public Class cBondAction
        ''' <summary>The code by which the action is undone.</summary>
        <FENRIZA.SharedRemoting.Attributes.DBColumn("nvarchar")>
        Public Property UndoBondAction As String
            Get
                Return CStrFromObj(GetValue("UndoBondAction"))
            End Get
            Set(ByVal value As String)
                SetValue("UndoBondAction", value)
            End Set
        End Property
    End Class

    Partial Public Class cBondActions
        Public Function GetByUndoBondAction(ByVal pValue As String) As cBondAction
            ' Both sides are trimmed and compared without regard to case, and Nothing counts as an
            ' empty string. So " void " matches "VOID", and a Nothing pValue matches the first
            ' action whose code is blank.
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.UndoBondAction, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The bond actions of those IDs, loaded anew.</summary>
        Public Function GetByIDList(ByVal pIDs As List(Of Integer)) As cBondActions
            Dim lResult As New cBondActions(_DB, TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal))
            ' An empty or missing list returns the empty collection without querying the database.
            If pIDs Is Nothing OrElse pIDs.Count = 0 Then Return lResult
            Dim lParams As New List(Of DbParameter)
            For i As Integer = 0 To pIDs.Count - 1
                ' Each ID gets its own parameter, @ID0, @ID1 and so on, so only parameter names
                ' enter the SQL text; IDs {4, 9} give "IN (@ID0, @ID1)".
                lParams.Add(_DB.Param("@ID" & i, pIDs(i)))
            Next
            ' A repeated ID adds another parameter, but each matching row is still returned once.
            ' Rows come back in the database's order, not the order of pIDs.
            lResult.LoadBySQL("SELECT * FROM tblBondAction WHERE BondActionID IN (" & String.Join(", ", lParams.Select(Function(p) p.ParameterName)) & ")", lParams.ToArray)
            Return lResult
        End Function
    End Class

    Partial Public Class cGlobal
        Public ReadOnly Property BondTypeBondStatuses As cBondTypeBondStatuses
            Get
                Return GetGlobalCollection(Of cBondTypeBondStatuses)()
            End Get
        End Property
    End Class

End Namespace
