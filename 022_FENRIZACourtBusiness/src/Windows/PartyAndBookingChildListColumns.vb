' Parent keys and file bytes of the child lists of PartyAndBookingChildLists.vb (in Schema/Court.sql).
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyTest
        ''' <summary>
        ''' Key of the party that owns this test. The getter and setter both reach the value by the
        ''' string "PartyID", and the attribute records the column's SQL type as int.
        ''' </summary>
        <DBColumn("int")>
        Public Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                ' The setter hands the new key to SetValue under the same field name the getter
                ' reads, so the two names must stay identical.
                SetValue("PartyID", value)
            End Set
        End Property
    End Class

    Partial Public Class cPartyPrescription
        ''' <summary>
        ''' The same party key, here for a prescription.
        ''' </summary>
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

    Partial Public Class cPartyEmployment
        ''' <summary>
        ''' The same party key, here for an employment record.
        ''' </summary>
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

    Partial Public Class cJailBookingParty
        ''' <summary>
        ''' Ties this party record to its jail booking. The booking's JailBookingPartys list is
        ''' declared on table tblJailBookingParty.
        ''' </summary>
        <DBColumn("int")>
        Public Property JailBookingID As Integer
            Get
                Return CIntFromObj(GetValue("JailBookingID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JailBookingID", value)
            End Set
        End Property
    End Class

    Partial Public Class cJailBookingPartyImage
        <DBColumn("int")>
        Public Property JailBookingID As Integer
            Get
                Return CIntFromObj(GetValue("JailBookingID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JailBookingID", value)
            End Set
        End Property

        ''' <summary>
        ''' The whole image file as bytes. The getter uses TryCast, so any stored value that is not
        ''' a Byte array comes back as Nothing instead of raising an InvalidCastException.
        ''' </summary>
        <DBColumn("varbinary")>
        Public Property ImageBlobBytes As Byte()
            Get
                Return TryCast(GetValue("ImageBlobBytes"), Byte())
            End Get
            Set(ByVal value As Byte())
                SetValue("ImageBlobBytes", value)
            End Set
        End Property
    End Class

    Partial Public Class cJailBookingDocument
        <DBColumn("int")>
        Public Property JailBookingID As Integer
            Get
                Return CIntFromObj(GetValue("JailBookingID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JailBookingID", value)
            End Set
        End Property

        ''' <summary>
        ''' The same byte property, for a booking's document. Any value that is not a Byte array
        ''' again comes back as Nothing.
        ''' </summary>
        <DBColumn("varbinary")>
        Public Property ImageBlobBytes As Byte()
            Get
                Return TryCast(GetValue("ImageBlobBytes"), Byte())
            End Get
            Set(ByVal value As Byte())
                SetValue("ImageBlobBytes", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseRedemptionHolderFee
        ''' <summary>
        ''' Holder fees and recordings (below) both carry CaseRedemptionID, the key of the
        ''' redemption they hang under.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseRedemptionID As Integer
            Get
                Return CIntFromObj(GetValue("CaseRedemptionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseRedemptionID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseRecording
        <DBColumn("int")>
        Public Property CaseRedemptionID As Integer
            Get
                Return CIntFromObj(GetValue("CaseRedemptionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseRedemptionID", value)
            End Set
        End Property
    End Class

End Namespace
