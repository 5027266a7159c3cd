' A fee disbursement's GL account, which the case fee disbursements made from it take (the admin
' screen's fee validation shows its account number).
Namespace FENRIZA.Court.Business

    Partial Public Class cFeeDisbursement
        <DBColumn("int")>
        Public Property MasterGLID As Integer
            Get
                Return CIntFromObj(GetValue("MasterGLID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MasterGLID", value)
            End Set
        End Property
    End Class

End Namespace
