Imports System.ComponentModel

''' <summary>
''' 別スレッドで処理(DoWork)を実行し、終わるまで進捗を表示するウィンドウ。
''' RunWorkerAsync は処理が終わってウィンドウが閉じるまで戻らない。
''' </summary>
Public Class AnotherThreadProgress
    Inherits Form

    ''' <summary>別スレッドで実行する処理。sender はこのウィンドウ、e.Argument は RunWorkerAsync の引数。</summary>
    Public Event DoWork As DoWorkEventHandler

    Private WithEvents _worker As New BackgroundWorker
    Private WithEvents _cancelButton As New Button
    Private _messageLabel As New Label
    Private _progressBar As New ProgressBar
    Private _argument As Object = Nothing
    Private _cancel As Boolean = False
    Private _formGonnaClose As Boolean = False

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 130)
        _messageLabel.SetBounds(12, 10, 336, 56)
        _progressBar.SetBounds(12, 70, 336, 18)
        _progressBar.Style = ProgressBarStyle.Marquee
        _cancelButton.SetBounds(273, 96, 75, 25)
        _cancelButton.Text = "キャンセル"
        Me.Controls.AddRange(New Control() {_messageLabel, _progressBar, _cancelButton})
    End Sub

    ''' <summary>キャンセルボタンが押されたとき True。</summary>
    Public ReadOnly Property Cancel() As Boolean
        Get
            Return _cancel
        End Get
    End Property

    ''' <summary>True にすると処理の終わりを待つだけとなり、キャンセルボタンを使えなくする。</summary>
    Public Property FormGonnaClose() As Boolean
        Get
            Return _formGonnaClose
        End Get
        Set(ByVal value As Boolean)
            _formGonnaClose = value
            Me.Invoke(New MethodInvoker(Sub() _cancelButton.Enabled = Not value))
        End Set
    End Property

    ''' <summary>ウィンドウを owner の上にモーダルで表示し、DoWork を別スレッドで実行する。</summary>
    Public Sub RunWorkerAsync(ByVal owner As IWin32Window, ByVal title As String, ByVal message As String, ByVal argument As Object)
        Me.Text = title
        _messageLabel.Text = message
        _argument = argument
        Me.ShowDialog(owner)
    End Sub

    ''' <summary>表示するメッセージを変える。どのスレッドからも呼べる。</summary>
    Public Sub ReportProgress(ByVal message As String)
        Me.Invoke(New MethodInvoker(Sub() _messageLabel.Text = message))
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        _worker.RunWorkerAsync(_argument)
    End Sub

    Private Sub _worker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles _worker.DoWork
        RaiseEvent DoWork(Me, e)
    End Sub

    Private Sub _worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles _worker.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Me.Close()
    End Sub

    Private Sub _cancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _cancelButton.Click
        _cancel = True
        _cancelButton.Enabled = False
    End Sub
End Class
