' Holds one user master room name as keyed text, read and written through the base class's XML
' methods.
Imports Belsara.BaseCollections
Imports System.Xml

Namespace Belsara.CommonDataObjects
    Public Class LightEnvironmentRoom
        Inherits DataCountKeyObjectItemBase(Of LightEnvironmentRoomCollection, LightEnvironmentRoom)
        '６．１　目的
        ' COMMONファイルに保持する属性。
        ' ユーザーマスターに格納する居室の「室名」。
        ' 光視環境評価の情報とは異なることに注意。
        '６．２　非公開プロパティ
        ' なし
        '６．３　パブリックプロパティ
        ' Key　データのキーとして使用する整数。
        ' Value  一般値。文字列が格納される。
        '６．4  パブリックメソッド
        ' LoadXml、AppendXml
        '６．５　イベント
        ' なし
        '６．６　その他
        ' なし
        '----  初期化  -------------------------------------------------------------

        Public Sub New(ByVal ownerCollection As LightEnvironmentRoomCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)
        End Sub

        '----  パブリックメソッド  -------------------------------------------------

        Public Overrides Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            MyBase.LoadXml(parent)
            ' An item whose text is still empty after loading removes itself from its collection,
            ' so blank entries in the file are dropped. If none remain, LoadDocument fills in the
            ' default names.
            If System.String.IsNullOrEmpty(_text) Then
                OwnerCollection.Remove(Me)
            End If
        End Sub

        Public Overrides Sub AppendXml(ByVal parent As System.Xml.XmlElement)
            MyBase.AppendXml(parent)
        End Sub
    End Class

End Namespace
