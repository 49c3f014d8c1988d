Imports ZALLALOR

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' 住戸の項目ごとのグループ分類図。グループ分類図のテンプレートに、WorkPageKey の項目の分類図を出力する。
    ''' </summary>
    <Serializable()> _
    Public Class PrintDocumentClassificationMap
        Inherits PrintDocumentOfGroupingMap

        ''' <summary>
        ''' Set only in the constructor and exposed read-only, so the item whose map is printed
        ''' stays fixed for the object's life.
        ''' </summary>
        Private _workPageKey As WorkPageKeys

        ''' <summary>
        ''' The owner collection goes to the base class, and the key chooses which item's map is
        ''' written into the grouping template.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection, ByVal workPageKey As WorkPageKeys)
            MyBase.New(ownerCollection)
            _workPageKey = workPageKey
        End Sub

        ''' <summary>分類図を出力する住戸の項目。</summary>
        Public ReadOnly Property WorkPageKey() As WorkPageKeys
            Get
                Return _workPageKey
            End Get
        End Property
    End Class

End Namespace
