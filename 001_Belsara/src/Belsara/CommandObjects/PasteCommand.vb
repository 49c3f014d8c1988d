' A command that pastes through an edit manager: either the one given to the second constructor,
' or, when none was given, the active work page's edit manager at click time.
Namespace Belsara.CommandObjects
	Public Class PasteCommand
		Inherits Belsara.CommandObjects.Command
		''' <summary>
		''' Nothing when the first constructor is used, and then Enabled and Click fall back to the
		''' active work page.
		''' </summary>
		Private _editManager As Belsara.ElTabelle.EditManager = Nothing
		Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
			MyBase.New(ownerCollection, image)
		End Sub
		Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image, ByVal editManager As Belsara.ElTabelle.EditManager)
			MyBase.New(ownerCollection, image)
			_editManager = editManager
		End Sub

		Public Overrides ReadOnly Property Text() As String
			Get
				Return "貼り付け"
			End Get
		End Property

		Public Overrides ReadOnly Property Enabled() As Boolean
			Get
				Dim ret As Boolean = False
				' Both branches read the shared PasteEnabled, but the fallback case also needs an
				' active work page before it does.
				If _editManager Is Nothing Then
					If Not Root.ActiveWorkPage Is Nothing Then
						ret = Belsara.ElTabelle.EditManager.PasteEnabled
					End If
				Else
					ret = Belsara.ElTabelle.EditManager.PasteEnabled
				End If
				Return ret
			End Get
		End Property

		Public Overrides Sub Click()
			If _editManager Is Nothing Then
				Root.ActiveWorkPage.EditManager.Paste(False)
			Else
				_editManager.Paste(False)
			End If
		End Sub

	End Class

End Namespace
