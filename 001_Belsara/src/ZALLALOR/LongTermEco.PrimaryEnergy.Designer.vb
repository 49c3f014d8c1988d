Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LongTermEcoPrimaryEnergy
    Inherits LongTermWorkPageFormBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _blockCredentialPanel As System.Windows.Forms.Panel
    Friend WithEvents _credentialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _credentialPartCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents _credentialMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockStandardPanel As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _newStandardCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _buildingEvalutionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _newStandardCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _std1OuterWallGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1OuterWallCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _std1VentHeatExchangeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1VentHeatExchangeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1CoolMethodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1CoolMethodCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1VentMethodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1VentMethodCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1HeatMethodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1HeatMethodCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1RoomAreaGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1RoomAreaCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _dimensionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _dimensionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _dimensionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _dimensionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _blockStd1Panel2 As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel6 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel8 As System.Windows.Forms.Label
    Friend WithEvents _std1HotWaterSourceGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1HotWaterSourceCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel7 As System.Windows.Forms.Label
    Friend WithEvents _std1HotWaterPipeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1HotWaterPipeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1SolarPowerGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1SolarPowerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1HotWaterTapGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1HotWaterTapCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1LightingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1LightingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1HotWaterBathtubGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1HotWaterBathtubCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1CoGenerationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1CoGenerationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1HotWaterSolarGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1HotWaterSolarCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel5 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel4 As System.Windows.Forms.Label
    Friend WithEvents _descriptionGroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _descriptionCheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionLabel8 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel7 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel6 As System.Windows.Forms.Label
    Friend WithEvents _buildingEvalutionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _buildingEvalutionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockStd2Panel1 As System.Windows.Forms.Panel
    Friend WithEvents _std2OuterWallGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std2OuterWallCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _std2OuterWallCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel9 As System.Windows.Forms.Label
    Friend WithEvents _blockStd1Panel3 As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel10 As System.Windows.Forms.Label
    Friend WithEvents _std1AirconGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1AirconCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1VentilationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1VentilationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1IlluminationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1IlluminationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1EfficientEnergyGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1EfficientEnergyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1HotWaterSupplyGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1HotWaterSupplyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _std1ElevatorGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _std1ElevatorCheckBox As System.Windows.Forms.CheckBox

    Private _pageInitializing As Boolean
    Private _selected_RC As Boolean

End Class
End Namespace
