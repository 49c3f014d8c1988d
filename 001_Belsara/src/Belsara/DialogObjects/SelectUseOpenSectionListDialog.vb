' Lets the user choose whether the opening list is used, and hands the choice back through
' useMode. The caller sets useMode before showing the dialog. Load turns that value into a
' radio-button selection and records it as the starting mode. Accept compares the new choice with
' that starting mode to return OK or Cancel. In first-time mode the title-bar close is blocked:
' the control box is hidden and WndProc swallows the system close command, so the dialog ends
' through its buttons.
Option Explicit On

Imports Belsara.DocumentObjects

Namespace Belsara.DialogObjects
Public Class SelectUseOpenSectionListDialog
    Inherits DialogBase

    ''' <summary>
    ''' Set once in the constructor; it gates both the confirmation prompt in accept and the close
    ''' blocking in WndProc.
    ''' </summary>
    Dim _firsttime As Boolean = False

    Sub New(ByVal root As ZALLALOR.Root, ByVal firstTime As Boolean)
        MyBase.new(root)

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _firsttime = firstTime

        '初回なら閉じられないようにする
        If firstTime Then
            ControlBox = False
        Else
            _przSelectLabel.Visible = False
        End If

        'ヘルプ設定
        root.SetHelpTopic(Me, ZALLALOR.HelpTopicIDs.開口部リストの使用)
    End Sub

    Private _useMode As UseOpenSectionListKeys = UseOpenSectionListKeys.None

    ''' <summary>
    ''' 開口部リストの使用モード
    ''' </summary>
    Public Property useMode() As UseOpenSectionListKeys
        Set(ByVal value As UseOpenSectionListKeys)
            _useMode = Value
        End Set
        Get
            Return _useMode
        End Get
    End Property

    Private _beforMode As UseOpenSectionListKeys = UseOpenSectionListKeys.None

    Private Sub SelectUseOpenSectionListDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' With no prior mode, Use is preselected and Cancel is disabled, so the user has to accept
        ' a choice.
        Select Case useMode
            Case UseOpenSectionListKeys.None
                _useRadioButton.Checked = True
                _cancelButton.Enabled = False

            Case UseOpenSectionListKeys.Use
                _useRadioButton.Checked = True
            Case UseOpenSectionListKeys.NotUse
                _notUseRadioButton.Checked = True
        End Select
        _beforMode = useMode
    End Sub

    Private Sub _acceptButton_Click(sender As Object, e As EventArgs) Handles _acceptButton.Click

        '  開口部データがある場合は警告メッセージを表示する
        Dim bugekiString As String = ""
        ' The user is asked to confirm only on first use when the document already has groups; any
        ' answer but Yes leaves the dialog open and the mode unchanged.
        If _firsttime AndAlso Document.UnitLightEnvironment.Groups.Count > 0 Then
            If _useRadioButton.Checked Then
                bugekiString = "既存物件の光・視環境において、開口部リストに登録されていない" & vbCrLf & "開口符号とその寸法はクリアされます。よろしいですか？"
            ElseIf _notUseRadioButton.Checked Then
                bugekiString = "既存物件の光・視環境において、" & vbCrLf & "登録済の開口部リストはクリアされます。" & vbCrLf & "よろしいですか？"
            End If

            If MessageBox.Show(bugekiString, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If


        If _useRadioButton.Checked Then
            _useMode = UseOpenSectionListKeys.Use
        ElseIf _notUseRadioButton.Checked Then
            _useMode = UseOpenSectionListKeys.NotUse
        End If

        ' The result is OK only when the selection differs from the mode at load: None to Use
        ' gives OK, while keeping Use as Use gives Cancel.
        If _beforMode <> _useMode Then
            DialogResult = DialogResult.OK
        Else
            DialogResult = DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles _cancelButton.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Const WM_SYSCOMMAND As Integer = &H112
        Const SC_CLOSE As Integer = &HF060

        If m.Msg = WM_SYSCOMMAND Then
            ' 初回はクローズ処理を無視する
            If m.WParam.ToInt32 = SC_CLOSE Then
                If _firsttime Then
                    Exit Sub
                End If

            End If
        End If

        MyBase.WndProc(m)
    End Sub
End Class
End Namespace
