' Generated: the child collections (loaded by JailBookingID) and the referenced objects of cJailBooking.
Namespace FENRIZA.Court.Business

    Partial Public Class cJailBooking
        ''' <summary>The cJailBookings that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentJailBookings As cJailBookings
            Get
                Return TryCast(ParentCollection, cJailBookings)
            End Get
        End Property

    End Class

End Namespace
