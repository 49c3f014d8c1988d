Option Strict On
Option Explicit On 
Imports Belsara.Utilitys
Namespace ZALLALOR
Partial Public Class UnitOldPersonCommon
    Inherits UnitWorkPageFormBase

    '********** エレベーター機能有無 操作後 *********
    Private Sub _elevatorUseCheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _elevatorUseCheckBox2.CheckedChanged

        '// 加算反映
        ReflectionRank()

    End Sub

    '********** エレベーター無し 操作後 *********
    Private Sub _nonElevatorCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _nonElevatorCheckBox.CheckedChanged

        '// 加算反映
        ReflectionRank()

    End Sub


End Class
End Namespace
