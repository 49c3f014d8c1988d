' A command that saves the active document under a new name, enabled only while a document is
' open.
Namespace Belsara.CommandObjects

    ''' <summary>
    ''' 名前を付けて保存(SaveAs)Command
    ''' </summary>
    ''' <remarks></remarks>
	Public Class SaveAsCommand
		Inherits Belsara.CommandObjects.Command

		Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
			MyBase.New(ownerCollection, image)
		End Sub

		Public Overrides ReadOnly Property Text() As String
			Get
				Return "名前を付けて保存"
			End Get
		End Property

		Public Overrides ReadOnly Property Enabled() As Boolean
			Get
				If Root.ActiveDocument Is Nothing Then
					Return False
				End If
				Return True
			End Get
		End Property

		Public Overrides Sub Click()
			' Submission codes are renumbered before SaveAs, so the written file carries the new
			' numbering.
			ReNumberSubmissionCode()
			Root.ActiveDocument.SaveAs()
		End Sub

	End Class

End Namespace
