' Holds the designer-side half of a Windows Forms page that extends LongTermWorkPageFormBase,
' declaring its check boxes, labels, text box, group boxes and panel as WithEvents fields. It also
' releases the designer's component container when the form is disposed. Two private Boolean flags
' sit beside the controls as the only non-control state declared here.
Imports Utility
Imports LocalCacheUtility
Imports VirtualExcel

Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class LongTermDeteriorationWooden
    Inherits LongTermWorkPageFormBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base class dispose run even if releasing the component
        ' container throws.
        Try
            ' When disposing is False (the finalizer path), managed components are left alone, and
            ' components stays Nothing if the designer never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same flag on lets LongTermWorkPageFormBase release its own resources
            ' under the same rule.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this partial class bind to these controls, and assigning
    ''' a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents _outerWallPillarCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _outerWallPillarCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _outerWallPillarCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _outerWallPillarCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockMainPanel5 As System.Windows.Forms.Panel
    Friend WithEvents _underfloorHeightGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _underfloorHeightCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _underfloorHeightCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _underfloorHeightLabel3 As System.Windows.Forms.Label
    Friend WithEvents _underfloorHeightLabel2 As System.Windows.Forms.Label
    Friend WithEvents _underfloorHeightLabel1 As System.Windows.Forms.Label
    Friend WithEvents _underfloorHeightCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _behindHutAreaGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _behindHutAreaCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _underfloorAreaGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _underfloorAreaCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel11 As System.Windows.Forms.Label
    Friend WithEvents _evaluationCredentialMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _evaluationCredentialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _evaluationCredentialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _evaluationCredentialMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _evaluationCredentialMethodCheckBox1 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Both flags start as False, and being Private they can only change from code within this
    ''' class.
    ''' </summary>
    Private _isNewFormat As Boolean
    Private _isEvaluation As Boolean

End Class
End Namespace
