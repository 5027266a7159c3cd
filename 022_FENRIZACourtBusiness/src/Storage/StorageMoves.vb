' Moving stored things on the storage screen's tree: items into a container, containers into a
' location or another container (a container stands in one place: its old links go).
Imports System.Windows.Forms
Namespace FENRIZA.Court.Business

    Partial Public Class cStorageContainer

        ''' <summary>Puts the items of the checked nodes into the container (stored).</summary>
        Public Sub AssignStorageItems(ByVal pNodes As List(Of TreeNode))
            For Each lItem As cStorageItem In pNodes.Select(Function(n) TryCast(n.Tag, cStorageItem)).Where(Function(i) i IsNot Nothing)
                lItem.StorageContainerID = StorageContainerID
                lItem.Save()
            Next
        End Sub

        ''' <summary>Puts the containers of the checked nodes into this container, in its location (stored).</summary>
        Public Sub AssignChildStorageContainers(ByVal pNodes As List(Of TreeNode))
            For Each lChild As cStorageContainer In pNodes.Select(Function(n) TryCast(n.Tag, cStorageContainer)).Where(Function(c) c IsNot Nothing AndAlso c.StorageContainerID <> StorageContainerID)
                _DB.ExecuteNonQuery(Command(_DB, "DELETE FROM tblChildContainer WHERE SubContainerID = @ID", "@ID", lChild.StorageContainerID))
                _DB.ExecuteNonQuery(Command(_DB, "INSERT INTO tblChildContainer (StorageContainerID, SubContainerID) VALUES (@Parent, @ID)", "@Parent", StorageContainerID, "@ID", lChild.StorageContainerID))
                lChild.StorageLocationID = StorageLocationID
                lChild.Save()
            Next
        End Sub

    End Class

    Partial Public Class cStorageLocation

        ''' <summary>Puts the containers of the checked nodes straight into the location, out of any container (stored).</summary>
        Public Sub AssignChildStorageContainers(ByVal pNodes As List(Of TreeNode))
            For Each lChild As cStorageContainer In pNodes.Select(Function(n) TryCast(n.Tag, cStorageContainer)).Where(Function(c) c IsNot Nothing)
                _DB.ExecuteNonQuery(Command(_DB, "DELETE FROM tblChildContainer WHERE SubContainerID = @ID", "@ID", lChild.StorageContainerID))
                lChild.StorageLocationID = StorageLocationID
                lChild.Save()
            Next
        End Sub

    End Class

End Namespace
