' The image screens of the main program (010) walk up from a record with images to its case
' (frmImageControl): a docket entry, a note and a citation name the record above them.
Namespace FENRIZA.Court.Business

    ''' <summary>A record with images that belongs to a record above it (up to its case).</summary>
    Public Interface IImageParent
        ReadOnly Property ImageParent As FENRIZABaseClassItem
    End Interface

    Partial Public Class cCaseDocket
        Implements IImageParent

        Private ReadOnly Property ImageParentOfDocket As FENRIZABaseClassItem Implements IImageParent.ImageParent
            Get
                Return ParentCase
            End Get
        End Property
    End Class

    Partial Public Class cCaseNote
        Implements IImageParent

        Private ReadOnly Property ImageParentOfNote As FENRIZABaseClassItem Implements IImageParent.ImageParent
            Get
                Return ParentCase
            End Get
        End Property
    End Class

    Partial Public Class cCitation
        Implements IImageParent

        Private ReadOnly Property ImageParentOfCitation As FENRIZABaseClassItem Implements IImageParent.ImageParent
            Get
                Return ParentCase
            End Get
        End Property
    End Class

    ''' <summary>A query that the database refused to run (its SQL failed).</summary>
    Public Class QueryFailedException
        Inherits Exception

        Public Sub New(ByVal pMessage As String, Optional ByVal pInner As Exception = Nothing)
            MyBase.New(pMessage, pInner)
        End Sub
    End Class

End Namespace
