' Fills the change-selection sheet. After the shared header and footer, it writes the evaluation
' organization name from the application configuration, with an honorific added, into one cell. It
' then writes the applicant's company and representative names from the application summary into
' two more cells, all keyed by the private CellKeys enum.
Namespace Belsara.PrintDocumentObjects

	''' <summary>
	''' 変更過程シート
	''' </summary>
	<Serializable()> _
	Public Class PrintSheetOfConstructionApplicationChangeSelection
		Inherits Belsara.PrintDocumentObjects.PrintSheetExportBase

		Public Sub New( _
						ByVal printDocumentOfApplication As PrintDocumentBase _
					  , ByVal pageNumber As PrintSheetBase.PageNumber _
					  )

			' The document is passed on without a cast, so any PrintDocumentBase is accepted,
			' unlike the third-sheet class.
			MyBase.New(printDocumentOfApplication, pageNumber)

			Me._parentBookObject = printDocumentOfApplication

		End Sub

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
				Return "第一面"
			End Get
		End Property

		''' <summary>
		''' VirtualExcelのシートを編集します。
		''' </summary>
		''' <param name="exSheet">編集する VirtualExcel のシート。</param>
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

			'ヘッダフッタ
			Me.HeaderFooterWrite(exSheet)

			Dim applySummary As Belsara.DocumentObjects.DocumentApplicationSummary = Me._document.ApplicationSummary

			'評価機関
			Dim HyokaKikanName As String = Me._document.Root.AppConfig.EvaluationOrganizationName & "　殿"
			exSheet.SetValue(CellKeys.提出先評価機関, HyokaKikanName)

			'申請者（行政庁）
			exSheet.SetValue(CellKeys.申請者名称, applySummary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.申請者会社名))
			exSheet.SetValue(CellKeys.代表者氏名, applySummary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.申請者氏名))

			Return True

		End Function

		''' <summary>
		''' セル定義
		''' </summary>
		Private Enum CellKeys As Integer

			''' <summary>提出先評価機関</summary>
			提出先評価機関 = 50

			''' <summary>申請者名称</summary>
			申請者名称 = 100

			''' <summary>代表者氏名</summary>
			代表者氏名 = 110

		End Enum


	End Class
End Namespace
