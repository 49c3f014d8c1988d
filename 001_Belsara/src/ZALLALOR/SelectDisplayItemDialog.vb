' Lets the user choose, for the building and for each dwelling unit, which performance items are
' selected and which are marked as changed. It works on an ElTabelle grid where row 0 is the
' building row and the all-units summary row, and each later row is one ModifyRoom. The
' constructor lays out the headers, LoadData fills the grid from the document and snapshots it
' into _backupValues, and SetMainSheetDisplay hides columns for the current mode. CellNotify and
' the context-menu handler keep each 選択/変更 column pair and the row-0 summaries consistent with
' that snapshot. Only the OK path calls SaveData, which writes the differences back.
Imports Belsara.DialogObjects

Namespace ZALLALOR
''' <summary>
''' The form holds sheet state between calls. _targetDoc is read by every loader and by SaveData.
''' _backupValues must be filled by LoadData before any click handler or SaveData reads it, because
''' all of them index it as (column, row) and compare the current cells against it.
''' </summary>
Public Class SelectDisplayItemDialog
    Inherits DialogBase

    '==================================================
    ' 定数
    '==================================================

    ''' <summary>
    ''' ヘッダー定数。
    ''' </summary>
    Protected Enum HeaderRowKey
        ''' <summary>
        ''' top, middle and bottom are the three column-header rows 0, 1 and 2.
        ''' SetSheetColumnHeaders casts them to Integer and uses them as the row arguments of header
        ''' ranges and caption cells.
        ''' </summary>
        top
        middle
        bottom
    End Enum

    ''' <summary>
    ''' Each caption joins its item number and title with this CRLF, so the text wraps onto separate
    ''' lines inside one merged header cell. For example, Caption_住棟1_13 shows as three lines:
    ''' "1-1、", "1-3" and the title.
    ''' </summary>
    Protected Const vc As String = vbCrLf

    ' ヘッダー
    Protected Const Caption_住棟構造 As String = "1-1～" & vc & "1-7" & vc & "構造の安定"
    ''' <summary>
    ''' The item captions below are read only through _headerCaptionList. MakeCaptuonList stores
    ''' most of them under the 選択 column of their pair, so adding or renumbering a column pair means
    ''' updating that method as well.
    ''' </summary>
    Protected Const Caption_住棟1_13 As String = "1-1、" & vc & "1-3" & vc & "耐震等級(倒壊防止)、その他"
    Protected Const Caption_住棟12 As String = "1-2" & vc & "耐震等級(損傷防止)"
    Protected Const Caption_住棟14 As String = "1-4" & vc & "耐風等級"
    Protected Const Caption_住棟15 As String = "1-5" & vc & "耐積雪等級"
    Protected Const Caption_住棟1_67 As String = "1-6、" & vc & "1-7" & vc & "地盤・基礎"
    Protected Const Caption_住棟火災 As String = "2-5、" & vc & "2-6" & vc & "耐火等級"
    Protected Const Caption_住棟25 As String = "2-5" & vc & "耐火等級(開口部)"
    Protected Const Caption_住棟26 As String = "2-6" & vc & "耐火等級(開口部以外)"
    Protected Const Caption_住棟劣化 As String = "3-1" & vc & "劣化対策等級(構造躯体等)"
    Protected Const Caption_住棟維持 As String = "4-2" & vc & "維持管理対策等級(共用配管)"
    Protected Const Caption_住棟更新 As String = "4-3" & vc & "更新対策(共用排水管)"
    Protected Const Caption_住戸21 As String = "2-1" & vc & "感知警報(自住戸)"
    Protected Const Caption_住戸22 As String = "2-2" & vc & "感知警報(他住戸)"
    Protected Const Caption_住戸23排煙 As String = "2-3" & vc & "避難安全対策(排煙形式)"
    Protected Const Caption_住戸23平面 As String = "2-3" & vc & "避難安全対策(平面形状)"
    Protected Const Caption_住戸24 As String = "2-4" & vc & "脱出対策"
    Protected Const Caption_住戸27 As String = "2-7" & vc & "耐火等級(界壁及び界床)"
    Protected Const Caption_住戸41 As String = "4-1" & vc & "維持管理(専用配管)"
    Protected Const Caption_住戸44 As String = "4-4" & vc & "更新対策"
    Protected Const Caption_住戸51 As String = "5-1" & vc & "断熱性能等級"
    Protected Const Caption_住戸52 As String = "5-2" & vc & "一次エネルギー消費量等級"
    Protected Const Caption_住戸61 As String = "6-1" & vc & "ホルムアルデヒド対策"
    Protected Const Caption_住戸62 As String = "6-2" & vc & "換気対策"
    Protected Const Caption_住戸71 As String = "7-1、" & vc & "7-2" & vc & "光視環境"
    Protected Const Caption_住戸81 As String = "8-1" & vc & "重量床衝撃音対策"
    Protected Const Caption_住戸82 As String = "8-2" & vc & "軽量床衝撃音対策"
    Protected Const Caption_住戸83 As String = "8-3" & vc & "透過損失等級(界壁)"
    Protected Const Caption_住戸84 As String = "8-4" & vc & "透過損失等級(外壁開口部)"
    Protected Const Caption_住戸91 As String = "9-1" & vc & "高齢者等配慮(専用部分)"
    Protected Const Caption_住戸92 As String = "9-2" & vc & "高齢者等配慮(共用部分)"
    Protected Const Caption_住戸10 As String = "10-1" & vc & "侵入防止対策"
    ''' <summary>
    ''' Caption_選択 and Caption_変更 label the bottom header row of each split pair. In the long-term
    ''' block, 要否 and 不適 go on the bottom row and 長期使用構造等 is the title spanning the block.
    ''' </summary>
    Protected Const Caption_選択 As String = "選択"
    Protected Const Caption_変更 As String = "変更"
    Protected Const Caption_長期 As String = "長期使用構造等"
    Protected Const Caption_長期要否 As String = "要否"
    Protected Const Caption_長期不適 As String = "不適"

    '==================================================
    ' グローバル変数
    '==================================================
    Private _targetDoc As Belsara.DocumentObjects.Document = Nothing
    ''' <summary>
    ''' Set to True while code writes cells in bulk, so _mainSheet_CellNotify returns at once
    ''' instead of reacting to the program's own writes. Both the menu handler and CellNotify set it
    ''' before writing and reset it to False afterwards; leaving it True would stop all click
    ''' handling.
    ''' </summary>
    Private _eventCancel As Boolean = False
    ''' <summary>
    ''' Shared by every method that suspends painting. Each method stores the sheet's current Redraw
    ''' here, sets Redraw to False and writes the stored value back at the end. Because one field is
    ''' reused, a method called while painting is already off stores False. That is why the checkbox
    ''' handler sets Redraw to True itself after its nested calls.
    ''' </summary>
    Private _saveRedraw As Boolean = False

    '==================================================
    ' 列挙型
    '==================================================
    ''' <summary>
    ''' 列キー名。
    ''' </summary>
    Protected Enum ColKeys
        ''' <summary>
        ''' Column indices of _mainSheet. From 住棟1_13_選択 (6) through 住戸10_1_変更 (65), columns come in
        ''' pairs: the 選択 column has an even index and its 変更 column is the next odd one. Loops
        ''' therefore step by 2 and reach the partner with i + 1 or i - 1. The handlers test parity
        ''' with (column - 住戸2_1_選択) Mod 2; for example, 27 - 26 = 1 marks 住戸2_1_変更. none (-1) is
        ''' the "no column" result of GetColumnKeyFromWorkPageKey.
        ''' </summary>
        none = -1
        住戸番号_変更前 = 0
        住戸番号_変更後 = 1
        タイプ名 = 2
        交付番号 = 3
        住棟構造_変更 = 4
        住棟火災_変更 = 5
        住棟1_13_選択 = 6
        住棟1_13_変更 = 7
        住棟1_2_選択 = 8
        住棟1_2_変更 = 9
        住棟1_4_選択 = 10
        住棟1_4_変更 = 11
        住棟1_5_選択 = 12
        住棟1_5_変更 = 13
        住棟1_67_選択 = 14
        住棟1_67_変更 = 15
        住棟2_5_選択 = 16
        住棟2_5_変更 = 17
        住棟2_6_選択 = 18
        住棟2_6_変更 = 19
        住棟劣化_選択 = 20
        住棟劣化_変更 = 21
        住棟維持_選択 = 22
        住棟維持_変更 = 23
        住棟更新_選択 = 24
        住棟更新_変更 = 25
        住戸2_1_選択 = 26
        住戸2_1_変更 = 27
        住戸2_2_選択 = 28
        住戸2_2_変更 = 29
        住戸2_3排煙_選択 = 30
        住戸2_3排煙_変更 = 31
        住戸2_3平面_選択 = 32
        住戸2_3平面_変更 = 33
        住戸2_4_選択 = 34
        住戸2_4_変更 = 35
        住戸2_7_選択 = 36
        住戸2_7_変更 = 37
        住戸4_1_選択 = 38
        住戸4_1_変更 = 39
        住戸4_4_選択 = 40
        住戸4_4_変更 = 41
        住戸5_1_選択 = 42
        住戸5_1_変更 = 43
        住戸5_2_選択 = 44
        住戸5_2_変更 = 45
        住戸6_1_選択 = 46
        住戸6_1_変更 = 47
        住戸6_2_選択 = 48
        住戸6_2_変更 = 49
        住戸7_1_選択 = 50
        住戸7_1_変更 = 51
        住戸8_1_選択 = 52
        住戸8_1_変更 = 53
        住戸8_2_選択 = 54
        住戸8_2_変更 = 55
        住戸8_3_選択 = 56
        住戸8_3_変更 = 57
        住戸8_4_選択 = 58
        住戸8_4_変更 = 59
        住戸9_1_選択 = 60
        住戸9_1_変更 = 61
        住戸9_2_選択 = 62
        住戸9_2_変更 = 63
        住戸10_1_選択 = 64
        住戸10_1_変更 = 65
        長期_要否 = 66
        長期_不適 = 67
        長期_変更 = 68
        ''' <summary>
        ''' max has the same value, 68, as 長期_変更, so it names the last column. Loops and ranges that
        ''' run to max include the whole long-term block. The parity tests in the handlers use max
        ''' to exclude column 68 explicitly.
        ''' </summary>
        max = 68
    End Enum

    ''' <summary>
    ''' Values kept in a 長期_要否 cell: 要 = 0 and 否 = 1. LoadData stores them as 0.0 and 1.0, and the
    ''' combo editor lists the names in this enum order, so an item's index equals its value.
    ''' SaveData and the handlers read a cell back by casting its Value to this enum.
    ''' </summary>
    Private Enum LongTermValues
        要 = 0
        否 = 1
    End Enum

    '==================================================
    ' セル色定義
    '==================================================
    Private _normalCellColor As Color = Color.White '通常セルカラー
    ''' <summary>
    ''' _mustCellColor marks cells that are shown checked and locked so the user cannot clear them.
    ''' Examples are the 1-1/1-3, 1-6/1-7, 3-1, 4-2 and 4-3 selections in row 0, the 4-1 専用
    ''' selection column, and, from the 完了検査申請後 timing on, the 5-1/5-2 selection columns.
    ''' </summary>
    Private _mustCellColor As Color = Color.LightBlue '必須セルカラー(間違えない様に変更不可)
    Private _thermalCellColor As Color = Color.LemonChiffon '温熱選択セル
    ''' <summary>
    ''' _fixedSelectColor is the disabled back color of cells whose change is already recorded in
    ''' the ModifyRoom. Besides its role in display, LoadData counts unit cells carrying this color
    ''' to decide whether a row-0 summary cell is also painted as fixed. If another state reused
    ''' this color, those counts would go wrong.
    ''' </summary>
    Private _fixedSelectColor As Color = Color.MistyRose '選択済み選択不可セル

    ''' <summary>
    ''' バック用シート値
    ''' </summary>
    ''' <remarks></remarks>
    Private _backupValues As Object(,) = Nothing

    ''' <summary>
    ''' 長期適合の表示が可能かどうか (交付申請段階以降の変更建設確認、変更認定申請かどうか)
    ''' </summary>
    ''' <remarks></remarks>
    Private _canLongTerm As Boolean = False

#Region "プロパティ"
    ''' <summary>
    ''' 変更対象評価項目の追加を行うか
    ''' </summary>
    ''' <value></value>
    Private ReadOnly Property _modifyEvalItem() As Boolean
        Get
            ' Reads the checkbox on every access, so toggling it changes the result of the next
            ' header, visibility or click-handling call without any cached flag. When it is True,
            ' the 選択 columns are shown and editable, which lets the user add or remove evaluation
            ' items. When it is False, only the 変更 columns are offered.
            Return _modifyEvaluationContaintsCheckBox.Checked
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Designer constructor. It sets no document and runs no loading, so only the Root overload
    ''' produces a working dialog.
    ''' </summary>
    Public Sub New()

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' The order of steps here matters. _targetDoc and _canLongTerm are set, and _headerCaptionList
    ''' is created, before SetSheetColumnHeaders, LoadData and SetMainSheetDisplay run, because all
    ''' three read them. LoadData also fills _backupValues, which every click handler needs before
    ''' the user can interact.
    ''' </summary>
    Public Sub New(ByVal root As Root)
        MyBase.New(root)

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Size = Me.Root.AppConfig.GetFormSize(Me)
        ' Restores the size and screen position stored for this form; the FormClosed handler saves
        ' them again.
        Me.Root.AppConfig.SetFormPosInScreen(Me)

        ' The main sheet is protected, so locked cells cannot be edited. Cells that are disabled
        ' and have no DisabledBackColor of their own are drawn in LockedCellColor.
        With _mainSheet
            .DisabledBackColor = ZALLALORConstants.LockedCellColor
            .Protect = True
        End With

        ' _infoSheet holds sample cells painted with the same colors the main sheet uses for its
        ' cell states: must-select, locked, thermal and fixed. It also holds a message cell at
        ' column 5, row 1, which infoSheetEnableControl fills.
        With _infoSheet
            .DisabledBackColor = SystemColors.Control
            .DisabledForeColor = Color.LightGray
            .Item(1, 0).BackColor = _mustCellColor
            .Item(1, 1).BackColor = ZALLALORConstants.LockedCellColor
            .Item(3, 1).DisabledBackColor = ZALLALORConstants.LockedCellColor
            .Item(5, 0).DisabledBackColor = _fixedSelectColor
            .Item(5, 1).DisabledBackColor = _fixedSelectColor

            ' From the 完了検査申請後 timing on, LoadData makes the 5-1/5-2 selection columns
            ' must-select. So the thermal sample cell (3,0) is disabled here and the text of (4,0)
            ' is cleared. Before that timing, the sample takes the thermal color that those
            ' columns use.
            If root.ActiveDocument.Properties.TimingOfApplication >= Belsara.DocumentObjects.TimingOfApplicationKeys.完了検査申請後 Then
                .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(3, 0, 3, 0), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
                .Item(4, 0).Text = ""
            Else
                .Item(3, 0).BackColor = _thermalCellColor
            End If

            ' Stays hidden until the evaluation-item checkbox is checked; the CheckedChanged
            ' handler ties its visibility to that checkbox.
            .Visible = False
        End With

        EditManager.Dispose()

        _targetDoc = root.ActiveDocument

        ' Long-term columns are offered only when all four conditions hold: the project is in 変更
        ' mode, the timing is 交付申請後 or later, the application summary exists, and its long-term
        ' confirmation flag is set. AndAlso stops GetBoolValue from running when
        ' ApplicationSummary is Nothing.
        If _targetDoc.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更 AndAlso _
            _targetDoc.Properties.TimingOfApplication >= Belsara.DocumentObjects.TimingOfApplicationKeys.交付申請後 AndAlso _
            _targetDoc.ApplicationSummary IsNot Nothing AndAlso _
             _targetDoc.ApplicationSummary.GetBoolValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) Then
            _canLongTerm = True
        End If

        ' Created here because SetSheetColumnHeaders fills it through MakeCaptuonList on the next
        ' call.
        _headerCaptionList = New Dictionary(Of ColKeys, String)

        SetSheetColumnHeaders()
        LoadData()
        SetMainSheetDisplay()

        root.SetHelpTopic(Me, HelpTopicIDs.変更表示事項の選択)

        Label3.Text = "※住戸を分割した場合の交付番号については、各評価機関へお問い合わせください。"

        Me.ActiveControl = _mainSheet
        ' Adds a shortcut that binds the Enter key to the sheet's ReverseDirection key action.
        _mainSheet.ShortCuts.Add(Keys.Enter, New GrapeCity.Win.ElTabelleSheet.KeyAction() {GrapeCity.Win.ElTabelleSheet.KeyAction.ReverseDirection})
    End Sub

    ''' <summary>
    ''' ヘッダー文字列リストの作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakeCaptuonList()
        ' Cleared first because SetSheetColumnHeaders, and therefore this method, runs again each
        ' time the checkbox is toggled; Dictionary.Add throws on a duplicate key. Each pair's
        ' caption is stored under its 選択 key. The two consolidated building columns and the three
        ' long-term columns are stored under their own keys.
        _headerCaptionList.Clear()
        _headerCaptionList.Add(ColKeys.住棟構造_変更, Caption_住棟構造)
        _headerCaptionList.Add(ColKeys.住棟火災_変更, Caption_住棟火災)
        _headerCaptionList.Add(ColKeys.住棟1_13_選択, Caption_住棟1_13)
        _headerCaptionList.Add(ColKeys.住棟1_2_選択, Caption_住棟12)
        _headerCaptionList.Add(ColKeys.住棟1_4_選択, Caption_住棟14)
        _headerCaptionList.Add(ColKeys.住棟1_5_選択, Caption_住棟15)
        _headerCaptionList.Add(ColKeys.住棟1_67_選択, Caption_住棟1_67)
        _headerCaptionList.Add(ColKeys.住棟2_5_選択, Caption_住棟25)
        _headerCaptionList.Add(ColKeys.住棟2_6_選択, Caption_住棟26)
        _headerCaptionList.Add(ColKeys.住棟劣化_選択, Caption_住棟劣化)
        _headerCaptionList.Add(ColKeys.住棟維持_選択, Caption_住棟維持)
        _headerCaptionList.Add(ColKeys.住棟更新_選択, Caption_住棟更新)
        _headerCaptionList.Add(ColKeys.住戸2_1_選択, Caption_住戸21)
        _headerCaptionList.Add(ColKeys.住戸2_2_選択, Caption_住戸22)
        _headerCaptionList.Add(ColKeys.住戸2_3排煙_選択, Caption_住戸23排煙)
        _headerCaptionList.Add(ColKeys.住戸2_3平面_選択, Caption_住戸23平面)
        _headerCaptionList.Add(ColKeys.住戸2_4_選択, Caption_住戸24)
        _headerCaptionList.Add(ColKeys.住戸2_7_選択, Caption_住戸27)
        _headerCaptionList.Add(ColKeys.住戸4_1_選択, Caption_住戸41)

        _headerCaptionList.Add(ColKeys.住戸4_4_選択, Caption_住戸44)
        _headerCaptionList.Add(ColKeys.住戸5_1_選択, Caption_住戸51)
        _headerCaptionList.Add(ColKeys.住戸5_2_選択, Caption_住戸52)

        _headerCaptionList.Add(ColKeys.住戸6_1_選択, Caption_住戸61)
        _headerCaptionList.Add(ColKeys.住戸6_2_選択, Caption_住戸62)
        _headerCaptionList.Add(ColKeys.住戸7_1_選択, Caption_住戸71)
        _headerCaptionList.Add(ColKeys.住戸8_1_選択, Caption_住戸81)
        _headerCaptionList.Add(ColKeys.住戸8_2_選択, Caption_住戸82)
        _headerCaptionList.Add(ColKeys.住戸8_3_選択, Caption_住戸83)
        _headerCaptionList.Add(ColKeys.住戸8_4_選択, Caption_住戸84)
        _headerCaptionList.Add(ColKeys.住戸9_1_選択, Caption_住戸91)
        _headerCaptionList.Add(ColKeys.住戸9_2_選択, Caption_住戸92)
        _headerCaptionList.Add(ColKeys.住戸10_1_選択, Caption_住戸10)

        ' 長期_変更 holds the block title rather than a 変更 label, because SetSheetColumnHeaders puts
        ' this entry in the merged top cell that spans all three long-term columns.
        _headerCaptionList.Add(ColKeys.長期_要否, Caption_長期要否)
        _headerCaptionList.Add(ColKeys.長期_不適, Caption_長期不適)
        _headerCaptionList.Add(ColKeys.長期_変更, Caption_長期)
    End Sub

    ''' <summary>
    ''' シートの入力欄とチェック欄のセルを整理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSheetColumnHeaders()

        Dim oldrange As GrapeCity.Win.ElTabelleSheet.Range
        Dim r As GrapeCity.Win.ElTabelleSheet.Range

        MakeCaptuonList()

        With _mainSheet
            ' Painting is suspended while the headers are unmerged and merged again, and the
            ' previous Redraw state is restored at the end.
            _saveRedraw = .Redraw
            .Redraw = False

            ' 一度すべて分割する
            For i As Integer = CInt(ColKeys.住棟構造_変更) To CInt(ColKeys.住戸10_1_選択) Step 2
                ' Undoes earlier merges over the middle and bottom rows for every column pair from
                ' 4/5 to 64/65. This stops the layout built for the previous checkbox state from
                ' carrying over into the new one. The top header row is not touched here.
                oldrange = New GrapeCity.Win.ElTabelleSheet.Range(i, CInt(HeaderRowKey.middle), i + 1, CInt(HeaderRowKey.bottom))
                .ColumnHeaders.UnMerge(oldrange)
            Next

            ' The consolidated structure and fire columns (4 and 5) each merge their middle and
            ' bottom rows into one tall cell with no 選択/変更 split.
            For i As Integer = CInt(ColKeys.住棟構造_変更) To CInt(ColKeys.住棟火災_変更)
                r = New GrapeCity.Win.ElTabelleSheet.Range(i, CInt(HeaderRowKey.middle), i, CInt(HeaderRowKey.bottom))
                .ColumnHeaders.Merge(r)
                .ColumnHeaders(i, CInt(HeaderRowKey.middle)).Caption = _headerCaptionList.Item(CType(i, ColKeys))
            Next

            ' The building structure and fire pairs, 6/7 through 18/19, are split the same way in
            ' both modes: the middle row spans the pair and shows the item caption, and the bottom
            ' row reads 選択 and 変更. Unhiding the 選択 column here is provisional; SetMainSheetDisplay
            ' sets the final visibility.
            For i As Integer = CInt(ColKeys.住棟1_13_選択) To CInt(ColKeys.住棟2_6_選択) Step 2
                r = New GrapeCity.Win.ElTabelleSheet.Range(i, CInt(HeaderRowKey.middle), i + 1, CInt(HeaderRowKey.middle))
                .ColumnHeaders.Merge(r)
                .ColumnHeaders(i, CInt(HeaderRowKey.middle)).Caption = _headerCaptionList.Item(CType(i, ColKeys))
                .ColumnHeaders(i, CInt(HeaderRowKey.bottom)).AlignHorizontal = GrapeCity.Win.ElTabelleSheet.AlignHorizontal.Center
                .ColumnHeaders(i, CInt(HeaderRowKey.bottom)).Caption = Caption_選択
                .Columns(i).Hidden = False
                .ColumnHeaders(i + 1, CInt(HeaderRowKey.bottom)).AlignHorizontal = GrapeCity.Win.ElTabelleSheet.AlignHorizontal.Center
                .ColumnHeaders(i + 1, CInt(HeaderRowKey.bottom)).AlignVertical = GrapeCity.Win.ElTabelleSheet.AlignVertical.Center
                .ColumnHeaders(i + 1, CInt(HeaderRowKey.bottom)).Caption = Caption_変更
            Next

            ' When evaluation items are editable, the remaining pairs, 20/21 through 64/65, get
            ' the same split header as the structure pairs.
            If _modifyEvalItem = True Then
                For i As Integer = CInt(ColKeys.住棟劣化_選択) To CInt(ColKeys.住戸10_1_選択) Step 2
                    r = New GrapeCity.Win.ElTabelleSheet.Range(i, CInt(HeaderRowKey.middle), i + 1, CInt(HeaderRowKey.middle))
                    .ColumnHeaders.Merge(r)
                    .ColumnHeaders(i, CInt(HeaderRowKey.middle)).Caption = _headerCaptionList.Item(CType(i, ColKeys))
                    .ColumnHeaders(i, CInt(HeaderRowKey.bottom)).AlignHorizontal = GrapeCity.Win.ElTabelleSheet.AlignHorizontal.Center
                    .ColumnHeaders(i, CInt(HeaderRowKey.bottom)).Caption = Caption_選択
                    .ColumnHeaders(i + 1, CInt(HeaderRowKey.bottom)).AlignHorizontal = GrapeCity.Win.ElTabelleSheet.AlignHorizontal.Center
                    .ColumnHeaders(i + 1, CInt(HeaderRowKey.bottom)).AlignVertical = GrapeCity.Win.ElTabelleSheet.AlignVertical.Center
                    .ColumnHeaders(i + 1, CInt(HeaderRowKey.bottom)).Caption = Caption_変更
                Next
            Else
                ' Otherwise only the 変更 column of each pair gets a header, with its middle and
                ' bottom rows merged. The caption is looked up with the 選択 key i but placed at
                ' column i + 1, because the 選択 columns are hidden in this mode.
                For i As Integer = CInt(ColKeys.住棟劣化_選択) To CInt(ColKeys.住戸10_1_選択) Step 2
                    Dim leftRng As New GrapeCity.Win.ElTabelleSheet.Range(i + 1, CInt(HeaderRowKey.middle), i + 1, CInt(HeaderRowKey.bottom))
                    .ColumnHeaders.Merge(leftRng)
                    .ColumnHeaders(i + 1, CInt(HeaderRowKey.middle)).Caption = _headerCaptionList.Item(CType(i, ColKeys))
                Next
            End If

            ' 上部ヘッダー再作成
            Dim oldRng As New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.長期_要否), CInt(HeaderRowKey.top), CInt(ColKeys.長期_変更), CInt(HeaderRowKey.bottom))
            ' Clears every merge across the three long-term columns and all three header rows
            ' before rebuilding them for the current mode.
            .ColumnHeaders.UnMerge(oldRng)

            If _modifyEvalItem Then
                ' In editable mode, the top and middle rows merge across columns 66 to 68 to carry
                ' the block title, and the bottom row labels each column as 要否, 不適 or 変更.
                Dim rng1 As New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.長期_要否), CInt(HeaderRowKey.top), CInt(ColKeys.長期_変更), CInt(HeaderRowKey.middle))
                .ColumnHeaders.Merge(rng1)
                .ColumnHeaders(CInt(ColKeys.長期_要否), CInt(HeaderRowKey.top)).Caption = _headerCaptionList.Item(ColKeys.長期_変更)
                .ColumnHeaders(CInt(ColKeys.長期_要否), CInt(HeaderRowKey.bottom)).AlignHorizontal = GrapeCity.Win.ElTabelleSheet.AlignHorizontal.Center
                .ColumnHeaders(CInt(ColKeys.長期_要否), CInt(HeaderRowKey.bottom)).Caption = _headerCaptionList.Item(ColKeys.長期_要否)
                .ColumnHeaders(CInt(ColKeys.長期_不適), CInt(HeaderRowKey.bottom)).AlignHorizontal = GrapeCity.Win.ElTabelleSheet.AlignHorizontal.Center
                .ColumnHeaders(CInt(ColKeys.長期_不適), CInt(HeaderRowKey.bottom)).Caption = _headerCaptionList.Item(ColKeys.長期_不適)
                .ColumnHeaders(CInt(ColKeys.長期_変更), CInt(HeaderRowKey.bottom)).AlignHorizontal = GrapeCity.Win.ElTabelleSheet.AlignHorizontal.Center
                .ColumnHeaders(CInt(ColKeys.長期_変更), CInt(HeaderRowKey.bottom)).AlignVertical = GrapeCity.Win.ElTabelleSheet.AlignVertical.Center
                .ColumnHeaders(CInt(ColKeys.長期_変更), CInt(HeaderRowKey.bottom)).Caption = Caption_変更
            Else
                ' Otherwise only 長期_変更 is shown, so its three header rows merge into one cell that
                ' holds the block title.
                Dim rng As New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.長期_変更), CInt(HeaderRowKey.top), CInt(ColKeys.長期_変更), CInt(HeaderRowKey.bottom))
                .ColumnHeaders.Merge(rng)
                .ColumnHeaders(CInt(ColKeys.長期_変更), CInt(HeaderRowKey.top)).Caption = _headerCaptionList.Item(ColKeys.長期_変更)
            End If

            .Redraw = _saveRedraw
        End With
    End Sub

    ''' <summary>
    ''' Maps a column key to its header caption. MakeCaptuonList rebuilds it each time the headers
    ''' are laid out. SetSheetColumnHeaders reads it with Item, so a key missing from
    ''' MakeCaptuonList raises an exception there.
    ''' </summary>
    Private _headerCaptionList As Dictionary(Of ColKeys, String)

    ''' <summary>
    ''' シートの表示を設定する
    ''' </summary>
    Private Sub SetMainSheetDisplay()
        With _mainSheet
            _saveRedraw = .Redraw
            .Redraw = False

            ' The delivery-number column is hidden for 建設 and 変更建設 projects. LoadData matches this
            ' by placing the active cell on タイプ名 in those modes.
            If _targetDoc.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.建設 OrElse _
                _targetDoc.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更建設 Then
                .Columns(CInt(ColKeys.交付番号)).Hidden = True
            End If

            ' isWhole becomes True when the unit-range code (住戸範囲区分) of the outline that matches
            ' the project mode equals 1. For any other project mode it stays False, which hides
            ' every building column below.
            Dim isWhole As Boolean = False

            Select Case _targetDoc.Properties.ProjectFileMode
                Case Belsara.DocumentObjects.ProjectFileModeKeys.建設, Belsara.DocumentObjects.ProjectFileModeKeys.変更建設
                    isWhole = _targetDoc.ApplicationConstructionOutline.GetIntValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.住戸範囲区分) = 1
                Case Belsara.DocumentObjects.ProjectFileModeKeys.変更
                    isWhole = _targetDoc.ApplicationChangeOutline.GetIntValue(Belsara.DocumentObjects.DocumentApplicationChangeOutlineKeys.住戸範囲区分) = 1
            End Select

            ' Whole-building case. With the checkbox cleared, columns 4 and 5 are shown and
            ' columns 6 to 19 are hidden. Of columns 20 to 25, only the 変更 columns 21, 23 and 25
            ' are shown. With the checkbox set, columns 4 and 5 are hidden and columns 6 to 25 all
            ' appear.
            If isWhole = True Then
                '評価対象範囲が全住戸の場合
                .Columns(CInt(ColKeys.住棟構造_変更)).Hidden = _modifyEvalItem
                .Columns(CInt(ColKeys.住棟火災_変更)).Hidden = _modifyEvalItem

                For i As ColKeys = ColKeys.住棟1_13_選択 To ColKeys.住棟2_6_変更
                    .Columns(CInt(i)).Hidden = Not (_modifyEvalItem)
                Next

                For i As Integer = CInt(ColKeys.住棟劣化_選択) To CInt(ColKeys.住棟更新_選択) Step 2
                    .Columns(i).Hidden = Not (_modifyEvalItem)
                    .Columns((i + 1)).Hidden = False
                Next
            Else
                '住棟系はすべて変更対象
                For i As ColKeys = ColKeys.住棟構造_変更 To ColKeys.住棟更新_変更
                    ' When the evaluation range is not the whole building, columns 4 through 25
                    ' are all hidden in both modes.
                    .Columns(CInt(i)).Hidden = True
                Next
            End If

            ' The unit 選択 columns, 26 to 64, are shown only in editable mode. Their 変更 partners
            ' keep whatever visibility they already have.
            For j As Integer = CInt(ColKeys.住戸2_1_選択) To CInt(ColKeys.住戸10_1_選択) Step 2
                .Columns(j).Hidden = Not _modifyEvalItem
            Next

            ' Not binds more tightly than Or. So 要否 and 不適 are hidden unless long-term display is
            ' allowed and the checkbox is set, while 長期_変更 needs only _canLongTerm.
            .Columns(CInt(ColKeys.長期_要否)).Hidden = Not _canLongTerm Or Not _modifyEvalItem
            .Columns(CInt(ColKeys.長期_不適)).Hidden = Not _canLongTerm Or Not _modifyEvalItem
            .Columns(CInt(ColKeys.長期_変更)).Hidden = Not _canLongTerm
            .Redraw = _saveRedraw
        End With

        ' The info sheet's enabled cells depend on the same mode, so it is refreshed every time
        ' the column visibility changes.
        infoSheetEnableControl()
    End Sub

#Region "セル設定"
    ''' <summary>
    ''' 選択確定かつロック状態
    ''' </summary>
    ''' <param name="colPos">列インデックス</param>
    ''' <param name="rowPos">行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetCellConditionMustSelect(ByVal colPos As Integer, ByVal rowPos As Integer)
        ' Must-select state: the cell is enabled but locked and painted _mustCellColor, so its
        ' checkbox keeps the value set by code and the user cannot clear it.
        With _mainSheet.Item(colPos, rowPos)
            .Enabled = True
            .Lock = True
            .BackColor = _mustCellColor
        End With
    End Sub

    ''' <summary>
    ''' 選択可能状態
    ''' </summary>
    ''' <param name="colPos">列インデックス</param>
    ''' <param name="rowPos">行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetCellConditionNormal(ByVal colPos As Integer, ByVal rowPos As Integer)
        ' Editable state: the cell is enabled and unlocked on white. The disabled color is reset
        ' to LockedCellColor, so disabling the cell later makes it look locked rather than fixed.
        With _mainSheet.Item(colPos, rowPos)
            .Enabled = True
            .Lock = False
            .BackColor = _normalCellColor
            .DisabledBackColor = ZALLALORConstants.LockedCellColor
        End With
    End Sub

    ''' <summary>
    ''' 選択済かつ選択不可状態
    ''' </summary>
    ''' <param name="colPos">列インデックス</param>
    ''' <param name="rowPos">行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetCellConditionFixedSelect(ByVal colPos As Integer, ByVal rowPos As Integer)
        ' Already-changed state: the cell is disabled and drawn in _fixedSelectColor. Among these
        ' helpers, this is the only one that paints that color. LoadData's summary pass recognises
        ' fixed cells by the color.
        With _mainSheet.Item(colPos, rowPos)
            .Enabled = False
            .Lock = False
            .BackColor = _normalCellColor
            .DisabledBackColor = _fixedSelectColor
        End With
    End Sub

    ''' <summary>
    ''' 選択変更済かつロック状態
    ''' </summary>
    ''' <param name="colPos">列インデックス</param>
    ''' <param name="rowPos">行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetCellConditionSelectChanged(ByVal colPos As Integer, ByVal rowPos As Integer)
        With _mainSheet.Item(colPos, rowPos)
            .Enabled = True
            .Lock = True
            .BackColor = ZALLALORConstants.LockedCellColor
        End With
    End Sub

    ''' <summary>
    ''' 選択不可能状態
    ''' </summary>
    ''' <param name="colPos">列インデックス</param>
    ''' <param name="rowPos">行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetCellConditionNoSelect(ByVal colPos As Integer, ByVal rowPos As Integer)
        ' Not-selectable state: the cell is disabled and drawn in LockedCellColor. It is used for
        ' 変更 cells whose item is not selected, and for 不適 when a room is 否.
        With _mainSheet.Item(colPos, rowPos)
            .Enabled = False
            .Lock = False
            .BackColor = _normalCellColor
            .DisabledBackColor = ZALLALORConstants.LockedCellColor
        End With
    End Sub

#End Region

    ''' <summary>
    ''' データの読み込み
    ''' </summary>
    Private Sub LoadData()
        ' Builds one row for each ModifyRoom that has a previous or current room. It fills row 0
        ' with the building items once, then sets each unit's column pairs from the room's
        ' selected states and recorded ModifyItems. Next it computes the row-0 summaries, styles
        ' the added rows and takes the snapshot. The Enabled, Lock and color combinations set here
        ' carry meaning that the click handlers later test, so they must be kept consistent.
        With _mainSheet
            _saveRedraw = .Redraw
            .Redraw = False

            ' Makes sure the row-0 building block is filled only once, from the first ModifyRoom
            ' that has a CurrentRoom. The fixed state of the building cells therefore reflects
            ' that room's ModifyItems.
            Dim fThermalFirst As Boolean = False

            ' Row 0 is the building and all-units row, and unit rows start at n = 1. Rows are
            ' added one at a time, so MaxRows ends at the number of shown rooms plus 1. For
            ' example, three rooms give n = 1, 2, 3 and MaxRows 2, 2, 3, then 4. With no rooms,
            ' MaxRows stays 2 and row 1 stays empty.
            .MaxRows = 2
            Dim n As Integer = 1

            For Each mr As Belsara.DocumentObjects.ModifyRoom In _targetDoc.ModifyRooms
                ' A ModifyRoom with neither a previous nor a current room gets no row and does not
                ' advance n.
                If mr.PreviousRoom IsNot Nothing Or mr.CurrentRoom IsNot Nothing Then
                    If n + 1 > .MaxRows Then '行追加
                        .MaxRows = n + 1
                    End If
                    ' The row keeps its ModifyRoom in Tag. SaveData, ThermalEvaluationCheck and
                    ' the click handlers find the room through it and skip rows whose Tag is not a
                    ' ModifyRoom.
                    .Rows(n).Tag = mr
                    ' The 変更前 and 変更後 cells show "－" when that side is missing. タイプ名 comes from
                    ' the current room and falls back to the previous room only when there is no
                    ' current one.
                    If mr.PreviousRoom IsNot Nothing Then
                        .Item(CInt(ColKeys.住戸番号_変更前), n).Text = mr.PreviousRoom.Text
                        If mr.CurrentRoom Is Nothing Then
                            .Item(CInt(ColKeys.タイプ名), n).Text = mr.PreviousRoom.PlanTypeName
                        End If
                    Else
                        .Item(CInt(ColKeys.住戸番号_変更前), n).Text = "－"
                    End If
                    If mr.CurrentRoom IsNot Nothing Then
                        .Item(CInt(ColKeys.住戸番号_変更後), n).Text = mr.CurrentRoom.Text
                        .Item(CInt(ColKeys.タイプ名), n).Text = mr.CurrentRoom.PlanTypeName
                    Else
                        .Item(CInt(ColKeys.住戸番号_変更後), n).Text = "－"
                    End If
                    ' When both rooms exist and their numbers differ, the new number is drawn in
                    ' red. SaveData later compares the same two cell texts to switch a 通常 room to
                    ' 住戸番号変更.
                    If mr.PreviousRoom IsNot Nothing And mr.CurrentRoom IsNot Nothing Then
                        If .Item(CInt(ColKeys.住戸番号_変更前), n).Text <> .Item(CInt(ColKeys.住戸番号_変更後), n).Text Then
                            .Item(CInt(ColKeys.住戸番号_変更後), n).ForeColor = Color.Red
                        End If
                    End If
                    ' An empty delivery number is taken from the ModifyRoom that FindRefModifyRoom
                    ' returns. If none is found, the cell stays empty.
                    Dim du As String = mr.DeliveryNumber
                    If du.Length = 0 Then
                        Dim refModify As Belsara.DocumentObjects.ModifyRoom = Root.ActiveDocument.ModifyRooms.FindRefModifyRoom(mr)
                        If refModify IsNot Nothing Then
                            du = refModify.DeliveryNumber
                        End If
                    End If
                    .Item(CInt(ColKeys.交付番号), n).Text = du

                    ' Row-0 building block. 1-1/1-3, 1-6/1-7, 3-1, 4-2 and 4-3 are always selected
                    ' and must-select. 1-2, 1-4, 1-5, 2-5 and 2-6 mirror the document's selection,
                    ' and when unselected their 変更 cell cannot be selected. A building page
                    ' already in ModifyItems gets its 変更 cells checked and fixed.
                    If fThermalFirst = False And mr.CurrentRoom IsNot Nothing Then
                        ' 住棟から読み込み
                        Dim sel1_2 As Boolean = _targetDoc.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.構造1_2).Selected
                        Dim sel1_4 As Boolean = _targetDoc.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.構造1_4).Selected
                        Dim sel1_5 As Boolean = _targetDoc.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.構造1_5).Selected
                        Dim sel2_5 As Boolean = _targetDoc.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_5).Selected
                        Dim sel2_6 As Boolean = _targetDoc.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_6).Selected
                        ' 構造1-1
                        .Item(CInt(ColKeys.住棟1_13_選択), 0).Value = True
                        SetCellConditionMustSelect(CInt(ColKeys.住棟1_13_選択), 0)
                        ' 構造1-2
                        .Item(CInt(ColKeys.住棟1_2_選択), 0).Value = sel1_2
                        If sel1_2 = False Then
                            SetCellConditionNoSelect(CInt(ColKeys.住棟1_2_変更), 0)
                        End If
                        ' 構造1-4
                        .Item(CInt(ColKeys.住棟1_4_選択), 0).Value = sel1_4
                        If sel1_4 = False Then
                            SetCellConditionNoSelect(CInt(ColKeys.住棟1_4_変更), 0)
                        End If
                        ' 構造1-5
                        .Item(CInt(ColKeys.住棟1_5_選択), 0).Value = sel1_5
                        If sel1_5 = False Then
                            SetCellConditionNoSelect(CInt(ColKeys.住棟1_5_変更), 0)
                        End If
                        ' 構造1-6/1-7
                        .Item(CInt(ColKeys.住棟1_67_選択), 0).Value = True
                        SetCellConditionMustSelect(CInt(ColKeys.住棟1_67_選択), 0)
                        ' 構造　評価している場合
                        If mr.ModifyItems.Contains(WorkPageKeys.住棟_構造) Then
                            ' 住棟構造変更
                            .Item(CInt(ColKeys.住棟構造_変更), 0).Value = True
                            ' When the structure page is already recorded, each structure 変更 cell
                            ' copies its item's selection. For example, 1-2 変更 stays unchecked
                            ' when 1-2 is not selected. The consolidated column is fixed as well.
                            SetCellConditionFixedSelect(CInt(ColKeys.住棟構造_変更), 0)
                            ' 住棟構造1-1
                            .Item(CInt(ColKeys.住棟1_13_変更), 0).Value = True
                            ' 住棟構造1-2
                            .Item(CInt(ColKeys.住棟1_2_変更), 0).Value = sel1_2
                            ' 住棟構造1-4
                            .Item(CInt(ColKeys.住棟1_4_変更), 0).Value = sel1_4
                            ' 住棟構造1-5
                            .Item(CInt(ColKeys.住棟1_5_変更), 0).Value = sel1_5
                            ' 住棟構造1-6/1-7
                            .Item(CInt(ColKeys.住棟1_67_変更), 0).Value = True
                            ' ----- 読込固定化
                            For i As ColKeys = ColKeys.住棟1_13_変更 To ColKeys.住棟1_67_変更
                                ' The loop covers columns 7 to 15, so it also fixes the 選択 cells
                                ' 8, 10 and 12, which makes the structure selection unchangeable.
                                ' Column 14 (the 1-6/1-7 選択 cell) is skipped and keeps its
                                ' must-select look.
                                If Not i = ColKeys.住棟1_67_選択 Then
                                    SetCellConditionFixedSelect(CInt(i), 0)
                                End If
                            Next
                        End If
                        ' 住棟火災
                        If sel2_5 = False AndAlso sel2_6 = False Then
                            ' The consolidated fire column is usable only when at least one of 2-5
                            ' and 2-6 is selected; with neither selected it becomes not
                            ' selectable.
                            SetCellConditionNoSelect(CInt(ColKeys.住棟火災_変更), 0)
                        End If
                        ' 住棟火災2-5
                        .Item(CInt(ColKeys.住棟2_5_選択), 0).Value = sel2_5
                        If sel2_5 = False Then
                            SetCellConditionNoSelect(CInt(ColKeys.住棟2_5_変更), 0)
                        End If
                        ' 住棟火災2-6
                        .Item(CInt(ColKeys.住棟2_6_選択), 0).Value = sel2_6
                        If sel2_6 = False Then
                            SetCellConditionNoSelect(CInt(ColKeys.住棟2_6_変更), 0)
                        End If
                        ' 火災　評価している場合
                        If mr.ModifyItems.Contains(WorkPageKeys.住棟_火災_耐火等級) Then
                            ' 住棟火災変更
                            .Item(CInt(ColKeys.住棟火災_変更), 0).Value = True
                            SetCellConditionFixedSelect(CInt(ColKeys.住棟火災_変更), 0)
                            ' 住棟火災2-5
                            .Item(CInt(ColKeys.住棟2_5_変更), 0).Value = sel2_5
                            ' 住棟火災2-6
                            .Item(CInt(ColKeys.住棟2_6_変更), 0).Value = sel2_6
                            ' ----- 読込固定化
                            For i As ColKeys = ColKeys.住棟2_5_選択 To ColKeys.住棟2_6_変更
                                ' Columns 16 to 19 cover both fire pairs, so a recorded fire
                                ' change freezes the 2-5/2-6 selection and change cells together.
                                SetCellConditionFixedSelect(CInt(i), 0)
                            Next
                        End If
                        ' 住棟3-1
                        .Item(CInt(ColKeys.住棟劣化_選択), 0).Value = True
                        SetCellConditionMustSelect(CInt(ColKeys.住棟劣化_選択), 0)
                        ' 住棟3-1評価している場合
                        If mr.ModifyItems.Contains(WorkPageKeys.住棟_劣化の軽減) Then
                            ' 住棟3-1
                            .Item(CInt(ColKeys.住棟劣化_変更), 0).Value = True
                            SetCellConditionFixedSelect(CInt(ColKeys.住棟劣化_変更), 0)
                        End If
                        ' 住棟4-2
                        .Item(CInt(ColKeys.住棟維持_選択), 0).Value = True
                        SetCellConditionMustSelect(CInt(ColKeys.住棟維持_選択), 0)
                        ' 住棟4-2評価している場合
                        If mr.ModifyItems.Contains(WorkPageKeys.住棟_維持管理) Then
                            ' 住棟4-2
                            .Item(CInt(ColKeys.住棟維持_変更), 0).Value = True
                            SetCellConditionFixedSelect(CInt(ColKeys.住棟維持_変更), 0)
                        End If
                        ' 住棟4-3
                        .Item(CInt(ColKeys.住棟更新_選択), 0).Value = True
                        SetCellConditionMustSelect(CInt(ColKeys.住棟更新_選択), 0)
                        ' 住棟4-3評価している場合
                        If mr.ModifyItems.Contains(WorkPageKeys.住棟_更新対策) Then
                            ' 住棟4-3
                            .Item(CInt(ColKeys.住棟更新_変更), 0).Value = True
                            SetCellConditionFixedSelect(CInt(ColKeys.住棟更新_変更), 0)
                        End If

                        fThermalFirst = True
                    End If
                    ' 住戸のチェック状態を設定
                    For i As Integer = CInt(ColKeys.住戸2_1_変更) To CInt(ColKeys.住戸10_1_変更) Step 2

                        ' i walks the unit 変更 columns 27, 29, … 65, and i - 1 is the matching 選択
                        ' column. Rows of deleted rooms are left untouched here and greyed out
                        ' further below.
                        Select Case mr.Status
                            Case Belsara.DocumentObjects.ModifyRoomStatusKeys.結合による削除, _
                                Belsara.DocumentObjects.ModifyRoomStatusKeys.分割による削除, _
                                Belsara.DocumentObjects.ModifyRoomStatusKeys.削除

                            Case Else
                                ' Item 4-1 is always selected and must-select, and its 変更 cell is
                                ' editable. Every other item takes its 選択 value from the current
                                ' room. If its page is not yet in ModifyItems, the 変更 cell is
                                ' editable only when the item is selected. If the page is already
                                ' recorded, the cell is left for the ModifyItems pass below to
                                ' check and fix.
                                Dim key As Belsara.FixedDataObjects.EvaluationItemTypeKeys = GetEvaluationItemTypeKeysFromColkey(CType(i, ColKeys))

                                If key <> Belsara.FixedDataObjects.EvaluationItemTypeKeys.None Then
                                    If key = Belsara.FixedDataObjects.EvaluationItemTypeKeys.維持4_1 Then
                                        ' 維持管理専用の設定
                                        .Item(i - 1, n).Value = True
                                        SetCellConditionMustSelect(CInt(i - 1), n)
                                        SetCellConditionNormal(CInt(i), n)
                                    Else
                                        Dim s As Boolean = mr.CurrentRoom.EvaluationItemSelectedStates(key).Selected

                                        .Item(i - 1, n).Value = s

                                        If mr.ModifyItems.Contains(GetWorkPageKeyFromColumnKey(CType(i, ColKeys))) = False Then
                                            ' 評価していない場合
                                            If s Then
                                                SetCellConditionNormal(i, n)
                                            Else
                                                SetCellConditionNoSelect(i, n)
                                            End If
                                        End If
                                    End If
                                End If
                        End Select
                    Next

                    ' 削除・分割・結合による削除の場合　処理
                    Select Case mr.Status
                        ' For deleted rooms, the whole row from column 0 to 68 becomes a dark,
                        ' read-only label row with dashed borders. Columns 4 to 68 then have their
                        ' DefaultStyle set to Nothing. The ControlDarkDark back color also serves
                        ' as the marker the styling loop further down uses to skip these rows.
                        Case Belsara.DocumentObjects.ModifyRoomStatusKeys.結合による削除, _
                            Belsara.DocumentObjects.ModifyRoomStatusKeys.分割による削除, _
                            Belsara.DocumentObjects.ModifyRoomStatusKeys.削除
                            Dim r As New GrapeCity.Win.ElTabelleSheet.Range(0, n, 68, n)
                            .SetCellInfo(r, GrapeCity.Win.ElTabelleSheet.CellInfo.Editor, New GrapeCity.Win.ElTabelleSheet.Editors.LabelEditor)

                            .SetCellInfo(r, GrapeCity.Win.ElTabelleSheet.CellInfo.BackColor, SystemColors.ControlDarkDark)
                            .SetCellInfo(r, GrapeCity.Win.ElTabelleSheet.CellInfo.ForeColor, SystemColors.HighlightText)
                            .SetBorder(r, New GrapeCity.Win.ElTabelleSheet.BorderLine(.GridLine.Color, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.DashDotted), GrapeCity.Win.ElTabelleSheet.Borders.All)

                            r = New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.住棟構造_変更), n, CInt(ColKeys.長期_変更), n)
                            .SetCellInfo(r, GrapeCity.Win.ElTabelleSheet.CellInfo.DefaultStyle, Nothing)
                        ' For rooms added by merging or splitting, every enabled unit 変更 cell is
                        ' checked and both cells of that pair are fixed. All their selected items
                        ' then count as changed and cannot be unchecked.
                        Case Belsara.DocumentObjects.ModifyRoomStatusKeys.結合による追加, _
                             Belsara.DocumentObjects.ModifyRoomStatusKeys.分割による追加
                            For i As Integer = CInt(ColKeys.住戸2_1_変更) To CInt(ColKeys.住戸10_1_変更) Step 2
                                If .Item(i, n).Enabled = True Then
                                    .Item(i, n).Value = True
                                    SetCellConditionFixedSelect(i, n)
                                    SetCellConditionFixedSelect(i - 1, n)
                                End If
                            Next
                        ' For other rooms, each unit page recorded in ModifyItems has its column
                        ' pair checked and fixed. Building pages are skipped because their cells
                        ' exist only in row 0. Pages without a column map to none and are ignored.
                        ' A pair whose 変更 cell is disabled, because its item is not selected, is
                        ' left as it is.
                        Case Else ' 通常は変更履歴にて設定
                            For Each wp As WorkPageKeys In mr.ModifyItems
                                Select Case wp
                                    Case WorkPageKeys.住棟_構造, WorkPageKeys.住棟_火災_耐火等級, WorkPageKeys.住棟_維持管理, WorkPageKeys.住棟_更新対策, WorkPageKeys.住棟_劣化の軽減
                                        Continue For
                                End Select
                                Dim key As ColKeys = GetColumnKeyFromWorkPageKey(wp)
                                If key <> ColKeys.none Then
                                    If .Item(CInt(key), n).Enabled = True Then
                                        .Item(CInt(key), n).Value = True
                                        SetCellConditionFixedSelect(key, n)
                                        SetCellConditionFixedSelect(key - 1, n)
                                    End If
                                End If
                            Next
                    End Select

                    ' Long-term columns, filled only when they are offered. 要否 holds 0.0 for 要 or
                    ' 1.0 for 否, taken from the current room's 長期要否 state. 不適 is editable only in
                    ' a 要 room. Unless the long-term page is already recorded, 長期_変更 is editable
                    ' for 要 rooms and not selectable for 否 rooms.
                    If _canLongTerm Then
                        Select Case mr.Status
                            Case Belsara.DocumentObjects.ModifyRoomStatusKeys.結合による削除, _
                            Belsara.DocumentObjects.ModifyRoomStatusKeys.分割による削除, _
                            Belsara.DocumentObjects.ModifyRoomStatusKeys.削除

                            Case Else
                                ' 長期使用構造等である房割りならば要、そうでなければ否
                                Dim isLongTerm As Boolean = mr.CurrentRoom.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.長期要否).Selected
                                If isLongTerm = True Then
                                    .Item(CInt(ColKeys.長期_要否), n).Value = 0.0
                                Else
                                    .Item(CInt(ColKeys.長期_要否), n).Value = 1.0
                                End If

                                If isLongTerm = True Then
                                    ' 不適合チェック
                                    Dim longfuteki As Boolean = mr.CurrentRoom.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.長期不適).Selected
                                    .Item(CInt(ColKeys.長期_不適), n).Value = longfuteki
                                    SetCellConditionNormal(CInt(ColKeys.長期_不適), n)
                                Else
                                    ' 要でないなら、不適は選択不可
                                    SetCellConditionNoSelect(CInt(ColKeys.長期_不適), n)
                                End If

                                ' GetWorkPageKeyFromColumnKey maps 長期_変更 to 長期_構造躯体等劣化, the same
                                ' page the block below tests. So a room with that page recorded
                                ' skips this step and is fixed instead.
                                If mr.ModifyItems.Contains(GetWorkPageKeyFromColumnKey(ColKeys.長期_変更)) = False Then
                                    ' 評価していない場合
                                    If isLongTerm = True Then
                                        SetCellConditionNormal(CInt(ColKeys.長期_変更), n)
                                    Else
                                        SetCellConditionNoSelect(CInt(ColKeys.長期_変更), n)
                                    End If
                                End If
                        End Select

                        ' A recorded long-term change checks 長期_変更 and fixes all three long-term
                        ' cells of the row, so 要否, 不適 and 変更 can no longer be edited for that
                        ' room.
                        If mr.ModifyItems.Contains(WorkPageKeys.長期_構造躯体等劣化) = True Then
                            ' 長期_要否は変わらない
                            ' 長期_不適状況は変えられる。ただし、不適は変えることでしか意味が無い。
                            .Item(CInt(ColKeys.長期_変更), n).Value = True
                            SetCellConditionFixedSelect(CInt(ColKeys.長期_変更), n)
                            SetCellConditionFixedSelect(CInt(ColKeys.長期_要否), n)
                            SetCellConditionFixedSelect(CInt(ColKeys.長期_不適), n)
                        End If
                    End If

                    ' 最終的なベース行の番号をnで記録
                    n += 1
                End If
            Next mr

            'フッダーの罫線入れ直し
            .SetBorder(New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.住戸番号_変更前), .MaxRows - 1, CInt(ColKeys.max), .MaxRows - 1), New GrapeCity.Win.ElTabelleSheet.BorderLine(SystemColors.ControlDark, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.DashDotted), GrapeCity.Win.ElTabelleSheet.Borders.Top)

            ' Row-0 summaries for columns 26 to 68. For example, with three unit rows and a column
            ' checked only in rows 1 and 2, chk0 = 2, not 3, so the summary is unchecked. A
            ' summary is enabled if any unit cell below it is enabled. It gets _fixedSelectColor
            ' only when all three unit cells carry that color. CBool of an empty cell is False, so
            ' a row left blank counts as unchecked.
            For i As Integer = CInt(ColKeys.住戸2_1_選択) To CInt(ColKeys.長期_変更)
                Dim blnFoundEnabledChk As Boolean = False
                Dim chkk As ColKeys = CType(i, ColKeys)
                If i = CInt(ColKeys.住戸4_1_選択) Then
                    ' 維持管理(専用配管)はリードオンリー
                    .Item(i, 0).Value = True
                    .Item(i, 0).Lock = True
                Else
                    ' From the 完了検査申請後 timing on, the 5-1 and 5-2 選択 summaries are checked, locked
                    ' and not counted. Before that timing they are summarised like any other
                    ' column.
                    If chkk = ColKeys.住戸5_1_選択 OrElse chkk = ColKeys.住戸5_2_選択 Then
                        ' 温熱断熱・一次には温熱設定、リードオンリーは設定しない
                        If Root.ActiveDocument.Properties.TimingOfApplication >= Belsara.DocumentObjects.TimingOfApplicationKeys.完了検査申請後 Then
                            ' ただし、完了申請以降なら出来る。
                            .Item(i, 0).Value = True
                            .Item(i, 0).Lock = True
                            Continue For
                        End If
                    End If

                    ' For 要否, the summary is 要 (0.0) only when every unit row converts to 0. CInt
                    ' of an empty cell also gives 0, so a deleted room's blank cell does not turn
                    ' the summary to 否.
                    If i = CInt(ColKeys.長期_要否) Then
                        Dim cnt0 As Integer = 0
                        Dim chk0 As Integer = 0

                        For j As Integer = 1 To .MaxRows - 1
                            If CInt(.Item(i, j).Value) = 0 Then
                                chk0 += 1
                            End If
                            If .Item(i, j).Enabled Then
                                blnFoundEnabledChk = True
                            Else
                                If .Item(i, j).DisabledBackColor = _fixedSelectColor Then
                                    cnt0 += 1
                                End If
                            End If
                        Next

                        If chk0 = .MaxRows - 1 Then
                            .Item(i, 0).Value = 0.0
                        Else
                            .Item(i, 0).Value = 1.0
                        End If
                        .Item(i, 0).Enabled = blnFoundEnabledChk

                        If cnt0 > 0 AndAlso cnt0 = .MaxRows - 1 Then
                            .Item(i, 0).DisabledBackColor = _fixedSelectColor
                        End If
                    Else
                        Dim cnt0 As Integer = 0
                        Dim chk0 As Integer = 0

                        For j As Integer = 1 To .MaxRows - 1
                            If CBool(.Item(i, j).Value) = True Then
                                chk0 += 1
                            End If
                            If .Item(i, j).Enabled Then
                                blnFoundEnabledChk = True
                            Else
                                If .Item(i, j).DisabledBackColor = _fixedSelectColor Then
                                    cnt0 += 1
                                End If
                            End If
                        Next

                        .Item(i, 0).Value = chk0 = .MaxRows - 1
                        .Item(i, 0).Enabled = blnFoundEnabledChk
                        If cnt0 > 0 AndAlso cnt0 = .MaxRows - 1 Then
                            .Item(i, 0).DisabledBackColor = _fixedSelectColor
                        End If
                    End If
                End If
            Next

            ' For an evaluated project, every cell is disabled and drawn in LockedCellColor,
            ' overriding all the states set above.
            If Root.ActiveDocument.Properties.Evaluated = True Then ' 評価済物件の場合は全てロック
                .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(0, 0, .MaxColumns - 1, .MaxRows - 1), GrapeCity.Win.ElTabelleSheet.CellInfo.DisabledBackColor, ZALLALORConstants.LockedCellColor)
                .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(0, 0, .MaxColumns - 1, .MaxRows - 1), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
            End If

            ' The styling below runs only when there are at least two unit rows, and it starts at
            ' row 2; row 1 is not restyled here. The active cell goes to タイプ名 in 建設 modes because
            ' the 交付番号 column is hidden there.
            If .MaxRows > 2 Then
                If Document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.建設 Or Document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更建設 Then
                    .ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(CInt(ColKeys.タイプ名), 1)
                Else
                    .ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(CInt(ColKeys.交付番号), 1)
                End If

                ' 住戸番号変更前の列を見て、タイプ行を作成
                For i As Integer = 2 To .MaxRows - 1
                    ' Rows greyed out as deleted keep their dark styling. They are recognised by
                    ' the back color that the deletion branch gave them.
                    If .Item(CInt(ColKeys.住戸番号_変更前), i).BackColor = SystemColors.ControlDarkDark Then
                        Continue For
                    End If
                    .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(0, i, CInt(ColKeys.タイプ名), i), GrapeCity.Win.ElTabelleSheet.CellInfo.BackColor, SystemColors.Control)
                    ' セルの色
                    .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.交付番号), i, .MaxColumns - 1, i), GrapeCity.Win.ElTabelleSheet.CellInfo.BackColor, Color.White)
                    ' 境界線設定
                    .SetBorder(New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.住戸番号_変更前), i, CInt(ColKeys.交付番号), i), New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.DarkGray, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.DashDotted), GrapeCity.Win.ElTabelleSheet.Borders.All)
                    ' 性能項目列
                    .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.住棟構造_変更), i, CInt(ColKeys.住棟更新_変更), i), GrapeCity.Win.ElTabelleSheet.CellInfo.Editor, New GrapeCity.Win.ElTabelleSheet.Editors.LabelEditor)
                    ' 境界線設定
                    .SetBorder(New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.住棟構造_変更), 2, CInt(ColKeys.住棟更新_変更), .MaxRows - 1), New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.DarkGray, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.DashDotted), GrapeCity.Win.ElTabelleSheet.Borders.Bottom)
                    ' 変更セル
                    .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.住戸2_1_選択), i, CInt(ColKeys.住戸10_1_変更), i), GrapeCity.Win.ElTabelleSheet.CellInfo.Editor, New GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor)
                    ' 変更・選択セル
                    .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.住戸2_1_選択), i, CInt(ColKeys.住戸10_1_変更), i), GrapeCity.Win.ElTabelleSheet.CellInfo.AlignHorizontal, GrapeCity.Win.ElTabelleSheet.AlignHorizontal.Center)
                    ' Each row gets its own combo editor listing 要 and then 否 in enum order, so
                    ' the item indices 0 and 1 equal the values LoadData and the handlers store.
                    Dim comboEditor As New GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor
                    comboEditor.Items.Clear()
                    For Each lt As LongTermValues In [Enum].GetValues(GetType(LongTermValues))
                        comboEditor.Items.Add(lt.ToString)
                    Next
                    '長期・要否
                    .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.長期_要否), i, CInt(ColKeys.長期_要否), i), GrapeCity.Win.ElTabelleSheet.CellInfo.Editor, comboEditor)
                    '長期・不適・変更
                    .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.長期_不適), i, CInt(ColKeys.長期_変更), i), GrapeCity.Win.ElTabelleSheet.CellInfo.Editor, New GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor)
                    .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.長期_要否), i, CInt(ColKeys.長期_変更), i), GrapeCity.Win.ElTabelleSheet.CellInfo.AlignHorizontal, GrapeCity.Win.ElTabelleSheet.AlignHorizontal.Center)
                    .SetBorder(New GrapeCity.Win.ElTabelleSheet.Range(CInt(ColKeys.住戸2_1_選択), i, CInt(ColKeys.長期_変更), i), New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.DarkGray, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.DashDotted), GrapeCity.Win.ElTabelleSheet.Borders.All)
                Next

            End If

            ' The identity columns and the 4-1 選択 column are locked for every row. The 4-1 column
            ' is painted as must-select to match its summary cell.
            .Columns(CInt(ColKeys.住戸番号_変更前)).Lock = True ' 住戸番号_変更前ロック 
            .Columns(CInt(ColKeys.住戸番号_変更後)).Lock = True ' 住戸番号_変更後ロック
            .Columns(CInt(ColKeys.タイプ名)).Lock = True ' タイプ名ロック
            .Columns(CInt(ColKeys.住戸4_1_選択)).Lock = True '4-1専用 選択ロック
            .Columns(CInt(ColKeys.住戸4_1_選択)).BackColor = _mustCellColor '4-1専用 必須色

            ' From the 完了検査申請後 timing on, the 5-1 and 5-2 選択 columns are locked as must-select.
            ' Before that timing they stay editable in the thermal color, and the OK button then
            ' uses ThermalEvaluationCheck to require at least one of the two for each live room.
            If Root.ActiveDocument.Properties.TimingOfApplication >= Belsara.DocumentObjects.TimingOfApplicationKeys.完了検査申請後 Then ' 温熱5-1.5-2の選択列は完了検査申請の時だけ選択必須色
                .Columns(CInt(ColKeys.住戸5_1_選択)).Lock = True
                .Columns(CInt(ColKeys.住戸5_1_選択)).BackColor = _mustCellColor
                .Columns(CInt(ColKeys.住戸5_2_選択)).Lock = True
                .Columns(CInt(ColKeys.住戸5_2_選択)).BackColor = _mustCellColor
            Else
                .Columns(CInt(ColKeys.住戸5_1_選択)).BackColor = _thermalCellColor
                .Columns(CInt(ColKeys.住戸5_2_選択)).BackColor = _thermalCellColor
            End If

            .Redraw = _saveRedraw
        End With

        ' The snapshot is taken last, after every value above is set, so the handlers and SaveData
        ' treat exactly this loaded state as the baseline to compare against.
        BackupSheetValues()
    End Sub

    ''' <summary>
    ''' Copies the value of every cell, from column 0 to 68 in every row, into _backupValues(column,
    ''' row). Empty cells are stored as 0.0, so later CBool and CDbl reads never see Nothing; an
    ''' empty checkbox cell becomes 0.0, which CBool turns into False. It runs only from LoadData,
    ''' so the snapshot is not refreshed while the dialog is open.
    ''' </summary>
    Private Sub BackupSheetValues()
        With _mainSheet
            ReDim _backupValues(CInt(ColKeys.max), .MaxRows - 1)

            For i As ColKeys = ColKeys.住戸番号_変更前 To ColKeys.max
                For j As Integer = 0 To .MaxRows - 1
                    ' Other values are stored with their cell types: Boolean for check cells and
                    ' Double for 要否, which is why the readers convert with CBool or CDbl.
                    If .Item(CInt(i), j).Value Is Nothing = True Then
                        _backupValues.SetValue(0.0, CInt(i), j)
                    Else
                        _backupValues.SetValue(.Item(CInt(i), j).Value, CInt(i), j)
                    End If
                Next
            Next
        End With
    End Sub

    ''' <summary>
    ''' データの保存
    ''' </summary>
    Private Sub SaveData()
        ' Writes the sheet back into the document, mostly where a cell differs from the snapshot.
        ' First, the five optional building selections in row 0 update the document's selection
        ' states. Then each unit row updates its ModifyRoom: status, delivery number, building and
        ' unit ModifyItems, the current room's selections and the long-term answers. SaveData only
        ' adds ModifyItems entries and never removes them.
        With _mainSheet
            Dim chk As Boolean ' チェック状態

            ' 構造1-2の選択確定
            chk = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟1_2_選択), 0))
            If CBool(_backupValues(CInt(ColKeys.住棟1_2_選択), 0)) <> chk Then
                _targetDoc.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.構造1_2).Selected = chk
            End If
            ' 構造1-4の選択確定
            chk = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟1_4_選択), 0))
            If CBool(_backupValues(CInt(ColKeys.住棟1_4_選択), 0)) <> chk Then
                _targetDoc.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.構造1_4).Selected = chk
            End If
            ' 構造1-5の選択確定
            chk = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟1_5_選択), 0))
            If CBool(_backupValues(CInt(ColKeys.住棟1_5_選択), 0)) <> chk Then
                _targetDoc.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.構造1_5).Selected = chk
            End If
            ' 住棟火災2-5の選択確定
            chk = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟2_5_選択), 0))
            If CBool(_backupValues(CInt(ColKeys.住棟2_5_選択), 0)) <> chk Then
                _targetDoc.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_5).Selected = chk
            End If
            ' 住棟火災2-6の選択確定
            chk = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟2_6_選択), 0))
            If CBool(_backupValues(CInt(ColKeys.住棟2_6_選択), 0)) <> chk Then
                _targetDoc.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_6).Selected = chk
            End If

            ' Row 0 holds no ModifyRoom, and rows whose Tag is not one are skipped, so only unit
            ' rows are written. The row-0 building flags are applied to every room in turn.
            For i As Integer = 1 To .MaxRows - 1
                If TypeOf .Rows(i).Tag Is Belsara.DocumentObjects.ModifyRoom Then
                    Dim mr As Belsara.DocumentObjects.ModifyRoom = DirectCast(.Rows(i).Tag, Belsara.DocumentObjects.ModifyRoom)
                    Dim chk2 As Boolean = False
                    ' 住戸番号が先で異なっている場合、状態を変更する
                    If .Item(CInt(ColKeys.住戸番号_変更前), i).Text <> .Item(CInt(ColKeys.住戸番号_変更後), i).Text Then
                        If mr.PreviousRoom IsNot Nothing And mr.CurrentRoom IsNot Nothing And mr.Status = Belsara.DocumentObjects.ModifyRoomStatusKeys.通常 Then
                            mr.Status = Belsara.DocumentObjects.ModifyRoomStatusKeys.住戸番号変更
                        End If
                    End If

                    ' 交付番号記録
                    Dim du As String = .Item(CInt(ColKeys.交付番号), i).Text
                    ' The delivery number is split five characters from the end. For example,
                    ' "AB12345" gives High "AB" and Low "12345". A value of five characters or
                    ' fewer leaves both fields unchanged.
                    If du.Length > 5 Then
                        mr.DeliveryNumber_Low = du.Substring(du.Length - 5)
                        mr.DeliveryNumber_High = du.Substring(0, du.Length - 5)
                    End If

                    ' The structure values removed below come from the reinforced-concrete
                    ' structure document held in di.
                    Dim di As Belsara.DocumentObjects.DocumentBuildingStructure = _targetDoc.BuildingStructureReinforceConcrete
                    ' f1 becomes True when any row-0 structure cell is checked: the consolidated
                    ' column 4, or one of the 変更 cells 7, 9, 11, 13 and 15. When f1 is True, the
                    ' 住棟_構造 page is added to this room if it is missing.
                    Dim f1 As Boolean = False

                    ' 構造変更の選択に合わせて記録
                    If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟構造_変更), 0)) Then
                        f1 = True
                    End If
                    If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟1_13_変更), 0)) Then
                        If f1 = False Then
                            f1 = True
                        End If
                    End If
                    If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟1_2_変更), 0)) Then
                        If f1 = False Then
                            f1 = True
                        End If
                    End If

                    ' An item's stored values are removed only when its 選択 cell was checked in the
                    ' snapshot and is now unchecked; the room's selection for that item is cleared
                    ' at the same time. Checking a previously unselected item changes only the
                    ' document-level selection written at the top of this method.
                    chk2 = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟1_2_選択), 0))
                    ' 構造1-2
                    If chk2 = False Then
                        If chk2 <> CBool(_backupValues(CInt(ColKeys.住棟1_2_選択), 0)) Then
                            di.BaseRemoveValue(210)
                            di.BaseRemoveValue(250)
                            di.BaseRemoveValue(251)
                            di.BaseRemoveValue(252)
                            di.BaseRemoveValue(253)
                            di.BaseRemoveValue(254)
                            If mr.CurrentRoom IsNot Nothing Then
                                mr.CurrentRoom.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.構造1_2).Selected = False
                            End If
                        End If
                    End If

                    If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟1_4_変更), 0)) Then
                        If f1 = False Then
                            f1 = True
                        End If
                    End If
                    chk2 = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟1_4_選択), 0))
                    ' 構造1-4
                    If chk2 = False Then
                        If chk2 <> CBool(_backupValues(CInt(ColKeys.住棟1_4_選択), 0)) Then
                            ' Unselecting 1-4 follows the same rule. Its values are removed from
                            ' di, which lists different entries for each item, and the current
                            ' room's 1-4 selection is cleared. The same happens for 1-5 below.
                            di.BaseRemoveValue(220)
                            di.BaseRemoveValue(260)
                            di.BaseRemoveValue(261)
                            di.BaseRemoveValue(262)
                            di.BaseRemoveValue(263)
                            di.BaseRemoveValue(264)
                            di.BaseRemoveValue(110)
                            di.BaseRemoveValue(130)
                            di.BaseRemoveValue(131)
                            If mr.CurrentRoom IsNot Nothing Then
                                mr.CurrentRoom.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.構造1_4).Selected = False
                            End If
                        End If
                    End If

                    If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟1_5_変更), 0)) Then
                        If f1 = False Then
                            f1 = True
                        End If
                    End If
                    chk2 = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟1_5_選択), 0))
                    ' 構造1-5
                    If chk2 = False Then
                        If chk2 <> CBool(_backupValues(CInt(ColKeys.住棟1_5_選択), 0)) Then
                            di.BaseRemoveValue(230)
                            di.BaseRemoveValue(270)
                            di.BaseRemoveValue(271)
                            di.BaseRemoveValue(272)
                            di.BaseRemoveValue(273)
                            di.BaseRemoveValue(274)
                            di.BaseRemoveValue(120)
                            di.BaseRemoveValue(140)
                            di.BaseRemoveValue(141)
                            If mr.CurrentRoom IsNot Nothing Then
                                mr.CurrentRoom.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.構造1_5).Selected = False
                            End If
                        End If
                    End If

                    If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟1_67_変更), 0)) Then
                        If f1 = False Then
                            f1 = True
                        End If
                    End If
                    ' 構造変更記録
                    If f1 Then
                        If mr.ModifyItems.Contains(WorkPageKeys.住棟_構造) = False Then
                            mr.ModifyItems.Add(WorkPageKeys.住棟_構造)
                        End If
                    End If

                    ' f2 works like f1 for fire. The consolidated column 5, or the 2-5 or 2-6 変更
                    ' cells, add the 住棟_火災_耐火等級 page.
                    Dim f2 As Boolean = False

                    ' 住棟火災変更の選択に合わせて記録
                    If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟火災_変更), 0)) Then
                        f2 = True
                    End If
                    If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟2_5_変更), 0)) Then
                        If f2 = False Then
                            f2 = True
                        End If
                    End If

                    ' 住棟火災2-5
                    chk2 = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟2_5_選択), 0))
                    ' Unselecting 2-5 removes its values from the building fire document and
                    ' clears the current room's 2-5 selection. It uses the same snapshot rule as
                    ' the structure items.
                    If chk2 = False Then
                        If chk2 <> CBool(_backupValues(CInt(ColKeys.住棟2_5_選択), 0)) Then
                            _targetDoc.BuildingFire.BaseRemoveValue(100)
                            _targetDoc.BuildingFire.BaseRemoveValue(121)
                            _targetDoc.BuildingFire.BaseRemoveValue(120)
                            _targetDoc.BuildingFire.BaseRemoveValue(122)
                            _targetDoc.BuildingFire.BaseRemoveValue(110)
                            If mr.CurrentRoom IsNot Nothing Then
                                mr.CurrentRoom.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_5).Selected = False
                            End If
                        End If
                    End If

                    If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟2_6_変更), 0)) Then
                        If f2 = False Then
                            f2 = True
                        End If
                    End If

                    ' 住棟火災2-6
                    chk2 = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟2_6_選択), 0))
                    If chk2 = False Then
                        If chk2 <> CBool(_backupValues(CInt(ColKeys.住棟2_6_選択), 0)) Then
                            ' Unselecting 2-6 follows the same rule, with its own list of values
                            ' to remove from the building fire document.
                            _targetDoc.BuildingFire.BaseRemoveValue(240)
                            _targetDoc.BuildingFire.BaseRemoveValue(252)
                            _targetDoc.BuildingFire.BaseRemoveValue(251)
                            _targetDoc.BuildingFire.BaseRemoveValue(250)
                            _targetDoc.BuildingFire.BaseRemoveValue(253)
                            _targetDoc.BuildingFire.BaseRemoveValue(200)
                            _targetDoc.BuildingFire.BaseRemoveValue(260)
                            _targetDoc.BuildingFire.BaseRemoveValue(272)
                            _targetDoc.BuildingFire.BaseRemoveValue(271)
                            _targetDoc.BuildingFire.BaseRemoveValue(270)
                            _targetDoc.BuildingFire.BaseRemoveValue(273)
                            _targetDoc.BuildingFire.BaseRemoveValue(210)
                            _targetDoc.BuildingFire.BaseRemoveValue(221)
                            _targetDoc.BuildingFire.BaseRemoveValue(220)
                            _targetDoc.BuildingFire.BaseRemoveValue(222)
                            _targetDoc.BuildingFire.BaseRemoveValue(230)
                            If mr.CurrentRoom IsNot Nothing Then
                                mr.CurrentRoom.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_6).Selected = False
                            End If
                        End If
                    End If

                    If f2 Then
                        If mr.ModifyItems.Contains(WorkPageKeys.住棟_火災_耐火等級) = False Then
                            mr.ModifyItems.Add(WorkPageKeys.住棟_火災_耐火等級)
                        End If
                    End If

                    ' 3-1, 4-2 and 4-3 each add their building page when their row-0 変更 cell is
                    ' checked. Unchecking never removes a page.
                    If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟劣化_変更), 0)) Then
                        ' 劣化の軽減
                        If mr.ModifyItems.Contains(WorkPageKeys.住棟_劣化の軽減) = False Then
                            mr.ModifyItems.Add(WorkPageKeys.住棟_劣化の軽減)
                        End If
                    End If

                    If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟維持_変更), 0)) Then
                        ' 維持管理
                        If mr.ModifyItems.Contains(WorkPageKeys.住棟_維持管理) = False Then
                            mr.ModifyItems.Add(WorkPageKeys.住棟_維持管理)
                        End If
                    End If

                    If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.住棟更新_変更), 0)) Then
                        ' 更新対策
                        If mr.ModifyItems.Contains(WorkPageKeys.住棟_更新対策) = False Then
                            mr.ModifyItems.Add(WorkPageKeys.住棟_更新対策)
                        End If
                    End If

                    'チェックが入っていて、前のデータと変わっていたら追加
                    For j As Integer = CInt(ColKeys.住戸2_1_変更) To CInt(ColKeys.住戸10_1_変更) Step 2
                        ' For each unit pair, a checked 変更 cell whose page is not yet recorded
                        ' first removes the room from that page's groups through ResetGroup, then
                        ' records the page. Rooms whose page was recorded earlier keep their group
                        ' assignments.
                        Dim wp As WorkPageKeys = GetWorkPageKeyFromColumnKey(CType(j, ColKeys))

                        If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(j, i)) Then
                            If mr.ModifyItems.Contains(wp) = False Then
                                ' ルームグループの対象住戸をリセット
                                ResetGroup(mr.CurrentRoom, wp)
                                '追加
                                mr.ModifyItems.Add(wp)
                            End If
                        End If
                        ' A 選択 cell that differs from the snapshot updates the current room's
                        ' selection. Unchecking one also removes the room from that page's groups.
                        ' Both cells of a pair map to the same evaluation item, so the 変更 index j
                        ' is enough to find the key.
                        Dim curr As Boolean = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(j - 1, i))

                        If curr <> CBool(_backupValues(j - 1, i)) Then
                            Dim key As Belsara.FixedDataObjects.EvaluationItemTypeKeys = GetEvaluationItemTypeKeysFromColkey(CType(j, ColKeys))
                            mr.CurrentRoom.EvaluationItemSelectedStates(key).Selected = curr
                            If curr = False Then
                                ' 外した場合は、対象住戸についての情報を削除
                                ResetGroup(mr.CurrentRoom, wp)
                            End If
                        End If
                    Next

                    ' When 長期_変更 is checked, all eight long-term pages are added to the room if
                    ' they are missing.
                    If _canLongTerm Then
                        If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.長期_変更), i)) Then
                            ' 長期の変更にチェックが入っていたら
                            ' 長期に関するすべての項目を入れる
                            If mr.ModifyItems.Contains(WorkPageKeys.長期_構造躯体等劣化) = False Then
                                mr.ModifyItems.Add(WorkPageKeys.長期_構造躯体等劣化)
                            End If
                            If mr.ModifyItems.Contains(WorkPageKeys.長期_耐震性) = False Then
                                mr.ModifyItems.Add(WorkPageKeys.長期_耐震性)
                            End If
                            If mr.ModifyItems.Contains(WorkPageKeys.長期_可変性) = False Then
                                mr.ModifyItems.Add(WorkPageKeys.長期_可変性)
                            End If
                            If mr.ModifyItems.Contains(WorkPageKeys.長期_維持管理) = False Then
                                mr.ModifyItems.Add(WorkPageKeys.長期_維持管理)
                            End If
                            If mr.ModifyItems.Contains(WorkPageKeys.長期_高齢者) = False Then
                                mr.ModifyItems.Add(WorkPageKeys.長期_高齢者)
                            End If
                            If mr.ModifyItems.Contains(WorkPageKeys.長期_省エネ) = False Then
                                mr.ModifyItems.Add(WorkPageKeys.長期_省エネ)
                            End If

                            If mr.ModifyItems.Contains(WorkPageKeys.長期_認定申請書) = False Then
                                mr.ModifyItems.Add(WorkPageKeys.長期_認定申請書)
                            End If
                            If mr.ModifyItems.Contains(WorkPageKeys.長期_設計内容説明書行政用) = False Then
                                mr.ModifyItems.Add(WorkPageKeys.長期_設計内容説明書行政用)
                            End If
                        End If

                        ' The 要否 cell is cast to LongTermValues and compared as a number with the
                        ' snapshot. For example, 0 against a stored 1.0 means the room changed
                        ' from 否 to 要, so its 長期要否 state becomes True.
                        Dim longTerm As LongTermValues = CType(.Item(CInt(ColKeys.長期_要否), i).Value, LongTermValues)
                        If CInt(longTerm) <> CDbl(_backupValues(CInt(ColKeys.長期_要否), i)) Then
                            ' 長期の要否が切り替わった場合、回答を切り替える
                            mr.CurrentRoom.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.長期要否).Selected = longTerm = LongTermValues.要

                            ' A switch to 否 also passes four long-term pages to ResetGroup for the
                            ' current room.
                            If longTerm = LongTermValues.否 Then
                                ' 長期の要否が否になるならば、それに伴い長期各項目をリセットする
                                ResetGroup(mr.CurrentRoom, WorkPageKeys.長期_可変性)
                                ResetGroup(mr.CurrentRoom, WorkPageKeys.長期_維持管理)
                                ResetGroup(mr.CurrentRoom, WorkPageKeys.長期_高齢者)
                                ResetGroup(mr.CurrentRoom, WorkPageKeys.長期_省エネ)
                            End If
                        End If

                        ' 不適 is written to the current room only when it differs from the
                        ' snapshot.
                        Dim curr2 As Boolean = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.長期_不適), i))
                        If curr2 <> CBool(_backupValues(CInt(ColKeys.長期_不適), i)) Then
                            mr.CurrentRoom.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.長期不適).Selected = curr2
                        End If
                    End If

                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Maps a work page to the 変更 column that shows it, and returns none for pages that have no
    ''' column, such as the long-term pages. Building structure and fire pages map to the first 変更
    ''' column of their group. LoadData, the only caller, skips the building pages before calling.
    ''' </summary>
    Private Function GetColumnKeyFromWorkPageKey(ByVal key As WorkPageKeys) As ColKeys
        Dim ck As ColKeys = ColKeys.none

        Select Case key
            Case WorkPageKeys.住棟_構造
                ck = ColKeys.住棟1_13_変更
            Case WorkPageKeys.住棟_火災_耐火等級
                ck = ColKeys.住棟2_5_変更
            Case WorkPageKeys.住棟_劣化の軽減
                ck = ColKeys.住棟劣化_変更
            Case WorkPageKeys.住棟_維持管理
                ck = ColKeys.住棟維持_変更
            Case WorkPageKeys.住棟_更新対策
                ck = ColKeys.住棟更新_変更
            Case WorkPageKeys.住戸_火災_感知警報_自住戸
                ck = ColKeys.住戸2_1_変更
            Case WorkPageKeys.住戸_火災_感知警報_他住戸
                ck = ColKeys.住戸2_2_変更
            Case WorkPageKeys.住戸_火災_排煙形式
                ck = ColKeys.住戸2_3排煙_変更
            Case WorkPageKeys.住戸_火災_平面形状
                ck = ColKeys.住戸2_3平面_変更
            Case WorkPageKeys.住戸_火災_脱出対策
                ck = ColKeys.住戸2_4_変更
            Case WorkPageKeys.住戸_火災_耐火等級
                ck = ColKeys.住戸2_7_変更
            Case WorkPageKeys.住戸_維持管理
                ck = ColKeys.住戸4_1_変更
            Case WorkPageKeys.住戸_更新対策
                ck = ColKeys.住戸4_4_変更
            Case WorkPageKeys.住戸_温熱環境_断熱性能
                ck = ColKeys.住戸5_1_変更
            Case WorkPageKeys.住戸_温熱環境_一次エネ
                ck = ColKeys.住戸5_2_変更
            Case WorkPageKeys.住戸_空気_ホルムアルデヒド
                ck = ColKeys.住戸6_1_変更
            Case WorkPageKeys.住戸_空気_換気
                ck = ColKeys.住戸6_2_変更
            Case WorkPageKeys.住戸_光視環境
                ck = ColKeys.住戸7_1_変更
            Case WorkPageKeys.住戸_高齢者_専用
                ck = ColKeys.住戸9_1_変更
            Case WorkPageKeys.住戸_高齢者_共用
                ck = ColKeys.住戸9_2_変更
            Case WorkPageKeys.住戸_防犯
                ck = ColKeys.住戸10_1_変更
            Case WorkPageKeys.住戸_音_重量床
                ck = ColKeys.住戸8_1_変更
            Case WorkPageKeys.住戸_音_軽量床
                ck = ColKeys.住戸8_2_変更
            Case WorkPageKeys.住戸_音_界壁
                ck = ColKeys.住戸8_3_変更
            Case WorkPageKeys.住戸_音_外壁開口部
                ck = ColKeys.住戸8_4_変更
        End Select

        Return ck
    End Function

    ''' <summary>
    ''' Maps either column of a unit pair to its evaluation item. Both 2-3 pairs share 火災2_3, and
    ''' the three long-term columns share 長期要否. Building and identity columns return None, which
    ''' LoadData skips.
    ''' </summary>
    Private Function GetEvaluationItemTypeKeysFromColkey(colKey As ColKeys) As Belsara.FixedDataObjects.EvaluationItemTypeKeys
        Dim it As Belsara.FixedDataObjects.EvaluationItemTypeKeys = Belsara.FixedDataObjects.EvaluationItemTypeKeys.None

        Select Case colKey
            Case ColKeys.住戸2_1_選択, ColKeys.住戸2_1_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_1
            Case ColKeys.住戸2_2_選択, ColKeys.住戸2_2_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_2
            Case ColKeys.住戸2_3排煙_選択, ColKeys.住戸2_3排煙_変更, ColKeys.住戸2_3平面_選択, ColKeys.住戸2_3平面_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_3
            Case ColKeys.住戸2_4_選択, ColKeys.住戸2_4_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_4
            Case ColKeys.住戸2_7_選択, ColKeys.住戸2_7_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_7
            Case ColKeys.住戸4_1_選択, ColKeys.住戸4_1_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.維持4_1
            Case ColKeys.住戸4_4_選択, ColKeys.住戸4_4_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.維持4_4
            Case ColKeys.住戸5_1_選択, ColKeys.住戸5_1_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1
            Case ColKeys.住戸5_2_選択, ColKeys.住戸5_2_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2
            Case ColKeys.住戸6_1_選択, ColKeys.住戸6_1_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.空気6_1
            Case ColKeys.住戸6_2_選択, ColKeys.住戸6_2_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.空気6_2
            Case ColKeys.住戸7_1_選択, ColKeys.住戸7_1_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.光視7_1
            Case ColKeys.住戸8_1_選択, ColKeys.住戸8_1_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.音8_1
            Case ColKeys.住戸8_2_選択, ColKeys.住戸8_2_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.音8_2
            Case ColKeys.住戸8_3_選択, ColKeys.住戸8_3_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.音8_3
            Case ColKeys.住戸8_4_選択, ColKeys.住戸8_4_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.音8_4
            Case ColKeys.住戸9_1_選択, ColKeys.住戸9_1_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.高齢9_1
            Case ColKeys.住戸9_2_選択, ColKeys.住戸9_2_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.高齢9_2
            Case ColKeys.住戸10_1_選択, ColKeys.住戸10_1_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.防犯10_1
            Case ColKeys.長期_要否, ColKeys.長期_不適, ColKeys.長期_変更
                it = Belsara.FixedDataObjects.EvaluationItemTypeKeys.長期要否
        End Select

        Return it
    End Function

    ''' <summary>
    ''' Maps a 変更 column to its work page; 選択 columns and unmapped keys return None. Every structure
    ''' 変更 column gives 住棟_構造 and both fire columns give 住棟_火災_耐火等級. 長期_変更 gives 長期_構造躯体等劣化, the
    ''' page LoadData tests for a recorded long-term change.
    ''' </summary>
    Private Function GetWorkPageKeyFromColumnKey(ByVal key As ColKeys) As WorkPageKeys
        Dim wp As WorkPageKeys = WorkPageKeys.None

        Select Case key
            Case ColKeys.住棟1_13_変更, ColKeys.住棟1_2_変更, ColKeys.住棟1_4_変更, ColKeys.住棟1_5_変更, ColKeys.住棟1_67_変更
                wp = WorkPageKeys.住棟_構造
            Case ColKeys.住棟2_5_変更, ColKeys.住棟2_6_変更
                wp = WorkPageKeys.住棟_火災_耐火等級
            Case ColKeys.住棟維持_変更
                wp = WorkPageKeys.住棟_維持管理
            Case ColKeys.住棟更新_変更
                wp = WorkPageKeys.住棟_更新対策
            Case ColKeys.住棟劣化_変更
                wp = WorkPageKeys.住棟_劣化の軽減
            Case ColKeys.住戸2_1_変更
                wp = WorkPageKeys.住戸_火災_感知警報_自住戸
            Case ColKeys.住戸2_2_変更
                wp = WorkPageKeys.住戸_火災_感知警報_他住戸
            Case ColKeys.住戸2_3排煙_変更
                wp = WorkPageKeys.住戸_火災_排煙形式
            Case ColKeys.住戸2_3平面_変更
                wp = WorkPageKeys.住戸_火災_平面形状
            Case ColKeys.住戸2_4_変更
                wp = WorkPageKeys.住戸_火災_脱出対策
            Case ColKeys.住戸2_7_変更
                wp = WorkPageKeys.住戸_火災_耐火等級
            Case ColKeys.住戸4_1_変更
                wp = WorkPageKeys.住戸_維持管理
            Case ColKeys.住戸4_4_変更
                wp = WorkPageKeys.住戸_更新対策
            Case ColKeys.住戸5_1_変更
                wp = WorkPageKeys.住戸_温熱環境_断熱性能
            Case ColKeys.住戸5_2_変更
                wp = WorkPageKeys.住戸_温熱環境_一次エネ
            Case ColKeys.住戸6_1_変更
                wp = WorkPageKeys.住戸_空気_ホルムアルデヒド
            Case ColKeys.住戸6_2_変更
                wp = WorkPageKeys.住戸_空気_換気
            Case ColKeys.住戸7_1_変更
                wp = WorkPageKeys.住戸_光視環境
            Case ColKeys.住戸9_1_変更
                wp = WorkPageKeys.住戸_高齢者_専用
            Case ColKeys.住戸9_2_変更
                wp = WorkPageKeys.住戸_高齢者_共用
            Case ColKeys.住戸10_1_変更
                wp = WorkPageKeys.住戸_防犯
            Case ColKeys.住戸8_1_変更
                wp = WorkPageKeys.住戸_音_重量床
            Case ColKeys.住戸8_2_変更
                wp = WorkPageKeys.住戸_音_軽量床
            Case ColKeys.住戸8_3_変更
                wp = WorkPageKeys.住戸_音_界壁
            Case ColKeys.住戸8_4_変更
                wp = WorkPageKeys.住戸_音_外壁開口部
            Case ColKeys.長期_変更
                wp = WorkPageKeys.長期_構造躯体等劣化
        End Select

        Return wp
    End Function

    '----------------------------------------
    ' シートのバナー表示制御
    '----------------------------------------
    Private Sub infoSheetEnableControl()
        ' For an evaluated project, every info cell is disabled except the message cell at column
        ' 5, row 1, which is enabled again to show its text. Otherwise columns 1 to 4 of row 0 are
        ' enabled only in editable mode, and the message cell gives the reason shown when they are
        ' off.
        With _infoSheet

            _saveRedraw = .Redraw
            .Redraw = False

            If Root.ActiveDocument.Properties.Evaluated = True Then ' 評価済物件の場合は全てロック
                .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(0, 0, .MaxColumns - 1, .MaxRows - 1), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
                .Item(5, 1).Value = "評価済物件では編集できません"
                .Item(5, 1).Enabled = True
            Else
                .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(1, 0, 4, 0), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, _modifyEvalItem)
                .Item(5, 1).Value = "表示項目未選択のため編集できません"
            End If

            .Redraw = _saveRedraw
        End With
    End Sub


    ''' <summary>
    ''' 指定部屋グループの、指定ページのすべてのデータをリセットする
    ''' </summary>
    ''' <param name="room">指定部屋</param>
    ''' <param name="key">指定ページキー</param>
    Private Sub ResetGroup(ByVal room As DiagramRoom, ByVal key As WorkPageKeys)
        ' Removes the room from every group of the unit document that belongs to the page. A
        ' Nothing room does nothing. A page not listed below, such as a building or long-term
        ' page, leaves groupBase as Nothing and also changes nothing.
        If room IsNot Nothing Then

            Dim groupBase As Belsara.DocumentObjects.GroupDocumentBase = Nothing

            Select Case key
                Case WorkPageKeys.住戸_火災_感知警報_自住戸
                    groupBase = _targetDoc.UnitFireSensorAlarm
                Case WorkPageKeys.住戸_火災_感知警報_他住戸
                    groupBase = _targetDoc.UnitFireSensorAlarmOther
                Case WorkPageKeys.住戸_火災_排煙形式
                    groupBase = _targetDoc.UnitFireSafetySmoke
                Case WorkPageKeys.住戸_火災_平面形状
                    groupBase = _targetDoc.UnitFireSafetyShape
                Case WorkPageKeys.住戸_火災_脱出対策
                    groupBase = _targetDoc.UnitFireEscape
                Case WorkPageKeys.住戸_火災_耐火等級
                    groupBase = _targetDoc.UnitFireRank
                Case WorkPageKeys.住戸_維持管理
                    groupBase = _targetDoc.UnitMaintenance
                Case WorkPageKeys.住戸_更新対策
                    groupBase = _targetDoc.UnitRenewal
                Case WorkPageKeys.住戸_温熱環境_断熱性能
                    groupBase = _targetDoc.UnitThermalInsulation
                Case WorkPageKeys.住戸_温熱環境_一次エネ
                    groupBase = _targetDoc.UnitThermalPrimaryEnergy
                Case WorkPageKeys.住戸_空気_ホルムアルデヒド
                    groupBase = _targetDoc.UnitAirFormaldehyde
                Case WorkPageKeys.住戸_空気_換気
                    groupBase = _targetDoc.UnitAirVentilation
                Case WorkPageKeys.住戸_光視環境
                    groupBase = _targetDoc.UnitLightEnvironment
                Case WorkPageKeys.住戸_高齢者_専用
                    groupBase = _targetDoc.UnitOldPersonExclusive
                Case WorkPageKeys.住戸_高齢者_共用
                    groupBase = _targetDoc.UnitOldPersonCommon
                Case WorkPageKeys.住戸_防犯
                    groupBase = _targetDoc.UnitSecurity
                Case WorkPageKeys.住戸_音_重量床
                    groupBase = _targetDoc.UnitSoundHeavyFloor
                Case WorkPageKeys.住戸_音_軽量床
                    groupBase = _targetDoc.UnitSoundLightFloor
                Case WorkPageKeys.住戸_音_界壁
                    groupBase = _targetDoc.UnitSoundWall
                Case WorkPageKeys.住戸_音_外壁開口部
                    groupBase = _targetDoc.UnitSoundOpening
            End Select

            If groupBase IsNot Nothing Then
                ' The renewal document keeps its unit assignments as comma-separated key strings,
                ' one per design entry, for entries 0 to 設計内容数 - 1. Each string is rebuilt without
                ' the room's Key; for example, "3,7,12" with Key 7 becomes "3,12".
                If TypeOf groupBase Is Belsara.DocumentObjects.DocumentUnitRenewal Then
                    Dim renewal As Belsara.DocumentObjects.DocumentUnitRenewal = DirectCast(groupBase, Belsara.DocumentObjects.DocumentUnitRenewal)
                    With renewal
                        Dim gcount As Integer = .GetIntValue(Belsara.DocumentObjects.DocumentUnitRenewalKeys.設計内容数)

                        For i As Integer = 0 To gcount - 1
                            Dim unitValue = .GetValue(.GetDataKey(i, Belsara.DocumentObjects.DocumentUnitRenewalKeys.住戸Key, 0))
                            Dim values As String() = unitValue.Split(",")
                            Dim canaddComma As String = ""
                            For k As Integer = 0 To values.Count - 1
                                Dim unitkeyValue As Integer = 0
                                ' Only tokens that parse as integers are copied back, so any
                                ' non-numeric token also disappears from the rebuilt string.
                                If Integer.TryParse(values(k), unitkeyValue) Then
                                    Dim UnitKeyFound = False
                                    If unitkeyValue = room.Key Then
                                        UnitKeyFound = True
                                    End If
                                    If UnitKeyFound = False Then
                                        If canaddComma.Length > 0 Then
                                            canaddComma += ","
                                        End If
                                        canaddComma += unitkeyValue.ToString
                                    End If
                                End If
                            Next
                            .SetValue(.GetDataKey(i, Belsara.DocumentObjects.DocumentUnitRenewalKeys.住戸Key, 0), canaddComma)
                        Next
                    End With
                Else
                    ' The other unit documents hold Group objects whose UnitList contains the room
                    ' itself, so the room is removed from each group that lists it.
                    For Each grp As Belsara.DocumentObjects.Group In groupBase.Groups
                        If grp.UnitList.Contains(room) = True Then
                            grp.UnitList.Remove(room)
                        End If
                    Next grp
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns False at the first live unit row where neither the 5-1 nor the 5-2 選択 cell is
    ''' checked. Deleted rooms and rows without a ModifyRoom are skipped. If no row fails, including
    ''' when there are no rows at all, it returns True.
    ''' </summary>
    Private Function ThermalEvaluationCheck() As Boolean
        With _mainSheet
            For r As Integer = 1 To .MaxRows - 1
                If Not .Rows(r).Tag Is Nothing Then
                    If TypeOf (.Rows(r).Tag) Is Belsara.DocumentObjects.ModifyRoom Then
                        Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = CType(.Rows(r).Tag, Belsara.DocumentObjects.ModifyRoom)
                        If (modifyRoom.Status <> Belsara.DocumentObjects.ModifyRoomStatusKeys.結合による削除 AndAlso _
                         modifyRoom.Status <> Belsara.DocumentObjects.ModifyRoomStatusKeys.分割による削除 AndAlso _
                         modifyRoom.Status <> Belsara.DocumentObjects.ModifyRoomStatusKeys.削除) Then
                            ' 結合による削除、分割による削除、削除（通常）以外の場合のみチェック
                            If CBool(.Item(CInt(ColKeys.住戸5_1_選択), r).Value) = False _
                                AndAlso CBool(.Item(CInt(ColKeys.住戸5_2_選択), r).Value) = False Then
                                ' 未選択があった場合
                                Return False
                            End If
                        End If
                    End If
                End If
            Next
        End With
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the headers and column visibility for the new mode without reloading data, so
    ''' checked cells and the snapshot survive the toggle. Redraw is set to True at the end because
    ''' the nested methods stored the False set here.
    ''' </summary>
    Private Sub _modifyEvaluationContaintsCheckBox_CheckedChanged(sender As Object, e As System.EventArgs) Handles _modifyEvaluationContaintsCheckBox.CheckedChanged
        _mainSheet.Redraw = False

        SetSheetColumnHeaders()
        SetMainSheetDisplay()
        Me.ActiveControl = _mainSheet

        _mainSheet.Redraw = True

        ' The info sheet appears only in editable mode, and the guidance text changes to match.
        _infoSheet.Visible = _modifyEvaluationContaintsCheckBox.Checked
        If _modifyEvaluationContaintsCheckBox.Checked = True Then
            _messageLabel.Text = "性能表示項目の追加・削除および設計内容を変更する項目を選択してください。"
        Else
            _messageLabel.Text = "設計内容を変更する表示事項を選択してください。"
        End If
    End Sub

    ''' <summary>
    ''' Runs the checks in order: first the thermal rule, then, while rooms are not yet decided, a
    ''' confirmation. Either check can end the click without saving. Only after both pass does
    ''' SaveData run and the dialog close with OK.
    ''' </summary>
    Private Sub _okButton_Click(sender As Object, e As System.EventArgs) Handles _okButton.Click
        'OKのアクション

        If ThermalEvaluationCheck() = False Then
            Dim warning As String = "温熱環境5-1／5-2は、いずれか又は双方を必ず選択してください。"
            Windows.Forms.MessageBox.Show(warning, "必須項目が未選択です", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The warning is shown only while RoomDecided is False. Its last lines differ by project
        ' mode and explain how to redo the work after confirming.
        If Root.ActiveDocument.Properties.RoomDecided = False Then
            Dim message As String = ""
            If Root.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.建設 Or
                Root.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更建設 Then
                message = "変更する表示事項を確定すると、" & vbCrLf &
                    "選択した表示事項に該当する住戸の割り当ては全てクリアされます。"
                message &= vbCrLf & "よろしいですか?"
                message &= vbCrLf & vbCrLf & "※確定後にやり直す場合、再度「評価書データの作成処理」を行ってください。"
            Else
                message = "変更する表示事項を確定すると、" & vbCrLf &
                    "選択した表示事項に該当する住戸の割り当ては全てクリアされます。"
                message &= vbCrLf & "よろしいですか?"
                message &= vbCrLf & vbCrLf & "※確定後にやり直す場合、以前の評価済み物件ファイルから" & vbCrLf &
                    "再度変更設計を開始してください。"
            End If

            ' Button2 makes No the default answer, so anything other than an explicit Yes leaves
            ' the dialog open with nothing saved.
            If Windows.Forms.MessageBox.Show(message, Application.ProductName,
                                MessageBoxButtons.YesNo,
                                MessageBoxIcon.Warning,
                                MessageBoxDefaultButton.Button2) <>
                            Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If


        End If

        ' SaveData is the only method here that writes to the document, and it runs only on this
        ' path.
        SaveData()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without calling SaveData. The click handlers change only sheet cells, so cancelling
    ''' leaves no document changes from this dialog.
    ''' </summary>
    Private Sub _cancelButton_Click(sender As Object, e As System.EventArgs) Handles _cancelButton.Click
        'キャンセルのアクション
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores the bounds that the constructor's GetFormSize and SetFormPosInScreen use next time.
    ''' </summary>
    Private Sub SelectDisplayItemDialog_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' ウィンドウの位置とサイズを記憶
        Me.Root.AppConfig.SetFormBounds(Me)
    End Sub

    Private Sub SelectDisplayItemDialog_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        _mainSheet.GrayAreaColor = SystemColors.AppWorkspace
    End Sub

    ''' <summary>
    ''' The bulk check menu appears only for a right click while the active cell is in a unit row
    ''' and in columns 26 to 68. It also requires the first selected block to cover more than one
    ''' cell.
    ''' </summary>
    Private Sub _mainSheet_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _mainSheet.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If (_mainSheet.ActivePosition.Row > 0) AndAlso (_mainSheet.ActivePosition.Column >= CInt(ColKeys.住戸2_1_選択)) Then
                If (_mainSheet.ActivePosition.Column <= CInt(ColKeys.max)) Then
                    Dim blks As GrapeCity.Win.ElTabelleSheet.Range() = _mainSheet.GetBlocks(0)

                    If blks(0).TopRow <> blks(0).BottomRow Or blks(0).LeftColumn <> blks(0).RightColumn Then
                        _rightClickContextMenuStrip.Show(_mainSheet, e.Location)
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by both menu items. It processes only a multi-cell block, and CellNotify is
    ''' suppressed through _eventCancel while cells are written, so none of the writes here trigger
    ''' the click logic.
    ''' </summary>
    Private Sub OnCheckToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles _setCheckToolStripMenuItem.Click, _resetCheckToolStripMenuItem.Click

        With _mainSheet
            Dim blks As GrapeCity.Win.ElTabelleSheet.Range() = _mainSheet.GetBlocks(0)

            If (blks(0).TopRow <> blks(0).BottomRow) Or (blks(0).LeftColumn <> blks(0).RightColumn) Then

                _saveRedraw = .Redraw
                .Redraw = False

                Dim setValueStatus As Boolean

                _eventCancel = True

                ' Set when the set item was clicked and cleared when the reset item was clicked;
                ' every branch below writes this value.
                setValueStatus = (sender Is _setCheckToolStripMenuItem)

                Dim lc As Integer = blks(0).LeftColumn

                ' The left column is clamped to 26, so the identity and building columns are never
                ' changed by the menu even when the selection starts further left.
                If lc < CInt(ColKeys.住戸2_1_選択) Then
                    'ヘッダー部のドラッグらしい
                    lc = CInt(ColKeys.住戸2_1_選択)
                End If

                ' A block that starts at row 0 acts on whole columns through their summary cells.
                ' Any other block is handled row by row.
                If blks(0).TopRow = 0 Then '1行目から選択している場合

                    For columnIndex As Integer = lc To blks(0).RightColumn
                        If _modifyEvalItem Then
                            ' In editable mode, an even offset from column 26 marks a 選択 column;
                            ' for example, 30 - 26 = 4. Such a column changes only when its
                            ' summary cell is enabled and unlocked. Every valid room's enabled,
                            ' unlocked cell in it then takes the same value.
                            If ((columnIndex - ColKeys.住戸2_1_選択) Mod 2) = 0 AndAlso columnIndex <> ColKeys.max Then
                                '選択列はそれを調査すればよい
                                If .Item(columnIndex, 0).Enabled Then
                                    If .Item(columnIndex, 0).Lock = False Then ''ロックされていないセルであれば
                                        .Item(columnIndex, 0).Value = setValueStatus ''セルにステータスをセット

                                        For rowIndex As Integer = 1 To .MaxRows - 1
                                            If Not _mainSheet.Rows(rowIndex).Tag Is Nothing Then
                                                If TypeOf (_mainSheet.Rows(rowIndex).Tag) Is Belsara.DocumentObjects.ModifyRoom Then
                                                    Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = CType(_mainSheet.Rows(rowIndex).Tag, Belsara.DocumentObjects.ModifyRoom)
                                                    If modifyRoom.IsValid Then
                                                        If .Item(columnIndex, rowIndex).Enabled Then
                                                            If .Item(columnIndex, rowIndex).Lock = False Then ''ロックされていないセルであれば
                                                                .Item(columnIndex, rowIndex).Value = setValueStatus ''セルにステータスをセット
                                                                ' The 変更 partner follows each changed 選択 cell. It is
                                                                ' checked and locked when the new value differs from
                                                                ' the snapshot, editable when the value matches, and
                                                                ' cleared and disabled when the item is unselected.
                                                                If setValueStatus = True Then
                                                                    If CBool(_backupValues(columnIndex, rowIndex)) <> setValueStatus Then
                                                                        'バックアップと変わっていたらフラグオン
                                                                        .Item(columnIndex + 1, rowIndex).Value = True
                                                                        .Item(columnIndex + 1, rowIndex).Enabled = True
                                                                        .Item(columnIndex + 1, rowIndex).Lock = True
                                                                        .Item(columnIndex + 1, rowIndex).BackColor = ZALLALORConstants.LockedCellColor
                                                                    Else
                                                                        .Item(columnIndex + 1, rowIndex).Enabled = True
                                                                        .Item(columnIndex + 1, rowIndex).Lock = False
                                                                        .Item(columnIndex + 1, rowIndex).BackColor = _normalCellColor
                                                                    End If
                                                                Else
                                                                    .Item(columnIndex + 1, rowIndex).Value = False
                                                                    .Item(columnIndex + 1, rowIndex).Enabled = False
                                                                    .Item(columnIndex + 1, rowIndex).Lock = False
                                                                    .Item(columnIndex + 1, rowIndex).BackColor = _normalCellColor
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next

                                        ' Rebuilds the partner's summary. The scan counts disabled
                                        ' and locked cells and stops at the first enabled,
                                        ' unchecked cell. For example, with three rows where two
                                        ' are enabled, locked and checked and one is disabled, 1 +
                                        ' 2 = 3. The summary is then checked but disabled, and
                                        ' stays unlocked because only two rows are locked.
                                        Dim currentGroupChk As Boolean = True
                                        Dim currentGroupNoSetcount As Integer = 0
                                        Dim currentGroupLockedCount As Integer = 0
                                        'それがグループの全てのと等しいか調査
                                        For rowIndex As Integer = 1 To .MaxRows - 1
                                            If .Item(columnIndex + 1, rowIndex).Enabled = True Then
                                                If .Item(columnIndex + 1, rowIndex).Lock Then
                                                    currentGroupLockedCount += 1
                                                End If

                                                If CBool(.Item(columnIndex + 1, rowIndex).Value) = False Then
                                                    currentGroupChk = False
                                                End If
                                            Else
                                                currentGroupNoSetcount += 1

                                            End If
                                            If currentGroupChk = False Then
                                                Exit For
                                            End If
                                        Next
                                        ' If no unit row can take the 変更 mark, the summary is
                                        ' cleared and disabled. Otherwise it is disabled when
                                        ' every row is either disabled or locked.
                                        If currentGroupNoSetcount = .MaxRows - 1 Then
                                            'すべて選択不可能ならば次へ
                                            .Item(columnIndex + 1, 0).Value = False
                                            .Item(columnIndex + 1, 0).Enabled = False
                                        Else
                                            If currentGroupNoSetcount + currentGroupLockedCount = .MaxRows - 1 Then
                                                .Item(columnIndex + 1, 0).Enabled = False
                                            Else
                                                .Item(columnIndex + 1, 0).Enabled = True
                                            End If
                                            .Item(columnIndex + 1, 0).Value = currentGroupChk
                                            If currentGroupChk = True AndAlso currentGroupLockedCount = .MaxRows - 1 Then
                                                .Item(columnIndex + 1, 0).Lock = True
                                                .Item(columnIndex + 1, 0).BackColor = ZALLALORConstants.LockedCellColor
                                            Else
                                                .Item(columnIndex + 1, 0).Lock = False
                                                .Item(columnIndex + 1, 0).BackColor = _normalCellColor

                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                'でないなら住戸毎なので、選択列が範囲に含まれていなければステータスをセット
                                If Not blks(0).Contains(New GrapeCity.Win.ElTabelleSheet.Position(columnIndex - 1, 0)) Then
                                    ' A 変更 column is set here only when its 選択 column is not part
                                    ' of the block. Otherwise that 選択 column has already driven
                                    ' the partner cells above.
                                    .Item(columnIndex, 0).Value = setValueStatus ''セルにステータスをセット
                                    For rowIndex As Integer = 1 To .MaxRows - 1
                                        If Not _mainSheet.Rows(rowIndex).Tag Is Nothing Then
                                            If TypeOf (_mainSheet.Rows(rowIndex).Tag) Is Belsara.DocumentObjects.ModifyRoom Then
                                                Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = CType(_mainSheet.Rows(rowIndex).Tag, Belsara.DocumentObjects.ModifyRoom)
                                                If modifyRoom.IsValid Then
                                                    If .Item(columnIndex, rowIndex).Enabled Then
                                                        If .Item(columnIndex, rowIndex).Lock = False Then ''ロックされていないセルであれば
                                                            .Item(columnIndex, rowIndex).Value = setValueStatus ''セルにステータスをセット
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        Else
                            ' In change-only mode, only the 変更 columns and column 68 are set, both
                            ' the summary cell and each valid room's enabled, unlocked cell.
                            If (columnIndex - ColKeys.住戸2_1_選択) Mod 2 <> 0 OrElse columnIndex = ColKeys.max Then
                                .Item(columnIndex, 0).Value = setValueStatus ''セルにステータスをセット
                                For rowIndex As Integer = 1 To .MaxRows - 1
                                    If Not _mainSheet.Rows(rowIndex).Tag Is Nothing Then
                                        If TypeOf (_mainSheet.Rows(rowIndex).Tag) Is Belsara.DocumentObjects.ModifyRoom Then
                                            Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = CType(_mainSheet.Rows(rowIndex).Tag, Belsara.DocumentObjects.ModifyRoom)
                                            If modifyRoom.IsValid Then
                                                If .Item(columnIndex, rowIndex).Enabled Then
                                                    If .Item(columnIndex, rowIndex).Lock = False Then ''ロックされていないセルであれば
                                                        .Item(columnIndex, rowIndex).Value = setValueStatus ''セルにステータスをセット
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                Else
                    ' Row-by-row path. Within a row, the columns run left to right, so a pair's 選択
                    ' cell is written before its 変更 cell is examined. This lets the 変更 step below
                    ' test the new 選択 value.
                    For rowIndex As Integer = blks(0).TopRow To blks(0).BottomRow
                        For columnIndex As Integer = lc To blks(0).RightColumn
                            If _modifyEvalItem Then
                                If Not _mainSheet.Rows(rowIndex).Tag Is Nothing Then
                                    If TypeOf (_mainSheet.Rows(rowIndex).Tag) Is Belsara.DocumentObjects.ModifyRoom Then

                                        Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = CType(_mainSheet.Rows(rowIndex).Tag, Belsara.DocumentObjects.ModifyRoom)
                                        If modifyRoom.IsValid Then
                                            ' A 選択 cell in the block takes the menu's value. Its
                                            ' partner and the partner's summary are then updated
                                            ' as in the row-0 path. The 選択 summary becomes checked
                                            ' only when the menu sets the value and every other
                                            ' unit row in the column is already checked.
                                            If ((columnIndex - ColKeys.住戸2_1_選択) Mod 2) = 0 AndAlso columnIndex <> ColKeys.max Then
                                                .Item(columnIndex, rowIndex).Value = setValueStatus ''セルにステータスをセット
                                                If setValueStatus = True Then
                                                    If CBool(_backupValues(columnIndex, rowIndex)) <> setValueStatus Then
                                                        'バックアップと変わっていたらフラグオン
                                                        .Item(columnIndex + 1, rowIndex).Value = True
                                                        .Item(columnIndex + 1, rowIndex).Enabled = True
                                                        .Item(columnIndex + 1, rowIndex).Lock = True
                                                        .Item(columnIndex + 1, rowIndex).BackColor = ZALLALORConstants.LockedCellColor
                                                    Else
                                                        .Item(columnIndex + 1, rowIndex).Value = False
                                                        .Item(columnIndex + 1, rowIndex).Enabled = True
                                                        .Item(columnIndex + 1, rowIndex).Lock = False
                                                        .Item(columnIndex + 1, rowIndex).BackColor = _normalCellColor
                                                    End If
                                                Else
                                                    .Item(columnIndex + 1, rowIndex).Value = False
                                                    .Item(columnIndex + 1, rowIndex).Enabled = False
                                                    .Item(columnIndex + 1, rowIndex).Lock = False
                                                    .Item(columnIndex + 1, rowIndex).BackColor = _normalCellColor
                                                End If
                                                Dim currentGroupChk As Boolean = True
                                                Dim currentGroupNoSetcount As Integer = 0
                                                Dim currentGroupLockedCount As Integer = 0
                                                'それがグループの全てのと等しいか調査
                                                For rowIndex2 As Integer = 1 To .MaxRows - 1
                                                    If .Item(columnIndex + 1, rowIndex2).Enabled = True Then
                                                        If .Item(columnIndex + 1, rowIndex2).Lock Then
                                                            currentGroupLockedCount += 1
                                                        End If

                                                        If CBool(.Item(columnIndex + 1, rowIndex2).Value) = False Then
                                                            currentGroupChk = False
                                                        End If
                                                    Else
                                                        currentGroupNoSetcount += 1

                                                    End If
                                                    If currentGroupChk = False Then
                                                        Exit For
                                                    End If
                                                Next
                                                If currentGroupNoSetcount = .MaxRows - 1 Then
                                                    'すべて選択不可能ならば次へ
                                                    .Item(columnIndex + 1, 0).Value = False
                                                    .Item(columnIndex + 1, 0).Enabled = False
                                                Else
                                                    If currentGroupNoSetcount + currentGroupLockedCount = .MaxRows - 1 Then
                                                        .Item(columnIndex + 1, 0).Enabled = False
                                                    Else
                                                        .Item(columnIndex + 1, 0).Enabled = True
                                                    End If
                                                    .Item(columnIndex + 1, 0).Value = currentGroupChk
                                                    If currentGroupChk = True AndAlso currentGroupLockedCount = .MaxRows - 1 Then
                                                        .Item(columnIndex + 1, 0).Lock = True
                                                        .Item(columnIndex + 1, 0).BackColor = ZALLALORConstants.LockedCellColor
                                                    Else
                                                        .Item(columnIndex + 1, 0).Lock = False
                                                        .Item(columnIndex + 1, 0).BackColor = _normalCellColor
                                                    End If
                                                End If

                                                'チェックされたセルが最後だったら自動チェック
                                                If setValueStatus = True Then
                                                    'まず全判定
                                                    Dim chk As Boolean = True
                                                    ' This check looks at every other unit row, enabled
                                                    ' or not, so a disabled unchecked cell keeps the 選択
                                                    ' summary cleared.
                                                    For i As Integer = 1 To .MaxRows - 1
                                                        If i <> rowIndex Then
                                                            If Not CBool(.Item(columnIndex, i).Value) Then
                                                                chk = False
                                                            End If
                                                            If Not chk Then
                                                                Exit For
                                                            End If
                                                        End If
                                                    Next
                                                    .Item(columnIndex, 0).Value = chk
                                                Else
                                                    .Item(columnIndex, 0).Value = False
                                                End If

                                            Else
                                                'それでないなら再計算し
                                                'まず元値との比較を行い、変わっていようが通常であろうが計算する
                                                ' 結合による追加などの場合、行で設定できない場合があるため。
                                                Dim isSetted As Boolean = False
                                                ' If a 変更 cell's 選択 cell is also in the block, it is
                                                ' set only when that 選択 cell is now checked.
                                                ' Otherwise any enabled, unlocked 変更 cell is set.
                                                ' Rooms added by merging may have cells that cannot
                                                ' be set either way.
                                                If blks(0).Contains(New GrapeCity.Win.ElTabelleSheet.Position(columnIndex - 1, rowIndex)) Then
                                                    '選択列も範囲に含まれているなら、選択列がチェックされている場合のみ
                                                    If .Item(columnIndex, rowIndex).Enabled Then
                                                        If .Item(columnIndex, rowIndex).Lock = False Then ''ロックされていないセルであれば
                                                            If CBool(.Item(columnIndex - 1, rowIndex).Value) = True Then ''前のセルがチェックされていれば
                                                                .Item(columnIndex, rowIndex).Value = setValueStatus ''セルにステータスをセット
                                                                isSetted = True
                                                            End If
                                                        End If
                                                    End If
                                                Else
                                                    '含まれていないなら、通常と同じように通す
                                                    If .Item(columnIndex, rowIndex).Enabled Then
                                                        If .Item(columnIndex, rowIndex).Lock = False Then ''ロックされていないセルであれば
                                                            .Item(columnIndex, rowIndex).Value = setValueStatus ''セルにステータスをセット
                                                            isSetted = True

                                                        End If
                                                    End If
                                                End If
                                                If isSetted Then
                                                    If setValueStatus = True Then
                                                        Dim chk As Boolean = True
                                                        ' For 変更 columns, only enabled rows count, so rows
                                                        ' that cannot take the mark do not keep the summary
                                                        ' unchecked.
                                                        For i As Integer = 1 To .MaxRows - 1
                                                            If i <> rowIndex Then
                                                                If .Item(columnIndex, i).Enabled = True Then
                                                                    If Not CBool(.Item(columnIndex, i).Value) Then
                                                                        chk = False
                                                                    End If
                                                                    If Not chk Then
                                                                        Exit For
                                                                    End If
                                                                End If

                                                            End If
                                                        Next
                                                        .Item(columnIndex, 0).Value = chk
                                                    Else
                                                        .Item(columnIndex, 0).Value = False
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' In change-only mode, 変更 cells in the block are set when enabled
                                ' and unlocked, and the column summary is rebuilt from the other
                                ' enabled rows.
                                If ((columnIndex - ColKeys.住戸2_1_選択) Mod 2) <> 0 OrElse columnIndex = ColKeys.max Then
                                    If .Item(columnIndex, rowIndex).Enabled Then
                                        If .Item(columnIndex, rowIndex).Lock = False Then ''ロックされていないセルであれば
                                            .Item(columnIndex, rowIndex).Value = setValueStatus ''セルにステータスをセット
                                            If setValueStatus = True Then
                                                Dim chk As Boolean = True
                                                For i As Integer = 1 To .MaxRows - 1
                                                    If i <> rowIndex Then
                                                        If .Item(columnIndex, i).Enabled = True Then
                                                            If Not CBool(.Item(columnIndex, i).Value) Then
                                                                chk = False
                                                            End If
                                                            If Not chk Then
                                                                Exit For
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                                .Item(columnIndex, 0).Value = chk
                                            Else
                                                .Item(columnIndex, 0).Value = False
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    Next
                End If

                ' CellNotify and painting are re-enabled only after all writes are done.
                _eventCancel = False
                .Redraw = _saveRedraw
            End If
        End With
    End Sub

    ''' <summary>
    ''' Cell handler for user clicks. While _eventCancel is True it does nothing. This covers both
    ''' the menu's bulk writes and this method's own writes, which set the flag below.
    ''' </summary>
    Private Sub _mainSheet_CellNotify(sender As Object, e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles _mainSheet.CellNotify
        If _eventCancel Then
            Exit Sub
        End If

        ' Only Click and ValueChanged notifications are handled; every other notification leaves
        ' the sheet untouched.
        If e.Name <> GrapeCity.Win.ElTabelleSheet.CellNotifyEvents.Click AndAlso e.Name <> GrapeCity.Win.ElTabelleSheet.CellNotifyEvents.ValueChanged Then
            Exit Sub
        End If

        Dim colpos As Integer = e.Position.Column
        Dim rowpos As Integer = e.Position.Row

        ' From here on, the cell writes below do not re-enter this handler, and painting is
        ' suspended until the end.
        _eventCancel = True
        _saveRedraw = _mainSheet.Redraw
        _mainSheet.Redraw = False

        ' The building zone covers columns 8 to 18, so the must-select 1-1/1-3 column 6 is
        ' excluded. Only row 0 and the 選択 columns of the 1-2 to 2-6 pairs react; for example, (12
        ' - 8) Mod 2 = 0 for 1-5.
        If colpos >= CInt(ColKeys.住棟1_2_選択) AndAlso colpos <= CInt(ColKeys.住棟2_6_選択) Then ' 住棟の選択列をクリックして
            With _mainSheet
                Dim selectValue As Boolean = False
                If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.ActiveCell) Then  'クリックイベントなのでチェックの有無はすでに反映されているので、チェックが入っていたらTrue
                    selectValue = True
                End If
                ' 選択項目をクリック時に行う処理
                If ((colpos - CInt(ColKeys.住棟1_2_選択)) Mod 2) = 0 AndAlso e.Position.Row = 0 Then ' 1行目の場合のみ。それ以降の列にはステータスは伝搬しない

                    ' The partner cell follows the snapshot. Checking an item that was unselected
                    ' in the snapshot checks, enables and locks its 変更 cell. Unchecking an item
                    ' that was selected leaves the cell unchecked, disabled and locked. Going back
                    ' to the snapshot value clears and unlocks the cell, enabled only if the item
                    ' was originally selected.
                    If CBool(_backupValues(colpos, rowpos)) <> selectValue Then
                        'バックアップ値と異なるならフラグを有効にする
                        .Item(colpos + 1, rowpos).Value = selectValue
                        .Item(colpos + 1, rowpos).Enabled = selectValue
                        .Item(colpos + 1, rowpos).Lock = True
                        .Item(colpos + 1, rowpos).BackColor = ZALLALORConstants.LockedCellColor
                    Else
                        .Item(colpos + 1, rowpos).Value = False
                        .Item(colpos + 1, rowpos).Enabled = CBool(_backupValues(colpos, rowpos))
                        .Item(colpos + 1, rowpos).Lock = False
                        .Item(colpos + 1, rowpos).BackColor = Color.White
                    End If

                    '選択済の値を調査して変更欄ステータスを一新する

                    Dim changeColAllEnabled As Boolean = False
                    ' The consolidated structure column becomes checked and locked when the
                    ' clicked item is newly selected. It does the same when another of 1-2, 1-4
                    ' and 1-5 is checked, has a locked 変更 cell and differs from the snapshot. The
                    ' scan stops once either condition holds.
                    Select Case colpos
                        Case CInt(ColKeys.住棟1_2_選択), CInt(ColKeys.住棟1_4_選択), CInt(ColKeys.住棟1_5_選択)
                            For k As Integer = CInt(ColKeys.住棟1_2_選択) To CInt(ColKeys.住棟1_5_選択) Step 2
                                If changeColAllEnabled = False Then
                                    If colpos = k Then
                                        'キー一致
                                        If selectValue Then
                                            'チェックがついているなら
                                            'バックアップと値が異なっていたらTrue
                                            changeColAllEnabled = CBool(_backupValues(colpos, rowpos)) <> selectValue
                                        End If
                                    Else
                                        'キー不一致なら値を調査し、選択中かそうでないかチェックする
                                        If CBool(.Item(k, rowpos).Value) Then
                                            If .Item(k + 1, rowpos).Lock Then
                                                changeColAllEnabled = CBool(_backupValues(k, rowpos)) <> CBool(.Item(k, rowpos).Value)
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            '住棟構造の変更欄をセット
                            .Item(CInt(ColKeys.住棟構造_変更), rowpos).Value = changeColAllEnabled
                            .Item(CInt(ColKeys.住棟構造_変更), rowpos).Lock = changeColAllEnabled
                            .Item(CInt(ColKeys.住棟構造_変更), rowpos).BackColor = If(changeColAllEnabled, ZALLALORConstants.LockedCellColor, Color.White)

                        ' Fire works the same way, with the other of 2-5 and 2-6 as the only
                        ' partner. The consolidated fire column stays enabled while at least one
                        ' of the two is checked.
                        Case CInt(ColKeys.住棟2_5_選択), CInt(ColKeys.住棟2_6_選択)
                            Dim pairColumnIndex As ColKeys = If(colpos = CInt(ColKeys.住棟2_5_選択), ColKeys.住棟2_6_選択, ColKeys.住棟2_5_選択)

                            If changeColAllEnabled = False Then
                                If selectValue Then
                                    changeColAllEnabled = CBool(_backupValues(colpos, rowpos)) <> selectValue
                                End If
                            End If
                            If changeColAllEnabled = False AndAlso CBool(.Item(CInt(pairColumnIndex), rowpos).Value) AndAlso .Item(CInt(pairColumnIndex) + 1, rowpos).Lock Then
                                changeColAllEnabled = CBool(_backupValues(CInt(pairColumnIndex), rowpos)) <> CBool(.Item(CInt(pairColumnIndex), rowpos).Value)
                            End If

                            '住棟火災の変更欄をセット
                            .Item(CInt(ColKeys.住棟火災_変更), rowpos).Enabled = selectValue OrElse CBool(.Item(CInt(pairColumnIndex), rowpos).Value)
                            .Item(CInt(ColKeys.住棟火災_変更), rowpos).Value = changeColAllEnabled
                            .Item(CInt(ColKeys.住棟火災_変更), rowpos).Lock = changeColAllEnabled
                            .Item(CInt(ColKeys.住棟火災_変更), rowpos).BackColor = If(changeColAllEnabled, ZALLALORConstants.LockedCellColor, Color.White)
                    End Select

                End If
            End With ' _mainSheet

        ElseIf colpos >= CInt(ColKeys.住戸2_1_選択) AndAlso e.Position.Column <= CInt(ColKeys.住戸10_1_変更) Then ' 住戸をクリックして
            ' Unit zone, columns 26 to 65. A row-0 選択 click spreads to every valid room's enabled,
            ' unlocked cell, applies the same partner rules as the menu, then rebuilds the 変更
            ' summary. A row-0 変更 click only spreads its value.
            With _mainSheet
                Dim selectValue As Boolean = False
                If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.ActiveCell) Then  'クリックイベントなのでチェックの有無はすでに反映されているので、チェックが入っていたらTrue
                    selectValue = True
                End If
                ' 選択項目をクリック時に行う処理
                If rowpos = 0 Then ' 1行目の場合は全住戸に伝搬する
                    If ((colpos - CInt(ColKeys.住戸2_1_選択)) Mod 2) = 0 Then
                        For i As Integer = 1 To .MaxRows - 1
                            If Not _mainSheet.Rows(i).Tag Is Nothing Then
                                If TypeOf (_mainSheet.Rows(i).Tag) Is Belsara.DocumentObjects.ModifyRoom Then
                                    Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = CType(_mainSheet.Rows(i).Tag, Belsara.DocumentObjects.ModifyRoom)
                                    If modifyRoom.IsValid Then
                                        If .Item(colpos, i).Enabled Then
                                            If .Item(colpos, i).Lock = False Then
                                                .Item(colpos, i).Value = selectValue
                                                If selectValue Then
                                                    If CBool(_backupValues(colpos, i)) <> selectValue Then
                                                        'バックアップ値と異なるならフラグを有効にする
                                                        .Item(colpos + 1, i).Value = True
                                                        .Item(colpos + 1, i).Enabled = True
                                                        .Item(colpos + 1, i).Lock = True
                                                        .Item(colpos + 1, i).BackColor = ZALLALORConstants.LockedCellColor
                                                    Else
                                                        .Item(colpos + 1, i).Enabled = True
                                                        .Item(colpos + 1, i).Lock = False
                                                        .Item(colpos + 1, i).BackColor = _normalCellColor
                                                    End If
                                                Else
                                                    .Item(colpos + 1, i).Value = False
                                                    .Item(colpos + 1, i).Enabled = False
                                                    .Item(colpos + 1, i).Lock = False
                                                    .Item(colpos + 1, i).BackColor = _normalCellColor
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        '選択された値を調査し、自動選択を行う

                        'それがグループの全てのと等しいか調査
                        Dim currentGroupChk As Boolean = True
                        Dim currentGroupNoSetcount As Integer = 0
                        Dim currentGroupLockedCount As Integer = 0
                        For i As Integer = 1 To .MaxRows - 1
                            If .Item(colpos + 1, i).Enabled = True Then
                                If .Item(colpos + 1, i).Lock Then
                                    currentGroupLockedCount += 1
                                End If

                                If CBool(.Item(colpos + 1, i).Value) = False Then
                                    currentGroupChk = False
                                End If
                            Else
                                currentGroupNoSetcount += 1

                            End If
                            If currentGroupChk = False Then
                                Exit For
                            End If
                        Next
                        If currentGroupNoSetcount = .MaxRows - 1 Then
                            'すべて選択不可能ならば次へ
                            .Item(colpos + 1, 0).Value = False
                            .Item(colpos + 1, 0).Enabled = False
                        Else
                            If currentGroupNoSetcount + currentGroupLockedCount = .MaxRows - 1 Then
                                .Item(colpos + 1, 0).Enabled = False
                            Else
                                .Item(colpos + 1, 0).Enabled = True
                            End If

                            .Item(colpos + 1, 0).Value = currentGroupChk
                            If currentGroupChk = True AndAlso currentGroupLockedCount = .MaxRows - 1 Then
                                .Item(colpos + 1, 0).Lock = True
                                .Item(colpos + 1, 0).BackColor = ZALLALORConstants.LockedCellColor
                            Else
                                .Item(colpos + 1, 0).Lock = False
                                .Item(colpos + 1, 0).BackColor = _normalCellColor
                            End If
                        End If
                    Else
                        For i As Integer = 1 To .MaxRows - 1
                            If Not _mainSheet.Rows(i).Tag Is Nothing Then
                                If TypeOf (_mainSheet.Rows(i).Tag) Is Belsara.DocumentObjects.ModifyRoom Then
                                    Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = CType(_mainSheet.Rows(i).Tag, Belsara.DocumentObjects.ModifyRoom)
                                    If modifyRoom.IsValid Then
                                        If .Item(colpos, i).Enabled Then
                                            If .Item(colpos, i).Lock = False Then
                                                .Item(colpos, i).Value = selectValue
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                Else
                    'クリックされた住戸が何であるか知る
                    If Not _mainSheet.Rows(rowpos).Tag Is Nothing Then
                        If TypeOf (_mainSheet.Rows(rowpos).Tag) Is Belsara.DocumentObjects.ModifyRoom Then
                            Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = CType(_mainSheet.Rows(rowpos).Tag, Belsara.DocumentObjects.ModifyRoom)
                            If modifyRoom.IsValid Then
                                ' A click on a 選択 cell in a unit row updates its partner and the
                                ' partner's summary. The 選択 summary becomes checked only when
                                ' every other row is checked. A click on a 変更 cell rebuilds its
                                ' summary from the other enabled rows only.
                                If ((colpos - CInt(ColKeys.住戸2_1_選択)) Mod 2) = 0 Then
                                    If selectValue Then
                                        If CBool(_backupValues(colpos, rowpos)) <> selectValue Then
                                            'バックアップ値と異なるならフラグを有効にする
                                            .Item(colpos + 1, rowpos).Value = True
                                            .Item(colpos + 1, rowpos).Enabled = True
                                            .Item(colpos + 1, rowpos).Lock = True
                                            .Item(colpos + 1, rowpos).BackColor = ZALLALORConstants.LockedCellColor
                                        Else
                                            .Item(colpos + 1, rowpos).Value = False
                                            .Item(colpos + 1, rowpos).Enabled = True
                                            .Item(colpos + 1, rowpos).Lock = False
                                            .Item(colpos + 1, rowpos).BackColor = _normalCellColor
                                        End If
                                    Else
                                        .Item(colpos + 1, rowpos).Value = False
                                        .Item(colpos + 1, rowpos).Enabled = False
                                        .Item(colpos + 1, rowpos).Lock = False
                                        .Item(colpos + 1, rowpos).BackColor = _normalCellColor
                                    End If

                                    'それがグループの全てのと等しいか調査
                                    Dim currentGroupChk As Boolean = True
                                    Dim currentGroupNoSetcount As Integer = 0
                                    Dim currentGroupLockedCount As Integer = 0
                                    For i As Integer = 1 To .MaxRows - 1
                                        If .Item(colpos + 1, i).Enabled = True Then
                                            If .Item(colpos + 1, i).Lock Then
                                                currentGroupLockedCount += 1
                                            End If

                                            If CBool(.Item(colpos + 1, i).Value) = False Then
                                                currentGroupChk = False
                                            End If
                                        Else
                                            currentGroupNoSetcount += 1
                                        End If
                                        If currentGroupChk = False Then
                                            Exit For
                                        End If
                                    Next
                                    If currentGroupNoSetcount = .MaxRows - 1 Then
                                        'すべて選択不可能ならば次へ
                                        .Item(colpos + 1, 0).Value = False
                                        .Item(colpos + 1, 0).Enabled = False
                                    Else
                                        If currentGroupNoSetcount + currentGroupLockedCount = .MaxRows - 1 Then
                                            .Item(colpos + 1, 0).Enabled = False
                                        Else
                                            .Item(colpos + 1, 0).Enabled = True
                                        End If

                                        .Item(colpos + 1, 0).Value = currentGroupChk
                                        If currentGroupChk = True AndAlso currentGroupLockedCount = .MaxRows - 1 Then
                                            .Item(colpos + 1, 0).Lock = True
                                            .Item(colpos + 1, 0).BackColor = ZALLALORConstants.LockedCellColor
                                        Else
                                            .Item(colpos + 1, 0).Lock = False
                                            .Item(colpos + 1, 0).BackColor = _normalCellColor
                                        End If
                                    End If

                                    'チェックされたセルが最後だったら自動チェック
                                    If selectValue = True Then
                                        'まず全判定
                                        Dim chk As Boolean = True
                                        ' This check looks at every other unit row whether or not
                                        ' it is enabled, just as the menu's row path does for 選択
                                        ' columns.
                                        For i As Integer = 1 To .MaxRows - 1
                                            If i <> rowpos Then
                                                If Not CBool(.Item(colpos, i).Value) Then
                                                    chk = False
                                                End If
                                                If Not chk Then
                                                    Exit For
                                                End If
                                            End If
                                        Next
                                        .Item(colpos, 0).Value = chk
                                    Else
                                        .Item(colpos, 0).Value = False
                                    End If
                                Else
                                    'チェックされたセルが最後だったら自動チェック
                                    If selectValue = True Then
                                        'まず全判定
                                        Dim chk As Boolean = True
                                        ' Only enabled rows count here, so rooms whose 変更 cell is
                                        ' not selectable do not keep the summary unchecked.
                                        For i As Integer = 1 To .MaxRows - 1
                                            If i <> rowpos Then
                                                If .Item(colpos, i).Enabled = True Then
                                                    If Not CBool(.Item(colpos, i).Value) Then
                                                        chk = False
                                                    End If

                                                    If Not chk Then
                                                        Exit For
                                                    End If
                                                End If
                                            End If
                                        Next
                                        .Item(colpos, 0).Value = chk
                                    Else
                                        .Item(colpos, 0).Value = False
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End With ' _mainSheet
        ElseIf colpos >= CInt(ColKeys.長期_要否) Then ' 長期の列
            ' Long-term zone, columns 66 to 68: 要否, 不適 and 長期_変更.
            If e.Position.Column <= CInt(ColKeys.長期_変更) Then
                With _mainSheet
                    If rowpos = 0 Then
                        If colpos = CInt(ColKeys.長期_要否) Then
                            ' A 要否 choice in row 0 is copied as a Double to every valid room's
                            ' enabled, unlocked cell. 要 enables 不適, and also checks and locks
                            ' 長期_変更 when 要否 or 不適 differs from the snapshot. 否 clears and disables
                            ' both cells.
                            Dim longTerm As LongTermValues = CType(.ActiveCell.Value, LongTermValues)
                            For i As Integer = 1 To .MaxRows - 1
                                If Not _mainSheet.Rows(i).Tag Is Nothing Then
                                    If TypeOf (_mainSheet.Rows(i).Tag) Is Belsara.DocumentObjects.ModifyRoom Then
                                        Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = CType(_mainSheet.Rows(i).Tag, Belsara.DocumentObjects.ModifyRoom)
                                        If modifyRoom.IsValid Then
                                            If .Item(colpos, i).Enabled Then
                                                If .Item(colpos, i).Lock = False Then
                                                    .Item(colpos, i).Value = CDbl(longTerm)
                                                    If longTerm = LongTermValues.要 Then
                                                        Dim lb = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.長期_不適), i))
                                                        ' 不適合
                                                        .Item(CInt(ColKeys.長期_不適), i).Enabled = True
                                                        .Item(CInt(ColKeys.長期_不適), i).Lock = False
                                                        .Item(CInt(ColKeys.長期_不適), i).BackColor = _normalCellColor

                                                        If CDbl(_backupValues(colpos, i)) <> CInt(longTerm) OrElse
                                                            CBool(_backupValues(CInt(ColKeys.長期_不適), i)) <> lb Then
                                                            '  チェックされたことでベースと状況変わっていたら
                                                            .Item(CInt(ColKeys.長期_変更), i).Value = True
                                                            .Item(CInt(ColKeys.長期_変更), i).Enabled = True
                                                            .Item(CInt(ColKeys.長期_変更), i).Lock = True
                                                            .Item(CInt(ColKeys.長期_変更), i).BackColor = ZALLALORConstants.LockedCellColor
                                                        Else
                                                            .Item(CInt(ColKeys.長期_変更), i).Enabled = True
                                                            .Item(CInt(ColKeys.長期_変更), i).Lock = False
                                                            .Item(CInt(ColKeys.長期_変更), i).BackColor = _normalCellColor
                                                        End If
                                                    Else
                                                        .Item(CInt(ColKeys.長期_不適), i).Value = False
                                                        .Item(CInt(ColKeys.長期_不適), i).Enabled = False
                                                        .Item(CInt(ColKeys.長期_不適), i).Lock = False
                                                        .Item(CInt(ColKeys.長期_不適), i).BackColor = _normalCellColor
                                                        .Item(CInt(ColKeys.長期_変更), i).Value = False
                                                        .Item(CInt(ColKeys.長期_変更), i).Enabled = False
                                                        .Item(CInt(ColKeys.長期_変更), i).Lock = False
                                                        .Item(CInt(ColKeys.長期_変更), i).BackColor = _normalCellColor
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                            Next

                            ' The summaries of 不適 and then 長期_変更 are rebuilt with the same
                            ' counting rule the unit columns use.
                            Dim currentGroupChk As Boolean = True
                            Dim currentGroupNoSetcount As Integer = 0
                            Dim currentGroupLockedCount As Integer = 0
                            For i As Integer = 1 To .MaxRows - 1
                                If .Item(CInt(ColKeys.長期_不適), i).Enabled = True Then
                                    If .Item(CInt(ColKeys.長期_不適), i).Lock Then
                                        currentGroupLockedCount += 1
                                    End If

                                    If CBool(.Item(CInt(ColKeys.長期_不適), i).Value) = False Then
                                        currentGroupChk = False
                                    End If
                                Else
                                    currentGroupNoSetcount += 1
                                End If

                                If currentGroupChk = False Then
                                    Exit For
                                End If
                            Next
                            If currentGroupNoSetcount = .MaxRows - 1 Then
                                .Item(CInt(ColKeys.長期_不適), 0).Value = False
                                .Item(CInt(ColKeys.長期_不適), 0).Enabled = False
                            Else
                                If currentGroupNoSetcount + currentGroupLockedCount = .MaxRows - 1 Then
                                    .Item(CInt(ColKeys.長期_不適), 0).Enabled = False
                                Else
                                    .Item(CInt(ColKeys.長期_不適), 0).Enabled = True
                                End If
                                .Item(CInt(ColKeys.長期_不適), 0).Value = currentGroupChk
                                If currentGroupChk = True AndAlso currentGroupLockedCount = .MaxRows - 1 Then
                                    .Item(CInt(ColKeys.長期_不適), 0).Lock = True
                                    .Item(CInt(ColKeys.長期_不適), 0).BackColor = ZALLALORConstants.LockedCellColor
                                Else
                                    .Item(CInt(ColKeys.長期_不適), 0).Lock = False
                                    .Item(CInt(ColKeys.長期_不適), 0).BackColor = _normalCellColor
                                End If
                            End If

                            currentGroupChk = True
                            currentGroupNoSetcount = 0
                            currentGroupLockedCount = 0
                            For i As Integer = 1 To .MaxRows - 1
                                If .Item(CInt(ColKeys.長期_変更), i).Enabled = True Then
                                    If .Item(CInt(ColKeys.長期_変更), i).Lock Then
                                        currentGroupLockedCount += 1
                                    End If

                                    If CBool(.Item(CInt(ColKeys.長期_変更), i).Value) = False Then
                                        currentGroupChk = False
                                    End If
                                Else
                                    currentGroupNoSetcount += 1
                                End If

                                If currentGroupChk = False Then
                                    Exit For
                                End If
                            Next
                            If currentGroupNoSetcount = .MaxRows - 1 Then
                                .Item(CInt(ColKeys.長期_変更), 0).Value = False
                                .Item(CInt(ColKeys.長期_変更), 0).Enabled = False
                            Else
                                If currentGroupNoSetcount + currentGroupLockedCount = .MaxRows - 1 Then
                                    .Item(CInt(ColKeys.長期_変更), 0).Enabled = False
                                Else
                                    .Item(CInt(ColKeys.長期_変更), 0).Enabled = True
                                End If
                                .Item(CInt(ColKeys.長期_変更), 0).Value = currentGroupChk
                                If currentGroupChk = True AndAlso currentGroupLockedCount = .MaxRows - 1 Then
                                    .Item(CInt(ColKeys.長期_変更), 0).Lock = True
                                    .Item(CInt(ColKeys.長期_変更), 0).BackColor = ZALLALORConstants.LockedCellColor
                                Else
                                    .Item(CInt(ColKeys.長期_変更), 0).Lock = False
                                    .Item(CInt(ColKeys.長期_変更), 0).BackColor = _normalCellColor
                                End If
                            End If
                        ElseIf colpos = CInt(ColKeys.長期_不適) Then

                            ' 全住戸の長期不適を切り替える
                            Dim blChk As Boolean = Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.ActiveCell)

                            ' A 不適 click in row 0 spreads only to rooms whose 不適 is enabled and
                            ' unlocked. Rooms set to 否 are skipped, because LoadData and the 要否
                            ' handlers disable their 不適. Each room reached here also has its 長期_変更
                            ' rechecked against the snapshot.
                            For i As Integer = 1 To .MaxRows - 1
                                If Not _mainSheet.Rows(i).Tag Is Nothing Then
                                    If TypeOf (_mainSheet.Rows(i).Tag) Is Belsara.DocumentObjects.ModifyRoom Then
                                        Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = CType(_mainSheet.Rows(i).Tag, Belsara.DocumentObjects.ModifyRoom)
                                        If modifyRoom.IsValid Then
                                            If .Item(colpos, i).Enabled Then
                                                If .Item(colpos, i).Lock = False Then
                                                    .Item(colpos, i).Value = blChk
                                                    Dim longTerm As LongTermValues = CType(.Item(CInt(ColKeys.長期_要否), i).Value, LongTermValues)
                                                    If longTerm = LongTermValues.要 Then
                                                        If CDbl(_backupValues(CInt(ColKeys.長期_要否), i)) <> CInt(longTerm) OrElse
                                                            CBool(_backupValues(colpos, i)) <> blChk Then
                                                            '  チェックされたことでベースと状況変わっていたら
                                                            .Item(CInt(ColKeys.長期_変更), i).Value = True
                                                            .Item(CInt(ColKeys.長期_変更), i).Enabled = True
                                                            .Item(CInt(ColKeys.長期_変更), i).Lock = True
                                                            .Item(CInt(ColKeys.長期_変更), i).BackColor = ZALLALORConstants.LockedCellColor
                                                        Else
                                                            .Item(CInt(ColKeys.長期_変更), i).Value = False
                                                            .Item(CInt(ColKeys.長期_変更), i).Enabled = True
                                                            .Item(CInt(ColKeys.長期_変更), i).Lock = False
                                                            .Item(CInt(ColKeys.長期_変更), i).BackColor = _normalCellColor
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next

                            Dim currentGroupChk As Boolean = True
                            Dim currentGroupNoSetcount As Integer = 0
                            Dim currentGroupLockedCount As Integer = 0

                            For i As Integer = 1 To .MaxRows - 1
                                If .Item(CInt(ColKeys.長期_変更), i).Enabled = True Then
                                    If .Item(CInt(ColKeys.長期_変更), i).Lock Then
                                        currentGroupLockedCount += 1
                                    End If

                                    If CBool(.Item(CInt(ColKeys.長期_変更), i).Value) = False Then
                                        currentGroupChk = False
                                    End If
                                Else
                                    currentGroupNoSetcount += 1
                                End If

                                If currentGroupChk = False Then
                                    Exit For
                                End If
                            Next
                            If currentGroupNoSetcount = .MaxRows - 1 Then
                                .Item(CInt(ColKeys.長期_変更), 0).Value = False
                                .Item(CInt(ColKeys.長期_変更), 0).Enabled = False
                            Else
                                If currentGroupNoSetcount + currentGroupLockedCount = .MaxRows - 1 Then
                                    .Item(CInt(ColKeys.長期_変更), 0).Enabled = False
                                Else
                                    .Item(CInt(ColKeys.長期_変更), 0).Enabled = True
                                End If
                                .Item(CInt(ColKeys.長期_変更), 0).Value = currentGroupChk
                                If currentGroupChk = True AndAlso currentGroupLockedCount = .MaxRows - 1 Then
                                    .Item(CInt(ColKeys.長期_変更), 0).Lock = True
                                    .Item(CInt(ColKeys.長期_変更), 0).BackColor = ZALLALORConstants.LockedCellColor
                                Else
                                    .Item(CInt(ColKeys.長期_変更), 0).Lock = False
                                    .Item(CInt(ColKeys.長期_変更), 0).BackColor = _normalCellColor
                                End If
                            End If

                        ElseIf colpos = CInt(ColKeys.長期_変更) Then
                            ' A 長期_変更 click in row 0 spreads its value to every valid room's
                            ' enabled, unlocked cell. No summary is rebuilt in this case.
                            Dim blChk As Boolean = False
                            If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.ActiveCell) Then  'クリックイベントなのでチェックの有無はすでに反映されているので、チェックが入っていたらTrue
                                blChk = True
                            End If
                            ' 選択項目をクリック時に行う処理
                            For i As Integer = 1 To .MaxRows - 1
                                If Not _mainSheet.Rows(i).Tag Is Nothing Then
                                    If TypeOf (_mainSheet.Rows(i).Tag) Is Belsara.DocumentObjects.ModifyRoom Then
                                        Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = CType(_mainSheet.Rows(i).Tag, Belsara.DocumentObjects.ModifyRoom)
                                        If modifyRoom.IsValid Then
                                            If .Item(colpos, i).Enabled Then
                                                If .Item(colpos, i).Lock = False Then
                                                    .Item(colpos, i).Value = blChk
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next

                        End If
                    Else
                        'クリックされた住戸が何であるか知る
                        If Not _mainSheet.Rows(rowpos).Tag Is Nothing Then
                            If TypeOf (_mainSheet.Rows(rowpos).Tag) Is Belsara.DocumentObjects.ModifyRoom Then
                                Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = CType(_mainSheet.Rows(rowpos).Tag, Belsara.DocumentObjects.ModifyRoom)
                                If modifyRoom.IsValid Then
                                    ' A 要否 change in a unit row applies the same 要/否 rules to that
                                    ' room alone, then rebuilds the 長期_変更 summary.
                                    If colpos = CInt(ColKeys.長期_要否) Then
                                        ' その住戸の長期要否
                                        Dim longTerm As LongTermValues = CType(.ActiveCell.Value, LongTermValues)

                                        ' その住戸の長期不適
                                        Dim blChk2 As Boolean = CBool(Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.Item(CInt(ColKeys.長期_不適), rowpos)))

                                        If longTerm = LongTermValues.要 Then
                                            ' 不適合
                                            .Item(CInt(ColKeys.長期_不適), rowpos).Enabled = True
                                            .Item(CInt(ColKeys.長期_不適), rowpos).Lock = False
                                            .Item(CInt(ColKeys.長期_不適), rowpos).BackColor = _normalCellColor

                                            '  チェックされたことでベースと状況が違っていたら、長期変更をチェックする
                                            If CDbl(_backupValues(colpos, rowpos)) <> CInt(longTerm) OrElse
                                                CBool(_backupValues(CInt(ColKeys.長期_不適), rowpos)) <> blChk2 Then
                                                .Item(CInt(ColKeys.長期_変更), rowpos).Value = True
                                                .Item(CInt(ColKeys.長期_変更), rowpos).Enabled = True
                                                .Item(CInt(ColKeys.長期_変更), rowpos).Lock = True
                                                .Item(CInt(ColKeys.長期_変更), rowpos).BackColor = ZALLALORConstants.LockedCellColor
                                            Else
                                                .Item(CInt(ColKeys.長期_変更), rowpos).Value = False
                                                .Item(CInt(ColKeys.長期_変更), rowpos).Enabled = True
                                                .Item(CInt(ColKeys.長期_変更), rowpos).Lock = False
                                                .Item(CInt(ColKeys.長期_変更), rowpos).BackColor = _normalCellColor
                                            End If
                                        Else
                                            .Item(CInt(ColKeys.長期_不適), rowpos).Value = False
                                            .Item(CInt(ColKeys.長期_不適), rowpos).Enabled = False
                                            .Item(CInt(ColKeys.長期_不適), rowpos).Lock = False
                                            .Item(CInt(ColKeys.長期_不適), rowpos).BackColor = _normalCellColor
                                            .Item(CInt(ColKeys.長期_変更), rowpos).Value = False
                                            .Item(CInt(ColKeys.長期_変更), rowpos).Enabled = False
                                            .Item(CInt(ColKeys.長期_変更), rowpos).Lock = False
                                            .Item(CInt(ColKeys.長期_変更), rowpos).BackColor = _normalCellColor
                                        End If

                                        'グループに選択されている部屋が一つでもあれば、それに基づく
                                        Dim currentGroupChk As Boolean = True
                                        Dim currentGroupNoSetcount As Integer = 0
                                        Dim currentGroupLockedCount As Integer = 0

                                        For i As Integer = 1 To .MaxRows - 1
                                            If .Item(CInt(ColKeys.長期_変更), i).Enabled = True Then
                                                If .Item(CInt(ColKeys.長期_変更), i).Lock Then
                                                    currentGroupLockedCount += 1
                                                End If

                                                If CBool(.Item(CInt(ColKeys.長期_変更), i).Value) = False Then
                                                    currentGroupChk = False
                                                End If
                                            Else
                                                currentGroupNoSetcount += 1
                                            End If

                                            If currentGroupChk = False Then
                                                Exit For
                                            End If
                                        Next
                                        If currentGroupNoSetcount = .MaxRows - 1 Then
                                            'すべて選択不可能ならば次へ
                                            .Item(CInt(ColKeys.長期_変更), 0).Value = False
                                            .Item(CInt(ColKeys.長期_変更), 0).Enabled = False
                                        Else
                                            If currentGroupNoSetcount + currentGroupLockedCount = .MaxRows - 1 Then
                                                .Item(CInt(ColKeys.長期_変更), 0).Enabled = False
                                            Else
                                                .Item(CInt(ColKeys.長期_変更), 0).Enabled = True
                                            End If
                                            .Item(CInt(ColKeys.長期_変更), 0).Value = currentGroupChk
                                            If currentGroupChk = True AndAlso currentGroupLockedCount = .MaxRows - 1 Then
                                                .Item(CInt(ColKeys.長期_変更), 0).Lock = True
                                                .Item(CInt(ColKeys.長期_変更), 0).BackColor = ZALLALORConstants.LockedCellColor
                                            Else
                                                .Item(CInt(ColKeys.長期_変更), 0).Lock = False
                                                .Item(CInt(ColKeys.長期_変更), 0).BackColor = _normalCellColor
                                            End If
                                        End If

                                        ' The 要否 summary becomes 否 (1) when this room is 否 or any
                                        ' other row holds 1. For example, rows 要, 否, 要 give 否.
                                        If longTerm = LongTermValues.要 Then
                                            ' 要ならば、
                                            ' それ以外の住戸のなかで、否の住戸があれば否
                                            Dim longTermAll = LongTermValues.要
                                            For i As Integer = 1 To .MaxRows - 1
                                                If Not i = rowpos Then
                                                    If CInt(.Item(CInt(ColKeys.長期_要否), i).Value) = 1 Then
                                                        longTermAll = LongTermValues.否
                                                        Exit For
                                                    End If
                                                End If
                                            Next
                                            .Item(CInt(ColKeys.長期_要否), 0).Value = longTermAll
                                        Else
                                            .Item(CInt(ColKeys.長期_要否), 0).Value = 1L
                                        End If

                                    ElseIf colpos = CInt(ColKeys.長期_不適) Then

                                        ' 不適合の値が変わったときの処理
                                        Dim longTerm As LongTermValues = CType(.Item(CInt(ColKeys.長期_要否), rowpos).Value, LongTermValues)

                                        ' その住戸の長期不適
                                        Dim blChk As Boolean = CBool(Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.ActiveCell))

                                        ' A 不適 click in a unit row updates 長期_変更 only for a 要
                                        ' room. The 不適 summary is checked only when every other
                                        ' enabled row is checked too.
                                        If longTerm = LongTermValues.要 Then
                                            '  チェックされたことでベースと状況が違っていたら、長期変更をチェックする
                                            If CDbl(_backupValues(CInt(ColKeys.長期_要否), rowpos)) <> CInt(longTerm) OrElse
                                                CBool(_backupValues(colpos, rowpos)) <> blChk Then
                                                .Item(CInt(ColKeys.長期_変更), rowpos).Value = True
                                                .Item(CInt(ColKeys.長期_変更), rowpos).Enabled = True
                                                .Item(CInt(ColKeys.長期_変更), rowpos).Lock = True
                                                .Item(CInt(ColKeys.長期_変更), rowpos).BackColor = ZALLALORConstants.LockedCellColor
                                            Else
                                                .Item(CInt(ColKeys.長期_変更), rowpos).Value = False
                                                .Item(CInt(ColKeys.長期_変更), rowpos).Enabled = True
                                                .Item(CInt(ColKeys.長期_変更), rowpos).Lock = False
                                                .Item(CInt(ColKeys.長期_変更), rowpos).BackColor = _normalCellColor
                                            End If
                                        End If

                                        If blChk Then
                                            Dim blChk2 As Boolean = True
                                            For i As Integer = 1 To .MaxRows - 1
                                                If Not i = rowpos Then
                                                    If .Item(colpos, i).Enabled Then
                                                        If Not CBool(.Item(colpos, i).Value) Then
                                                            blChk2 = False
                                                            Exit For
                                                        End If
                                                    End If
                                                End If
                                            Next
                                            .Item(colpos, 0).Value = blChk2
                                        Else
                                            .Item(colpos, 0).Value = False
                                        End If
                                    ElseIf colpos = CInt(ColKeys.長期_変更) Then
                                        ' A 長期_変更 click in a unit row sets the summary by the same
                                        ' rule, ignoring disabled rows.
                                        Dim blChk As Boolean = False
                                        If Belsara.ElTabelle.ElTabelleTools.GetCellCheckBoxStatus(.ActiveCell) Then  'クリックイベントなのでチェックの有無はすでに反映されているので、チェックが入っていたらTrue
                                            blChk = True
                                        End If

                                        If blChk Then
                                            'それ以外の住戸のなかで、未チェックのものがあればFalseになる
                                            Dim blChk2 As Boolean = True
                                            For i As Integer = 1 To .MaxRows - 1
                                                If Not i = rowpos Then
                                                    If .Item(colpos, i).Enabled Then
                                                        If Not CBool(.Item(colpos, i).Value) Then
                                                            blChk2 = False
                                                            Exit For
                                                        End If
                                                    End If
                                                End If
                                            Next
                                            .Item(colpos, 0).Value = blChk2
                                        Else
                                            .Item(colpos, 0).Value = False
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End With ' _mainSheet
            End If
        End If
        ' Restores painting and lets CellNotify react to the next user click.
        _mainSheet.Redraw = _saveRedraw
        _eventCancel = False
    End Sub

End Class
End Namespace
