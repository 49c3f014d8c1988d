' Opens, saves and checks for unsaved changes in a document file. Open copies the source into a
' temporary file, unzipping it when it is a zip archive, then loads it as XML and reads its root
' name, ID and version. It then locks the file, loads and converts the data, and reports the first
' failure in a message box. Save and SaveAs validate the active work page, store certain page
' types, and write through SaveDocument; SaveAs sends the chosen path through a FileOk handler
' that rejects read-only targets. The Saved getter writes the current data to a temporary file and
' compares its unzipped text with the unzipped last-saved file, and every temporary file it uses
' is removed from Root.TemporaryFiles and deleted afterwards, ignoring delete errors.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports Belsara.Utilitys
Imports Belsara.BaseCollections
Imports ZALLALOR

Namespace Belsara.DocumentObjects
	Partial Public Class Document
		Inherits CountKeyObjectItemBase(Of Documents, Document)

		''' <summary> 保存の有無 </summary>
		Public Overrides Property Saved() As Boolean
			Get
				' Reading this property is costly because it validates the active work page, does
				' a full temporary save and compares files, so it shows the wait cursor and
				' restores the previous cursor in Finally.
				Dim beforeCursor As Cursor = System.Windows.Forms.Cursor.Current
				Try
					System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
					' ワークページのバリデータ
					If Me.ActiveWorkPage IsNot Nothing Then
						Me.ActiveWorkPage.Validate()
					End If

					' The flag starts as True, and only the comparison steps below can clear it;
					' if no temporary file can be added, the getter returns True.
					_saved = True


					' セーブしたファイルを保存する
					Dim sourceFile As TemporaryFile

					' 更新時に変更されてしまうため、先に保存しておく
					Dim updateZipFile As TemporaryFile

					' 保存するパス
					' テンポラリパスが存在すればテンポラリ、存在しなければ保存パスを渡す
					Dim compareFilePath As String
					compareFilePath = ""
					' The comparison prefers the temporary path when one is set, otherwise the
					' saved path; if both are empty, no baseline copy is made.
					If _tempFilePath.Length > 0 Then
						compareFilePath = _tempFilePath
					Else
						compareFilePath = _filePath
					End If

					sourceFile = _ownerCollection.Root.TemporaryFiles.AddFile
					If sourceFile IsNot Nothing Then
						' 更新時に変更されてしまうため、先に保存しておく
						updateZipFile = _ownerCollection.Root.TemporaryFiles.AddFile
						If compareFilePath.Length > 0 Then
							' The baseline is copied before SaveDocument runs, and its attributes
							' are reset to Normal so a read-only source does not block the later
							' delete.
							System.IO.File.Copy(compareFilePath, updateZipFile.FullPath, True)
							System.IO.File.SetAttributes(updateZipFile.FullPath, FileAttributes.Normal)
						End If


						' 現在のデータを文字列として保存
						SaveDocument(sourceFile.FullPath, True)

						' 現在のデータと保存されていたデータの比較
						If System.IO.File.Exists(sourceFile.FullPath) And System.IO.File.Exists(updateZipFile.FullPath) Then

							' Both files must be zip archives to be compared; if either is not,
							' the document counts as changed.
							If C1.C1Zip.C1ZipFile.IsZipFile(sourceFile.FullPath) And C1.C1Zip.C1ZipFile.IsZipFile(updateZipFile.FullPath) Then

								Dim sourceFileName As TemporaryFile = Nothing
								Dim updateFileName As TemporaryFile = Nothing
								Dim updateInReader As StreamReader = Nothing
								Dim updateOutReader As StreamReader = Nothing

								Try

									sourceFileName = _ownerCollection.Root.TemporaryFiles.Add
									' Each archive is extracted with an empty password into its
									' own temporary file so the two can be read as plain text.
									ZALLALOR.ZALLALORConstants.OpenZipFile(sourceFile.FullPath, sourceFileName.FullPath, "")

									updateFileName = _ownerCollection.Root.TemporaryFiles.Add
									ZALLALOR.ZALLALORConstants.OpenZipFile(updateZipFile.FullPath, updateFileName.FullPath, "")

									updateInReader = System.IO.File.OpenText(sourceFileName.FullPath)
									updateOutReader = System.IO.File.OpenText(updateFileName.FullPath)

									Dim updateInZip As String = updateInReader.ReadToEnd
									Dim updateOutZip As String = updateOutReader.ReadToEnd

									' The whole extracted text is compared ordinally, so any
									' difference, even in whitespace or attribute order, marks the
									' document unsaved.
									If Not String.Equals(updateInZip, updateOutZip) Then
										_saved = False
									End If

								Finally
									' Each reader is closed before its temporary file is removed
									' and deleted, so the delete is not blocked by an open handle.
									If updateInReader IsNot Nothing Then
										updateInReader.Close()
										updateInReader.Dispose()
									End If

									If sourceFileName IsNot Nothing Then
										sourceFileName.Dispose()
										_ownerCollection.Root.TemporaryFiles.Remove(sourceFileName)
										If System.IO.File.Exists(sourceFileName.FullPath) Then
											Try
												System.IO.File.Delete(sourceFileName.FullPath)
											Catch ex As Exception
											End Try
										End If
									End If
									If updateOutReader IsNot Nothing Then
										updateOutReader.Close()
										updateOutReader.Dispose()
									End If

									If updateFileName IsNot Nothing Then
										updateFileName.Dispose()
										_ownerCollection.Root.TemporaryFiles.Remove(updateFileName)
										If System.IO.File.Exists(updateFileName.FullPath) Then
											Try
												System.IO.File.Delete(updateFileName.FullPath)
											Catch ex As Exception
											End Try
										End If
									End If

								End Try
							Else
								_saved = False
							End If

						Else
							_saved = False
						End If

						' ファイルを破棄
						If sourceFile IsNot Nothing Then
							'破棄
							_ownerCollection.Root.TemporaryFiles.Remove(sourceFile)

							' ファイルが存在すれば削除
							If System.IO.File.Exists(sourceFile.FullPath) Then
								Try
									System.IO.File.Delete(sourceFile.FullPath)
								Catch ex As Exception

								End Try
							End If
						End If

						' The baseline copy is disposed, removed from the collection and then
						' deleted, the same pattern used for the extracted files.
						If updateZipFile IsNot Nothing Then
							'破棄
							updateZipFile.Dispose()
							_ownerCollection.Root.TemporaryFiles.Remove(updateZipFile)

							' ファイルが存在すれば削除
							If System.IO.File.Exists(updateZipFile.FullPath) Then
								Try
									System.IO.File.Delete(updateZipFile.FullPath)
								Catch ex As Exception

								End Try
							End If
						End If

					End If
				Finally
					System.Windows.Forms.Cursor.Current = beforeCursor
				End Try

				' The setter below stores a value with no comparison, but the next read recomputes
				' the flag from the files.
				Return _saved
			End Get
			Set(ByVal Value As Boolean)
				_saved = Value
			End Set
		End Property

		''' <summary>
		''' ファイルを開く
		''' </summary>
		''' <param name="openFilePath">ファイルパス</param>
		Friend Function Open(ByVal openFilePath As String) As Boolean

			' カーソルをWaitに
			BeginWaitCursor()


			' errorType leaves Success at the first failing step, and each later step checks it,
			' so only the first failure is reported; a missing file, for example, gives
			' NonFileError and skips the copy, XML load, lock and load steps.
			Dim errorType As OpenErrorType = OpenErrorType.Success
			Dim fileOrverVersion As Boolean

			Dim tempFileItem As TemporaryFile = Nothing

			' ファイルの存在チェック
			If System.IO.File.Exists(openFilePath) = False Then
				errorType = OpenErrorType.NonFileError
			End If

			' ReadOnly属性チェック
			If errorType = OpenErrorType.Success Then
				' Read-only state is kept in two fields: _isFileReadOnly decides whether to lock
				' below, and _fileReadOnly blocks Save.
				_isFileReadOnly = XmlTools.IsFileReadOnly(openFilePath)
				_fileReadOnly = _isFileReadOnly
			End If


			' Tempフォルダにコピーする
			If errorType = OpenErrorType.Success Then
				tempFileItem = CopyTemporaryFile(openFilePath)
				If tempFileItem Is Nothing Then
					errorType = OpenErrorType.TemporaryCopyError
				End If
			End If

			' XMLドキュメントを生成する
			Dim xmlDoc As XmlDocument = Nothing
			If errorType = OpenErrorType.Success Then
				xmlDoc = New XmlDocument
				' With no resolver, loading does not fetch external DTDs or entities.
				xmlDoc.XmlResolver = Nothing
				Try
					xmlDoc.Load(tempFileItem.FullPath)

				Catch ex As Exception
					' The exception text is shown here, and the temporary-file error message is
					' shown later as well.
					MsgBox(ex.Message)
					xmlDoc = Nothing
					errorType = OpenErrorType.NonCreateTemporary
				End Try
			End If

			' ファイル種別チェック
			Dim fileDataInfo As New FileTypeInfo
			' GetFileDataInfo fails when the root element lacks the ID or version attribute.
			If errorType = OpenErrorType.Success AndAlso GetFileDataInfo(xmlDoc, fileDataInfo) = False Then

				errorType = OpenErrorType.FileTypeError

			End If

			' 読み取り専用の場合はロックをかけない
			If errorType = OpenErrorType.Success Then
				If _isFileReadOnly = False Then
					' A failed lock does not abort opening; the document opens read-only and the
					' user is told why.
					If LockDocumentFile(openFilePath) = False Then	' ファイルがロックされていれば（すでに開かれていれば）読み取り専用で開く
						_openAtReadOnly = True
						Dim message As String = Application.ProductName & "ファイルは既に他プロセスで開かれているため、" & System.Environment.NewLine & "読み取り専用で開きます。"
						MessageBox.Show(Root.MainWindow, message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
					End If

				End If


			End If

			' データ読み込み可能チェック
			If errorType = OpenErrorType.Success AndAlso LoadDocument(fileDataInfo.DataVersion, xmlDoc) = False Then

				errorType = OpenErrorType.LoadError

			End If

			' 各バージョンへのコンバート
			fileOrverVersion = False
			If errorType = OpenErrorType.Success Then

				' The conversion works from the version of last save that LoadDocument read; any
				' result other than the three listed cases leaves Success.
				Select Case ConvertDocument(Me.Properties.VersionOfLastSaved)

					Case ConvertResultKeys.コンバートに失敗
						' コンバート失敗
						errorType = OpenErrorType.ConvertError

					Case ConvertResultKeys.バージョン違い
						' 新バージョン
						errorType = OpenErrorType.FileVersionError

					Case ConvertResultKeys.旧バージョン
						' 旧バージョン
						errorType = OpenErrorType.FileVersionError
						' This flag only chooses between the older-program and newer-program
						' wording of the version error.
						fileOrverVersion = True

				End Select

			End If

			' ビジーカーソル解除
			EndWaitCursor()


			' ファイルオープン処理終了
			If errorType = OpenErrorType.Success Then

				' Setting Saved goes through the setter, so no file comparison runs here; a file
				' opened from the temporary path is not added to the access history.
				Me.FilePath = openFilePath
				Me.Saved = True
				If openFilePath <> _tempFilePath Then
					_ownerCollection.AddFileAccessHistry(openFilePath)
				End If
			Else

				' The unlock runs on every failure, including failures that happen before any lock
				' was taken.
				UnLockDocumentFile()	' ファイルロック解除


				Dim openErrorMessage As String = Nothing
				Select Case errorType

					Case OpenErrorType.NonFileError
						openErrorMessage = "ファイルが見つかりません。" _
							 & System.Environment.NewLine & System.Environment.NewLine & "ファイル名: '" & openFilePath & "'"

					Case OpenErrorType.TemporaryCopyError, OpenErrorType.NonCreateTemporary
						' The message names the temporary path if one was created, otherwise the
						' source path.
						openErrorMessage = "テンポラリファイルが作成できませんでした。" _
						   & System.Environment.NewLine & System.Environment.NewLine & "ファイル名: '" & If(tempFileItem IsNot Nothing, tempFileItem.FullPath, openFilePath) & "'"

					Case OpenErrorType.FileTypeError
						openErrorMessage = Application.ProductName & "のファイルではありません。" _
								   & System.Environment.NewLine & System.Environment.NewLine & "ファイル名: '" & openFilePath & "'"

					Case OpenErrorType.LoadError
						openErrorMessage = "データのロードに失敗しました。"

					Case OpenErrorType.ConvertError
						openErrorMessage = "コンバートに失敗しました。"

					Case OpenErrorType.FileVersionError
						If fileOrverVersion = True Then
							openErrorMessage = "このファイルは古いバージョンのプログラムで作成されているため開くことができません。" & _
													 System.Environment.NewLine & "開くには旧バージョンのプログラムから開く必要があります。"
						Else

							openErrorMessage = "このファイルは現在のプログラムより新しいバージョンのプログラムで" & _
													 System.Environment.NewLine & "作成されているため開くことができません。" & _
													 System.Environment.NewLine & "開くには最新のバージョンをインストールする必要があります。"
						End If

				End Select

				MessageBox.Show(Root.MainWindow, openErrorMessage, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End If


			' Tempファイルを破棄
			If tempFileItem IsNot Nothing Then
				' The temporary copy is discarded after both success and failure, because it was
				' only needed to load the XML.
				tempFileItem.OwnerCollection.Remove(tempFileItem)
				If System.IO.File.Exists(tempFileItem.FullPath) Then
					Try
						System.IO.File.Delete(tempFileItem.FullPath)
					Catch ex As Exception

					End Try
				End If
				tempFileItem = Nothing

			End If

			If errorType = OpenErrorType.Success Then
				Return True
			Else
				Return False
			End If
		End Function


		''' <summary>
		''' 指定されたファイルをテンポラリフォルダにコピーする
		''' </summary>
		''' <param name="sourceFilePath">コピー元ファイル</param>
		''' <returns>成功時TemporaryFile、失敗時はNothing</returns>
		Protected Function CopyTemporaryFile(ByVal sourceFilePath As String) As TemporaryFile

			' Two temporary files are used: the first gets a raw copy of the source, and the
			' second gets either the unzipped content or a second plain copy, so the caller
			' receives unzipped data whether or not the source was zipped.
			Dim sourceTempFile As TemporaryFile = Nothing
			Dim targetTempFile As TemporaryFile = Nothing
			Dim zipFlag As Boolean = False
			Try
				sourceTempFile = Root.TemporaryFiles.AddFile
				targetTempFile = Root.TemporaryFiles.AddFile
				' とりあえずファイルをコピー
				System.IO.File.Copy(sourceFilePath, sourceTempFile.FullPath, True)
				System.IO.File.SetAttributes(sourceTempFile.FullPath, FileAttributes.Normal)

				If C1.C1Zip.C1ZipFile.IsZipFile(sourceTempFile.FullPath) Then
					' ZIPファイルなら、解凍する
					ZALLALOR.ZALLALORConstants.OpenZipFile(sourceTempFile.FullPath, targetTempFile.FullPath, "")
					' テンポラリファイルに属性追加（ReadOnly解除）
					System.IO.File.SetAttributes(targetTempFile.FullPath, FileAttributes.Normal)
				Else
					' ZIPファイルじゃない場合ファイルをコピー
					System.IO.File.Copy(sourceTempFile.FullPath, targetTempFile.FullPath, True)
					' テンポラリファイルに属性追加（ReadOnly解除）
					System.IO.File.SetAttributes(targetTempFile.FullPath, FileAttributes.Normal)

				End If

			Catch ex As Exception
				' On any error, the temporary entries are dropped, their files are deleted and
				' Nothing is returned.
				If targetTempFile IsNot Nothing Then
					' ファイルを破棄
					targetTempFile.OwnerCollection.Remove(targetTempFile)

					' ファイルが存在すれば削除
					If System.IO.File.Exists(targetTempFile.FullPath) Then
						Try
							System.IO.File.Delete(targetTempFile.FullPath)
						Catch ex2 As Exception

						End Try
					End If
					targetTempFile = Nothing
				End If
				If sourceTempFile IsNot Nothing Then
					' ファイルを破棄
					sourceTempFile.OwnerCollection.Remove(targetTempFile)
					Me.Root.TemporaryFiles.Remove(sourceTempFile)

					' ファイルが存在すれば削除
					If System.IO.File.Exists(sourceTempFile.FullPath) Then
						Try
							System.IO.File.Delete(sourceTempFile.FullPath)
						Catch ex2 As Exception

						End Try
					End If
					sourceTempFile = Nothing
				End If

			End Try

			' On success only the raw copy is discarded; the returned file belongs to the caller,
			' which must remove and delete it, as Open does.
			If sourceTempFile IsNot Nothing Then
				' ファイルを破棄
				sourceTempFile.OwnerCollection.Remove(sourceTempFile)

				' ファイルが存在すれば削除
				If System.IO.File.Exists(sourceTempFile.FullPath) Then
					Try
						System.IO.File.Delete(sourceTempFile.FullPath)
					Catch ex2 As Exception

					End Try
				End If
				sourceTempFile = Nothing
			End If
			Return targetTempFile
		End Function


		''' <summary>
		''' ドキュメントの基本情報を取得する
		''' </summary>
		Protected Function GetFileDataInfo(ByVal xmlDocument As XmlDocument, ByRef fileDataInfo As FileTypeInfo) As Boolean
			Dim result As Boolean = True
			Try
				' A missing attribute makes Attributes(...) return Nothing, so reading Value
				' throws; the catch then replaces fileDataInfo with a fresh instance, which the
				' caller sees through ByRef, and returns False.
				fileDataInfo.RootName = xmlDocument.DocumentElement.Name
				fileDataInfo.DataID = xmlDocument.DocumentElement.Attributes(FileTypes.IDName).Value
				fileDataInfo.DataVersion = xmlDocument.DocumentElement.Attributes(FileTypes.VersionName).Value

			Catch ex As Exception
				fileDataInfo = New FileTypeInfo
				result = False
			End Try
			Return result
		End Function

		''' <summary>
		''' ロード可能の可不可を調べる
		''' </summary>
		Protected Function CanLoad(ByVal fileDataInfo As FileTypeInfo) As Boolean
			Dim result As Boolean = False
			' Both the root name and the ID must match FileTypes, and the version is not checked
			' here.
			If fileDataInfo.RootName = FileTypes.RootName Then
				If fileDataInfo.DataID = FileTypes.ID Then
					result = True
				End If
			End If
			Return result
		End Function

		''' <summary> 上書き保存を行う </summary>
		Public Function Save() As Boolean
			Dim result As Boolean = False

			' A document that has no path yet is saved through SaveAs.
			If _filePath.Length = 0 Then
				result = SaveAs()

			Else
				If _fileReadOnly = False Then
					If Me.ActiveWorkPage IsNot Nothing Then
						' ワークページの検証
						Me.ActiveWorkPage.Validate()
						' Only these three container kinds are written back with StorePage before
						' saving; other pages are only validated.
						Select Case Me.ActiveWorkPage.WorkPageForm.ContainerKey
							Case WorkPageContainerKeys.申請書, WorkPageContainerKeys.地盤の液状化, WorkPageContainerKeys.住棟
								Me.ActiveWorkPage.StorePage()
						End Select

					End If

					BeginWaitCursor()

					' This passes False as the second argument, whereas the Saved comparison
					' passes True.
					result = SaveDocument(_filePath, False)

					EndWaitCursor()

				Else
					Dim message As String = "'" & _filePath & "' は読み取り専用ですので、保存できません。" _
										& System.Environment.NewLine & "「名前を付けて保存」で新しいファイル名で保存してください。"

					MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				End If
			End If

			Return result
		End Function


		''' <summary> 名前をつけて保存する </summary>
		Public Function SaveAs() As Boolean
			Dim result As Boolean = False

			If Me.ActiveWorkPage IsNot Nothing Then
				' ワークページの検証
				Me.ActiveWorkPage.Validate()
				Select Case Me.ActiveWorkPage.WorkPageForm.ContainerKey
					Case WorkPageContainerKeys.申請書, WorkPageContainerKeys.地盤の液状化, WorkPageContainerKeys.住棟
						Me.ActiveWorkPage.StorePage()
				End Select
			End If


			' The dialog opens at the default path, which is the current path when one exists.
			Dim saveFilePath As String = GetDefaultSaveFilePath()

			'Set up the dialog
			Dim sfd As SaveFileDialog

			sfd = New SaveFileDialog
			' FileOk runs before the dialog closes, so the handler can cancel and keep the dialog
			' open when the target is read-only.
			AddHandler sfd.FileOk, New System.ComponentModel.CancelEventHandler(AddressOf Me.SaveFileDialog_FileOk)

			sfd.InitialDirectory = Path.GetDirectoryName(saveFilePath)
			sfd.FileName = Path.GetFileName(saveFilePath)
			sfd.DefaultExt = Document.DefaultFileExtension
			sfd.Filter = "CAPS-NET住宅性能評価申請支援ツール ファイル (*" & Document.DefaultFileExtension & ")|*" & Document.DefaultFileExtension

			If sfd.ShowDialog() = DialogResult.OK Then
				saveFilePath = sfd.FileName

				' Saving over the document's own file first releases its lock so SaveDocument can
				' write to it.
				If Me.FilePath = saveFilePath Then
					UnLockDocumentFile()
				End If

			Else
				saveFilePath = ""
			End If
			sfd.Dispose()
			sfd = Nothing


			If saveFilePath.Length <> 0 Then
				BeginWaitCursor()

				result = SaveDocument(saveFilePath, False)
				' The chosen path is locked after it is written, so another process opening it is
				' offered read-only access.
				LockDocumentFile(saveFilePath)

				EndWaitCursor()				'「SaveAS」してくるくるマウスになっていたため追加

				' Clearing the temporary path makes later Saved reads compare against the saved
				' path instead.
				_tempFilePath = String.Empty
			End If


			Return result
		End Function


		''' <summary> デフォルトファイル名を取得する </summary>
		Private Function GetDefaultFileName() As String
			' Example: _text "ABC" gives "ABC_設計評価", and an empty _text gives "New Document".
			Dim defaultFileName As String = _text
			If defaultFileName.Length = 0 Then
				defaultFileName = "New Document"
			Else
				defaultFileName = defaultFileName & "_設計評価"
			End If

			Return defaultFileName
		End Function


		''' <summary> デフォルトパスを取得する </summary>
		Public Function GetDefaultSaveFilePath() As String
			Dim defaultFilePath As String = ""

			If _filePath.Length = 0 Then
				' Names are tried in order: the cleaned subject name, then the cleaned default
				' name, then the raw _text, and the result is joined with the extension in the
				' current folder.
				Dim defaultFileName As String = TextTools.GetValidateFileName(_properties.SubjectName)
				If defaultFileName.Length = 0 Then
					defaultFileName = TextTools.GetValidateFileName(GetDefaultFileName())
				End If
				If defaultFileName.Length = 0 Then
					defaultFileName = _text
				End If

				defaultFilePath = System.IO.Path.Combine(Root.AppConfig.CurrentFolderPath, defaultFileName & Document.DefaultFileExtension)

			Else
				defaultFilePath = _filePath
			End If

			Return defaultFilePath
		End Function

		''' <summary> デフォルトエクセル出力パスを取得する </summary>
		Public Function GetDefaultSaveExcelFilePath() As String
			Dim excelFilePath As String = ""
			' This uses the same fallback chain as above, but it never uses an existing file path
			' and appends the document extension.
			Dim defaultFileName As String = TextTools.GetValidateFileName(_properties.SubjectName)
			If defaultFileName.Length = 0 Then
				defaultFileName = TextTools.GetValidateFileName(GetDefaultFileName())
			End If
			If defaultFileName.Length = 0 Then
				defaultFileName = _text
			End If

			excelFilePath = System.IO.Path.Combine(Root.AppConfig.CurrentFolderPath, defaultFileName & Document.DefaultFileExtension)

			Return excelFilePath
		End Function


		''' <summary> イベントハンドラ </summary>
		Private Sub SaveFileDialog_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
			Dim saveFilePath As String = CType(sender, SaveFileDialog).FileName

			' If the user picks the document's own file, the lock is released first so the
			' read-only check and the later write are not blocked by that lock.
			If saveFilePath = Me.FilePath Then
				UnLockDocumentFile()
			End If

			If Belsara.Utilitys.XmlTools.IsFileReadOnly(saveFilePath) = True Then
				' Setting Cancel keeps the dialog open so the user can choose another name.
				e.Cancel = True
				Dim message As String = "'" & saveFilePath & "' は読み取り専用ですので、保存できません。"
				MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End If
		End Sub

	End Class
End Namespace
