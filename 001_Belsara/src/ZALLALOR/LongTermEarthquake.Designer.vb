Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LongTermEarthquake
    Inherits ZALLALOR.LongTermWorkPageFormBase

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
    Friend WithEvents _descriptionNewPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionNewCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionNewTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionNewLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionNewTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionNewLabel2 As System.Windows.Forms.Label
    Friend WithEvents _descriptionNewLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionNewHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _blockIsolationTopPanel As System.Windows.Forms.Panel
    Friend WithEvents _displayItemHeaderLabel3 As System.Windows.Forms.Label
    Friend WithEvents _blockOtherRankPanel As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _otherRankCollapseGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _otherRankCollapseCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _otherRankCollapseCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _displayItemHeaderLabel2 As System.Windows.Forms.Label
    Friend WithEvents _descriptionNewCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionNewCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionNewCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _isolationH12SubCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _isolationDocumentCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _isolationH12CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _isolationH12SubCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents _blockOtherCalcMethodWoodenPanel As System.Windows.Forms.Panel
    Friend WithEvents _calcWallQuantityPanel As System.Windows.Forms.Panel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents _otherWoodenCalcMethodCheckBox1SubA1 As System.Windows.Forms.CheckBox
    Friend WithEvents _otherWoodenCalcMethodCheckBox1SubA2 As System.Windows.Forms.CheckBox
    Friend WithEvents _otherWoodenCalcMethodCheckBox1SubB1 As System.Windows.Forms.CheckBox
    Friend WithEvents _otherWoodenCalcMethodCheckBox1SubB2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents _otherWoodenCalcMethodMinisterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _otherWoodenCalcMethodCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _otherWoodenCalcMethodCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _otherWoodenCalcMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _otherWoodenCalcMethodCheckBox2Sub As System.Windows.Forms.CheckBox
    Friend WithEvents _otherWoodenCalcMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _otherWoodenCalcMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel6 As System.Windows.Forms.Label
    Friend WithEvents _blockOtherCredentialNewPanel As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _openingSpecNewGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _credentialNewCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodNewCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodNewCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialNumberNewTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _credentialNumberNewLabel As System.Windows.Forms.Label
    Friend WithEvents _blockLimitStrengthPanel As System.Windows.Forms.Panel
    Friend WithEvents _limitStrengthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel7 As System.Windows.Forms.Label
    Friend WithEvents _blockOtherCalcMethodPanel As System.Windows.Forms.Panel
    Friend WithEvents _otherCalcMethodMinisterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _otherCalcMethodCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _otherCalcMethodCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _otherCalcMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _otherCalcMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _otherCalcMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
    Friend WithEvents _blockStructurePanel As System.Windows.Forms.Panel
    Friend WithEvents _structureGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _structureOtherCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _structureIsolationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _blockMainPanel As System.Windows.Forms.Panel
    Friend WithEvents _seismicIsolationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _seismicIsolationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _otherGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _otherCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _limitStrengthGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _limitStrengthCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _limitStrengthCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockOpeningPanel As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _openingSpecGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _credentialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _blockLimitStrengthWoodenPanel As System.Windows.Forms.Panel
    Friend WithEvents _limitStrengthWoodenCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _limitStrengthWoodenCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel8 As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents _otherCalcMethodCheckBox2Rank1 As System.Windows.Forms.CheckBox
    Friend WithEvents _evaluationCredentialMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _evaluationCredentialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _evaluationCredentialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _evaluationCredentialMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _evaluationCredentialMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _labelOtherRankCollapseWarning As System.Windows.Forms.Label

    Private _isNewFormat As Boolean
    Private _isEvaluation As Boolean
    Private _isEvaluationRank As Integer

End Class
End Namespace
