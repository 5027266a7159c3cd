Namespace FENRIZA.Court.Business

    ' The fields that the storage detail panel (ucStorageDetail) shows of a location and an item.
    Partial Public Class cStorageLocation
        <DBColumn("nvarchar")>
        Public Property Contact As String
            Get
                Return CStrFromObj(GetValue("Contact"))
            End Get
            Set(ByVal value As String)
                SetValue("Contact", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Phone As String
            Get
                Return CStrFromObj(GetValue("Phone"))
            End Get
            Set(ByVal value As String)
                SetValue("Phone", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AvailableOnWeb As Boolean
            Get
                Return CBoolFromObj(GetValue("AvailableOnWeb"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AvailableOnWeb", value)
            End Set
        End Property
    End Class

    Partial Public Class cStorageItem
        <DBColumn("nvarchar")>
        Public Property VolumeNumber As String
            Get
                Return CStrFromObj(GetValue("VolumeNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("VolumeNumber", value)
            End Set
        End Property

        ''' <summary>The number of items in the group.</summary>
        Public ReadOnly Property MemberCount As Integer
            Get
                Return StorageItemGroups.Count
            End Get
        End Property
    End Class

    Partial Public Class cStorageItems
        ''' <summary>The item of that ID (StorageItemID), as the item management screen reads the items of a case; Nothing if there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pStorageItemID As Integer) As cStorageItem
            Get
                Return GetByID(pStorageItemID)
            End Get
        End Property
    End Class

End Namespace
