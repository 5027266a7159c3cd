' Generated: the child collections (loaded by SettingID) and the referenced objects of cSetting.
Namespace FENRIZA.Court.Business

    Partial Public Class cSetting
        ''' <summary>The cSettingItems that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentSettingItems As cSettingItems
            Get
                Return TryCast(ParentCollection, cSettingItems)
            End Get
        End Property

    End Class

End Namespace
