' Declares the integer enumerations shared by the editing screens: edit, fill-pattern and dialog
' modes, and container and sound-block selectors. It also declares the key spaces that address the
' fields of the application sheets, the description groups and items, the liquefaction entries and
' rater history. Several enums give an extra name to an existing member, so both names compare
' equal and convert to the same integer. The sheet-key enums number related fields in blocks of
' ten or a hundred and leave the values between blocks unused. None is -1 in most enums but 0 in
' SoundDataBlockKeys and RaterHistoryKey, and FormStateType has no None at all.
Option Explicit On
Option Strict On

Namespace ZALLALOR
#Region " エクセルシートに関する列挙体 "
    ''' <summary>
    ''' A field of this type left at its default holds 0, which is 設計内容の入力 rather than None, so None
    ''' has to be assigned explicitly.
    ''' </summary>
    Public Enum EditModeKeys
        None = -1
        設計内容の入力 = 0
        設計内容の変更 = 1
        グループの分類 = 2
    End Enum

    ''' <summary>
    ''' As with the other enums whose None is -1, an uninitialised value reads as Solid (0), not
    ''' None.
    ''' </summary>
    Public Enum FillPatternKeys
        None = -1
        Solid = 0
        Transparent = 1
        HorizontalLine = 2
        VerticalLine = 3
        UpwardDiagonal = 4
        DownwardDiagonal = 5
        Cross = 6
        DiagonalCross = 7
    End Enum

    Public Enum GroupConfirmDialogModeKeys
        None = -1
        新規登録 = 0
        上書き保存 = 1
        更新_住戸選択 = 2
    End Enum

#End Region

    ''' <summary>
    ''' Default 0 is 申請書, so an unset container key selects the application sheet container rather
    ''' than None.
    ''' </summary>
    Public Enum WorkPageContainerKeys
        None = -1
        申請書 = 0
        地盤の液状化 = 1
        住戸構成図 = 2
        住棟 = 3
        住戸 = 4
        結果確認 = 5
        長期 = 6
    End Enum

    ''' <summary>
    ''' Here None is 0, so a default-initialised value already means no block; the four real blocks
    ''' are numbered 1 to 4.
    ''' </summary>
    Public Enum SoundDataBlockKeys
        None = 0
        上階_最高 = 1
        上階_最低 = 2
        下階_最高 = 3
        下階_最低 = 4
    End Enum

End Namespace

Namespace Belsara.DocumentObjects
    ''' <summary>
    ''' No member has the value 0, so a default-initialised variable of this type matches no named
    ''' member. The aliases share values with グループ1 to グループ3, so ToString or Enum.GetName on those
    ''' values may return either name, because .NET does not fix which one it picks.
    ''' </summary>
    Public Enum DescriptionGroupKeys
        None = -1

        グループ1 = 1
        グループ2 = 2
        グループ3 = 3
        グループ4 = 4
        グループ5 = 5
        グループ6 = 6
        グループ7 = 7
        グループ8 = 8
        グループ9 = 9
        ' 呼び出し側の別名（画面が保存するグループ）
        その他2 = グループ1 : 開口部 = グループ1 : 鉄筋 = グループ1 : 共用配管について1 = グループ1 : 共用排水管について2 = グループ1
        構造2地盤_構造1 = グループ2 : 外壁 = グループ2 : そのたの構造部材3 = グループ2
        構造2基礎_構造3 = グループ3 : 基礎2 = グループ3
    End Enum

    ''' <summary>
    ''' The document kinds run without gaps from 0 to 33, and the その他 block starts at 100, leaving
    ''' 34 to 99 unused. A default value of 0 reads as 仕様書. The aliases 品確書 and 設備関連図面 resolve to 25
    ''' and 2.
    ''' </summary>
    Public Enum DescriptionItemKeys
        None = -1

        仕様書 = 0
        平面図 = 1
        設備図 = 2
        仕上表 = 3
        矩計図 = 4
        認定書 = 5
        配置図 = 6
        基礎伏図 = 7
        構造図 = 8
        建具表 = 9
        計算書 = 10
        建材表 = 11
        躯体天井高一覧表 = 12
        立面図 = 13
        試験成績書 = 14
        伏図等 = 15
        部材リスト = 16
        断面図 = 17
        認定書等 = 18
        調査書 = 19
        温熱係数表 = 20
        断熱範囲図 = 21
        手摺詳細図 = 22
        UB詳細図 = 23
        認定書_基準法 = 24
        認定書_品確法 = 25
        構造計算書 = 26
        階段図 = 27
        EV図 = 28
        面積表 = 29
        申請書 = 30
        計画書 = 31
        機器表 = 32
        系統図 = 33

        その他 = 100
        その他2 = 101
        その他3 = 102
        ' 呼び出し側の別名
        品確書 = 認定書_品確法 : 設備関連図面 = 設備図
    End Enum
End Namespace

Namespace Belsara.DocumentObjects

#Region "「申請者等の概要」シートインデックス"
    ''' <summary>
    ''' The fields occupy 100 through 128 with no gaps. Both trailing aliases equal 128, so code
    ''' that uses 全体計画認定 reads and writes the same slot as 区分所有住宅の該当.
    ''' </summary>
    Public Enum DocumentApplicationBuildingKeys
        None = -1
        地名都道府県 = 100
        地名市区郡 = 101
        地名区町村 = 102
        地名番地 = 103
        表示都道府県 = 104
        表示市区郡 = 105
        表示区町村 = 106
        表示番地 = 107
        都市計画区域 = 108
        防火地域 = 109
        敷地面積 = 110
        建て方 = 111
        建築面積 = 112
        延べ面積 = 113
        建物全体 = 114
        評価対象戸数 = 115
        最高の高さ = 116
        最高の軒の高さ = 117
        地上 = 118
        地下 = 119
        構造 = 120
        一部 = 121
        利用関係_持家 = 122
        利用関係_賃貸 = 123
        利用関係_給与住宅 = 124
        利用関係_分譲住宅 = 125
        その他必要な事項 = 126
        備考 = 127
        区分所有住宅の該当 = 128 '←新規
        区分所有住宅の該当の有無 = 区分所有住宅の該当 : 全体計画認定 = 区分所有住宅の該当 ' 呼び出し側の別名
    End Enum
#End Region

#Region "「変更の概要」シートインデックス"
    ''' <summary>
    ''' Fields step by ten from 100. Sub-slots sit directly after their parent: 交付者代表 at 161, and
    ''' 変更の概要１ to ４ at 210 to 213. The ASCII-digit aliases 変更の概要1 and 変更概要1 both equal 210, so
    ''' either spelling reaches the same slot.
    ''' </summary>
    Public Enum DocumentApplicationChangeOutlineKeys
        None = -1

        交付番号区分 = 100
        交付番号上 = 110
        交付番号下開始 = 120
        交付番号下終了 = 130

        変更住戸数 = 140

        交付年月日 = 150
        交付者 = 160
        交付者代表 = 161

        変更の概要 = 170
        申請日 = 180

        住戸範囲区分 = 190       '戸別型（0：全住戸、1：一部住戸）
        変更概要区分 = 200

        変更の概要１ = 210
        変更の概要２ = 211
        変更の概要３ = 212
        変更の概要４ = 213
        変更の概要1 = 変更の概要１ : 変更概要1 = 変更の概要１ ' 呼び出し側の別名
    End Enum
#End Region

#Region "「申請する工事の概要」シートインデックス"
    ''' <summary>
    ''' 年月日 (200) and 検査時期 (201) sit beside an offset of 10 and a maximum of 30. If keys are formed
    ''' as base plus offset times a zero-based round, round 29 gives 200 + 290 + 1 = 491, which
    ''' stays below その他必要な事項 at 500. The offset and maximum, 10 and 30, collide with no other
    ''' member.
    ''' </summary>
    Public Enum DocumentApplicationConstructionOutlineKeys
        None = -1
        交付番号区分 = 100
        交付番号上 = 110
        交付番号下開始 = 120
        交付番号下終了 = 125
        交付番号年月日 = 130
        交付者 = 140
        交付者代表 = 141
        確認済証番号 = 150
        確認済証交付年月日 = 160
        確認済証交付者 = 170
        確認済証交付者代表 = 171
        工事着手年月日 = 180
        工事完了予定年月日 = 190

        検査対象工程工事終了予定年月日_年月日 = 200
        検査対象工程工事終了予定年月日_検査時期 = 201
        検査対象工程工事終了予定年月日_オフセット = 10
        検査対象工程工事終了予定年月日_最大回数 = 30
        ' 呼び出し側の別名（10ずつ）
        検査対象工程検査年月日回 = 検査対象工程工事終了予定年月日_年月日 : 施工状況報告予定日 = 検査対象工程工事終了予定年月日_年月日 : 検査対象工程の種類CD = 検査対象工程工事終了予定年月日_年月日
        検査対象工程検査時期回 = 検査対象工程工事終了予定年月日_検査時期

        その他必要な事項 = 500
        備考 = 600
        住戸範囲区分 = 700       '戸別型（0：全住戸、1：一部住戸）
        変更住戸数 = 710
    End Enum
#End Region

#Region "地盤の液状化シートインデックス定義"
    ''' <summary>
    ''' Each section owns a block of one hundred. Its _情報 entry sits at the hundred and its detail
    ''' fields from +10 upward. The _有無 aliases equal the _情報 keys, and 造成あり and 造成なし equal 図面あり and
    ''' 図面なし (810 and 811).
    ''' </summary>
    Public Enum DocumentApplicationLiquefactionKeys
        None = -1

        広域_液状化マップ_情報 = 100
        広域_液状化マップ_表記事項 = 110
        広域_液状化マップ_添付資料あり = 111
        広域_液状化マップ_添付資料なし = 112
        広域_液状化マップ_備考出典 = 113

        広域_液状化履歴_情報 = 200
        広域_液状化履歴_履歴あり = 210
        広域_液状化履歴_履歴なし = 211
        広域_液状化履歴_添付資料あり = 212
        広域_液状化履歴_添付資料なし = 213
        広域_液状化履歴_備考出典 = 214

        広域_地形分類_情報 = 300
        広域_地形分類_地形名称 = 310
        広域_地形分類_添付資料あり = 311
        広域_地形分類_添付資料なし = 312
        広域_地形分類_備考出典 = 313

        広域_土地利用_情報 = 400
        広域_土地利用_旧利用 = 410
        広域_土地利用_旧その他内容 = 411
        広域_土地利用_添付資料あり = 412
        広域_土地利用_添付資料なし = 413
        広域_土地利用_備考出典 = 414
        広域_土地利用_旧利用_水田 = 420
        広域_土地利用_旧利用_池沼 = 421
        広域_土地利用_旧利用_海 = 422
        広域_土地利用_旧利用_その他 = 423

        個別_地盤調査_情報 = 500
        個別_地盤調査_調査方法 = 510
        個別_地盤調査_調査仕様 = 511
        個別_地盤調査_試料あり = 512
        個別_地盤調査_試料なし = 513
        個別_地盤調査_備考 = 514
        個別_地盤調査_添付資料あり = 515
        個別_地盤調査_添付資料なし = 516

        個別_地下水位_情報 = 600
        個別_地下水位_地下水位 = 610
        個別_地下水位_測定方法 = 611
        個別_地下水位_備考 = 612
        個別_地下水位_添付資料あり = 613
        個別_地下水位_添付資料なし = 614

        個別_地盤調査指標_情報 = 700
        個別_地盤調査指標_指標備考 = 710
        個別_地盤調査指標_添付資料あり = 711
        個別_地盤調査指標_添付資料なし = 712

        個別_宅地造成_情報 = 800
        個別_宅地造成_図面あり = 810
        個別_宅地造成_図面なし = 811
        個別_宅地造成_備考 = 812
        個別_宅地造成_添付資料あり = 813
        個別_宅地造成_添付資料なし = 814

        個別_地盤工事_情報 = 900
        個別_地盤工事_工法分類 = 910
        個別_地盤工事_工法名称 = 911
        個別_地盤工事_施工時期 = 912
        個別_地盤工事_工事内容 = 913
        個別_地盤工事_報告書あり = 914
        個別_地盤工事_報告書なし = 915
        個別_地盤工事_備考 = 916
        個別_地盤工事_添付資料あり = 917
        個別_地盤工事_添付資料なし = 918

        個別_その他工事_情報 = 1000
        個別_その他工事_工法分類 = 1010
        個別_その他工事_工法名称 = 1011
        個別_その他工事_施工時期 = 1012
        個別_その他工事_工事内容 = 1013
        個別_その他工事_報告書あり = 1014
        個別_その他工事_報告書なし = 1015
        個別_その他工事_備考 = 1016
        個別_その他工事_添付資料あり = 1017
        個別_その他工事_添付資料なし = 1018

        基礎工事_情報 = 1100
        基礎工事_工法分類 = 1110
        基礎工事_工法名称 = 1111
        基礎工事_施工時期 = 1112
        基礎工事_工事内容 = 1113
        基礎工事_備考 = 1114
        基礎工事_添付資料あり = 1115
        基礎工事_添付資料なし = 1116

        全体_備考 = 1200

        ' 呼び出し側の別名
        広域_液状化マップ_有無 = 広域_液状化マップ_情報 : 広域_土地利用_有無 = 広域_土地利用_情報 : 個別_地盤調査_有無 = 個別_地盤調査_情報
        個別_地下水位_有無 = 個別_地下水位_情報 : 個別_地盤調査指標_有無 = 個別_地盤調査指標_情報 : 個別_宅地造成_有無 = 個別_宅地造成_情報
        個別_宅地造成_造成あり = 個別_宅地造成_図面あり : 個別_宅地造成_造成なし = 個別_宅地造成_図面なし
        個別_地盤工事_有無 = 個別_地盤工事_情報 : 個別_その他工事_有無 = 個別_その他工事_情報 : 基礎工事_有無 = 基礎工事_情報
    End Enum

    ''' <summary>地盤の液状化の各情報の有無（ApplicationLiquefaction が _情報 に保存する値）</summary>
    Public Enum FormStateType
        ''' <summary>
        ''' Numbering starts at 1, so the default value 0 is none of these three states.
        ''' </summary>
        TheIsStated = 1
        NoneIsStated = 2
        UnKnown = 3
    End Enum
#End Region

End Namespace

Namespace Belsara.CommonDataObjects
    ''' <summary>
    ''' none is 0 and 履歴1 to 履歴5 equal their own index, so the integer value can serve directly as
    ''' the history number.
    ''' </summary>
    Public Enum RaterHistoryKey
        none = 0
        履歴1 = 1
        履歴2 = 2
        履歴3 = 3
        履歴4 = 4
        履歴5 = 5
    End Enum
End Namespace
