''' <summary>
''' Shows the audit history of an item and of its child records (ucAuditDetail).
''' </summary>
Public Class frmViewAuditTree

    ''' <summary>The item whose audit is shown; set before the form is shown.</summary>
    Public Property ParentObject As FENRIZA.SharedRemoting.FENRIZABaseClassItem
        Get
            Return ucAudit.ParentObject
        End Get
        Set(ByVal value As FENRIZA.SharedRemoting.FENRIZABaseClassItem)
            ucAudit.ParentObject = value
        End Set
    End Property

End Class
