Option Strict On
Imports Belsara.fixedDataObjects

Namespace Belsara.FixedDataObjects
    ''' <summary>
    ''' ユニット_空気_住宅内の化学物質の空気濃度に関する事項_内装の仕上げに用いる
    ''' 建築材料及び換気対策の種類 
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitAirFormaldehydeInteriorMaterialTypeKeys
        ''' <summary>
        ''' -1 marks no choice. A default-initialized field holds 0, which matches no member.
        ''' </summary>
        None = -1
        ''' <summary>製材等</summary>
        製材等 = 1
        ''' <summary>特定建材</summary>
        特定建材 = 2
        ''' <summary>その他の建材</summary>
        その他の建材 = 3
    End Enum
    ''' <summary>
    ''' ユニット_空気_住宅内の化学物質の空気濃度に関する事項_天井裏等の仕上等級
    ''' </summary>
    ''' <remarks>
    ''' 住空室の等級 F3を定義する
    ''' </remarks>
    Public Enum UnitAirFormaldehydeRoofRankTypeKeys
        ''' <summary>
        ''' Values 1 and 2 match the same-named members of UnitAirFormaldehydeLivingRankTypeKeys, so
        ''' a cast keeps their meaning. That enum's 3 (F2_等級1) has no member here.
        ''' </summary>
        None = -1
        F4_等級3 = 1
        F3_等級2 = 2
    End Enum
    ''' <summary>
    ''' ユニット_空気_住宅内の化学物質の空気濃度に関する事項_天井裏等の仕上等級
    ''' </summary>
    ''' <remarks>
    ''' 住空室の等級 F5を定義する
    ''' </remarks>
    Public Enum UnitAirFormaldehydeLivingRankTypeKeys
        ''' <summary>
        ''' F2_等級1 = 3 exists only here, so casting 3 to UnitAirFormaldehydeRoofRankTypeKeys gives
        ''' an undefined value.
        ''' </summary>
        None = -1
        F4_等級3 = 1
        F3_等級2 = 2
        F2_等級1 = 3
    End Enum
    ''' <summary>
    ''' 空気_換気 換気対策
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitAirVentilationTypeKeys
        ''' <summary>
        ''' 1 means 機械換気設備 in both ventilation enums, but 2 is その他 here and 換気のできる窓 in
        ''' UnitAirVentilationCountermeasureTypeKeys.
        ''' </summary>
        None = -1
        ''' <summary>機械換気設備</summary>
        機械換気設備 = 1
        ''' <summary>その他</summary>
        その他 = 2
    End Enum
    ''' <summary>
    ''' 空気_換気 換気対策
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitAirVentilationCountermeasureTypeKeys
        None = -1
        ''' <summary>機械換気設備</summary>
        機械換気設備 = 1
        ''' <summary>換気のできる窓</summary>
        換気のできる窓 = 2
    End Enum
    ''' <summary>
    ''' 空気_ユニットバスを採用する場合
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPEBathroomDimensionTypeKeys
        None = -1
        ''' <summary>短辺内法1400mm以上かつ内法面積2.5m2以上</summary>
        短辺内法1400mm以上内法面積2_5m2以上 = 1
        ''' <summary>短辺内法1200mm以上かつ内法面積1.8m2以上</summary>
        短辺内法1200mm以上内法面積1_8m2以上 = 2
        ' 呼び出し側の別名
        引き戸の場合 = 短辺内法1400mm以上内法面積2_5m2以上 : 引き戸以外の場合 = 短辺内法1200mm以上内法面積1_8m2以上
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPEDoorwayWidthTypeKeys
        ''' <summary>
        ''' 1 to 3 are the 800mm widths and 4 to 8 the narrower ones, so a value's group follows
        ''' from whether it is above 3.
        ''' </summary>
        None = -1
        '   設計上の配慮があるもの
        ''' <summary>玄関の有効幅員800mm以上</summary>
        玄関出入口の有効幅員800mm以上 = 1
        ''' <summary>浴室の有効幅員800mm以上</summary>
        浴室出入口の有効幅員800mm以上 = 2
        ''' <summary>その他の有効幅員800mm以上(工事を伴わない撤去を含む)</summary>
        その他の出入口800mm以上_工事を伴わない撤去を含む = 3

        '   考慮した上で設計上の配慮をしていないもの
        ''' <summary>玄関の有効幅員750mm以上</summary>
        玄関出入口の有効幅員750mm以上 = 4
        ''' <summary>以下略</summary>
        浴室出入口の有効幅員650mm以上 = 5
        浴室出入口の有効幅員600mm以上 = 6
        その他の出入口750mm以上_工事を伴わない撤去を含む = 7
        その他の出入口750mm以上_軽微な改造を含む = 8
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPEHandrailSetupTypeKeys
        None = -1
        ''' <summary>等級5・4</summary>
        手摺の設置_等級5_等級4 = 1
        ''' <summary>等級3・2</summary>
        手摺の設置_等級3_等級2 = 2
        ' 呼び出し側の別名
        等級4_等級5 = 手摺の設置_等級5_等級4 : 等級2_等級3 = 手摺の設置_等級3_等級2
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPELevelLifespaceTypeKeys
        ''' <summary>なし</summary>
        None = -1
        ''' <summary>等級5</summary>
        日常生活空間内の床が段差のない構造 = 0
        適用除外の段差有り_等級5 = 1
        ''' <summary>等級4・2</summary>
        適用除外の段差有り_等級4_等級2 = 2
        ' 呼び出し側の別名
        ホームエレベーター設置と段差のない構造 = 適用除外の段差有り_等級5 : 緩和勾配 = 適用除外の段差有り_等級4_等級2
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPEPassageWidthTypeKeys
        None = -1
        ''' <summary>等級5</summary>
        通路の幅員_等級5 = 1
        ''' <summary>等級4・3</summary>
        通路の幅員_等級4_等級3 = 2
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPERoomArrangementTypeKeys
        None = -1
        ''' <summary>玄関 便所 浴室 食事室 脱衣室 洗面所</summary>
        玄関_便所_浴室_食事室_脱衣室_洗面所 = 1
        ''' <summary>便所 浴室</summary>
        便所_浴室 = 2
        ''' <summary>便所</summary>
        便所 = 3
        ''' <summary>ホームエレベータの設置および特定寝室と同一階に便所を設置</summary>
        ホームエレベーター設置特定寝室と同一階に便所を設置 = 4
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPESpecialBedroomAreaTypeKeys
        None = -1
        ''' <summary>12m2以上</summary>
        特定寝室の内法面積12m2以上 = 1
        ''' <summary>9m2以上</summary>
        特定寝室の内法面積9m2以上 = 2
        ' 呼び出し側の別名
        収納面積を除いて13平米以上 = 特定寝室の内法面積12m2以上 : n平米以上_n1名分の面積 = 特定寝室の内法面積9m2以上
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPEStairsAntiSlipTypeKeys
        None = -1
        ''' <summary>滑り止めなし or 滑り止めが踏面と同一面</summary>
        滑り止めなし滑り止めが踏面と同一面 = 1
        ''' <summary>ホームエレベータの設置</summary>
        ホームエレベーター設置 = 2
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPEStairsFormTypeKeys
        None = -1
        ''' <summary>通路等への食い込み及び突出 or 回り階段等の設置無し</summary>
        通路等への食い込み及び突出回り階段等の設置無し = 1
        ''' <summary>ホームエレベータの設置</summary>
        ホームエレベーター設置 = 2
        '日常生活空間外の階段は段の各部の形状、段の寸法に関する事項
        ''' <summary>日常生活空間外の階段
        ''' </summary>
        日常生活空間外の階段 = 3
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPEStairsNosingTypeKeys
        None = -1
        ''' <summary>段鼻の出なし</summary>
        段鼻の出なし = 1
        ''' <summary>ホームエレベータの設置</summary>
        ホームエレベーター設置 = 2
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPEStairsRiserTypeKeys
        ''' <summary>
        ''' The first choice is 0, not 1, so a default-initialized field reads 蹴込み_等級5_等級4 rather
        ''' than None.
        ''' </summary>
        None = -1
        ''' <summary>蹴込み20mm以下蹴込み板設置
        ''' </summary>
        蹴込み_等級5_等級4 = 0
        ''' <summary>蹴込み30mm以下蹴込み板設置
        ''' </summary>
        蹴込み_等級3_等級2 = 1
        ''' <summary>ホームエレベーター設置 等級5_4
        ''' </summary>
        ホームエレベーター設置_等級5_等級4 = 2
        ''' <summary>ホームエレベーター設置 等級3_2
        ''' </summary>
        ホームエレベーター設置_等級3_等級2 = 3
        '日常生活空間外の階段は段の各部の形状、段の寸法に関する事項
        ''' <summary>日常生活空間外の階段 等級4
        ''' </summary>
        日常生活空間外の階段_等級4 = 4
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPEStairsSlopeTypeKeys
        ''' <summary>
        ''' Numbering matches UnitOPEStairsRiserTypeKeys: the first choice is 0, the elevator
        ''' choices are 2 and 3, and the stairs outside the living space are 4. A
        ''' default-initialized field reads 勾配_等級5_等級4.
        ''' </summary>
        None = -1
        勾配_等級5_等級4 = 0
        勾配_等級3_等級2 = 1
        ホームエレベーター設置_等級5_等級4 = 2
        ホームエレベーター設置_等級3_等級2 = 3
        日常生活空間外の階段 = 4
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPEToiletDimensionTypeKeys
        None = -1
        ''' <summary>短辺内法寸法1300mm以上(工事を伴わない撤去を含む)
        ''' </summary>
        短辺内法1300mm以上_工事を伴わない撤去を含む = 1
        ''' <summary>
        ''' 短辺内法寸法1100mm以上かつ長辺内法寸法1300mm以上
        ''' </summary>
        短辺内法1100mm以上長辺内法1300mm以上 = 2
        ''' <summary>
        ''' 長辺内法寸法1300mm以上(軽微な改造を含む)
        ''' </summary>
        長辺内法1300mm以上_軽微な改造を含む = 3
        ''' <summary>
        ''' 腰掛け式便器を設置する場合
        ''' </summary>
        腰掛け式便器を設置 = 4
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(共用部分) 共用廊下の高低差
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPCDifferenceLevelTypeKeys
        ''' <summary>
        ''' Each choice here is one lower than the matching member of
        ''' UnitOPCElevatorDifferenceLevelTypeKeys, so a cast between the two changes the meaning.
        ''' </summary>
        None = -1
        経路上の高低差なし = 1
        経路上の高低差あり_勾配段手摺の基準に適合 = 2
        経路上の高低差あり_勾配段の基準に適合 = 3
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(共用部分) エレベーター経路の高低差
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPCElevatorDifferenceLevelTypeKeys
        ''' <summary>
        ''' The extra 経路上の段差なし at 1 shifts the rest by one: 経路上の高低差なし is 1 in
        ''' UnitOPCDifferenceLevelTypeKeys but 2 here.
        ''' </summary>
        None = -1
        経路上の段差なし = 1
        経路上の高低差なし = 2
        経路上の高低差あり_勾配段手すりの基準に適合 = 3
        経路上の高低差あり_勾配段の基準に適合 = 4
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(共用部分) エレベーターの仕様
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPCElevatorSpecTypeKeys
        None = -1
        出入口幅800mm以上 = 1
        かご奥行内法寸法1350mm以上 = 2
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(共用部分) エレベーターの利用
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPCElevatorUseTypeKeys
        None = -1
        エレベーターを利用し到達できる = 1
        共用階段を利用し到達できる = 2
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(共用部分) 共用廊下の転落防止手摺
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPCPassageAntiFallHandrailTypeKeys
        ''' <summary>
        ''' The values are the same as in UnitOPCStairsAntiFallHandrailTypeKeys: 1 is 開放なし and 2 is
        ''' 転落防止手摺設置.
        ''' </summary>
        None = -1
        開放なし = 1
        転落防止手摺設置 = 2
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(共用部分) 共用廊下の幅員
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPCPassageWidthTypeKeys
        None = -1
        有効幅員1400mm以上 = 1
        建築基準法 = 2
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(共用部分) 共用階段の転落防止手摺
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPCStairsAntiFallHandrailTypeKeys
        None = -1
        開放なし = 1
        転落防止手摺設置 = 2
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(共用部分) 共用階段の形状
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPCStairsFormTypeKeys
        None = -1
        踊り場付き折れ階段 = 1
        滑り止めなし = 2
        段鼻の出なし = 3
        最上段の食い込み = 4
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(共用部分) 共用階段の蹴込み
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPCStairsRiserTypeKeys
        ''' <summary>
        ''' エレベーター利用可能 is 4 here but 3 in UnitOPCStairsSlopeTypeKeys, so code that handles both must
        ''' test each value separately.
        ''' </summary>
        None = -1
        蹴込20mm以下蹴込板設置 = 1
        蹴込30mm以下蹴込板設置 = 2
        蹴込30mm以下 = 3
        エレベーター利用可能 = 4
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(共用部分) 共用階段の勾配
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPCStairsSlopeTypeKeys
        ''' <summary>
        ''' エレベーター利用可能 is 3 here, not 4 as in UnitOPCStairsRiserTypeKeys.
        ''' </summary>
        None = -1
        勾配_等級5 = 1
        勾配_等級4_等級2 = 2
        エレベーター利用可能 = 3
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(共用部分) 共用階段の昇降用手摺
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitOPCStairsUpDownAuxiliaryHandrailTypeKeys
        None = -1
        階段手摺の両側設置 = 1
        階段手摺の片側設置 = 2
    End Enum
    ''' <summary>
    ''' 温熱_断熱_建てめ込まれる窓その他の開口部(断熱)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitThermalAeratedZoneTypeKeys
        ''' <summary>
        ''' 除外規定適用 and 認定書等の活用 take the implicit values 2 and 3, so reordering them swaps their
        ''' meaning.
        ''' </summary>
        None = -1
        '通気層の設置
        通気層の設置 = 1
        除外規定適用
        認定書等の活用
    End Enum
    ''' <summary>
    ''' 温熱_断熱_建てめ込まれる窓その他の開口部(断熱)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitThermalAnnualHeatCoolLoadTypeKeys
        ''' <summary>
        ''' 特別評価方法認定を受けた計算方法 is 2, by implicit numbering.
        ''' </summary>
        None = -1
        '年間暖冷房負荷の基準値に適合
        年間暖冷房負荷の基準値に適合 = 1
        '特別評価方法建て評価の基準にある区分に適合
        特別評価方法認定を受けた計算方法
    End Enum
    ''' <summary>
    ''' 温熱_断熱_建てめ込まれる窓その他の開口部(断熱)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitThermalHeatBridgeTypeKeys
        ''' <summary>
        ''' 除外規定適用 is 2 and 認定書等の活用 is 3, by implicit numbering.
        ''' </summary>
        None = -1
        断熱補強有り = 1
        除外規定適用
        認定書等の活用
    End Enum
    Public Enum UnitThermalHeatLossCoefficientTypeKeys
        ''' <summary>
        ''' 夏期日射取得係数計算の基準適合 is 1 here, while 夏期日射取得係数 is 3 in
        ''' UnitThermalHeatThroughRatioSolarradiationTypeKeys, so a cast between the two changes the
        ''' meaning.
        ''' </summary>
        None = -1
        '夏期日射取得係数に関する計算の基準に適合
        夏期日射取得係数計算の基準適合 = 1
        '窓の夏期日射
        窓の夏期日射侵入率基準に適合 = 2
        '夏期日射侵入率
        夏期日射に関する建具等の基準に適合 = 3
    End Enum
    ''' <summary>
    ''' 建材の熱貫流率(U値)
    ''' </summary>
    ''' <remarks>公団とは定義の順種類が違うが問題ないはず。。。</remarks>
    Public Enum UnitThermalHeatThroughRatioBodyTypeKeys
        ''' <summary>
        ''' 1 is 熱貫流率, as in UnitThermalHeatThroughRatioOpeningTypeKeys, but 2 is 熱抵抗値 here and
        ''' 建具等基準 there.
        ''' </summary>
        None = -1
        ''' <summary>U値</summary>
        熱貫流率 = 1
        ''' <summary>R値</summary>
        熱抵抗値 = 2
    End Enum
    ''' <summary>
    ''' 窓等の熱貫流率
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitThermalHeatThroughRatioOpeningTypeKeys
        None = -1
        ''' <summary>U値</summary>
        熱貫流率 = 1
        ''' <summary>別添2参照</summary>
        建具等基準 = 2
    End Enum
    ''' <summary>
    ''' 窓の熱貫流率
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitThermalHeatThroughRatioSolarradiationTypeKeys
        ''' <summary>
        ''' Here 1 is 夏期日射侵入率 and 3 is 夏期日射取得係数, which is not the order used in
        ''' UnitThermalHeatLossCoefficientTypeKeys.
        ''' </summary>
        None = -1
        ''' <summary>窓の夏期日射侵入率</summary>
        夏期日射侵入率 = 1
        ''' <summary>夏期日射に関する建具等の基準</summary>
        建具等基準 = 2
        ''' <summary>夏期日射取得係数</summary>
        夏期日射取得係数 = 3
    End Enum
    ''' <summary>
    ''' 温熱_断熱_防湿層の設置
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitThermalVapourBarrierTypeKeys
        ''' <summary>
        ''' The layout matches UnitThermalAeratedZoneTypeKeys: 2 is 除外規定適用 and 3 is 認定書等の活用.
        ''' </summary>
        None = -1
        ''' <summary>防湿層の設置</summary>
        防湿層の設置 = 1
        ''' <summary>除外規定適用</summary>
        除外規定適用
        ''' <summary>認定書等の活用</summary>
        認定書等の活用
    End Enum
    ''' <summary>
    ''' 火災_感知警報_警報器の設置場所
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitFireAlarmLocationTypeKeys
        ''' <summary>
        ''' 設置なし is 3, so having no alarm is a real choice and is kept apart from None (-1).
        ''' </summary>
        None = -1
        居室のある各階に設置 = 1
        住戸内に設置 = 2
        設置なし = 3
    End Enum
    ''' <summary>
    ''' 火災_感知警報_警報器の仕様
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitFireAlarmSpecTypeKeys
        None = -1
        警報音70dB以上 = 1
        警報音70dB150m2毎 = 2
        警報音85dB350m2毎 = 3
        その他 = 4
    End Enum
    ''' <summary>
    ''' 火災_感知警報_警報装置の手動活動による作動(自住戸)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitFireSensorAlarmTypeKeys
        None = -1
        ''' <summary>自動火災報知設備</summary>
        自動火災報知設備 = 1
        ''' <summary>
        ''' 住宅用防災警報器　or
        ''' 同等品 単独型住宅用防災報知設備の設置及び他の住戸で地震等により損傷が生じても火災が発見できるよう、
        ''' 住宅用防災警報器が作動した場合に遅滞なく避難上必要のある住戸に自動で火災を通報するための措置
        ''' </summary>
        住宅用防災警報器 = 2
        住宅用防災警報器_ネットワーク = 3
        住宅用防災報知設備 = 4
    End Enum
    ''' <summary>
    ''' 火災_感知警報_設置場所(他住戸)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitFireSensorLocationTypeKeys
        ''' <summary>
        ''' 寝室台所 is 2 and 消防法に定める場所 is 3, by implicit numbering.
        ''' </summary>
        None = -1
        寝室居室台所階段 = 1
        寝室台所
        消防法に定める場所
    End Enum
    ''' <summary>
    ''' 火災_感知警報_設置場所(他住戸)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitFireSensorLocationOtherTypeKeys
        ''' <summary>
        ''' その他 is 2, by implicit numbering.
        ''' </summary>
        None = -1
        '当該階及び直下の階
        当該階及び直下の階 = 1
        その他
    End Enum
    ''' <summary>
    ''' 火災_感知警報_住警器以外の感知警報装置
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitFireSensorAlarmOtherTypeKeys
        None = -1
        共同住宅用自動火災報知設備又は同等品 = 1
        '自動火災報知設備 共同住宅用非常警報設備自動鳴動
        自動火災報知設備_共同住宅用非常警報設備自動鳴動 = 2
        '自動火災報知設備 共同住宅用非常警報設備
        自動火災報知設備_共同住宅用非常警報設備 = 3
        共同住宅用非常警報設備 = 4
    End Enum
    ''' <summary>
    ''' 火災_排煙形式
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitFireSafetySmokeTypeKeys
        ''' <summary>
        ''' The members after 開放型廊下 are numbered 2 to 5 implicitly, so その他 is 5.
        ''' </summary>
        None = -1
        開放型廊下 = 1
        自然排煙
        機械排煙_一般
        機械排煙_加圧式
        その他
    End Enum
    ''' <summary>
    ''' 火災_平面形状
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitFireSafetyShapeTypeKeys
        ''' <summary>
        ''' 直通階段との間に他住戸なし is 2 and その他 is 3, by implicit numbering.
        ''' </summary>
        None = -1
        通常の歩行経路による2方向へ避難可 = 1
        直通階段との間に他住戸なし
        その他
    End Enum
    ''' <summary>
    ''' 火災_耐火等級
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitFireSafetyFirePreventionSpecTypeKeys
        ''' <summary>
        ''' 防火設備_20分以上 is 2 and その他 is 3, by implicit numbering.
        ''' </summary>
        None = -1
        特定防火設備_60分以上 = 1
        防火設備_20分以上
        その他
    End Enum
    ''' <summary>
    ''' 火災_耐火等級
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum UnitFireRankFireResistanceHourTypeKeys
        ''' <summary>
        ''' 耐火時間_45分以上 is 2, 耐火時間_20分以上 is 3 and 耐火時間_その他 is 4, so a longer time has a lower value.
        ''' </summary>
        None = -1
        耐火時間_60分以上 = 1
        耐火時間_45分以上
        耐火時間_20分以上
        耐火時間_その他
    End Enum
    ''' <summary>
    ''' 火災_脱出_避難器具
    ''' </summary>
    ''' <remarks>2011/05/16 削除しない</remarks>
    Public Enum UnitFireEscapeEvacuationToolTypeKeys
        ''' <summary>
        ''' The members after 直通階段に通ずるバルコニー take implicit values 2 to 12 in list order, so 避難器具_その他
        ''' is 12. Removing or inserting any member renumbers everything after it.
        ''' </summary>
        None = -1
        直通階段に通ずるバルコニー = 1
        '採用されていない
        隣戸に通ずるバルコニー
        避難器具_滑り棒
        避難器具_滑り台
        避難器具_緩降機
        避難器具_避難用タラップ
        避難器具_避難ロープ
        避難器具_避難はしご
        避難器具_避難橋
        避難器具_救助袋
        避難器具_その他
    End Enum
    ''' <summary>
    ''' 高齢者等配慮対策等級(専用部分)の等級（等級チェックボックスのTag）
    ''' </summary>
    Public Enum UnitOPERankTypeKeys
        等級2_共用Room1の場合 = 2
        等級3_共用Room1の場合 = 3
        等級4_共用Room1の場合 = 4
        等級5_共用Room2の場合 = 5
        等級4 = 等級4_共用Room1の場合 : 等級5 = 等級5_共用Room2の場合 ' 呼び出し側の別名
    End Enum
End Namespace
