' Prints the "not applicable" variant of sheet 9-2. The virtual sheet gets only the header, footer
' and assessor input mark, with no group data, and the real worksheet gets only the parent book's
' paper size.
Option Explicit On

Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects
	''' <summary>
	''' [9-2]高齢者等への配慮（共用部分）（該当なし用）
	''' </summary>
	''' <remarks></remarks>
	<Serializable()> _
	Public Class PrintSheetOfUnitOldPersonCommon0
		Inherits PrintSheetBase

		''' <summary>
		''' Parent book passed to the constructor, returned by BookBase and used for the paper size
		''' name.
		''' </summary>
		Private _parentBookObject As PrintDocumentBase

		''' <summary>初期処理</summary>
		''' <remarks></remarks>
		Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
			MyBase.New(printDocumentOfUnit, pageNumber)
			Me._parentBookObject = printDocumentOfUnit				'親クラスを保存
		End Sub

		''' <summary>親帳票クラスへの参照を返す</summary>
		''' <remarks></remarks>
		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get
				Return Me._parentBookObject
			End Get
		End Property

		''' <summary>シート名</summary>
		''' <remarks></remarks>
		Public Overrides ReadOnly Property SheetName() As String
			Get
				Return "9-2（該当なし） "		'末尾に半角スペース
			End Get
		End Property


		''' <summary>VirtualExcelに出力する</summary>
		''' <remarks></remarks>
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
			HeaderFooterWrite(exSheet)
			SetAssessorsInputCheck(exSheet, False)
			' Always True, since nothing here reads the document.
			Return True
		End Function

		''' <summary>ExcelWorkSheetに出力する</summary>
		''' <remarks></remarks>
		Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
			SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
		End Sub

	End Class

End Namespace
