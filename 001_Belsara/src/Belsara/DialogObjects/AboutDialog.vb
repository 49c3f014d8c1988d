Option Strict On
Option Explicit On
Imports ZALLALOR

Namespace Belsara.DialogObjects
Public Class AboutDialog

#Region " Windows フォーム デザイナで生成されたコード "
    ''' <summary>
    '''  オートデザイナーで利用するコンストラクタ、移動促す
    ''' </summary>
    ''' <param name="root"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal root As ZALLALOR.Root)
        MyBase.New(root)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        InitializeForm()

        _mainImagePictureBox.Image = My.Resources.スプラッシュ画像
        ' Integer division centers the image horizontally; for example, client width 401 and image
        ' width 300 give x = 50.
        _mainImagePictureBox.Location = New Point((Me.ClientSize.Width - _mainImagePictureBox.Width) \ 2, 0)
        Dim fvAttribute As System.Reflection.AssemblyCopyrightAttribute
        fvAttribute = CType(System.Attribute.GetCustomAttribute(System.Reflection.Assembly.GetExecutingAssembly(), GetType(System.Reflection.AssemblyCopyrightAttribute)), System.Reflection.AssemblyCopyrightAttribute)
        copyrightLabel.Text = fvAttribute.Copyright

        appInfoLabel.Text = "Version: " & Application.ProductVersion & Environment.NewLine & Environment.NewLine

        'ヘルプ
        root.SetHelpTopic(CType(Me, Control), HelpTopicIDs.バージョン情報ウィンドウ)
    End Sub

#End Region

End Class
End Namespace
