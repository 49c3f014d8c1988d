' Collection of user master names for rooms outside the dwelling units.
Imports Belsara.BaseCollections
Imports Belsara.CommonDataObjects.NonUnitRoomName
Imports Belsara.Utilitys.TextTools
Imports Belsara.Utilitys.TextTools.IndexLabelTypes

Namespace Belsara.CommonDataObjects
    <Serializable()> _
    Public Class NonUnitRoomNameCollection
        Inherits DataCountKeyCollectionBase(Of NonUnitRoomNameCollection, NonUnitRoomName)
#Region " 目的 "
        'COMMONファイルに保持する属性。
        'ユーザーマスターに格納する住戸以外の室名。
#End Region ' 目的

#Region " 初期化 "
        Public Sub New(ByVal document As CommonData)
            ' Every new collection starts with these nine names before any file is loaded into it;
            ' the document argument is not stored.
            Add("店舗")
            Add("集会場")
            Add("エントランス")
            Add("管理人室")
            Add("風除室")
            Add("ピット")
            Add("駐車場")
            Add("駐輪場")
            Add("ゴミ置き場")
        End Sub
#End Region ' 初期化

    End Class
End Namespace
