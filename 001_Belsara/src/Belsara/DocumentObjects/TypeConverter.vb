Imports Belsara.FixedDataObjects

Namespace Belsara.DocumentObjects
    ''' <summary>
    ''' 印刷用の選択肢キーを、画面が保存する値（FixedDatas の各キー）に変換する
    ''' </summary>
    Public Module TypeConverter
        ''' <summary>
        ''' Each listed key maps to a member of the screen-side enum for its own group (room
        ''' arrangement, level, stair slope, riser, form, anti-slip, nosing, handrail, passage,
        ''' doorway, room size). The returned Integer can only be compared with values of that
        ''' group's enum, and the same number in two groups means two different things.
        ''' </summary>
        Public Function ToIntFromDocumentUnitOldPersonExclusiveKeys(ByVal key As DocumentUnitOldPersonExclusiveKeys) As Integer
            Select Case key
                ' Each Case returns at once, so the first matching key decides the result. The
                ' fallback at the end is reached only when no Case matches.
                Case DocumentUnitOldPersonExclusiveKeys.部屋の配置等_1 : Return UnitOPERoomArrangementTypeKeys.玄関_便所_浴室_食事室_脱衣室_洗面所
                Case DocumentUnitOldPersonExclusiveKeys.部屋の配置等_ホームエレベーター : Return UnitOPERoomArrangementTypeKeys.ホームエレベーター設置特定寝室と同一階に便所を設置
                Case DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内_段差のない構造 : Return UnitOPELevelLifespaceTypeKeys.日常生活空間内の床が段差のない構造
                Case DocumentUnitOldPersonExclusiveKeys.段差_適用除外の段差有り : Return UnitOPELevelLifespaceTypeKeys.適用除外の段差有り_等級4_等級2
                Case DocumentUnitOldPersonExclusiveKeys.階段_勾配等_40度 : Return UnitOPEStairsSlopeTypeKeys.勾配_等級3_等級2
                ' Each stair aspect has its own home-elevator member. The same paper choice
                ' therefore becomes a different enum value for slope, riser, form, anti-slip and
                ' nosing, each returning that aspect's own ホームエレベーター設置 entry.
                Case DocumentUnitOldPersonExclusiveKeys.階段_勾配等_ホームエレベーター : Return UnitOPEStairsSlopeTypeKeys.ホームエレベーター設置_等級3_等級2
                Case DocumentUnitOldPersonExclusiveKeys.階段_勾配等_日常生活空間外の階段 : Return UnitOPEStairsSlopeTypeKeys.日常生活空間外の階段
                Case DocumentUnitOldPersonExclusiveKeys.階段_蹴込み_30mm : Return UnitOPEStairsRiserTypeKeys.蹴込み_等級3_等級2
                Case DocumentUnitOldPersonExclusiveKeys.階段_蹴込み_ホームエレベーター : Return UnitOPEStairsRiserTypeKeys.ホームエレベーター設置_等級3_等級2
                Case DocumentUnitOldPersonExclusiveKeys.階段_形式等_折返し : Return UnitOPEStairsFormTypeKeys.通路等への食い込み及び突出回り階段等の設置無し
                Case DocumentUnitOldPersonExclusiveKeys.階段_形式等_ホームエレベーター : Return UnitOPEStairsFormTypeKeys.ホームエレベーター設置
                Case DocumentUnitOldPersonExclusiveKeys.階段_形式等_日常生活空間外の階段 : Return UnitOPEStairsFormTypeKeys.日常生活空間外の階段
                Case DocumentUnitOldPersonExclusiveKeys.階段_滑り防止 : Return UnitOPEStairsAntiSlipTypeKeys.滑り止めなし滑り止めが踏面と同一面
                Case DocumentUnitOldPersonExclusiveKeys.階段_滑り防止_ホームエレベーター : Return UnitOPEStairsAntiSlipTypeKeys.ホームエレベーター設置
                Case DocumentUnitOldPersonExclusiveKeys.階段_段鼻 : Return UnitOPEStairsNosingTypeKeys.段鼻の出なし
                Case DocumentUnitOldPersonExclusiveKeys.階段_段鼻_ホームエレベーター : Return UnitOPEStairsNosingTypeKeys.ホームエレベーター設置
                Case DocumentUnitOldPersonExclusiveKeys.手摺_手摺の設置 : Return UnitOPEHandrailSetupTypeKeys.手摺の設置_等級3_等級2
                Case DocumentUnitOldPersonExclusiveKeys.通路の幅員_通路の幅員_800mm : Return UnitOPEPassageWidthTypeKeys.通路の幅員_等級4_等級3
                ' Three doorway keys share UnitOPEDoorwayWidthTypeKeys and each picks a distinct
                ' member, so the three choices stay apart after conversion.
                Case DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員_750mm : Return UnitOPEDoorwayWidthTypeKeys.玄関出入口の有効幅員750mm以上
                Case DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員2_750mm : Return UnitOPEDoorwayWidthTypeKeys.浴室出入口の有効幅員650mm以上
                Case DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員3_800mm : Return UnitOPEDoorwayWidthTypeKeys.その他の出入口800mm以上_工事を伴わない撤去を含む
                Case DocumentUnitOldPersonExclusiveKeys.部屋の寸法_浴室_1200mm : Return UnitOPEBathroomDimensionTypeKeys.短辺内法1200mm以上内法面積1_8m2以上
                Case DocumentUnitOldPersonExclusiveKeys.部屋の寸法_便所_1300mm : Return UnitOPEToiletDimensionTypeKeys.短辺内法1300mm以上_工事を伴わない撤去を含む
                Case DocumentUnitOldPersonExclusiveKeys.部屋の寸法_便所_腰掛け式便器_1400mm : Return UnitOPEToiletDimensionTypeKeys.腰掛け式便器を設置
                Case DocumentUnitOldPersonExclusiveKeys.部屋の寸法_特定寝室面積_10平米 : Return UnitOPESpecialBedroomAreaTypeKeys.特定寝室の内法面積9m2以上
            End Select
            ' Keys with no Case above return their own underlying number, not a FixedDatas key. An
            ' unmapped key raises no error here.
            Return CInt(key)
        End Function
    End Module
End Namespace
