' A command that shows the group classification diagram on the dwelling unit container that holds
' the active work page.
Option Strict On
Namespace Belsara.CommandObjects

	''' <summary>
	''' グループ分類図表示Command
	''' </summary>
	''' <remarks></remarks>
	Public Class ShowGroupDiagramCommand
		Inherits Belsara.CommandObjects.Command

		Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
			MyBase.New(ownerCollection, image)
		End Sub

		Public Overrides ReadOnly Property Text() As String
			Get
				Return "グループ分類図の表示"
			End Get
		End Property

		Public Overrides Sub Click()
			' Under Option Strict these CType casts throw when the active page form is not a
			' UnitWorkPageFormBase or its container form is not a DwellingUnitContainer.
			Dim containerKey As ZALLALOR.WorkPageContainerKeys = CType(Root.ActiveWorkPage.WorkPageForm, ZALLALOR.UnitWorkPageFormBase).ContainerKey
			Dim form As ZALLALOR.DwellingUnitContainer = CType(Root.ActiveDocument.WorkPages.WorkPageContainerCollection.Item(containerKey).ContainerForm, ZALLALOR.DwellingUnitContainer)
			' ページの分類図ボタンと同じく表示する
			form.VisibleGroupDiagram = True
		End Sub

	End Class

End Namespace
