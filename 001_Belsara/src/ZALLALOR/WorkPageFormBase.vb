' Provides a base work-page form that edits the root's active document: it styles labels and
' sheets, gathers input controls, and detects whether the user changed them. GetAllControls is a
' pre-order walk of the control tree, and almost every lookup, reset and scan builds on it.
' IsEdited only sees controls registered by InitializeInputControlsList and compares them with the
' snapshot SaveControlValues last took, so registration must happen before the snapshot. ResetPage
' and ResetControlValues clear text boxes, check boxes, combo boxes and ElTabelle sheet cells.
' LoadDescription and SaveDescription copy values between tagged controls and a document's
' description dictionaries, and the empty overridable hooks are left for derived pages.
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports Belsara.Utilitys
Imports Belsara.ElTabelle
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.UserControlObjects

Namespace ZALLALOR

    ''' <summary>
    ''' ページフォームのベースクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WorkPageFormBase

#Region "Declarations"

        Private _disposed As Boolean = False

        Protected ReadOnly ExternalStrBackColor As System.Drawing.Color = Color.Magenta

        ''' <summary>CAPSルート･オブジェクト</summary>
        Protected _root As Root = Nothing

        ''' <summary>CAPSドキュメント</summary>
        Protected _document As Belsara.DocumentObjects.Document = Nothing

        ''' <summary>編集マネージャー</summary>
        Protected WithEvents _editManager As Belsara.ElTabelle.EditManager = Nothing

        ''' <summary>ページコンテナー番号</summary>
        Protected _containerKey As WorkPageContainerKeys = WorkPageContainerKeys.None

        ''' <summary>表示項目</summary>
        Protected _displayItemKey As WorkPageKeys = WorkPageKeys.None

        ''' <summary>
        ''' Title label that InitializeControlDesignSettings creates above a description header;
        ''' when several description headers exist, the last one processed ends up here.
        ''' </summary>
        Protected _displayItemLabel As Label = Nothing

        ''' <summary>入力コントロールリスト</summary>
        Protected _inputControls As List(Of Control) = Nothing

        ''' <summary>
        ''' Snapshot of input control values, keyed by control and produced by
        ''' ConvertControlValueToObject; SaveControlValues fills it and IsEdited compares against
        ''' it.
        ''' </summary>
        Protected _saveValues As Dictionary(Of Control, Object) = Nothing

        ''' <summary>
        ''' True only while ResetPage is clearing the registered input controls; it can also be read
        ''' or set through PageResetting.
        ''' </summary>
        Protected _pageResetting As Boolean = False

#End Region

        ''' <summary>
        ''' コンストラクタ【デザイナー用】
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Leaves _root, _document, _editManager and both collections as Nothing, so members
            ' that iterate _inputControls or read _document need the other constructor.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
            MyBase.New()
            _root = root
            ' The document is captured once, at construction; a later change of the root's active
            ' document does not reach this page.
            _document = root.ActiveDocument
            ' The edit manager is bound to this form and gets the configured background colour for
            ' non-editable cells; RefreshEnvironmentColors reapplies that colour later.
            _editManager = New Belsara.ElTabelle.EditManager(Me, root.AppConfig.EnvironmentColors.NonEditCellBack)
            _containerKey = containerKeyValue
            ' Both collections start empty here; InitializeInputControlsList and SaveControlValues
            ' fill them.
            _inputControls = New List(Of Control)
            _saveValues = New Dictionary(Of Control, Object)
        End Sub

        ''' <summary>
        ''' ページに配置されている全てのコントロールの表示状態を設定します
        ''' </summary>
        ''' <param name="top"></param>
        ''' <remarks></remarks>
        Protected Overridable Sub InitializeControlDesignSettings(ByVal top As Control)

            ' Suffix counters for the generated underline and badge label names; they restart at 1
            ' on every call, including each recursive call for a child container.
            Dim headerCount As Integer = 1
            Dim descriptionCount As Integer = 1

            ' Labels added below (titles, underlines) are not visited: the loop runs over the
            ' controls that were there when it started.
            For Each ctrl As Control In top.Controls.Cast(Of Control)().ToArray()

                ' Group check boxes are flattened into a borderless, single-column list with fixed
                ' pitch and inner padding.
                If TypeOf ctrl Is Belsara.UserControlObjects.GroupCheckBox Then
                    With CType(ctrl, Belsara.UserControlObjects.GroupCheckBox)
                        .BorderStyle = BorderStyle.None
                        .BackColor = SystemColors.Control
                        .ItemSpace = 10
                        .ContainerPanel.Padding = New Padding(10, 5, 10, 5)
                        .FixedColumnPitch = True
                        .MaxColumns = 1
                    End With

                ElseIf TypeOf ctrl Is Label Then

                    ' Marks that one of the three name-prefix rules has handled the label, so the
                    ' rules are exclusive and checked in order: display-item header, description
                    ' header, plain header.
                    Dim converted As Boolean = False

                    Const displayItemHeaderPrefix As String = "_displayItemHeaderLabel"
                    ' The length check stops Substring from throwing on short names; for example
                    ' "_headerLabel1" (13 chars) passes the 12-char "_headerLabel" test, while
                    ' "lbl" is skipped.
                    If ctrl.Name.Length >= displayItemHeaderPrefix.Length Then
                        If ctrl.Name.Substring(0, displayItemHeaderPrefix.Length) = displayItemHeaderPrefix Then
                            With CType(ctrl, Label)
                                .ForeColor = _root.AppConfig.EnvironmentColors.HeaderLabelFore
                                .BackColor = _root.AppConfig.EnvironmentColors.HeaderLabelBack
                            End With
                            converted = True
                        End If
                    End If

                    If Not (converted) Then
                        Const descriptionHeaderPrefix As String = "_descriptionHeaderLabel"
                        If ctrl.Name.Length >= descriptionHeaderPrefix.Length Then
                            If ctrl.Name.Substring(0, descriptionHeaderPrefix.Length) = descriptionHeaderPrefix Then
                                Dim hdrlbl As Label = CType(ctrl, Label)
                                With hdrlbl
                                    .ForeColor = SystemColors.HighlightText
                                    .BackColor = Color.DarkGreen
                                    .TextAlign = ContentAlignment.MiddleLeft
                                End With
                                ' Description headers must sit directly inside a Panel, or this
                                ' cast throws.
                                Dim panel As Panel = CType(hdrlbl.Parent, Panel)
                                Dim height As Integer = hdrlbl.Height
                                With panel
                                    ' The panel grows by one header height, and every child (the
                                    ' header included) moves down by that amount, which frees a
                                    ' strip at the top for the title label.
                                    .Height += height
                                End With
                                ' Example: a 20 px header at Top 0 moves to Top 20, the panel
                                ' gains 20 px, and the title created below lands at Top 0.
                                For Each ctrl1 As Control In panel.Controls
                                    ctrl1.Location() = New Point(ctrl1.Left, ctrl1.Top + height)
                                Next
                                Dim titlelbl As Label = New Label
                                ' The title is added to the form first and then re-parented to the
                                ' panel; it is created after the shift loop, so it is not moved
                                ' down itself.
                                Me.Controls.Add(titlelbl)
                                With titlelbl
                                    .Name = "_descriptionHeaderLabelTitle"
                                    .Padding = hdrlbl.Padding
                                    .Parent = panel
                                    .ForeColor = hdrlbl.ForeColor
                                    .BackColor = hdrlbl.BackColor
                                    ' The title text comes from the registered display item for
                                    ' _displayItemKey, so that key must be set before this method
                                    ' runs; an unregistered key, including the default None, gets
                                    ' placeholder text.
                                    If FixedDatas.DisplayItemTypes.Contains(_displayItemKey) Then
                                        .Text = FixedDatas.DisplayItemTypes(_displayItemKey).Text
                                    Else
                                        .Text = "not registered display item key."
                                    End If
                                    .TextAlign = ContentAlignment.MiddleLeft
                                    ' hdrlbl.Top has already been shifted down by height, so
                                    ' subtracting height puts the title at the header's original
                                    ' position.
                                    .Location() = New Point(hdrlbl.Left, hdrlbl.Top - height)
                                    .Anchor = hdrlbl.Anchor
                                    .AutoSize = False
                                    .Size = hdrlbl.Size
                                    .Visible = True
                                    _displayItemLabel = titlelbl
                                End With
                                converted = True
                            End If
                        End If
                    End If

                    If Not (converted) Then
                        Const headerPrefix As String = "_headerLabel"
                        If ctrl.Name.Length >= headerPrefix.Length Then
                            If ctrl.Name.Substring(0, headerPrefix.Length) = headerPrefix Then
                                Dim hdrlbl As Label = CType(ctrl, Label)
                                ' The underline is a 1 px label below the header, reaching the
                                ' right edge of top; with top 600 px wide and a header at Left 20
                                ' it is 580 px wide.
                                Dim ul As Label = New Label
                                With hdrlbl
                                    .AutoSize = True
                                    .ForeColor = SystemColors.HotTrack
                                    .BackColor = Color.Transparent
                                    .Font = New Font(.Font, FontStyle.Bold)
                                End With
                                top.Controls.Add(ul)
                                ul.Parent = top
                                ' Tag links header to underline and underline to badge label, so
                                ' code holding a header can reach both generated labels.
                                hdrlbl.Tag = ul

                                With ul
                                    .AutoSize = False
                                    .Location = New Point(hdrlbl.Left, hdrlbl.Bottom)
                                    .Size = New Size(top.Width - hdrlbl.Left, 1)
                                    .Text = ""
                                    .BackColor = SystemColors.HotTrack

                                    Dim ulname As String

                                    ' Tries "_headerUnderLineLabel1", "_headerUnderLineLabel2", …
                                    ' until no direct child of the form has that name; controls
                                    ' nested deeper are not searched.
                                    Do
                                        ulname = "_headerUnderLineLabel" & headerCount.ToString()
                                        Dim exists As Boolean = False
                                        For Each ctrl1 As Control In Me.Controls
                                            If ctrl1.Name = ulname Then exists = True : Exit For
                                        Next
                                        If Not (exists) Then Exit Do
                                        headerCount += 1
                                    Loop

                                    .Name = ulname
                                    .Visible = True
                                End With

                                Dim vl As Label = New Label()
                                top.Controls.Add(vl)
                                vl.Parent = top
                                ul.Tag = vl

                                Dim vlname As String

                                With vl
                                    .AutoSize = True
                                    ' The badge sits 5 px right of the header, with its bottom 3
                                    ' px above the underline, using the badge's height at that
                                    ' moment.
                                    .Location = New Point(hdrlbl.Right + 5, ul.Top - vl.Height - 3)
                                    .Text = "外字あり"
                                    .Font = New Font(hdrlbl.Font, FontStyle.Regular)
                                    .ForeColor = Color.White
                                    .BackColor = Color.Red

                                    ' Name search works like the underline one but uses its own
                                    ' counter, so underline and badge suffixes can differ.
                                    Do
                                        vlname = "_headerValidLabel" & descriptionCount.ToString()
                                        Dim exists As Boolean = False
                                        For Each ctrl1 As Control In Me.Controls
                                            If ctrl1.Name = vlname Then exists = True : Exit For
                                        Next
                                        If Not (exists) Then Exit Do
                                        descriptionCount += 1
                                    Loop

                                    .Name = vlname
                                    ' The badge starts hidden; nothing in this class makes it
                                    ' visible.
                                    .Visible = False
                                End With

                                converted = True
                            End If
                        End If
                    End If

                End If

                ' Recursion covers nested containers; the labels generated above are not in the
                ' ToArray snapshot, so they are never visited.
                If ctrl.HasChildren Then Me.InitializeControlDesignSettings(ctrl)
            Next ctrl
        End Sub

        ''' <summary>
        ''' 全てのコントロールを取得します(再帰処理)
        ''' </summary>
        ''' <param name="top">取得を開始する上位のコントロールを指定します</param>
        ''' <returns>取得されたコントロールの配列を返す</returns>
        ''' <remarks></remarks>
        Public Function GetAllControls(ByVal top As Control) As Control()

            ' Pre-order, depth-first: a form holding a Panel that holds a TextBox gives [Panel,
            ' TextBox]. The starting control itself is not included.
            Dim results As List(Of Control) = New List(Of Control)

            Dim ctrl As Control

            For Each ctrl In top.Controls
                results.Add(ctrl)
                results.AddRange(GetAllControls(ctrl))
            Next ctrl

            Return results.ToArray

        End Function

        ''' <summary>
        ''' ドキュメントの評価状況に合わせて画面の評価状況を設定します
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overridable Sub RefreshEvaluatedState()

            'フォーム上のすべてのコントロールを取得
            Dim ctrls As Control() = GetAllControls(Me)

            ' With no document, the page counts as not evaluated.
            Dim evaluated As Boolean = False

            If _document IsNot Nothing Then
                evaluated = _document.Properties.Evaluated()
            End If

            For Each ctrl As Control In ctrls
                ' Only text boxes, check boxes, group check boxes and sheets are affected; combo
                ' boxes, radio buttons and numeric controls keep their state.
                If TypeOf ctrl Is TextBox _
                        Or TypeOf ctrl Is CheckBox _
                        Or TypeOf ctrl Is GroupCheckBox _
                        Or TypeOf ctrl Is GrapeCity.Win.ElTabelleSheet.Sheet Then
                    ' Controls are only ever disabled here, never re-enabled, so calling this on a
                    ' document that is not evaluated leaves the current Enabled states unchanged.
                    If evaluated Then ctrl.Enabled = False
                End If
            Next ctrl

        End Sub

#Region "Properties"

        ''' <summary>
        ''' 編集マネージャーを取得します
        ''' </summary>
        ''' <value></value>
        ''' <returns>保持している編集マネージャーを返す</returns>
        ''' <remarks></remarks>
        Public ReadOnly Property EditManager() As Belsara.ElTabelle.EditManager
            Get
                Return _editManager
            End Get
        End Property

        ''' <summary>
        ''' ページコンテナー番号を取得します
        ''' </summary>
        ''' <value></value>
        ''' <returns>ページコンテナー番号を返す</returns>
        ''' <remarks></remarks>
        Public ReadOnly Property ContainerKey() As WorkPageContainerKeys
            Get
                Return _containerKey
            End Get
        End Property

        ''' <summary>
        ''' ページをリセットします
        ''' </summary>
        ''' <remarks></remarks>
        Public Overridable Sub ResetPage()
            ' Raised before any value changes and lowered after the loop, so change handlers fired
            ' by the clearing see PageResetting as True.
            _pageResetting = True
            ' Only controls registered by InitializeInputControlsList are cleared; unregistered
            ' controls on the page keep their values.
            For Each ctrl As Control In _inputControls
                If TypeOf ctrl Is TextBox Then
                    CType(ctrl, TextBox).Text = ""
                ElseIf TypeOf ctrl Is ComboBox Then
                    CType(ctrl, ComboBox).SelectedItem = Nothing
                ElseIf TypeOf ctrl Is CheckBox Then
                    CType(ctrl, CheckBox).Checked = False
                ElseIf TypeOf ctrl Is RadioButton Then
                    CType(ctrl, RadioButton).Checked = False
                ElseIf TypeOf ctrl Is NumericUpDown Then
                    ' Numeric controls go back to their Minimum rather than zero, since Value must
                    ' stay within Minimum to Maximum.
                    CType(ctrl, NumericUpDown).Value = CType(ctrl, NumericUpDown).Minimum
                ElseIf TypeOf ctrl Is GrapeCity.Win.ElTabelleSheet.Sheet Then
                    With CType(ctrl, GrapeCity.Win.ElTabelleSheet.Sheet)
                        ' Redraw is turned off during the cell-by-cell clear and then set back to
                        ' its previous value, not forced to True.
                        Dim oldRd As Boolean = .Redraw
                        .Redraw = False
                        For r As Integer = 0 To .Rows.Count - 1
                            For c As Integer = 0 To .Columns.Count - 1
                                ' Only cells that are enabled, unlocked and activatable are
                                ' cleared, so fixed or read-only cells keep their content.
                                If .Item(c, r).Enabled And Not .Item(c, r).Lock And .Item(c, r).CanActivate Then
                                    If TypeOf .Item(c, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.TextEditor Then
                                        .Item(c, r).Text = ""
                                    ElseIf TypeOf .Item(c, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor Then
                                        ' Check-box cells, and non-editable combo cells below, get
                                        ' -1 rather than an empty text.
                                        .Item(c, r).Value = -1
                                    ElseIf TypeOf .Item(c, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor Then
                                        If CType(.Item(c, r).Editor, GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor).Editable Then
                                            ' Editable combo cells get a Nothing text, which
                                            ' clears the typed value; number cells are set to 0.
                                            .Item(c, r).Text = CType(Nothing, String)
                                        Else
                                            .Item(c, r).Value = -1
                                        End If
                                    ElseIf TypeOf .Item(c, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.NumberEditor Then
                                        .Item(c, r).Value = 0
                                    End If
                                End If
                            Next c
                        Next r
                        .Redraw = oldRd
                    End With
                End If
            Next
            _pageResetting = False
        End Sub

        Public Overridable Sub ResetControlValues(ByVal container As Control)
            ' Unlike ResetPage, this clears every descendant of container whether registered or
            ' not, leaves numeric controls alone, and does not set _pageResetting.
            Dim ctrls As Control() = GetAllControls(container)
            For Each ctrl As Control In ctrls
                If TypeOf ctrl Is TextBox Then
                    CType(ctrl, TextBox).Text = ""
                ElseIf TypeOf ctrl Is CheckBox Then
                    CType(ctrl, CheckBox).Checked = False
                ElseIf TypeOf ctrl Is RadioButton Then
                    CType(ctrl, RadioButton).Checked = False
                ElseIf TypeOf ctrl Is ComboBox Then
                    CType(ctrl, ComboBox).SelectedItem = Nothing
                ElseIf TypeOf ctrl Is GrapeCity.Win.ElTabelleSheet.Sheet Then
                    With CType(ctrl, GrapeCity.Win.ElTabelleSheet.Sheet)
                        ' The sheet rules match ResetPage: restore Redraw afterwards, touch only
                        ' enabled, unlocked, activatable cells, and use -1 or 0 for check,
                        ' fixed-combo and number cells.
                        Dim oldRd As Boolean = .Redraw
                        .Redraw = False
                        For r As Integer = 0 To .Rows.Count - 1
                            For c As Integer = 0 To .Columns.Count - 1
                                If .Item(c, r).Enabled And Not .Item(c, r).Lock And .Item(c, r).CanActivate Then
                                    If TypeOf .Item(c, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.TextEditor Then
                                        .Item(c, r).Text = ""
                                    ElseIf TypeOf .Item(c, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor Then
                                        .Item(c, r).Value = -1
                                    ElseIf TypeOf .Item(c, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor Then
                                        If CType(.Item(c, r).Editor, GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor).Editable Then
                                            .Item(c, r).Text = CType(Nothing, String)
                                        Else
                                            .Item(c, r).Value = -1
                                        End If
                                    ElseIf TypeOf .Item(c, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.NumberEditor Then
                                        .Item(c, r).Value = 0
                                    End If
                                End If
                            Next c
                        Next r
                        .Redraw = oldRd
                    End With
                End If
            Next
        End Sub

        ''' <summary>
        ''' ページのスクロール位置をリセットします
        ''' </summary>
        ''' <remarks></remarks>
        Public Overridable Sub ResetScroll()
        End Sub

        ''' <summary>
        ''' ページを表示前にリフレッシュします
        ''' </summary>
        ''' <remarks>派生クラスで必要に応じオーバーライドすること</remarks>
        Public Overridable Sub RefreshPage()
        End Sub

        ''' <summary>
        ''' ページ内情報をドキュメントに格納します
        ''' </summary>
        ''' <remarks>派生クラスで必要に応じオーバーライドすること</remarks>
        Public Overridable Sub StorePage()
        End Sub

        ''' <summary>
        ''' ページがアクティベートされる時に呼び出されます
        ''' </summary>
        ''' <remarks>派生クラスで必要に応じオーバーライドすること</remarks>
        Public Overridable Sub PageActivated()
        End Sub

        ''' <summary>
        ''' ページが閉じられる時に呼び出されます
        ''' </summary>
        ''' <remarks>派生クラスで必要に応じオーバーライドすること</remarks>
        Public Overridable Sub WorkPageClosing()
        End Sub

        ''' <summary>
        ''' コンテナーのメニューボタンがクリックされる時に呼び出されます
        ''' </summary>
        ''' <param name="cancel">キャンセルするか否かを指定します</param>
        ''' <remarks>派生クラスで必要に応じオーバーライドすること</remarks>
        Protected Overridable Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)
        End Sub

        Public Overridable Sub LoadControlConfig()
            ' Hands the whole form to the document's control configuration, so _document must not
            ' be Nothing.
            _document.ControlConfig.LoadConfig(Me)
        End Sub

        Public Overridable Sub RefreshEnvironmentColors()
            ' Reads the colour from the configuration at call time, so a changed environment
            ' colour reaches the sheets through this call.
            EditManager.RefreshSheetsColor(Me, _root.AppConfig.EnvironmentColors.NonEditCellBack)
        End Sub

        ''' <summary>
        ''' Lets outside code read, and also force, the flag that ResetPage raises during a reset.
        ''' </summary>
        Public Property PageResetting() As Boolean
            Set(ByVal value As Boolean)
                _pageResetting = value
            End Set
            Get
                Return _pageResetting
            End Get
        End Property

        ''' <summary>
        ''' 指定された名前のコントロールを取得します
        ''' </summary>
        ''' <param name="controlName">コントロール名を指定します</param>
        ''' <returns>指定された名前のコントロールが存在する場合、コントロールを返す</returns>
        ''' <remarks></remarks>
        Protected Overridable Function GetControlByName(ByVal controlName As String) As Control

            ' Returns the first match in pre-order, so with duplicate names the control met
            ' earlier in the walk wins; labels generated in InitializeControlDesignSettings can be
            ' found too.
            Dim ctrls As Control() = GetAllControls(Me)

            For Each ctrl As Control In ctrls
                If ctrl.Name = controlName Then
                    Return ctrl
                End If
            Next ctrl

            Return Nothing

        End Function

        ''' <summary>
        ''' 指定された名前のチェックボックスコントロールを取得します
        ''' </summary>
        ''' <param name="controlName">コントロール名を指定します</param>
        ''' <returns>指定された名前のチェックボックスコントロールが存在する場合、コントロールを返す</returns>
        ''' <remarks></remarks>
        Protected Overridable Function GetCheckBoxByName(ByVal controlName As String, Optional ByVal parentContainer As Control = Nothing) As CheckBox

            ' The search starts at parentContainer when one is given, otherwise at the form. The
            ' type test comes first, so a same-named control of another type is passed over.
            Dim ctrls As Control() = GetAllControls(If(parentContainer Is Nothing, Me, parentContainer))

            For Each ctrl As Control In ctrls
                If TypeOf ctrl Is CheckBox Then
                    If ctrl.Name = controlName Then
                        Return CType(ctrl, CheckBox)
                    End If
                End If
            Next ctrl

            Return Nothing

        End Function

        ''' <summary>
        ''' 指定された名前のテキストボックスコントロールを取得します
        ''' </summary>
        ''' <param name="controlName">コントロール名を指定します</param>
        ''' <returns>指定された名前のテキストボックスコントロールが存在する場合、コントロールを返す</returns>
        ''' <remarks></remarks>
        Protected Overridable Function GetTextBoxByName(ByVal controlName As String, Optional ByVal parentContainer As Control = Nothing) As TextBox

            ' Same scoping as GetCheckBoxByName: the optional container narrows the search, and
            ' only text boxes can match.
            Dim ctrls As Control() = GetAllControls(If(parentContainer Is Nothing, Me, parentContainer))

            For Each ctrl As Control In ctrls
                If TypeOf ctrl Is TextBox Then
                    If ctrl.Name = controlName Then
                        Return CType(ctrl, TextBox)
                    End If
                End If
            Next ctrl

            Return Nothing

        End Function

        ''' <summary>
        ''' 指定された名前のグループボックスコントロールを取得します
        ''' </summary>
        ''' <param name="controlName">コントロール名を指定します</param>
        ''' <returns>指定された名前のグループボックスコントロールが存在する場合、コントロールを返す</returns>
        ''' <remarks></remarks>
        Protected Overridable Function GetGroupBoxByName(ByVal controlName As String) As GroupBox

            ' Always searches the whole form; the first group box with the name in pre-order is
            ' returned.
            Dim ctrls As Control() = GetAllControls(Me)

            For Each ctrl As Control In ctrls
                If TypeOf ctrl Is GroupBox Then
                    If ctrl.Name = controlName Then
                        Return CType(ctrl, GroupBox)
                    End If
                End If
            Next ctrl

            Return Nothing

        End Function

        ''' <summary>
        ''' 指定された名前のラベルコントロールを取得します
        ''' </summary>
        ''' <param name="controlName">コントロール名を指定します</param>
        ''' <returns>指定された名前のラベルコントロールが存在する場合、コントロールを返す</returns>
        ''' <remarks></remarks>
        Protected Overridable Function GetLabelByName(ByVal controlName As String) As Label

            ' Always searches the whole form, so generated header, underline and badge labels can
            ' be found by their assigned names.
            Dim ctrls As Control() = GetAllControls(Me)

            For Each ctrl As Control In ctrls
                If TypeOf ctrl Is Label Then
                    If ctrl.Name = controlName Then
                        Return CType(ctrl, Label)
                    End If
                End If
            Next ctrl

            Return Nothing

        End Function

        ''' <summary>
        ''' 指定された名前のコンボボックスコントロールを取得します
        ''' </summary>
        ''' <param name="controlName">コントロール名を指定します</param>
        ''' <returns>指定された名前のコンボボックスコントロールが存在する場合、コントロールを返す</returns>
        ''' <remarks></remarks>
        Protected Overridable Function GetComboBoxByName(ByVal controlName As String) As ComboBox

            ' Always searches the whole form, and only combo boxes are compared by name.
            Dim ctrls As Control() = GetAllControls(Me)

            For Each ctrl As Control In ctrls
                If TypeOf ctrl Is ComboBox Then
                    If ctrl.Name = controlName Then
                        Return CType(ctrl, ComboBox)
                    End If
                End If
            Next ctrl

            Return Nothing

        End Function

        ''' <summary>
        ''' 最初の有効なコントロールを取得します
        ''' </summary>
        ''' <param name="topControl">処理を開始する上位のコントロールを指定します</param>
        ''' <returns>有効なコントロールが存在する場合、コントロールを返す</returns>
        ''' <remarks></remarks>
        Public Overridable Function GetFirstActiveControl(ByVal topControl As Control) As Control

            Dim ctrls As Control() = GetAllControls(topControl)

            ' Tracks the lowest TabIndex seen so far; Integer.MaxValue means no candidate yet, and
            ' Nothing is returned when none qualifies.
            Dim defaultIndex As Integer = Integer.MaxValue
            Dim result As Control = Nothing

            For Each ctrl As Control In ctrls
                ' Enabled is false when any parent is disabled, so controls inside disabled
                ' containers are skipped as well.
                If ctrl.Enabled Then
                    Dim isTarget As Boolean = False
                    If TypeOf ctrl Is TextBox Then
                        isTarget = True
                    ElseIf TypeOf ctrl Is CheckBox Then
                        isTarget = True
                    ElseIf TypeOf ctrl Is GroupCheckBox Then
                        isTarget = True
                    ElseIf TypeOf ctrl Is GrapeCity.Win.ElTabelleSheet.Sheet Then
                        isTarget = True
                    End If
                    ' Because the comparison is strict, equal TabIndex values keep the control met
                    ' first in pre-order. TabIndex is normally per parent, so comparisons across
                    ' containers only mean reading order after InitializeTabIndex.
                    If isTarget AndAlso ctrl.TabIndex < defaultIndex Then
                        defaultIndex = ctrl.TabIndex
                        result = ctrl
                    End If
                End If
            Next ctrl

            Return result

        End Function

        ''' <summary>
        ''' Exposes the live list, so callers that add or remove items change what ResetPage,
        ''' SaveControlValues and IsEdited see.
        ''' </summary>
        Public ReadOnly Property InputControls() As List(Of Control)
            Get
                Return _inputControls
            End Get
        End Property

        ''' <summary>
        ''' ページ上の入力コントロールを初期化します
        ''' </summary>
        ''' <param name="container">初期化するコントロールの上位コントロールを指定します</param>
        ''' <remarks></remarks>
        Public Overridable Sub InitializeInputControlsList(ByVal container As Control)

            Dim ctrls As Control() = GetAllControls(container)

            For Each ctrl As Control In ctrls
                If TypeOf ctrl Is TextBox _
                        Or TypeOf ctrl Is ComboBox _
                        Or TypeOf ctrl Is CheckBox _
                        Or TypeOf ctrl Is RadioButton _
                        Or TypeOf ctrl Is NumericUpDown _
                        Or TypeOf ctrl Is GrapeCity.Win.ElTabelleSheet.Sheet Then
                    ' Controls whose names start with "_description" are left out, so ResetPage,
                    ' SaveControlValues and IsEdited ignore them.
                    If ctrl.Name.StartsWith("_description") = False Then
                        ' The Contains check makes repeated calls, or overlapping containers,
                        ' register each control only once; list order follows the pre-order walk.
                        If _inputControls.Contains(ctrl) = False Then _inputControls.Add(ctrl)
                    End If
                End If
            Next ctrl

        End Sub

        ''' <summary>
        ''' タブ順を初期化します（上から下、左から右へ）
        ''' </summary>
        ''' <param name="container">初期化するコントロールの上位コントロールを指定します</param>
        ''' <remarks></remarks>
        Public Overridable Sub InitializeTabIndex(ByVal container As Control)

            Dim ctrls As Control() = GetAllControls(container)

            ' The sorted list orders controls by a reading-order key computed from their position
            ' relative to container.
            Dim directory As New SortedList(Of Integer, Control)()

            For Each ctrl As Control In ctrls
                Dim relLoc As Point = New Point(0, 0)
                GetRelativeLocation(container, ctrl, relLoc)
                ' Key = Y * 2000 + X, which sorts top to bottom and then left to right while X
                ' stays under 2000; for example (30,10) gives 20030, (500,10) gives 20500 and
                ' (5,11) gives 22005.
                Dim key As Integer = relLoc.Y * 2000 + relLoc.X
                ' Equal keys are bumped by 1 until free; a panel and its first child at the same
                ' spot keep pre-order, parent first.
                While directory.ContainsKey(key)
                    key += 1
                End While
                directory.Add(key, ctrl)
            Next ctrl

            ' One counter spans all nesting levels, so indices grow in reading order across the
            ' whole container and containers themselves receive indices too.
            Dim tabIndex As Integer = 0
            For Each ctrl As Control In directory.Values
                ctrl.TabIndex = tabIndex
                tabIndex += 1
            Next ctrl
        End Sub

        ''' <summary>
        ''' コントロールの相対座標を取得します
        ''' </summary>
        ''' <param name="top">表示基準コントロールを指定します</param>
        ''' <param name="current">取得するコントロールを指定します</param>
        ''' <param name="loc">取得されたコントロールの座標を返します</param>
        ''' <remarks></remarks>
        Public Sub GetRelativeLocation(ByVal top As Control, ByVal current As Control, ByRef loc As Point)
            ' loc is a ByRef Point, so Offset adds into the caller's value; callers must start
            ' from (0,0). A child at (5,5) inside a panel at (100,40) gives (105,45).
            loc.Offset(current.Location)
            ' Stops once the parent is top; if top is not an ancestor, the walk adds offsets up to
            ' the outermost parent.
            If ((current.Parent IsNot Nothing) And (current.Parent IsNot top)) Then
                GetRelativeLocation(top, CType(current.Parent, Control), loc)
            End If
        End Sub

        ''' <summary>
        ''' 入力コントロールの値を保存します
        ''' </summary>
        ''' <remarks></remarks>
        Public Overridable Sub SaveControlValues()
            ' The old snapshot is cleared first; Add would throw on a duplicate key, which the
            ' duplicate-free _inputControls list avoids.
            _saveValues.Clear()
            For Each ctrl As Control In _inputControls
                ' Each registered control is stored with its string form from
                ' ConvertControlValueToObject, and that becomes the baseline for IsEdited.
                If ctrl IsNot Nothing Then _saveValues.Add(ctrl, ConvertControlValueToObject(ctrl))
            Next ctrl
        End Sub

        ''' <summary>
        ''' 入力コントロールの値が変わっているか状況を調べます
        ''' </summary>
        ''' <returns>コントロールに入力された情報を返す</returns>
        ''' <remarks></remarks>
        Public Overridable Function IsEdited() As Boolean
            Dim result As Boolean = False
            ' A new project that is already evaluated always counts as unedited. Both conditions
            ' are evaluated because And does not short-circuit, and _document must not be Nothing.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 And _document.Properties.Evaluated Then
                '新規モードの場合、本評価処理が終わっていれば本評価***に
            ElseIf _saveValues.Count > 0 AndAlso _inputControls.Count <> _saveValues.Count Then
                '保存時以降に入力コントロールのオプションが変更されたような場合
                result = True
            Else
                ' Controls missing from the snapshot are skipped, so with no snapshot taken at all
                ' the result stays False.
                For Each ctrl As Control In _inputControls
                    If _saveValues.ContainsKey(ctrl) Then
                        Dim obj = ConvertControlValueToObject(ctrl)
                        If TypeOf obj Is String Then
                            Dim saveValue As String = ""
                            ' A saved Nothing is treated as "", so a text box saved empty and
                            ' still empty counts as unchanged.
                            If _saveValues(ctrl) IsNot Nothing Then saveValue = _saveValues(ctrl).ToString()
                            If obj.ToString() = saveValue Then Continue For
                            result = True
                            Exit For
                        ElseIf obj IsNot _saveValues(ctrl) Then
                            result = True
                            Exit For
                        End If
                    End If
                Next ctrl
            End If
            Return result
        End Function

        ''' <summary>
        ''' 指定されたコントロールの値を汎用オブジェクトに変換します
        ''' </summary>
        ''' <param name="ctrl">変換するコントロールを指定します</param>
        ''' <returns>変換した汎用オブジェクトを返す</returns>
        ''' <remarks></remarks>
        Protected Function ConvertControlValueToObject(ByVal ctrl As Control) As Object
            ' Every supported control gives a string: check boxes and radio buttons "True" or
            ' "False", combo boxes their item text or "", numeric controls their Value text.
            ' Unsupported types give Nothing.
            Dim objValue As Object = Nothing
            If TypeOf ctrl Is TextBox Then
                objValue = CType(ctrl, TextBox).Text
            ElseIf TypeOf ctrl Is ComboBox Then
                If CType(ctrl, ComboBox).SelectedItem IsNot Nothing Then
                    objValue = CType(ctrl, ComboBox).SelectedItem.ToString()
                Else
                    objValue = ""
                End If
            ElseIf TypeOf ctrl Is CheckBox Then
                objValue = CType(ctrl, CheckBox).Checked.ToString()
            ElseIf TypeOf ctrl Is RadioButton Then
                objValue = CType(ctrl, RadioButton).Checked.ToString()
            ElseIf TypeOf ctrl Is NumericUpDown Then
                objValue = CType(ctrl, NumericUpDown).Value.ToString()
            ElseIf TypeOf ctrl Is GrapeCity.Win.ElTabelleSheet.Sheet Then
                Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(ctrl, GrapeCity.Win.ElTabelleSheet.Sheet)
                ' Sheet values are joined row by row without separators, using only enabled,
                ' unlocked, activatable cells; null texts and values add nothing.
                Dim sv As String = ""
                With sheet
                    For r As Integer = 0 To .Rows.Count - 1
                        For c As Integer = 0 To .Columns.Count - 1
                            If .Item(c, r).Enabled And Not .Item(c, r).Lock And .Item(c, r).CanActivate Then
                                If TypeOf .Item(c, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.TextEditor Then
                                    If .Item(c, r).Text IsNot Nothing Then sv &= .Item(c, r).Text
                                ElseIf TypeOf .Item(c, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor Then
                                    If .Item(c, r).Text IsNot Nothing Then sv &= .Item(c, r).Text
                                ElseIf TypeOf .Item(c, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor Then
                                    If .Item(c, r).Value IsNot Nothing Then sv &= .Item(c, r).Value.ToString()
                                ElseIf TypeOf .Item(c, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.NumberEditor Then
                                    If .Item(c, r).Value IsNot Nothing Then sv &= .Item(c, r).Value.ToString()
                                End If
                            End If
                        Next c
                    Next r
                End With
                objValue = sv
            End If
            Return objValue
        End Function

        ''' <summary>
        ''' ドキュメントからコントロールに対しデータを読み込みます
        ''' </summary>
        ''' <param name="container">上位コントロールを指定します</param>
        ''' <param name="doc">対象ドキュメントを指定します</param>
        ''' <remarks></remarks>
        Public Overridable Sub LoadDescription(ByVal container As Control, ByVal doc As SimpleDocumentBase)
            ' container.Tag must hold the group key and each tagged direct child an item key;
            ' nested controls are not visited, and an absent group leaves the controls unchanged.
            Dim groupKey As DescriptionGroupKeys = CType(container.Tag, DescriptionGroupKeys)
            If (doc.Descriptions.ContainsKey(groupKey)) Then
                Dim itemDictionary As Dictionary(Of DescriptionItemKeys, String) = doc.Item(groupKey)
                For Each ctrl As Control In container.Controls
                    If ctrl.Tag IsNot Nothing Then
                        Dim itemKey As DescriptionItemKeys = CType(ctrl.Tag, DescriptionItemKeys)
                        If itemDictionary.ContainsKey(itemKey) Then
                            Select Case itemKey
                                ' The three その他 keys map to text boxes; every other key is treated
                                ' as a check box, so a tag on the wrong control type throws here.
                                Case DescriptionItemKeys.その他, DescriptionItemKeys.その他2, DescriptionItemKeys.その他3
                                    CType(ctrl, TextBox).Text = itemDictionary(itemKey)
                                Case Else
                                    Dim chk As Boolean = False
                                    ' TryParse leaves chk False for text that is not a boolean, so
                                    ' bad stored values uncheck the box.
                                    Boolean.TryParse(itemDictionary(itemKey), chk)
                                    CType(ctrl, CheckBox).Checked = chk
                            End Select
                        Else
                            ' Items missing from the stored group are reset to empty text or
                            ' unchecked, so values from an earlier document do not carry over.
                            Select Case itemKey
                                Case DescriptionItemKeys.その他, DescriptionItemKeys.その他2, DescriptionItemKeys.その他3
                                    CType(ctrl, TextBox).Text = ""
                                Case Else
                                    CType(ctrl, CheckBox).Checked = False
                            End Select
                        End If
                    End If
                Next
                ' Only drops the local reference; the document's own collection is left as it is.
                itemDictionary = Nothing
            End If
        End Sub

        ''' <summary>
        ''' コントロールに入力されたデータをドキュメントに保存します
        ''' </summary>
        ''' <param name="container">上位コントロールを指定します</param>
        ''' <param name="doc">格納対象ドキュメントを指定します</param>
        ''' <remarks></remarks>
        Public Overridable Sub SaveDescription(ByVal container As Control, ByVal doc As SimpleDocumentBase)
            ' Nothing is written once the document is evaluated.
            If (doc.Document.Properties.Evaluated) Then Return
            Dim groupKey As DescriptionGroupKeys = CType(container.Tag, DescriptionGroupKeys)
            ' An absent group is not created here, so controls of an unknown group are not saved.
            If (doc.Descriptions.ContainsKey(groupKey)) Then
                Dim itemDictionary As Dictionary(Of DescriptionItemKeys, String) = doc.Item(groupKey)
                For Each ctrl As Control In container.Controls
                    If ctrl.Tag IsNot Nothing Then
                        Dim itemKey As DescriptionItemKeys = CType(ctrl.Tag, DescriptionItemKeys)
                        ' Missing item keys are added first so that the assignments below always
                        ' find a slot.
                        If Not itemDictionary.ContainsKey(itemKey) Then itemDictionary.Add(itemKey, "")
                        Select Case itemKey
                            Case DescriptionItemKeys.その他, DescriptionItemKeys.その他2, DescriptionItemKeys.その他3
                                itemDictionary(itemKey) = CType(ctrl, TextBox).Text
                            Case Else
                                ' Check boxes are stored as "True" or "False", which
                                ' LoadDescription reads back with Boolean.TryParse.
                                itemDictionary(itemKey) = CType(ctrl, CheckBox).Checked.ToString()
                        End Select
                    End If
                Next
                itemDictionary = Nothing
            End If
        End Sub

        ''' <summary>
        ''' ページが表示されたとき、フォーカスをページ上に配置されている左上の入力コントロールへすぐに移動します
        ''' </summary>
        ''' <param name="sender">イベントソースを返す</param>
        ''' <param name="e">イベント引数を返す</param>
        ''' <remarks></remarks>
        Protected Overridable Sub WorkPageFormBase_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
            ' Skipped in the designer. Otherwise focus goes to the enabled input with the lowest
            ' TabIndex, which after InitializeTabIndex is the top-left one.
            If Not (Me.DesignMode) Then
                Dim firstCtrl As Control = GetFirstActiveControl(Me)
                If firstCtrl IsNot Nothing Then
                    firstCtrl.Focus()
                End If
            End If
        End Sub

#End Region

    End Class

End Namespace
