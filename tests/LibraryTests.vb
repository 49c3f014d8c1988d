Imports System.Xml
Imports Belsara.BaseCollections
Imports Belsara.UserControlObjects
Imports Xunit

' 物件・設定ファイルとフォームを共有するので、テストは一つずつ実行する
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' This class closes the self-referencing generic base: the collection is typed over itself and
''' over the item type that refers back to it.
''' </summary>
Public Class NodeTree
    Inherits NodeCountKeyCollectionBase(Of NodeTree, NodeCountKeyObjectItem(Of NodeTree))
End Class

Public Class BaseCollectionsTests
    <Fact>
    Public Sub NodeItemKeepsItsParentThroughXml()
        Dim tree As New NodeTree()
        ' The cast picks the Add overload that takes an item as the parent. Nothing is passed as
        ' the parent of the top node.
        Dim parent = tree.Add(CType(Nothing, NodeCountKeyObjectItem(Of NodeTree)), "親")
        Dim child = tree.Add(parent, "子")
        Dim doc As New XmlDocument()
        Dim el = doc.CreateElement("Item")
        child.AppendXml(el)
        ' This item belongs to no tree, so its parent key and text can come only from the XML
        ' written by the child.
        Dim restored As New NodeCountKeyObjectItem(Of NodeTree)(Nothing, 0)
        restored.LoadXml(el)
        Assert.Equal(parent.Key, restored.ParentItemKey)
        Assert.Equal("子", restored.Text)
        ' If the parent's key were 0, the equality check above would pass even when no key was
        ' loaded.
        Assert.NotEqual(0, restored.ParentItemKey)
    End Sub
End Class

Public Class GroupCheckBoxTests
    <Fact>
    Public Sub ExclusiveChecksOneAndRaisesOncePerChange()
        Dim group As New GroupCheckBox() With {.Exclusive = True}
        Dim a = group.AddItem("A", 1)
        Dim b = group.AddItem("B", 2)
        Dim raised As New List(Of CheckBox)
        ' The handler records each event's item, so the list shows how many events fired and in
        ' what order.
        AddHandler group.CheckedChanged, Sub(s, e) raised.Add(e.Item)
        a.Checked = True
        b.Checked = True
        Assert.False(a.Checked)
        Assert.Same(b, group.CheckedItem())
        ' Exactly two events are expected: checking b unchecks a without adding a third entry.
        Assert.Equal({a, b}, raised.ToArray())
    End Sub

    <Fact>
    Public Sub FindItemByTagComparesByIdentityOrByValue()
        Dim group As New GroupCheckBox()
        Dim key As Object = "k"
        Dim item = group.AddItem("A", key)
        Assert.Same(item, group.FindItemByTag(key))
        ' New String gives a separate instance equal in value to "k". The default lookup compares
        ' by reference, so it finds nothing.
        Assert.Null(group.FindItemByTag(New String("k"c, 1)))
        ' With the extra True argument the tag is compared by value, and the same item is found.
        Assert.Same(item, group.FindItemByTag(New String("k"c, 1), True))
    End Sub
End Class

Public Class ElTabelleToolsTests
    ' 写せないシート（無いシート）を複製すると、空のシートを返さずに失敗を知らせる
    <Fact>
    Public Sub CloneSheetOfAMissingSheetFails()
        ' Cloning with Nothing in place of a sheet must throw NullReferenceException.
        Assert.Throws(Of NullReferenceException)(Function() Belsara.ElTabelle.ElTabelleTools.CloneSheet(Nothing))
    End Sub
End Class
