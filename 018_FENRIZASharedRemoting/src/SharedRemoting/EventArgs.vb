' FENRIZA.SharedRemoting: the arguments of the
' business objects' change events.
Namespace FENRIZA.SharedRemoting

    ''' <summary>
    ''' The collection passes this same instance unchanged to BaseItemChanged and to
    ''' ParentItem.OnChildChanged.
    ''' </summary>
    Public Class BaseItemChangedEventArgs
        Inherits EventArgs
        Public Property Item As FENRIZABaseClassItem
        Public Property PropertyName As String
        Public Sub New(ByVal pItem As FENRIZABaseClassItem, ByVal pPropertyName As String)
            Item = pItem
            PropertyName = pPropertyName
        End Sub
    End Class

    Public Class ItemAddedEventArgs
        Inherits EventArgs
        Public Property ItemAdded As FENRIZABaseClassItem
        ''' <summary>Whether lists showing the collection rebuild themselves.</summary>
        Public Property AutoRepopulate As Boolean = True
        Public Sub New(ByVal pItem As FENRIZABaseClassItem)
            ItemAdded = pItem
        End Sub
    End Class

    Public Class ItemRemovedEventArgs
        Inherits EventArgs
        Public Property ItemRemoved As FENRIZABaseClassItem
        ''' <summary>
        ''' One instance goes first to ItemRemoved handlers and then to ParentItem.OnChildRemoved,
        ''' so later receivers see any value an earlier handler set.
        ''' </summary>
        Public Property AutoRepopulate As Boolean = True
        Public Sub New(ByVal pItem As FENRIZABaseClassItem)
            ItemRemoved = pItem
        End Sub
    End Class

End Namespace
