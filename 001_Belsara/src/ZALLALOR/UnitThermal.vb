' Partial form class, a page derived from UnitWorkPageFormBase, that declares its text box, label
' and check box controls and cleans up its designer container on disposal. The controls are only
' declared here and are not created or placed. The same class also holds check group managers, an
' omit flag and a dictionary from integer keys to check boxes, none of which are assigned here.
Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UnitThermal
    Inherits UnitWorkPageFormBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' The container is released only on explicit disposal (disposing True), not from the
            ' finalizer path. The null test covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form releases its own resources after the contained components are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in this partial class bind to these controls.
    ''' Friend exposes them to other code in the same assembly.
    ''' </summary>
    Friend WithEvents _heatBridgeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _heatBridgeLabel As System.Windows.Forms.Label
    Friend WithEvents _heatBridgeCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _heatBridgeCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _heatBridgeCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
    Friend WithEvents _vapourBarrierCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _vapourBarrierCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _aeratedZoneCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _aeratedZoneCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _heatBridgeCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _heatBridgeCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _newStandardOtherDivisionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

#Region "   ユーザー定義プロパティ  "
    '**** 面积計算ルールチェック表示グループ ****
    '**** 規格：チェック表示グループ ****

    '**** 熱量計算(内部仕上パネル)：断熱材仕様のチェックグループ ****
    Private _heatLossCoefCheckManager As CheckGroupManager
    '**** 熱量計算の：熱貫流率(体)のチェックグループ ****
    Private _heatThroughBodyCheckManager As CheckGroupManager
    '**** 熱量計算の：熱貫流率(開口部)のチェックグループ ****
    Private _heatThroughOpeningCheckManager As CheckGroupManager
    '**** 熱量計算の：熱貫流率(日射取得)のチェックグループ ****
    Private _heatThroughSolarCheckManager As CheckGroupManager

    'ページを初期化中か示す
    ''' <summary>
    ''' Like _pageInitializing above, these flags start as False until code sets them. Any check
    ''' that reads them before the page is loaded sees False.
    ''' </summary>
    Private _isOmitSpec As Boolean


    ''' <summary>
    ''' Dictionary key=等級, value=等級CheckBox
    ''' </summary>
    Dim _hiddenRankCheckBoxes As Dictionary(Of Integer, CheckBox)
#End Region

End Class
End Namespace
