' A column of the case that the case screen's header (010's ucCaseGeneralHeader) binds.

Namespace FENRIZA.Court.Business

    Partial Public Class cCase

        ''' <summary>Where the defendant is held (a CustodyLocation lookup code).</summary>
        <DBColumn("nvarchar")>
        Public Property CustodyLocationCode As String
            Get
                Return CStrFromObj(GetValue("CustodyLocationCode"))
            End Get
            Set(ByVal value As String)
                SetValue("CustodyLocationCode", value)
            End Set
        End Property

    End Class

End Namespace
