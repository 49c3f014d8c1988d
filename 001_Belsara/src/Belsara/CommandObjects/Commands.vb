' Defines menu commands for clearing, closing a document, creating a new project from an existing
' file and showing version information, plus the argument class for command events. Each command
' derives from Command and overrides Text for its caption and Click for its action; all but the
' about command also override Enabled, which reads the current state through Root. The clear
' command can be tied to one EditManager or, with none given, follow whatever work page is active.
' CommandArgs carries an optional combo box selection for command events.
Imports Belsara.CommandObjects
Imports Belsara.Utilitys
Imports Microsoft.Win32
Imports Belsara.ElTabelle
Imports Belsara.ExcelReportTemplate

Namespace Belsara.CommandObjects


    ''' <summary>
    ''' クリアコマンドのクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ClearCommand
        Inherits Command

        ''' <summary>
        ''' When left as Nothing by the two-argument constructor, Enabled and Click fall back to the
        ''' active work page's edit manager instead of a fixed one.
        ''' </summary>
        Dim _editManager As EditManager = Nothing

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image, ByVal editManager As EditManager)
            MyBase.New(ownerCollection, image)
            _editManager = editManager
        End Sub

        ''' <summary>
        ''' コマンドテキスト
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Text() As String
            Get
                Return "クリア"
            End Get
        End Property

        ''' <summary>
        ''' Enabledプロパティをオーバーライド
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                Dim isEnabled As Boolean = False

                ' Both branches read the same shared EditManager.ClearEnabled value; the only
                ' difference is that, with no bound manager, the command also requires an active
                ' work page before it can be enabled.
                If _editManager Is Nothing Then
                    If Root.ActiveWorkPage IsNot Nothing Then
                        isEnabled = Belsara.ElTabelle.EditManager.ClearEnabled
                    End If
                Else
                    isEnabled = Belsara.ElTabelle.EditManager.ClearEnabled
                End If

                Return isEnabled
            End Get
        End Property

        ''' <summary>
        ''' コマンドの実行
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub Click()
            ' Mirrors Enabled: without a bound manager this relies on an active work page
            ' existing, which the unbound Enabled path checks.
            If _editManager Is Nothing Then
                Root.ActiveWorkPage.EditManager.Clear()
            Else
                _editManager.Clear()
            End If
        End Sub

    End Class

    ''' <summary>
    ''' 閉じるコマンドのクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CloseCommand
        Inherits Command

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "閉じる"
            End Get
        End Property

        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                ' Closing is offered only while a document is open.
                If Root.ActiveDocument Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
        End Property

        Public Overrides Sub Click()
            ' If the main window's close validation returns False, nothing is closed or unlocked.
            If Root.MainWindow.DocumentCloseValidation() = False Then Exit Sub

            ' An open work page is first sent back to the main menu, then the document file is
            ' unlocked and the document closed, in that order.
            If Root.ActiveDocument.ActiveWorkPage IsNot Nothing Then
                Root.ActiveDocument.WorkPages.ReturnMainMenu()
            End If
            Root.ActiveDocument.UnLockDocumentFile()
            Root.ActiveDocument.Close(False)
            ' Enabled of commands like this one depends on the active document, so the buttons are
            ' refreshed once it has closed.
            Root.MainWindow.RefreshButtonState()
        End Sub
    End Class

    ''' <summary>
    ''' 既存の物件ファイルを参照して新規作成を行うコマンドのクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class BrowsNewCommand
        Inherits Command

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "既存の物件ファイルを参照して新規作成"
            End Get
        End Property

        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                '作業ページを開いていないときのみ使用可能
                If Root.ActiveWorkPage IsNot Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
        End Property

        Public Overrides Sub Click()
            ' Continues only when OpenDocument reports True; the opened document is then turned
            ' into a new, unsaved project.
            If Root.MainWindow.OpenDocument("", False) Then
                '----------------------------------------------------
                '物件名の番号を1つ戻す。
                '----------------------------------------------------
                Root.Documents.NameNumber -= 1

                ' The title is rebuilt from the adjusted counter, e.g. NameNumber 5 becomes 4 and
                ' the title becomes "物件4".
                Root.ActiveDocument.Text = "物件" & Root.Documents.NameNumber.ToString

                ' Receipt data, rater, mode, status flags, counters, revision history and modified
                ' rooms are all reset so nothing identifying the source file carries over into the
                ' new project.
                Root.ActiveDocument.Properties.ReceiptNumber = ""
                Root.ActiveDocument.Properties.ReceiptDate = Nothing
                Root.ActiveDocument.Properties.RaterName = ""
                Root.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.新規
                Root.ActiveDocument.Properties.RoomDecided = False
                Root.ActiveDocument.Properties.Evaluated = False
                Root.ActiveDocument.Properties.ClearModifyCount()
                Root.ActiveDocument.Properties.ClearProjectUniqueNumberText()
                Root.ActiveDocument.Properties.ResetSaveCount()
                Root.ActiveDocument.Properties.RefreshSubmissionCode()
                Root.ActiveDocument.Properties.ResetCheckCount()
                Root.ActiveDocument.Properties.ResetBetweenCheckCount()
                Root.ActiveDocument.RevisionHistories.Clear()
                Root.ActiveDocument.ModifyRooms.Clear()
                ' The title, window state, buttons and menu colours depend on the properties just
                ' reset, so they are refreshed after all changes.
                Root.MainWindow.RefreshTitle()
                Root.MainWindow.RefreshMainWindowState(Nothing)
                Root.MainWindow.RefreshButtonState()
                Root.MainWindow.RefreshMenuButtonBackColor()
            End If
        End Sub

    End Class

    ''' <summary>
    ''' バージョン情報表示コマンド
    ''' </summary>
    ''' <remarks></remarks>
    Public Class AboutCommand
        Inherits Command
        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "バージョン情報"
            End Get
        End Property

        Public Overrides Sub Click()
            Root.Dialogs.ShowAboutDialog()
        End Sub

    End Class

    ''' <summary>
    ''' コマンドで発生するイベントの引数
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CommandArgs
        Inherits EventArgs
        ''' <summary>
        ''' Stays Nothing when the parameterless constructor is used.
        ''' </summary>
        Public ComboBoxSelectedItem As Object = Nothing

        Public Sub New()

        End Sub

        Public Sub New(ByVal comboBoxSelectedItem As Object)
            Me.ComboBoxSelectedItem = comboBoxSelectedItem
        End Sub

    End Class

End Namespace
