Namespace ZALLALOR
Partial Class BuildingStructDetail
    Inherits ZALLALOR.BuildingWorkPageFormBase

    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _descriptionCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel0 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents _groundImproveComboBox1 As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _groundSurveyMethodComboBox1 As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _groundImproveComboBox2 As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _groundSurveyMethodComboBox2 As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _blockImprovePanel As System.Windows.Forms.Panel
    Friend WithEvents _improveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _improveMethodTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _improveMethodTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _improveMethodComboBox2 As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _improveMethodComboBox1 As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _improveMethodLabel2 As System.Windows.Forms.Label
    Friend WithEvents _improveModeCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _improveModeCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _improveMethodLabel1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents _improveModeTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _improveModeTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _improveGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _improveFormCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _improveFormCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _improveFormTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _improveFormCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _improveFormCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents _improveStructureMethodTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _improveStructureMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _improveStructureMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents _displayItemHeaderLabel5 As System.Windows.Forms.Label
    Friend WithEvents _improveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _descriptionCheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox10 As System.Windows.Forms.CheckBox

    Public Event MinisterCheckedChanged As MinisterCheckedChangedEventHandler

    Private WithEvents _structureCheckGroupManager As CheckGroupManager
    Private WithEvents _isolationRankWindCheckGroupManager As CheckGroupManager
End Class
End Namespace
