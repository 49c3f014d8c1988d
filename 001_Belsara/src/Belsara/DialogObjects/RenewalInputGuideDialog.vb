' A dialog that shows saved window bounds and a button that opens a PDF guide kept beside the
' executable. On load it restores its location and size from the app config and pulls the window
' back onto a monitor. On close it writes its bounds back and then raises FormClose. If the shell
' cannot open the PDF, the error is shown in a message box instead of escaping the click handler.
Namespace Belsara.DialogObjects
Public Class RenewalInputGuideDialog
    Inherits DialogBase
    ''' <summary>
    ''' Raised only after the bounds have been saved in FormClosed.
    ''' </summary>
    Public Event FormClose()

    ''' <summary>
    ''' Resolved against the application's startup folder, not the current directory.
    ''' </summary>
    Private Const _popupPDFFileName As String = "躯体天井高入力ポップアップ用画像.pdf"

    '-------------------------------------------------------------------------------
    ' 初期化
    '-------------------------------------------------------------------------------
    Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    '-------------------------------------------------------------------------------
    ' 初期化
    '-------------------------------------------------------------------------------
    Sub New(ByVal root As ZALLALOR.Root)
        MyBase.New(root)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        root.SetHelpTopic(Me, ZALLALOR.HelpTopicIDs.更新対策_住戸)
    End Sub

    Private Sub RenewalInputGuideDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Root.AppConfig.SetFormBounds(Me)
        RaiseEvent FormClose()
    End Sub

    ''' <summary>
    ''' Location and size are both applied before the on-screen check, so the check works with the
    ''' final window size.
    ''' </summary>
    Private Sub RenewalInputGuideDialog_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' 初期位置を設定する
        Me.Location = Me.Root.AppConfig.GetFormLocation(Me)

        ' サイズを戻す
        Me.Size = Me.Root.AppConfig.GetFormSize(Me)
        ' 位置をモニタからはみ出さないように戻す
        Me.Root.AppConfig.SetFormPosInScreen(Me)
    End Sub

    Private Sub _openPDFButton_Click(sender As System.Object, e As System.EventArgs) Handles _openPDFButton.Click
        ' The PDF is looked up in the application's startup folder, not the current directory.
        Dim filePath As String = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, _popupPDFFileName)
        Try
            ' Any failure here, such as a missing file or no program for PDF files, is caught
            ' below.
            Belsara.Utilitys.FileTools.OpenWithShell(filePath)
        Catch ex As Exception
            ' Windows Vista対策としてカーソルを消す
            If Not System.Windows.Forms.Form.ActiveForm Is Nothing Then
                ' This resets whichever form is active, which need not be this dialog.
                System.Windows.Forms.Form.ActiveForm.Cursor = System.Windows.Forms.Cursors.Default
            End If

            ' The message shows the quoted path, a blank line, and then the exception text.
            Dim message As String = "'" & filePath & "' を開くことができませんでした。" _
                                  & System.Environment.NewLine _
                                  & System.Environment.NewLine _
                                  & ex.Message

            Call System.Windows.Forms.MessageBox.Show(message, _
                                 System.Windows.Forms.Application.ProductName, _
                                 System.Windows.Forms.MessageBoxButtons.OK, _
                                 System.Windows.Forms.MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
End Namespace
