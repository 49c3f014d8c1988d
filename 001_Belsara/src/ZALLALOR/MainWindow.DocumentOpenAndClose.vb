' Opens, creates and closes project documents, and wires the document and work-page events that
' keep the window's title, project information, toolbar, buttons and access-history menu current.
' OpenDocument stores the active page, asks DocumentCloseValidation whether the current document
' may be replaced, then opens or builds the target and refuses files in the 建設 or 変更建設 modes. It
' then runs a modification start-up and warns about duplicate unit numbers or a saved-version
' mismatch. Handlers attached in documents_ItemAdded and workPage_FormCreated reach down to each
' page's EditManager, whose right-click builds a context menu that is disposed after use. The
' input-window close handler and the menu-container resize layout complete the window's behaviour.
Option Explicit On

Imports System.IO
Imports System.Drawing.Printing
Imports System.Printing
Imports Microsoft.Win32

Imports Belsara.Utilitys
Imports Belsara.CommandObjects
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections
Imports Belsara.ElTabelle

Namespace ZALLALOR

	Partial Public Class MainWindow
		Inherits Form

#Region "フィールド変数"

		''' <summary>
		''' 入力ウィンドウ
		''' </summary>
		Protected WithEvents _containerWindow As ContainerFormBase

#End Region

#Region "メニューボタン"

		''' <summary>
		''' 物件ファイルを開きます。
		''' </summary>
		''' <param name="filePath">物件ファイルのパス</param>
		''' <param name="newFile">新規作成する場合 True</param>
		''' <returns>物件を開いた場合 True を返します。</returns>
		Public Function OpenDocument(ByVal filePath As String, ByVal newFile As Boolean) As Boolean
			' Set True only once the target has become the active item, so every earlier exit,
			' including the 建設 rejection through Exit Function, returns False.
			Dim opened As Boolean = False
			' Pending edits of the active page are stored first, before Saved is read in the next
			' check and in DocumentCloseValidation.
			If _root.ActiveDocument IsNot Nothing AndAlso _root.ActiveDocument.ActiveWorkPage IsNot Nothing Then
				_root.ActiveDocument.ActiveWorkPage.StorePage()
			End If
			' Reopening the path of the active, unmodified document does nothing and returns
			' False; paths are compared case-insensitively, so "C:\A.dat" matches "c:\a.dat", and
			' an empty filePath skips the check.
			If filePath.Length > 0 AndAlso _root.ActiveDocument IsNot Nothing AndAlso LCase(_root.ActiveDocument.FilePath) = LCase(filePath) AndAlso _root.ActiveDocument.Saved Then
				Return False
			End If
			' When the user cancels or the save fails, nothing below runs and the current document
			' stays open.
			If DocumentCloseValidation() Then
				If _root.ActiveDocument IsNot Nothing Then
					' The current document's file lock is released before another document is
					' opened.
					_root.ActiveDocument.UnLockDocumentFile()
				End If
				Dim targetDocument As Document = Nothing
				Dim tempFile As TemporaryFile
				' A new document is added, saved to a fresh temporary file, closed and reopened
				' from that file, and its FilePath is then cleared so it has no user path yet; if
				' AddFile returns Nothing, the added document is used without that round trip.
				If newFile Then
					targetDocument = _documents.Add()
					tempFile = _root.TemporaryFiles.AddFile()
					If tempFile IsNot Nothing Then
						_documents.NameNumber -= 1
						targetDocument.FilePath = tempFile.FullPath
						targetDocument.TempFilePath = tempFile.FullPath
						targetDocument.Properties.ResetSaveCount()
						targetDocument.Properties.RefreshSubmissionCode()
						targetDocument.Save()
						targetDocument.Close(False)
						targetDocument.TempFilePath = tempFile.FullPath
						targetDocument = _documents.Open(tempFile.FullPath, tempFile.FullPath)
						targetDocument.FilePath = ""
					End If
				ElseIf filePath = "" Or File.Exists(filePath) Then
					targetDocument = _documents.Open(filePath, "")
				Else
					MessageBox.Show("ファイルが見つかりません。" & Environment.NewLine & Environment.NewLine & "ファイル名: '" & filePath & "'", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				End If
				If targetDocument IsNot Nothing Then
					Me.Cursor = Cursors.WaitCursor
					' The previous active document is disposed and a collection forced before the
					' new one becomes active.
					If _documents.ActiveItem IsNot Nothing Then
						_documents.ActiveItem.Dispose()
						GC.Collect()
					End If
					' Documents in the 建設 or 変更建設 modes are unlocked, closed and refused, and the
					' window is refreshed to show no change.
					If targetDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or targetDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
						MessageBox.Show(targetDocument.FilePath & vbCrLf & vbCrLf & "このファイルは建設評価または変更建設評価用の物件ファイルです。" & vbCrLf & "管理者用プログラムでのみ開くことができます。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						targetDocument.UnLockDocumentFile()
						targetDocument.Close(False)
						RefreshTitle()
						RefreshProjectInformation()
						RefreshToolStripItems()
						RefreshButtonState()
						Me.Cursor = Cursors.Default
						Exit Function
					End If
					_documents.ActiveItem = targetDocument
					_menuContainer.Visible = True
					RefreshTitle()
					RefreshProjectInformation()
					RefreshToolStripItems()
					RefreshButtonState()
					opened = True
					Me.Cursor = Cursors.Default

					' startupResult starts at OK but is read only when modifyStartup is set.
					Dim modifyStartup As Boolean = False
					Dim startupResult As DialogResult = Windows.Forms.DialogResult.OK
					' This branch runs only for a modification application that is not evaluated
					' and has no modification rooms yet, until the start is confirmed once.
					If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 AndAlso Not _root.ActiveDocument.Properties.Evaluated AndAlso _root.ActiveDocument.ModifyRooms.Count = 0 AndAlso Not _root.ActiveDocument.Properties.ModifyConstructionApplicationImported Then
						modifyStartup = True
						' A read-only file cannot start a modification, so the result is forced to
						' Cancel and the document is closed below.
						If _root.ActiveDocument.FileReadOnly Then
							startupResult = Windows.Forms.DialogResult.Cancel
							Dim message As String = "読取り専用で開いた場合、変更申請は開始できません。" & vbCrLf & "処理を中止します。"
							MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						Else
							Dim dialog As New ModifyStartupDialog(_root)
							startupResult = dialog.ShowDialog(Me)
							dialog.Dispose()
							dialog = Nothing
						End If
					End If
					' On OK the imported flag is set so this start-up does not repeat, the room
					' range starts at 一部住戸, and the document is saved, closed and reopened through
					' a recursive OpenDocument call, which runs its own checks; on any other
					' result the document is just unlocked and closed.
					If modifyStartup Then
						If startupResult = Windows.Forms.DialogResult.OK Then
							_root.ActiveDocument.Properties.ModifyConstructionApplicationImported = True
							' 変更範囲は一部住戸から始める（全住戸へは変更の概要で切り替える）
							_root.ActiveDocument.ApplicationChangeOutline.SetValue(DocumentApplicationChangeOutlineKeys.住戸範囲区分, ModifyRoomRangeKeys.一部住戸)
							_root.ActiveDocument.UnLockDocumentFile()
							_root.ActiveDocument.Save()
							Dim reopenFilePath As String = _root.ActiveDocument.FilePath
							_root.ActiveDocument.Close(False)
							OpenDocument(reopenFilePath, False)
						Else
							_root.ActiveDocument.UnLockDocumentFile()
							_root.ActiveDocument.Close(False)
						End If
						RefreshTitle()
						RefreshProjectInformation()
						RefreshToolStripItems()
						RefreshButtonState()
					End If

					If _root.ActiveDocument IsNot Nothing Then
						' A repeated unit number only produces a warning; the document stays open.
						Dim repeatedRoom As DiagramRoom = _root.ActiveDocument.DiagramRoot.FindRepeatedUnitNumberRoom()
						If repeatedRoom IsNot Nothing Then
							MessageBox.Show("住戸番号 : " & repeatedRoom.Text & vbCrLf & vbCrLf & "住戸番号が重複しています。" & vbCrLf & "重複させないように住戸構成図を修正してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						End If
						' Runs only when a saved version was recorded and it differs from the
						' running ProductVersion.
						If _root.ActiveDocument.Properties.VersionOfLastSaved.Length > 0 AndAlso _root.ActiveDocument.Properties.VersionOfLastSaved <> Application.ProductVersion Then
							If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 OrElse _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
								' Both versions pass through FormatVersionString and ToDecimal so
								' they compare as numbers; a file saved below Version_2_00_0000 is
								' unlocked, disposed and refused with False.
								Dim savedVersion As Decimal = ConvertValue.ToDecimal(_root.ActiveDocument.FormatVersionString(_root.ActiveDocument.Properties.VersionOfLastSaved))
								Dim minimumVersion As Decimal = ConvertValue.ToDecimal(_root.ActiveDocument.FormatVersionString(Document.Version_2_00_0000))
								If savedVersion < minimumVersion Then
									Dim errorMessage As String = "プログラムバージョン2.0未満で保存された建設／変更建設申請の物件ファイルは、お使いのプログラムバージョンでは読み込むことができません。" & vbCrLf & "旧バージョンのプログラムをお使いください。" & vbCrLf & vbCrLf & "物件ファイルのバージョン：" & vbTab & _root.ActiveDocument.Properties.VersionOfLastSaved
									MessageBox.Show(errorMessage, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
									_root.ActiveDocument.UnLockDocumentFile()
									_root.ActiveDocument.Dispose()
									Return False
								End If
							End If
							Dim versionMessage As String = "読み込んだ物件ファイルを保存したプログラムと、" & vbCrLf & "お使いのプログラムのバージョンが一致していません。" & vbCrLf
							' The versions are compared here as strings; when the file's version
							' is greater, the message adds advice to check whether the program is
							' current.
							If _root.ActiveDocument.Properties.VersionOfLastSaved > Application.ProductVersion Then
								versionMessage &= "プログラムが最新かどうか確認してください。" & vbCrLf & vbCrLf
							End If
							versionMessage &= vbCrLf & "プログラムのバージョン" & vbCrLf & vbTab & Application.ProductVersion & vbCrLf
							versionMessage &= vbCrLf & "物件ファイルのバージョン" & vbCrLf & vbTab & _root.ActiveDocument.Properties.VersionOfLastSaved
							MessageBox.Show(versionMessage, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						End If
					End If
				End If
			End If
			Return opened
		End Function

		''' <summary>
		''' ファイルアクセス履歴を再表示します。
		''' </summary>
		Protected Sub RefreshDocumentFileAccessHistrys()
			' History entries sit between two separators in the drop-down of the start separator's
			' owner menu item.
			Dim itemCollection As ToolStripItemCollection = DirectCast(accessHistryStartSeparator.OwnerItem, ToolStripMenuItem).DropDownItems
			' Items are removed from the last one backward so the remaining indices stay valid;
			' for example, with the start separator at 3 and the end at 7, indices 6, 5 and 4 are
			' removed, and with nothing between them the loop does not run.
			Dim endSeparatorIndex As Integer = itemCollection.IndexOf(accessHistryEndSeparator) - 1
			Dim startSeparatorIndex As Integer = itemCollection.IndexOf(accessHistryStartSeparator) + 1
			For index As Integer = endSeparatorIndex To startSeparatorIndex Step -1
				itemCollection.RemoveAt(index)
			Next
			Dim i As Integer = 1
			For Each historyFilePath As String In _documents.FileAccessHistrys
				' Each entry gets the access key "&1", "&2" and so on in the order of
				' FileAccessHistrys, and is inserted just before the end separator so that order
				' is kept.
				Dim menuItem As New ToolStripMenuItem("&" & i.ToString & " " & Path.GetFileName(historyFilePath))
				menuItem.Tag = historyFilePath
				menuItem.ToolTipText = historyFilePath
				AddHandler menuItem.Click, AddressOf fileAccessHistryMenuItem_Click
				menuItem.Visible = True
				itemCollection.Insert(itemCollection.IndexOf(accessHistryEndSeparator), menuItem)
				i += 1
			Next
			' i reaches 2 only when at least one entry was added, so the end separator is hidden
			' for an empty history.
			If i >= 2 Then
				accessHistryEndSeparator.Visible = True
			Else
				accessHistryEndSeparator.Visible = False
			End If
		End Sub

		''' <summary>
		''' アクティブな物件を閉じる前に
		''' 変更保存のチェックをします。
		''' </summary>
		''' <returns>閉じることを許可する場合 true を返します。</returns>
		Public Function DocumentCloseValidation() As Boolean
			' Returns True when there is no active document, it is already saved, or the user
			' answers No; False on Cancel or on a failed save.
			Dim validation As Boolean = True
			If _documents.ActiveItem IsNot Nothing Then
				If Not _documents.ActiveItem.Saved Then
					Dim message As String = "'" & Convert.ToString(_documents.ActiveItem.Text) & "' の内容が変更されています。" & Environment.NewLine & Environment.NewLine & "変更を保存しますか?"
					Dim result As DialogResult = MessageBox.Show(message, Application.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
					Select Case result
						Case Windows.Forms.DialogResult.Yes
							' Only when application data changed are the save count incremented
							' and the submission code refreshed; with a receipt number, a revision
							' history records the old and new codes plus the modified
							' self-evaluation items, or a fixed note when there are none.
							If _documents.ActiveItem.ApplicationDataChanged Then
								Dim prevSubmissionCode As String = _documents.ActiveItem.Properties.SubmissionCode
								_documents.ActiveItem.Properties.IncrementSaveCount()
								_documents.ActiveItem.Properties.RefreshSubmissionCode()
								If _documents.ActiveItem.Properties.ReceiptNumber.Length > 0 Then
									Dim revisionHistory As RevisionHistory = _documents.ActiveItem.RevisionHistories.Add
									revisionHistory.Type = RevisionHistoryTypeKeys.提出用コード更新
									revisionHistory.Text = "データコード更新"
									revisionHistory.ModifiedItems.Add("以前のデータコード=" & prevSubmissionCode)
									revisionHistory.Decided = True
									revisionHistory.PrintCompareID = _documents.ActiveItem.Properties.SubmissionCode
									revisionHistory.ModifiedItems.Add("新しいデータコード=" & _documents.ActiveItem.Properties.SubmissionCode)
									Dim list() As String = _documents.ActiveItem.GetModifiedSelfEvaluationItems
									If list.Count = 0 Then
										revisionHistory.ModifiedItems.Add("自己評価一覧表に反映されない項目の変更")
									Else
										For Each item As String In list
											revisionHistory.ModifiedItems.Add(item)
										Next
									End If
								End If
							End If
							' The file lock is released around Save and taken again afterwards,
							' whether or not the save succeeded.
							_documents.ActiveItem.UnLockDocumentFile()
							If Not _documents.ActiveItem.Save Then
								validation = False
							End If
							_documents.ActiveItem.LockDocumentFile()
						Case Windows.Forms.DialogResult.No
						Case Windows.Forms.DialogResult.Cancel
							validation = False
					End Select
				End If
			End If
			Return validation
		End Function

		''' <summary>
		''' ファイルアクセス履歴メニューのクリックハンドラ
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		Private Sub fileAccessHistryMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
			MenuClickPreRoutine()
			' The Tag holds the full path stored when the history menu was rebuilt.
			OpenDocument(DirectCast(DirectCast(sender, ToolStripMenuItem).Tag, String), False)
		End Sub

		''' <summary>
		''' 物件にアイテムが追加されたときのイベントハンドラ
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		Private Sub documents_ItemAdded(ByVal sender As Object, ByVal e As DocumentEventArgs)
			Dim document As Document = e.Document
			' Only the work pages present when the document is added get a FormCreated handler
			' here.
			AddHandler document.WorkPages.ActiveItemChanged, AddressOf workPages_ActiveItemChanged
			For Each workPage As WorkPage In document.WorkPages
				AddHandler workPage.FormCreated, AddressOf workPage_FormCreated
			Next
		End Sub

		Private Sub documents_FileAccessHistryChanged(ByVal sender As Object, ByVal e As EventArgs)
			Me.RefreshDocumentFileAccessHistrys()
		End Sub

		Private Sub workPages_ActiveItemChanged(ByVal sender As Object, ByVal e As EventArgs)
			RefreshTitle()
			RefreshProjectInformation()
			Me.RefreshToolStripItems()
		End Sub

		Private Sub documents_ActiveItemChanged(ByVal sender As Object, ByVal e As EventArgs)
			Me.RefreshProjectInformation()
			Me.RefreshButtonState()
			Me.RefreshMenuButtonBackColor()
			' Focus moves to the application button only when it is enabled.
			If _menuApplicationButton.Enabled Then
				_menuApplicationButton.Focus()
			End If
		End Sub

		''' <summary>
		''' Once a page's form exists, its EditManager events are hooked so the toolbar follows the
		''' active control and the cell selection.
		''' </summary>
		Private Sub workPage_FormCreated(ByVal sender As Object, ByVal e As EventArgs)
			Dim workPage As WorkPage = DirectCast(sender, WorkPage)
			Dim editMangaer As EditManager = workPage.EditManager
			AddHandler editMangaer.ActiveControlChanged, AddressOf editManager_ActiveControlChanged
			AddHandler editMangaer.SheetCellSelectionChanged, AddressOf editManager_SheetCellSelectionChanged
			AddHandler editMangaer.SheetMouseDownRightButton, AddressOf editManager_SheetMouseDownRightButton
		End Sub

		Private Sub editManager_ActiveControlChanged(ByVal sender As Object, ByVal e As EventArgs)
			Me.RefreshToolStripItems()
		End Sub

		Private Sub editManager_SheetCellSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
			Me.RefreshToolStripItems()
		End Sub

		Private Sub editManager_SheetMouseDownRightButton(ByVal sender As Object, ByVal e As MouseEventArgs)
			Dim editMangaer As EditManager = DirectCast(sender, EditManager)
			' The menu is built only when the active control is a sheet.
			Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = TryCast(editMangaer.ActiveControl, GrapeCity.Win.ElTabelleSheet.Sheet)
			If sheet IsNot Nothing Then
				Dim menuItem As ToolStripItem = Nothing
				Dim contextMenu As New ContextMenuStrip()
				menuItem = contextMenu.Items.Add("切り取り(&T)")
				menuItem.Tag = _root.Commands.Cut
				menuItem = contextMenu.Items.Add("コピー(&C)")
				menuItem.Tag = _root.Commands.Copy
				menuItem = contextMenu.Items.Add("貼り付け(&P)")
				menuItem.Tag = _root.Commands.Paste

				menuItem = contextMenu.Items.Add("-")

				' The insert-row-paste item appears only if that command is enabled when the menu
				' opens.
				If _root.Commands.InsertRowPaste.Enabled Then
					menuItem = contextMenu.Items.Add(Convert.ToString(_root.Commands.InsertRowPaste.Text) & "(&E)")
					menuItem.Tag = _root.Commands.InsertRowPaste
				End If
				menuItem = contextMenu.Items.Add("行挿入(&I)")
				menuItem.Tag = _root.Commands.InsertRow

				menuItem = contextMenu.Items.Add("-")

				menuItem = contextMenu.Items.Add("クリア(&N)")
				menuItem.Tag = _root.Commands.Clear

				menuItem = contextMenu.Items.Add("削除(&D)")
				menuItem.Tag = _root.Commands.Delete

				' Item states are refreshed from their commands, and Click is hooked only on items
				' with a Tag, so the "-" separators get no handler.
				Dim toolStripItemList As List(Of ToolStripItem) = Command.GetToolStripItems(contextMenu)
				Command.RefreshToolStripItems(toolStripItemList)
				For Each toolStripItem As ToolStripItem In toolStripItemList
					If toolStripItem.Tag IsNot Nothing Then
						AddHandler toolStripItem.Click, AddressOf menuItem_Click
					End If
				Next
				' A new menu is built on every right-click, so each one is disposed when it
				' closes.
				AddHandler contextMenu.Closed, AddressOf contextMenu_Closed
				contextMenu.Show(sheet, e.X, e.Y)
			End If
		End Sub

		Private Sub contextMenu_Closed(ByVal sender As Object, ByVal e As ToolStripDropDownClosedEventArgs)
			Dim closedMenu As ContextMenuStrip = DirectCast(sender, ContextMenuStrip)
			' BeginInvoke defers Dispose until the Closed event has finished, rather than
			' disposing the menu while it is still raising its own event.
			closedMenu.BeginInvoke(New MethodInvoker(AddressOf closedMenu.Dispose))
		End Sub

#End Region

#Region "入力ウィンドウ表示／非表示"

		''' <summary>
		''' 入力ウィンドウが閉じるときのイベントハンドラ
		''' </summary>
		Private Sub _containerWindow_CloseContainerEvent() Handles _containerWindow.CloseContainerEvent
			' The window is closed and disposed and the field cleared, then the menu container is
			' shown again.
			_containerWindow.Close()
			_containerWindow.Dispose()
			_containerWindow = Nothing
			_menuContainer.Visible = True
			RefreshButtonState()
		End Sub

#End Region

#Region "メニューコンテナ Resizeのタイミングで呼ばれるプロシージャ"
		''' <summary>
		''' メニューコンテナのリサイズイベント
		''' </summary>
		''' <remarks></remarks>
		Private Sub _menuContainer_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuContainer.Resize

			'プロジェクトモード画像の
			'座標RIGHTの位置から
			'わざとマージンを設定する。
			Const マージン As Integer = 5

			'メニューボタンパネルの座標
			Dim menuButtonPanelPos As New Point(_menuButtonPanel.Margin.Left, _menuButtonPanel.Margin.Top)

			' When the container is wider, the panel is centred; for example, container 800 and
			' panel 600 give X = 100.
			If _menuContainer.ClientSize.Width > _menuButtonPanel.ClientSize.Width Then

				'ボタンパネル最大幅に足りない場合は
				'パネルの中央にボタンパネルを配置する
				menuButtonPanelPos.X = (_menuContainer.ClientSize.Width - _menuButtonPanel.ClientSize.Width) \ 2

			End If

			' The panel is never placed left of the picture box's right edge plus the margin; with
			' Right at 120, X becomes 125, and this also applies when the container is narrower
			' and X stayed at the panel's left margin.
			If (menuButtonPanelPos.X < (_projectModePictureBox.Right + マージン)) Then

				'ボタンパネル位置がプロジェクトモード画像のRIGHT+マージンの座標より小さくならないように制御する
				'ボタンパネルの位置に設定
				menuButtonPanelPos.X = _projectModePictureBox.Right + マージン

			End If

			'メニューボタン位置にボタンパネル位置を移す
			_menuButtonPanel.Location = menuButtonPanelPos

		End Sub
#End Region

	End Class

End Namespace
