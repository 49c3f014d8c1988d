' Declares the controls, print-state fields and tree-node title constants of a Windows Forms
' print-setup page derived from WorkPageFormBase, and releases its component container on
' disposal. The controls cover a header with an application date and print ID, a tree of printable
' items, and option groups for map paper size and orientation, margins, evaluation-sheet paper
' size and ordering, whole-page printing and evaluation printing for checking. The fields hold the
' collection of sheets to print, separate sheet objects for the group map and the long-term sheet,
' and the shared evaluation selection flags.
Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ConfirmResultPrint
    Inherits WorkPageFormBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class Dispose still runs if disposing the component
        ' container throws, so the form's own resources are always released.
        Try
            ' Managed components are released only on an explicit Dispose call (disposing is
            ' True). The Nothing check covers a form whose designer created no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Forwarding the same disposing flag lets the base class decide between full and
            ' unmanaged-only cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new instance to a
    ''' field rewires those handlers automatically. Renaming a field means renaming every Handles
    ''' clause that uses it.
    ''' </summary>
    Friend WithEvents _headerPanel As System.Windows.Forms.Panel
    Friend WithEvents _applicationDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents _HApplicationDate As System.Windows.Forms.Label
    Friend WithEvents _printID As System.Windows.Forms.TextBox
    Friend WithEvents _HPrintID As System.Windows.Forms.Label
    Friend WithEvents _listViewContainer As System.Windows.Forms.GroupBox
    Friend WithEvents _itemTree As System.Windows.Forms.TreeView
    Friend WithEvents _optionContainer As System.Windows.Forms.GroupBox
    Friend WithEvents _mapSizeContainer As System.Windows.Forms.GroupBox
    Friend WithEvents _byA4 As System.Windows.Forms.RadioButton
    Friend WithEvents _byA3 As System.Windows.Forms.RadioButton
    Friend WithEvents _marginContainer As System.Windows.Forms.GroupBox
    Friend WithEvents _marginTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents _marginRightH As System.Windows.Forms.Label
    Friend WithEvents _marginRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents _marginLeftH As System.Windows.Forms.Label
    Friend WithEvents _marginLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents _marginBottomH As System.Windows.Forms.Label
    Friend WithEvents _marginBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents _marginTopH As System.Windows.Forms.Label
    ''' <summary>
    ''' This combo box is the project's WheelEventCancelComboBox type rather than a plain ComboBox.
    ''' Replacing it with the standard control would drop whatever behaviour that type adds.
    ''' </summary>
    Friend WithEvents _dateSource As Global.ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _evalSizeContainer As System.Windows.Forms.GroupBox
    Friend WithEvents _evalA4 As System.Windows.Forms.RadioButton
    Friend WithEvents _evalA3 As System.Windows.Forms.RadioButton
    Friend WithEvents _evalOrderContainer As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The field name must be kept exactly as written, because Handles clauses and other references
    ''' use this spelling.
    ''' </summary>
    Friend WithEvents _evalOrderNubmerOptionButton As System.Windows.Forms.RadioButton
    Friend WithEvents _evalOrderTypeOptionButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _mapOrientationContainer As System.Windows.Forms.GroupBox
    Friend WithEvents _byPortrait As System.Windows.Forms.RadioButton
    Friend WithEvents _byLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents _wholePagePrintCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _evalOptionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _forCheckEvalPrintCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _longTermApplianceInfoLabel As System.Windows.Forms.Label

#Region "印刷制御に使用する変数等の定義"
    ''' <summary>印刷対象シートコレクション</summary>
    Private _printDocuments As Belsara.PrintDocumentObjects.PrintDocumentCollection

    ''' <summary>グループ分類図の印刷用シートオブジェクト</summary>
    ''' <remarks>簡易グループ図の印刷制御に使用するシートオブジェクト</remarks>
    Private _mapDetailSheet As Belsara.PrintDocumentObjects.PrintSheetBase

    ''' <summary>評価項目コレクション</summary>
    ''' <remarks>MainFormの_evaluationItemと同じものを参照し保持する</remarks>
    Private _evaluationSelectList As Dictionary(Of Belsara.FixedDataObjects.EvaluationItemTypeKeys, Boolean)

    ''' <summary>長期使用構造等の印刷用シートオブジェクト</summary>
    Private _longTermSheet As Belsara.PrintDocumentObjects.PrintSheetOfLongTermSecurity221001 '17.10N

    ''' <summary>ツリーの選択状態から印刷対象を決定する対象とするシートのタイトル</summary>
    Private Const Nodes_GroupMap_Renewal As String = "【更新】グループ分類図"
    ''' <summary>
    ''' Tree node text is compared against these strings, so each must match the node title
    ''' character for character, including the full-width brackets.
    ''' </summary>
    Private Const Nodes_GroupMap_Lighting As String = "【光・視】グループ分類図"

    ''' <summary>ツリーの運用ノードのタイトル</summary>
    Private Const Nodes_GroupMaps As String = "グループ分類図"
    ''' <summary>
    ''' Each title joins the item number and its label. Most use half-width parentheses, but the 8-3
    ''' and 8-4 titles use full-width ones, so any node text compared with them must use the same
    ''' characters.
    ''' </summary>
    Private Const Nodes_GroupMap_2_1 As String = "2-1 感知警報(自住戸)"
    Private Const Nodes_GroupMap_2_2 As String = "2-2 感知警報(他住戸)"
    Private Const Nodes_GroupMap_2_3smoke As String = "2-3 避難安全対策(排煙方式)"
    Private Const Nodes_GroupMap_2_3shape As String = "2-3 避難安全対策(平面形状)"
    Private Const Nodes_GroupMap_2_4 As String = "2-4 脱出対策"
    Private Const Nodes_GroupMap_2_7 As String = "2-7 耐火等級(界壁及び界床)"
    Private Const Nodes_GroupMap_4_1 As String = "4-1 維持管理(専用配管)"
    Private Const Nodes_GroupMap_5_1 As String = "5-1 断熱等性能等級"
    Private Const Nodes_GroupMap_5_2 As String = "5-2 一次エネルギー消費量等級"
    Private Const Nodes_GroupMap_6_1 As String = "6-1 ホルムアルデヒド対策"
    Private Const Nodes_GroupMap_6_2 As String = "6-2 換気対策"
    Private Const Nodes_GroupMap_8_1 As String = "8-1 重量床衝撃音対策等級"
    Private Const Nodes_GroupMap_8_2 As String = "8-2 軽量床衝撃音対策等級"
    Private Const Nodes_GroupMap_8_3 As String = "8-3 透過損失等級（界壁）"
    Private Const Nodes_GroupMap_8_4 As String = "8-4 透過損失等級（外壁開口部）"
    Private Const Nodes_GroupMap_9_1 As String = "9-1 高齢者への配慮(専用部分)"
    Private Const Nodes_GroupMap_9_2 As String = "9-2 高齢者への配慮(共用部分)"
    Private Const Nodes_GroupMap_10_1 As String = "10-1 防犯に関すること" '20201007リリース

#End Region

End Class
End Namespace
