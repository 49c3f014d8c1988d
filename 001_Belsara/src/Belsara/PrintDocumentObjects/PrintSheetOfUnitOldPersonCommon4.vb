' Fills the grade-4 common-area accessibility sheet from the unit's groups, writing a "■" or an
' empty string into each checkbox cell. UpdateVirtualExcelSheet walks the groups and skips any
' whose grade value is not 4. In change-application mode it also skips groups with no unit
' matching a modified room. Printed groups are laid out five to a page, each page opening with the
' reference-document list. PrintingFlg on the document is raised for the whole walk and lowered in
' a Finally block, and UpdateWorkSheet only applies the paper size.
Option Strict Off
Option Explicit On

Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects
	<Serializable()> _
	Public Class PrintSheetOfUnitOldPersonCommon4
		Inherits PrintSheetBase

		''' <summary>
		''' Parent document, set once in the constructor and returned by BookBase.
		''' </summary>
		Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Groups per page: when the count of printed groups is a multiple of this, a new page and
        ''' a fresh column layout begin.
        ''' </summary>
        Private Const recordsOfPage As Integer = 5

        'コンストラクタ
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)

            MyBase.New(printDocumentOfUnit, pageNumber)

            ' Kept separately from the base class so the BookBase override can return it.
            _parentBookObject = printDocumentOfUnit

        End Sub

		'-------------------------------------------------------------------------------
		'   プロパティ処理
		'-------------------------------------------------------------------------------
		'親ドキュメントサイトオブジェクト
		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get
				Return _parentBookObject
			End Get
		End Property

        'シート名
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "9-2（等級4）"
            End Get
        End Property

        ''' <summary>
        ''' Each member is passed as the first argument of exSheet.SetValue, so its numeric value
        ''' selects the target on the virtual sheet; changing a value redirects that output.
        ''' </summary>
        Private Enum CellKeys
            グループ番号 = 1000

            '(誘導・便所対象グループ)共用廊下
            該当なし = 1010
            共用廊下_経路上の段差なし = 1020
            共用廊下_経路上の高低差なし = 1021
            共用廊下_経路上の高低差あり = 1022
            共用廊下_歩行補助手摺設置 = 1030
            共用廊下_開放廊下転落防止手摺_開放なし = 1040
            共用廊下_開放廊下転落防止手摺_設置 = 1041
            共用廊下_幅員等_基準法 = 1050  '2015/04/10 追加

            '共用階段
            共用階段_該当なし = 1170
            共用階段_勾配等 = 1060
            共用階段_蹴込み = 1070
            共用階段_形式等 = 1080
            共用階段_昇降補助手摺 = 1090
            共用階段_外部開放廊下転落防止手摺_開放なし = 1100
            共用階段_外部開放廊下転落防止手摺_設置 = 1101
            共用階段_基準法 = 1110  '2015/04/10 追加

            'エレベーター
            エレベーター_該当なし = 1120
            エレベーター_利用 = 1130
            エレベーター_仕様1 = 1140
            エレベーター_仕様2 = 1141
            エレベーター_ホールの広さ = 1150  '2015/04/10 追加
            エレベーター_経路上の床段差等_段差なし = 1160
            エレベーター_経路上の床段差等_高低差なし = 1161
            エレベーター_経路上の床段差等_高低差あり = 1162

            記載図書1 = 100
            記載図書2 = 101
            記載図書他1 = 190
            記載図書他2 = 191
            記載図書他3 = 192

		End Enum

		'-------------------------------------------------------------------------------
		'   オーバーライド メソッド
		'-------------------------------------------------------------------------------
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

			' Column offset of the current group within its page: 0, 4, 8, 12, 16 for the five
			' groups, reset to 0 whenever a page starts.
			Dim index As Integer = 0
			' Count of groups actually printed across all pages; it is never reset, so it decides
			' when a page break is due.
			Dim baseIndex As Integer = 0
            Dim flg As Boolean = False
            Dim tempStr As String

            ' Header and footer are written before any group data.
            HeaderFooterWrite(exSheet)

            ' Covers the first page; later pages repeat this call right after AddPage.
            SetAssessorsInputCheck(exSheet, False) '審査者記入チェック指定

            ' Raised before any group is activated; the Finally block lowers it even if a group
            ' throws partway through.
            _document.UnitOldPersonCommon.PrintingFlg = True
            Try

                For Each grp As Belsara.DocumentObjects.Group In _document.UnitOldPersonCommon.Groups

                    ' Called before any value of the group is read through grp.Document.
                    grp.Activate()

                    Dim blnOut As Boolean = True
                    ' In change-application mode a group is printed only if one of its units has
                    ' the same Text as a modified room's CurrentRoom; modified rooms without a
                    ' CurrentRoom are ignored.
                    If _document.Properties.ProjectFileMode = DocumentObjects.ProjectFileModeKeys.変更 Then
                        '変更申請時の場合

                        blnOut = False
                        For Each u In grp.UnitList
                            For Each m In _document.ModifyRooms
                                If m.CurrentRoom IsNot Nothing Then
                                    If u.Text = m.CurrentRoom.Text Then
                                        blnOut = True
                                        ' Leaves only the loop over modified rooms; the loop over
                                        ' units keeps running, but blnOut stays True once set.
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                    End If
                    If blnOut Then
                        Dim optDoc = grp.Document.UnitOldPersonCommon

                        ' Groups whose grade is anything other than 4 are dropped here and do not
                        ' advance baseIndex, so they leave no gap on the sheet.
                        Dim tmpint As Integer = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.等級)

                        If tmpint = 4 Then
                            '等級別にフィルター
                            Dim blnTmp As Boolean

                            '共用出入口からの経路（誘導・便所対象グループ）
                            If baseIndex Mod recordsOfPage = 0 Then
                                '1枚目の処理
                                If baseIndex > 0 Then
                                    ' No page is added for the first group, which uses the sheet
                                    ' as given. Example: the sixth printed group has baseIndex 5,
                                    ' and 5 Mod 5 = 0, so a page is added and index returns to 0.
                                    exSheet.AddPage()
                                    SetAssessorsInputCheck(exSheet, False) '審査者記入チェック指定(2ページ目以降)(そのシート分指定)
                                End If

                                index = 0
                                '記載図書
                                Dim optcat1 As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                                ' Row counter for the reference-document list; it grows only when
                                ' an entry is written, so ticked entries are packed upward without
                                ' blank rows.
                                Dim rowindex As Integer = 0

                                ' The list comes from the group that opens the page, so the other
                                ' four groups on that page do not contribute their own lists.
                                Dim optDic As Dictionary(Of DescriptionItemKeys, String) = optDoc.Items(optcat1)
                                If optDic.ContainsKey(DescriptionItemKeys.平面図) Then
                                    ' The flag is stored as text and counts as ticked only when it
                                    ' is exactly "True".
                                    blnTmp = optDic(DescriptionItemKeys.平面図).ToString() = "True"
                                    If blnTmp Then
                                        ' The enum member's name itself is written as the cell
                                        ' text.
                                        exSheet.SetValue(CellKeys.記載図書1, rowindex, 0, DescriptionItemKeys.平面図.ToString())
                                        rowindex += 1
                                    End If
                                End If

                                If optDic.ContainsKey(DescriptionItemKeys.矩計図) Then
                                    blnTmp = optDic(DescriptionItemKeys.矩計図).ToString() = "True"
                                    If blnTmp Then
                                        exSheet.SetValue(CellKeys.記載図書1, rowindex, 0, DescriptionItemKeys.矩計図.ToString())
                                        rowindex += 1
                                    End If
                                End If

                                If optDic.ContainsKey(DescriptionItemKeys.その他) Then
                                    ' Free-text entries are trimmed, and an entry that is blank
                                    ' after trimming writes nothing and takes no row.
                                    tempStr = optDic(DescriptionItemKeys.その他).ToString().Trim()
                                    If tempStr.Length > 0 Then
                                        exSheet.SetValue(CellKeys.記載図書1, rowindex, 0, tempStr)
                                        rowindex += 1
                                    End If
                                End If

                                If optDic.ContainsKey(DescriptionItemKeys.その他2) Then
                                    tempStr = optDic(DescriptionItemKeys.その他2).ToString().Trim()
                                    If tempStr.Length > 0 Then
                                        exSheet.SetValue(CellKeys.記載図書1, rowindex, 0, tempStr)
                                        rowindex += 1
                                    End If
                                End If

                                If optDic.ContainsKey(DescriptionItemKeys.その他3) Then
                                    tempStr = optDic(DescriptionItemKeys.その他3).ToString().Trim()
                                    If tempStr.Length > 0 Then
                                        exSheet.SetValue(CellKeys.記載図書1, rowindex, 0, tempStr)
                                        rowindex += 1
                                    End If
                                End If
                                optDic = Nothing
                            End If

                            '各データをセットする処理
                            exSheet.SetValue(CellKeys.グループ番号, 0, index, grp.Number.ToString())

                            ' From here each value goes to row 0 at column index, so all of a
                            ' group's marks share its four-column block.
                            blnTmp = optDoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_該当なし)
                            exSheet.SetValue(CellKeys.該当なし, 0, index, If(blnTmp, "■", ""))

                            blnTmp = optDoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_経路上の段差なし)
                            exSheet.SetValue(CellKeys.共用廊下_経路上の段差なし, 0, index, If(blnTmp, "■", ""))

                            ' One integer chooses between two cells: 1 marks the "no height
                            ' difference" cell, 3 marks the "height difference" cell, and any
                            ' other value, 2 included, marks neither.
                            tmpint = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用廊下_床の段差)
                            exSheet.SetValue(CellKeys.共用廊下_経路上の高低差なし, 0, index, If(tmpint = 1, "■", ""))
                            exSheet.SetValue(CellKeys.共用廊下_経路上の高低差あり, 0, index, If(tmpint = 3, "■", ""))

                            '共用廊下(誘導・便所対象)_歩行補助手摺
                            blnTmp = optDoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_歩行補助手摺設置)
                            exSheet.SetValue(CellKeys.共用廊下_歩行補助手摺設置, 0, index, If(blnTmp, "■", ""))

                            '共用廊下(誘導・便所対象)_開放廊下転落防止手摺
                            tmpint = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用廊下_開放廊下転落防止手摺)
                            ' Value 1 marks "not open" and 2 marks "installed"; any other value
                            ' leaves both blank.
                            exSheet.SetValue(CellKeys.共用廊下_開放廊下転落防止手摺_開放なし, 0, index, If(tmpint = 1, "■", ""))
                            exSheet.SetValue(CellKeys.共用廊下_開放廊下転落防止手摺_設置, 0, index, If(tmpint = 2, "■", ""))

                            '2015/04/10 追加
                            blnTmp = optDoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_幅員等_基準法)
                            exSheet.SetValue(CellKeys.共用廊下_幅員等_基準法, 0, index, If(blnTmp, "■", ""))

                            '共用階段
                            blnTmp = optDoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用階段_該当なし)
                            exSheet.SetValue(CellKeys.共用階段_該当なし, 0, index, If(blnTmp, "■", ""))

                            '共用階段_勾配寸法の基準適合
                            tmpint = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_勾配等)
                            ' Only the value 2 produces a mark here; every other value leaves the
                            ' cell empty.
                            exSheet.SetValue(CellKeys.共用階段_勾配等, 0, index, If(tmpint = 2, "■", ""))

                            '共用階段_蹴込み
                            tmpint = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_蹴込み)
                            exSheet.SetValue(CellKeys.共用階段_蹴込み, 0, index, If(tmpint = 2, "■", ""))

                            '共用階段_形式等
                            tmpint = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_形式等1)
                            ' This cell is marked only when the stored value is 4.
                            exSheet.SetValue(CellKeys.共用階段_形式等, 0, index, If(tmpint = 4, "■", ""))

                            '共用階段_昇降補助手摺
                            tmpint = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_昇降補助手摺)
                            exSheet.SetValue(CellKeys.共用階段_昇降補助手摺, 0, index, If(tmpint = 2, "■", ""))

                            '共用階段_開放廊下転落防止手摺_開放なし
                            tmpint = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_外部開放廊下転落防止手摺)
                            ' The same integer feeds the next cell as well, so at most one of the
                            ' two is marked.
                            exSheet.SetValue(CellKeys.共用階段_外部開放廊下転落防止手摺_開放なし, 0, index, If(tmpint = 1, "■", ""))
                            '共用階段_開放廊下転落防止手摺_設置
                            exSheet.SetValue(CellKeys.共用階段_外部開放廊下転落防止手摺_設置, 0, index, If(tmpint = 2, "■", ""))

                            '2015/04/10 追加
                            blnTmp = optDoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用階段_基準法)
                            exSheet.SetValue(CellKeys.共用階段_基準法, 0, index, If(blnTmp, "■", ""))

                            'エレベーター
                            '該当なし
                            blnTmp = optDoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.エレベーター_該当なし)
                            exSheet.SetValue(CellKeys.エレベーター_該当なし, 0, index, If(blnTmp, "■", ""))

                            tmpint = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_利用)
                            exSheet.SetValue(CellKeys.エレベーター_利用, 0, index, If(tmpint = 1, "■", ""))

                            'エレベーター_仕様
                            tmpint = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_仕様1)
                            ' The two specification cells read separate values: the first is
                            ' marked on 1, the second on 2, so both, either or neither may be
                            ' marked.
                            exSheet.SetValue(CellKeys.エレベーター_仕様1, 0, index, If(tmpint = 1, "■", ""))
                            tmpint = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_仕様2)
                            exSheet.SetValue(CellKeys.エレベーター_仕様2, 0, index, If(tmpint = 2, "■", ""))

                            '2015/04/10 追加
                            blnTmp = optDoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.エレベーター_ホールの広さ)
                            exSheet.SetValue(CellKeys.エレベーター_ホールの広さ, 0, index, If(blnTmp, "■", ""))

                            ' Flags for the three elevator-route level cells, filled from two
                            ' separate stored values.
                            Dim entA As Boolean = False
                            Dim entB As Boolean = False
                            Dim entC As Boolean = False

                            tmpint = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_経路上の床段差等)

                            ' The stored value is compared with the Key of a fixed-data entry
                            ' rather than a literal, so the number behind each option is defined
                            ' by FixedDatas.
                            If FixedDatas.UnitOPCElevatorDifferenceLevelTypes.Item(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の段差なし).Key = tmpint Then
                                entA = True
                            End If

                            '2015/4/3 仕様変更 画面設定では段差がない場合などに高低差の数値を程度に応じて設定できるようになっている
                            '静的には三つチェックできる欄があるが高低差を程度に応じて複数設定することはできない
                            '段差なしの場合は「高低差なし」に数値が入っているため「高低差なし」にだけ「■」を付ける

                            '2015/4/3 高低差なしは経路上の高低差なし（勾配段の基準に適合）に対する数値である。

                            tmpint = optDoc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_経路上の高低差)
                            ' Zero is treated as no selection, leaving both height-difference
                            ' flags False.
                            If tmpint <> 0 Then
                                ' entB and entC come from one value and exclude each other, but
                                ' entA is set from a different value, so "no step" can be marked
                                ' together with either of them.
                                If FixedDatas.UnitOPCElevatorDifferenceLevelTypes.Item(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差なし).Key = tmpint Then
                                    entB = True
                                ElseIf FixedDatas.UnitOPCElevatorDifferenceLevelTypes.Item(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差あり_勾配段の基準に適合).Key = tmpint Then
                                    entC = True
                                End If
                            End If

                            exSheet.SetValue(CellKeys.エレベーター_経路上の床段差等_段差なし, 0, index, If(entA, "■", ""))
                            exSheet.SetValue(CellKeys.エレベーター_経路上の床段差等_高低差なし, 0, index, If(entB, "■", ""))
                            exSheet.SetValue(CellKeys.エレベーター_経路上の床段差等_高低差あり, 0, index, If(entC, "■", ""))

                            ' Both counters advance only after a group has been written: baseIndex
                            ' toward the next page break, index to the next four-column block.
                            baseIndex += 1
                            index += 4
                        End If

                    End If
                Next
            Finally
                ' Restores the flag on every exit path, normal or exceptional.
                _document.UnitOldPersonCommon.PrintingFlg = False

            End Try

            ' The result is True on every path that returns normally.
            Return True

        End Function

		''' <summary>
		''' Only the paper size is applied here, taken from the parent document's PaperSizeName.
		''' </summary>
		Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
			SetPaperSize(workSheet, BookBase.PaperSizeName)
		End Sub

	End Class
End Namespace
