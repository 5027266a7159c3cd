' Generated: the child collections (loaded by FeeStatuteChangeScheduleID) and the referenced objects of cFeeStatuteChangeSchedule.
Namespace FENRIZA.Court.Business

    Partial Public Class cFeeStatuteChangeSchedule
        ''' <summary>The cFeeStatuteChangeSchedules that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentFeeStatuteChangeSchedules As cFeeStatuteChangeSchedules
            Get
                Return TryCast(ParentCollection, cFeeStatuteChangeSchedules)
            End Get
        End Property

    End Class

End Namespace
