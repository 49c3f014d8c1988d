' A command that saves the active document over its existing file, enabled only while a document
' is open.
Namespace Belsara.CommandObjects

    ''' <summary>
    ''' 上書き保存Command
    ''' </summary>
    ''' <remarks></remarks>
	Public Class SaveCommand
		Inherits Belsara.CommandObjects.Command

		Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
			MyBase.New(ownerCollection, image)
		End Sub

		Public Overrides ReadOnly Property Text() As String
			Get
				Return "上書き保存"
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

            ReNumberSubmissionCode()

            ' The document file lock is released before Save and taken again right after it, so
            ' the write happens while the lock is off.
            Root.ActiveDocument.UnLockDocumentFile()

            Root.ActiveDocument.Save()
            Root.ActiveDocument.LockDocumentFile()

        End Sub

    End Class

End Namespace
