' Heavy-floor impact-sound codes fall into two sets: fixed keys (設計タイプ名 1, 基準 10 to 13, 上階 20, 下階
' 30) and Offset_ keys for per-block data. The Offset_ keys run from 0 to 194, which is below the
' 200 gap in DocumentUnitSoundHeavyFloorBlockKeys. Numbers are shared between the two sets, e.g.
' 20 for both 上階_該当なし and Offset_特認.
Namespace Belsara.DocumentObjects
    Public Enum DocumentUnitSoundHeavyFloorKeys
        None = -1
        設計タイプ名 = 1
        '基準
        基準_衝撃音対策等級 = 10
        基準_相当スラブ厚
        基準_相当スラブ厚_木造
        基準_衝撃音対策等級換算スラブ厚
        '上階
        上階_該当なし = 20
        '下階
        下階_該当なし = 30



        'ブロック単位のデータ
        Offset_等級 = 0
        ''' <summary>
        ''' Offset_受音室名 is set to 10, so 1 to 9 are unused after Offset_等級 at 0.
        ''' </summary>
        Offset_受音室名 = 10                            '住戸用プロパティー
        '　　特認
        Offset_特認 = 20
        Offset_特認_認定番号
        '床構造
        Offset_床構造_均質単板スラブ = 30
        ''' <summary>
        ''' The floor-structure choices take 31 and 32 after 均質単板スラブ at 30.
        ''' </summary>
        Offset_床構造_ボイドスラブ
        Offset_床構造_その他
        '施工方法
        Offset_施工方法_直接床構造 = 40
        ''' <summary>
        ''' The construction methods run from 41 to 44 after 直接床構造 at 40.
        ''' </summary>
        Offset_施工方法_乾式二重
        Offset_施工方法_発泡プラスチック
        Offset_施工方法_特別評価方法認定
        Offset_施工方法_その他
        '施工方法    乾式二重
        Offset_施工方法_乾式二重_d_i = 33
        ''' <summary>
        ''' The 乾式二重 sub-options fill 33 to 39, the tail of the 30s block, so they sit numerically
        ''' among 床構造 rather than 施工方法.
        ''' </summary>
        Offset_施工方法_乾式二重_d_ii
        Offset_施工方法_乾式二重_e_ii
        Offset_施工方法_乾式二重_e_iii
        Offset_施工方法_乾式二重_e_iv
        Offset_施工方法_乾式二重_e_v
        Offset_施工方法_乾式二重_e_vi
        '施工方法　　特別評価方法認定
        Offset_施工方法_特認_認定番号 = 49
        '床仕上げ材
        Offset_床仕上げ材_告示8_1 = 50
        ''' <summary>
        ''' The finish-material options count up from 告示8_1 at 50, so その他 is 53.
        ''' </summary>
        Offset_床仕上げ材_特別評価方法認定
        Offset_床仕上げ材_特別評価方法認定_認定番号
        Offset_床仕上げ材_その他
        '等級換算
        '　　特認
        Offset_等級換算_特認_Δプラス5 = 54
        ''' <summary>
        ''' Each Δ option is explicitly numbered, and its 認定番号 follows one higher: 54/55, 56/57 and
        ''' 58/59.
        ''' </summary>
        Offset_等級換算_特認_Δプラス5_認定番号
        Offset_等級換算_特認_Δ0 = 56
        Offset_等級換算_特認_Δ0_認定番号
        Offset_等級換算_特認_Δマイナス5 = 58
        Offset_等級換算_特認_Δマイナス5_認定番号
        '等価厚さ
        Offset_等価厚さ_項目1 = 60
        ''' <summary>
        ''' The nine 等価厚さ items take 60 to 68, so 69 to 79 are unused.
        ''' </summary>
        Offset_等価厚さ_項目2
        Offset_等価厚さ_項目3
        Offset_等価厚さ_項目4
        Offset_等価厚さ_項目5
        Offset_等価厚さ_項目6
        Offset_等価厚さ_項目7
        Offset_等価厚さ_項目8
        Offset_等価厚さ_項目9
        '受音室面積
        Offset_受音室面積_項目1 = 80
        ''' <summary>
        ''' The twelve 受音室面積 items run from 80 to 91.
        ''' </summary>
        Offset_受音室面積_項目2
        Offset_受音室面積_項目3
        Offset_受音室面積_項目4
        Offset_受音室面積_項目5
        Offset_受音室面積_項目6
        Offset_受音室面積_項目7
        Offset_受音室面積_項目8
        Offset_受音室面積_項目9
        Offset_受音室面積_項目10
        Offset_受音室面積_項目11
        Offset_受音室面積_項目12
        '端部拘束条件
        Offset_端部拘束条件_項目1 = 100
        ''' <summary>
        ''' The five 端部拘束条件 items run from 100 to 104.
        ''' </summary>
        Offset_端部拘束条件_項目2
        Offset_端部拘束条件_項目3
        Offset_端部拘束条件_項目4
        Offset_端部拘束条件_項目5
        '相当スラブ厚
        Offset_相当スラブ厚_レベル低減量 = 110
        Offset_相当スラブ厚_床構造等価厚さ = 111
        Offset_相当スラブ厚 = 112
        '等級換算
        Offset_等級換算_受音室面積 = 120
        ''' <summary>
        ''' The 等級換算 results take 120 to 125 in order.
        ''' </summary>
        Offset_等級換算_床構造等価厚さ = 121
        Offset_等級換算_拘束条件補正係数 = 122
        Offset_等級換算_面積拘束効果ΔLA = 123
        Offset_等級換算_レベル低減量ΔL = 124
        Offset_等級換算_スラブ厚 = 125
        '木造
        '床組種類
        Offset_木造_床組種類_在来軸組木造 = 130
        Offset_木造_床組種類_枠組壁工法 = 131
        '床構造等
        Offset_木造_床構造等_在来軸組_断面寸法105mm_240mm = 135
        Offset_木造_床構造等_在来軸組_断面寸法45mm_105mm = 136
        '在来軸組　床ばり根太同一
        Offset_木造_床構造等_在来軸組_床ばり根太同一 = 140
        ''' <summary>
        ''' The same-member options count up from 140 to 150, where the last one is 床下張材.
        ''' </summary>
        Offset_木造_床構造等_在来軸組_床ばり根太同一_合板
        Offset_木造_床構造等_在来軸組_床ばり根太同一_パネル
        Offset_木造_床構造等_在来軸組_床ばり根太同一_パーティクルボード
        Offset_木造_床構造等_在来軸組_床ばり根太同一_ロックウール
        Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材合板
        Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材パネル
        Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材パーティクルボード
        Offset_木造_床構造等_在来軸組_床ばり根太同一_石こうボード
        Offset_木造_床構造等_在来軸組_床ばり根太同一_アスファルト
        Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材
        '在来軸組　床ばり根太相違
        Offset_木造_床構造等_在来軸組_床ばり根太相違 = 160
        ''' <summary>
        ''' The differing-member case takes 160, and its options take 161 to 164.
        ''' </summary>
        Offset_木造_床構造等_在来軸組_床ばり根太相違_渡りあごかけ
        Offset_木造_床構造等_在来軸組_床ばり根太相違_合板
        Offset_木造_床構造等_在来軸組_床ばり根太相違_パネル
        Offset_木造_床構造等_在来軸組_床ばり根太相違_パーティクルボード
        '枠組壁工法　根太
        Offset_木造_床構造等_枠組_JAS210 = 170
        '枠組壁工法　根太  + 噴き込み材
        Offset_木造_床構造等_枠組_JAS212
        '枠組壁工法　下地材
        Offset_木造_床構造等_枠組_合板
        ''' <summary>
        ''' The 枠組 members run from 170 (JAS210) to 174.
        ''' </summary>
        Offset_木造_床構造等_枠組_パネル
        Offset_木造_床構造等_枠組_パーティクルボード
        '重量材
        Offset_木造_重量材_厚さ35mmモルタル = 180
        ''' <summary>
        ''' The 重量材 options count from 180 to 185, and 床仕上げ材 is fixed at 188.
        ''' </summary>
        Offset_木造_重量材_厚さ70mmALCパネル
        Offset_木造_重量材_30mm以上石こうボード
        Offset_木造_重量材_30mm以上強化石こうボード
        Offset_木造_重量材_40mm以上強化石こうボード
        Offset_木造_重量材_在来軸組パーティクルボード2枚
        '床仕上げ材
        Offset_木造_床仕上げ材_告示8_1 = 188
        '天井材
        Offset_木造_天井材_独立遮音天井 = 190
        ''' <summary>
        ''' The ceiling options run from 190 to 194, which is the highest Offset_ value.
        ''' </summary>
        Offset_木造_天井材_12_5mm石こうボード2枚
        Offset_木造_天井材_15mm強化石こうボード2枚
        Offset_木造_天井材_50mmロックウール吸音材
        Offset_木造_天井材_40mmロックウール
    End Enum
End Namespace
