Namespace ZALLALOR
Partial Public Class ApplicationLiquefaction
    Inherits WorkPageFormBase


    ''' <summary>
    ''' コンテナフォーム
    ''' </summary>
    Protected WithEvents _containerForm As ApplicationLiquefactionContainer = Nothing

    ''' <summary>
    ''' 現況状態参考図・被災写真リスト
    ''' </summary>
    Protected WithEvents _mapRemarkCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' 被災履歴CGM
    ''' </summary>
    Protected WithEvents _historyCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' 被災履歴（備考）リスト
    ''' </summary>
    Protected WithEvents _historyRemarkCGM As CheckGroupManager = Nothing


    ''' <summary>
    ''' 地形リスト（備考）
    ''' </summary>
    Protected WithEvents _landClassRemarkCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' 利用状況リスト
    ''' </summary>
    Protected WithEvents _beforUseageCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' 利用状況リスト（備考）
    ''' </summary>
    Protected WithEvents _beforUseRemarkCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' 地盤調査サンプル採取
    ''' </summary>
    Protected WithEvents _groundExpSampleCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' 地盤調査使用材料
    ''' </summary>
    Protected WithEvents _groundExpMaterialCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' 水位使用材料
    ''' </summary>
    Protected WithEvents _waterLevelMaterialCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' 液状化指標使用材料
    ''' </summary>
    Protected WithEvents _liquefyIndexMaterialMaterialCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' 宅地関連用地
    ''' </summary>
    Protected WithEvents _residentialLotsSiteCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' 宅地関連使用材料
    ''' </summary>
    Protected WithEvents _residentialLotsMaterialCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' 被災相関工事（被災状況）
    ''' </summary>
    Protected WithEvents _relatedWorksReportCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' 被災相関工事（使用材料）
    ''' </summary>
    Protected WithEvents _relatedWorksMaterialCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' その他関連工事（被災状況）
    ''' </summary>
    Protected WithEvents _otherWorksReportCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' その他関連工事（使用材料）
    ''' </summary>
    Protected WithEvents _otherWorksMaterialCGM As CheckGroupManager = Nothing


    ''' <summary>
    ''' 基礎工事　使用材料
    ''' </summary>
    Protected WithEvents _baseWorksMaterialCGM As CheckGroupManager = Nothing

    ''' <summary>
    ''' InitializeComponent runs first, so the controls it sets up exist before any later line or
    ''' event handler uses these fields. Until something assigns them, the fields above are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
End Namespace
