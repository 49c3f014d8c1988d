Imports System.ComponentModel

''' <summary>
''' 処理を別スレッドで実行し、その間メッセージとキャンセルボタンを表示する進捗フォーム
''' </summary>
Public Class AnotherThreadProgress
    Inherits Form

    ''' <summary>別スレッドで実行する処理。sender はこのフォーム</summary>
    Public Event DoWork As DoWorkEventHandler

    Private WithEvents _worker As New BackgroundWorker
    Private WithEvents _cancelButton As New Button
    Private _messageLabel As New Label
    Private _argument As Object = Nothing
    Private _error As Exception = Nothing
    ''' <summary>
    ''' The Cancel button sets this on the UI thread, and DoWork handlers read it through Cancel.
    ''' The worker itself is not stopped, so handlers must poll the flag.
    ''' </summary>
    Private _cancel As Boolean = False
    Private _formGonnaClose As Boolean = False

    Public Sub New()
        _messageLabel.SetBounds(12, 12, 356, 70)
        _cancelButton.SetBounds(293, 88, 75, 23)
        _cancelButton.Text = "キャンセル"
        Me.Controls.Add(_messageLabel)
        Me.Controls.Add(_cancelButton)
        Me.ClientSize = New Size(380, 123)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        ' With no control box the dialog has no close button. It is closed when the worker
        ' completes.
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub

    ''' <summary>キャンセルボタンが押されたとき True</summary>
    Public ReadOnly Property Cancel() As Boolean
        Get
            Return _cancel
        End Get
    End Property

    ''' <summary>True の間はキャンセルできない(処理が終わればフォームは閉じる)</summary>
    Public Property FormGonnaClose() As Boolean
        Get
            Return _formGonnaClose
        End Get
        Set(ByVal value As Boolean)
            _formGonnaClose = value
        End Set
    End Property

    ''' <summary>処理を別スレッドで開始し、終わるまでこのフォームを表示する</summary>
    Public Sub RunWorkerAsync(ByVal owner As IWin32Window, ByVal title As String, ByVal message As String, ByVal argument As Object)
        Me.Text = title
        _messageLabel.Text = message
        _argument = argument
        ' ShowDialog blocks until _worker_RunWorkerCompleted calls Close. The worker is started
        ' from Shown, so it never runs before the dialog is visible.
        Me.ShowDialog(owner)
        ' An exception thrown in a DoWork handler is rethrown here, on the caller's thread, as the
        ' inner exception.
        If _error IsNot Nothing Then Throw New System.Reflection.TargetInvocationException(_error)
    End Sub

    ''' <summary>表示するメッセージを変える(どのスレッドからでも呼べる)</summary>
    Public Sub ReportProgress(ByVal message As String)
        ' BeginInvoke queues the update on the form's thread and returns at once, so a call from
        ' the worker does not wait for the label to change.
        Me.BeginInvoke(New MethodInvoker(Sub()
                                             _messageLabel.Text = message
                                             _cancelButton.Enabled = Not (_formGonnaClose OrElse _cancel)
                                         End Sub))
    End Sub

    Private Sub this_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        _worker.RunWorkerAsync(_argument)
    End Sub

    Private Sub _worker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles _worker.DoWork
        ' Handlers run on the worker thread, so they must not touch controls directly.
        ' ReportProgress is the way to change the shown text.
        RaiseEvent DoWork(Me, e)
    End Sub

    Private Sub _worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles _worker.RunWorkerCompleted
        _error = e.Error
        Me.Close()
    End Sub

    Private Sub _cancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _cancelButton.Click
        _cancel = True
        _cancelButton.Enabled = False
    End Sub

End Class
