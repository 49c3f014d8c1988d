Imports Belsara.DialogObjects

Namespace ZALLALOR
''' <summary>
''' 変更申請の物件ファイルを初めて開いたときに、変更申請を開始するかを確認するダイアログ
''' </summary>
Public Class ModifyStartupDialog
    Inherits DialogBase

    ''' <summary>
    ''' The Root goes to DialogBase before InitializeComponent builds the dialog's controls.
    ''' </summary>
    Sub New(ByVal root As Root)
        MyBase.New(root)
        InitializeComponent()
    End Sub

End Class
End Namespace
