' Declares the controls and disposal for a Windows Forms work page built on UnitWorkPageFormBase.
' Its layout is a tab control plus group boxes, each pairing a header label area with one or more
' check boxes for topics such as solar power, cogeneration, ventilation, heating, cooling, hot
' water, lighting and standards. Disposal releases the component container first and then hands
' off to the base form. Four private fields keep page state alongside the controls.
Imports Belsara.UserControlObjects

Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UnitThermalPrimaryEnergy
    Inherits UnitWorkPageFormBase

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class is disposed even when releasing the
        ' component container throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), not from
            ' a finalizer, and the container is Nothing when no non-visual component was ever
            ' added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base form release its own controls and handle
            ' with the same explicit-versus-finalizer distinction.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and Friend
    ''' exposes the controls to other code in the same assembly.
    ''' </summary>
    Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel8 As System.Windows.Forms.Label
    Friend WithEvents _std1SolarPowerGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1SolarPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1CoGenerationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1CoGenerationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _blockStd1Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The TabPage fields below are declared out of numeric order; field declaration order has no
    ''' effect on the order of pages in the tab control.
    ''' </summary>
    Friend WithEvents _dummyTabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents _std2StandardGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std2StandardCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _std2VentHeatExchangeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std2VentHeatExchangeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std2CoolingMethodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std2VentMethodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std2VentMethodCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std2HeatingMethodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std2HeatingMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel11 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel10 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel9 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel12 As System.Windows.Forms.Label
    Friend WithEvents _std2HotWaterCoolingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std2HotWaterCoolingCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _std2HotWaterCoolingCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _std2CoolingMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _std2CoolingMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _std2HeatingMethodCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _std2HeatingMethodCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _std2HeatingMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _std2HeatingMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel13 As System.Windows.Forms.Label
    Friend WithEvents _std2LightingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std2LightingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std2StandardCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _std2StandardCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents _std2Standard2GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std2Standard2CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel14 As System.Windows.Forms.Label
    Friend WithEvents _std2Standard2CheckBox2 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These Boolean fields start as False and stay False until code assigns them.
    ''' </summary>
    Private _pageInitializing As Boolean
    Private _isOver221001 As Boolean
    Private _checkControl As Boolean
    ''' <summary>
    ''' This field is declared without WithEvents, so no Handles clause can bind to it; it only
    ''' holds a reference to a check box.
    ''' </summary>
    Private _saveCheckBox5_2_Class6 As System.Windows.Forms.CheckBox

End Class
End Namespace
