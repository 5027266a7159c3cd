' Statute, task type and case columns that the main program's (010) screens read (in Schema/Court.sql).
Namespace FENRIZA.Court.Business

    Partial Public Class cStatute
        ''' <summary>
        ''' Each property here reads and writes its column through GetValue and SetValue by a name
        ''' string. That string must match the table's column, and the DBColumn attribute gives the
        ''' column's SQL type.
        ''' </summary>
        <DBColumn("bit")>
        Public Property WeaponsRelated As Boolean
            Get
                Return CBoolFromObj(GetValue("WeaponsRelated"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("WeaponsRelated", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property DrugRelated As Boolean
            Get
                Return CBoolFromObj(GetValue("DrugRelated"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DrugRelated", value)
            End Set
        End Property

        ''' <summary>
        ''' The text goes through CStrFromObj, so the getter always returns the result of that
        ''' conversion rather than the raw stored object.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property StatuteLongDescription As String
            Get
                Return CStrFromObj(GetValue("StatuteLongDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("StatuteLongDescription", value)
            End Set
        End Property
    End Class

    Partial Public Class cTaskType
        <DBColumn("nvarchar")>
        Public Property TaskTypeDescription As String
            Get
                Return CStrFromObj(GetValue("TaskTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("TaskTypeDescription", value)
            End Set
        End Property
    End Class

    Partial Public Class cCase
        ''' <summary>
        ''' OfficerID is read through CIntFromObj, so the getter returns whatever integer that
        ''' conversion gives for the stored value.
        ''' </summary>
        <DBColumn("int")>
        Public Property OfficerID As Integer
            Get
                Return CIntFromObj(GetValue("OfficerID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("OfficerID", value)
            End Set
        End Property
    End Class

End Namespace
