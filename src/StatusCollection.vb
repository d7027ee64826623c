''' <summary>
''' Keeps the StatusItem entries of one StatusList and ties each entry to it: Add points the item's
''' Parent at the owning list, Remove gives the item a new StatusList of its own, and each change
''' asks the owner to redraw. The owner is fixed by the Friend constructor, so only code in the same
''' assembly creates collections.
''' </summary>
Public Class StatusCollection
    Inherits CollectionBase

    Dim Parent As StatusList

    Friend Sub New(ByVal Parent As StatusList)
        Me.Parent = Parent
    End Sub

    Public Function IndexOf(ByVal Item As StatusItem) As Short
        Return List.IndexOf(Item)
    End Function

    Default ReadOnly Property Item(ByVal Index As Integer) As StatusItem
        Get
            Return CType(List.Item(Index), StatusItem)
        End Get
    End Property

    Public Function Contains(ByVal item As StatusItem) As Boolean
        Return List.Contains(item)
    End Function
    Public Function Add(ByVal item As StatusItem) As Integer
        Dim idx As Integer = List.Add(item)
        item.Parent = Parent
        Parent.DrawItems()
        Return idx
    End Function
    Public Sub Remove(ByVal item As StatusItem)
        List.Remove(item)
        ' Like a new item, a removed one gets its own list, so its setters still have one to draw on.
        item.Parent = New StatusList
        Parent.DrawItems()
    End Sub

    ''' <summary>
    ''' Runs after any insert through the underlying list, so the owner also repaints via
    ''' Invalidate, not only DrawItems.
    ''' </summary>
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        MyBase.OnInsertComplete(index, value)
        Parent.DrawItems()
        Parent.Invalidate()
    End Sub

End Class
