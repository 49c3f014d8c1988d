' Opens the application's modal dialogs for a root object that it holds until disposal. Each Show
' method creates its dialog with that root, shows it modally, disposes it and returns the result.
' Dispose and the finalizer share Dispose(Boolean), which only clears the root reference and sets
' the flag.
Namespace Belsara.DialogObjects
Public Class Dialogs

    Implements System.IDisposable

#Region "メンバー変数"
    ''' <summary>
    ''' disposedフラグ
    ''' </summary>
    Protected disposed As Boolean = False

    ''' <summary>
    ''' Root オブジェクト
    ''' </summary>
    Protected _root As ZALLALOR.Root = Nothing


#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal root As ZALLALOR.Root)
        _root = root
    End Sub

    ''' <summary>
    ''' デストラクタ
    ''' </summary>
    Protected Overrides Sub Finalize()
        ' Called with False from the finalizer; Dispose() suppresses this path after an explicit
        ' disposal.
        Dispose(False)
        MyBase.Finalize()
    End Sub
#End Region

#Region "破棄処理"
    ''' <summary>
    ''' 破棄処理
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' 破棄処理（実態）
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Only the first call clears _root; any Show method called later would pass Nothing as the
        ' root.
        If Not Me.disposed Then
            _root = Nothing
            Me.disposed = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The dialog is disposed right after ShowDialog returns, so callers get only the DialogResult
    ''' and never the dialog itself.
    ''' </summary>
    Public Function ShowAboutDialog() As DialogResult
        Dim dialog As New AboutDialog(_root)
        Dim dr As DialogResult
        dr = dialog.ShowDialog()
        dialog.Dispose()
        Return dr
    End Function

    ''' <summary>
    ''' オプション設定画面
    ''' </summary>
    Public Function ShowOptionDialog() As DialogResult
        Dim dialog As New OptionDialog(_root)
        Dim dr As DialogResult
        dr = dialog.ShowDialog()
        dialog.Dispose()
        Return dr
    End Function

    ''' <summary>
    ''' An empty ActivePrinterName counts as no printer installed, and an exclamation message box is
    ''' shown.
    ''' </summary>
    Public Sub ShowPrintDialog()
        If _root.ActivePrinterName.Length = 0 Then
            MessageBox.Show("OSにプリンタがインストールされていません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
End Class
End Namespace
