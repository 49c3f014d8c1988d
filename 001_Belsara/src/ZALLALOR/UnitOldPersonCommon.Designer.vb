Option Explicit On
Option Strict On

Imports Belsara.ElTabelle
Imports System.ComponentModel

Namespace ZALLALOR
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class UnitOldPersonCommon
        Inherits UnitWorkPageFormBase

        Private components As System.ComponentModel.IContainer
        Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
        Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
        Friend WithEvents _rankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
        Friend WithEvents _differenceLevelGroupBox As System.Windows.Forms.GroupBox
        Friend WithEvents _differenceLevelCheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents _differenceLevelCheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents _nonDifferenceLevelCheckBox As System.Windows.Forms.CheckBox
        Friend WithEvents _passageNotApplicableCheckBox As System.Windows.Forms.CheckBox
        Friend WithEvents _definitiveMethodCheckBox As System.Windows.Forms.CheckBox
        Friend WithEvents _upDownAuxiliaryCheckBox As System.Windows.Forms.CheckBox
        Friend WithEvents _definitiveMethodLabel As System.Windows.Forms.Label
        Friend WithEvents _upDownAuxiliaryLabel As System.Windows.Forms.Label
        Friend WithEvents _walkAuxiliaryHandrailCheckBox As System.Windows.Forms.CheckBox
        Friend WithEvents _walkAuxiliaryHandrailLabel As System.Windows.Forms.Label
        Friend WithEvents _nonElevatorCheckBox As System.Windows.Forms.CheckBox
        Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
        Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
        Friend WithEvents _blockCommonStairsPanel As System.Windows.Forms.Panel
        Friend WithEvents _blockCommonPassagePanel As System.Windows.Forms.Panel
        Friend WithEvents _passageAntiFallGroupBox As System.Windows.Forms.GroupBox
        Friend WithEvents _passageAntiFallCheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents _passageAntiFallCheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents _passageWidthGroupBox As System.Windows.Forms.GroupBox
        Friend WithEvents _passageWidthCheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents _passageWidthCheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents _blockElevatorPanel As System.Windows.Forms.Panel
        Friend WithEvents _antiFallHandrailGroupBox As System.Windows.Forms.GroupBox
        Friend WithEvents _antiFallHandrailCheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents _antiFallHandrailCheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents _slopeGroupBox As System.Windows.Forms.GroupBox
        Friend WithEvents _slopeCheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents _slopeCheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents _riserGroupBox As System.Windows.Forms.GroupBox
        Friend WithEvents _riserCheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents _riserCheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents _elevatorUseGroupBox As System.Windows.Forms.GroupBox
        Friend WithEvents _elevatorUseCheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents _elevatorUseCheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents _formGroupBox As System.Windows.Forms.GroupBox
        Friend WithEvents _formCheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents _formCheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents _formCheckBox3 As System.Windows.Forms.CheckBox
        Friend WithEvents _blockElevatorPanel2 As System.Windows.Forms.Panel
        Friend WithEvents _elevatorSpecGroupBox As System.Windows.Forms.GroupBox
        Friend WithEvents _elevatorSpecCheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents _elevatorSpecCheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents _elevatorDifferenceLevelGroupBox As System.Windows.Forms.GroupBox
        Friend WithEvents _elevatorDifferenceLevelCheckBox3 As System.Windows.Forms.CheckBox
        Friend WithEvents _elevatorDifferenceLevelCheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents _elevatorDifferenceLevelCheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents _elevatorHallCheckBox As System.Windows.Forms.CheckBox
        Friend WithEvents _elevatorHallLabel As System.Windows.Forms.Label
        Friend WithEvents _widthLabel1 As System.Windows.Forms.Label
        Friend WithEvents _widthCheckBox As System.Windows.Forms.CheckBox
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
        Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
        Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
        Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
        Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
        Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
        Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
        Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
        Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
        Friend WithEvents _splitterPanel1 As System.Windows.Forms.Panel
        Friend WithEvents _notApplicableCheckBox As System.Windows.Forms.CheckBox
        Friend WithEvents _multiSelectableLabel1 As System.Windows.Forms.Label
        Friend WithEvents _multiSelectableLabel2 As System.Windows.Forms.Label

        Friend WithEvents _nonSharingStairsCheckBox As System.Windows.Forms.CheckBox
        '複数選択チェック
        Private _checkManagers As List(Of CheckGroupManager)

        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing Then
                    If Not (components Is Nothing) Then
                        components.Dispose()
                    End If
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class

End Namespace
