Namespace Belsara.CommandObjects

    ''' <summary>
    ''' 印刷Command
    ''' </summary>
    ''' <remarks></remarks>
	Public Class PrintCommand
		Inherits Belsara.CommandObjects.Command

		''' <summary>
		''' Hands the collection and image to the base Command; the collection is later reached
		''' through _ownerCollection to trigger ConfirmResult_Print.
		''' </summary>
		Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
			MyBase.New(ownerCollection, image)
		End Sub

		Public Overrides ReadOnly Property Text() As String
			Get
				Return "印刷"
			End Get
		End Property

		Public Overrides ReadOnly Property Enabled() As Boolean
			Get
				' With no active document the command is disabled.
				If Root.ActiveDocument Is Nothing Then
					Return False
				End If
				Return True
			End Get
		End Property

		''' <summary>
		''' Delegates printing to ConfirmResult_Print, which is clicked twice; CancelStorePage
		''' differs between the two calls only when the active page form is a UnitWorkPageFormBase.
		''' </summary>
		Public Overrides Sub Click()
            Dim wf As ZALLALOR.UnitWorkPageFormBase = Nothing

            'ページフォームを取得します
			If Not Root.ActiveWorkPage Is Nothing Then
				' TryCast gives Nothing for any other form type, so neither the prompt nor
				' CancelStorePage applies.
				wf = TryCast(Root.ActiveWorkPage.WorkPageForm, ZALLALOR.UnitWorkPageFormBase)
				If Not wf Is Nothing Then
                    ' An unedited page goes straight to printing without a prompt.
                    If wf.IsEdited = True Then
                        If MessageBox.Show( _
                            "編集中の内容はキャンセルされますがよろしいですか?", _
                            Application.ProductName, _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Warning, _
                            MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                            ' Answering No (the default button) returns here and nothing is
                            ' printed.
                            Exit Sub
                        End If
                    End If

                    ' The flag stays set for the first ConfirmResult_Print click and is cleared
                    ' before the second one.
                    wf.CancelStorePage = True
				End If
            End If

            _ownerCollection.ConfirmResult_Print.Click()

            If Not wf Is Nothing Then
                wf.CancelStorePage = False
            End If

            ' This second click runs even when wf is Nothing.
            _ownerCollection.ConfirmResult_Print.Click()

        End Sub

    End Class

End Namespace
