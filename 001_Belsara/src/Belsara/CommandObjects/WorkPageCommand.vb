' A command that switches the active document to the work page named by its key. Checked is true
' when that page is already active, and Click then does nothing. Otherwise Click shows a loading
' message and a wait cursor. It stores the current page, except for a new project that is already
' evaluated, and closes it. It then activates the target page and refreshes the main window state,
' plus the messages of unit page forms. Finally it restores the status label and the cursor.
Namespace Belsara.CommandObjects

    ''' <summary>
    ''' ワークページ選択Command
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WorkPageCommand
        Inherits Belsara.CommandObjects.Command

        Protected key1 As ZALLALOR.WorkPageKeys = ZALLALOR.WorkPageKeys.None
        Protected _text As String = ""
        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image, ByVal key1 As ZALLALOR.WorkPageKeys, ByVal text As String)
            MyBase.New(ownerCollection, image)
            Me.key1 = key1
            Me._text = text
        End Sub

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image, ByVal key1 As ZALLALOR.WorkPageKeys)
            MyBase.New(ownerCollection, image)
            Me.key1 = key1
            ' Without an explicit caption, the text comes from the fixed display-item table entry
            ' for the key.
            Me._text = Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes(key1).Text
        End Sub

        Public ReadOnly Property Key() As ZALLALOR.WorkPageKeys
            Get
                Return key1
            End Get
        End Property

        Public Overrides ReadOnly Property Text() As String
            Get
                Return _text
            End Get
        End Property

        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                If Root.ActiveDocument Is Nothing Then
                    Return False
                End If
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Compares the active page with key1 and not with GetActiveKey, so a subclass that
        ''' overrides GetActiveKey is still checked by its own key.
        ''' </summary>
        Public Overrides ReadOnly Property Checked() As Boolean
            Get
                Dim ret As Boolean = False

                Dim wp As ZALLALOR.WorkPage = Root.ActiveWorkPage
                If Not wp Is Nothing Then
                    If wp.Key = key1 Then
                        ret = True
                    End If
                End If

                Return ret
            End Get
        End Property
        ''' <summary>
        ''' アクティブになるワークページを返します
        ''' </summary>
        Public Overridable ReadOnly Property GetActiveKey() As ZALLALOR.WorkPageKeys
            Get
                Return key1
            End Get
        End Property

        Public Overrides Sub Click()

            If Checked = False Then
                'フォームのステータスを読み込み中表記へ
                Root.MainWindow.Cursor = Cursors.WaitCursor

                Dim defStatusText As String = "画面読み込み中...", lbl As ToolStripStatusLabel
                lbl = Root.MainWindow.StatusLabel
                lbl.ForeColor = SystemColors.ControlText
                lbl.Text = defStatusText
                ' The status strip is repainted at once, so the loading text is visible while the
                ' page switch below runs on the UI thread.
                lbl.Owner.Refresh()

                If Not Root.ActiveDocument.WorkPages.ActiveItem Is Nothing Then
                    ' For a new project that is already evaluated, the current page is closed
                    ' without calling StorePage.
                    If Root.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.新規 _
                        And Root.ActiveDocument.Properties.Evaluated = True Then

                    Else
                        Root.ActiveDocument.WorkPages.ActiveItem.StorePage() 'ActivePageを保管
                    End If
                    Root.ActiveDocument.WorkPages.ActiveItem.WorkPageClosing() 'クローズ処理
                End If

                ' Activation, the main window refresh and the message refresh all look up the page
                ' by GetActiveKey, so a derived target applies to each of them.
                Root.ActiveDocument.WorkPages.Item(GetActiveKey).Activate()
                Root.MainWindow.RefreshMainWindowState(Root.ActiveDocument.WorkPages.Item(GetActiveKey))

                If TypeOf (Root.ActiveDocument.WorkPages.Item(GetActiveKey).WorkPageForm) Is ZALLALOR.UnitWorkPageFormBase Then
                    CType(Root.ActiveDocument.WorkPages.Item(GetActiveKey).WorkPageForm, ZALLALOR.UnitWorkPageFormBase).RefreshMessage()
                End If

                'フォームのステータスを読み込み中から表記戻す
                If lbl.Text = defStatusText Then
                    ' The label is cleared only if it still shows the loading text, so any status
                    ' written during the switch is kept.
                    lbl.Text = ""
                End If
                Root.MainWindow.Cursor = Cursors.Default
            End If

        End Sub

    End Class

End Namespace
