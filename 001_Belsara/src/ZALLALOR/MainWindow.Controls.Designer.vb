#Region " クラス概要 "
''' --------------------------------------------------------------------------------
'''  クラス    : ZALLALOR
'''  クラス名  : MainWindow
'''  クラス概要: 画面フォームクラス部分
''' --------------------------------------------------------------------------------
#End Region
Namespace ZALLALOR
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

#Region " コントロール"
    ''' <summary>MenuStrip</summary>
    Private WithEvents _mainWindowMenuStrip As System.Windows.Forms.MenuStrip
    Private WithEvents filesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents newMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents openMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents closeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents fileSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents saveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents saveAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents fileSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents printMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents accessHistryStartSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents accessHistryEndSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents exitMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents editsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents cutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents copyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents pasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents editSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents insertRowPasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents insertRowMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents editSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents clearMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents editSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents editCellMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents editSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents selectAllMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents viewsMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents _groupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents optionMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents helpsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents helpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents helpSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents homePageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents licenseSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents licenseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents helpSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents aboutMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents _mainToolStrip As System.Windows.Forms.ToolStrip
    Private WithEvents newToolButton As System.Windows.Forms.ToolStripButton
    Private WithEvents openToolButton As System.Windows.Forms.ToolStripButton
    Private WithEvents saveToolButton As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents printToolButton As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator

    Private WithEvents cutToolButton As System.Windows.Forms.ToolStripButton
    Private WithEvents copyToolButton As System.Windows.Forms.ToolStripButton
    Private WithEvents pasteToolButton As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator

    Private WithEvents clearToolButton As System.Windows.Forms.ToolStripButton
    Private WithEvents deleteToolButton As System.Windows.Forms.ToolStripButton
    Private WithEvents insertRowToolButton As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator

    Private WithEvents _mainStatusStrip As System.Windows.Forms.StatusStrip
    Private WithEvents mainStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents mainStatusSheetCelcedLabel As System.Windows.Forms.ToolStripStatusLabel
#End Region

#Region " コントロール"
    Private WithEvents _mainContextMenuStrip As System.Windows.Forms.ContextMenuStrip
#End Region

#Region " コントロール"
    Friend WithEvents _clientAreaPane As System.Windows.Forms.Panel
    Friend WithEvents _menuContainer As System.Windows.Forms.Panel
    Friend WithEvents _projectInformationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _checkCompletedButton As System.Windows.Forms.Button
    ''' <summary>改訂履歴ボタン</summary>
    Friend WithEvents _revisionHistoryButton As System.Windows.Forms.Button
    Friend WithEvents _isueReceptNumberButton As System.Windows.Forms.Button
    Friend WithEvents _printCompareIDLabel As System.Windows.Forms.Label
    Friend WithEvents _receiptDateLabel As System.Windows.Forms.Label
    Friend WithEvents _receiptDateTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _lastUpdateDateLabel As System.Windows.Forms.Label
    Friend WithEvents _receiptNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _collationIDTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _receiptNumberTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _lastUpdateDateTitleLabel As System.Windows.Forms.Label
    ''' <summary>件名ラベル</summary>
    Friend WithEvents _projectNameTitleLabel As System.Windows.Forms.Label
#End Region

#Region " ユニットメニュー "
    Friend WithEvents _unitGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _menuUnitSoundLabel As System.Windows.Forms.Label
    Friend WithEvents _menuUnitSecurityLabel As System.Windows.Forms.Label
    Friend WithEvents _menuUnitOldPersonExclusiveLabel As System.Windows.Forms.Label
    Friend WithEvents _menuUnitLightLabel As System.Windows.Forms.Label
    Friend WithEvents _menuUnitAirLabel As System.Windows.Forms.Label
    Friend WithEvents _menuUnitThermalLabel As System.Windows.Forms.Label
    Friend WithEvents _menuUnitRenewalLabel As System.Windows.Forms.Label
    Friend WithEvents _menuUnitMaintenanceLabel As System.Windows.Forms.Label
    Friend WithEvents _menuUnitFireLabel As System.Windows.Forms.Label

    Friend WithEvents _menuUnitSoundButton As System.Windows.Forms.Button
    Friend WithEvents _menuUnitSecurityButton As System.Windows.Forms.Button
    Friend WithEvents _menuUnitOldPersonExclusiveButton As System.Windows.Forms.Button
    Friend WithEvents _menuUnitLightButton As System.Windows.Forms.Button
    Friend WithEvents _menuUnitAirButton As System.Windows.Forms.Button
    Friend WithEvents _menuUnitThermalButton As System.Windows.Forms.Button
    Friend WithEvents _menuUnitRenewalButton As System.Windows.Forms.Button
    Friend WithEvents _menuUnitMaintenanceButton As System.Windows.Forms.Button
    Friend WithEvents _menuUnitFireButton As System.Windows.Forms.Button
#End Region

#Region " 建物メニュー "
    Friend WithEvents _buildingGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _menuBuildingUpdateLabel As System.Windows.Forms.Label
    Friend WithEvents _menuBuildingMaintenanceLabel As System.Windows.Forms.Label
    Friend WithEvents _menuBuildingDeterirationLabel As System.Windows.Forms.Label
    Friend WithEvents _menuBuildingFireLabel As System.Windows.Forms.Label
    Friend WithEvents _menuBuildingStructureLabel As System.Windows.Forms.Label

    Friend WithEvents _menuBuildingUpdateButton As System.Windows.Forms.Button
#End Region

End Class
End Namespace
