' Builds a power-of-attorney sheet, one instance per attorney page, from the application summary
' and building sections. The constructor fixes the sheet name from the page index, records whether
' this is a change, and stores a start key. UpdateVirtualExcelSheet writes the delegation wording
' with the configured organization name, marks the construction or changed-construction box, and
' lays out the property name and address. The delegating party's address, company and name are
' read at fixed offsets from the start key, so the caller chooses which party block of the summary
' is printed.
Imports ZALLALOR.ZALLALORConstants

Namespace Belsara.PrintDocumentObjects

	''' <summary>
	''' 委任状(2005/06/01～書式)
	''' </summary>
	<Serializable()> _
	Public Class PrintSheetOfConstructionApplicationNewAttorney
		Inherits Belsara.PrintDocumentObjects.PrintSheetBase

		''' <summary>委任状文言1行目</summary>
		Private ReadOnly _text1 As String = "　私は下記の者を代理人と定め、サンプル検査機関に対する申請に関する手続き"
		''' <summary>委任状文言2行目</summary>
		Private ReadOnly _text2 As String = "及び交付される文書の受領の権限を委任します。"
		''' <summary>評価機関名に置き換える文言</summary>
		Private ReadOnly _replaceText As String = "サンプル検査機関"

		''' <param name="parentBook">管理親ブック</param>
		''' <param name="pageNumber">ページIndex</param>
		''' <param name="isModify">変更か否か</param>
		''' <param name="attorneyIndex">何枚目の委任状か(Index ※最初の委任状をi=0)</param>
		''' <param name="startKey">委任状のStartKey</param>
		Public Sub New(ByVal parentBook As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber, ByVal isModify As Boolean, ByVal attorneyIndex As Integer, ByVal startKey As Belsara.DocumentObjects.DocumentApplicationSummaryKeys)

			MyBase.New(parentBook, pageNumber)

			Me._parentBookObject = parentBook
			Me._isModify = isModify

			' Index 0 is named 委任状; later pages get the index in parentheses, so index 2 gives
			' 委任状(2).
			If attorneyIndex = 0 Then
				Me._sheetName = "委任状"
			Else
				Me._sheetName = "委任状" & "(" & attorneyIndex.ToString & ")"
			End If

			' Every party field printed later is read at an offset from this key.
			Me._startDocumentKey = startKey

		End Sub

		''' <summary>遅延バインディング用インターフェイス</summary>
		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get
				Return Me._parentBookObject
			End Get
		End Property
		''' <summary>内部項目：印刷書類</summary>
		Private _parentBookObject As PrintDocumentBase

		''' <summary>委任状のStartKey</summary>
		Private _startDocumentKey As Belsara.DocumentObjects.DocumentApplicationSummaryKeys = Belsara.DocumentObjects.DocumentApplicationSummaryKeys.None

		''' <summary>
		''' Decides which procedure box is marked: 変更建設 when True, 建設 otherwise.
		''' </summary>
		Private _isModify As Boolean = False


		''' <summary>
		''' シート名称を返します。
		''' </summary>
		Public Overrides ReadOnly Property SheetName() As String
			Get
				Return _sheetName
			End Get
		End Property
		Private _sheetName As String = ""

		''' <summary>
		''' セル定義
		''' </summary>
		Private Enum CellKeys As Integer

			'----------(委任状文言)----------
			''' <summary>委任状文言1</summary>
			委任状文言1 = 100

			''' <summary>委任状文言2</summary>
			委任状文言2 = 101

			'----------(申請書側)----------
			''' <summary>代理者</summary>
			代理者 = 1000

			''' <summary>代理者会社名</summary>
			代理者会社名 = 1001

			''' <summary>設計</summary>
			設計 = 1010

			''' <summary>変更設計</summary>
			変更設計 = 1011

			''' <summary>建設</summary>
			建設 = 1012

			''' <summary>変更建設</summary>
			変更建設 = 1013

			''' <summary>物件名1～2行</summary>
			物件名1 = 1020

			''' <summary>物件名1～2行</summary>
			物件名2 = 1021

			''' <summary>地名番地1~2行</summary>
			地名番地1 = 1030

			''' <summary>地名番地1~2行</summary>
			地名番地2 = 1031

			''' <summary>作成日_年</summary>
			作成日_年 = 1040

			''' <summary>作成日_月</summary>
			作成日_月 = 1041

			''' <summary>作成日_日</summary>
			作成日_日 = 1042

			''' <summary>住所1～2行</summary>
			住所1 = 1050

			''' <summary>住所1～2行</summary>
			住所2 = 1051

			''' <summary>会社名</summary>
			会社名 = 1060

			''' <summary>氏名</summary>
			氏名 = 1061

		End Enum

		''' <summary>
		''' VirtualExcelのシートを編集します。
		''' </summary>
		''' <param name="exSheet">編集する VirtualExcel のシート。</param>
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

			'-----------------------
			'　見出し
			'-----------------------
			HeaderFooterWrite(exSheet)

			'-----------------------
			'委任状文言
			'-----------------------
			Dim textTemp As String = _text1.Replace(_replaceText, _document.Root.AppConfig.EvaluationOrganizationName)

			' The first wording line holds at most 76 bytes as LenB counts them; once the
			' organization name is substituted in, a result within that limit keeps both fixed
			' lines unchanged.
			If LenB(textTemp) <= 76 Then
				exSheet.SetValue(CellKeys.委任状文言1, textTemp)
				exSheet.SetValue(CellKeys.委任状文言2, _text2)
			Else
				Dim temp1 As String = ""
				Dim temp As String
				' Otherwise the prefix grows one character at a time from 36 and stops at the
				' first one over 76 bytes, so temp1 ends as the longest prefix that fit.
				For count = 36 To textTemp.Length
					temp = textTemp.Substring(0, count)
					If LenB(temp) > 76 Then
						Exit For
					End If
					temp1 = temp
				Next
				Dim temp2 As String = textTemp.Replace(temp1, "") & _text2
				exSheet.SetValue(CellKeys.委任状文言1, temp1)
				exSheet.SetValue(CellKeys.委任状文言2, temp2)
			End If

			'-----------------------
			'　申請書側
			'-----------------------
			Dim summary As Belsara.DocumentObjects.DocumentApplicationSummary = Me._document.ApplicationSummary
			Dim summaryBuilding As Belsara.DocumentObjects.DocumentApplicationBuilding = Me._document.ApplicationBuilding

			'代理者/代理者会社名(ヘッダー)
			exSheet.SetValue(CellKeys.代理者, summary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.代理者氏名))
			exSheet.SetValue(CellKeys.代理者会社名, summary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.代理者会社名))

			'-----------------------
			'　申請書側
			'-----------------------
			''------------------------手続き(ヘッダー)
			If Me._isModify Then
				exSheet.SetValue(CellKeys.変更建設, "■") '委任状-変更建設
			Else
				exSheet.SetValue(CellKeys.建設, "■")  '委任状-建設
			End If

			''-----------------------物件名(ヘッダー)
			exSheet.SetValue(CellKeys.物件名1, _document.Properties.SubjectName)

			''---------地名地番(ヘッダー)
			'----------(行終わりか否かチェック 目処(60バイト))----------
			Dim textTo1 As String = ""
			textTo1 += summaryBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名都道府県)
			textTo1 += summaryBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名市区郡)
			textTo1 += summaryBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名区町村)
			' Prefecture, city and ward/town are joined and passed to ByteCutString with 60 for
			' the first address line.
			textTo1 = ByteCutString(textTo1, 60)

			exSheet.SetValue(CellKeys.地名番地1, textTo1)

			'----------(行終わりか否かチェック 目処(60バイト))----------
			textTo1 = summaryBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名番地)
			Dim rowFlag1 As Integer
			' rowFlag1 starts at 0; the lot part goes to GetMultilineText with 4 and 60, and the
			' second line is written only if rowFlag1 is above 0 afterwards.
			textTo1 = GetMultilineText(textTo1, 4, 60, rowFlag1)

			If rowFlag1 > 0 Then
				Dim row1 As Integer = exSheet.GetRow(CellKeys.地名番地2)
				Dim col1 As Integer = exSheet.GetCol(CellKeys.地名番地2)
				' The row height is 13.5 per reported row, so 3 rows give 40.5; the sheet's column
				' and row are each reduced by one before indexing Pos.
				exSheet.XlBook.Pos(col1 - 1, row1 - 1).RowHeight = 13.5 * rowFlag1

				exSheet.SetValue(CellKeys.地名番地2, textTo1)
			End If


			Dim str As String
			''------------住所(申請出欄右辺)
			str = ""
			'住所
			str += summary.GetValue(_startDocumentKey + 5)
			str += summary.GetValue(_startDocumentKey + 6)
			str += summary.GetValue(_startDocumentKey + 7)
			exSheet.SetValue(CellKeys.住所1, str)

			str = summary.GetValue(_startDocumentKey + 8)
			exSheet.SetValue(CellKeys.住所2, str)

			''------------２段目(会社名　申請者)
			'会社名
			exSheet.SetValue(CellKeys.会社名, summary.GetValue(_startDocumentKey + 1))
			'氏名
			exSheet.SetValue(CellKeys.氏名, summary.GetValue(_startDocumentKey + 3))

			Return True

		End Function

	End Class

End Namespace
