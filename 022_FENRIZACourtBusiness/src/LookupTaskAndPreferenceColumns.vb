' Columns and small members that 010's new-case, scan batch, court type selection and task
' screens read of the lookup, docket code, field default, task and preference classes.
Namespace FENRIZA.Court.Business

    Partial Public Class cLookup
        ''' <summary>A second and third code of the lookup (the appearance reason's code is Item2Code).</summary>
        <DBColumn("nvarchar")>
        Public Property Item2Code As String
            Get
                Return CStrFromObj(GetValue("Item2Code"))
            End Get
            Set(ByVal value As String)
                SetValue("Item2Code", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Item3Code As String
            Get
                Return CStrFromObj(GetValue("Item3Code"))
            End Get
            Set(ByVal value As String)
                SetValue("Item3Code", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseTask
        <DBColumn("bit")>
        Public Property Waived As Boolean
            Get
                Return CBoolFromObj(GetValue("Waived"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Waived", value)
            End Set
        End Property
    End Class

    Partial Public Class cDocketCode
        ''' <summary>The docket code table's columns, as a query's select list.</summary>
        Public Function GetCSVListofDBFields() As String
            Return New cDocketCodes().GetCSVListofDBFields
        End Function
    End Class

    Partial Public Class cFieldDefault
        ''' <summary>The field default table's columns, as a query's select list.</summary>
        Public Function GetCSVListofDBFields() As String
            Return New cFieldDefaults().GetCSVListofDBFields
        End Function
    End Class

    Partial Public Class cUserPreferences
        ''' <summary>The new-case screen's choice of one case per charge.</summary>
        Public Property NewCaseSeparateCasePerCharge As Boolean
            Get
                Return GetFlag("NewCaseSeparateCasePerCharge")
            End Get
            Set(ByVal value As Boolean)
                SetFlag("NewCaseSeparateCasePerCharge", value)
            End Set
        End Property
    End Class

    Partial Public Class cBreach
        ''' <summary>The party (a foreclosure attorney) whose breach statement it is.</summary>
        <DBColumn("int")>
        Public Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseCompliances
        ''' <summary>A new compliance of the case that is not in the list yet (it is stored on its own).</summary>
        Public Function CreateNewNoAdd() As cCaseCompliance
            Return New cCaseCompliance(_DB) With {.CaseID = If(ParentItem Is Nothing, 0, ParentItem.ID)}
        End Function
    End Class

End Namespace
