' Declares the designer-side part of a Windows Forms work page, derived from WorkPageFormBase, for
' recording ground and liquefaction findings on a property. The groups cover ground exploration,
' groundwater level, liquefaction index, residential lot preparation, related works and a free
' memo. Most items pair There/None/UnKnown radio buttons with remark or detail text boxes, plus a
' There/None pair of material check boxes. Integer constants, and a sorted list that keeps text
' boxes in ascending integer-key order, sit beside the controls. Dispose frees the designer's
' component container before handing off to the base form.
Imports Belsara.Utilitys.CommonUtility
Imports Belsara.ElTabelle
Imports System.Runtime.InteropServices
Imports Belsara.BaseCollections
Imports Belsara.Utilitys

Namespace ZALLALOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ApplicationLiquefaction
    Inherits WorkPageFormBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' The managed component container is released only when disposing is True, meaning
            ' Dispose was called explicitly rather than from finalization, and only when the
            ' designer actually created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on so WorkPageFormBase can apply the same
            ' explicit-versus-finalizer distinction to its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls' events through Handles
    ''' clauses, and rewires those handlers whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents _relatedWorksReportThereCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _relatedWorksPlanTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Radio buttons only exclude one another when they share a parent container, so the
    ''' There/None/UnKnown choices in each group depend on where they are placed, not on their field
    ''' names.
    ''' </summary>
    Friend WithEvents _relatedWorksUnKnownRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _relatedWorksNoneRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _relatedWorksThereRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' These There/None pairs are check boxes, so checking one does not clear the other; any
    ''' either-or behaviour has to be enforced by code, not by the control type.
    ''' </summary>
    Friend WithEvents _sitePreparationNoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _sitePreparationThereCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _residentialLotsRemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _residentialLotsUnKnownRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _residentialLotsNoneRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _residentialLotsThereRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This field has only There and None radio buttons, so the liquefaction index offers two
    ''' states where the other groups offer three.
    ''' </summary>
    Friend WithEvents _liquefyIndexTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _liquefyIndexNoneRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _liquefyIndexThereRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' The group boxes held in named fields may be accessed from code, while the numbered Label and
    ''' GroupBox fields appear to carry only fixed captions.
    ''' </summary>
    Friend WithEvents _waterLevelGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _waterLevelMesMethodTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _waterLevelRemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _waterLevelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _waterLevelUnKnownRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _waterLevelNoneRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _waterLevelThereRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _groundExplorationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _groundExpSpecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groundExpRemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groundExpMethodTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groundExpUnKnownRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _groundExpNoneRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _groundExpThereRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents _sampleNoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _sampleThereCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _globalMemoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _globalMemoGroupBox As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each material pair follows the same There/None check box pattern, so a change to one pair's
    ''' behaviour usually needs repeating across all seven.
    ''' </summary>
    Friend WithEvents _groundExpMaterialNoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _groundExpMaterialThereCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _baseWorksMaterialNoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _baseWorksMaterialThereCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _otherWorksMaterialNoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _otherWorksMaterialThereCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _relatedWorksMaterialNoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _relatedWorksMaterialThereCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _residentialLotsMaterialNoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _residentialLotsMaterialThereCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _liquefyIndexMaterialNoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _liquefyIndexMaterialThereCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _waterLevelMaterialNoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _waterLevelMaterialThereCheckBox As System.Windows.Forms.CheckBox

#Region "メンバー"


#Region "テキストボックスバイト数定数"

    ''' <summary>
    ''' Const members with no access modifier are Private in Visual Basic, so these limits can be
    ''' used only inside this class, and they are fixed when the code is compiled.
    ''' </summary>
    Const _textBytes_1 As Integer = 94
    Const _textBytes_2 As Integer = 88
    Const _textBytes_3 As Integer = 84
    Const _otherHistBytes As Integer = 30
    Const _memoBytes As Integer = 150
    Const _indexBytes As Integer = 300
    Const _grobalMemoBytes As Integer = 200
#End Region

#Region " テキストボックスリスト "

    ''' <summary>テキストボックスを格納するリスト</summary>
    Private _textBoxList As SortedList(Of Integer, System.Windows.Forms.TextBox)

#End Region

#Region " チェックグループマネージャー "

#Region " 対象物件 "

#Region "地盤調査"

#End Region

#Region " 地下水位・液状化指標"

#End Region

#Region "造成計画等"

#End Region

#Region "工事記録"

#End Region

#End Region

#End Region

#Region " コンテナーフォーム"

#End Region

#End Region

End Class

End Namespace
