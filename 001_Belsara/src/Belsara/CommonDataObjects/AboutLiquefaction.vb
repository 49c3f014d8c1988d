' A collection item that holds one liquefaction-related entry: a group key, a data key, an index
' and a text value, kept together in a nested data object. LoadXml and AppendXml let the base
' class handle its own part first. They then read or write the four fields as attributes of the
' same element, so the entry round-trips through XmlTools. GetSectionName turns a data key into
' its display heading, and the two enums define the key values stored in the integer fields.
Option Strict On

Imports System.Xml
Imports Belsara.BaseCollections
Imports Belsara.Utilitys
Imports System.Windows.Forms

Namespace Belsara.CommonDataObjects

    ''' <summary>
    ''' 液状化に関する項目(key1単位)
    ''' </summary>
    Public Class AboutLiquefaction
        Inherits DataCountKeyObjectItemBase(Of AboutLiquefactionCollection, AboutLiquefaction)

        ''' <summary>
        ''' Plain holder of the four persisted fields, where GroupKey and DataKey are integers that
        ''' carry LqGroupKey and LqDataKey values.
        ''' </summary>
        Public Class DataStructClass
            Public Property GroupKey As Integer = 0
            Public Property DataKey As Integer = 0
            Public Property DataIndex As Integer = 0
            Public Property Value As String = ""
        End Class

        Public Sub New(ownerCollection As AboutLiquefactionCollection, key As Integer)
            MyBase.New(ownerCollection, key)
        End Sub

        ''' <summary>
        ''' Created along with the item, and Reset changes this same instance rather than replacing
        ''' it, so anything holding a reference to Data sees the reset.
        ''' </summary>
        Public Property Data As New DataStructClass

        ''' <summary>
        ''' Returns the fields to the same values a fresh DataStructClass starts with.
        ''' </summary>
        Public Sub Reset()
            Data.GroupKey = 0
            Data.DataKey = 0
            Data.DataIndex = 0
            Data.Value = ""
        End Sub

        Public Overrides Sub LoadXml(parent As System.Xml.XmlElement)
            MyBase.LoadXml(parent)

            ' Attributes are read from the element passed in, after the base class has loaded its
            ' own state from it.
            Data.GroupKey = XmlTools.GetAttributeValueInteger(parent, "GroupKey")
            Data.DataKey = XmlTools.GetAttributeValueInteger(parent, "DataKey")
            Data.DataIndex = XmlTools.GetAttributeValueInteger(parent, "DataIndex")
            Data.Value = XmlTools.GetAttributeValueString(parent, "Value")

        End Sub

        Public Overrides Sub AppendXml(parent As System.Xml.XmlElement)
            MyBase.AppendXml(parent)

            ' Keys are written as their integer values, so the enum numbers below become part of
            ' the saved file format.
            XmlTools.AppendAttribute(parent, "GroupKey", Data.GroupKey)
            XmlTools.AppendAttribute(parent, "DataKey", Data.DataKey)
            XmlTools.AppendAttribute(parent, "DataIndex", Data.DataIndex)
            XmlTools.AppendAttribute(parent, "Value", Data.Value)

        End Sub

        ''' <summary>
        ''' データキー値に応じたセクション名を返します
        ''' </summary>
        ''' <param name="key"></param>
        ''' <returns></returns>
        Public Shared Function GetSectionName(key As LqDataKey) As String
            Dim ret As String = ""

            ' None, and any value without a case, returns an empty string.
            Select Case key
                Case LqDataKey.液状化マップ_表記
                    ret = "液状化マップ　液状化に関する表記"
                Case LqDataKey.液状化マップ_備考
                    ret = "液状化マップ　備考・出典"
                Case LqDataKey.液状化履歴_備考
                    ret = "液状化履歴に関する情報　備考・出典"

                Case LqDataKey.地形分類_名称
                    ret = "地形分類　該当する地形名称"
                Case LqDataKey.地形分類_備考
                    ret = "地形分類　備考・出典"
                Case LqDataKey.土地利用履歴_その他
                    ret = "その他土地利用履歴に関する資料　旧土地利用その他"
                Case LqDataKey.土地利用履歴_備考
                    ret = "その他土地利用履歴に関する資料　備考・出典"

                Case LqDataKey.敷地地盤調査_方法
                    ret = "敷地の地盤調査の記録　地盤調査　方法"
                Case LqDataKey.敷地地盤調査_仕様
                    ret = "敷地の地盤調査の記録　地盤調査　仕様"
                Case LqDataKey.敷地地盤調査_備考
                    ret = "敷地の地盤調査の記録　備考"

                Case LqDataKey.地下水位_水位
                    ret = "地下水位の情報　地下水位"
                Case LqDataKey.地下水位_方法
                    ret = "地下水位の情報　測定方法"
                Case LqDataKey.地下水位_備考
                    ret = "地下水位の情報　備考"

                Case LqDataKey.調査指標_備考
                    ret = "地盤調査から得た液状化に関する指標　指標・備考"

                Case LqDataKey.宅地造成工事_備考
                    ret = "宅地造成工事の記録　備考"

                Case LqDataKey.地盤工事_分類
                    ret = "液状化に関連して行う地盤に関する工事の記録・計画　工法分類"
                Case LqDataKey.地盤工事_名称
                    ret = "液状化に関連して行う地盤に関する工事の記録・計画　工法名称"
                Case LqDataKey.地盤工事_内容
                    ret = "液状化に関連して行う地盤に関する工事の記録・計画　工事内容"
                Case LqDataKey.地盤工事_備考
                    ret = "液状化に関連して行う地盤に関する工事の記録・計画　備考"

                Case LqDataKey.その他工事_分類
                    ret = "その他地盤に関する工事の記録・計画　工法分類"
                Case LqDataKey.その他工事_名称
                    ret = "その他地盤に関する工事の記録・計画　工法名称"
                Case LqDataKey.その他工事_内容
                    ret = "その他地盤に関する工事の記録・計画　工事内容"
                Case LqDataKey.その他工事_備考
                    ret = "その他地盤に関する工事の記録・計画　備考"

                Case LqDataKey.基礎工事_分類
                    ret = "液状化に関連して行う住宅基礎等に関する工事の記録・計画　工法分類"
                Case LqDataKey.基礎工事_名称
                    ret = "液状化に関連して行う住宅基礎等に関する工事の記録・計画　工法名称"
                Case LqDataKey.基礎工事_内容
                    ret = "液状化に関連して行う住宅基礎等に関する工事の記録・計画　工事内容"
                Case LqDataKey.基礎工事_備考
                    ret = "液状化に関連して行う住宅基礎等に関する工事の記録・計画　備考"

                Case LqDataKey.備考
                    ret = "備考"
            End Select
            Return ret
        End Function

        ''' <summary>
        ''' 液状化に関する項目管理キーリスト
        ''' </summary>
        Public Enum LqDataKey
            ''' <summary>
            ''' Data keys are numbered in blocks of 100 whose hundreds match the LqGroupKey value of
            ''' the same group, and members without a value count up from the block start. For
            ''' example, 地下水位_方法 is 601 and LqGroupKey.地下水位 is 6. Changing a number alters how
            ''' stored keys are read back.
            ''' </summary>
            None = 0

            液状化マップ_表記 = 100
            液状化マップ_備考

            液状化履歴_備考 = 200

            地形分類_名称 = 300
            地形分類_備考

            土地利用履歴_その他 = 400
            土地利用履歴_備考

            敷地地盤調査_方法 = 500
            敷地地盤調査_仕様
            敷地地盤調査_備考

            地下水位_水位 = 600
            地下水位_方法
            地下水位_備考

            調査指標_備考 = 700

            宅地造成工事_備考 = 800

            地盤工事_分類 = 900
            地盤工事_名称
            地盤工事_内容
            地盤工事_備考

            その他工事_分類 = 1000
            その他工事_名称
            その他工事_内容
            その他工事_備考

            基礎工事_分類 = 1100
            基礎工事_名称
            基礎工事_内容
            基礎工事_備考

            備考 = 1200
        End Enum


        ''' <summary>
        ''' 液状化に関する項目グループキーリスト
        ''' </summary>
        Public Enum LqGroupKey
            ''' <summary>
            ''' Groups count up from 1 in the same order as the data key blocks, ending with 備考 at
            ''' 12, which matches 備考 = 1200 above.
            ''' </summary>
            None = 0
            液状化マップ = 1
            液状化履歴
            地形分類
            土地利用履歴
            敷地地盤調査
            地下水位
            調査指標
            宅地造成工事
            地盤工事
            その他工事
            基礎工事
            備考
        End Enum

    End Class

End Namespace
