' E-filed entries' file types, evidence types by code or description, and a case's jail bookings
' with their charges' statutes, for the main program's (010) screens; columns in Schema/Court.sql.
Namespace FENRIZA.Court.Business

    Partial Public Class cEfileDocument
        <DBColumn("nvarchar")>
        Public Property FileType As String
            Get
                Return CStrFromObj(GetValue("FileType"))
            End Get
            Set(ByVal value As String)
                SetValue("FileType", value)
            End Set
        End Property
    End Class

    Partial Public Class cEvidenceType
        <DBColumn("nvarchar")>
        Public Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property
    End Class

    Partial Public Class cJailBookingCharge
        <DBColumn("nvarchar")>
        Public Property Statute As String
            Get
                Return CStrFromObj(GetValue("Statute"))
            End Get
            Set(ByVal value As String)
                SetValue("Statute", value)
            End Set
        End Property
    End Class

    Partial Public Class cEfileDocument
        ''' <summary>Whether the entry's PDF pages are to be turned into TIFF pages: a PDF entry where documents are not kept as PDF/A.</summary>
        Public ReadOnly Property ShouldConvertPDFs As Boolean
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return String.Equals(If(FileType, "").Trim, "application/pdf", StringComparison.OrdinalIgnoreCase) AndAlso Not (lGlobals IsNot Nothing AndAlso lGlobals.Settings.StoreDocumentsAsPdfA)
            End Get
        End Property
    End Class

    Partial Public Class cEvidenceTypes
        Public Function GetByDescription(ByVal pDescription As String) As cEvidenceType
            Return Me.FirstOrDefault(Function(t) String.Equals(If(t.Description, "").Trim, If(pDescription, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function GetByCode(ByVal pCode As String) As cEvidenceType
            Return Me.FirstOrDefault(Function(t) String.Equals(If(t.Code, "").Trim, If(pCode, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cJailBookings
        ''' <summary>Loads the bookings of the case: those of the booking numbers of the case and of its charges.</summary>
        Public Sub LoadByCaseID(ByVal pCaseID As Integer)
            Dim lDB As FENRIZADataBase = DB(_DB)
            LoadBySQL("SELECT * FROM tblJailBooking WHERE BookingNumber IN (SELECT BookingNumber FROM tblCase WHERE CaseID = @CaseID UNION SELECT BookingNumber FROM tblCaseCharge WHERE CaseID = @CaseID) ORDER BY JailBookingID", lDB.Param("@CaseID", pCaseID))
        End Sub
    End Class

End Namespace
