' The court's globals as the fee recalculation screen (010) hands them to a fee list.
Namespace FENRIZA.Court.Interfaces

    Public Interface IGlobals
    End Interface

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cGlobal
        Implements Interfaces.IGlobals
    End Class

End Namespace
