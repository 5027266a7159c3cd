' FENRIZALib: how a FENRIZAFilterValue compares.
' The files name the plain equality under many spellings; they all stand for cEquals.
Namespace FENRIZALib

    ''' <summary>
    ''' The comparisons that the grids' filter operators share keep the grid's numbers (Equals 0, Like 6,
    ''' Contains 14), since the lookups hand a column's comparison to the grid's filter by value.
    ''' </summary>
    Public Enum ComparisonTypes
        cEquals = 0
        ''' <summary>No comparison: every value passes.</summary>
        ctNone = 100
        ''' <summary>Equal, with case always counted.</summary>
        EqualsExact = 101
        ''' <summary>The value holds the filter text.</summary>
        Contains = 14
        ''' <summary>The value fits the filter pattern (* and ? as in Visual Basic's Like).</summary>
        [Like] = 6
        Equal = cEquals
        EqualTo = cEquals
        eEquals = cEquals
        fenrizaEqualTo = cEquals
        fenrizaEquals = cEquals
        cConditionEqual = cEquals
        ctEQ = cEquals
        ctEqualTo = cEquals
        ctEquals = cEquals
        cteEQUAL = cEquals
        cteEQUAL_TO = cEquals
        ctCompareEX = cEquals
        ctInteger = cEquals
        AND_ = cEquals
        [Equals] = cEquals
    End Enum

End Namespace
