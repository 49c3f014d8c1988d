' Builds the fixed list of housing-performance evaluation items. The constructor runs three
' passes. First it adds one EvaluationItemType per listed EvaluationItemTypeKeys value, each with
' a short label and a longer Note. Then it marks which items must be selected. Last, it tags every
' item with the AssessItemKeys group it belongs to. The order matters, because the second and
' third passes look up and iterate items that exist only after the Add calls. FixedDatas holds one
' shared instance, built by its field initializer.
#Region "Option Statements"

Option Explicit On
Option Strict On
Option Compare Binary

#End Region ' Option Statements

#Region "Imports Statements"

Imports Belsara.BaseCollections

#End Region ' Imports Statements

Namespace Belsara.FixedDataObjects

    ''' <summary>
    ''' 免震層と調整の評価項目コレクション
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()>
    Public Class EvaluationItemTypes
        Inherits DataFixedKeyCollectionBase(Of EvaluationItemTypes, EvaluationItemTypeKeys, EvaluationItemType)

#Region "Constructor Definitions"

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' One variable is reused for every entry. Each Add replaces it with the newly created
            ' item, so any property set through it lands on that latest item only.
            Dim newItem As EvaluationItemType = Nothing
            ' Add takes the key and the short label and returns the new item. The Note set on the
            ' next line therefore belongs to this key. Keep each Note directly after its own Add,
            ' or it will be written onto the wrong entry.
            newItem = Me.Add(EvaluationItemTypeKeys.構造1_1, "1-1 耐震等級(倒壊)")
            newItem.Note = "1-1 耐震等級(構造躯体の倒壊等防止"
            newItem = Me.Add(EvaluationItemTypeKeys.構造1_2, "1-2 耐震等級(損傷)")
            newItem.Note = "1-2 耐震等級(構造躯体の損傷防止)"
            newItem = Me.Add(EvaluationItemTypeKeys.構造1_3, "1-3 その他")
            newItem.Note = "1-3 その他(地震に対する構造躯体の倒壊等防止及び損傷防止"
            newItem = Me.Add(EvaluationItemTypeKeys.構造1_4, "1-4 耐風等級")
            newItem.Note = "1-4 耐風等級(構造躯体の倒壊等防止及び損傷防止"
            newItem = Me.Add(EvaluationItemTypeKeys.構造1_5, "1-5 耐積雪等級")
            newItem.Note = "1-5 耐積雪等級(構造躯耐の倒壊等防止及び損傷防止"
            newItem = Me.Add(EvaluationItemTypeKeys.構造1_6, "1-6 地盤または杭の許容支持力等及びその設定方法")
            newItem.Note = "1-6 地盤または杭の許容支持力等及びその設定方法"
            newItem = Me.Add(EvaluationItemTypeKeys.構造1_7, "1-7 基礎の構造方法及び形式等")
            newItem.Note = "1-7 基礎の構造方法及び形式等"
            ' Entries are added in key-number order within each group. Insertion order is the
            ' order the later For Each pass visits them.
            newItem = Me.Add(EvaluationItemTypeKeys.火災2_1, "2-1 感知警報(自住戸)")
            newItem.Note = "2-1 感知警報装置設置等級(自住戸火災時)"
            newItem = Me.Add(EvaluationItemTypeKeys.火災2_2, "2-2 感知警報(他住戸等)")
            newItem.Note = "2-2 感知警報装置設置等級(他住戸等火災時)"
            newItem = Me.Add(EvaluationItemTypeKeys.火災2_3, "2-3 避難安全対策")
            newItem.Note = "2-3 避難安全対策(他住戸等火災時・共用廊下)"
            newItem = Me.Add(EvaluationItemTypeKeys.火災2_4, "2-4 脱出対策")
            newItem.Note = "2-4 脱出対策(火災時)"
            newItem = Me.Add(EvaluationItemTypeKeys.火災2_5, "2-5 耐火等級(開口部)")
            newItem.Note = "2-5 耐火等級(延焼のおそれのある部分(開口部))"
            newItem = Me.Add(EvaluationItemTypeKeys.火災2_6, "2-6 耐火等級(開口部以外)")
            newItem.Note = "2-6 耐火等級(延焼のおそれのある部分(開口部以外))"
            newItem = Me.Add(EvaluationItemTypeKeys.火災2_7, "2-7 耐火等級")
            newItem.Note = "2-7 耐火等級(界壁及び界床)"
            newItem = Me.Add(EvaluationItemTypeKeys.劣化3_1, "3-1 劣化対策等級")
            newItem.Note = "3-1 劣化対策等級(構造躯体等)"
            newItem = Me.Add(EvaluationItemTypeKeys.維持4_1, "4-1 維持管理(専用配管)")
            newItem.Note = "4-1 維持管理対策等級(専用配管)"
            newItem = Me.Add(EvaluationItemTypeKeys.維持4_2, "4-2 維持管理(共用配管)")
            newItem.Note = "4-2 維持管理対策等級(共用配管)"
            newItem = Me.Add(EvaluationItemTypeKeys.維持4_3, "4-3 更新対策(共用排水管)")
            newItem.Note = "4-3 更新対策(共用排水管)"
            newItem = Me.Add(EvaluationItemTypeKeys.維持4_4, "4-4 更新対策(住戸専用部)")
            newItem.Note = "4-4 更新対策(住戸専用部)"
            newItem = Me.Add(EvaluationItemTypeKeys.温熱5_1, "5-1 断熱性能等級")
            newItem.Note = "5-1 断熱等性能等級"
            newItem = Me.Add(EvaluationItemTypeKeys.温熱5_2, "5-2 一次エネルギー消費量等級")
            newItem.Note = "5-2 一次エネルギー消費量等級"
            newItem = Me.Add(EvaluationItemTypeKeys.空気6_1, "6-1 ホルムアルデヒド対策")
            newItem.Note = "6-1 ホルムアルデヒド対策(内装及び天井裏等)"
            newItem = Me.Add(EvaluationItemTypeKeys.空気6_2, "6-2 換気対策")
            newItem.Note = "6-2 換気対策"
            newItem = Me.Add(EvaluationItemTypeKeys.空気6_3, "6-3 室内空気中の化学物質の濃度等")
            newItem.Note = "6-3 特定測定物質"
            ' A single key, 光視7_1, carries both the 7-1 and the 7-2 text. No separate 7-2 entry is
            ' added, so anything keyed per item sees one row for both.
            newItem = Me.Add(EvaluationItemTypeKeys.光視7_1, "7-1 単純開口率、7-2 方位別開口比")
            newItem.Note = "7-1 単純開口率、7-2 方位別開口比"
            newItem = Me.Add(EvaluationItemTypeKeys.音8_1, "8-1 重量床")
            newItem.Note = "8-1 重量床"
            newItem = Me.Add(EvaluationItemTypeKeys.音8_2, "8-2 軽量床")
            newItem.Note = "8-2 軽量床"
            newItem = Me.Add(EvaluationItemTypeKeys.音8_3, "8-3 透過損失等級(界壁)")
            newItem.Note = "8-3 透過損失等級(界壁)"
            newItem = Me.Add(EvaluationItemTypeKeys.音8_4, "8-4 透過損失等級(外壁開口部)")
            newItem.Note = "8-4 透過損失等級(外壁開口部)"
            newItem = Me.Add(EvaluationItemTypeKeys.高齢9_1, "9-1 高齢者等への配慮(専用部分)")
            newItem.Note = "9-1 高齢者等配慮対策等級(専用部分)"
            newItem = Me.Add(EvaluationItemTypeKeys.高齢9_2, "9-2 高齢者等への配慮(共用部分)")
            newItem.Note = "9-2 高齢者等配慮対策等級(共用部分)"
            newItem = Me.Add(EvaluationItemTypeKeys.防犯10_1, "10-1 開口部の侵入防止対策")
            newItem.Note = "10-1 開口部の侵入防止対策"

            ' These two entries have no numeric prefix and use the same text for label and Note.
            ' After them the collection holds 34 items in total.
            newItem = Me.Add(EvaluationItemTypeKeys.長期要否, "長期使用構造等の要否")
            newItem.Note = "長期使用構造等の要否"
            newItem = Me.Add(EvaluationItemTypeKeys.長期不適, "左記の内、適合しない住戸")
            newItem.Note = "左記の内、適合しない住戸"


            ' The indexer finds items by key, so these lines need the Adds above to have run
            ' first. Eight items are flagged here: 構造1_1, 1_3, 1_6, 1_7, 劣化3_1 and 維持4_1 to 4_3.
            ' Every other item keeps the False default declared on EvaluationItemType.
            Me(EvaluationItemTypeKeys.構造1_1).MustSelect = True
            Me(EvaluationItemTypeKeys.構造1_3).MustSelect = True
            Me(EvaluationItemTypeKeys.構造1_6).MustSelect = True
            Me(EvaluationItemTypeKeys.構造1_7).MustSelect = True
            Me(EvaluationItemTypeKeys.劣化3_1).MustSelect = True
            Me(EvaluationItemTypeKeys.維持4_1).MustSelect = True
            Me(EvaluationItemTypeKeys.維持4_2).MustSelect = True
            Me(EvaluationItemTypeKeys.維持4_3).MustSelect = True

            ' This pass gives each item its group. Every key added above appears in exactly one
            ' Case below, so no item keeps the AssessItemKeys.None default. A key added above
            ' without a matching Case here would stay at None.
            For Each eit As EvaluationItemType In Me
                Select Case eit.Key
                    ' For example, 構造1_4 matches this first Case and gets 構造の安定. 火災2_1 fails it
                    ' and is matched by the next Case instead.
                    Case EvaluationItemTypeKeys.構造1_1, EvaluationItemTypeKeys.構造1_2, EvaluationItemTypeKeys.構造1_3, EvaluationItemTypeKeys.構造1_4, EvaluationItemTypeKeys.構造1_5, EvaluationItemTypeKeys.構造1_6, EvaluationItemTypeKeys.構造1_7
                        eit.AssessItemType = AssessItemKeys.構造の安定
                    Case EvaluationItemTypeKeys.火災2_1, EvaluationItemTypeKeys.火災2_2, EvaluationItemTypeKeys.火災2_3, EvaluationItemTypeKeys.火災2_4, EvaluationItemTypeKeys.火災2_5, EvaluationItemTypeKeys.火災2_6, EvaluationItemTypeKeys.火災2_7
                        eit.AssessItemType = AssessItemKeys.火災時の安全
                    Case EvaluationItemTypeKeys.劣化3_1
                        eit.AssessItemType = AssessItemKeys.劣化の軽減
                    Case EvaluationItemTypeKeys.維持4_1, EvaluationItemTypeKeys.維持4_2, EvaluationItemTypeKeys.維持4_3, EvaluationItemTypeKeys.維持4_4
                        eit.AssessItemType = AssessItemKeys.維持管理
                    Case EvaluationItemTypeKeys.温熱5_1, EvaluationItemTypeKeys.温熱5_2
                        eit.AssessItemType = AssessItemKeys.温熱環境
                    Case EvaluationItemTypeKeys.空気6_1, EvaluationItemTypeKeys.空気6_2, EvaluationItemTypeKeys.空気6_3
                        eit.AssessItemType = AssessItemKeys.空気環境
                    Case EvaluationItemTypeKeys.光視7_1
                        eit.AssessItemType = AssessItemKeys.光視環境
                    Case EvaluationItemTypeKeys.音8_1, EvaluationItemTypeKeys.音8_2, EvaluationItemTypeKeys.音8_3, EvaluationItemTypeKeys.音8_4
                        eit.AssessItemType = AssessItemKeys.音環境
                    Case EvaluationItemTypeKeys.高齢9_1, EvaluationItemTypeKeys.高齢9_2
                        eit.AssessItemType = AssessItemKeys.高齢者_専用
                    Case EvaluationItemTypeKeys.防犯10_1
                        eit.AssessItemType = AssessItemKeys.防犯
                    Case EvaluationItemTypeKeys.長期要否, EvaluationItemTypeKeys.長期不適
                        eit.AssessItemType = AssessItemKeys.長期使用構造等
                End Select
            Next
        End Sub

#End Region ' Constructor Definitions

#Region "Sub Class Definitions"

#End Region ' Sub Class Definitions

#Region "Constant Definitions"

#End Region ' Constant Definitions

#Region "Property Definitions"

#End Region ' Property Definitions

#Region "Method Definitions"

#End Region ' Method Definitions

#Region "Operator Definitions"

#End Region ' Operator Definitions

#Region "Function Definitions"

#End Region ' Function Definitions

#Region "Shared Function Definitions"

#End Region ' Shared Function Definitions

#Region "Event Handler Definitions"

#End Region ' Event Handler Definitions

    End Class


End Namespace
