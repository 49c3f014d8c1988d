' Fills one building-level record sheet of a virtual Excel workbook from the current document's
' structure, fire, deterioration, maintenance and renewal data. Each value becomes a check mark (■
' set, □ clear), a grade number or free text, placed at a cell addressed by one of the private
' CellKey enums. UpdateVirtualExcelSheet dispatches on the sheet name that SheetName derives from
' the constructor flags and the building's construction type. It runs the structure, shared
' ground/foundation and deterioration writers that fit that construction, then fire, maintenance
' and renewal where the sheet qualifies. Each part writer reads one document object through
' GetBoolValue, GetIntValue or GetValue, writes its cells, then passes its submitted-document
' group to mountDocument and mountOtherDocument. SheetName must be read before
' UpdateVirtualExcelSheet, because the dispatch uses the name that SheetName caches in _sheetName.
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 書面作成_説明記録書 ヘッダ部分
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfBuildingDescription
        Inherits PrintSheetBase
#Region "列挙体"
#Region "住棟_構造部分_共通部分"
        ''' <summary>
        ''' 記録書　構造共通の番号
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKey_10Common As Integer
            ''' <summary>
            ''' 【その他】免震建築物にチェック
            ''' </summary>
            ''' <remarks></remarks>
            構造その他_免震 = 1_013_010
            ''' <summary>
            ''' 【その他】その他チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造その他_その他 = 1_013_011
            ''' <summary>
            ''' 【その他】免震建築物　平成１２年建設省告示にチェック
            ''' </summary>
            ''' <remarks></remarks>
            構造その他_免震建築物_H12 = 1_013_100
            ''' <summary>
            ''' 【その他】免震建築物　大臣認定書の活用にチェック
            ''' </summary>
            ''' <remarks></remarks>
            構造その他_免震建築物_大臣認定書の活用 = 1_013_101
            ''' <summary>
            ''' 【その他】免震建築物　その他にチェック
            ''' </summary>
            ''' <remarks></remarks>
            構造その他_免震建築物_その他 = 1_013_102
            ''' <summary>
            ''' 【その他】免震建築物　免震層及び免震材料の維持管理に関する図書の作成
            ''' </summary>
            ''' <remarks></remarks>
            構造その他_免震建築物_図書の作成 = 1_013_110
            ''' <summary>
            ''' 【耐風】
            ''' </summary>
            ''' <remarks></remarks>
            構造耐風_等級 = 1_014_010
            ''' <summary>
            ''' 【地盤】地盤の許容応力度にチェック
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_地盤の許容応力度 = 1_014_100
            ''' <summary>
            ''' 【地盤】KNm2
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_地盤の許容応力度KNM = 1_014_101
            ''' <summary>
            ''' 【地盤】杭状改良地盤にチェック
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_杭状改良地盤 = 1_014_110
            ''' <summary>
            ''' 【地盤】杭状改良地盤　許容支持力度選択チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_杭状改良地盤_許容支持力度_チェック = 1_014_111
            ''' <summary>
            ''' 【地盤】杭状改良地盤　許容支持力度
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_杭状改良地盤_許容支持力度 = 1_014_112
            ''' <summary>
            ''' 【地盤】杭状改良地盤　許容支持力選択チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_杭状改良地盤_許容支持力_チェック = 1_014_113
            ''' <summary>
            ''' 【地盤】杭状改良地盤　許容支持力
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_杭状改良地盤_許容支持力 = 1_014_114
            ''' <summary>
            ''' 【地盤】杭の許容支持力にチェック
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_杭の許容支持力 = 1_014_120
            ''' <summary>
            ''' 【地盤】杭の許容支持力KN/本
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_杭の許容支持力KN本 = 1_014_121
            ''' <summary>
            ''' 【地盤】地盤の許容応力度　地盤調査方法等
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_地盤調査方法等 = 1_014_130
            ''' <summary>
            ''' 【地盤】地盤の許容応力度　地盤改良　有にチェック
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_地盤改良有 = 1_014_140
            ''' <summary>
            ''' 【地盤】地盤の許容応力度　地盤改良　方法
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_地盤改良有_方法 = 1_014_141
            ''' <summary>
            ''' 【地盤】提出書類　仕様書
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_仕様書 = 1_014_900
            ''' <summary>
            ''' 【地盤】提出書類　調査書
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_調査書 = 1_014_901
            ''' <summary>
            ''' 【地盤】提出書類１　チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_提出書1チェック = 1_014_902
            ''' <summary>
            ''' 【地盤】提出書類１　書名
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_提出書1書名 = 1_014_903
            ''' <summary>
            ''' 【地盤】提出書類２　チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_提出書2チェック = 1_014_904
            ''' <summary>
            ''' 【地盤】提出書類２　書名
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_提出書2書名 = 1_014_905
            ''' <summary>
            ''' 【地盤】提出書類３　チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_提出書3チェック = 1_014_906
            ''' <summary>
            ''' 【地盤】提出書類３　書名
            ''' </summary>
            ''' <remarks></remarks>
            構造地盤_提出書3書名 = 1_014_907
            ''' <summary>
            ''' 【耐積雪】該当なし
            ''' </summary>
            ''' <remarks></remarks>
            構造耐積雪_評価対象外 = 1_015_000
            ''' <summary>
            ''' 【耐積雪】
            ''' </summary>
            ''' <remarks></remarks>
            構造耐積雪_等級 = 1_015_010
            ''' <summary>
            ''' 【基礎】直接基礎選択
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_直接基礎 = 1_016_100
            ''' <summary>
            ''' 【基礎】直接基礎　構造方法　鉄筋コンクリート造チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_基礎の構造方法_鉄筋コンクリート造 = 1_016_101
            ''' <summary>
            ''' 【基礎】直接基礎　構造方法　その他チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_基礎の構造方法_その他 = 1_016_102
            ''' <summary>
            ''' 【基礎】直接基礎　構造方法　その他：内容
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_基礎の構造方法_その他内容 = 1_016_103
            ''' <summary>
            ''' 【基礎】直接基礎　形式　布基礎チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_基礎の形式_布基礎 = 1_016_104
            ''' <summary>
            ''' 【基礎】直接基礎　形式　べた基礎チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_基礎の形式_べた基礎 = 1_016_105
            ''' <summary>
            ''' 【基礎】直接基礎　形式　独立基礎チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_基礎の形式_独立基礎 = 1_016_106
            ''' <summary>
            ''' 【基礎】直接基礎　形式　その他チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_基礎の形式_その他 = 1_016_107
            ''' <summary>
            ''' 【基礎】直接基礎　形式　その他内容
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_基礎の形式_その他内容 = 1_016_108
            ''' <summary>
            ''' 【基礎】杭基礎選択
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_杭基礎 = 1_016_110
            ''' <summary>
            ''' 【基礎】杭基礎　支持杭
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_杭基礎_支持杭 = 1_016_111
            ''' <summary>
            ''' 【基礎】杭基礎　摩擦杭
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_杭基礎_摩擦杭 = 1_016_112
            ''' <summary>
            ''' 【基礎】杭基礎　杭径
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_杭基礎_杭径 = 1_016_113
            ''' <summary>
            ''' 【基礎】杭基礎　杭長
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_杭基礎_杭長 = 1_016_114
            ''' <summary>
            ''' 【基礎】提出書類　仕様書
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_仕様書 = 1_016_900
            ''' <summary>
            ''' 【基礎】提出書類　調査書
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_調査書 = 1_016_901
            ''' <summary>
            ''' 【基礎】提出書類　構造図
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_構造図 = 1_016_902
            ''' <summary>
            ''' 【基礎】提出書類１　チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_提出書1チェック = 1_016_903
            ''' <summary>
            ''' 【基礎】提出書類１　書名
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_提出書1書名 = 1_016_904
            ''' <summary>
            ''' 【基礎】提出書類２　チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_提出書2チェック = 1_016_905
            ''' <summary>
            ''' 【基礎】提出書類２　書名
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_提出書2書名 = 1_016_906
            ''' <summary>
            ''' 【基礎】提出書類３　チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_提出書3チェック = 1_016_907
            ''' <summary>
            ''' 【基礎】提出書類３　書名
            ''' </summary>
            ''' <remarks></remarks>
            構造基礎_提出書3書名 = 1_016_908
        End Enum
#End Region
#Region "住棟_構造部分_ＳＲＣ"
        ''' <summary>
        ''' 記録書　構造部分ＳＲＣ造の番号
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKey_10SRC As Integer
            ''' <summary>
            ''' 【耐震】倒壊等防止　認定書等の活用
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_認定書等 = 1_010_000
            ''' <summary>
            ''' 【耐震】倒壊等防止　評価対象外
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_評価対象外 = 1_011_000
            ''' <summary>
            ''' 【耐震】倒壊等防止　等級
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_等級 = 1_011_010
            ''' <summary>
            ''' 【耐震】倒壊等防止　限界耐力計算
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_限界耐力計算 = 1_011_100
            ''' <summary>
            ''' 【耐震】倒壊等防止　保有水平耐力計算　ルート３
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_保有水平耐力計算 = 1_011_101
            ''' <summary>
            ''' 【耐震】倒壊等防止　許容応力度等計算　ルート２
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_許容応力度等計算 = 1_011_102
            ''' <summary>
            ''' 【耐震】倒壊等防止　許容応力度計算　ルート１
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_許容応力度計算 = 1_011_103
            ''' <summary>
            ''' 【耐震】倒壊等防止　その他の計算方法
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_その他の計算方法 = 1_011_104
            ''' <summary>
            ''' 【耐震】倒壊等防止　大臣認定書の活用
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_大臣認定書の活用 = 1_011_105
            ''' <summary>
            ''' 【耐震】提出書類　仕様書
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_仕様書 = 1_011_900
            ''' <summary>
            ''' 【耐震】提出書類　構造図
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_構造図 = 1_011_901
            ''' <summary>
            ''' 【耐震】提出書類　計算書
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_計算書 = 1_011_902
            ''' <summary>
            ''' 【耐震】提出書類　認定書
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_認定書 = 1_011_903
            ''' <summary>
            ''' 【耐震】提出書類　品確書
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_品確書 = 1_011_904
            ''' <summary>
            ''' 【耐震】提出書類１　チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_提出書1チェック = 1_011_905
            ''' <summary>
            ''' 【耐震】提出書類１　書名
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_提出書1書名 = 1_011_906
            ''' <summary>
            ''' 【耐震】提出書類２　チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_提出書2チェック = 1_011_907
            ''' <summary>
            ''' 【耐震】提出書類２　書名
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_提出書2書名 = 1_011_908
            ''' <summary>
            ''' 【耐震】提出書類３　チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_提出書3チェック = 1_011_909
            ''' <summary>
            ''' 【耐震】提出書類３　書名
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_提出書3書名 = 1_011_910
            ''' <summary>
            ''' 【耐震】評価員記入
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_評価員記入 = 1_011_911
            ''' <summary>
            ''' 【耐震】損傷防止　評価対象外
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_評価対象外 = 1_012_000
            ''' <summary>
            ''' 【耐震】損傷防止　等級
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_損傷防止_等級 = 1_012_010
        End Enum
#End Region
#Region "住棟_構造部分_木造"
        ''' <summary>
        ''' 記録書　構造部分木造の番号
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKey_10Wood As Integer
            ''' <summary>
            ''' 【耐震】倒壊等防止　認定書等の活用
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_認定書等 = 1_010_000
            ''' <summary>
            ''' 【耐震】倒壊等防止　評価対象外
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_評価対象外 = 1_011_000
            ''' <summary>
            ''' 【耐震】倒壊等防止　等級
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_等級 = 1_011_010
            ''' <summary>
            ''' 【耐震】倒壊等防止　壁量計算等
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_壁量計算等 = 1_011_100
            ''' <summary>
            ''' 【耐震】倒壊等防止　横架材　許容応力度計算
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_横架材_許容応力度計算 = 1_011_101
            ''' <summary>
            ''' 【耐震】倒壊等防止　横架材　スパン表
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_横架材_スパン表 = 1_011_102
            ''' <summary>
            ''' 【耐震】倒壊等防止　基礎　許容応力度計算
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_基礎_許容応力度計算 = 1_011_103
            ''' <summary>
            ''' 【耐震】倒壊等防止　基礎　スパン表
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_基礎_スパン表 = 1_011_104
            ''' <summary>
            ''' 【耐震】倒壊等防止　基準法の規定
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_倒壊等防止_基準法の規定 = 1_011_105
            ''' <summary>
            ''' 【耐震】提出書類　仕様書
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_仕様書 = 1_011_900
            ''' <summary>
            ''' 【耐震】提出書類　伏図等
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_伏図等 = 1_011_901
            ''' <summary>
            ''' 【耐震】提出書類　計算書
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_計算書 = 1_011_902
            ''' <summary>
            ''' 【耐震】提出書類　認定書
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_認定書 = 1_011_903
            ''' <summary>
            ''' 【耐震】提出書類　品確書
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_品確書 = 1_011_904
            ''' <summary>
            ''' 【耐震】提出書類１　チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_提出書1チェック = 1_011_905
            ''' <summary>
            ''' 【耐震】提出書類１　書名
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_提出書1書名 = 1_011_906
            ''' <summary>
            ''' 【耐震】提出書類２　チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_提出書2チェック = 1_011_907
            ''' <summary>
            ''' 【耐震】提出書類２　書名
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_提出書2書名 = 1_011_908
            ''' <summary>
            ''' 【耐震】提出書類３　チェック
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_提出書3チェック = 1_011_909
            ''' <summary>
            ''' 【耐震】提出書類３　書名
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_提出書3書名 = 1_011_910
            ''' <summary>
            ''' 【耐震】評価員記入
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_評価員記入 = 1_011_911
            ''' <summary>
            ''' 【耐震】損傷防止　評価対象外
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_評価対象外 = 1_012_000
            ''' <summary>
            ''' 【耐震】損傷防止　等級
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_損傷防止_等級 = 1_012_010
            ''' <summary>
            ''' 【耐震】損傷防止　許容応力度計算
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_損傷防止_許容応力度計算 = 1_012_100
            ''' <summary>
            ''' 【耐震】損傷防止　偏心率0.3以下
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_損傷防止_偏心率03以下 = 1_012_101
            ''' <summary>
            ''' 【耐震】損傷防止　許容応力度計算　ルート２
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_損傷防止_許容応力度計算_偏心率検討 = 1_012_110
            ''' <summary>
            ''' 【耐震】損傷防止　許容応力度計算　ルート１
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_損傷防止_許容応力度計算_告1540 = 1_012_111
            ''' <summary>
            ''' 【耐震】損傷防止　その他の計算法
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_損傷防止_その他の計算法 = 1_012_120
            ''' <summary>
            ''' 【耐震】損傷防止　大臣認定活用
            ''' </summary>
            ''' <remarks></remarks>
            構造耐震_損傷防止_大臣認定活用 = 1_012_130
        End Enum
#End Region
#Region "劣化対策（木造・ＳＲＣ）"
        ''' <summary>
        ''' 記録書　劣化対策の番号
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKey_30Wood As Integer
            ''' <summary>
            ''' 【劣化】　認定書等の活用
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_認定書等 = 3_010_000
            ''' <summary>
            ''' 【劣化】　等級
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_等級 = 3_011_000
            ''' <summary>
            ''' 【劣化】　外壁の軸組等　外壁通気構造等
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_通気構造等 = 3_011_010
            ''' <summary>
            ''' 【劣化】　外壁の軸組等　外壁通気構造等以外
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_通気構造等以外 = 3_011_011
            ''' <summary>
            ''' 【劣化】　外壁通気構造等　柱　製材　薬剤処理
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_柱_製材_薬剤処理 = 3_011_012
            ''' <summary>
            ''' 【劣化】　外壁通気　柱　製材　小径13.5
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_柱_製材_小径135 = 3_011_013
            ''' <summary>
            ''' 【劣化】　外壁通気　柱　製材　小径12
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_柱_製材_小径120 = 3_011_014
            ''' <summary>
            ''' 【劣化】　外壁通気　柱　製材　耐久性区分D1　小計12
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_柱_製材_耐久D_小計120 = 3_011_015
            ''' <summary>
            ''' 【劣化】　外壁通気　柱　製材　耐久性区分D1
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_柱_製材_耐久D = 3_011_016
            ''' <summary>
            ''' 【劣化】　外壁通気　柱　耐久性区分D1　ヒノキ等
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_柱_耐久D_ヒノキ等 = 3_011_017
            ''' <summary>
            ''' 【劣化】　外壁通気　軸材　製材　薬剤処理
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_軸材_製材_薬剤処理 = 3_011_018
            ''' <summary>
            ''' 【劣化】　外壁通気　軸材　耐久性区分D1　ヒノキ等
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_軸材_耐久D_ヒノキ等 = 3_011_019
            ''' <summary>
            ''' 【劣化】　外壁通気　軸材　耐久性区分D1
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_軸材_耐久D = 3_011_020
            ''' <summary>
            ''' 【劣化】　外壁通気　合板　薬剤処理
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_合板_薬剤処理 = 3_011_021
            ''' <summary>
            ''' 【劣化】　外壁通気　合板　耐久性区分D1
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_合板_耐久D = 3_011_022
            ''' <summary>
            ''' 【劣化】　外壁通気　K3以上の薬剤処理
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_K3以上薬剤処理 = 3_011_025
            ''' <summary>
            ''' 【劣化】　外壁通気　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_外壁_その他 = 3_011_030
            ''' <summary>
            ''' 【劣化】　土台　土台に接する外壁下端水切り
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_土台_外壁下端水切 = 3_011_040
            ''' <summary>
            ''' 【劣化】　土台　K3以上の薬剤処理
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_土台_K3以上薬剤処理 = 3_011_050
            ''' <summary>
            ''' 【劣化】　土台　耐久性区分D1　ヒノキ等
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_土台_耐久D_ヒノキ等 = 3_011_060
            ''' <summary>
            ''' 【劣化】　土台　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_土台_その他 = 3_011_070
            ''' <summary>
            ''' 【劣化】　浴室　ユニット
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_浴室_ユニット = 3_011_080
            ''' <summary>
            ''' 【劣化】　浴室　外壁軸組等の防腐措置等
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_浴室_防腐措置 = 3_011_081
            ''' <summary>
            ''' 【劣化】　浴室　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_浴室_その他 = 3_011_082
            ''' <summary>
            ''' 【劣化】　脱衣室　防水上有効な仕上げ
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_脱衣室_防水有効 = 3_011_090
            ''' <summary>
            ''' 【劣化】　脱衣室　外壁軸組等の防腐措置等
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_脱衣室_防腐措置 = 3_011_091
            ''' <summary>
            ''' 【劣化】　脱衣室　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_脱衣室_その他 = 3_011_092
            ''' <summary>
            ''' 【劣化】　防蟻措置　有（以下により措置）
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_防蟻措置 = 3_011_100
            ''' <summary>
            ''' 【劣化】　防蟻　措置区域外
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_防蟻_対象外 = 3_011_101
            ''' <summary>
            ''' 【劣化】　防蟻　べた基礎等
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_防蟻_べた基礎 = 3_011_102
            ''' <summary>
            ''' 【劣化】　防蟻　土壌処理
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_防蟻_土壌処理 = 3_011_103
            ''' <summary>
            ''' 【劣化】　防蟻　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_防蟻_その他 = 3_011_104
            ''' <summary>
            ''' 【劣化】　基礎高　基礎の高さ400mm
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_基礎高400以上 = 3_011_200
            ''' <summary>
            ''' 【劣化】　床下防湿措置等　防湿方法　措置
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下防湿_方法 = 3_011_210
            ''' <summary>
            ''' 【劣化】　床下防湿措置等　防湿方法　コンクリート打設
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下防湿_コンクリート = 3_011_211
            ''' <summary>
            ''' 【劣化】　床下防湿措置等　防湿方法　防湿フィルム
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下防湿_防湿フィルム = 3_011_212
            ''' <summary>
            ''' 【劣化】　床下防湿措置等　防湿方法　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下防湿_その他 = 3_011_213
            ''' <summary>
            ''' 【劣化】　床下防湿措置等　換気措置
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下換気措置 = 3_011_220
            ''' <summary>
            ''' 【劣化】　床下防湿措置等　換気措置　換気口
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下換気_換気口 = 3_011_221
            ''' <summary>
            ''' 【劣化】　床下防湿措置等　換気措置　ねこ土台
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下換気_ねこ土台 = 3_011_222
            ''' <summary>
            ''' 【劣化】　床下防湿措置等　換気措置　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下換気_その他 = 3_011_223
            ''' <summary>
            ''' 【劣化】　床下防湿措置等　換気措置　基礎断熱工法
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下換気_基礎断熱工法 = 3_011_224
            ''' <summary>
            ''' 【劣化】　小屋裏換気　小屋裏　有
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_小屋裏換気_有 = 3_011_230
            ''' <summary>
            ''' 【劣化】　小屋裏換気　小屋裏　無
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_小屋裏換気_無 = 3_011_231
            ''' <summary>
            ''' 【劣化】　その他の構造部材　該当なし
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_部材_基準適合 = 3_011_240
            ''' <summary>
            ''' 【劣化】　提出書類　仕上げ表
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_仕上表 = 3_011_900
            ''' <summary>
            ''' 【劣化】　提出書類　立面図
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_立面図 = 3_011_901
            ''' <summary>
            ''' 【劣化】　提出書類　断面図
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_断面図 = 3_011_902
            ''' <summary>
            ''' 【劣化】　提出書類　矩計（かなばかり）図
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_矩計図 = 3_011_903
            ''' <summary>
            ''' 【劣化】　提出書類　伏図等
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_伏図等 = 3_011_904
            ''' <summary>
            ''' 【劣化】　提出書類１　チェック
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書1_チェック = 3_011_905
            ''' <summary>
            ''' 【劣化】　提出書類１　書名
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書1_書名 = 3_011_906
            ''' <summary>
            ''' 【劣化】　提出書類２　チェック
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書2_チェック = 3_011_907
            ''' <summary>
            ''' 【劣化】　提出書類２　書名
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書2_書名 = 3_011_908
            ''' <summary>
            ''' 【劣化】　提出書類３　チェック
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書3_チェック = 3_011_909
            ''' <summary>
            ''' 【劣化】　提出書類３　書名
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書3_書名 = 3_011_910
            ''' <summary>
            ''' 【劣化】　評価員記入
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_評価員記入 = 3_011_911
        End Enum
#End Region
#Region "劣化対策（鉄筋）"
        ''' <summary>
        ''' 記録書　劣化対策_鉄筋の番号
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKey_30Rc As Integer
            ''' <summary>
            ''' 【劣化】　認定書等の活用
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_認定書等 = 3_010_000
            ''' <summary>
            ''' 【劣化】　等級
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_等級 = 3_011_000
            ''' <summary>
            ''' 【劣化】　コンクリートの種類　普通コンクリート
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_普通コンクリート = 3_011_010
            ''' <summary>
            ''' 【劣化】　コンクリートの種類　軽量コンクリート
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_軽量コンクリート = 3_011_011
            ''' <summary>
            ''' 【劣化】　セメントの種類　普通ポルトランドセメント
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_普通ポルトランドセメント = 3_011_020
            ''' <summary>
            ''' 【劣化】　セメントの種類　フライアッシュセメント
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_フライアッシュセメント = 3_011_021
            ''' <summary>
            ''' 【劣化】　セメントの種類　中庸低熱ポルトランドセメント
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_中庸低熱ポルトランドセメント = 3_011_022
            ''' <summary>
            ''' 【劣化】　セメントの種類　高炉セメント
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_高炉セメント = 3_011_023
            ''' <summary>
            ''' 【劣化】　セメントの種類　その他ポルトランドセメント
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_その他ポルトランドセメント = 3_011_024
            ''' <summary>
            ''' 【劣化】　水セメント比　等級３　５０以下
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_水セメント比_50以下 = 3_011_030
            ''' <summary>
            ''' 【劣化】　水セメント比　等級２　５５以下
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_水セメント比_55以下 = 3_011_031
            ''' <summary>
            ''' 【劣化】　水セメント比　６０以下
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_水セメント比_60以下 = 3_011_032
            ''' <summary>
            ''' 【劣化】　最小かぶり厚さ水セメント比に応じたかぶり厚を確保
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_水セメント比_かぶり厚確保 = 3_011_033
            ''' <summary>
            ''' 【劣化】　施工誤差を考慮し設定
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_施工誤差考慮かぶり厚 = 3_011_040
            ''' <summary>
            ''' 【劣化】　スランプ　3.3N/mm以上３３N/m2未満　スランプ１８cm以下
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_スランプ_33N未満18cm以下 = 3_011_050
            ''' <summary>
            ''' 【劣化】　スランプ　3.3N/mm以上３３N/m2以上　スランプ２１cm以下
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_スランプ_33N以上21cm以下 = 3_011_051
            ''' <summary>
            ''' 【劣化】　スランプ　その他フロー値管理等
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_スランプ_フロー値管理等 = 3_011_052
            ''' <summary>
            ''' 【劣化】　単位水量　単位水量をm3＝１８５kg以下
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_単位水量_185m3以下 = 3_011_060
            ''' <summary>
            ''' 【劣化】　単位水量　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_単位水量_その他 = 3_011_061
            ''' <summary>
            ''' 【劣化】　空気量　4.6パーセント
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_空気量_4_6パーセント = 3_011_070
            ''' <summary>
            ''' 【劣化】　空気量　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_空気量_その他 = 3_011_071
            ''' <summary>
            ''' 【劣化】　空気量　その他詳細
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_空気量_その他詳細 = 3_011_072
            ''' <summary>
            ''' 【劣化】　施工計画等　コンクリートの充填方法等　JASS5の７節８節「コンクリート工事」に準拠
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_施工計画_JASS準拠 = 3_011_080
            ''' <summary>
            ''' 【劣化】　施工計画等　コンクリートの充填方法等　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_施工計画_その他 = 3_011_081
            ''' <summary>
            ''' 【劣化】　その他の構造部材　建築基準法に適合
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_その他_建築基準法適合 = 3_011_090
            ''' <summary>
            ''' 【劣化】　提出書類　仕様書
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_仕様書 = 3_011_900
            ''' <summary>
            ''' 【劣化】　提出書類　構造図
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_構造図 = 3_011_901
            ''' <summary>
            ''' 【劣化】　提出書類１　チェック
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書1_チェック = 3_011_902
            ''' <summary>
            ''' 【劣化】　提出書類１　書名
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書1_書名 = 3_011_903
            ''' <summary>
            ''' 【劣化】　提出書類２　チェック
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書2_チェック = 3_011_904
            ''' <summary>
            ''' 【劣化】　提出書類２　書名
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書2_書名 = 3_011_905
            ''' <summary>
            ''' 【劣化】　提出書類３　チェック
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書3_チェック = 3_011_906
            ''' <summary>
            ''' 【劣化】　提出書類３　書名
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書3_書名 = 3_011_907
            ''' <summary>
            ''' 【劣化】　評価員記入
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_評価員記入 = 3_011_908
        End Enum
#End Region
#Region "劣化対策（鉄骨）"
        ''' <summary>
        ''' 記録書　劣化対策_鉄骨の番号
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKey_30Steel As Integer
            ''' <summary>
            ''' 【劣化】　認定書等の活用
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_認定書等 = 3_010_000
            ''' <summary>
            ''' 【劣化】　等級
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_等級 = 3_011_000
            ''' <summary>
            ''' 【劣化】　構造躯体　一般部　鋼材の厚さに応じた防錆措置
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_躯体_一般部_防錆措置 = 3_011_010
            ''' <summary>
            ''' 【劣化】　構造躯体　一般部　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_躯体_一般部_その他 = 3_011_011
            ''' <summary>
            ''' 【劣化】　構造躯体　柱脚部　鋼材の厚さに応じた防錆措置
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_躯体_柱脚部_防錆措置 = 3_011_020
            ''' <summary>
            ''' 【劣化】　構造躯体　柱脚部　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_躯体_柱脚部_その他 = 3_011_021
            ''' <summary>
            ''' 【劣化】　構造躯体　その他　鋼材の厚さに応じた防錆措置
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_躯体_その他_防錆措置 = 3_011_030
            ''' <summary>
            ''' 【劣化】　構造躯体　その他　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_躯体_その他_その他 = 3_011_031
            ''' <summary>
            ''' 【劣化】　床下防湿措置　防湿方法　コンクリート打設等
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下防湿_方法 = 3_011_040
            ''' <summary>
            ''' 【劣化】　床下防湿措置　防湿方法　コンクリート打設等　コンクリート打設等
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下防湿_コンクリート = 3_011_041
            ''' <summary>
            ''' 【劣化】　床下防湿措置　防湿方法　コンクリート打設等　防湿シート
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下防湿_防湿フィルム = 3_011_042
            ''' <summary>
            ''' 【劣化】　床下防湿措置　防湿方法　コンクリート打設等　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下防湿_その他 = 3_011_043
            ''' <summary>
            ''' 【劣化】　床下換気措置　換気措置
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下換気措置 = 3_011_050
            ''' <summary>
            ''' 【劣化】　床下換気措置　換気措置　換気口
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下換気_換気口 = 3_011_051
            ''' <summary>
            ''' 【劣化】　床下換気措置　換気措置　ねこ土台
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下換気_ねこ土台 = 3_011_052
            ''' <summary>
            ''' 【劣化】　床下換気措置　換気措置　その他
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下換気_その他 = 3_011_053
            ''' <summary>
            ''' 【劣化】　床下換気　基礎断工法
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_床下換気_基礎断熱工法 = 3_011_054
            ''' <summary>
            ''' 【劣化】　小屋裏換気　小屋裏
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_小屋裏換気_有 = 3_011_060
            ''' <summary>
            ''' 【劣化】　小屋裏換気　小屋裏
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_小屋裏換気_無 = 3_011_061
            ''' <summary>
            ''' 【劣化】　その他の構造部材
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_部材_基準適合 = 3_011_070
            ''' <summary>
            ''' 【劣化】　提出書類　仕様書
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_仕様書 = 3_011_900
            ''' <summary>
            ''' 【劣化】　提出書類　矩計図
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_矩計図 = 3_011_901
            ''' <summary>
            ''' 【劣化】　提出書類　立面図
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_立面図 = 3_011_902
            ''' <summary>
            ''' 【劣化】　提出書類　構造図
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_構造図 = 3_011_903
            ''' <summary>
            ''' 【劣化】　提出書類１　チェック
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書1_チェック = 3_011_906
            ''' <summary>
            ''' 【劣化】　提出書類１　書名
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書1_書名 = 3_011_907
            ''' <summary>
            ''' 【劣化】　提出書類２　チェック
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書2_チェック = 3_011_908
            ''' <summary>
            ''' 【劣化】　提出書類２　書名
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書2_書名 = 3_011_909
            ''' <summary>
            ''' 【劣化】　提出書類３　チェック
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書3_チェック = 3_011_910
            ''' <summary>
            ''' 【劣化】　提出書類３　書名
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_提出書3_書名 = 3_011_911
            ''' <summary>
            ''' 【劣化】　評価員記入
            ''' </summary>
            ''' <remarks></remarks>
            劣化対策_評価員記入 = 3_011_912
        End Enum
#End Region
#Region "火災25（開口部）"
        ''' <summary>
        ''' 記録書　火災2_5の番号
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKey_Fire25 As Integer
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　耐火等級　該当なし
            ''' </summary>
            ''' <remarks></remarks>
            火災25_耐火等級_該当なし = 2_510_000
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　耐火等級
            ''' </summary>
            ''' <remarks></remarks>
            火災25_耐火等級 = 2_510_010
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　耐火時間　６０分以上
            ''' </summary>
            ''' <remarks></remarks>
            火災25_耐火時間_60 = 2_511_100
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　耐火時間　２０分以上
            ''' </summary>
            ''' <remarks></remarks>
            火災25_耐火時間_20 = 2_511_101
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　耐火時間　その他
            ''' </summary>
            ''' <remarks></remarks>
            火災25_耐火時間_その他 = 2_511_102
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　提出書類　仕様書
            ''' </summary>
            ''' <remarks></remarks>
            火災25_仕様書 = 2_511_900
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　提出書類　平面図
            ''' </summary>
            ''' <remarks></remarks>
            火災25_平面図 = 2_511_901
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　提出書類　建具表
            ''' </summary>
            ''' <remarks></remarks>
            火災25_建具表 = 2_511_902
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　提出書類１　チェック
            ''' </summary>
            ''' <remarks></remarks>
            火災25_提出書1_チェック = 2_511_903
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　提出書類１　書名
            ''' </summary>
            ''' <remarks></remarks>
            火災25_提出書1_書名 = 2_511_904
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　提出書類２　チェック
            ''' </summary>
            ''' <remarks></remarks>
            火災25_提出書2_チェック = 2_511_905
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　提出書類２　書名
            ''' </summary>
            ''' <remarks></remarks>
            火災25_提出書2_書名 = 2_511_906
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　提出書類３　チェック
            ''' </summary>
            ''' <remarks></remarks>
            火災25_提出書3_チェック = 2_511_907
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　提出書類３　書名
            ''' </summary>
            ''' <remarks></remarks>
            火災25_提出書3_書名 = 2_511_908
            ''' <summary>
            ''' 【耐火】開口部（屋内火災）　評価員記入
            ''' </summary>
            ''' <remarks></remarks>
            火災25_評価員記入 = 2_511_909
        End Enum
#End Region
#Region "火災26（開口部以外）"
        ''' <summary>
        ''' 記録書　火災2_6の番号
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKey_Fire26 As Integer
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　認定書等の活用
            ''' </summary>
            ''' <remarks></remarks>
            火災26_認定書等活用 = 2_610_000
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　耐火等級　該当なし
            ''' </summary>
            ''' <remarks></remarks>
            火災26_耐火等級_該当なし = 2_611_000
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　耐火等級
            ''' </summary>
            ''' <remarks></remarks>
            火災26_耐火等級 = 2_611_010
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　耐火時間　６０分以上
            ''' </summary>
            ''' <remarks></remarks>
            火災26_耐火時間_60 = 2_611_100
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　耐火時間　４５分以上
            ''' </summary>
            ''' <remarks></remarks>
            火災26_耐火時間_45 = 2_611_101
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　耐火時間　２０分以上
            ''' </summary>
            ''' <remarks></remarks>
            火災26_耐火時間_20 = 2_611_102
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　耐火時間　その他
            ''' </summary>
            ''' <remarks></remarks>
            火災26_耐火時間_その他 = 2_611_103
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　仕上げ表
            ''' </summary>
            ''' <remarks></remarks>
            火災26_仕上表 = 2_611_900
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　平面図
            ''' </summary>
            ''' <remarks></remarks>
            火災26_平面図 = 2_611_901
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　矩計図
            ''' </summary>
            ''' <remarks></remarks>
            火災26_矩計図 = 2_611_902
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　認定書
            ''' </summary>
            ''' <remarks></remarks>
            火災26_認定書 = 2_611_903
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　提出書類１　チェック
            ''' </summary>
            ''' <remarks></remarks>
            火災26_提出書1_チェック = 2_611_904
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　提出書類１　書名
            ''' </summary>
            ''' <remarks></remarks>
            火災26_提出書1_書名 = 2_611_905
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　提出書類２　チェック
            ''' </summary>
            ''' <remarks></remarks>
            火災26_提出書2_チェック = 2_611_906
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　提出書類２　書名
            ''' </summary>
            ''' <remarks></remarks>
            火災26_提出書2_書名 = 2_611_907
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　提出書類３　チェック
            ''' </summary>
            ''' <remarks></remarks>
            火災26_提出書3_チェック = 2_611_908
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　提出書類３　書名
            ''' </summary>
            ''' <remarks></remarks>
            火災26_提出書3_書名 = 2_611_909
            ''' <summary>
            ''' 【耐火】開口部以外（屋内火災）　評価員記入
            ''' </summary>
            ''' <remarks></remarks>
            火災26_評価員記入 = 2_611_910
        End Enum
#End Region
#Region "維持管理（木造・鉄骨・鉄筋）"
        ''' <summary>
        ''' 記録書　維持管理の番号
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKey_Mainte42 As Integer
            ''' <summary>
            ''' 共用配管　該当なし
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_等級_該当なし = 4_211_000
            ''' <summary>
            ''' 共用配管　等級
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_等級 = 4_211_001
            ''' <summary>
            ''' 共用配管　コンクリート内埋込配管
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_共用_コンクリート内埋込なし = 4_211_010
            ''' <summary>
            ''' 埋設配管　コンクリート打設
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_埋設管_コンクリート打設無し = 4_211_020
            ''' <summary>
            ''' 共用排水管　共用立管の掃除口
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_共用排水_15m以内設置 = 4_211_030
            ''' <summary>
            ''' 共用排水管　横主管の掃除口
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_共用排水_横主管掃除口15ｍ毎 = 4_211_031
            ''' <summary>
            ''' 配管点検口　主要接合部等の点検措置
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_配管点検口_点検措置確保 = 4_211_040
            ''' <summary>
            ''' 排水管の性状等　内面の仕上
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_排水管_内面平滑 = 4_211_050
            ''' <summary>
            ''' 排水管の性状等　設置状態
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_排水管_たわみ抜けなし = 4_211_060
            ''' <summary>
            ''' 横主管の設置位置　設置位置
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_横主管設置_共用部分に設置 = 4_211_070
            ''' <summary>
            ''' 横主管の設置位置　到達経路
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_横主管設置_到達経路あり = 4_211_080
            ''' <summary>
            ''' 配管補修の措置　設置位置
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_配管補修_補修可能 = 4_211_090
            ''' <summary>
            ''' 配管補修の措置　補修措置
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_配管補修_仕上影響なし = 4_211_100
            ''' <summary>
            ''' 仕上げ表
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_仕様書 = 4_211_900
            ''' <summary>
            ''' 配置図
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_配置図 = 4_211_901
            ''' <summary>
            ''' 平面図
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_平面図 = 4_211_902
            ''' <summary>
            ''' 矩計図
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_矩計図 = 4_211_903
            ''' <summary>
            ''' 構造図
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_構造図 = 4_211_904
            ''' <summary>
            ''' 設備図
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_設備図 = 4_211_905
            ''' <summary>
            ''' 提出書類１　チェック
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_提出書1_チェック = 4_211_906
            ''' <summary>
            ''' 提出書類１　書名
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_提出書1_書名 = 4_211_907
            ''' <summary>
            ''' 提出書類２　チェック
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_提出書2_チェック = 4_211_908
            ''' <summary>
            ''' 提出書類２　書名
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_提出書2_書名 = 4_211_909
            ''' <summary>
            ''' 提出書類３　チェック
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_提出書3_チェック = 4_211_910
            ''' <summary>
            ''' 提出書類３　書名
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_提出書3_書名 = 4_211_911
            ''' <summary>
            ''' 評価員記入
            ''' </summary>
            ''' <remarks></remarks>
            維持管理_評価員記入 = 4_211_912
        End Enum
#End Region
#Region "更新対策（木造・鉄骨・鉄筋）"
        ''' <summary>
        ''' 記録書　更新対策の番号
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKey_Renewal43 As Integer
            ''' <summary>
            ''' 共用排水管　該当なし
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_該当なし = 4_311_000
            ''' <summary>
            ''' 共用排水管　等級
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_等級 = 4_311_001
            ''' <summary>
            ''' 共用排水管　コンクリート内埋込なし
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_共用排水_コンクリート埋込無し = 4_311_010
            ''' <summary>
            ''' 共用排水管　埋設管上のコンクリート打設
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_埋設管_コンクリート打設無し = 4_311_020
            ''' <summary>
            ''' 共用排水管　横主管の設置位置　共用部分内
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_横主管_共用部設置 = 4_311_030
            ''' <summary>
            ''' 共用排水管　横主管の設置位置　人通孔その他人が到達できる経路
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_横主管_到達経路あり = 4_311_031
            ''' <summary>
            ''' 共用排水管　排水管設置位置　専用部分に立ち入らずに更新
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_排水管_更新位置確保 = 4_311_040
            ''' <summary>
            ''' 共用排水管　切断工事等軽減措置
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_切断工事軽減措置 = 4_311_050
            ''' <summary>
            ''' 共用排水管　切断工事等軽減措置　専用排水管の接続替えが容易
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_切断工事_専用排水管_接続替えが容易 = 4_311_051
            ''' <summary>
            ''' 共用排水管　切断工事等軽減措置　共用排水管の作業空間確保
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_切断工事_共用排水管_作業空間確保 = 4_311_052
            ''' <summary>
            ''' 共用排水管　増設更新対応措置　空間スリーブ設置
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_増設対応_空間スリーブ設置 = 4_311_060
            ''' <summary>
            ''' 共用排水管　増設更新対応措置　接続替えを容易にする措置
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_増設対応_接続替えを容易にする措置 = 4_311_061
            ''' <summary>
            ''' 共用排水管　増設更新対応措置　作業空間確保
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_増設対応_作業空間確保 = 4_311_062
            ''' <summary>
            ''' 共用排水立管位置　共用廊下に面する共用部分
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_共用排水立管_共用部分 = 4_311_070
            ''' <summary>
            ''' 共用排水立管位置　外壁面吹き抜け等の住戸外周部
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_共用排水立管_住戸外周部 = 4_311_071
            ''' <summary>
            ''' 共用排水立管位置　バルコニー
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_共用排水立管_バルコニー = 4_311_072
            ''' <summary>
            ''' 共用排水立管位置　住戸専用部
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_共用排水立管_住戸専用部 = 4_311_073
            ''' <summary>
            ''' 共用排水立管位置　その他
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_共用排水立管_その他 = 4_311_074
            ''' <summary>
            ''' 仕上げ表
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_仕様書 = 4_311_900
            ''' <summary>
            ''' 配置図
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_配置図 = 4_311_901
            ''' <summary>
            ''' 平面図
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_平面図 = 4_311_902
            ''' <summary>
            ''' 矩計図
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_矩計図 = 4_311_903
            ''' <summary>
            ''' 構造図
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_構造図 = 4_311_904
            ''' <summary>
            ''' 設備図
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_設備図 = 4_311_905
            ''' <summary>
            ''' 提出書類１　チェック
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_提出書1_チェック = 4_311_906
            ''' <summary>
            ''' 提出書類１　書名
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_提出書1_書名 = 4_311_907
            ''' <summary>
            ''' 提出書類２　チェック
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_提出書2_チェック = 4_311_908
            ''' <summary>
            ''' 提出書類２　書名
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_提出書2_書名 = 4_311_909
            ''' <summary>
            ''' 提出書類３　チェック
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_提出書3_チェック = 4_311_910
            ''' <summary>
            ''' 提出書類３　書名
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_提出書3_書名 = 4_311_911
            ''' <summary>
            ''' 評価員記入１
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_評価員記入_1 = 4_311_912
            ''' <summary>
            ''' 評価員記入２
            ''' </summary>
            ''' <remarks></remarks>
            更新対策_評価員記入_2 = 4_311_913
        End Enum
#End Region
#End Region

        ''' <summary>
        ''' Set by the constructor. When True, and _rcSubSteel is False, SheetName picks a 住棟一部 name
        ''' from the sub construction type. UpdateVirtualExcelSheet then skips the fire, maintenance
        ''' and renewal parts unless that name is 【RC造】住棟一部.
        ''' </summary>
        Private _isSubType As Boolean = False
        ''' <summary>
        ''' Kept from the constructor so that BookBase can hand it back; the base constructor
        ''' receives the same object.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Cache written by the SheetName getter and read by the Select Case in
        ''' UpdateVirtualExcelSheet. It starts empty, so if SheetName was never read, or no branch
        ''' of it matched, no structure or deterioration part is written for the sheet.
        ''' </summary>
        Private _sheetName As String = ""
        ''' <summary>
        ''' When True it takes precedence over _isSubType and fixes the name to 【S造】住棟一部 without
        ''' consulting any construction type.
        ''' </summary>
        Private _rcSubSteel As Boolean = False

        ''' <summary>
        ''' Hands the parent document and page number to PrintSheetBase, then records the two flags.
        ''' Both flags default to False, so a call with only two arguments yields a main 住棟 sheet
        ''' whose name comes from GetConstructionType.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfbuilding As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber, Optional ByVal isSubType As Boolean = False, Optional ByVal rcSubSteel As Boolean = False)
            MyBase.New(printDocumentOfbuilding, pageNumber)
            _isSubType = isSubType
            _rcSubSteel = rcSubSteel
            _parentBookObject = printDocumentOfbuilding
        End Sub

        Public Overrides ReadOnly Property BookBase As PrintDocumentBase
            Get
                ' Returns the object captured in the constructor; nothing else in the class
                ' assigns _parentBookObject.
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' シート名取得
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property SheetName As String
            Get
                ' Precedence is _rcSubSteel, then _isSubType with the sub construction type, then
                ' the main construction type. Example: _isSubType True and a sub type of 木造 gives
                ' 【木造】住棟一部. A construction type outside 鉄筋, 鉄骨 and 木造 assigns nothing, so the
                ' previously cached name is returned, which is empty on the first read.
                If Me._rcSubSteel = True Then
                    ' Fixed name for the steel sub sheet. It is the same name that a steel sub
                    ' construction type produces below, so both routes share one dispatch case.
                    _sheetName = "【S造】住棟一部"
                ElseIf Me._isSubType = True Then
                    ' The sub construction type comes from the application building. Only the
                    ' three known keys produce a name.
                    Dim constType As ConstructionTypeKeys = Me._document.ApplicationBuilding.GetSubConstructionType()
                    If constType = ConstructionTypeKeys.鉄筋 Then
                        ' An RC sub sheet is the only 一部 name that later receives the full SRC
                        ' structure, common, fire, maintenance and renewal output.
                        _sheetName = "【RC造】住棟一部"
                    ElseIf constType = ConstructionTypeKeys.鉄骨 Then
                        _sheetName = "【S造】住棟一部"
                    ElseIf constType = ConstructionTypeKeys.木造 Then
                        _sheetName = "【木造】住棟一部"
                    End If
                Else
                    ' The main sheet asks for the construction type with False as its argument.
                    ' The same three-way mapping applies, without the 一部 suffix.
                    Dim constType As ConstructionTypeKeys = Me._document.ApplicationBuilding.GetConstructionType(False)
                    If constType = ConstructionTypeKeys.鉄筋 Then
                        ' 【RC造】住棟 and 【S造】住棟 both fall into the SRC structure case of the dispatch
                        ' and differ only in their deterioration layout.
                        _sheetName = "【RC造】住棟"
                    ElseIf constType = ConstructionTypeKeys.鉄骨 Then
                        _sheetName = "【S造】住棟"
                    ElseIf constType = ConstructionTypeKeys.木造 Then
                        _sheetName = "【木造】住棟"
                    End If
                End If

                ' Besides returning the name, the getter leaves it in _sheetName, and
                ' UpdateVirtualExcelSheet depends on that side effect.
                Return _sheetName
            End Get
        End Property

        ''' <summary>
        ''' シートへのデータ登録
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            'ヘッダ共通内容を記録
            HeaderFooterWrite(exSheet)

            ' The dispatch depends on _sheetName having been set by an earlier read of SheetName.
            ' An empty or unmatched name writes only the header, plus fire, maintenance and
            ' renewal where the gate below allows them.
            Select Case _sheetName
                ' These three names share the SRC structure cells and the common ground/foundation
                ' cells. The structure writer runs before the common writer, and the two touch
                ' different enums.
                Case "【RC造】住棟", "【RC造】住棟一部", "【S造】住棟"
                    '構造_SRC
                    partBuildingStructureSRC(exSheet)
                    '構造_共通
                    partBuildingCommon(exSheet)
                    '劣化
                    If _sheetName = "【S造】住棟" Then
                        ' 【S造】住棟 takes the steel deterioration layout even though its structure
                        ' block uses the SRC cells.
                        partBuildingDeteriorationSteel(exSheet)
                    Else
                        ' Both RC names take the RC deterioration layout, with its concrete,
                        ' cement and water-cement items.
                        partBuildingDeteriorationRC(exSheet)
                    End If
                ' The wood main sheet has its own structure writer but shares the common
                ' ground/foundation writer, then uses the wood deterioration layout.
                Case "【木造】住棟"
                    '構造_木造
                    partBuildingStructureWood(exSheet)
                    '構造_共通
                    partBuildingCommon(exSheet)
                    '劣化
                    partBuildingDeteriorationWood(exSheet)
                ' Steel and wood sub sheets carry only deterioration. 【S造】住棟一部 is reached both
                ' from _rcSubSteel and from a steel sub construction type.
                Case "【S造】住棟一部"
                    '劣化
                    partBuildingDeteriorationSteel(exSheet)
                ' The wood sub sheet likewise writes only the wood deterioration block, with no
                ' structure or common cells.
                Case "【木造】住棟一部"
                    '劣化
                    partBuildingDeteriorationWood(exSheet)
            End Select

            'PDが一本の場合のみ出力する項目
            If _isSubType = False OrElse _sheetName = "【RC造】住棟一部" Then
                '採用項目によって選択的に出力
                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected = True Then
                    ' Fire 2-5 and 2-6 are written only when their evaluation item is selected;
                    ' otherwise their cells keep whatever the sheet already holds. The gate above
                    ' admits every sheet built with _isSubType False, including one built with
                    ' _rcSubSteel True.
                    partBuildingFire25(exSheet)
                End If
                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected = True Then
                    ' Fire 2-6 is tested independently of 2-5, so either one, both or neither
                    ' block may appear.
                    partBuildingFire26(exSheet)
                End If
                ' Maintenance and renewal are written whenever the gate admits the sheet. Each of
                ' them decides internally from its own 該当なし flag and grade.
                partBuildingMaintenance(exSheet)
                partBuildingRenewal(exSheet)
            End If

            ' Always reports success; no path in the method returns False.
            Return True
        End Function

        ''' <summary>
        ''' 住棟　構造_SRC
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Private Sub partBuildingStructureSRC(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            ' Scratch values are reused cell after cell, and targetInteger holds the grade read
            ' most recently.
            Dim targetBoolean As Boolean = False
            Dim tempbuildingStructureReinforceConcrete As Belsara.DocumentObjects.DocumentBuildingStructure
            Dim targetString As String = ""
            Dim targetInteger As Integer = 0
            'RC
            tempbuildingStructureReinforceConcrete = Me._document.BuildingStructureReinforceConcrete
            ' Every structure writer reads the same BuildingStructureReinforceConcrete object. The
            ' SRC and wood writers differ only in which keys go to which cells.
            With tempbuildingStructureReinforceConcrete
                ' For a seismically isolated building the collapse-prevention grade is blanked and
                ' marked out of scope. Otherwise the stored grade is shown and 評価対象外 is cleared.
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
                If targetBoolean = True Then
                    exSheet.SetValue(CellKey_10SRC.構造耐震_倒壊等防止_等級, "")
                    exSheet.SetValue(CellKey_10SRC.構造耐震_倒壊等防止_評価対象外, "■")
                Else
                    '数値項目のため、対象外としてマルバツをしし、数値を入れる
                    targetInteger = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級)
                    ' A grade of 0 prints as an empty cell rather than "0". Example: grade 2 gives
                    ' "2" beside a □ on 評価対象外.
                    exSheet.SetValue(CellKey_10SRC.構造耐震_倒壊等防止_等級, If(targetInteger = 0, "", targetInteger.ToString))
                    exSheet.SetValue(CellKey_10SRC.構造耐震_倒壊等防止_評価対象外, "□")
                End If

                ' The certificate box is ticked if any of the four 認定書等の活用 flags is set: collapse,
                ' damage, wind or snow. This holds whether or not the matching evaluation items
                ' are selected.
                targetBoolean = (.GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定書等の活用) = True _
                                      OrElse .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_認定書等の活用) = True _
                                      OrElse .GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_認定書等の活用) = True _
                                      OrElse .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_認定書等の活用) = True)
                ' This is not necessarily the final value, because the isolation wind/snow rule
                ' further down can still force ■.
                exSheet.SetValue(CellKey_10SRC.構造耐震_倒壊等防止_認定書等, If(targetBoolean = True, "■", "□"))

                ' Each calculation-method flag maps to its own checkbox, ■ when True and □
                ' otherwise, so every method cell is overwritten on each run.
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_限界耐力計算)
                exSheet.SetValue(CellKey_10SRC.構造耐震_倒壊等防止_限界耐力計算, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_保有水平耐力計算_ルート3)
                exSheet.SetValue(CellKey_10SRC.構造耐震_倒壊等防止_保有水平耐力計算, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度等計算_ルート2)
                exSheet.SetValue(CellKey_10SRC.構造耐震_倒壊等防止_許容応力度等計算, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度計算_ルート1)
                exSheet.SetValue(CellKey_10SRC.構造耐震_倒壊等防止_許容応力度計算, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_その他の計算方法)
                exSheet.SetValue(CellKey_10SRC.構造耐震_倒壊等防止_その他の計算方法, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_大臣認定書の活用)
                exSheet.SetValue(CellKey_10SRC.構造耐震_倒壊等防止_大臣認定書の活用, If(targetBoolean = True, "■", "□"))

                ' Damage-prevention cells are written only when evaluation item 構造1_2 is selected;
                ' otherwise the template values remain. The isolation rule matches the
                ' collapse-prevention grade above.
                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected = True Then
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
                    If targetBoolean = True Then
                        exSheet.SetValue(CellKey_10SRC.構造耐震_損傷防止_等級, "")
                        exSheet.SetValue(CellKey_10SRC.構造耐震_評価対象外, "■")
                    Else
                        '数値項目のため、対象外としてマルバツをしし、数値を入れる
                        targetInteger = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震損傷_等級)
                        ' As with the collapse grade, 0 prints as empty and the out-of-scope box
                        ' is cleared.
                        exSheet.SetValue(CellKey_10SRC.構造耐震_損傷防止_等級, If(targetInteger = 0, "", targetInteger.ToString))
                        exSheet.SetValue(CellKey_10SRC.構造耐震_評価対象外, "□")
                    End If
                End If

                'SRC造　構造耐風,構造積雪用
                Dim targetIntegerWind As Integer = 0
                ' Both values stay 0 unless the building is isolated and the matching item 構造1_4
                ' or 構造1_5 is selected. A non-isolated building therefore never reaches the
                ' override below.
                Dim targetIntegerSnow As Integer = 0

                ' Only the isolation wind grade is read here; the non-isolated wind grade plays no
                ' part in the certificate override.
                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected = True Then
                    targetBoolean = tempbuildingStructureReinforceConcrete.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)

                    If targetBoolean = True Then
                        ' The value is used only for its comparison with 2 below; the common
                        ' writer is the one that prints wind grades.
                        targetIntegerWind = tempbuildingStructureReinforceConcrete.GetIntValue(DocumentBuildingStructureKeys.免震_耐風_等級)
                    End If
                End If

                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected = True Then
                    targetBoolean = tempbuildingStructureReinforceConcrete.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)

                    If targetBoolean = True Then
                        ' Snow follows the same rule under 構造1_5, again reading only the isolation
                        ' key.
                        targetIntegerSnow = tempbuildingStructureReinforceConcrete.GetIntValue(DocumentBuildingStructureKeys.免震_耐積雪_等級)
                    End If
                End If

                ' This can turn the certificate box on but never off, so it must follow the
                ' four-flag assignment. Example: an isolated building with 構造1_5 selected, an
                ' isolation snow grade of 2 and all certificate flags False ends with ■.
                If targetIntegerWind = 2 OrElse targetIntegerSnow = 2 Then
                    '耐風、積雪の等級が「２」の場合に「認定書等の活用」にチェックを入れる
                    exSheet.SetValue(CellKey_10SRC.構造耐震_倒壊等防止_認定書等, "■")
                End If

            End With
            ' Submitted-document boxes for group その他2. Each is ■ only when the group's entry for
            ' that item reads exactly "True".
            mountDocument(exSheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.その他2, DescriptionItemKeys.仕様書, CellKey_10SRC.構造耐震_仕様書, 0)
            mountDocument(exSheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.その他2, DescriptionItemKeys.構造図, CellKey_10SRC.構造耐震_構造図, 0)
            mountDocument(exSheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.その他2, DescriptionItemKeys.計算書, CellKey_10SRC.構造耐震_計算書, 0)
            mountDocument(exSheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.その他2, DescriptionItemKeys.認定書等, CellKey_10SRC.構造耐震_認定書, 0)
            mountDocument(exSheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.その他2, DescriptionItemKeys.品確書, CellKey_10SRC.構造耐震_品確書, 0)
            ' Free-text documents go beside the 提出書1 name cell, with their checkbox at the key one
            ' below it. The limit of 7 exceeds the three possible entries, so it never cuts one
            ' off.
            mountOtherDocument(exSheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.その他2, CellKey_10SRC.構造耐震_提出書1書名, 0, 7)

        End Sub

        ''' <summary>
        ''' 住棟　構造_木造
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Private Sub partBuildingStructureWood(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            ' Same scratch pattern as the SRC writer, reading the same
            ' BuildingStructureReinforceConcrete object.
            Dim targetBoolean As Boolean = False
            Dim tempbuildingStructureReinforceConcrete As Belsara.DocumentObjects.DocumentBuildingStructure
            Dim targetString As String = ""
            Dim targetInteger As Integer = 0
            'RC
            tempbuildingStructureReinforceConcrete = Me._document.BuildingStructureReinforceConcrete
            With tempbuildingStructureReinforceConcrete

                ' True when the collapse-prevention certificate flag is set. It selects which of
                ' the two rules below sets taishou1 and taishou2.
                Dim targetKantan As Boolean = False

                ' Each record is tri-state. -1 means the evaluation item (構造1_2, 1_4 or 1_5) is
                ' not selected; 1 means selected with its certificate flag set; 0 means selected
                ' without it. Unselected items count in neither test below.
                Dim honsuuTaishouRecord1 As Short = -1
                Dim honsuuTaishouRecord2 As Short = -1
                Dim honsuuTaishouRecord3 As Short = -1

                ' Read with no selection check, unlike the three per-item flags that follow.
                targetKantan = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定書等の活用)

                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected = True Then
                    ' 1S and 0S are Short literals, matching the Short records they are stored in.
                    honsuuTaishouRecord1 = If(.GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_認定書等の活用) = True, 1S, 0S)
                End If

                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected = True Then
                    honsuuTaishouRecord2 = If(.GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_認定書等の活用) = True, 1S, 0S)
                End If

                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected = True Then
                    honsuuTaishouRecord3 = If(.GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_認定書等の活用) = True, 1S, 0S)
                End If

                ' taishou1 decides the certificate checkbox. taishou2 decides whether the
                ' calculation-method cells are filled from data or all cleared to □.
                Dim taishou1 As Boolean = False
                Dim taishou2 As Boolean = False


                ' With the collapse certificate used, the box is ticked, and method cells are
                ' filled only if some selected item lacks a certificate.
                If targetKantan = True Then
                    'レベル２
                    taishou1 = True

                    ' Example: records 1, -1 and 0 make taishou2 True because of the third item.
                    ' If every selected item records 1, or none is selected, taishou2 stays False
                    ' and all method cells are cleared.
                    If honsuuTaishouRecord1 = 0S OrElse honsuuTaishouRecord2 = 0S OrElse honsuuTaishouRecord3 = 0S Then
                        taishou2 = True
                    End If
                Else
                    'レベル１
                    If honsuuTaishouRecord1 = 1S OrElse honsuuTaishouRecord2 = 1S OrElse honsuuTaishouRecord3 = 1S Then
                        ' Without the collapse certificate, the box is ticked only when some
                        ' selected item uses a certificate. Example: records 0, 1 and -1 give ■.
                        taishou1 = True
                    End If

                    ' Without the collapse certificate, method cells are always filled from data.
                    taishou2 = True
                End If

                ' May still be forced to ■ later by the isolation wind/snow rule, so this
                ' assignment is not always the final value.
                exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_認定書等, If(taishou1 = True, "■", "□"))

                ' Method cells are filled from stored flags only when taishou2 is True; the Else
                ' branch clears each of them.
                If taishou2 = True Then

                    ' The four grades feed only the two guarded cells below; a value of 1 in any
                    ' of them lets the stored flag through.
                    Dim taiKeisuiTousin As Integer = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級)
                    Dim taiKeisuiHasou As Integer = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震損傷_等級)
                    Dim taiKeisuiHuu As Integer = .GetIntValue(DocumentBuildingStructureKeys.その他_耐風_等級)
                    Dim taiKeisuiBashi As Integer = .GetIntValue(DocumentBuildingStructureKeys.その他_耐積雪_等級)

                    '木造　構造_倒壊等防止
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_限界耐力計算)
                    ' The wood method cells are filled from a mix of shared calculation keys and
                    ' 木造その他 keys. The key read on each line, not the cell's name, decides what
                    ' that cell shows.
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_壁量計算等, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_横架材_許容応力度計算)
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_横架材_許容応力度計算, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_横架材_スパン)
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_横架材_スパン表, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_基礎_許容応力度計算)
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_基礎_許容応力度計算, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_基礎_スパン)
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_基礎_スパン表, If(targetBoolean = True, "■", "□"))

                    ' Example: grades 2, 2, 1 and 3 let the stored 基準法の規定 flag through. If every
                    ' grade is 2, 3 or 0, the cell prints □ even when the flag is set.
                    If taiKeisuiTousin = 1 OrElse taiKeisuiHasou = 1 OrElse taiKeisuiHuu = 1 OrElse taiKeisuiBashi = 1 Then
                        targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_基礎_基準法の規定)
                    Else
                        targetBoolean = False
                    End If
                    ' The guard above resolves to a plain Boolean, so this cell is always written.
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_基準法の規定, If(targetBoolean = True, "■", "□"))

                    ' The damage-prevention method cells reuse the route-3, route-2, route-1 and
                    ' other-method keys that the SRC writer puts into its collapse-prevention
                    ' cells.
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_保有水平耐力計算_ルート3)
                    exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_許容応力度計算, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_許容応力度計算_偏心率0点3以下)
                    exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_偏心率03以下, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度等計算_ルート2)
                    exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_許容応力度計算_偏心率検討, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度計算_ルート1)
                    exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_許容応力度計算_告1540, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_その他の計算方法)
                    exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_その他の計算法, If(targetBoolean = True, "■", "□"))

                    ' The same any-grade-equals-1 gate as for 基準法の規定, applied to the
                    ' minister-certificate cell.
                    If taiKeisuiTousin = 1 OrElse taiKeisuiHasou = 1 OrElse taiKeisuiHuu = 1 OrElse taiKeisuiBashi = 1 Then
                        targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_大臣認定書の活用)
                    Else
                        targetBoolean = False
                    End If

                    ' Example: all four grades are 2 and the certificate flag is True, which still
                    ' prints □.
                    exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_大臣認定活用, If(targetBoolean = True, "■", "□"))


                Else

                    ' When taishou2 is False, every method cell is cleared so that no earlier
                    ' value is left showing.
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_壁量計算等, "□")

                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_横架材_許容応力度計算, "□")
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_横架材_スパン表, "□")
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_基礎_許容応力度計算, "□")
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_基礎_スパン表, "□")

                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_基準法の規定, "□")

                    exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_許容応力度計算, "□")
                    exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_偏心率03以下, "□")
                    exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_許容応力度計算_偏心率検討, "□")
                    exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_許容応力度計算_告1540, "□")
                    exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_その他の計算法, "□")
                    exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_大臣認定活用, "□")

                End If

                ' Repeats the SRC writer's isolation wind/snow override, against the wood
                ' certificate cell.
                Dim targetIntegerWind As Integer = 0
                Dim targetIntegerSnow As Integer = 0

                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected = True Then
                    targetBoolean = tempbuildingStructureReinforceConcrete.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)

                    If targetBoolean = True Then
                        targetIntegerWind = tempbuildingStructureReinforceConcrete.GetIntValue(DocumentBuildingStructureKeys.免震_耐風_等級)
                    End If
                End If

                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected = True Then
                    targetBoolean = tempbuildingStructureReinforceConcrete.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)

                    If targetBoolean = True Then
                        targetIntegerSnow = tempbuildingStructureReinforceConcrete.GetIntValue(DocumentBuildingStructureKeys.免震_耐積雪_等級)
                    End If
                End If

                ' Runs after the taishou1 assignment, so an isolation wind or snow grade of 2
                ' ticks the box even when taishou1 was False.
                If targetIntegerWind = 2 OrElse targetIntegerSnow = 2 Then
                    '耐風、積雪の等級が「２」の場合に「認定書等の活用」にチェックを入れる
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_認定書等, "■")
                End If

                '構造倒壊
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
                ' Collapse grade and 評価対象外 follow the same isolation rule as in the SRC writer.
                ' Here they come after the method cells, which share no keys with them, so the
                ' order has no effect on the result.
                If targetBoolean = True Then
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_等級, "")
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_評価対象外, "■")
                Else
                    '数値項目のため、対象外としてマルバツをしし、数値を入れる
                    targetInteger = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級)
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_等級, If(targetInteger = 0, "", targetInteger.ToString))
                    exSheet.SetValue(CellKey_10Wood.構造耐震_倒壊等防止_評価対象外, "□")
                End If


                ' Damage-prevention grade is written only when 構造1_2 is selected; otherwise those
                ' two cells are left as they are.
                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected = True Then
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)

                    If targetBoolean = True Then
                        exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_等級, "")
                        exSheet.SetValue(CellKey_10Wood.構造耐震_評価対象外, "■")
                    Else
                        '数値項目のため、対象外としてマルバツをしし、数値を入れる
                        targetInteger = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震損傷_等級)
                        exSheet.SetValue(CellKey_10Wood.構造耐震_損傷防止_等級, If(targetInteger = 0, "", targetInteger.ToString))
                        exSheet.SetValue(CellKey_10Wood.構造耐震_評価対象外, "□")
                    End If
                End If

            End With
            ' Wood lists 伏図等 where SRC lists 構造図. The other submitted documents and the free-text
            ' handling match the SRC writer.
            mountDocument(exSheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.その他2, DescriptionItemKeys.仕様書, CellKey_10Wood.構造耐震_仕様書, 0)
            mountDocument(exSheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.その他2, DescriptionItemKeys.伏図等, CellKey_10Wood.構造耐震_伏図等, 0)
            mountDocument(exSheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.その他2, DescriptionItemKeys.計算書, CellKey_10Wood.構造耐震_計算書, 0)
            mountDocument(exSheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.その他2, DescriptionItemKeys.認定書等, CellKey_10Wood.構造耐震_認定書, 0)
            mountDocument(exSheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.その他2, DescriptionItemKeys.品確書, CellKey_10Wood.構造耐震_品確書, 0)
            mountOtherDocument(exSheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.その他2, CellKey_10Wood.構造耐震_提出書1書名, 0, 7)

        End Sub

        ''' <summary>
        ''' 構造_その他
        ''' </summary>
        ''' <param name="exsheet"></param>
        ''' <remarks></remarks>
        Private Sub partBuildingCommon(ByVal exsheet As Belsara.VirtualExcel.ExcelSheet)

            ' Scratch values shared by every item of the common ground and foundation block.
            Dim targetBoolean As Boolean = False
            Dim tempbuildingStructureReinforceConcrete As Belsara.DocumentObjects.DocumentBuildingStructure
            Dim targetString As String = ""
            Dim targetInteger As Integer = 0
            tempbuildingStructureReinforceConcrete = Me._document.BuildingStructureReinforceConcrete

            ' The isolation flag, the 'other' body flag and the four isolation detail flags are
            ' copied straight to checkboxes, independent of any evaluation-item selection.
            With tempbuildingStructureReinforceConcrete
                '免震
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
                ' The same isolation flag also steers the wind and snow grade choice further down.
                exsheet.SetValue(CellKey_10Common.構造その他_免震, If(targetBoolean = True, "■", "□"))
                'その他
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_その他)
                exsheet.SetValue(CellKey_10Common.構造その他_その他, If(targetBoolean = True, "■", "□"))
                '免震
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_平成12年建設省告示)
                exsheet.SetValue(CellKey_10Common.構造その他_免震建築物_H12, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_大臣認定書の活用)
                exsheet.SetValue(CellKey_10Common.構造その他_免震建築物_大臣認定書の活用, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_その他)
                exsheet.SetValue(CellKey_10Common.構造その他_免震建築物_その他, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_免震層及び免震材料の維持管理に関する図書の作成)
                exsheet.SetValue(CellKey_10Common.構造その他_免震建築物_図書の作成, If(targetBoolean = True, "■", "□"))

                ' rank holds whichever wind or snow grade was read last; a 0 is written as an
                ' empty cell.
                Dim rank As Integer = 0

                ' The wind grade comes from the isolation key for isolated buildings and from the
                ' 'other' key otherwise. The cell is written only when 構造1_4 is selected.
                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected = True Then
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)

                    If targetBoolean = True Then
                        rank = .GetIntValue(DocumentBuildingStructureKeys.免震_耐風_等級)
                        ' Example: an isolated building with an isolation wind grade of 2 prints
                        ' "2". A grade of 0 prints empty.
                        exsheet.SetValue(CellKey_10Common.構造耐風_等級, If(rank = 0, "", rank.ToString))
                    Else
                        rank = .GetIntValue(DocumentBuildingStructureKeys.その他_耐風_等級)
                        exsheet.SetValue(CellKey_10Common.構造耐風_等級, If(rank = 0, "", rank.ToString))
                    End If
                End If

                ' The snow grade and its 該当なし box follow the same split under 構造1_5, and each
                ' branch reads its own 該当なし key.
                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected = True Then
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)

                    If targetBoolean = True Then
                        rank = .GetIntValue(DocumentBuildingStructureKeys.免震_耐積雪_等級)
                        exsheet.SetValue(CellKey_10Common.構造耐積雪_等級, If(rank = 0, "", rank.ToString))

                        ' The isolation branch prints the isolation-specific 該当なし; the
                        ' non-isolated branch prints the 'other' one.
                        targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.免震_耐積雪_該当なし)
                        exsheet.SetValue(CellKey_10Common.構造耐積雪_評価対象外, If(targetBoolean = True, "■", "□"))
                    Else
                        rank = .GetIntValue(DocumentBuildingStructureKeys.その他_耐積雪_等級)
                        exsheet.SetValue(CellKey_10Common.構造耐積雪_等級, If(rank = 0, "", rank.ToString))

                        targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_該当なし)
                        exsheet.SetValue(CellKey_10Common.構造耐積雪_評価対象外, If(targetBoolean = True, "■", "□"))
                    End If
                End If


                '地盤の許容応力度
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_地盤の許容応力度)
                ' The bearing-capacity value is copied only when the box is ticked, so a value
                ' stored under an unticked box prints as empty.
                exsheet.SetValue(CellKey_10Common.構造地盤_地盤の許容応力度, If(targetBoolean = True, "■", "□"))


                If targetBoolean = True Then
                    ' GetValue's text is passed through unchanged, with no numeric formatting.
                    exsheet.SetValue(CellKey_10Common.構造地盤_地盤の許容応力度KNM, .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_許容応力度))
                Else
                    exsheet.SetValue(CellKey_10Common.構造地盤_地盤の許容応力度KNM, "")
                End If

                ' Unlike the bearing value above, the pile-improved ground values are copied
                ' whether or not their checkboxes are set.
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭状改良地盤)
                exsheet.SetValue(CellKey_10Common.構造地盤_杭状改良地盤, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度_選択)
                exsheet.SetValue(CellKey_10Common.構造地盤_杭状改良地盤_許容支持力度_チェック, If(targetBoolean = True, "■", "□"))
                exsheet.SetValue(CellKey_10Common.構造地盤_杭状改良地盤_許容支持力度, .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度))
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力_選択)
                exsheet.SetValue(CellKey_10Common.構造地盤_杭状改良地盤_許容支持力_チェック, If(targetBoolean = True, "■", "□"))
                exsheet.SetValue(CellKey_10Common.構造地盤_杭状改良地盤_許容支持力, .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力))
                targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力)
                exsheet.SetValue(CellKey_10Common.構造地盤_杭の許容支持力, If(targetBoolean = True, "■", "□"))
                ' The pile capacity value comes from the PileUnderPinValue property rather than
                ' GetValue and is written unconditionally.
                exsheet.SetValue(CellKey_10Common.構造地盤_杭の許容支持力KN本, .PileUnderPinValue)

                ' The survey-method and improvement-method codes are held as enum values; kisoWaku
                ' supplies display text for the improvement codes.
                Dim kiso1 As BuildingStructureGroundSurveyMethodTypeKeys
                Dim kiso2 As BuildingStructureGroundSurveyMethodTypeKeys
                Dim kisoImprove1 As BuildingStructureGroundImproveMethodTypeKeys
                Dim kisoImprove2 As BuildingStructureGroundImproveMethodTypeKeys
                Dim kisoWaku As Belsara.FixedDataObjects.BuildingStructureGroundImproveMethodTypes
                Dim stringBindString As String = ""
                targetInteger = 0

                '地盤調査方法等
                If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等), targetInteger) Then
                    ' The stored value is an integer code, and a non-numeric value skips the
                    ' entry. A known code prints as the enum member's name via ToString, while その他
                    ' prints the accompanying free text instead.
                    kiso1 = CType(targetInteger, BuildingStructureGroundSurveyMethodTypeKeys)
                    If kiso1 = BuildingStructureGroundSurveyMethodTypeKeys.その他 Then
                        stringBindString &= .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他)
                    Else
                        ' Enum ToString yields the member name, so the printed text is exactly the
                        ' name of the member the code maps to.
                        stringBindString &= kiso1.ToString
                    End If
                End If
                ' Reset before the second parse. TryParse sets 0 on failure anyway, and the value
                ' is used only when parsing succeeds.
                targetInteger = 0
                If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等2), targetInteger) Then
                    kiso2 = CType(targetInteger, BuildingStructureGroundSurveyMethodTypeKeys)
                    If kiso2 = BuildingStructureGroundSurveyMethodTypeKeys.その他 Then
                        ' The "、" separator goes in only when text is already present. Example:
                        ' first その他 with text "X" and second member Y gives "X、Y". An unparsable
                        ' first entry leaves "Y" with no leading separator, and a blank その他 text
                        ' adds no separator.
                        stringBindString = stringBindString & If(stringBindString = "" OrElse .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他2).Trim = "", "", "、") & .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他2)
                    Else
                        ' ToString prints the survey-method member name; a code with no matching
                        ' member would print as its plain number.
                        stringBindString = stringBindString & If(stringBindString = "", "", "、") & kiso2.ToString
                    End If
                End If

                ' Written even when empty, which clears any previous text in the cell.
                exsheet.SetValue(CellKey_10Common.構造地盤_地盤調査方法等, stringBindString)

                '地盤改良
                kisoWaku = New Belsara.FixedDataObjects.BuildingStructureGroundImproveMethodTypes
                ' The same buffer now collects ground-improvement methods from four fields: the
                ' two ground-bearing fields first, then the two pile-improved fields.
                stringBindString = "" '文字列結合用初期化

                ' A non-blank field ticks 地盤改良有 at once, but the check after all four fields
                ' overwrites that box from the combined text, so this early tick does not decide
                ' the result.
                targetString = .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法)
                If targetString.Trim <> "" Then

                    exsheet.SetValue(CellKey_10Common.構造地盤_地盤改良有, "■")

                    targetInteger = 0
                    ' Improvement codes print through the Text of the kisoWaku entry, not through
                    ' the enum name as the survey methods do.
                    If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法), targetInteger) Then

                        kisoImprove1 = CType(targetInteger, BuildingStructureGroundImproveMethodTypeKeys)
                        If kisoImprove1 = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                            ' The first entry needs no separator, because the buffer is always
                            ' empty at this point.
                            stringBindString &= .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他)
                        Else
                            ' The kisoWaku indexer is looked up by the parsed key; the display
                            ' text it returns is what reaches the sheet.
                            stringBindString &= kisoWaku(kisoImprove1).Text
                        End If

                    End If
                End If

                targetString = .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法2)
                If targetString.Trim <> "" Then

                    ' Same early tick as for the first field, later superseded by the final text
                    ' check.
                    exsheet.SetValue(CellKey_10Common.構造地盤_地盤改良有, "■")

                    targetInteger = 0
                    If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法2), targetInteger) Then

                        kisoImprove2 = CType(targetInteger, BuildingStructureGroundImproveMethodTypeKeys)
                        If kisoImprove2 = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                            ' An その他 entry whose text is blank adds nothing and no separator.
                            ' Example: "A" followed by a blank その他 gives "A".
                            stringBindString = stringBindString & If(stringBindString = "" OrElse .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他2).Trim = "", "", "、") & .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他2)
                        Else
                            ' A non-その他 second ground method uses the lookup text with the usual
                            ' separator rule.
                            stringBindString = stringBindString & If(stringBindString = "", "", "、") & kisoWaku(kisoImprove2).Text
                        End If
                    End If
                End If

                '杭状改良地盤
                targetString = .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法)
                ' The pile-improved fields reuse kisoImprove1 and kisoImprove2 and add 、 whenever
                ' the buffer already holds text. Example: ground method A and pile method B give
                ' "A、B".
                If targetString.Trim <> "" Then
                    exsheet.SetValue(CellKey_10Common.構造地盤_地盤改良有, "■")
                    targetInteger = 0
                    If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法), targetInteger) Then

                        kisoImprove1 = CType(targetInteger, BuildingStructureGroundImproveMethodTypeKeys)
                        If kisoImprove1 = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                            ' Unlike the first ground field, this first pile field can follow
                            ' earlier text, so it carries the separator test.
                            stringBindString = stringBindString & If(stringBindString = "" OrElse .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他).Trim = "", "", "、") & .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他)
                        Else
                            stringBindString = stringBindString & If(stringBindString = "", "", "、") & kisoWaku(kisoImprove1).Text
                        End If
                    End If
                End If

                targetString = .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法2)
                If targetString.Trim <> "" Then
                    ' The fourth field gets the same early tick as the others.
                    exsheet.SetValue(CellKey_10Common.構造地盤_地盤改良有, "■")
                    targetInteger = 0
                    If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法2), targetInteger) Then

                        kisoImprove2 = CType(targetInteger, BuildingStructureGroundImproveMethodTypeKeys)
                        If kisoImprove2 = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                            stringBindString = stringBindString & If(stringBindString = "" OrElse .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他2).Trim = "", "", "、") & .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他2)
                        Else
                            stringBindString = stringBindString & If(stringBindString = "", "", "、") & kisoWaku(kisoImprove2).Text
                        End If
                    End If
                End If
                '上まで判定してから結果に対する動作へ
                If stringBindString.Trim.Length > 0 Then
                    ' The final decision rests on the text alone. Example: if the only filled
                    ' field holds a non-numeric value, nothing is appended and the box ends □ even
                    ' though it was ticked earlier.
                    exsheet.SetValue(CellKey_10Common.構造地盤_地盤改良有, "■")
                Else
                    exsheet.SetValue(CellKey_10Common.構造地盤_地盤改良有, "□")
                End If
                ' The combined text is always written, and is empty when no method parsed.
                exsheet.SetValue(CellKey_10Common.構造地盤_地盤改良有_方法, stringBindString)

                ' Direct foundation is marked when either the ground-bearing or the pile-improved
                ' ground box is set. Ground-bearing wins when both are set, so its own key set is
                ' the one printed.
                If .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_地盤の許容応力度) = True Then
                    '基礎
                    exsheet.SetValue(CellKey_10Common.構造基礎_直接基礎, "■")
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_鉄筋コンクリート造)
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の構造方法_鉄筋コンクリート造, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他)
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の構造方法_その他, If(targetBoolean = True, "■", "□"))
                    ' The その他 text is copied whether or not the その他 box is set.
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の構造方法_その他内容, .GetValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他_内容))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_布基礎)
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_布基礎, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_べた基礎)
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_べた基礎, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_独立基礎)
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_独立基礎, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_その他)
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_その他, If(targetBoolean = True, "■", "□"))
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_その他内容, .GetValue(DocumentBuildingStructureKeys.直接基礎_形式_その他_内容))

                ' Fills the same cells as the branch above, but from the 杭状改良地盤_直接基礎 keys.
                ElseIf .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭状改良地盤) = True Then
                    '杭状改良
                    exsheet.SetValue(CellKey_10Common.構造基礎_直接基礎, "■")
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_鉄筋コンクリート造)
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の構造方法_鉄筋コンクリート造, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他)
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の構造方法_その他, If(targetBoolean = True, "■", "□"))
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の構造方法_その他内容, .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他_内容))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_布基礎)
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_布基礎, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_べた基礎)
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_べた基礎, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_独立基礎)
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_独立基礎, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他)
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_その他, If(targetBoolean = True, "■", "□"))
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_その他内容, .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他_内容))
                Else
                    ' With neither ground type set, every direct-foundation checkbox is cleared.
                    ' The two その他内容 text cells are not written and keep their earlier content.
                    exsheet.SetValue(CellKey_10Common.構造基礎_直接基礎, "□")
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の構造方法_鉄筋コンクリート造, "□")
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の構造方法_その他, "□")
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_布基礎, "□")
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_べた基礎, "□")
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_独立基礎, "□")
                    exsheet.SetValue(CellKey_10Common.構造基礎_基礎の形式_その他, "□")
                End If

                ' Pile foundation depends only on the pile-capacity box, independent of the
                ' direct-foundation branch, so both can be ticked.
                If .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力) = True Then
                    exsheet.SetValue(CellKey_10Common.構造基礎_杭基礎, "■")
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_支持杭)
                    exsheet.SetValue(CellKey_10Common.構造基礎_杭基礎_支持杭, If(targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_摩擦杭)
                    exsheet.SetValue(CellKey_10Common.構造基礎_杭基礎_摩擦杭, If(targetBoolean = True, "■", "□"))
                    '杭径・杭長
                    exsheet.SetValue(CellKey_10Common.構造基礎_杭基礎_杭径, .PileDiameterValue)
                    ' Diameter and length come from properties and are written only in this
                    ' branch.
                    exsheet.SetValue(CellKey_10Common.構造基礎_杭基礎_杭長, .PileLengthValue)
                Else
                    ' Without piles the checkboxes are cleared, but the diameter and length cells
                    ' are left untouched.
                    exsheet.SetValue(CellKey_10Common.構造基礎_杭基礎_支持杭, "□")
                    exsheet.SetValue(CellKey_10Common.構造基礎_杭基礎_摩擦杭, "□")
                    exsheet.SetValue(CellKey_10Common.構造基礎_杭基礎, "□")
                End If

            End With

            ' Ground documents use group 構造2地盤_構造1 and foundation documents use 構造2基礎_構造3. Each
            ' group has its own free-text block with a limit of 5, which its three entries never
            ' reach.
            mountDocument(exsheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.構造2地盤_構造1, DescriptionItemKeys.仕様書, CellKey_10Common.構造地盤_仕様書, 0)
            mountDocument(exsheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.構造2地盤_構造1, DescriptionItemKeys.調査書, CellKey_10Common.構造地盤_調査書, 0)
            mountOtherDocument(exsheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.構造2地盤_構造1, CellKey_10Common.構造地盤_提出書1書名, 0, 5)

            mountDocument(exsheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.構造2基礎_構造3, DescriptionItemKeys.仕様書, CellKey_10Common.構造基礎_仕様書, 0)
            mountDocument(exsheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.構造2基礎_構造3, DescriptionItemKeys.調査書, CellKey_10Common.構造基礎_調査書, 0)
            mountDocument(exsheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.構造2基礎_構造3, DescriptionItemKeys.構造図, CellKey_10Common.構造基礎_構造図, 0)
            mountOtherDocument(exsheet, tempbuildingStructureReinforceConcrete, DescriptionGroupKeys.構造2基礎_構造3, CellKey_10Common.構造基礎_提出書1書名, 0, 5)
        End Sub

        ''' <summary>
        ''' 火災
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Private Sub partBuildingFire25(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)

            Dim targetBoolean As Boolean = False
            Dim tempbuildingFire As Belsara.DocumentObjects.DocumentBuildingFire
            Dim targetString As String = ""
            Dim tempNashi As Boolean = False
            Dim targetInteger As Integer = 0

            ' Reads the shared BuildingFire object; the opening and non-opening writers use
            ' different keys of it.
            tempbuildingFire = Me._document.BuildingFire

            With tempbuildingFire

                ' The 該当なし flag decides both the grade cell and whether the documents are mounted.
                tempNashi = .GetBoolValue(DocumentBuildingFireKeys.開口部_該当なし)
                exSheet.SetValue(CellKey_Fire25.火災25_耐火等級_該当なし, If(tempNashi = True, "■", "□"))

                ' With 該当なし set, the grade cell is not written at all and keeps whatever the sheet
                ' held. Otherwise a grade of 0 prints as empty.
                If tempNashi = False Then
                    '数値項目のため、対象外としてマルバツをしし、数値を入れる
                    targetInteger = .GetIntValue(DocumentBuildingFireKeys.開口部_等級)
                    exSheet.SetValue(CellKey_Fire25.火災25_耐火等級, If(targetInteger = 0, "", targetInteger.ToString))
                End If

                ' The fire-resistance time checkboxes are written whatever 該当なし says.
                targetBoolean = .GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_60分以上)
                exSheet.SetValue(CellKey_Fire25.火災25_耐火時間_60, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_20分以上)
                exSheet.SetValue(CellKey_Fire25.火災25_耐火時間_20, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_その他)
                exSheet.SetValue(CellKey_Fire25.火災25_耐火時間_その他, If(targetBoolean = True, "■", "□"))

            End With

            ' When not applicable, the three listed document boxes are cleared and no free-text
            ' documents are written, so those cells stay as they were.
            If tempNashi = True Then
                '該当なし
                exSheet.SetValue(CellKey_Fire25.火災25_仕様書, "□")
                exSheet.SetValue(CellKey_Fire25.火災25_平面図, "□")
                exSheet.SetValue(CellKey_Fire25.火災25_建具表, "□")
            Else
                '資料より出力
                mountDocument(exSheet, tempbuildingFire, DescriptionGroupKeys.開口部, DescriptionItemKeys.仕様書, CellKey_Fire25.火災25_仕様書, 0)
                mountDocument(exSheet, tempbuildingFire, DescriptionGroupKeys.開口部, DescriptionItemKeys.平面図, CellKey_Fire25.火災25_平面図, 0)
                mountDocument(exSheet, tempbuildingFire, DescriptionGroupKeys.開口部, DescriptionItemKeys.建具表, CellKey_Fire25.火災25_建具表, 0)
                ' The limit of 99 is the default and never binds for three entries.
                mountOtherDocument(exSheet, tempbuildingFire, DescriptionGroupKeys.開口部, CellKey_Fire25.火災25_提出書1_書名, 0, 99)

            End If

        End Sub

        ''' <summary>
        ''' 火災
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Private Sub partBuildingFire26(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)

            Dim targetBoolean As Boolean = False
            Dim tempbuildingFire As Belsara.DocumentObjects.DocumentBuildingFire
            Dim targetString As String = ""
            Dim tempNashi As Boolean = False
            Dim targetInteger As Integer = 0

            tempbuildingFire = Me._document.BuildingFire

            With tempbuildingFire

                ' The grade comes from the 外壁 grade key; otherwise the 該当なし handling matches the
                ' opening writer.
                tempNashi = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_該当なし)
                exSheet.SetValue(CellKey_Fire26.火災26_耐火等級_該当なし, If(tempNashi = True, "■", "□"))

                If tempNashi = False Then
                    '数値項目のため、対象外としてマルバツをしし、数値を入れる
                    targetInteger = .GetIntValue(DocumentBuildingFireKeys.開口部以外_外壁_等級)
                    ' As in the opening writer, the grade cell is skipped entirely when 該当なし is
                    ' set.
                    exSheet.SetValue(CellKey_Fire26.火災26_耐火等級, If(targetInteger = 0, "", targetInteger.ToString))
                End If

                ' The certificate checkbox and the four time boxes are written regardless of 該当なし.
                targetBoolean = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_活用)
                exSheet.SetValue(CellKey_Fire26.火災26_認定書等活用, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_60分以上)
                exSheet.SetValue(CellKey_Fire26.火災26_耐火時間_60, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_45分以上)
                exSheet.SetValue(CellKey_Fire26.火災26_耐火時間_45, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_20分以上)
                exSheet.SetValue(CellKey_Fire26.火災26_耐火時間_20, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_その他)
                exSheet.SetValue(CellKey_Fire26.火災26_耐火時間_その他, If(targetBoolean = True, "■", "□"))

            End With


            ' When not applicable, four document boxes are cleared, 認定書 among them, and the
            ' free-text block is skipped.
            If tempNashi = True Then
                exSheet.SetValue(CellKey_Fire26.火災26_仕上表, "□")
                exSheet.SetValue(CellKey_Fire26.火災26_平面図, "□")
                exSheet.SetValue(CellKey_Fire26.火災26_矩計図, "□")
                exSheet.SetValue(CellKey_Fire26.火災26_認定書, "□")
            Else
                ' Documents come from group 外壁, which includes a 認定書 item that the opening writer
                ' lacks.
                mountDocument(exSheet, tempbuildingFire, DescriptionGroupKeys.外壁, DescriptionItemKeys.仕上表, CellKey_Fire26.火災26_仕上表, 0)
                mountDocument(exSheet, tempbuildingFire, DescriptionGroupKeys.外壁, DescriptionItemKeys.平面図, CellKey_Fire26.火災26_平面図, 0)
                mountDocument(exSheet, tempbuildingFire, DescriptionGroupKeys.外壁, DescriptionItemKeys.矩計図, CellKey_Fire26.火災26_矩計図, 0)
                mountDocument(exSheet, tempbuildingFire, DescriptionGroupKeys.外壁, DescriptionItemKeys.認定書, CellKey_Fire26.火災26_認定書, 0)
                mountOtherDocument(exSheet, tempbuildingFire, DescriptionGroupKeys.外壁, CellKey_Fire26.火災26_提出書1_書名, 0, 99)
            End If

        End Sub

        ''' <summary>
        ''' 劣化（木造）
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Private Sub partBuildingDeteriorationWood(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)

            Dim targetBoolean As Boolean = False
            Dim tempbuildingDeterioration As Belsara.DocumentObjects.DocumentBuildingDeterioration
            Dim targetString As String = ""
            Dim targetInteger As Integer = 0

            tempbuildingDeterioration = Me._document.BuildingDeterioration
            With tempbuildingDeterioration
                ' The grade stays in targetInteger and later selects which wall flag gates the
                ' detailed member cells.
                targetInteger = .GetIntValue(DocumentBuildingDeteriorationKeys.木造_等級)
                exSheet.SetValue(CellKey_30Wood.劣化対策_等級, If(targetInteger = 0, "", targetInteger.ToString))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_活用)
                exSheet.SetValue(CellKey_30Wood.劣化対策_認定書等, If(targetBoolean = True, "■", "□"))

                ' Gate for nine pillar, shaft and plywood cells. At grade 2 it is the 通気構造等以外
                ' flag; at any other grade, 0 included, it is the 外壁通気構造等 flag.
                Dim taishouTsuuki As Boolean = False

                If targetInteger = 2 Then

                    taishouTsuuki = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_通気構造等以外)

                Else

                    ' Example: grade 3 with 外壁通気構造等 False prints all nine gated cells as □, even
                    ' when their own flags are True.
                    taishouTsuuki = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等)

                End If

                ' The two wall-type checkboxes themselves are printed without the gate.
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_通気構造等, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_通気構造等以外)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_通気構造等以外, If(targetBoolean = True, "■", "□"))

                ' Each gated cell needs both the gate and its own flag. Example: grade 2, 以外 True
                ' and pillar chemical treatment True give ■.
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_柱_製材_薬剤処理, If(taishouTsuuki = True AndAlso targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計135mm)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_柱_製材_小径135, If(taishouTsuuki = True AndAlso targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計120mm)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_柱_製材_小径120, If(taishouTsuuki = True AndAlso targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_柱_製材_耐久D_小計120, If(taishouTsuuki = True AndAlso targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_柱_製材_耐久D, If(taishouTsuuki = True AndAlso targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_柱_耐久D_ヒノキ等, If(taishouTsuuki = True AndAlso targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸剤_製材集成材等)
                ' Shaft and plywood cells use the same gate as the pillar cells.
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_軸材_製材_薬剤処理, If(taishouTsuuki = True AndAlso targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_軸材_耐久D_ヒノキ等, If(taishouTsuuki = True AndAlso targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_耐久性区分D1)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_軸材_耐久D, If(taishouTsuuki = True AndAlso targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_合板_薬剤処理, If(taishouTsuuki = True AndAlso targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板_耐久性区分D1)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_合板_耐久D, If(taishouTsuuki = True AndAlso targetBoolean = True, "■", "□"))

                ' K3 treatment and その他 under the wall are not masked by the gate.
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_K3以上薬剤処理, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_その他)
                exSheet.SetValue(CellKey_30Wood.劣化対策_外壁_その他, If(targetBoolean = True, "■", "□"))

                ' The sill, bathroom, dressing-room, termite, base-height and attic items are
                ' plain one-to-one copies of their flags.
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_土台_土台に接する外壁下端水切り)
                exSheet.SetValue(CellKey_30Wood.劣化対策_土台_外壁下端水切, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_土台_K3以上の薬剤処理)
                exSheet.SetValue(CellKey_30Wood.劣化対策_土台_K3以上薬剤処理, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_土台_ヒノキ等の高耐久樹種)
                exSheet.SetValue(CellKey_30Wood.劣化対策_土台_耐久D_ヒノキ等, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_土台_その他)
                exSheet.SetValue(CellKey_30Wood.劣化対策_土台_その他, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_浴室ユニット)
                exSheet.SetValue(CellKey_30Wood.劣化対策_浴室_ユニット, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_外壁軸組等の防腐措置等)
                exSheet.SetValue(CellKey_30Wood.劣化対策_浴室_防腐措置, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_その他)
                exSheet.SetValue(CellKey_30Wood.劣化対策_浴室_その他, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_防水上有効な仕上げ)
                exSheet.SetValue(CellKey_30Wood.劣化対策_脱衣室_防水有効, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_外壁軸組等の防腐措置等)
                exSheet.SetValue(CellKey_30Wood.劣化対策_脱衣室_防腐措置, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_その他)
                exSheet.SetValue(CellKey_30Wood.劣化対策_脱衣室_その他, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_有り)
                exSheet.SetValue(CellKey_30Wood.劣化対策_防蟻措置, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_対象区域外)
                exSheet.SetValue(CellKey_30Wood.劣化対策_防蟻_対象外, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_べた基礎等)
                exSheet.SetValue(CellKey_30Wood.劣化対策_防蟻_べた基礎, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_土壌処理)
                exSheet.SetValue(CellKey_30Wood.劣化対策_防蟻_土壌処理, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_その他)
                exSheet.SetValue(CellKey_30Wood.劣化対策_防蟻_その他, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_基礎高さ_地面から基礎上端まで400mm以上)
                exSheet.SetValue(CellKey_30Wood.劣化対策_基礎高400以上, If(targetBoolean = True, "■", "□"))

                ' Becomes the OR of the three moisture-proofing methods. The parent 方法 box is
                ' derived from it rather than read from a stored flag.
                Dim tempBoolean2 As Boolean = False

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_コンクリート)
                exSheet.SetValue(CellKey_30Wood.劣化対策_床下防湿_コンクリート, If(targetBoolean = True, "■", "□"))
                tempBoolean2 = targetBoolean
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_防湿フィルム)
                exSheet.SetValue(CellKey_30Wood.劣化対策_床下防湿_防湿フィルム, If(targetBoolean = True, "■", "□"))
                ' It can only turn True, so any one method ticks the parent. Example: film alone
                ' gives ■ on both the film box and 方法.
                If tempBoolean2 = False Then tempBoolean2 = targetBoolean
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_その他)
                exSheet.SetValue(CellKey_30Wood.劣化対策_床下防湿_その他, If(targetBoolean = True, "■", "□"))
                If tempBoolean2 = False Then tempBoolean2 = targetBoolean
                ' Written after all three children so that it reflects every method.
                exSheet.SetValue(CellKey_30Wood.劣化対策_床下防湿_方法, If(tempBoolean2 = True, "■", "□"))

                ' The ventilation parent box, by contrast, is read from its own key and is not
                ' derived from its children.
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置)
                exSheet.SetValue(CellKey_30Wood.劣化対策_床下換気措置, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_換気口)
                exSheet.SetValue(CellKey_30Wood.劣化対策_床下換気_換気口, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_ねこ土台)
                exSheet.SetValue(CellKey_30Wood.劣化対策_床下換気_ねこ土台, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_その他)
                exSheet.SetValue(CellKey_30Wood.劣化対策_床下換気_その他, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_基礎断熱工法)
                exSheet.SetValue(CellKey_30Wood.劣化対策_床下換気_基礎断熱工法, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_小屋裏換気_小屋裏有り)
                exSheet.SetValue(CellKey_30Wood.劣化対策_小屋裏換気_有, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_小屋裏換気_小屋裏無し)
                exSheet.SetValue(CellKey_30Wood.劣化対策_小屋裏換気_無, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_その他の構造部材)
                exSheet.SetValue(CellKey_30Wood.劣化対策_部材_基準適合, If(targetBoolean = True, "■", "□"))

            End With

            ' Documents come from group 基礎2: five listed items plus the free-text block.
            mountDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.基礎2, DescriptionItemKeys.仕上表, CellKey_30Wood.劣化対策_仕上表, 0)
            mountDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.基礎2, DescriptionItemKeys.立面図, CellKey_30Wood.劣化対策_立面図, 0)
            mountDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.基礎2, DescriptionItemKeys.断面図, CellKey_30Wood.劣化対策_断面図, 0)
            mountDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.基礎2, DescriptionItemKeys.矩計図, CellKey_30Wood.劣化対策_矩計図, 0)
            mountDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.基礎2, DescriptionItemKeys.伏図等, CellKey_30Wood.劣化対策_伏図等, 0)
            mountOtherDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.基礎2, CellKey_30Wood.劣化対策_提出書1_書名, 0, 99)

        End Sub

        ''' <summary>
        ''' 劣化（鉄骨）
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Private Sub partBuildingDeteriorationSteel(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)

            Dim targetBoolean As Boolean = False
            Dim tempbuildingDeterioration As Belsara.DocumentObjects.DocumentBuildingDeterioration
            Dim targetString As String = ""
            Dim targetInteger As Integer = 0

            tempbuildingDeterioration = Me._document.BuildingDeterioration

            With tempbuildingDeterioration
                ' The grade prints as empty when it is 0; unlike in the wood writer it gates
                ' nothing here.
                targetInteger = .GetIntValue(DocumentBuildingDeteriorationKeys.鉄骨_等級)
                exSheet.SetValue(CellKey_30Steel.劣化対策_等級, If(targetInteger = 0, "", targetInteger.ToString))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_活用)
                exSheet.SetValue(CellKey_30Steel.劣化対策_認定書等, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_鋼材の厚さに応じた防錆措置)
                exSheet.SetValue(CellKey_30Steel.劣化対策_躯体_一般部_防錆措置, If(targetBoolean = True, "■", "□"))
                ' Each body part's その他 box is the OR of its その他, 型式認定 and 特認 flags. Example: 柱脚部
                ' with only 特認 set prints ■ on 柱脚部 その他.
                targetBoolean = (.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_その他) = True OrElse .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_型式認定) = True OrElse .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_特認) = True)
                exSheet.SetValue(CellKey_30Steel.劣化対策_躯体_一般部_その他, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_鋼材の厚さに応じた防錆措置)
                exSheet.SetValue(CellKey_30Steel.劣化対策_躯体_柱脚部_防錆措置, If(targetBoolean = True, "■", "□"))
                targetBoolean = (.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_その他) = True OrElse .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_型式認定) = True OrElse .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_特認) = True)
                exSheet.SetValue(CellKey_30Steel.劣化対策_躯体_柱脚部_その他, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_鋼材の厚さに応じた防錆措置)
                exSheet.SetValue(CellKey_30Steel.劣化対策_躯体_その他_防錆措置, If(targetBoolean = True, "■", "□"))
                targetBoolean = (.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_その他) = True OrElse .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_型式認定) = True OrElse .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_特認) = True)
                exSheet.SetValue(CellKey_30Steel.劣化対策_躯体_その他_その他, If(targetBoolean = True, "■", "□"))

                ' OR of the three moisture methods, as in the wood writer, written here in
                ' nested-If form.
                Dim tempBoolean2 As Boolean = False

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_コンクリート)
                exSheet.SetValue(CellKey_30Steel.劣化対策_床下防湿_コンクリート, If(targetBoolean = True, "■", "□"))
                If targetBoolean = True Then tempBoolean2 = True
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_防湿フィルム)
                exSheet.SetValue(CellKey_30Steel.劣化対策_床下防湿_防湿フィルム, If(targetBoolean = True, "■", "□"))
                If tempBoolean2 = False Then If targetBoolean = True Then tempBoolean2 = True
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_その他)
                exSheet.SetValue(CellKey_30Steel.劣化対策_床下防湿_その他, If(targetBoolean = True, "■", "□"))
                If tempBoolean2 = False Then If targetBoolean = True Then tempBoolean2 = True
                ' The parent box is written only after all three children have been read.
                exSheet.SetValue(CellKey_30Steel.劣化対策_床下防湿_方法, If(tempBoolean2 = True, "■", "□"))
                ' The ventilation and attic boxes are direct copies; the ventilation parent is not
                ' derived from its children.
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置)
                exSheet.SetValue(CellKey_30Steel.劣化対策_床下換気措置, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_換気口)
                exSheet.SetValue(CellKey_30Steel.劣化対策_床下換気_換気口, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_ねこ土台)
                exSheet.SetValue(CellKey_30Steel.劣化対策_床下換気_ねこ土台, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_その他)
                exSheet.SetValue(CellKey_30Steel.劣化対策_床下換気_その他, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_基礎断熱工法)
                exSheet.SetValue(CellKey_30Steel.劣化対策_床下換気_基礎断熱工法, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_小屋裏換気_小屋裏有り)
                exSheet.SetValue(CellKey_30Steel.劣化対策_小屋裏換気_有, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_小屋裏換気_小屋裏無し)
                exSheet.SetValue(CellKey_30Steel.劣化対策_小屋裏換気_無, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_その他の構造部材)
                exSheet.SetValue(CellKey_30Steel.劣化対策_部材_基準適合, If(targetBoolean = True, "■", "□"))
            End With

            ' Documents come from group そのたの構造部材3: four listed items plus the free-text block.
            mountDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.そのたの構造部材3, DescriptionItemKeys.仕様書, CellKey_30Steel.劣化対策_仕様書, 0)
            mountDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.そのたの構造部材3, DescriptionItemKeys.矩計図, CellKey_30Steel.劣化対策_矩計図, 0)
            mountDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.そのたの構造部材3, DescriptionItemKeys.立面図, CellKey_30Steel.劣化対策_立面図, 0)
            mountDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.そのたの構造部材3, DescriptionItemKeys.構造図, CellKey_30Steel.劣化対策_構造図, 0)
            mountOtherDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.そのたの構造部材3, CellKey_30Steel.劣化対策_提出書1_書名, 0, 99)

        End Sub

        ''' <summary>
        ''' 劣化（鉄筋）
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Private Sub partBuildingDeteriorationRC(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)

            Dim targetBoolean As Boolean = False
            Dim tempbuildingDeterioration As Belsara.DocumentObjects.DocumentBuildingDeterioration
            Dim targetString As String = ""
            Dim targetInteger As Integer = 0

            tempbuildingDeterioration = Me._document.BuildingDeterioration

            With tempbuildingDeterioration
                ' targetInteger keeps the RC grade and selects which 55-or-below key is read
                ' below.
                targetInteger = .GetIntValue(DocumentBuildingDeteriorationKeys.鉄筋_等級)
                exSheet.SetValue(CellKey_30Rc.劣化対策_等級, If(targetInteger = 0, "", targetInteger.ToString))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_活用)
                exSheet.SetValue(CellKey_30Rc.劣化対策_認定書等, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート)
                exSheet.SetValue(CellKey_30Rc.劣化対策_普通コンクリート, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート種類_軽量コンクリート)
                exSheet.SetValue(CellKey_30Rc.劣化対策_軽量コンクリート, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_普通ポルトラントセメント)
                exSheet.SetValue(CellKey_30Rc.劣化対策_普通ポルトランドセメント, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_フライアッシュセメント)
                exSheet.SetValue(CellKey_30Rc.劣化対策_フライアッシュセメント, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_中庸熱低熱ポルトラントセメント)
                exSheet.SetValue(CellKey_30Rc.劣化対策_中庸低熱ポルトランドセメント, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_高炉セメント)
                exSheet.SetValue(CellKey_30Rc.劣化対策_高炉セメント, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_その他のポルトラントセメント)
                exSheet.SetValue(CellKey_30Rc.劣化対策_その他ポルトランドセメント, If(targetBoolean = True, "■", "□"))
                ' The 50-or-below box is printed at every grade.
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級3_50以下)
                exSheet.SetValue(CellKey_30Rc.劣化対策_水セメント比_50以下, If(targetBoolean = True, "■", "□"))
                ' Grade 3 reads the 等級3 key, grade 2 reads the 等級2 key, and any other grade, 0
                ' included, clears the cell. Example: grade 2 with only the 等級3 flag set prints □.
                If targetInteger = 3 Then
                    targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級3_55以下)
                    exSheet.SetValue(CellKey_30Rc.劣化対策_水セメント比_55以下, If(targetBoolean = True, "■", "□"))
                ElseIf targetInteger = 2 Then
                    targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級2_55以下)
                    exSheet.SetValue(CellKey_30Rc.劣化対策_水セメント比_55以下, If(targetBoolean = True, "■", "□"))
                Else
                    exSheet.SetValue(CellKey_30Rc.劣化対策_水セメント比_55以下, "□")
                End If

                ' The 60-or-below box is printed at every grade.
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級2_60以下)
                exSheet.SetValue(CellKey_30Rc.劣化対策_水セメント比_60以下, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保)
                exSheet.SetValue(CellKey_30Rc.劣化対策_水セメント比_かぶり厚確保, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定)
                exSheet.SetValue(CellKey_30Rc.劣化対策_施工誤差考慮かぶり厚, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下)
                exSheet.SetValue(CellKey_30Rc.劣化対策_スランプ_33N未満18cm以下, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下)
                exSheet.SetValue(CellKey_30Rc.劣化対策_スランプ_33N以上21cm以下, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_その他フロー値管理等)
                exSheet.SetValue(CellKey_30Rc.劣化対策_スランプ_フロー値管理等, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_単位水量_185kgm3)
                exSheet.SetValue(CellKey_30Rc.劣化対策_単位水量_185m3以下, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_単位水量_その他)
                exSheet.SetValue(CellKey_30Rc.劣化対策_単位水量_その他, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_4_6パーセント)
                exSheet.SetValue(CellKey_30Rc.劣化対策_空気量_4_6パーセント, If(targetBoolean = True, "■", "□"))
                ' The air-content detail text is written only when その他 is ticked; otherwise that
                ' cell keeps its previous content.
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他)
                exSheet.SetValue(CellKey_30Rc.劣化対策_空気量_その他, If(targetBoolean = True, "■", "□"))
                If targetBoolean = True Then
                    exSheet.SetValue(CellKey_30Rc.劣化対策_空気量_その他詳細, .GetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他詳細))
                End If

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠)
                exSheet.SetValue(CellKey_30Rc.劣化対策_施工計画_JASS準拠, If(targetBoolean = True, "■", "□"))
                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他)
                exSheet.SetValue(CellKey_30Rc.劣化対策_施工計画_その他, If(targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_その他の構造部材)
                exSheet.SetValue(CellKey_30Rc.劣化対策_その他_建築基準法適合, If(targetBoolean = True, "■", "□"))
            End With

            ' Documents come from group 鉄筋: only 仕様書 and 構造図, plus the free-text block.
            mountDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.鉄筋, DescriptionItemKeys.仕様書, CellKey_30Rc.劣化対策_仕様書, 0)
            mountDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.鉄筋, DescriptionItemKeys.構造図, CellKey_30Rc.劣化対策_構造図, 0)
            mountOtherDocument(exSheet, tempbuildingDeterioration, DescriptionGroupKeys.鉄筋, CellKey_30Rc.劣化対策_提出書1_書名, 0, 99)

        End Sub

        ''' <summary>
        ''' 維持管理
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Private Sub partBuildingMaintenance(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)

            Dim targetBoolean As Boolean = False
            Dim tempbuildingMaintenance As Belsara.DocumentObjects.DocumentBuildingMaintenance
            Dim targetInteger As Integer = 0
            Dim tempNashi As Boolean

            tempbuildingMaintenance = Me._document.BuildingMaintenance

            With tempbuildingMaintenance
                '該当なし
                tempNashi = .GetBoolValue(DocumentBuildingMaintenanceKeys.該当なし)
                ' 該当なし drives the grade cell, the detail cells and the documents.
                exSheet.SetValue(CellKey_Mainte42.維持管理_等級_該当なし, If(tempNashi = True, "■", "□"))

                '等級
                If tempNashi = True Then
                    '指定なしは空レコード
                    exSheet.SetValue(CellKey_Mainte42.維持管理_等級, "")
                Else
                    '数値項目のため、対象外としてマルバツをしし、数値を入れる
                    targetInteger = .GetIntValue(DocumentBuildingMaintenanceKeys.等級)
                    ' The grade is printed only when positive. With 該当なし set, targetInteger stays
                    ' 0, which sends the later branches to their cleared state.
                    exSheet.SetValue(CellKey_Mainte42.維持管理_等級, If(targetInteger > 0, targetInteger.ToString, ""))
                End If

                ' True only when the item applies and the grade is 2 or more. Example: grade 1
                ' gives False, so every detail cell prints □ whatever its stored flag, and no
                ' documents are mounted.
                Dim tempBest As Boolean = False

                If tempNashi = False AndAlso targetInteger > 1 Then
                    tempBest = True
                End If

                ' Each detail box needs both tempBest and its own flag.
                targetBoolean = .GetBoolValue(DocumentBuildingMaintenanceKeys.共用配管_コンクリート内埋め込み配管)
                exSheet.SetValue(CellKey_Mainte42.維持管理_共用_コンクリート内埋込なし, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingMaintenanceKeys.地中埋設管_埋設管上のコンクリート打設)
                exSheet.SetValue(CellKey_Mainte42.維持管理_埋設管_コンクリート打設無し, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingMaintenanceKeys.共用排水管_共用立管の掃除口)
                exSheet.SetValue(CellKey_Mainte42.維持管理_共用排水_15m以内設置, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingMaintenanceKeys.共用排水管_横主管の掃除口)
                exSheet.SetValue(CellKey_Mainte42.維持管理_共用排水_横主管掃除口15ｍ毎, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingMaintenanceKeys.配管点検口_主要接合部等の点検措置)
                exSheet.SetValue(CellKey_Mainte42.維持管理_配管点検口_点検措置確保, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingMaintenanceKeys.排水管の性状等_内面の仕様)
                exSheet.SetValue(CellKey_Mainte42.維持管理_排水管_内面平滑, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingMaintenanceKeys.排水管の性状等_設置状態)
                exSheet.SetValue(CellKey_Mainte42.維持管理_排水管_たわみ抜けなし, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                ' The horizontal main pipe and repair items belong to grade 3 only; grade 2 clears
                ' them. Inside this branch tempBest is always True, because grade 3 exceeds 1, so
                ' the AndAlso does not change the result there.
                If targetInteger = 3 Then

                    '横主管設置項目
                    targetBoolean = .GetBoolValue(DocumentBuildingMaintenanceKeys.横主管の設置位置_設置位置)
                    exSheet.SetValue(CellKey_Mainte42.維持管理_横主管設置_共用部分に設置, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingMaintenanceKeys.横主管の設置位置_到達経路)
                    exSheet.SetValue(CellKey_Mainte42.維持管理_横主管設置_到達経路あり, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                    '補修対応項目
                    targetBoolean = .GetBoolValue(DocumentBuildingMaintenanceKeys.配管補修の措置_設置位置)
                    exSheet.SetValue(CellKey_Mainte42.維持管理_配管補修_補修可能, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingMaintenanceKeys.配管補修の措置_補修措置)
                    exSheet.SetValue(CellKey_Mainte42.維持管理_配管補修_仕上影響なし, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                Else
                    ' Any grade other than 3 clears these four cells explicitly.
                    exSheet.SetValue(CellKey_Mainte42.維持管理_横主管設置_共用部分に設置, "□")
                    exSheet.SetValue(CellKey_Mainte42.維持管理_横主管設置_到達経路あり, "□")
                    exSheet.SetValue(CellKey_Mainte42.維持管理_配管補修_補修可能, "□")
                    exSheet.SetValue(CellKey_Mainte42.維持管理_配管補修_仕上影響なし, "□")
                End If

                ' Documents follow tempBest. Group 共用配管について1 supplies 設備関連図面 for the 設備図 cell.
                If tempBest = True Then
                    '資料より出力
                    mountDocument(exSheet, tempbuildingMaintenance, DescriptionGroupKeys.共用配管について1, DescriptionItemKeys.仕様書, CellKey_Mainte42.維持管理_仕様書, 0)
                    mountDocument(exSheet, tempbuildingMaintenance, DescriptionGroupKeys.共用配管について1, DescriptionItemKeys.配置図, CellKey_Mainte42.維持管理_配置図, 0)
                    mountDocument(exSheet, tempbuildingMaintenance, DescriptionGroupKeys.共用配管について1, DescriptionItemKeys.平面図, CellKey_Mainte42.維持管理_平面図, 0)
                    mountDocument(exSheet, tempbuildingMaintenance, DescriptionGroupKeys.共用配管について1, DescriptionItemKeys.矩計図, CellKey_Mainte42.維持管理_矩計図, 0)
                    mountDocument(exSheet, tempbuildingMaintenance, DescriptionGroupKeys.共用配管について1, DescriptionItemKeys.構造図, CellKey_Mainte42.維持管理_構造図, 0)
                    mountDocument(exSheet, tempbuildingMaintenance, DescriptionGroupKeys.共用配管について1, DescriptionItemKeys.設備関連図面, CellKey_Mainte42.維持管理_設備図, 0)
                    mountOtherDocument(exSheet, tempbuildingMaintenance, DescriptionGroupKeys.共用配管について1, CellKey_Mainte42.維持管理_提出書1_書名, 0, 99)
                Else
                    '該当なし
                    exSheet.SetValue(CellKey_Mainte42.維持管理_仕様書, "□")
                    ' Only the six listed boxes are cleared; the free-text 提出書 cells are not
                    ' written on this path.
                    exSheet.SetValue(CellKey_Mainte42.維持管理_配置図, "□")
                    exSheet.SetValue(CellKey_Mainte42.維持管理_平面図, "□")
                    exSheet.SetValue(CellKey_Mainte42.維持管理_矩計図, "□")
                    exSheet.SetValue(CellKey_Mainte42.維持管理_構造図, "□")
                    exSheet.SetValue(CellKey_Mainte42.維持管理_設備図, "□")
                End If
            End With

        End Sub

        ''' <summary>
        ''' 更新
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Private Sub partBuildingRenewal(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)

            Dim targetBoolean As Boolean = False
            Dim tempbuildingRenewal As Belsara.DocumentObjects.DocumentBuildingRenewal
            Dim targetInteger As Integer = 0
            Dim tempNashi As Boolean

            tempbuildingRenewal = Me._document.BuildingRenewal

            With tempbuildingRenewal

                '該当なし
                tempNashi = .GetBoolValue(DocumentBuildingRenewalKeys.該当なし)
                ' The grade cell gets the same 該当なし handling as in maintenance.
                exSheet.SetValue(CellKey_Renewal43.更新対策_該当なし, If(tempNashi = True, "■", "□"))

                If tempNashi = True Then
                    '指定なしは空レコード
                    exSheet.SetValue(CellKey_Renewal43.更新対策_等級, "")
                Else
                    '数値項目のため、対象外としてマルバツをしし、数値を入れる
                    targetInteger = .GetIntValue(DocumentBuildingRenewalKeys.等級)
                    exSheet.SetValue(CellKey_Renewal43.更新対策_等級, If(targetInteger = 0, "", targetInteger.ToString))
                End If

                ' Unlike in maintenance, tempBest here depends only on 該当なし and not on the grade.
                ' Grade 1 therefore still mounts documents and prints the riser-location boxes.
                Dim tempBest As Boolean = Not tempNashi

                ' Grade 2 or 3 prints the first group of pipe items from data. With 該当なし set,
                ' targetInteger is 0, so the group is cleared.
                If targetInteger > 1 Then
                    targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_コンクリート内埋込配管)
                    exSheet.SetValue(CellKey_Renewal43.更新対策_共用排水_コンクリート埋込無し, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_埋設管上のコンクリート打設)
                    exSheet.SetValue(CellKey_Renewal43.更新対策_埋設管_コンクリート打設無し, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_横主管の設置位置等_共用部)
                    exSheet.SetValue(CellKey_Renewal43.更新対策_横主管_共用部設置, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_横主管の設置位置等_人通孔その他人が到達できる経路)
                    exSheet.SetValue(CellKey_Renewal43.更新対策_横主管_到達経路あり, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_排水管設置位置_専用部分に立ち入らずに更新)
                    exSheet.SetValue(CellKey_Renewal43.更新対策_排水管_更新位置確保, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                Else
                    exSheet.SetValue(CellKey_Renewal43.更新対策_共用排水_コンクリート埋込無し, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_埋設管_コンクリート打設無し, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_横主管_共用部設置, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_横主管_到達経路あり, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_排水管_更新位置確保, "□")
                End If

                ' The cutting and expansion items require grade 3. Example: grade 2 prints the
                ' first group from data and clears these six.
                If targetInteger = 3 Then
                    targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置_共用排水管切断工事軽減)
                    exSheet.SetValue(CellKey_Renewal43.更新対策_切断工事軽減措置, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置_専用排水管接続替え容易)
                    exSheet.SetValue(CellKey_Renewal43.更新対策_切断工事_専用排水管_接続替えが容易, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置_共用排水管作業空間確保)
                    exSheet.SetValue(CellKey_Renewal43.更新対策_切断工事_共用排水管_作業空間確保, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置_新たな共用排水管空間スリーブ等)
                    exSheet.SetValue(CellKey_Renewal43.更新対策_増設対応_空間スリーブ設置, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置_専用排水管接続替え容易)
                    exSheet.SetValue(CellKey_Renewal43.更新対策_増設対応_接続替えを容易にする措置, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                    targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置_共用排水管作業空間確保)
                    exSheet.SetValue(CellKey_Renewal43.更新対策_増設対応_作業空間確保, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))
                Else
                    '該当なし
                    exSheet.SetValue(CellKey_Renewal43.更新対策_切断工事軽減措置, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_切断工事_専用排水管_接続替えが容易, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_切断工事_共用排水管_作業空間確保, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_増設対応_空間スリーブ設置, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_増設対応_接続替えを容易にする措置, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_増設対応_作業空間確保, "□")
                End If

                ' The riser-location boxes are gated only by tempBest, so they appear at any grade
                ' once the item applies.
                targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_共用廊下に面する共用部分)
                exSheet.SetValue(CellKey_Renewal43.更新対策_共用排水立管_共用部分, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_外壁面吹き抜け等の住戸外周部)
                exSheet.SetValue(CellKey_Renewal43.更新対策_共用排水立管_住戸外周部, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_バルコニー)
                exSheet.SetValue(CellKey_Renewal43.更新対策_共用排水立管_バルコニー, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_住戸専用部)
                exSheet.SetValue(CellKey_Renewal43.更新対策_共用排水立管_住戸専用部, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                targetBoolean = .GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_その他)
                exSheet.SetValue(CellKey_Renewal43.更新対策_共用排水立管_その他, If(tempBest = True AndAlso targetBoolean = True, "■", "□"))

                ' Documents come from group 共用排水管について2. The not-applicable path clears six boxes
                ' and leaves the free-text cells alone.
                If tempBest = True Then
                    '資料より出力
                    mountDocument(exSheet, tempbuildingRenewal, DescriptionGroupKeys.共用排水管について2, DescriptionItemKeys.仕様書, CellKey_Renewal43.更新対策_仕様書, 0)
                    mountDocument(exSheet, tempbuildingRenewal, DescriptionGroupKeys.共用排水管について2, DescriptionItemKeys.配置図, CellKey_Renewal43.更新対策_配置図, 0)
                    mountDocument(exSheet, tempbuildingRenewal, DescriptionGroupKeys.共用排水管について2, DescriptionItemKeys.平面図, CellKey_Renewal43.更新対策_平面図, 0)
                    mountDocument(exSheet, tempbuildingRenewal, DescriptionGroupKeys.共用排水管について2, DescriptionItemKeys.矩計図, CellKey_Renewal43.更新対策_矩計図, 0)
                    mountDocument(exSheet, tempbuildingRenewal, DescriptionGroupKeys.共用排水管について2, DescriptionItemKeys.構造図, CellKey_Renewal43.更新対策_構造図, 0)
                    mountDocument(exSheet, tempbuildingRenewal, DescriptionGroupKeys.共用排水管について2, DescriptionItemKeys.設備関連図面, CellKey_Renewal43.更新対策_設備図, 0)
                    mountOtherDocument(exSheet, tempbuildingRenewal, DescriptionGroupKeys.共用排水管について2, CellKey_Renewal43.更新対策_提出書1_書名, 0, 99)
                Else
                    '該当なし
                    exSheet.SetValue(CellKey_Renewal43.更新対策_仕様書, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_配置図, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_平面図, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_矩計図, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_構造図, "□")
                    exSheet.SetValue(CellKey_Renewal43.更新対策_設備図, "□")
                End If
            End With

        End Sub

        ''' <summary>
        ''' 項目チェック状況を記録
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <param name="docs"></param>
        ''' <param name="GroupKey"></param>
        ''' <param name="docKey"></param>
        ''' <param name="targetCellkey"></param>
        ''' <remarks></remarks>
        Private Sub mountDocument(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, _
                                    ByVal docs As Belsara.DocumentObjects.SimpleDocumentBase, _
                                    ByVal GroupKey As Belsara.DocumentObjects.DescriptionGroupKeys, _
                                    ByVal docKey As Belsara.DocumentObjects.DescriptionItemKeys, _
                                    ByVal targetCellkey As Integer, _
                                    ByRef rowOffset As Integer)

            '項目を取得
            Dim tempDic As Dictionary(Of DescriptionItemKeys, String)

            ' Looks up the group's item dictionary through the document's default indexer. A
            ' Nothing result would fail at ContainsKey.
            tempDic = docs(GroupKey)

            ' Three outcomes collapse to two. A value whose string is exactly "True" prints ■; any
            ' other value, such as "true" or "False", and a missing key both print □.
            If tempDic.ContainsKey(docKey) = True Then
                If tempDic(docKey).ToString = "True" Then
                    ' rowOffset goes to SetValue with a fixed 0 as the third argument. It is ByRef
                    ' but is not changed here, and every caller passes 0.
                    exSheet.SetValue(targetCellkey, rowOffset, 0, "■")
                Else
                    exSheet.SetValue(targetCellkey, rowOffset, 0, "□")
                End If
            Else
                ' A missing key writes □ explicitly, so the cell never keeps an earlier mark.
                exSheet.SetValue(targetCellkey, rowOffset, 0, "□")
            End If

            ' Clears the local variable only; the dictionary itself is otherwise untouched.
            tempDic = Nothing

        End Sub

        ''' <summary>
        ''' その他を別途記載
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <param name="docs"></param>
        ''' <param name="GroupKey"></param>
        ''' <param name="targetCellKey"></param>
        ''' <param name="maxValue"></param>
        ''' <remarks></remarks>
        Private Sub mountOtherDocument(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, _
                                        ByVal docs As Belsara.DocumentObjects.SimpleDocumentBase, _
                                        ByVal GroupKey As Belsara.DocumentObjects.DescriptionGroupKeys, _
                                        ByVal targetCellKey As Integer, _
                                        ByRef rowOffset As Integer, _
                                        Optional ByVal maxValue As Integer = 99)


            '項目を取得
            Dim tempDic As Dictionary(Of DescriptionItemKeys, String)

            ' Same group lookup as mountDocument, with the same requirement that the indexer
            ' returns a dictionary.
            tempDic = docs(GroupKey)

            '記録済自由記述部分を出力　その他(３項目)
            If tempDic.ContainsKey(DescriptionItemKeys.その他) = True AndAlso tempDic(DescriptionItemKeys.その他).ToString.Trim.Length > 0 And maxValue > rowOffset Then

                ' A non-blank entry ticks the checkbox at targetCellKey - 1. This relies on each
                ' 提出書1 check key sitting one below its name key, as in every CellKey enum here,
                ' for example 劣化対策_提出書1_チェック 3_011_902 and 劣化対策_提出書1_書名 3_011_903.
                exSheet.SetValue(targetCellKey - 1, rowOffset, 0, "■")
                exSheet.SetValue(targetCellKey, rowOffset, 0, tempDic(DescriptionItemKeys.その他).ToString)
                ' Entries are packed, and a blank slot uses no offset. Example: その他 "A", その他2
                ' blank and その他3 "C" write A at offset 0 and C at offset 1. Callers pass a literal
                ' 0 to this ByRef parameter, so the incremented offset does not flow back to them.
                rowOffset = rowOffset + 1

            End If
            ' The maxValue test stops writing once the offset reaches the limit. Starting from 0,
            ' the offset is at most 2 when the third test runs, so the callers' limits of 5, 7 and
            ' 99 let all three entries through.
            If tempDic.ContainsKey(DescriptionItemKeys.その他2) = True AndAlso tempDic(DescriptionItemKeys.その他2).ToString.Trim.Length > 0 And maxValue > rowOffset Then

                exSheet.SetValue(targetCellKey - 1, rowOffset, 0, "■")
                exSheet.SetValue(targetCellKey, rowOffset, 0, tempDic(DescriptionItemKeys.その他2).ToString)
                rowOffset = rowOffset + 1

            End If
            ' No slot is ever cleared here; a blank entry leaves its cells exactly as they were.
            If tempDic.ContainsKey(DescriptionItemKeys.その他3) = True AndAlso tempDic(DescriptionItemKeys.その他3).ToString.Trim.Length > 0 And maxValue > rowOffset Then

                exSheet.SetValue(targetCellKey - 1, rowOffset, 0, "■")
                exSheet.SetValue(targetCellKey, rowOffset, 0, tempDic(DescriptionItemKeys.その他3).ToString)
                rowOffset = rowOffset + 1

            End If

            ' Clears the local variable only.
            tempDic = Nothing

        End Sub

    End Class

End Namespace
