' Fills the third application sheet, for completion and interim inspection requests, into a
' VirtualExcel sheet. The constructors cast the print document to
' PrintDocumentOfConstructionApplication and record sheet version 1101. UpdateVirtualExcelSheet
' then reads the building and construction-outline sections of the document and writes each value
' to a cell keyed by the private CellKeys enum. Location, other items and remarks are always
' written. Issue numbers, certificate data, dates and the repeating inspection-stage block are
' written only when the instance was built with print mode on.
Namespace Belsara.PrintDocumentObjects

	''' <summary>
	''' 第三面（完了検査申請・中間検査申請）
	''' </summary>
	<Serializable()> _
	Public Class PrintSheetOfConstructionApplication3
		Inherits Belsara.PrintDocumentObjects.PrintSheetExportBase

#Region "Constant"
		''' <summary>完了検査申請・中間検査申請シート バージョン1.1</summary>
		Private Const _sheetVersion_1101 As String = "1101"
#End Region

		''' <summary>現在のシートバージョン</summary>
		Private _currentSheetVersion As String = _sheetVersion_1101

		''' <summary>印刷時の動作</summary>
		Private _printMode As Boolean = False

		''' <summary>
		''' The chained constructor runs first, so _printMode is set only after the base setup and
		''' sheet version are in place; a document that is not a
		''' PrintDocumentOfConstructionApplication fails the CType cast and throws.
		''' </summary>
		Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase _
					 , ByVal pageNumber As PrintSheetBase.PageNumber _
					 , ByVal printModeValue As Boolean _
					 )

			Me.New(CType(printDocumentOfApplication, PrintDocumentOfConstructionApplication), pageNumber)
			Me._printMode = printModeValue

		End Sub

		''' <summary>
		''' This constructor leaves _printMode False, so a sheet built through it fills only the
		''' location, other-items and remarks cells.
		''' </summary>
		Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase _
					   , ByVal pageNumber As PrintSheetBase.PageNumber)

			MyBase.New(CType(printDocumentOfApplication, PrintDocumentOfConstructionApplication), pageNumber)
			MyBase._sheetVersion = _currentSheetVersion
			' The parent is stored in a field typed as the base document; BookBase hands back this
			' same reference.
			Me._parentBookObject = CType(printDocumentOfApplication, PrintDocumentOfConstructionApplication)
		End Sub

		''' <summary>遅延バインディング用インターフェイス</summary>
		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get
				Return Me._parentBookObject
			End Get
		End Property
		''' <summary>内部項目：印刷書類</summary>
		Private _parentBookObject As PrintDocumentBase

		''' <summary>
		''' シート名称を返します。
		''' </summary>
		Public Overrides ReadOnly Property SheetName() As String
			Get
				Return "第三面"
			End Get
		End Property

		''' <summary>
		''' セル定義
		''' </summary>
		Private Enum CellKeys As Integer

			''' <summary>地名地番1</summary>
			地名地番1 = 10000
			''' <summary>地名地番2</summary>
			地名地番2 = 10001
			''' <summary>地名地番3</summary>
			地名地番3 = 10002
			''' <summary>地名地番4</summary>
			地名地番4 = 10003
			''' <summary>住居表示1</summary>
			住居表示1 = 10010
			''' <summary>住居表示2</summary>
			住居表示2 = 10011
			''' <summary>住居表示3</summary>
			住居表示3 = 10012
			''' <summary>住居表示4</summary>
			住居表示4 = 10013

			''' <summary>交付番号</summary>
			交付番号1 = 10100
			''' <summary>交付番号</summary>
			交付番号2 = 10101

			''' <summary>交付年月日_年</summary>
			交付年月日_年 = 10200
			''' <summary>交付年月日_月</summary>
			交付年月日_月 = 10201
			''' <summary>交付年月日_日</summary>
			交付年月日_日 = 10202

			''' <summary>交付者</summary>
			交付者1 = 10300
			''' <summary>交付者</summary>
			交付者2 = 10301

			''' <summary>確認済証番号</summary>
			確認済証番号 = 10400

			''' <summary>確認済証交付年月日_年</summary>
			確認済証交付年月日_年 = 10500
			''' <summary>確認済証交付年月日_月</summary>
			確認済証交付年月日_月 = 10501
			''' <summary>確認済証交付年月日_日</summary>
			確認済証交付年月日_日 = 10502

			''' <summary>確認済証交付者</summary>
			確認済証交付者1 = 10600
			''' <summary>確認済証交付者</summary>
			確認済証交付者2 = 10601

			''' <summary>工事着手予定年月日_年</summary>
			工事着手予定年月日_年 = 10700
			''' <summary>工事着手予定年月日_月</summary>
			工事着手予定年月日_月 = 10701
			''' <summary>工事着手予定年月日_日</summary>
			工事着手予定年月日_日 = 10702

			''' <summary>工事完了予定年月日_年</summary>
			工事完了予定年月日_年 = 10800
			''' <summary>工事完了予定年月日_月</summary>
			工事完了予定年月日_月 = 10801
			''' <summary>工事完了予定年月日_日</summary>
			工事完了予定年月日_日 = 10802

			''' <summary>検査対象工程工事終了予定年月日_年</summary>
			検査対象工程工事終了予定年月日_年 = 11000
			''' <summary>検査対象工程工事終了予定年月日_月</summary>
			検査対象工程工事終了予定年月日_月 = 11001
			''' <summary>検査対象工程工事終了予定年月日_日</summary>
			検査対象工程工事終了予定年月日_日 = 11002
			''' <summary>検査対象工程工事終了予定年月日_検査時期</summary>
			検査対象工程工事終了予定年月日_検査時期 = 11003

			''' <summary>検査対象工程工事終了予定年月日_オフセット</summary>
			検査対象工程工事終了予定年月日_オフセット = 100
			''' <summary>検査対象工程工事終了予定年月日_最大回数</summary>
			検査対象工程工事終了予定年月日_最大回数 = 30


			''' <summary>その他必要な事項</summary>
			その他必要な事項1 = 15000

			''' <summary>その他必要な事項</summary>
			その他必要な事項2 = 15001

			''' <summary>その他必要な事項</summary>
			その他必要な事項3 = 15002

			''' <summary>備考</summary>
			備考1 = 16000

			''' <summary>備考</summary>
			備考2 = 16001

			''' <summary>備考</summary>
			備考3 = 16002

		End Enum

		''' <summary>
		''' VirtualExcelのシートを編集します。
		''' </summary>
		''' <param name="exSheet">編集する VirtualExcel のシート。</param>
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

			' ヘッダフッタ
			Me.HeaderFooterWrite(exSheet)

			' Both document sections are fetched once here and reused for every cell below.
			Dim summary As Belsara.DocumentObjects.DocumentApplicationBuilding = Me._document.ApplicationBuilding
			Dim applyOutline As Belsara.DocumentObjects.DocumentApplicationConstructionOutline = Me._document.ApplicationConstructionOutline

			' 建築物の場所
			exSheet.SetValue(CellKeys.地名地番1, summary.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名都道府県))
			exSheet.SetValue(CellKeys.地名地番2, summary.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名市区郡))
			exSheet.SetValue(CellKeys.地名地番3, summary.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名区町村))
			exSheet.SetValue(CellKeys.地名地番4, summary.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名番地))
			' The residential address mirrors the lot-number address: the same four parts, at keys
			' 10010 to 10013 instead of 10000 to 10003.
			exSheet.SetValue(CellKeys.住居表示1, summary.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.表示都道府県))
			exSheet.SetValue(CellKeys.住居表示2, summary.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.表示市区郡))
			exSheet.SetValue(CellKeys.住居表示3, summary.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.表示区町村))
			exSheet.SetValue(CellKeys.住居表示4, summary.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.表示番地))


			' Elements 0 to 2 are read, so the split result must hold at least three entries.
			Dim aryOther As String() = Me.SeparateTextArray(summary.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.その他必要な事項), 3, vbNewLine)
			exSheet.SetValue(CellKeys.その他必要な事項1, aryOther(0))
			exSheet.SetValue(CellKeys.その他必要な事項2, aryOther(1))
			exSheet.SetValue(CellKeys.その他必要な事項3, aryOther(2))

			' Remarks are split with a count of 4, but only entries 0 to 2 are placed, into 備考1 to
			' 備考3 (keys 16000 to 16002).
			Dim aryRem As String() = Me.SeparateTextArray(summary.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.備考), 4, vbNewLine)
			exSheet.SetValue(CellKeys.備考1, aryRem(0))
			exSheet.SetValue(CellKeys.備考2, aryRem(1))
			exSheet.SetValue(CellKeys.備考3, aryRem(2))

			' Without print mode the method returns True here, and the issue, certificate, date
			' and inspection-stage cells are not written.
			If Me._printMode = True Then
				'交付番号
				SetValueSub(exSheet, CellKeys.交付番号1, _
								applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号上) _
						 + applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号下開始) _
						 )
				' The first issue-number cell gets the upper part joined with the lower start
				' value; the lower end value goes alone into the second cell.
				SetValueSub(exSheet, CellKeys.交付番号2, _
								applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号下終了) _
						 )
				'交付年月日
				Dim kofuDate As New Date
				' Each date here goes through Date.TryParse, so an empty or unparsable value
				' leaves its year, month and day cells unwritten rather than writing a default
				' date; the year is passed as text, month and day as integers.
				If Date.TryParse(applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号年月日), kofuDate) = True Then
					Call SetValueSub(exSheet, CellKeys.交付年月日_年, kofuDate.Year.ToString)
					SetValueSub(exSheet, CellKeys.交付年月日_月, kofuDate.Month)
					SetValueSub(exSheet, CellKeys.交付年月日_日, kofuDate.Day)
				End If
				'交付者
				SetValueSub(exSheet, CellKeys.交付者1, applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付者))
				SetValueSub(exSheet, CellKeys.交付者2, applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付者代表))

				'確認済証番号
				SetValueSub(exSheet, CellKeys.確認済証番号, applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.確認済証番号))

				'確認済証交付年月日
				Dim kakunindateDate As New Date
				If Date.TryParse(applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.確認済証交付年月日), kakunindateDate) = True Then
					Call SetValueSub(exSheet, CellKeys.確認済証交付年月日_年, kakunindateDate.Year.ToString)
					SetValueSub(exSheet, CellKeys.確認済証交付年月日_月, kakunindateDate.Month)
					SetValueSub(exSheet, CellKeys.確認済証交付年月日_日, kakunindateDate.Day)
				End If
				'確認済証交付者
				SetValueSub(exSheet, CellKeys.確認済証交付者1, applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.確認済証交付者))
				SetValueSub(exSheet, CellKeys.確認済証交付者2, applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.確認済証交付者代表))

				'工事着手年月日
				Dim kotsuDate As New Date
				If Date.TryParse(applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.工事着手年月日), kotsuDate) = True Then
					Call SetValueSub(exSheet, CellKeys.工事着手予定年月日_年, kotsuDate.Year.ToString)
					SetValueSub(exSheet, CellKeys.工事着手予定年月日_月, kotsuDate.Month)
					SetValueSub(exSheet, CellKeys.工事着手予定年月日_日, kotsuDate.Day)
				End If

				'工事完了予定年月日
				Dim kanryoDate As New Date
				If Date.TryParse(applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.工事完了予定年月日), kanryoDate) = True Then
					Call SetValueSub(exSheet, CellKeys.工事完了予定年月日_年, kanryoDate.Year.ToString)
					SetValueSub(exSheet, CellKeys.工事完了予定年月日_月, kanryoDate.Month)
					SetValueSub(exSheet, CellKeys.工事完了予定年月日_日, kanryoDate.Day)
				End If

				'----------(検査対象工程の終了予定年月日)----------
				Dim cellKey As CellKeys
				' Thirty inspection stages, i = 0 to 29, each own a four-cell group spaced by the
				' offset of 100: year, month, day and timing at base + 0 to base + 3.
				For i As Integer = 0 To CellKeys.検査対象工程工事終了予定年月日_最大回数 - 1
					Dim jiyuNissu As New Date

					' Example: i = 2 gives keys 11200 (year), 11201 (month), 11202 (day) and 11203
					' (timing).
					cellKey = CellKeys.検査対象工程工事終了予定年月日_年 + (CellKeys.検査対象工程工事終了予定年月日_オフセット * i)

					'施工状況報告予定日
					If Date.TryParse(applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.施工状況報告予定日 + (i * CellKeys.検査対象工程工事終了予定年月日_オフセット \ 10)) _
								  , jiyuNissu) = True Then
						' Document keys advance by 10 per stage, a tenth of the cell spacing,
						' because VB applies * before \ and (i * 100) \ 10 = 10·i. For i = 2 the
						' report date is read at 施工状況報告予定日 + 20, and an unparsable value skips
						' only that stage's three date cells.
						Call SetValueSub(exSheet, cellKey, jiyuNissu.Year.ToString)
						SetValueSub(exSheet, cellKey + 1, jiyuNissu.Month)
						SetValueSub(exSheet, cellKey + 2, jiyuNissu.Day)
					End If

					'日付以外の項目
					Dim jiyukanriKomoku As String
					' The stage value is read at 検査対象工程の種類CD + 10·i + 1, which is +21 for i = 2.
					' It is written as read into the timing cell at base + 3.
					jiyukanriKomoku = applyOutline.GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.検査対象工程の種類CD + (i * (CellKeys.検査対象工程工事終了予定年月日_オフセット \ 10)) + 1)
					SetValueSub(exSheet, cellKey + 3, jiyukanriKomoku)
				Next
			End If
			Return True

		End Function

		''' <summary>
		''' CD情報から名称情報を取得する。
		''' </summary>
		Private Function GetDisplayFromConstruction(ByVal key As String) As String
			' A numeric key goes through CInt and indexes a newly built ConstructionDetailTypes
			' collection, whose entry's ToString becomes the display name; a non-numeric key,
			' including an empty one, returns an empty string.
			If IsNumeric(key) Then
				Dim jiyuCollect As Belsara.FixedDataObjects.ConstructionDetailTypes = New Belsara.FixedDataObjects.ConstructionDetailTypes
				Return jiyuCollect(CInt(key)).ToString
			Else
				Return ""
			End If
		End Function

		''' <summary>
		''' 値をセルに設定する(汎用処理）
		''' </summary>
		Private Sub SetValueSub(ByVal sheet As Belsara.VirtualExcel.ExcelSheet, ByVal cellKey As CellKeys, ByVal value As Object)
			' Every print-mode value passes through here straight to ExcelSheet.SetValue, so date
			' parts arrive as Integer or String just as the caller passed them.
			sheet.SetValue(cellKey, value)
		End Sub


	End Class
End Namespace
