Option Strict On
Imports System
Imports ZALLALOR.ZALLALORConstants
Imports Belsara.ExcelLateBinding


Namespace Belsara.PrintDocumentObjects

	''' <summary>出力用ユーティリティークラス</summary>
	''' <remarks></remarks>
	Public Class MultipleRanks
		Private ranksValue As List(Of String)
		Public Sub New()
			ranksValue = New List(Of String)
		End Sub

		''' <summary>
		''' ランク値を追加する
		''' </summary>
		''' <param name="rank"></param>
		''' <remarks></remarks>
		Public Sub Add(ByVal rank As Integer)
			' Zero means no rank and is never stored.
			If rank = 0 Then Exit Sub
			' Duplicates are skipped, so each rank appears once, in first-added order; adding 2, 3
			' and 2 gives "2,3".
			If ranksValue.Contains(rank.ToString) Then Exit Sub
			ranksValue.Add(rank.ToString)
		End Sub

		''' <summary>要素数</summary>
		''' <remarks></remarks>
		Public ReadOnly Property Count() As Integer
			Get
				If ranksValue Is Nothing Then Return 0
				Return ranksValue.Count
			End Get
		End Property

		''' <summary>
		''' ランク値を「,」区切り形式に変換する
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shadows Function ToString() As String
			' Returns an empty string when no rank was added. Because this member shadows
			' ToString, a call made through an Object reference gets Object.ToString instead.
			If ranksValue Is Nothing OrElse ranksValue.Count = 0 Then
				Return ""
			End If
			Return String.Join(",", ranksValue.ToArray)
		End Function
	End Class

	''' <summary>
	''' Excel出力クラス
	''' </summary>
	''' <remarks></remarks>
	<Serializable()> _
	Public MustInherit Class PrintSheetExportBase
		Inherits PrintSheetBase

		''' <summary>
		''' コンストラクター
		''' </summary>
		''' <param name="printDocument"></param>
		''' <param name="pageNumber"></param>
		''' <remarks></remarks>
		Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PageNumber)
			MyBase.New(printDocument, pageNumber)
		End Sub

		''' <summary>
		''' Sheetの更新
		''' </summary>
		''' <param name="workSheet"></param>
		''' <remarks></remarks>
		Public Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)
		End Sub

	End Class

End Namespace
