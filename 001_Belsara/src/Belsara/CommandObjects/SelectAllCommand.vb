' A command that selects everything in the active work page's sheet, available only when a work
' page is active and the shared focused control is an ElTabelle Sheet.
Namespace Belsara.CommandObjects

    ''' <summary>
    ''' 全選択Command
    ''' </summary>
    ''' <remarks></remarks>
	Public Class SelectAllCommand
		Inherits Belsara.CommandObjects.Command


		Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
			MyBase.New(ownerCollection, image)
		End Sub

		Public Overrides ReadOnly Property Text() As String
			Get
				Return "すべて選択"
			End Get
		End Property

		Public Overrides ReadOnly Property Enabled() As Boolean
			Get
				Dim ret As Boolean = False
				If Not Root.ActiveWorkPage Is Nothing Then
					If TypeOf (Belsara.ElTabelle.EditManager.ActiveControl) Is GrapeCity.Win.ElTabelleSheet.Sheet Then
						ret = Belsara.ElTabelle.EditManager.SelectAllEnabled
					End If
				End If
				Return ret
			End Get
		End Property

		Public Overrides Sub Click()
			' The sheet check is repeated here, so a click while another control has focus selects
			' nothing.
			If TypeOf (Belsara.ElTabelle.EditManager.ActiveControl) Is GrapeCity.Win.ElTabelleSheet.Sheet Then
				Root.ActiveWorkPage.EditManager.SelectAll()
			End If
		End Sub

	End Class

End Namespace
