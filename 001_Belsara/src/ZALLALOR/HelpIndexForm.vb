' Shows a small popup list of help topics, each drawn as an arrow label plus a clickable link.
' Callers fill the topic dictionary through AddItem or ClearItem and then call
' UpdateHelpIndexForm, which disposes the previously added controls, lays out new rows below the
' top label and resizes the form to fit. Clicking a link stores the chosen topic on the root
' object and sends F1. Losing focus or pressing Escape raises CloseHelpIndexForm for the owner to
' handle.
Imports System.Drawing
Imports System.Windows.Forms

Namespace ZALLALOR
Partial Public Class HelpIndexForm
    ''' <summary>
    ''' Raised on Deactivate or Escape; closing or hiding the form is left to the handler.
    ''' </summary>
    Public Event CloseHelpIndexForm()

    ''' <summary>
    ''' フォームの最小幅
    ''' </summary>
    Private Const _minFormWidth As Integer = 200
    ''' <summary>
    ''' フォームの最小高さ
    ''' </summary>
    Private Const _minFormHeight As Integer = 300
    ''' <summary>
    ''' Supplies header colours in the constructor and receives the chosen topic when a link is
    ''' clicked.
    ''' </summary>
    Private _root As Root = Nothing
    ''' <summary>
    ''' ヘルプの項目一覧
    ''' </summary>
    Private _helpItems As Dictionary(Of HelpTopicIDs, String) = Nothing
    ''' <summary>
    ''' レイアウト変更時に破棄するコントロール
    ''' </summary>
    Private _addControls As List(Of Control) = Nothing
    ''' <summary>
    ''' 閉じる中である場合に「真」
    ''' </summary>
    Private _formClosing As Boolean = False

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="root"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal root As Root)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        Me._root = root
        ' Topic IDs map to link texts; entries appear on screen only after UpdateHelpIndexForm
        ' runs.
        Me._helpItems = New Dictionary(Of HelpTopicIDs, String)
        Me._addControls = New List(Of Control)
        ' The header label takes its colours from the application's environment colour settings.
        Me._titleLabel.ForeColor = Me._root.AppConfig.EnvironmentColors.HeaderLabelFore
        Me._titleLabel.BackColor = Me._root.AppConfig.EnvironmentColors.HeaderLabelBack
    End Sub

    ''' <summary>
    ''' Layout is suspended so that removing and adding many controls triggers one layout pass at
    ''' ResumeLayout.
    ''' </summary>
    Public Sub UpdateHelpIndexForm()
        Me.SuspendLayout()

        '前回追加したコントロールを破棄する
        While 0 < Me._addControls.Count
            ' Controls are taken from the end of the list; link handlers are detached first so a
            ' disposed label keeps no reference to this form.
            If TypeOf Me._addControls(Me._addControls.Count - 1) Is LinkLabel Then
                RemoveHandler CType(Me._addControls(Me._addControls.Count - 1), LinkLabel).LinkClicked, AddressOf Me.LinkClickedEvent
            End If
            Me._addControls(Me._addControls.Count - 1).Dispose()
            Me.Controls.Remove(Me._addControls(Me._addControls.Count - 1))
            Me._addControls.RemoveAt(Me._addControls.Count - 1)
        End While

        Dim fontMark As Label = Nothing
        Dim fontLink As LinkLabel = Nothing
        ' The first row starts at the top label's left edge, 10 pixels below its bottom.
        Dim p As New Point(Me._topLabel.Left, Me._topLabel.Bounds.Bottom + 10)
        Dim maxRight As Integer = 0
        For Each item As KeyValuePair(Of HelpTopicIDs, String) In Me._helpItems
            fontMark = New Label
            fontMark.AutoSize = True
            fontMark.Text = "→"
            fontMark.Location = p
            fontMark.Visible = True
            fontMark.Refresh()
            Me.Controls.Add(fontMark)
            Me._addControls.Add(fontMark)

            fontLink = New LinkLabel
            fontLink.AutoSize = True
            fontLink.Text = item.Value
            ' Each link sits 5 pixels right of its arrow on the same row; the arrow was added
            ' first so its AutoSize width is known.
            fontLink.Location = New Point(fontMark.Right + 5, p.Y)
            fontLink.Visible = True
            ' Tag carries the topic ID that LinkClickedEvent reads back.
            fontLink.Tag = item.Key
            fontLink.LinkBehavior = LinkBehavior.HoverUnderline
            AddHandler fontLink.LinkClicked, AddressOf Me.LinkClickedEvent
            Me.Controls.Add(fontLink)
            Me._addControls.Add(fontLink)

            ' The next row starts 5 pixels below this arrow; after the loop, p.Y is just below the
            ' last row.
            p.Offset(0, fontMark.Height + 5)
            If maxRight < fontLink.Right Then maxRight = fontLink.Right
        Next

        ' Width = widest link + the same left margin on the right + window border width + 10.
        ' Example: links ending at 150, left 12, border 16 gives 188, which is then raised to 200.
        Dim formWidth As Integer = maxRight + Me._topLabel.Left + (Me.Width - Me.ClientSize.Width) + 10
        If formWidth < HelpIndexForm._minFormWidth Then formWidth = HelpIndexForm._minFormWidth
        Me.Width = formWidth
        ' Height changes only when the content needs more than 300; otherwise the current height
        ' is kept, not reset to the minimum.
        If HelpIndexForm._minFormHeight < p.Y + (Me.Height - Me.ClientSize.Height) Then Me.Height = p.Y + (Me.Height - Me.ClientSize.Height)

        Me.ResumeLayout(True)
    End Sub

    Public ReadOnly Property HelpItems() As Dictionary(Of HelpTopicIDs, String)
        Get
            Return Me._helpItems
        End Get
    End Property

    ''' <summary>
    ''' An empty text falls back to the enum member name; a repeated ID throws, as Dictionary.Add
    ''' does.
    ''' </summary>
    Public Sub AddItem(ByVal helpID As HelpTopicIDs, Optional ByVal text As String = "")
        If text = "" Then text = helpID.ToString()
        Me._helpItems.Add(helpID, text)
    End Sub

    ''' <summary>
    ''' Only the data is cleared; the shown links stay until the next UpdateHelpIndexForm.
    ''' </summary>
    Public Sub ClearItem()
        Me._helpItems.Clear()
    End Sub

    Private Sub HelpIndexForm_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' The flag blocks a second close event while Escape handling is already raising one.
        If Me._formClosing = False Then
            RaiseEvent CloseHelpIndexForm()
        End If
    End Sub

    Private Sub HelpIndexForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            ' The flag is set around RaiseEvent because a handler that hides or closes the form
            ' can fire Deactivate during the call.
            Me._formClosing = True
            RaiseEvent CloseHelpIndexForm()
            Me._formClosing = False
        End If
    End Sub

    Private Sub LinkClickedEvent(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Tag holds the HelpTopicIDs value set during layout; the topic is stored before F1 is
        ' sent so the help request uses it.
        Me._root.SetHelpTopic(Me, CType(CType(sender, LinkLabel).Tag, HelpTopicIDs))
        ' Queues an F1 keypress to the active application, so existing F1 handling opens help for
        ' the topic just set.
        SendKeys.Send("{F1}")
    End Sub
End Class
End Namespace
