' Command is the abstract base for UI commands that are linked to ToolStrip items by storing the
' command in the item's Tag. Derived classes override the virtual Text, ToolTipText, Enabled,
' Visible, Checked and Image members, and the shared refresh methods copy those values onto the
' linked controls. GetToolStripItems flattens a form's menus, tool strips and drop-downs into one
' list, and RefreshToolStripItems passes that list item by item to RefreshToolStripItem. Each
' refresh calls Initialize on the command before reading its state. ReNumberSubmissionCode reaches
' the active document through the owning Commands collection to renumber the submission code and
' record a revision.
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections

Namespace Belsara.CommandObjects
    ''' <summary>
    ''' このクラスは、すべてのコマンドクラスの基本となります.
    ''' </summary>
    Public MustInherit Class Command

        ''' <summary>
        ''' Owning collection; Root is read through it, so it must be set for Root and
        ''' ReNumberSubmissionCode to work.
        ''' </summary>
        Protected _ownerCollection As Commands = Nothing
        ''' <summary>
        ''' Backing field for Image; it stays Nothing when the one-argument constructor is used.
        ''' </summary>
        Protected _image As Image = Nothing
        ''' <summary>
        ''' Starts as True; this class only stores the value and never reads it.
        ''' </summary>
        Private _clickStatus As Boolean = True

#Region "コンストラクタ"
        ''' <summary>
        ''' 新しい Command オブジェクトを指定した所有者 Commands オブジェクトで
        '''     初期化します.
        ''' </summary>
        ''' <param name="ownerCollection">このコマンドの所有者であり，このコマンドがその要素であるコレクションです.</param>
        Public Sub New(ByVal ownerCollection As Commands)

            Me._ownerCollection = ownerCollection

        End Sub

        ''' <summary>
        ''' 新しい Command オブジェクトを指定した所有者 Commands オブジェクト及び
        '''     イメージオブジェクトで初期化します.
        ''' </summary>
        ''' <param name="ownerCollection">このコマンドの所有者であり，このコマンドがその要素であるコレクションです.</param>
        ''' <param name="image">イメージオブジェクト.</param>
        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image)

            Me._ownerCollection = ownerCollection
            Me._image = image

        End Sub
#End Region

        ''' <summary>
        ''' Delegates to the owner collection, so it throws if the command was built with a Nothing
        ''' owner.
        ''' </summary>
        Public ReadOnly Property Root() As ZALLALOR.Root
            Get
                Return _ownerCollection.Root
            End Get
        End Property

#Region "コマンド及びコントロールの状態を初期化する処理"
        ''' <summary>
        ''' コマンド及び連携するコントロールの状態を初期化します.
        ''' </summary>
        ''' <remarks>
        ''' このメソッドは，コマンドが連携する UI コントロールを制御する要所でコールされます.<br/>
        ''' </remarks>
        Public Overridable Sub Initialize()
        End Sub
#End Region

#Region "コマンドに依存する表示文字列等"
        ''' <summary>
        ''' このコマンドの用途を表す文字列を返します.
        ''' </summary>
        ''' <returns>このコマンドの用途を表す文字列.</returns>
        Public Overridable ReadOnly Property Text() As String
            Get
                ' Nothing here means RefreshToolStripItem leaves the item's Text untouched;
                ' derived commands return a string to take over the label.
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' このコマンドの用途を表す文字列を返します.
        ''' </summary>
        ''' <returns>このコマンドの用途を表す文字列.</returns>
        ''' <remarks>
        ''' このプロパティは ToolStripComboBox 用です.<br/>
        ''' </remarks>
        Public Overridable ReadOnly Property ToolTipText() As String
            Get
                ' Falls back to Text, so a command that sets only Text also gets that string as
                ' its tool tip on non-menu items.
                Return Text
            End Get
        End Property
#End Region

#Region "コマンドの効果の有効/無効，可視/不可視"
        ''' <summary>
        ''' このコマンドが実行可能であるか否かを返します.
        ''' </summary>
        ''' <returns>実行可能であるか否か.</returns>
        ''' <remarks>
        ''' このプロパティは，false を返すコマンドは実行してはならないという意味です.<br/>
        ''' </remarks>
        Public Overridable ReadOnly Property Enabled() As Boolean
            Get
                ' The refresh copies this value to item.Enabled; a hidden command never gets this
                ' far because the refresh exits early.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' このコマンドが連携する UI コントロールが可視であるか否かを返します.
        ''' </summary>
        ''' <returns>可視であるか否か.</returns>
        ''' <remarks>
        ''' 派生するコマンドで連携する UI コントロールの可視状態を管理する場合にオーバーライトします.
        ''' </remarks>
        Public Overridable ReadOnly Property Visible() As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' 連携するコントロールに表示されるチェック有無状態を取得します.
        ''' </summary>
        Public Overridable ReadOnly Property [Checked]() As Boolean
            Get
                ' Applied only to ToolStripMenuItem and ToolStripButton items; other item types
                ' ignore it.
                Return False
            End Get
        End Property
#End Region

#Region "ToolStripComboBox 用"
        ''' <summary>
        ''' このコマンドが連携/所有し，値を表示する ToolStripComboBox コントロールの
        '''     初期化処理.
        ''' </summary>
        ''' <param name="comboBox">このコマンドが連携/所有し，値を表示する ToolStripComboBox コントロール.</param>
        ''' <remarks>
        ''' 派生コマンドにおいて，ToolStripComboBox への値の設定があり目的のコマンドがその値の設定処理を
        '''     実行し，かつ ToolStripComboBox を所有する場合，このメソッドをオーバーライトします.<br/>
        ''' </remarks>
        Public Overridable Sub InitializeComboBox(ByVal comboBox As ToolStripComboBox)
        End Sub
#End Region

#Region "イメージ"
        ''' <summary>
        ''' このコマンドが連携するコントロールに表示するイメージを取得または設定します.
        ''' </summary>
        Public Overridable Property Image() As Image
            Get
                Return _image
            End Get
            Set(ByVal Value As Image)
                _image = Value
            End Set
        End Property
#End Region

#Region "PopupMenu 用"
        ''' <summary>
        ''' このコマンドが連携するポップアップメニューを表示します.
        ''' </summary>
        ''' <remarks>
        ''' 派生コマンドにおいて，ポップアップメニューの表示に関わり目的のコマンドがポップアップメニューを
        '''     表示する場合，このメソッドをオーバーライトします.<br/>
        ''' </remarks>
        Public Overridable Sub Click()
        End Sub
#End Region

#Region "commandの実行可否フラグ"
        Public Property ClickStatus() As Boolean
            Get
                Return _clickStatus
            End Get
            Set(ByVal Value As Boolean)
                _clickStatus = Value
            End Set
        End Property
#End Region

#Region "コンボボックスアイテムでリターンキーダウン"
        ''' <summary>
        ''' コンボボックスアイテム選択時の命令 for VB6.
        ''' </summary>
        ''' <param name="item">Item.</param>
        Public Overridable Sub SelectedItem(ByVal item As Object)

        End Sub

        ''' <summary>
        ''' Empty hook; it does nothing unless a derived command overrides it.
        ''' </summary>
        Public Overridable Sub EnterKeyDown(ByVal Text As String)

        End Sub
#End Region

#Region "現在表示されているコントロールに置かれているコマンドを検索し、状態を更新する"
        ''' <summary>
        ''' 与えられた ToolStripItem とそれのサブ要素に定義されている，
        '''   コマンドが連携するコントロールに，コマンドの状態を反映し、状態を更新します.
        ''' </summary>
        ''' <param name="items"></param>
        ''' <remarks>
        ''' コマンドが連携するコントロールに状態を反映します.<br/>
        ''' </remarks>
        Public Shared Sub RefreshToolStripItems(ByVal items As IEnumerable(Of ToolStripItem))

            ' Each item is refreshed on its own, so items without a Command in their Tag are
            ' simply skipped by RefreshToolStripItem.
            For Each item As ToolStripItem In items
                RefreshToolStripItem(item)
            Next

        End Sub

        ''' <summary>
        ''' 与えられた ToolStripItem に定義されている，コマンドが連携する
        '''   コントロールに，コマンドの状態を反映し、状態を更新します.
        ''' </summary>
        ''' <param name="item"></param>
        ''' <remarks>
        ''' コマンドが連携するコントロールに状態を反映します.<br/>
        ''' </remarks>
        Public Shared Sub RefreshToolStripItem(ByVal item As ToolStripItem)

            ' Items whose Tag is empty, or holds something other than a Command, are left
            ' unchanged.
            If Not item.Tag Is Nothing Then

                Dim cmd As Command = TryCast(item.Tag, Command)

                If Not cmd Is Nothing Then

                    ' Runs first so that Visible, Text, Enabled and the other values read below
                    ' reflect the command's freshly initialised state.
                    cmd.Initialize()        ' コマンド及び連携するコントロールの状態を初期化します

                    item.Visible = cmd.Visible

                    ' A hidden item returns here, so its image, text, check mark and enabled state
                    ' are not updated until it becomes visible again.
                    If Not cmd.Visible Then

                        Exit Sub

                    End If

                    ' イメージ
                    If Not cmd.Image Is Nothing Then

                        ' Evaluated as (item.Image Is cmd.Image) = False, so the image is assigned
                        ' only when the references differ, which avoids needless repaints.
                        If item.Image Is cmd.Image = False Then

                            item.Image = cmd.Image

                        End If

                    End If

                    ' 説明文字列
                    Dim text As String = cmd.Text

                    If Not text Is Nothing Then

                        Dim newText As String = ""
                        Dim index As Integer

                        ' Mono では Text を設定していない項目の Text が Nothing（.NET では ""）
                        If item.Text Is Nothing Then item.Text = ""
                        ' Looks for a mnemonic suffix such as "(&O)" so that it can be kept while
                        ' the command's text replaces the rest of the label.
                        index = item.Text.IndexOf("(&")

                        ' At position 0 the mnemonic is a prefix. For example, "(&F)File" gives
                        ' endPos 3, so the prefix "(&F)" is kept and the command text is appended
                        ' after it.
                        If index = 0 Then       ' 一番最初について特別扱い

                            Dim endPos As Integer = item.Text.IndexOf(")")

                            newText = item.Text.Substring(0, endPos + 1) + text

                        ElseIf index > 0 Then

                            ' A trailing mnemonic and anything after it are kept. For example,
                            ' "Open(&O)..." with the command text "Load" becomes "Load(&O)...".
                            newText = text + item.Text.Substring(index)

                        Else

                            Dim pos As Integer = item.Text.LastIndexOf("...")

                            ' The pos >= 0 test matters for short labels. For "ab", LastIndexOf
                            ' returns -1 and Length - 3 is also -1, so without it "..." would be
                            ' wrongly appended.
                            If pos >= 0 AndAlso pos = item.Text.Length - 3 Then

                                newText = text + "..."

                            Else

                                newText = text

                            End If

                        End If

                        ' 異なっていれば表示を更新します
                        If newText <> item.Text Then

                            ' Assigning only when the text changed avoids needless relayout of the
                            ' strip.
                            item.Text = newText

                        End If

                    End If

                    ' ヒントテキスト
                    Dim toolTipText As String = cmd.ToolTipText
                    Dim menuItem As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)

                    ' Menu items never receive the tool tip; it is written only on other item
                    ' types, and only when it differs from the current value.
                    If Not toolTipText Is Nothing AndAlso menuItem Is Nothing AndAlso item.ToolTipText <> toolTipText Then

                        item.ToolTipText = toolTipText

                    End If

                    ' 選択？
                    Dim checkedValue As Boolean = cmd.Checked

                    ' The check mark is copied only onto menu items and tool buttons, the two item
                    ' types handled here that expose Checked.
                    If Not menuItem Is Nothing Then

                        If menuItem.Checked <> checkedValue Then

                            menuItem.Checked = checkedValue

                        End If

                    Else

                        Dim buttonItem As ToolStripButton = TryCast(item, ToolStripButton)

                        If Not buttonItem Is Nothing AndAlso buttonItem.Checked <> checkedValue Then

                            buttonItem.Checked = checkedValue

                        End If

                    End If

                    ' ToolStripComboBox用
                    Dim comboBox As ToolStripComboBox = TryCast(item, ToolStripComboBox)

                    If Not comboBox Is Nothing Then

                        ' Lets the command fill or select the combo box's values; this runs on
                        ' every refresh, so overrides are called repeatedly.
                        cmd.InitializeComboBox(comboBox)

                    End If

                    ' 使用可能？
                    Dim iEnabled As Boolean = cmd.Enabled

                    ' The enabled state is set last, after the text, image and combo box have been
                    ' refreshed.
                    If item.Enabled <> iEnabled Then

                        item.Enabled = iEnabled

                    End If

                End If

            End If

        End Sub
#End Region

#Region "別文字列TreeNodeのみを取得"
        ''' <summary>
        ''' 与えられたコントロールコレクションとそのサブコレクションに定義されている、すべての ToolStripItem
        '''     で構成されるコレクションを返します.
        ''' </summary>
        ''' <param name="topControl"></param>
        ''' <returns>与えられたコントロールコレクションとそのサブコレクションに定義されている、
        '''   すべての ToolStripItem で構成されるコレクション.</returns>
        ''' <remarks>
        ''' このメソッドは，主に各フォームが所有するメニュー及びコマンドインターフェイスのために使用されます.<br/>
        ''' </remarks>
        Public Shared Function GetToolStripItems(ByVal topControl As Control) As List(Of ToolStripItem)


            Dim result As New List(Of ToolStripItem)

            ' A ContextMenuStrip is read through its Items, because its entries are ToolStripItems
            ' rather than child controls.
            Dim cms As ContextMenuStrip = TryCast(topControl, ContextMenuStrip)

            If cms Is Nothing Then
                For Each ctrl As Control In topControl.Controls
                    ' Items of a MenuStrip or ToolStrip are collected together with their
                    ' drop-down descendants, and the strip's child controls are not searched
                    ' further.
                    Dim menuStrip As MenuStrip = TryCast(ctrl, MenuStrip)         ' MenuStrip ？

                    If Not menuStrip Is Nothing Then
                        For Each item As ToolStripItem In menuStrip.Items
                            result.AddRange(GetToolStripItems(item))
                        Next
                        Continue For
                    End If

                    Dim toolStrip As ToolStrip = TryCast(ctrl, ToolStrip)         ' ToolStrip ？
                    If Not toolStrip Is Nothing Then
                        For Each item As ToolStripItem In toolStrip.Items
                            result.AddRange(GetToolStripItems(item))
                        Next
                        Continue For
                    End If

                    ' Any other control is searched recursively, except nested Forms, so menus of
                    ' a child form are not collected for this form.
                    If TypeOf ctrl Is Form = False Then
                        result.AddRange(GetToolStripItems(ctrl))
                    End If
                Next
            Else
                For Each item As ToolStripItem In cms.Items
                    result.AddRange(GetToolStripItems(item))
                Next
            End If

            ' Items appear in the order they were walked, each parent before its children; an
            ' empty container yields an empty list.
            Return result
        End Function

        ''' <summary>
        ''' 与えられた _ToolStripItem とそのサブ要素で構成されるコレクションを返します.
        ''' </summary>
        ''' <param name="topItem"></param>
        ''' <returns>与えられた _ToolStripItem とそのサブ要素で構成されるコレクション.</returns>
        Public Shared Function GetToolStripItems(ByVal topItem As ToolStripItem) As List(Of ToolStripItem)
            Dim result As New List(Of ToolStripItem)
            ' The item itself is always first in the list, so even a leaf item returns a list of
            ' one.
            result.Add(topItem)
            ' The method descends only into ToolStripMenuItem and ToolStripDropDownButton
            ' drop-downs; other item types are returned without their children.
            Dim menuItem As ToolStripMenuItem = TryCast(topItem, ToolStripMenuItem) ' ToolStripMenuItem ？

            If Not menuItem Is Nothing Then
                For Each item As ToolStripItem In menuItem.DropDownItems
                    result.AddRange(GetToolStripItems(item))
                Next

            Else

                Dim dropDownButtonItem As ToolStripDropDownButton = TryCast(topItem, ToolStripDropDownButton) '  ToolStripDropDownButton ？

                If Not dropDownButtonItem Is Nothing Then
                    For Each item As ToolStripItem In dropDownButtonItem.DropDownItems
                        result.AddRange(GetToolStripItems(item))
                    Next
                End If
            End If
            Return result

        End Function
#End Region

#Region "新規指摘事項の追加された版の類似追加"
        ''' <summary>
        ''' 新規指摘事項に付随する修正に関わるナンバリングの実行
        ''' </summary>
        ''' <remarks>
        ''' このメソッドは，修正を行った箇所で必ず呼びだす必要があるため保護フレームワークの準備を行い後で実装.<br/> 
        ''' </remarks>
        Public Sub ReNumberSubmissionCode()
            '現在の自己評価表対象アプリケーションの保存カウンター数と自己評価一覧表の保存カウンター数が異なっている
            '場合、又は新規にアプリケーションデータを追加されたとき、現在の保存カウンターより一つ大きい番号を自己評価一覧表に反映する.
            If Root.ActiveDocument.Properties.UpdateSubmissionCode OrElse Root.ActiveDocument.ApplicationDataChanged Then
                '最終自己評価表の更新
                Root.ActiveDocument.RefreshSubLastSelfEvaluationTables()
            End If
            '仮自己評価表の更新
            Root.ActiveDocument.RefreshSelfEvaluationTables()

            ' By this point the draft self-evaluation tables have always been refreshed, and the
            ' final ones only when renumbering was pending or application data had changed.
            ' Numbering itself happens only when the project file mode is 新規 or 変更.
            If Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Or Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then  '案件ファイルの種別.
                '何らかの修正の後,セーブした時点で、申請時コードの設定は-
                'ファイルバージョンの更新後に設定する-コマンドメソッドよりフラグ設定されているため
                'ここでナンバリングを実行する

                If Root.ActiveDocument.Properties.UpdateSubmissionCode = False AndAlso Root.ActiveDocument.ApplicationDataChanged Then
                    ' Changed application data is turned into a pending renumber. This method does
                    ' not clear ApplicationDataChanged, so a later call can set the flag again.
                    Root.ActiveDocument.Properties.UpdateSubmissionCode = True
                End If
                If Root.ActiveDocument.Properties.UpdateSubmissionCode Then
                    ' The old code must be captured before IncrementSaveCount and
                    ' RefreshSubmissionCode produce the new one, because it is recorded in the
                    ' history below.
                    Dim OldSubmissionCode As String = Root.ActiveDocument.Properties.SubmissionCode
                    'セーブカウンターのインクリメント
                    Root.ActiveDocument.Properties.IncrementSaveCount()
                    'データコードのリフレッシュ
                    Root.ActiveDocument.Properties.RefreshSubmissionCode()
                    '処理済み判定用トークのリセット
                    Root.ActiveDocument.Properties.UpdateSubmissionCode = False

                    ' A revision entry is added only when a receipt number exists; otherwise the
                    ' code is renumbered without any history.
                    If Root.ActiveDocument.Properties.ReceiptNumber.Length > 0 Then
                        Dim rivision As RevisionHistory = Root.ActiveDocument.RevisionHistories.Add
                        rivision.Type = RevisionHistoryTypeKeys.提出用コード更新
                        rivision.Text = "データコード更新"
                        rivision.ModifiedItems.Add("以前のデータコード=" + OldSubmissionCode)
                        rivision.Decided = True
                        '印刷用ID
                        rivision.PrintCompareID = Root.ActiveDocument.Properties.SubmissionCode
                        ' The entry lists the old code first, then the new code, then the changed
                        ' self-evaluation items, or a single fixed note when none are returned.
                        rivision.ModifiedItems.Add("新しいデータコード=" + Root.ActiveDocument.Properties.SubmissionCode)
                        Dim ModifiedSelfEvaluationItems() As String = Root.ActiveDocument.GetModifiedSelfEvaluationItems()
                        If ModifiedSelfEvaluationItems.Count = 0 Then
                            rivision.ModifiedItems.Add("自己評価一覧表に反映されない項目の変更")
                        Else
                            For Each ModifiedItem In ModifiedSelfEvaluationItems
                                ' Each changed self-evaluation item becomes its own line in the
                                ' revision entry, in the order returned.
                                rivision.ModifiedItems.Add(ModifiedItem)
                            Next
                        End If
                        '未処理の変更理由を全て処理済みとする(施工体制の日付だけを修正した場合はここのメソッドは複数回処理される)
                        Root.ActiveDocument.RefreshUndefinedModifyReasons()
                    End If
                End If
            End If
        End Sub

#End Region

    End Class
End Namespace
