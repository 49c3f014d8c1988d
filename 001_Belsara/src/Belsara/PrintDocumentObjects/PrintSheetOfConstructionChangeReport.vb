' Fills the submission copy of the change report: the shared header and footer first, then the
' document's subject name into the single building-name cell, key 10000.
Namespace Belsara.PrintDocumentObjects

	''' <summary>
	''' 変更申告書（提出用）
	''' </summary>
	<Serializable()> _
	Public Class PrintSheetOfConstructionChangeReport
		Inherits Belsara.PrintDocumentObjects.PrintSheetExportBase

		Public Sub New(ByVal printDocument As PrintDocumentBase, _
					   ByVal pageNumber As PrintSheetBase.PageNumber)

			MyBase.New(printDocument, pageNumber)

			Me._parentBookObject = printDocument

		End Sub

		''' <summary>遅延バインディング用インターフェイス</summary>
		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get
				Return Me._parentBookObject
			End Get
		End Property
		''' <summary>内部項目：印刷書類</summary>
		Private _parentBookObject As PrintDocumentBase

		''' <value>シート名称</value>
		Public Overrides ReadOnly Property SheetName() As String
			Get
				Return "変更申告書（提出用）"
			End Get
		End Property

		''' <summary>
		''' セル定義
		''' </summary>
		Private Enum CellKeys As Integer

			''' <summary>建築物名称</summary>
			建築物名称 = 10000

		End Enum

		''' <param name="exSheet">編集する VirtualExcel のシート。</param>
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

			' The header and footer are written before the one data cell, as in the other sheets,
			' and the method returns True with no failure path.
			HeaderFooterWrite(exSheet)

			exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)

			Return True

		End Function

	End Class
End Namespace
