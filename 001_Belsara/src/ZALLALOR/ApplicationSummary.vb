' Declares the fields of the ApplicationSummary work page, a designer-generated partial class
' deriving from WorkPageFormBase. It holds the WinForms controls, the column-index constants, the
' colours, the flags and the message texts that the page's logic reads and writes. All controls
' are Friend WithEvents, so methods can take their events through Handles clauses without wiring
' them by hand. Option Strict On forbids implicit narrowing, so values such as a picker's Date or
' a column Integer must be converted explicitly wherever they change type.
Option Explicit On
Option Strict On
Imports Belsara.DocumentObjects
Imports Belsara.Utilitys
Imports Belsara.Utility
Imports Belsara.FixedDataObjects
Imports Belsara.DatabaseAccess
Imports Belsara.AstAccessor
Imports Belsara.Erectors
Imports Belsara.Applications
Imports GrapeCity.Win.ElTabelleSheet

Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ApplicationSummary

    Inherits WorkPageFormBase

    ''' <summary>
    ''' In the usual designer pattern, non-visual components are added to this container so they can
    ''' be disposed along with the form; it stays Nothing when no such component is created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is a property in VB: assigning a new control detaches the
    ''' Handles-bound handlers from the old one and attaches them to the new one, and assigning
    ''' Nothing detaches them.
    ''' </summary>
    Friend WithEvents _evaluationCheckPanel As System.Windows.Forms.Panel
    Friend WithEvents _liquefyInfoProvideGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _liqueInfoUnOfferRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _liqueInfoOfferRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _evaluationThermaiColorLabel As System.Windows.Forms.Label
    Friend WithEvents _evaluationThermalLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The refer and regist buttons come in pairs numbered Part1 to Part5, declared from 5 down to
    ''' 1, first for managers and then for contractors; a new part needs both buttons so the pairing
    ''' stays even.
    ''' </summary>
    Friend WithEvents _registManagersPart5 As System.Windows.Forms.Button
    Friend WithEvents _referManagersPart5 As System.Windows.Forms.Button
    Friend WithEvents _registManagersPart4 As System.Windows.Forms.Button
    Friend WithEvents _referManagersPart4 As System.Windows.Forms.Button
    Friend WithEvents _registManagersPart3 As System.Windows.Forms.Button
    Friend WithEvents _referManagersPart3 As System.Windows.Forms.Button
    Friend WithEvents _registManagersPart2 As System.Windows.Forms.Button
    Friend WithEvents _referManagersPart2 As System.Windows.Forms.Button
    Friend WithEvents _registManagersPart1 As System.Windows.Forms.Button
    Friend WithEvents _referManagersPart1 As System.Windows.Forms.Button
    Friend WithEvents _registContractorPart5 As System.Windows.Forms.Button
    Friend WithEvents _referContractorPart5 As System.Windows.Forms.Button
    Friend WithEvents _registContractorPart4 As System.Windows.Forms.Button
    Friend WithEvents _referContractorPart4 As System.Windows.Forms.Button
    Friend WithEvents _registContractorPart3 As System.Windows.Forms.Button
    Friend WithEvents _referContractorPart3 As System.Windows.Forms.Button
    Friend WithEvents _registContractorPart2 As System.Windows.Forms.Button
    Friend WithEvents _referContractorPart2 As System.Windows.Forms.Button
    Friend WithEvents _registContractorPart1 As System.Windows.Forms.Button
    Friend WithEvents _referContractorPart1 As System.Windows.Forms.Button
    Friend WithEvents _liquefyInfoProvideGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _liquefyInfoRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents _liquefyInfoRadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents _longTermPanel As System.Windows.Forms.Panel
    Friend WithEvents _nonLongTermRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _longTermRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _headerLabel9 As System.Windows.Forms.Label
    Friend WithEvents _longTermDateGroupBox As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Value is a Date, the same type as _beforeScheduledApplicationDate. That field is a
    ''' structure, so it holds Date.MinValue until it is assigned.
    ''' </summary>
    Friend WithEvents _scheduledApplicationDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents _scheduledApplicationDateLabel As System.Windows.Forms.Label
    Friend WithEvents _longTermConstructionStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents __longTermConstructionStartDateLabel As System.Windows.Forms.Label
    Friend WithEvents _pagePowerOfAttorney As System.Windows.Forms.TabPage
    Friend WithEvents _scrollPanelAttorneys As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _applicantCompanyLabel As System.Windows.Forms.Label
    Friend WithEvents _applicantAddressLabel As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents _applicantNameLabel As System.Windows.Forms.Label
    Friend WithEvents _inputDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _proxyNameLabel As System.Windows.Forms.Label
    Friend WithEvents _proxyCompanyLabel As System.Windows.Forms.Label
    Friend WithEvents _buildingAddressLabel As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents _buildingNameLabel As System.Windows.Forms.Label
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents _changeBuildHouseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _buildHouseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _designHouseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _changeDesignHouseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents _makeAttorneysPrecautionButton As System.Windows.Forms.Button

#Region "定数"
    '申込者
    '－3列目メイン
    Private Const ApplicationColumnLeft As Integer = 2
    '－5列目メイン
    Private Const ApplicationColumnRight As Integer = 4

    '設計者
    '－2列目メイン
    Private Const DesignerColumnMain As Integer = 2
    '－3列目メイン
    Private Const DesignerColumnSub As Integer = 3
    '－4列目市区町村
    Private Const DesignerColumnCity As Integer = 4
    '－5列目番号
    Private Const DesignerColumnNum As Integer = 5
    '郵便番号空文字
    Private Const BlankZipCodeString As String = "___-____"

    '施工者
    Private Const ContractorColumnMain As Integer = 2
    ''' <summary>
    ''' The contractor columns repeat the designer's values: main 2, sub 3, city 4, number 5. Both
    ''' sections therefore read the same column positions, and changing one set without the other
    ''' makes them disagree.
    ''' </summary>
    Private Const ContractorColumnSub As Integer = 3
    Private Const ContractorColumnCity As Integer = 4
    Private Const ContractorColumnNum As Integer = 5

#End Region

#Region "メンバー変数"

    '親画面
    Private WithEvents _containerForm As ApplicationContainer

    'チェックグループマネージャ
    Private WithEvents _checkGroupManager As CheckGroupManager

    '熱橋設定


    Private _essentialColor As Color '必須項目の色
    ''' <summary>
    ''' Color is a structure, so _selectableColor and _normalCellColor, like _essentialColor, hold
    ''' Color.Empty until something assigns them.
    ''' </summary>
    Private _selectableColor As Color '条件により必須の色
    ''' <summary>
    ''' _saveRedraw and _dataLoading are Boolean fields, so both start as False.
    ''' </summary>
    Private _normalCellColor As Color 'セルの通常の色

    '再描画
    Private _saveRedraw As Boolean
    'データ表示中
    Private _dataLoading As Boolean
    '項目のリスト
    Private _evaluatItemSelectList As Dictionary(Of EvaluationItemTypeKeys, EvaluatCheckStats)

    '5-1又は5-2のいずれか選択必須
    Private Const _select51or52 As String = "5-1又は5-2のいずれか選択必須項目です。"
    ''' <summary>
    ''' The text says that editing is not allowed during change design or construction evaluation.
    ''' As a Private Const, like _select51or52, it is fixed at compile time and cannot be changed at
    ''' run time.
    ''' </summary>
    Private Const _noSelectEvalItem As String = "変更設計、建設評価時は編集できません。"

    '申込予定年月日
    Private _beforeScheduledApplicationDate As Date
#End Region

End Class

End Namespace
