''' <summary>
''' Checks the keyed collection, whose items are numbered from 1. Add returns False for a key
''' already taken in any letter case. Before places an item at a position and After places it behind
''' another item's key. An empty key adds an item that Contains never finds, and removing item 1
''' moves the rest up. The zero-based variant numbers from 0 and shifts the same way.
''' </summary>
Public Class CollectionTests
    <Fact>
    Public Sub KeysOrderAndOneBasedIndexes()
        Dim c As New clsCollection(Of String)
        Assert.True(c.Add("b", "KB"))
        Assert.True(c.Add("c", "KC"))
        Assert.True(c.Add("a", "KA", Before:=1))
        Assert.True(c.Add("a2", "", After:="KA"))
        Assert.False(c.Add("dup", "kb"))               ' keys ignore case and must be unique
        Assert.Equal({"a", "a2", "b", "c"}, c.ToArray)
        Assert.Equal("a", c(1))
        Assert.Equal("c", c("KC"))
        Assert.Equal("b", c.ByKey("kb"))
        Assert.True(c.Contains("KA"))
        Assert.False(c.Contains(""))
        c.Remove(1)
        Assert.Equal("a2", c(1))
        Assert.Equal(3, c.Count)
    End Sub

    <Fact>
    Public Sub ZeroBasedCollectionCountsFromZero()
        Dim c As New clsCollectionZB(Of Integer)
        c.Add(10)
        c.Add(20)
        Assert.Equal(10, c(0))
        Assert.Equal(20, c(1))
        c.Remove(0)
        Assert.Equal(20, c(0))
    End Sub
End Class
