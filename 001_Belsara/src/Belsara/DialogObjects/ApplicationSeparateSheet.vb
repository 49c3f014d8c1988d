' Edits up to 200 text entries in the first column of a sheet. A caller sets Entries, Load copies
' rows 0 to 199 from the array into the sheet, and the OK button copies them back and closes;
' closing any other way leaves the array untouched. Window size and position are restored at
' construction and saved on close.
Option Strict On
Option Explicit On
Imports ZALLALOR

Namespace Belsara.DialogObjects
Public Class ApplicationSeparateSheet

    Public Sub New(ByVal root As ZALLALOR.Root)

        MyBase.New(root)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'ウインドウの大きさ・位置を復元する
        Me.Size = Root.AppConfig.GetFormSize(Me)
        Root.AppConfig.SetFormPosInScreen(Me)

        'ヘルプ
        root.SetHelpTopic(CType(Me, Control), HelpTopicIDs.変更の概要)

    End Sub

    ''' <summary>
    ''' Both loops index 200 rows, so any array assigned through Entries needs at least 200
    ''' elements.
    ''' </summary>
    Protected _entries() As String = New String(200 - 1) {}
    ''' <summary>
    ''' 変更の概要(別紙) をセット
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Entries() As String()
        Get
            Return Me._entries
        End Get
        Set(ByVal value As String())
            ' The reference is kept, so OK writes edits straight into the caller's array.
            Me._entries = value
        End Set
    End Property

    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click
        For rowIndex As Integer = 0 To 200 - 1
            _entries(rowIndex) = _entrySheet.Item(0, rowIndex).Text
        Next
        Me.Close()
    End Sub

    Private Sub ApplicationSeparateSheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        For rowIndex As Integer = 0 To 200 - 1
            _entrySheet.Item(0, rowIndex).Text = _entries(rowIndex)
        Next

    End Sub

    ''' <summary>
    ''' ウインドウの大きさ・位置を記録する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ApplicationSeparateSheet_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Root.AppConfig.SetFormBounds(Me)
    End Sub

End Class
End Namespace
