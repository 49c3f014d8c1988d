' Collection of user master room names, loaded and saved through its base class and given a
' default set of names on request.
Imports Belsara.BaseCollections
Imports System.Xml

Namespace Belsara.CommonDataObjects
    Public Class LightEnvironmentRoomCollection
        Inherits DataCountKeyCollectionBase(Of LightEnvironmentRoomCollection, LightEnvironmentRoom)
        '４．１　目的
        ' COMMONファイルに保持する属性。
        ' ユーザーマスターに格納する居室の「室名」。
        ' 光視環境評価の情報とは異なることに注意。
        '４．２　非公開プロパティ
        ' なし
        '４．３　パブリックプロパティ
        ' LightEnvironmentRoom オブジェクト
        '４．4  パブリックメソッド
        ' InitializeDefaultSettings   既定の室名を登録する。
        '４．５　イベント
        ' なし
        '４．６　その他
        ' なし
        '----  初期化  -------------------------------------------------------------

        Public Sub New(ByVal document As CommonData)
            MyBase.New()
        End Sub

        '----  オーバーライドメソッド  ---------------------------------------------

        Public Overrides Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            MyBase.LoadXml(parent)
        End Sub

        '----  パブリックメソッド  -------------------------------------------------

        Public Sub InitializeDefaultSettings()
            ' Adds the twelve default names only when the collection is empty, so defaults never
            ' mix with existing names. LoadDocument calls this after reading a file.
            If Me.Count = 0 Then
                Add("ＬＤＫ")
                Add("台所")
                Add("居間")
                Add("食堂")
                Add("和室")
                Add("和室１")
                Add("和室２")
                Add("洋室")
                Add("洋室１")
                Add("洋室２")
                Add("洋室３")
                Add("サービスルーム")
            End If
        End Sub

    End Class
End Namespace
