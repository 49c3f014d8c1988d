' Partial work-page form on UnitWorkPageFormBase; its constructor finishes base setup before
' building the designer layout.
Imports Belsara.UserControlObjects

Namespace ZALLALOR
Partial Public Class UnitOldPersonCommon
    Inherits UnitWorkPageFormBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

#Region " データメンバー "
#End Region

End Class
End Namespace
