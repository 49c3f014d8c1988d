Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildingDeteriorationWooden
    Inherits BuildingWorkPageFormBase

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
    Friend WithEvents _topMainPanel1 As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _credentialMethodLabel As System.Windows.Forms.Label
    Friend WithEvents _credentialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _credentialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _credentialMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _displayItemHeaderLabel2 As System.Windows.Forms.Label
    Friend WithEvents _outerWallStructureGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _outerWallPillarGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _outerWallOtherCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _outerWallK3CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _outerWallStructureCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _rankGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _rankCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _rankCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _rankCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _foundationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _foundationCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _foundationCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _plywoodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _plywoodCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _blockMainPanel2 As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _waterproofDressingRoomGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _waterproofDressingRoomCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _waterproofDressingRoomCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _waterproofDressingRoomCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _waterproofBathroomGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _waterproofBathroomCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _waterproofBathroomCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _waterproofBathroomCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _preservativeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _preservativeCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _preservativeCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _preservativeCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _preservativeCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
    Friend WithEvents _termiteRepellingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _termiteRepellingCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _termiteRepellingCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _termiteRepellingDetailCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _termiteRepellingDetailCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _termiteRepellingDetailCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockMainPanel4 As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel7 As System.Windows.Forms.Label
    Friend WithEvents _foundationHeightCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel6 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel8 As System.Windows.Forms.Label
    Friend WithEvents _groundDampproofGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _dampproofMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _dampproofMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _dampproofMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _underFloorVentilationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _basicInsulationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _atticSpaceVentilationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _atticSpaceVentilationCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _atticSpaceVentilationCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _underFloorVentilationDetailCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _underFloorVentilationDetailCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _underFloorVentilationDetailCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents _underFloorVentilationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents _blockMainPanel5 As System.Windows.Forms.Panel
    Friend WithEvents _otherStructureMaterialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel9 As System.Windows.Forms.Label
    Friend WithEvents _blockMainPanel3 As System.Windows.Forms.Panel
    Friend WithEvents _blockMainPanel1point5 As System.Windows.Forms.Panel
    Friend WithEvents _foundationCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _plywoodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _nonOuterWallStructureCheckBox As System.Windows.Forms.CheckBox

End Class
End Namespace
