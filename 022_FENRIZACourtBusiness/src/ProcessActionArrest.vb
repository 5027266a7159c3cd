' The arrest made on a case's process action, as the process action screens (010:
' ucCaseProcessAction, ucCaseProcessActionManualSave) bind it, and the end of its effect.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseProcessAction

        ''' <summary>
        ''' The getter and the setter share the key "ArrestCaseNumber"; changing it in only one
        ''' accessor would make the property read a field it never writes.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property ArrestCaseNumber As String
            Get
                Return CStrFromObj(GetValue("ArrestCaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("ArrestCaseNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ArrestReason As String
            Get
                Return CStrFromObj(GetValue("ArrestReason"))
            End Get
            Set(ByVal value As String)
                SetValue("ArrestReason", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property BookingNumber As String
            Get
                Return CStrFromObj(GetValue("BookingNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("BookingNumber", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ArrestDate As Date
            Get
                Return CDateFromObj(GetValue("ArrestDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the value of a Date never set, is stored as Nothing rather than
                ' as a date, so assigning Date.MinValue clears the arrest date instead of storing
                ' that year-one value.
                SetValue("ArrestDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property EndEffectiveDate As Date
            Get
                Return CDateFromObj(GetValue("EndEffectiveDate"))
            End Get
            Set(ByVal value As Date)
                ' As with ArrestDate, assigning Date.MinValue clears the end of the arrest's
                ' effect, so the field is left without a value.
                SetValue("EndEffectiveDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

End Namespace
