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
			' This requires an active page whose form is a UnitWorkPageFormBase, and a container
			' form that is a DwellingUnitContainer. With no Enabled check here, CType throws if
			' either does not hold.
			Dim containerKey As ZALLALOR.WorkPageContainerKeys = CType(Root.ActiveWorkPage.WorkPageForm, ZALLALOR.UnitWorkPageFormBase).ContainerKey
			Dim form As ZALLALOR.DwellingUnitContainer = CType(Root.ActiveDocument.WorkPages.WorkPageContainerCollection.Item(containerKey).ContainerForm, ZALLALOR.DwellingUnitContainer)
			' Passing the main window as owner keeps the modeless diagram above it.
			form.GroupDiagramForm.Show(Root.MainWindow)
		End Sub

	End Class

End Namespace
