Namespace Belsara.DocumentObjects
    ''' <summary>
    ''' Each direction keeps the same last digit in every group: 北 0, 東 1, 南 2, 西 3, 真上 4, 単純開口率 5.
    ''' For example, 西 in 計算値 is 73.
    ''' </summary>
    Public Enum DocumentUnitLightEnvironmentKeys
        ''' <summary>
        ''' 室名 to 個数 restart at 0 and take 0–7, all below Offset (10).
        ''' </summary>
        None = -1
        ''' <summary>
        ''' Offset and タイプ名 share 10, so converting 10 back to a name may give either one.
        ''' </summary>
        Offset = 10
        最大室数 = 12
        タイプ名 = 10
        低減値_初期値 = 20
        '方位別開口面積
        方位別開口面積_北 = 30
        方位別開口面積_東 = 31
        方位別開口面積_南 = 32
        方位別開口面積_西 = 33
        方位別開口面積_真上 = 34
        方位別開口面積_単純開口率 = 35
        '低減値
        低減値_方位別開口比_北 = 50
        低減値_方位別開口比_東 = 51
        低減値_方位別開口比_南 = 52
        低減値_方位別開口比_西 = 53
        低減値_方位別開口比_真上 = 54
        低減値_単純開口率 = 55
        '方位別開口比
        方位別開口比_北 = 60
        方位別開口比_東 = 61
        方位別開口比_南 = 62
        方位別開口比_西 = 63
        方位別開口比_真上 = 64
        単純開口率 = 65
        '計算値
        方位別開口比_北_計算値 = 70
        方位別開口比_東_計算値 = 71
        方位別開口比_南_計算値 = 72
        方位別開口比_西_計算値 = 73
        方位別開口比_真上_計算値 = 74
        単純開口率_計算値 = 75
        '表示値
        方位別開口比_北_表示値_計算結果 = 80
        方位別開口比_東_表示値_計算結果 = 81
        方位別開口比_南_表示値_計算結果 = 82
        方位別開口比_西_表示値_計算結果 = 83
        方位別開口比_真上_表示値_計算結果 = 84
        単純開口率_表示値_計算結果 = 85
        建設評価データ = 90
        インポートデータ = 91
        '詳細データ
        詳細データ開始位置 = 100
        室名 = 0
        居室面積 = 1
        方位 = 2
        開口符号 = 3
        幅 = 4
        高さ = 5
        開口面積 = 6
        個数 = 7
    End Enum
End Namespace
