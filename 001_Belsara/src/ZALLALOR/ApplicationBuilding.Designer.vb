Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ApplicationBuilding
    Inherits WorkPageFormBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _relation4 As System.Windows.Forms.CheckBox
    Friend WithEvents _relation3 As System.Windows.Forms.CheckBox
    Friend WithEvents _relation2 As System.Windows.Forms.CheckBox
    Friend WithEvents _relation1 As System.Windows.Forms.CheckBox
    Friend WithEvents _disasterPrevention3 As System.Windows.Forms.CheckBox
    Friend WithEvents _disasterPrevention2 As System.Windows.Forms.CheckBox
    Friend WithEvents _disasterPrevention1 As System.Windows.Forms.CheckBox
    Friend WithEvents _cityPlanArea3 As System.Windows.Forms.CheckBox
    Friend WithEvents _cityPlanArea2 As System.Windows.Forms.CheckBox
    Friend WithEvents _cityPlanArea13 As System.Windows.Forms.CheckBox
    Friend WithEvents _cityPlanArea12 As System.Windows.Forms.CheckBox
    Friend WithEvents _cityPlanArea11 As System.Windows.Forms.CheckBox
    Friend WithEvents _cityPlanArea1 As System.Windows.Forms.CheckBox
    Friend WithEvents _memo As System.Windows.Forms.TextBox
    Friend WithEvents _HMemo As System.Windows.Forms.Label
    Friend WithEvents _otherItem As System.Windows.Forms.TextBox
    Friend WithEvents _HOtherItem As System.Windows.Forms.Label
    Friend WithEvents _HRelation As System.Windows.Forms.Label
    Friend WithEvents _HAPartOf As System.Windows.Forms.Label
    Friend WithEvents _HStructure As System.Windows.Forms.Label
    Friend WithEvents _TLowerFloor As System.Windows.Forms.Label
    Friend WithEvents _lowerFloor As System.Windows.Forms.TextBox
    Friend WithEvents _HLowerFloor As System.Windows.Forms.Label
    Friend WithEvents _TUpperFloor As System.Windows.Forms.Label
    Friend WithEvents _upperFloor As System.Windows.Forms.TextBox
    Friend WithEvents _HUpperFloor As System.Windows.Forms.Label
    Friend WithEvents _HFloor As System.Windows.Forms.Label
    Friend WithEvents _TCaughtHeight As System.Windows.Forms.Label
    Friend WithEvents _caughtHeight As System.Windows.Forms.TextBox
    Friend WithEvents _HCaughtHeight As System.Windows.Forms.Label
    Friend WithEvents _TTatalHeight As System.Windows.Forms.Label
    Friend WithEvents _tatalHeight As System.Windows.Forms.TextBox
    Friend WithEvents _HTatalHeight As System.Windows.Forms.Label
    Friend WithEvents _HHeight As System.Windows.Forms.Label
    Friend WithEvents _TTargetAmount As System.Windows.Forms.Label
    Friend WithEvents _targetAmount As System.Windows.Forms.TextBox
    Friend WithEvents _HTargetAmount As System.Windows.Forms.Label
    Friend WithEvents _TUnitAmount As System.Windows.Forms.Label
    Friend WithEvents _unitAmount As System.Windows.Forms.TextBox
    Friend WithEvents _HUnitAmount As System.Windows.Forms.Label
    Friend WithEvents _HAmount As System.Windows.Forms.Label
    Friend WithEvents _TTotalArea As System.Windows.Forms.Label
    Friend WithEvents _totalArea As System.Windows.Forms.TextBox
    Friend WithEvents _HTotalArea As System.Windows.Forms.Label
    Friend WithEvents _TConstructionArea As System.Windows.Forms.Label
    Friend WithEvents _constructionArea As System.Windows.Forms.TextBox
    Friend WithEvents _HConstructionArea As System.Windows.Forms.Label
    Friend WithEvents _HConstructionMethod As System.Windows.Forms.Label
    Friend WithEvents _TLotArea As System.Windows.Forms.Label
    Friend WithEvents _lotArea As System.Windows.Forms.TextBox
    Friend WithEvents _HLotArea As System.Windows.Forms.Label
    Friend WithEvents _HDisasterPrevention As System.Windows.Forms.Label
    Friend WithEvents _HCityPlanArea As System.Windows.Forms.Label
    Friend WithEvents _Hdisplay As System.Windows.Forms.Label
    Friend WithEvents _HAdress As System.Windows.Forms.Label
    Friend WithEvents _cityPlanAreaBase As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _adressCity As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _displayNumber As System.Windows.Forms.TextBox
    Friend WithEvents _displayTown As System.Windows.Forms.TextBox
    Friend WithEvents _displayCity As System.Windows.Forms.TextBox
    Friend WithEvents _HdisplayNumber As System.Windows.Forms.Label
    Friend WithEvents _HdisplayTown As System.Windows.Forms.Label
    Friend WithEvents _HdisplayCity As System.Windows.Forms.Label
    Friend WithEvents _HdisplayPref As System.Windows.Forms.Label
    Friend WithEvents _adressNumber As System.Windows.Forms.TextBox
    Friend WithEvents _adressTown As System.Windows.Forms.TextBox
    Friend WithEvents _aPartOf As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _structure As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _dummyLabel As System.Windows.Forms.Label
    Friend WithEvents _adressPref As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _displayPref As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _multiSelectableLabel As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents _houseTerrace As System.Windows.Forms.CheckBox
    Friend WithEvents _houseApartment As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _name As System.Windows.Forms.TextBox
    Friend WithEvents _HName As System.Windows.Forms.Label
    Friend WithEvents tipsForBuilding As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents _ChgMaeTTargetAmount As System.Windows.Forms.Label
    Friend WithEvents _ChgMaeHTargetAmount As System.Windows.Forms.Label
    Friend WithEvents _ChgAtoHUnitAmount As System.Windows.Forms.Label
    Friend WithEvents _ChgAtoHTargetAmount As System.Windows.Forms.Label
    Friend WithEvents _ChgMaetargetAmount As System.Windows.Forms.Label
    Friend WithEvents _areaOwnedHousePanel As System.Windows.Forms.Panel
    Friend WithEvents _areaOwnedHouseLabel As System.Windows.Forms.Label
    Friend WithEvents _areaOwnedHouseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _noAreaOwnedHouseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _areaOwnedHouseExplanationLabel As System.Windows.Forms.Label
End Class
End Namespace
