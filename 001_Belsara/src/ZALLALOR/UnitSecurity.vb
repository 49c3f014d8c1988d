Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports Zaltemex.Units.CommonUnitFunctions

Namespace ZALLALOR

	<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
	Partial Public Class UnitSecurity
		Inherits UnitWorkPageFormBase

#Region " Windows Form Designer generated code "

		'Form overrides dispose to clean up the component list.
		<System.Diagnostics.DebuggerNonUserCode()>
		Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
			' Try/Finally makes MyBase.Dispose run even if disposing the component container
			' throws, so the base form is released either way.
			Try
				' When disposing is False the call comes from the finalizer, and other managed
				' objects must not be touched then; only the base class cleanup runs.
				If disposing Then
					' components stays Nothing when the designer added no component that needs a
					' container, so this check avoids a NullReferenceException.
					If Not (components Is Nothing) Then
						components.Dispose()
					End If
				End If
			Finally
				MyBase.Dispose(disposing)
			End Try
		End Sub


		'Required by the Windows Form Designer
		Private components As System.ComponentModel.IContainer

		Friend WithEvents _a4_CheckBox3 As System.Windows.Forms.CheckBox
		Friend WithEvents _a4_CheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _a4_CheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _bi4_GroupBox As System.Windows.Forms.GroupBox
		Friend WithEvents Label13 As System.Windows.Forms.Label
		Friend WithEvents Label14 As System.Windows.Forms.Label
		Friend WithEvents _bi4_CheckBox1b As System.Windows.Forms.CheckBox
		Friend WithEvents _bi4_CheckBox3 As System.Windows.Forms.CheckBox
		Friend WithEvents _bi4_CheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _bi4_CheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _entranceCheckBox4 As System.Windows.Forms.CheckBox
		Friend WithEvents _c4_GroupBox As System.Windows.Forms.GroupBox
		Friend WithEvents Label15 As System.Windows.Forms.Label
		Friend WithEvents Label16 As System.Windows.Forms.Label
		Friend WithEvents _c4_CheckBox1b As System.Windows.Forms.CheckBox
		Friend WithEvents _c4_CheckBox3 As System.Windows.Forms.CheckBox
		Friend WithEvents _c4_CheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _c4_CheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _bii4_GroupBox As System.Windows.Forms.GroupBox
		Friend WithEvents Label17 As System.Windows.Forms.Label
		Friend WithEvents Label18 As System.Windows.Forms.Label
		Friend WithEvents _bii4_CheckBox1b As System.Windows.Forms.CheckBox
		Friend WithEvents _bii4_CheckBox3 As System.Windows.Forms.CheckBox
		Friend WithEvents _bii4_CheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _bii4_CheckBox1 As System.Windows.Forms.CheckBox
		''' <summary>
		''' The layer checkboxes are numbered 2 to 4, matching _floor2Panel to _floor4Panel; floor 1
		''' has no layer checkbox.
		''' </summary>
		Friend WithEvents _maisonetteCheckBox As System.Windows.Forms.CheckBox
		Friend WithEvents _layer4CheckBox As System.Windows.Forms.CheckBox
		Friend WithEvents _layer3CheckBox As System.Windows.Forms.CheckBox
		Friend WithEvents _layer2CheckBox As System.Windows.Forms.CheckBox
		''' <summary>
		''' Each _entranceOtherCheckBoxN shares its digit with _entranceCheckBoxN, so the pair for
		''' one floor is found by the same number.
		''' </summary>
		Friend WithEvents _entranceOtherCheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _entranceOtherCheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _entranceOtherCheckBox3 As System.Windows.Forms.CheckBox
		Friend WithEvents _entranceOtherCheckBox4 As System.Windows.Forms.CheckBox
		''' <summary>
		''' The description area has three checkboxes, three text boxes and three numbered labels,
		''' tied together by a shared digit; with only three of each, that digit does not map onto
		''' the four floors.
		''' </summary>
		Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
		Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
		Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
		Friend WithEvents Label3 As System.Windows.Forms.Label
		Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
		Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
		Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
		Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
		Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
		Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
#End Region
		' der erste Floor ist 1 , keine 0, da sonst die Liste verwirrend wäre
		Private _floorPages As List(Of Panel)

#Region "CheckGroupManager Definitions"
		''' <summary>
		''' Manager for check groups on page (any kind of check boxes).
		''' </summary>
		Private WithEvents _checkGroupManager As CheckGroupManager
		''' <summary>
		''' Manager for radio check  groups on page for entrance check boxes above floor 2.
		''' </summary>
		Private WithEvents _entranceCheckGroupManager2 As CheckGroupManager
		''' <summary>
		''' Manager for radio check  groups on page for entrance check boxes above floor 3.
		''' </summary>
		Private WithEvents _entranceCheckGroupManager3 As CheckGroupManager
		''' <summary>
		''' Manager for radio check  groups on page for entrance check boxes above floor 4.
		''' </summary>
		Private WithEvents _entranceCheckGroupManager4 As CheckGroupManager

		''' <summary>
		''' List of all check group managers for the security units description
		''' </summary>
		Private _checkGroups As List(Of CheckGroupManager)

#End Region

	End Class

End Namespace
