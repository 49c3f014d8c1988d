Option Strict On
Namespace Belsara.DocumentObjects
#Region "show"
#End Region
#Region "select"
    ''' <summary>
    ''' プロジェクト作成モード
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ProjectFileModeKeys
        '未設定
        None = -1
        ''' <summary>新規</summary>
        新規 = 1
        ''' <summary>変更</summary>
        変更
        ''' <summary>コラボ／建設用</summary>
        建設
        ''' <summary>変更建設</summary>
        変更建設
    End Enum
#End Region
End Namespace
