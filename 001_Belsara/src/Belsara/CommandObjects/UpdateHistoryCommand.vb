' A command that opens, through the shell, the revision history text file stored beside the
' executable. It shows a wait cursor meanwhile, and a warning box with the exception message if
' the file cannot be opened.
Option Strict On
Namespace Belsara.CommandObjects

	Public Class UpdateHistoryCommand
		Inherits Belsara.CommandObjects.Command

		Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
			MyBase.New(ownerCollection, image)
		End Sub

		Public Overrides ReadOnly Property Text() As String
			Get
				Return "修正履歴"
			End Get
		End Property

		Public Overrides Sub Click()
			Dim mf As Form = Root.MainWindow

			If Not mf Is Nothing Then
				mf.Cursor = Cursors.WaitCursor
			End If

            Dim path As String = ""
            path = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "修正履歴(一般向け).txt")

			Try
                Belsara.Utilitys.FileTools.OpenWithShell(path)

            Catch ex As Exception
				' The cursor is restored before the message box so the dialog does not appear
				' under a wait cursor, and it is reset again after the Try.
				If Not mf Is Nothing Then
					mf.Cursor = Cursors.Default
				End If

				Dim msg As String = "'" & path & "' を開くことができませんでした。" & System.Environment.NewLine & System.Environment.NewLine & ex.Message
				MessageBox.Show(msg, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End Try

			If Not mf Is Nothing Then
				mf.Cursor = Cursors.Default
			End If

		End Sub

	End Class

End Namespace
