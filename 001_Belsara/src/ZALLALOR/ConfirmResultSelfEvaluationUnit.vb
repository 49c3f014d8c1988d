' Fills a spreadsheet page with one block of rows for each valid dwelling unit and one column for
' each self-evaluation item, in either a normal view or a revision-history view chosen by
' ConfirmResultMode. RefreshPage calls ReadSelfEvaluationTable, which sets the header caption and
' the _canLongTerm flag, then hands off to ReadNormalMode or ReadRevisionHistoryMode.
' OnOrderChanged and OnDisplayChanged run a reader directly and reuse the _canLongTerm value from
' the last refresh. Both readers place each item through GetColumnKey, which gives the column, and
' GetRowIndex, which gives the floor offset inside the unit's block. The revision view compares
' each unit's current table with a baseline table and stores a HistoryInfo in the cell Tag. The
' MouseMove handler turns that Tag, or text too wide for its column in the normal view, into a
' shared tooltip that is created on first use.
Imports Belsara
Imports Belsara.DocumentObjects
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Public Class ConfirmResultSelfEvaluationUnit
    Inherits WorkPageFormBase

    ''' <summary>
    ''' Line-height unit read once from EditManager.BaseRowHeight in the constructor. Each row is
    ''' sized as a multiple of this value minus a small padding: 3 in the normal view and 4 in the
    ''' revision view.
    ''' </summary>
    Private _baseRowHeight As Integer
    ''' <summary>
    ''' Colors for cells whose value differs from the baseline, was newly entered or was removed in
    ''' the revision view. When a cell also has a modify reason, these colors are applied after
    ''' _lightModifiedBackColor and so override it.
    ''' </summary>
    Private _modifiedCellBackColor As Color
    Private _modifiedCellForeColor As Color
    ''' <summary>
    ''' Last cell the pointer was over. MouseMove acts only when the pointer enters a different
    ''' cell, so moving within one cell does not show the tooltip again.
    ''' </summary>
    Private _lastPosition As GrapeCity.Win.ElTabelleSheet.Position
    Private WithEvents _baroonTip As GrapeCity.Win.ElTabelleSheet.RichTip
    ''' <summary>
    ''' Created on first need by MouseMove and shared by both views. Every hide call checks for
    ''' Nothing because the tooltip may never have been created.
    ''' </summary>
    Private _toolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Selects the reader: 通常 runs ReadNormalMode, and any other value runs
    ''' ReadRevisionHistoryMode.
    ''' </summary>
    Private _confirmResultMode As ConfirmResultModeKeys

    ''' <summary>
    ''' Only 通常 is ever tested. Both None and 修正履歴 therefore lead to the revision-history reader.
    ''' </summary>
    Public Enum ConfirmResultModeKeys
        None = -1
        通常 = 1
        修正履歴 = 2
    End Enum

#Region "Control"

#End Region

#Region "Class Initializing"

    ''' <summary>
    ''' Starts in 通常 mode. The base constructor runs before InitializeComponent, so the page's
    ''' controls are built after base initialisation.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)
        InitializeComponent()
        _confirmResultMode = ConfirmResultModeKeys.通常
        ' Captured once here, so every later row-height calculation on this page uses this value.
        _baseRowHeight = Belsara.ElTabelle.EditManager.BaseRowHeight
        root.SetHelpTopic(Me, HelpTopicIDs.自己評価一覧_住戸)
    End Sub

    ' Definition key of column.
    Private Enum ColumnKeys
        ''' <summary>
        ''' Each ColumnKeys value doubles as the sheet column index, so the order of members must
        ''' match the column layout of the sheet data. タイプ is column 0, 住戸番号 column 1, 防犯_開口部区分_c
        ''' column 71 and 長期_適否 column 72.
        ''' </summary>
        None = -2
        ''' <summary>
        ''' None and No are below zero, so neither can collide with a real column index.
        ''' GetColumnKey returns None for any item it does not map, and both readers skip such
        ''' items.
        ''' </summary>
        No = -1
        タイプ = 0
        住戸番号
        火災_感知警報_自住戸
        火災_感知警報_他住戸
        火災_避難_排煙形式
        火災_避難_平面形状
        火災_避難_耐火等級
        火災_脱出_直通階段バルコニー
        火災_脱出_隣戸バルコニー
        火災_脱出_避難器具
        火災_脱出_その他
        火災_耐火等級
        維持_専用配管
        更新_階
        更新_躯体天井高
        更新_最低部位
        更新_内法高さ
        更新_壁柱有無
        温熱_断熱等_等級
        温熱_断熱等_ＵＡ
        温熱_断熱等_ηＡ
        温熱_一次エネ_等級
        温熱_一次エネ_消費量
        空気_ホルム_製材等
        空気_ホルム_特定建材
        空気_ホルム_その他
        空気_ホルム_内装
        空気_ホルム_天井裏等
        空気_換気_居室_機械換気
        空気_換気_居室_その他
        空気_換気_便所_機械換気
        空気_換気_便所_窓
        空気_換気_浴室_機械換気
        空気_換気_浴室_窓
        空気_換気_台所_機械換気
        空気_換気_台所_窓
        光視_単純開口率
        光視_方位別開口比_北
        光視_方位別開口比_東
        光視_方位別開口比_南
        光視_方位別開口比_西
        光視_方位別開口比_真上
        音_重量床_衝撃音_上階最高
        音_重量床_衝撃音_上階最低
        音_重量床_衝撃音_下階最高
        音_重量床_衝撃音_下階最低
        音_重量床_スラブ_上階最高
        音_重量床_スラブ_上階最低
        音_重量床_スラブ_下階最高
        音_重量床_スラブ_下階最低
        音_軽量床_衝撃音_上階最高
        音_軽量床_衝撃音_上階最低
        音_軽量床_衝撃音_下階最高
        音_軽量床_衝撃音_下階最低
        音_軽量床_レベル_上階最高
        音_軽量床_レベル_上階最低
        音_軽量床_レベル_下階最高
        音_軽量床_レベル_下階最低
        音_透過損失等級_界壁
        音_透過損失等級_北
        音_透過損失等級_東
        音_透過損失等級_南
        音_透過損失等級_西
        高齢者_専用
        高齢者_共用
        防犯_階
        防犯_住戸階
        防犯_開口部区分_a
        防犯_開口部区分_b
        防犯_開口部区分_bi
        防犯_開口部区分_bii
        防犯_開口部区分_c
        長期_適否
    End Enum

    ''' <summary>
    ''' Should be set before RefreshPage or OnOrderChanged for the chosen view to take effect.
    ''' Setting it does not rebuild the sheet by itself.
    ''' </summary>
    Public Property ConfirmResultMode() As ConfirmResultModeKeys
        Get
            Return _confirmResultMode
        End Get
        Set(ByVal value As ConfirmResultModeKeys)
            _confirmResultMode = value
        End Set
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Called from RefreshPage. Sets the header caption, recomputes _canLongTerm, then fills the
    ''' sheet with the reader chosen by _confirmResultMode.
    ''' </summary>
    Private Sub ReadSelfEvaluationTable()
        ' The 建設 and 変更建設 project modes use the fixed caption. Every other mode takes the caption
        ' registered for 結果確認_自己評価一覧_住戸.
        If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 _
                Or Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            ' 建設の場合、住戸評価表を流用
            Me._displayItemHeaderLabel1.Text = "評価一覧表(住戸)"
        Else
            Me._displayItemHeaderLabel1.Text = FixedDatas.DisplayItemTypes.Item(WorkPageKeys.結果確認_自己評価一覧_住戸).Text
        End If
        ' Reset first so that a True left by an earlier refresh cannot carry over. The flag
        ' becomes True only when the timing is 変更申請 or later, the application summary dictionary
        ' holds the tested entry, and 長期使用構造等であることの確認の要否 reads True.
        _canLongTerm = False
        If Me._document IsNot Nothing Then
            If (Me._document.Properties.TimingOfApplication >= TimingOfApplicationKeys.変更申請) Then
                ' The ContainsKey test guards the GetBoolValue call, so a summary without that
                ' entry leaves the flag False.
                If Me._document.ApplicationSummary.DataDictionary.ContainsKey(1620) Then
                    If Me._document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) Then
                        _canLongTerm = True
                    End If
                End If
            End If
        End If
        If _confirmResultMode = ConfirmResultModeKeys.通常 Then
            ReadNormalMode()
        Else
            ReadRevisionHistoryMode()
        End If
    End Sub

    ''' <summary>
    ''' Maps an item key to the sheet column that shows it. The floor 1 to 4 variants of a per-floor
    ''' key all collapse onto one shared column, and GetRowIndex supplies the floor. Any key not
    ''' listed returns None, which both readers treat as not shown. Example: 防犯_3階_開口部区分_b and
    ''' 防犯_1階_開口部区分_b both return 防犯_開口部区分_b, column 68.
    ''' </summary>
    Private Function GetColumnKey(ByVal evaluationItemKey As SelfEvaluationItemKeys) As ColumnKeys
        ' Held as an Integer and cast back on return. Starting at None is what makes unlisted keys
        ' return None.
        Dim columnKey As Integer = ColumnKeys.None
        Select Case evaluationItemKey
            Case SelfEvaluationItemKeys.火災_感知警報_自住戸
                columnKey = ColumnKeys.火災_感知警報_自住戸
            Case SelfEvaluationItemKeys.火災_感知警報_他住戸
                columnKey = ColumnKeys.火災_感知警報_他住戸
            Case SelfEvaluationItemKeys.火災_避難_排煙形式
                columnKey = ColumnKeys.火災_避難_排煙形式
            Case SelfEvaluationItemKeys.火災_避難_平面形状
                columnKey = ColumnKeys.火災_避難_平面形状
            Case SelfEvaluationItemKeys.火災_避難_耐火等級
                columnKey = ColumnKeys.火災_避難_耐火等級
            Case SelfEvaluationItemKeys.火災_脱出_直通階段バルコニー
                columnKey = ColumnKeys.火災_脱出_直通階段バルコニー
            Case SelfEvaluationItemKeys.火災_脱出_隣戸バルコニー
                columnKey = ColumnKeys.火災_脱出_隣戸バルコニー
            Case SelfEvaluationItemKeys.火災_脱出_避難器具
                columnKey = ColumnKeys.火災_脱出_避難器具
            Case SelfEvaluationItemKeys.火災_脱出_その他
                columnKey = ColumnKeys.火災_脱出_その他
            Case SelfEvaluationItemKeys.火災_耐火等級
                columnKey = ColumnKeys.火災_耐火等級
            Case SelfEvaluationItemKeys.維持_専用配管
                columnKey = ColumnKeys.維持_専用配管
            ' All four floor variants share one column; GetRowIndex turns the floor into a row
            ' offset.
            Case SelfEvaluationItemKeys.更新_1階_階, SelfEvaluationItemKeys.更新_2階_階, _
                                 SelfEvaluationItemKeys.更新_3階_階, SelfEvaluationItemKeys.更新_4階_階
                columnKey = ColumnKeys.更新_階
            Case SelfEvaluationItemKeys.更新_1階_躯体天井高, SelfEvaluationItemKeys.更新_2階_躯体天井高, _
                                 SelfEvaluationItemKeys.更新_3階_躯体天井高, SelfEvaluationItemKeys.更新_4階_躯体天井高
                columnKey = ColumnKeys.更新_躯体天井高
            Case SelfEvaluationItemKeys.更新_1階_最低部位, SelfEvaluationItemKeys.更新_2階_最低部位, _
                                 SelfEvaluationItemKeys.更新_3階_最低部位, SelfEvaluationItemKeys.更新_4階_最低部位
                columnKey = ColumnKeys.更新_最低部位
            Case SelfEvaluationItemKeys.更新_1階_内法高さ, SelfEvaluationItemKeys.更新_2階_内法高さ, _
                                 SelfEvaluationItemKeys.更新_3階_内法高さ, SelfEvaluationItemKeys.更新_4階_内法高さ
                columnKey = ColumnKeys.更新_内法高さ
            Case SelfEvaluationItemKeys.更新_1階_壁柱有無, SelfEvaluationItemKeys.更新_2階_壁柱有無, _
                                 SelfEvaluationItemKeys.更新_3階_壁柱有無, SelfEvaluationItemKeys.更新_4階_壁柱有無
                columnKey = ColumnKeys.更新_壁柱有無
            ' The item names and column names differ for these 温熱 entries, so these cases are the
            ' only link between them.
            Case SelfEvaluationItemKeys.温熱_等級
                columnKey = ColumnKeys.温熱_断熱等_等級
            Case SelfEvaluationItemKeys.温熱_UA
                columnKey = ColumnKeys.温熱_断熱等_ＵＡ
            Case SelfEvaluationItemKeys.温熱_ηA
                columnKey = ColumnKeys.温熱_断熱等_ηＡ
            Case SelfEvaluationItemKeys.温熱_一次エネ_等級
                columnKey = ColumnKeys.温熱_一次エネ_等級
            Case SelfEvaluationItemKeys.温熱_一次エネ_消費量
                columnKey = ColumnKeys.温熱_一次エネ_消費量
            Case SelfEvaluationItemKeys.空気_ホルム_製材等
                columnKey = ColumnKeys.空気_ホルム_製材等
            Case SelfEvaluationItemKeys.空気_ホルム_特定建材
                columnKey = ColumnKeys.空気_ホルム_特定建材
            Case SelfEvaluationItemKeys.空気_ホルム_その他
                columnKey = ColumnKeys.空気_ホルム_その他
            Case SelfEvaluationItemKeys.空気_ホルム_内装
                columnKey = ColumnKeys.空気_ホルム_内装
            Case SelfEvaluationItemKeys.空気_ホルム_天井裏等
                columnKey = ColumnKeys.空気_ホルム_天井裏等
            Case SelfEvaluationItemKeys.空気_換気_居室_機械換気
                columnKey = ColumnKeys.空気_換気_居室_機械換気
            Case SelfEvaluationItemKeys.空気_換気_居室_その他
                columnKey = ColumnKeys.空気_換気_居室_その他
            Case SelfEvaluationItemKeys.空気_換気_便所_機械換気
                columnKey = ColumnKeys.空気_換気_便所_機械換気
            Case SelfEvaluationItemKeys.空気_換気_便所_窓
                columnKey = ColumnKeys.空気_換気_便所_窓
            Case SelfEvaluationItemKeys.空気_換気_浴室_機械換気
                columnKey = ColumnKeys.空気_換気_浴室_機械換気
            Case SelfEvaluationItemKeys.空気_換気_浴室_窓
                columnKey = ColumnKeys.空気_換気_浴室_窓
            Case SelfEvaluationItemKeys.空気_換気_台所_機械換気
                columnKey = ColumnKeys.空気_換気_台所_機械換気
            Case SelfEvaluationItemKeys.空気_換気_台所_窓
                columnKey = ColumnKeys.空気_換気_台所_窓
            Case SelfEvaluationItemKeys.光視_単純開口率
                columnKey = ColumnKeys.光視_単純開口率
            ' The direction cases are listed in a different order from the columns. Each case
            ' still maps by name, so the order of the cases does not matter.
            Case SelfEvaluationItemKeys.光視_方位別開口比_東
                columnKey = ColumnKeys.光視_方位別開口比_東
            Case SelfEvaluationItemKeys.光視_方位別開口比_西
                columnKey = ColumnKeys.光視_方位別開口比_西
            Case SelfEvaluationItemKeys.光視_方位別開口比_南
                columnKey = ColumnKeys.光視_方位別開口比_南
            Case SelfEvaluationItemKeys.光視_方位別開口比_北
                columnKey = ColumnKeys.光視_方位別開口比_北
            Case SelfEvaluationItemKeys.光視_方位別開口比_真上
                columnKey = ColumnKeys.光視_方位別開口比_真上
            Case SelfEvaluationItemKeys.高齢者_専用
                columnKey = ColumnKeys.高齢者_専用
            Case SelfEvaluationItemKeys.高齢者_共用
                columnKey = ColumnKeys.高齢者_共用
            Case SelfEvaluationItemKeys.防犯_1階_階, SelfEvaluationItemKeys.防犯_2階_階, _
                                 SelfEvaluationItemKeys.防犯_3階_階, SelfEvaluationItemKeys.防犯_4階_階
                columnKey = ColumnKeys.防犯_階
            Case SelfEvaluationItemKeys.防犯_1階_住戸階, SelfEvaluationItemKeys.防犯_2階_住戸階, _
                                 SelfEvaluationItemKeys.防犯_3階_住戸階, SelfEvaluationItemKeys.防犯_4階_住戸階
                columnKey = ColumnKeys.防犯_住戸階
            Case SelfEvaluationItemKeys.防犯_1階_開口部区分_a, SelfEvaluationItemKeys.防犯_2階_開口部区分_a, _
                                 SelfEvaluationItemKeys.防犯_3階_開口部区分_a, SelfEvaluationItemKeys.防犯_4階_開口部区分_a
                columnKey = ColumnKeys.防犯_開口部区分_a
            Case SelfEvaluationItemKeys.防犯_1階_開口部区分_b, SelfEvaluationItemKeys.防犯_2階_開口部区分_b, _
                                 SelfEvaluationItemKeys.防犯_3階_開口部区分_b, SelfEvaluationItemKeys.防犯_4階_開口部区分_b
                columnKey = ColumnKeys.防犯_開口部区分_b
            Case SelfEvaluationItemKeys.防犯_1階_開口部区分_bi, SelfEvaluationItemKeys.防犯_2階_開口部区分_bi, _
                                 SelfEvaluationItemKeys.防犯_3階_開口部区分_bi, SelfEvaluationItemKeys.防犯_4階_開口部区分_bi
                columnKey = ColumnKeys.防犯_開口部区分_bi
            Case SelfEvaluationItemKeys.防犯_1階_開口部区分_bii, SelfEvaluationItemKeys.防犯_2階_開口部区分_bii, _
                                 SelfEvaluationItemKeys.防犯_3階_開口部区分_bii, SelfEvaluationItemKeys.防犯_4階_開口部区分_bii
                columnKey = ColumnKeys.防犯_開口部区分_bii
            Case SelfEvaluationItemKeys.防犯_1階_開口部区分_c, SelfEvaluationItemKeys.防犯_2階_開口部区分_c, _
                                 SelfEvaluationItemKeys.防犯_3階_開口部区分_c, SelfEvaluationItemKeys.防犯_4階_開口部区分_c
                columnKey = ColumnKeys.防犯_開口部区分_c
            Case SelfEvaluationItemKeys.音_重量床_衝撃音_上階最高
                columnKey = ColumnKeys.音_重量床_衝撃音_上階最高
            Case SelfEvaluationItemKeys.音_重量床_衝撃音_上階最低
                columnKey = ColumnKeys.音_重量床_衝撃音_上階最低
            Case SelfEvaluationItemKeys.音_重量床_衝撃音_下階最高
                columnKey = ColumnKeys.音_重量床_衝撃音_下階最高
            Case SelfEvaluationItemKeys.音_重量床_衝撃音_下階最低
                columnKey = ColumnKeys.音_重量床_衝撃音_下階最低
            Case SelfEvaluationItemKeys.音_重量床_スラブ_上階最高
                columnKey = ColumnKeys.音_重量床_スラブ_上階最高
            Case SelfEvaluationItemKeys.音_重量床_スラブ_上階最低
                columnKey = ColumnKeys.音_重量床_スラブ_上階最低
            Case SelfEvaluationItemKeys.音_重量床_スラブ_下階最高
                columnKey = ColumnKeys.音_重量床_スラブ_下階最高
            Case SelfEvaluationItemKeys.音_重量床_スラブ_下階最低
                columnKey = ColumnKeys.音_重量床_スラブ_下階最低
            Case SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最高
                columnKey = ColumnKeys.音_軽量床_衝撃音_上階最高
            Case SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最低
                columnKey = ColumnKeys.音_軽量床_衝撃音_上階最低
            Case SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最高
                columnKey = ColumnKeys.音_軽量床_衝撃音_下階最高
            Case SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最低
                columnKey = ColumnKeys.音_軽量床_衝撃音_下階最低
            Case SelfEvaluationItemKeys.音_軽量床_レベル_上階最高
                columnKey = ColumnKeys.音_軽量床_レベル_上階最高
            Case SelfEvaluationItemKeys.音_軽量床_レベル_上階最低
                columnKey = ColumnKeys.音_軽量床_レベル_上階最低
            Case SelfEvaluationItemKeys.音_軽量床_レベル_下階最高
                columnKey = ColumnKeys.音_軽量床_レベル_下階最高
            Case SelfEvaluationItemKeys.音_軽量床_レベル_下階最低
                columnKey = ColumnKeys.音_軽量床_レベル_下階最低
            Case SelfEvaluationItemKeys.音_透過損失等級_界壁
                columnKey = ColumnKeys.音_透過損失等級_界壁
            Case SelfEvaluationItemKeys.音_透過損失等級_北
                columnKey = ColumnKeys.音_透過損失等級_北
            Case SelfEvaluationItemKeys.音_透過損失等級_東
                columnKey = ColumnKeys.音_透過損失等級_東
            Case SelfEvaluationItemKeys.音_透過損失等級_南
                columnKey = ColumnKeys.音_透過損失等級_南
            Case SelfEvaluationItemKeys.音_透過損失等級_西
                columnKey = ColumnKeys.音_透過損失等級_西
            ' 長期_適否 is filled whenever its key is present. Whether it is visible depends on the
            ' column's Hidden state, which is set from _canLongTerm.
            Case SelfEvaluationItemKeys.長期_適否
                columnKey = ColumnKeys.長期_適否
        End Select

        Return CType(columnKey, ColumnKeys)
    End Function

    ''' <summary>
    ''' Returns the row offset inside a unit's block. The 1階 to 4階 variants of the 更新 and 防犯
    ''' per-floor keys return 0 to 3; every other key returns 0 and so lands on the unit's first
    ''' row. Example: for a unit starting at sheet row 10, 更新_2階_内法高さ goes to row 11 and 火災_耐火等級
    ''' goes to row 10.
    ''' </summary>
    Private Function GetRowIndex(ByVal selfEvaluationItemKey As SelfEvaluationItemKeys) As Integer
        Dim rowIndex As Integer = 0
        Select Case selfEvaluationItemKey
            Case SelfEvaluationItemKeys.更新_1階_階, SelfEvaluationItemKeys.更新_1階_躯体天井高, SelfEvaluationItemKeys.更新_1階_最低部位, SelfEvaluationItemKeys.更新_1階_内法高さ, SelfEvaluationItemKeys.更新_1階_壁柱有無, SelfEvaluationItemKeys.防犯_1階_階, SelfEvaluationItemKeys.防犯_1階_住戸階, SelfEvaluationItemKeys.防犯_1階_開口部区分_a, SelfEvaluationItemKeys.防犯_1階_開口部区分_b, SelfEvaluationItemKeys.防犯_1階_開口部区分_bi, SelfEvaluationItemKeys.防犯_1階_開口部区分_bii, SelfEvaluationItemKeys.防犯_1階_開口部区分_c
                rowIndex = 0
            Case SelfEvaluationItemKeys.更新_2階_階, SelfEvaluationItemKeys.更新_2階_躯体天井高, SelfEvaluationItemKeys.更新_2階_最低部位, SelfEvaluationItemKeys.更新_2階_内法高さ, SelfEvaluationItemKeys.更新_2階_壁柱有無, SelfEvaluationItemKeys.防犯_2階_階, SelfEvaluationItemKeys.防犯_2階_住戸階, SelfEvaluationItemKeys.防犯_2階_開口部区分_a, SelfEvaluationItemKeys.防犯_2階_開口部区分_b, SelfEvaluationItemKeys.防犯_2階_開口部区分_bi, SelfEvaluationItemKeys.防犯_2階_開口部区分_bii, SelfEvaluationItemKeys.防犯_2階_開口部区分_c
                rowIndex = 1
            Case SelfEvaluationItemKeys.更新_3階_階, SelfEvaluationItemKeys.更新_3階_躯体天井高, SelfEvaluationItemKeys.更新_3階_最低部位, SelfEvaluationItemKeys.更新_3階_内法高さ, SelfEvaluationItemKeys.更新_3階_壁柱有無, SelfEvaluationItemKeys.防犯_3階_階, SelfEvaluationItemKeys.防犯_3階_住戸階, SelfEvaluationItemKeys.防犯_3階_開口部区分_a, SelfEvaluationItemKeys.防犯_3階_開口部区分_b, SelfEvaluationItemKeys.防犯_3階_開口部区分_bi, SelfEvaluationItemKeys.防犯_3階_開口部区分_bii, SelfEvaluationItemKeys.防犯_3階_開口部区分_c
                rowIndex = 2
            Case SelfEvaluationItemKeys.更新_4階_階, SelfEvaluationItemKeys.更新_4階_躯体天井高, SelfEvaluationItemKeys.更新_4階_最低部位, SelfEvaluationItemKeys.更新_4階_内法高さ, SelfEvaluationItemKeys.更新_4階_壁柱有無, SelfEvaluationItemKeys.防犯_4階_階, SelfEvaluationItemKeys.防犯_4階_住戸階, SelfEvaluationItemKeys.防犯_4階_開口部区分_a, SelfEvaluationItemKeys.防犯_4階_開口部区分_b, SelfEvaluationItemKeys.防犯_4階_開口部区分_bi, SelfEvaluationItemKeys.防犯_4階_開口部区分_bii, SelfEvaluationItemKeys.防犯_4階_開口部区分_c
                rowIndex = 3
            ' Keys without a floor suffix fall through to here.
            Case Else
                rowIndex = 0
        End Select

        Return rowIndex
    End Function

    ' 通常表示モード
    Private Sub ReadNormalMode()

        ' Rebuilds the per-unit tables from the document before reading, so the sheet reflects the
        ' latest input. Both readers begin this way.
        Me._document.RefreshSelfEvaluationTables()

        ' Drawing is suspended for the whole rebuild and resumed at the end, so the sheet is not
        ' repainted after every cell write.
        Dim targetSheet As GrapeCity.Win.ElTabelleSheet.Sheet = Me._mainSheet

        targetSheet.Redraw = False
        ' i is the next free sheet row and advances by each unit's floor count. current is the
        ' 1-based unit number shown in the row header and advances once per unit.
        Dim i As Integer = 0
        Dim current As Integer = 1

        ' The 地域区分 code becomes text on header row 4 above the grade column. A code of 6 shows
        ' "6地域", while 0 or a negative code shows "-". The primary-energy grade column gets the
        ' same treatment just below.
        Dim areaCode As Integer = Me._document.SelfEvaluationTableBuilding.GetIntValue(SelfEvaluationBuildingItemKeys.温熱_断熱_地域区分)
        Dim areaText As String = If(areaCode > 0, (areaCode.ToString & "地域"), "-")
        targetSheet.ColumnHeaders(ColumnKeys.温熱_断熱等_等級, 4).Value = areaText

        Dim areaCode2 As Integer = Me._document.SelfEvaluationTableBuilding.GetIntValue(SelfEvaluationBuildingItemKeys.温熱_一次エネ_地域区分)
        Dim areaText2 As String = If(areaCode2 > 0, (areaCode2.ToString & "地域"), "-")
        targetSheet.ColumnHeaders(ColumnKeys.温熱_一次エネ_等級, 4).Value = areaText2

        ' Values are cleared and every merge is undone before refilling, because unit blocks can
        ' differ in size and position from the last run. The guard skips this on an empty sheet,
        ' where the end row of the range would be -1.
        If targetSheet.Rows.Count > 0 Then
            targetSheet.Clear(New Range(0, 0, targetSheet.Columns.Count - 1, targetSheet.Rows.Count - 1), DataTransferMode.ValuesOnly)
            targetSheet.UnMerge(New Range(0, 0, targetSheet.MaxColumns - 1, targetSheet.MaxRows - 1))
        End If

        Dim planRooms As System.Collections.Generic.IEnumerable(Of DiagramRoom) = Nothing
        ' The document's RoomOrderType chooses unit-number order or type-name order.
        ' OnOrderChanged changes this property and reruns the reader.
        If (Me._document.Properties.RoomOrderType = Documentobjects.RoomOrderTypeKeys.住戸番号) Then
            planRooms = Me._document.DiagramRoot.Rooms.ToOrderItems
        Else
            planRooms = Me._document.DiagramRoot.Rooms.ToOrderByTypeNameItems
        End If
        For Each currentUnitRoom As DiagramRoom In planRooms
            ' In the 変更 and 変更建設 project modes a unit must also appear in the current ModifyRooms
            ' list. A skipped unit takes no rows and no number.
            Dim isValidUnit As Boolean = currentUnitRoom.IsValidUnit
            If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 OrElse Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                ' 変更の場合は「現在の一覧」に存在する住戸でなければならない。
                If Me._document.ModifyRooms.TryCurrentRoomItem(currentUnitRoom) Is Nothing Then
                    ' 存在しなかった
                    isValidUnit = False
                End If
            End If
            If isValidUnit Then
                ' 有効な住戸
                If i + (currentUnitRoom.Floors.Count - 1) > targetSheet.MaxRows - 1 Then
                    targetSheet.MaxRows = i + (currentUnitRoom.Floors.Count - 1) + 1
                End If
                ' Type name, unit number and row number are written on the block's first row only.
                ' For multi-floor units, the merges below make them span the whole block.
                targetSheet(ColumnKeys.タイプ, i).Text = currentUnitRoom.DerivedPlanTypeName
                targetSheet(ColumnKeys.住戸番号, i).Text = currentUnitRoom.Text
                targetSheet.RowHeaders(0, i).Value = current.ToString

                ' A multi-floor unit gets one merged row header, and each column is merged down
                ' its block. The columns named in the two tests below are not merged; they keep
                ' one cell per floor so that values placed by GetRowIndex stay separate.
                If currentUnitRoom.Floors.Count > 1 Then
                    targetSheet.RowHeaders.Merge(New Range(0, i, 0, i + (currentUnitRoom.Floors.Count - 1)))
                    For j As Integer = 0 To targetSheet.Columns.Count - 1
                        If j = ColumnKeys.更新_階 OrElse j = ColumnKeys.更新_躯体天井高 OrElse j = ColumnKeys.更新_最低部位 OrElse j = ColumnKeys.更新_内法高さ Then
                            Continue For
                        ElseIf j = ColumnKeys.防犯_階 OrElse j = ColumnKeys.防犯_住戸階 OrElse j = ColumnKeys.防犯_開口部区分_a OrElse j = ColumnKeys.防犯_開口部区分_b OrElse j = ColumnKeys.防犯_開口部区分_bi OrElse j = ColumnKeys.防犯_開口部区分_bii OrElse j = ColumnKeys.防犯_開口部区分_c Then
                            Continue For
                        End If
                        targetSheet.Merge(New Range(j, i, j, i + (currentUnitRoom.Floors.Count - 1)))
                    Next
                End If

                ' The outline reaches the long-term column only when that column is visible.
                Dim borderRangeSelf As Range = New Range(0, i, ColumnKeys.防犯_開口部区分_c, i + (currentUnitRoom.Floors.Count - 1))
                If _canLongTerm Then
                    borderRangeSelf = New Range(0, i, ColumnKeys.長期_適否, i + (currentUnitRoom.Floors.Count - 1))
                End If
                ' Set again for every valid unit. The value is the same each time because
                ' _canLongTerm does not change during a run.
                targetSheet.Columns(ColumnKeys.長期_適否).Hidden = Not _canLongTerm
                ' A medium outline drawn around the whole block separates neighbouring units.
                targetSheet.SetBorder(borderRangeSelf, New BorderLine(SystemColors.ControlDarkDark, BorderLineStyle.Medium), Borders.Outline)

                ' baseHeight ends as the largest line count among the unit's values, with a
                ' minimum of 2. It sets the height of every row in the block.
                Dim baseHeight As Integer = 2
                Dim evaluationTable As SelfEvaluationTable = _document.SelfEvaluationTables.Find(currentUnitRoom)
                If evaluationTable IsNot Nothing Then
                    For Each key As SelfEvaluationItemKeys In evaluationTable.DataDictionary.Keys
                        Dim value As String = evaluationTable.DataDictionary(key)
                        ' A value's line count is one plus its number of CRLF pairs; a lone LF is
                        ' not counted. Example: "A", CRLF, "B", CRLF, "C" counts 3 lines and
                        ' raises baseHeight from 2 to 3.
                        If value.Length > 0 Then
                            ' 改行数をもとめる
                            Dim lineCount As Integer = 0
                            Dim offset As Integer = 0
                            lineCount = 1
                            Do
                                ' Each search starts just after the previous match, so every CRLF
                                ' is counted once. The loop ends when IndexOf returns -1.
                                offset = value.IndexOf(vbCrLf, offset)
                                If offset >= 0 Then
                                    lineCount += 1
                                    offset += vbCrLf.Length
                                End If
                            Loop While offset >= 0
                            If lineCount > baseHeight Then
                                ' 行が増えている
                                baseHeight = lineCount
                            End If
                        End If
                        ' Sheetに表示する
                        Dim horzColumn As ColumnKeys = GetColumnKey(key)
                        ' The row is the unit's first row plus the floor offset taken from the
                        ' key.
                        Dim vertRow As Integer = i + GetRowIndex(key)
                        ' Keys with no column are skipped here. Their line count has already been
                        ' applied to baseHeight above.
                        If horzColumn <> ColumnKeys.None Then
                            ' A value is shown only when the key maps to an evaluation item that
                            ' is selected for this unit. AndAlso keeps the selection lookup from
                            ' running with None.
                            Dim evaluationItemKey As EvaluationItemTypeKeys = Me._document.GetUnitEvaluationItemKey(key)
                            If evaluationItemKey <> EvaluationItemTypeKeys.None AndAlso currentUnitRoom.EvaluationItemSelectedStates(evaluationItemKey).Selected Then
                                Dim skipLLEItem As Boolean = False
                                ' From 完了検査 timing onward, UA and ηA are replaced by "－" when the
                                ' parsed 温熱_等級 is 4 or less. The consumption value is replaced
                                ' when the parsed 一次エネ_等級 is 5 or less. A grade that does not
                                ' parse as an integer never causes a replacement. Example: 温熱_等級
                                ' "4" with UA "0.87" shows "－"; with grade "5" the cell shows
                                ' "0.87".
                                If Me._document.Properties.TimingOfApplication >= TimingOfApplicationKeys.完了検査 Then
                                    If key = SelfEvaluationItemKeys.温熱_UA OrElse key = SelfEvaluationItemKeys.温熱_ηA Then
                                        Dim tekigou As Integer = 0
                                        If Integer.TryParse(evaluationTable.GetValue(SelfEvaluationItemKeys.温熱_等級), tekigou) Then
                                            If tekigou <= 4 Then
                                                skipLLEItem = True
                                            End If
                                        End If
                                    ElseIf key = SelfEvaluationItemKeys.温熱_一次エネ_消費量 Then
                                        Dim tekigou As Integer = 0
                                        If Integer.TryParse(evaluationTable.GetValue(SelfEvaluationItemKeys.温熱_一次エネ_等級), tekigou) Then
                                            If tekigou <= 5 Then
                                                skipLLEItem = True
                                            End If
                                        End If
                                    End If
                                End If
                                ' UA and ηA also show "－" when empty, at any timing. An empty
                                ' consumption value stays empty unless it was replaced above.
                                If key = SelfEvaluationItemKeys.温熱_UA OrElse key = SelfEvaluationItemKeys.温熱_ηA Then
                                    Dim itemvalue As String = evaluationTable.GetValue(key)
                                    If itemvalue.Length = 0 Then
                                        itemvalue = "－"
                                    ElseIf skipLLEItem Then
                                        itemvalue = "－"
                                    End If
                                    targetSheet(CInt(horzColumn), vertRow).Text = itemvalue
                                ElseIf key = SelfEvaluationItemKeys.温熱_一次エネ_消費量 Then
                                    Dim itemvalue As String = evaluationTable.GetValue(key)
                                    If skipLLEItem Then
                                        itemvalue = "－"
                                    End If
                                    targetSheet(CInt(horzColumn), vertRow).Text = itemvalue
                                Else
                                    targetSheet(CInt(horzColumn), vertRow).Text = evaluationTable.GetValue(key)
                                End If
                                ' Enabled is set back to True because an earlier fill may have
                                ' disabled the same cell.
                                targetSheet(CInt(horzColumn), vertRow).Enabled = True
                            ElseIf evaluationItemKey = EvaluationItemTypeKeys.長期不適 Then
                                ' 長期不適 items are written and enabled even when they are not
                                ' selected for the unit.
                                targetSheet(CInt(horzColumn), vertRow).Text = evaluationTable.GetValue(key)
                                targetSheet(CInt(horzColumn), vertRow).Enabled = True
                            Else
                                ' 適用されない項目
                                targetSheet(CInt(horzColumn), vertRow).Text = ""
                                ' Items that do not apply are blanked and disabled so the cell
                                ' cannot be used.
                                targetSheet(CInt(horzColumn), vertRow).Enabled = False
                                ' When the insulation grade does not apply, the UA and ηA cells on
                                ' the same row are blanked and disabled along with it.
                                If horzColumn = ColumnKeys.温熱_断熱等_等級 Then
                                    targetSheet(ColumnKeys.温熱_断熱等_ＵＡ, vertRow).Text = ""
                                    targetSheet(ColumnKeys.温熱_断熱等_ＵＡ, vertRow).Enabled = False
                                    targetSheet(ColumnKeys.温熱_断熱等_ηＡ, vertRow).Text = ""
                                    targetSheet(ColumnKeys.温熱_断熱等_ηＡ, vertRow).Enabled = False
                                End If
                            End If
                        End If
                    Next
                End If

                ' heightを伸ばす
                For rowIndex As Integer = i To i + (currentUnitRoom.Floors.Count - 1)
                    ' Every floor row of the block gets the same height. Example: with
                    ' _baseRowHeight 20 and baseHeight 3, each row is (20 - 3) * 3 = 51.
                    targetSheet.Rows(rowIndex).Height = (Me._baseRowHeight - 3) * baseHeight
                Next
                ' The unit number advances only for valid units, so the numbers stay consecutive
                ' when units are skipped.
                current += 1
                i += currentUnitRoom.Floors.Count
            End If
        Next

        ' Trims rows left over from an earlier, longer fill so that no stale unit remains below
        ' the last block.
        If targetSheet.Rows.Count > i Then
            targetSheet.MaxRows = i
        End If
        targetSheet.Redraw = True
        ' Releases only the local reference; the sheet itself is still _mainSheet.
        targetSheet = Nothing
    End Sub

    ''' <summary>
    ''' Background for cells that have a modify reason covering the unit. When the value also
    ''' changed, the difference colors are applied afterwards and replace it.
    ''' </summary>
    Private _lightModifiedBackColor As Color
    ''' <summary>
    ''' Builds the same layout as ReadNormalMode but marks changes against a baseline table. Each
    ''' new, changed or removed value gets a HistoryInfo in its Tag, plus colors and a medium
    ''' border. useMainBackUp matters only in the 新規 project mode. Unlike the normal view, this
    ''' reader writes every value whatever the unit's selected items are, and it sets no row numbers
    ''' and no unit outline.
    ''' </summary>
    Private Sub ReadRevisionHistoryMode(Optional ByVal useMainBackUp As Boolean = True)

        Me._document.RefreshSelfEvaluationTables()

        Dim targetSheet As GrapeCity.Win.ElTabelleSheet.Sheet = Me._mainSheet
        targetSheet.Redraw = False

        Dim i As Integer = 0
        Dim areaCode As Integer = Me._document.SelfEvaluationTableBuilding.GetIntValue(SelfEvaluationBuildingItemKeys.温熱_断熱_地域区分)
        Dim areaText As String = If(areaCode > 0, (areaCode.ToString & "地域"), "-")
        targetSheet.ColumnHeaders(ColumnKeys.温熱_断熱等_等級, 4).Value = areaText
        Dim areaCode2 As Integer = Me._document.SelfEvaluationTableBuilding.GetIntValue(SelfEvaluationBuildingItemKeys.温熱_一次エネ_地域区分)
        Dim areaText2 As String = If(areaCode2 > 0, (areaCode2.ToString & "地域"), "-")
        targetSheet.ColumnHeaders(ColumnKeys.温熱_一次エネ_等級, 4).Value = areaText2

        ' Colors and tags are reset on every cell first, because the Clear below transfers values
        ' only and marks from the previous run would otherwise remain.
        For r As Integer = 0 To targetSheet.MaxRows - 1
            For c As Integer = 0 To targetSheet.MaxColumns - 1
                targetSheet(c, r).BackColor = Color.Empty
                targetSheet(c, r).ForeColor = System.Windows.Forms.Control.DefaultForeColor
                targetSheet(c, r).Tag = Nothing
            Next
        Next

        If targetSheet.Rows.Count > 0 Then
            targetSheet.Clear(New Range(0, 0, targetSheet.Columns.Count - 1, targetSheet.Rows.Count - 1), DataTransferMode.ValuesOnly)
            targetSheet.UnMerge(New Range(0, 0, targetSheet.MaxColumns - 1, targetSheet.MaxRows - 1))
        End If

        Dim planRooms As System.Collections.Generic.IEnumerable(Of DiagramRoom) = Nothing
        If (Me._document.Properties.RoomOrderType = Documentobjects.RoomOrderTypeKeys.住戸番号) Then
            planRooms = Me._document.DiagramRoot.Rooms.ToOrderItems
        Else
            planRooms = Me._document.DiagramRoot.Rooms.ToOrderByTypeNameItems
        End If
        For Each currentUnitRoom As DiagramRoom In planRooms
            ' undoUnitRoom is assigned only in the 変更 and 変更建設 modes and is reused below to find
            ' the baseline table.
            Dim undoUnitRoom As ModifyRoom = Nothing
            Dim isValidUnit As Boolean = currentUnitRoom.IsValidUnit
            If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 OrElse Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                ' 変更の場合は「現在の一覧」に存在する住戸でなければならない。
                undoUnitRoom = Me._document.ModifyRooms.TryCurrentRoomItem(currentUnitRoom)
                If undoUnitRoom Is Nothing Then
                    ' 存在しなかった
                    isValidUnit = False
                End If
            End If
            If isValidUnit Then
                ' 有効な住戸
                If i + (currentUnitRoom.Floors.Count - 1) > targetSheet.MaxRows - 1 Then
                    targetSheet.MaxRows = i + (currentUnitRoom.Floors.Count - 1) + 1
                End If
                targetSheet(ColumnKeys.タイプ, i).Text = currentUnitRoom.DerivedPlanTypeName
                targetSheet(ColumnKeys.住戸番号, i).Text = currentUnitRoom.Text

                ' Same merge rule as the normal view: the listed 更新 and 防犯 columns keep one cell
                ' per floor.
                If currentUnitRoom.Floors.Count > 1 Then
                    targetSheet.RowHeaders.Merge(New Range(0, i, 0, i + (currentUnitRoom.Floors.Count - 1)))
                    For j As Integer = 0 To targetSheet.Columns.Count - 1
                        If j = ColumnKeys.更新_階 OrElse j = ColumnKeys.更新_躯体天井高 OrElse j = ColumnKeys.更新_最低部位 OrElse j = ColumnKeys.更新_内法高さ Then
                            Continue For
                        ElseIf j = ColumnKeys.防犯_階 OrElse j = ColumnKeys.防犯_住戸階 OrElse j = ColumnKeys.防犯_開口部区分_a OrElse j = ColumnKeys.防犯_開口部区分_b OrElse j = ColumnKeys.防犯_開口部区分_bi OrElse j = ColumnKeys.防犯_開口部区分_bii OrElse j = ColumnKeys.防犯_開口部区分_c Then
                            Continue For
                        End If
                        targetSheet.Merge(New Range(j, i, j, i + (currentUnitRoom.Floors.Count - 1)))
                    Next
                End If

                ' 長期
                targetSheet.Columns(ColumnKeys.長期_適否).Hidden = Not _canLongTerm

                ' Minimum of two lines, raised by the line counting below exactly as in the normal
                ' view.
                Dim baseHeight As Integer = 2
                Dim currentSelfEvaluationTable As SelfEvaluationTable = _document.SelfEvaluationTables.Find(currentUnitRoom)
                Dim oldSelfEvaluationTable As SelfEvaluationTable = Nothing

                If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                    ' 新規の場合、同一フェイズバックアップと直前フェイズの確定バックアップのどちらを用いるか
                    If useMainBackUp OrElse _document.IsEmptySubLastSelfEvaluationTables Then
                        ' 直前確定を用いる
                        oldSelfEvaluationTable = Me._document.LastSelfEvaluationTables.Find(currentUnitRoom)
                    Else
                        ' SubLastSelfEvaluationTables is used only when the caller passes
                        ' useMainBackUp as False and that set is not empty. OnDisplayChanged is
                        ' the caller that can pass False.
                        oldSelfEvaluationTable = Me._document.SubLastSelfEvaluationTables.Find(currentUnitRoom)
                    End If
                ElseIf undoUnitRoom IsNot Nothing Then
                    ' Outside 新規, the backup table is found through undoUnitRoom, which is
                    ' assigned only in 変更 and 変更建設 modes; 建設 has no baseline.
                    oldSelfEvaluationTable = Me._document.BackupSelfEvaluationTables.Find(undoUnitRoom.GetOriginalPreviousRoom(undoUnitRoom))
                End If
                ' Everything below, including the removed-item and new-unit marks, runs only when
                ' the unit has a current table. A unit without one keeps blank cells and gets no
                ' marks.
                If currentSelfEvaluationTable IsNot Nothing Then
                    For Each key As SelfEvaluationItemKeys In currentSelfEvaluationTable.DataDictionary.Keys
                        Dim value As String = currentSelfEvaluationTable.DataDictionary(key)
                        If value.Length > 0 Then
                            ' 改行数をもとめる
                            Dim lineCount As Integer = 0
                            Dim offset As Integer = 0
                            lineCount = 1
                            Do
                                offset = value.IndexOf(vbCrLf, offset)
                                If offset >= 0 Then
                                    lineCount += 1
                                    offset += vbCrLf.Length
                                End If
                            Loop While offset >= 0
                            If lineCount > baseHeight Then
                                ' 行が増えている
                                baseHeight = lineCount
                            End If
                        End If
                        ' Sheetに表示する
                        Dim horzColumn As ColumnKeys = GetColumnKey(key)
                        Dim vertRow As Integer = i + GetRowIndex(key)
                        If horzColumn <> ColumnKeys.None Then
                            ' useDiffCheck marks a value that is new or changed. useReasonCheck
                            ' marks that a modify reason covering this unit was found in the
                            ' item's work page groups.
                            Dim useDiffCheck As Boolean = False
                            Dim useReasonCheck As Boolean = False

                            If oldSelfEvaluationTable IsNot Nothing Then
                                ' 古いものがある
                                If oldSelfEvaluationTable.DataDictionary.ContainsKey(key) Then
                                    ' 同じ項目のものがある
                                    Dim oldValue As String = ""
                                    ' This is a plain string comparison, so any difference,
                                    ' including whitespace or line breaks, counts as a change. The
                                    ' tooltip text quotes the value before and after the change.
                                    If currentSelfEvaluationTable.DataDictionary(key) <> oldSelfEvaluationTable.DataDictionary(key) Then
                                        ' 以前のデータとは異なる
                                        useDiffCheck = True
                                        oldValue = "変更前のデータ=""" & oldSelfEvaluationTable.DataDictionary(key) & """" & vbCrLf & "変更後のデータ=""" & currentSelfEvaluationTable.DataDictionary(key) & """" & vbCrLf & vbCrLf
                                    End If

                                    ' 修正履歴をよみとる
                                    Dim wptype As WorkPageKeys = currentSelfEvaluationTable.GetWorkPageKeyFromSelfEvaluationItemKey(key)
                                    ' The reasons come from the work page that owns this item. The
                                    ' history tag is attached inside this block, so it depends on
                                    ' that lookup succeeding; the coloring further down does not.
                                    Dim workPage As GroupDocumentBase = Me._document.GetUnitDocumentFromWorkPageKey(wptype)
                                    If workPage IsNot Nothing Then
                                        Dim grps As GroupCollection = workPage.Groups
                                        If grps IsNot Nothing Then
                                            ' グループがある
                                            For Each grp As Group In grps
                                                If grp.ModifyReasons IsNot Nothing Then
                                                    ' 修正履歴がある
                                                    Dim reasonCount As Integer = 0
                                                    ' 修正履歴をopen
                                                    For Each reason As GroupModifyReason In grp.ModifyReasons
                                                        ' Reasons with key None are skipped and not
                                                        ' numbered. The number counts the remaining reasons
                                                        ' of this group in order and restarts at 1 for each
                                                        ' group.
                                                        If reason.ModifyReason <> GroupModifyReasonKeys.None Then
                                                            reasonCount += 1
                                                            ' 項目を増加
                                                            If grp.UnitList.Contains(currentUnitRoom) Then
                                                                oldValue &= (reasonCount.ToString & ":" & reason.ModifyReason.ToString)
                                                                ' その他 takes "の修正" and every other reason takes
                                                                ' "による修正". A non-empty OtherText adds an indented
                                                                ' line after it.
                                                                oldValue &= If(reason.ModifyReason = GroupModifyReasonKeys.その他, "の修正", "による修正")
                                                                oldValue &= If(reason.OtherText.Length > 0, vbCrLf & "   " & reason.OtherText & vbCrLf, vbCrLf)
                                                                useReasonCheck = True
                                                            End If

                                                        End If
                                                    Next
                                                End If
                                                ' Only the first group that contributed a reason for
                                                ' this unit is reported; later groups are not
                                                ' scanned.
                                                If useReasonCheck = True Then Exit For
                                            Next
                                        End If
                                        If useDiffCheck OrElse useReasonCheck Then
                                            ' 履歴データを追加
                                            Dim history As New HistoryInfo(oldValue)
                                            history.TitleText = "データ変更"
                                            targetSheet(CInt(horzColumn), vertRow).Tag = history
                                        End If
                                    End If

                                Else
                                    ' 同じ項目のものがない
                                    ' 新規追加
                                    Dim newValue As String = "新しく入力されたデータ=""" & currentSelfEvaluationTable.DataDictionary(key) & """"

                                    ' A key present now but absent from the baseline counts as new
                                    ' data and is colored as a difference.
                                    Dim history As New HistoryInfo(newValue)
                                    history.TitleText = "新規データ"
                                    targetSheet(CInt(horzColumn), vertRow).Tag = history
                                    useDiffCheck = True
                                End If
                            Else
                                ' 古いものはない
                                ' すべて新規追加
                                Dim newValue As String = "新しく入力されたデータ=""" & currentSelfEvaluationTable.DataDictionary(key) & """"

                                ' Without any baseline table, every value of the unit is marked as
                                ' new.
                                Dim history As New HistoryInfo(newValue)
                                history.TitleText = "新規データ"
                                targetSheet(CInt(horzColumn), vertRow).Tag = history
                                useDiffCheck = True
                            End If

                            ' シートに値を設定
                            targetSheet(CInt(horzColumn), vertRow).Text = currentSelfEvaluationTable.DataDictionary(key)
                            ' Reason coloring is applied first, so when both flags are set the
                            ' difference colors overwrite the background. The border is the same
                            ' either way.
                            If useReasonCheck = True Then
                                ' 修正理由があったものを表示
                                targetSheet(CInt(horzColumn), vertRow).BackColor = _lightModifiedBackColor
                                targetSheet(CInt(horzColumn), vertRow).SetBorder(New BorderLine(SystemColors.ControlDark, BorderLineStyle.Medium), Borders.All)
                            End If
                            If useDiffCheck = True Then
                                ' 修正があったものを表示
                                targetSheet(CInt(horzColumn), vertRow).BackColor = _modifiedCellBackColor
                                targetSheet(CInt(horzColumn), vertRow).ForeColor = _modifiedCellForeColor
                                targetSheet(CInt(horzColumn), vertRow).SetBorder(New BorderLine(SystemColors.ControlDark, BorderLineStyle.Medium), Borders.All)
                            End If
                        End If
                    Next

                    ' Keys found only in the baseline are marked as removed. The cell keeps the
                    ' empty text left by the clear above but gets the removal tag and the
                    ' difference colors.
                    If oldSelfEvaluationTable IsNot Nothing Then
                        ' 古い方にしかないもの(data removed)
                        For Each key As SelfEvaluationItemKeys In oldSelfEvaluationTable.DataDictionary.Keys
                            Dim horzColumn As ColumnKeys = GetColumnKey(key)
                            ' Same placement as for current values, so a removed per-floor item is
                            ' marked on its own floor row.
                            Dim vertRow As Integer = i + GetRowIndex(key)
                            If horzColumn <> ColumnKeys.None Then
                                ' あるかどうか
                                If currentSelfEvaluationTable.DataDictionary.ContainsKey(key) = False Then
                                    ' ない
                                    ' 削除項目を設定
                                    Dim value As String = "元のデータ=""" & oldSelfEvaluationTable.DataDictionary(key) & """"

                                    Dim history As New HistoryInfo(value)
                                    history.TitleText = "データ削除"
                                    targetSheet(CInt(horzColumn), vertRow).Tag = history
                                    targetSheet(CInt(horzColumn), vertRow).BackColor = _modifiedCellBackColor
                                    targetSheet(CInt(horzColumn), vertRow).ForeColor = _modifiedCellForeColor
                                    targetSheet(CInt(horzColumn), vertRow).SetBorder(New BorderLine(SystemColors.ControlDark, BorderLineStyle.Medium), Borders.All)
                                End If
                            End If
                        Next

                    Else
                        '新規の場合は住戸からマーク
                        Dim value As String = "住戸番号=""" & currentUnitRoom.Text & """" & vbCrLf & "この住戸は新しく追加されました"
                        ' With no baseline, the unit as a whole is also flagged on the 住戸番号 cell
                        ' (column 1) of its first row.
                        Dim history As New HistoryInfo(value)
                        history.TitleText = "新しい住戸"
                        targetSheet(1, i).Tag = history
                        targetSheet(1, i).BackColor = _modifiedCellBackColor
                        targetSheet(1, i).ForeColor = _modifiedCellForeColor

                        targetSheet(1, i).SetBorder(New BorderLine(SystemColors.ControlDark, BorderLineStyle.Medium), Borders.All)
                    End If
                End If

                ' heightを伸ばす
                For rowIndex As Integer = i To i + (currentUnitRoom.Floors.Count - 1)
                    ' Uses a padding of 4 instead of the normal view's 3. Example: with
                    ' _baseRowHeight 20 and baseHeight 2, each row is 32.
                    targetSheet.Rows(rowIndex).Height = (Me._baseRowHeight - 4) * baseHeight
                Next
                ' This view keeps no unit number, so only i advances.
                i += currentUnitRoom.Floors.Count
            End If
        Next

        ' Drops rows left over from a longer earlier fill, as in the normal view.
        If targetSheet.Rows.Count > i Then
            targetSheet.MaxRows = i
        End If

        targetSheet.Redraw = True
        targetSheet = Nothing

    End Sub

    ''' <summary>
    ''' Hides any open tooltip when a cell is entered, so it does not stay over the newly active
    ''' cell.
    ''' </summary>
    Private Sub _mainSheet_EnteredCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mainSheet.EnteredCell
        ' tooltipを消去
        If _toolTip IsNot Nothing Then
            _toolTip.Hide(_mainSheet)
        End If
    End Sub

    ''' <summary>
    ''' Hides the tooltip when the pointer leaves the sheet. _lastPosition is not reset here, so
    ''' returning to the same cell does not show the tooltip again until another cell has been
    ''' entered.
    ''' </summary>
    Private Sub _mainSheet_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mainSheet.MouseLeave
        ' tooltipを消去
        If _toolTip IsNot Nothing Then
            _toolTip.Hide(_mainSheet)
        End If
    End Sub

    ''' <summary>
    ''' Shows a tooltip when the pointer enters a new cell. In the normal view it shows text that is
    ''' too wide for its column; in the revision view it shows the cell's HistoryInfo. The tooltip
    ''' is hidden only when the newly entered cell has nothing to show.
    ''' </summary>
    Private Sub _mainSheet_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _mainSheet.MouseMove
        Dim hitRange As New GrapeCity.Win.ElTabelleSheet.Range
        Dim canClose As Boolean = False
        Dim canAskClose As Boolean = False
        ' Only the cells area reacts. Moving over headers or empty space leaves the tooltip as it
        ' is.
        If Me._mainSheet.HitTest(e.Location, hitRange) = SheetArea.CellsArea Then
            ' セル上にいる
            Dim currentPos As New GrapeCity.Win.ElTabelleSheet.Position(hitRange.LeftColumn, hitRange.TopRow)
            If currentPos.Equals(Me._lastPosition) Then
                ' 同一セル上にいる
            Else
                If _confirmResultMode = ConfirmResultModeKeys.通常 Then
                    ' Normal view: the tooltip appears only when the cell text is wider than its
                    ' column, which is when the text would be cut off.
                    Dim currentText As String = Me._mainSheet(currentPos.Column, currentPos.Row).Text
                    If currentText.Length > 0 Then
                        Dim g As Graphics = Me._mainSheet.CreateGraphics

                        Dim textSize As SizeF = g.MeasureString(currentText, Me._mainSheet(currentPos.Column, currentPos.Row).Font)
                        ' Measured with the cell's own font. Example: text measuring 140 in an
                        ' 80-wide column shows the tooltip; text measuring 60 closes any open
                        ' tooltip instead.
                        If textSize.Width > Me._mainSheet.Columns(currentPos.Column).Width Then
                            ' テキストの出力サイズが大きいため、tooltip表示
                            Dim rect As Rectangle = Me._mainSheet.PositionToRectangle(currentPos)
                            ' Created once and kept, so the delay settings come from whichever
                            ' view creates it first.
                            If _toolTip Is Nothing Then
                                _toolTip = New System.Windows.Forms.ToolTip()
                                _toolTip.AutoPopDelay = 5000
                                _toolTip.AutomaticDelay = 500
                                _toolTip.UseFading = True
                                _toolTip.IsBalloon = False
                                _toolTip.InitialDelay = 100
                                _toolTip.ShowAlways = False
                            End If
                            ' Anchored at the horizontal middle of the cell's bottom edge.
                            _toolTip.Show(currentText, Me._mainSheet, rect.Right - rect.Width \ 2, rect.Bottom)
                        Else
                            ' テキストの出力サイズは小さ目
                            canClose = True
                        End If
                        ' The Graphics object from CreateGraphics is disposed once the measurement
                        ' is done.
                        g.Dispose()
                    Else
                        ' テキスト無し
                        canClose = True
                    End If
                Else
                    ' Revision view: a cell with a Tag shows its HistoryInfo, and a cell without
                    ' one closes the tooltip. The DirectCast relies on every Tag set by this page
                    ' being a HistoryInfo.
                    Dim cellTag As Object = Me._mainSheet(currentPos.Column, currentPos.Row).Tag
                    If cellTag IsNot Nothing Then
                        Dim history As HistoryInfo = DirectCast(cellTag, HistoryInfo)
                        Dim rect As Rectangle = Me._mainSheet.PositionToRectangle(currentPos)
                        If _toolTip Is Nothing Then
                            _toolTip = New System.Windows.Forms.ToolTip()
                            _toolTip.AutoPopDelay = 5000
                            _toolTip.AutomaticDelay = 500
                            _toolTip.UseFading = True
                            _toolTip.IsBalloon = False
                            _toolTip.InitialDelay = 100
                            _toolTip.ShowAlways = False
                            ' The Info icon is set only when the tooltip is first created in this
                            ' branch.
                            _toolTip.ToolTipIcon = Windows.Forms.ToolTipIcon.Info
                        End If
                        ' The title is set on the shared tooltip each time before it is shown.
                        _toolTip.ToolTipTitle = history.TitleText
                        _toolTip.Show(history.ToString, Me._mainSheet, rect.Right - rect.Width \ 2, rect.Bottom)
                    Else
                        canClose = True
                    End If
                End If
                ' Recorded only after a new cell has been handled, which is what lets the
                ' same-cell check above skip repeated moves.
                Me._lastPosition = currentPos
            End If
        Else
            ' セル外にいる
        End If

        ' Hiding happens only on entering a new cell with nothing to show.
        If canClose Then
            If _toolTip IsNot Nothing Then
                _toolTip.Hide(Me._mainSheet)
            End If
        End If
    End Sub

#End Region


#Region "WorkPage Interface"
    ''' <summary>
    ''' The base refresh runs first, then the sheet is rebuilt and the active cell moved to the
    ''' top-left. The MaxRows check avoids setting a position on an empty sheet.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()

        Me.ReadSelfEvaluationTable()

        If Me._mainSheet.MaxRows > 0 Then
            Me._mainSheet.ActivePosition = New Position(0, 0)
        End If

    End Sub

    ''' <summary>
    ''' Tooltip payload stored in a cell Tag. TitleText becomes the tooltip title, and ToString
    ''' returns Text, which MouseMove shows as the body.
    ''' </summary>
    Private Class HistoryInfo
        Public TitleText As String
        Public Text As String

        Public Sub New(ByVal textData As String)
            ' TitleText starts empty and stays empty unless the caller sets it; Text ends up
            ' holding the given string.
            TitleText = ""
            Text = ""
            Text = textData
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

#End Region

#Region "Form Interface"

    ''' <summary>
    ''' Hides the tooltip after the base closing logic so it does not linger over the sheet once the
    ''' page closes.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ' tooltipを消去
        If _toolTip IsNot Nothing Then
            _toolTip.Hide(_mainSheet)
        End If
    End Sub


#End Region

    ''' <summary>
    ''' True selects 住戸番号 order and False selects タイプ order. The choice is stored on the document
    ''' properties before the reader for the current mode runs. The header caption and _canLongTerm
    ''' are not recomputed here.
    ''' </summary>
    Public Sub OnOrderChanged(ByVal isOrderTypeUnit As Boolean)
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me._document.Properties.RoomOrderType = If(isOrderTypeUnit, RoomOrderTypeKeys.住戸番号, RoomOrderTypeKeys.タイプ)
            If _confirmResultMode = ConfirmResultModeKeys.通常 Then
                ReadNormalMode()
            Else
                ReadRevisionHistoryMode()
            End If
        Finally
            ' The cursor is restored in Finally, so it returns to normal even if the rebuild
            ' throws.
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Always rebuilds the revision-history view, whatever _confirmResultMode says, and passes
    ''' isCompleteChecked as useMainBackUp. True uses the last confirmed tables; False uses the sub
    ''' backup when it is not empty. The choice changes results only in the 新規 project mode.
    ''' </summary>
    Public Sub OnDisplayChanged(ByVal isCompleteChecked As Boolean)
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ReadRevisionHistoryMode(isCompleteChecked)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Set by ReadSelfEvaluationTable and read by both readers to hide or show the 長期_適否 column. In
    ''' the normal view it also extends each unit's outline to that column.
    ''' </summary>
    Dim _canLongTerm As Boolean
End Class
End Namespace
