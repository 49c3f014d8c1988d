' Builds part of a construction completion report in an Excel workbook. MakeSheet_6 finds seven
' template sheets by the last three characters of their names and copies the cover template to the
' end of the workbook. It then appends row blocks from the other templates below the cover, with
' each block ending at a "#999" marker in column 1. Two of those blocks are included or left out
' according to the document's evaluation item selections. The print area is set last.
' MakeSheet_5_WriteAddPageCount advances a page counter held by the caller and writes it as a
' kanji label, using ConvertCountToKanjiCount with digit-by-digit output.
Option Explicit On

Imports Belsara
Imports Belsara.FixedDocumentDataEngine
Imports Belsara.FixedDataObjects
Imports Belsara.ElTabelle
Imports Belsara.BaseCollections
Imports Belsara.PrintDocumentObjects
Imports Belsara.PrintDocumentsUtility
Imports Belsara.ExcelLateBinding

Namespace Belsara.PrintDocumentObjects

  Partial Public Class PrintDocumentOfConstructionReport_Std
    Inherits PrintDocumentExportBase

    '###############################################################################################
    ' 追加住戸頁進捗文字列生成
    '############################################################################################### 

    ''' <summary>
    ''' 追加住戸頁進捗文字列生成
    ''' </summary>
    ''' <param name="targetSheet">書き込み対象シート</param>
    ''' <param name="row">書込み行</param>
    ''' <param name="column">書込み列</param>
    ''' <param name="pageCount">頁数</param>
    Private Sub MakeSheet_5_WriteAddPageCount(ByVal targetSheet As WorkSheet, ByVal row As Integer, ByVal column As Integer, ByRef pageCount As Integer)
      Dim _excelTargetCell As Range
      Dim _addPageCountKanji As String

      _excelTargetCell = targetSheet.Cells(row, column)
      ' pageCount is ByRef, so the increment is seen by the caller and the next call continues
      ' from it. For example, 2 becomes 3 and the cell reads "（住戸第三面）". Digits are spelled one by
      ' one, so 12 gives "一二" rather than a form with 十.
      pageCount += 1
      _addPageCountKanji = ConvertCountToKanjiCount(pageCount)
      _excelTargetCell.Value = "（住戸第" & _addPageCountKanji & "面）"
      ' The cell object is disposed right after writing, as is done with every Range and WorkSheet
      ' this file obtains.
      _excelTargetCell.Dispose()
    End Sub
#Region "add for destination sheet naked"
    '#########################################################################################################
    ' テンプレートシートを合成して新規シートを作成する
    '#########################################################################################################
    Private Function MakeSheet_6(ByVal tempWorkSheets As WorkSheets, ByVal sheetName As String) As Boolean
      ' After the search loop, currentSheet still holds the last sheet inspected. That is why both
      ' branches below dispose it.
      Dim currentSheet As WorkSheet = Nothing '操作するシート
      ' Maps each wanted SheetID to that sheet's index in tempWorkSheets. Dictionary.Add throws if
      ' two template names end in the same id.
      Dim nakedSheetNames As New Dictionary(Of SheetID, Integer)
      Dim templateSheet As WorkSheet = Nothing
      Dim lastSheet As WorkSheet
      Dim newSheet As WorkSheet
      Dim finded As Boolean = False

      Dim checkdSheetName As String

      Dim sheetNameTempID As SheetID

      Dim rangeString As String
      Dim sheetRef As String
      Dim cellRange As Range

      Dim i As Integer

      Dim _tagePi As PageSetup

      Dim idx As Integer

      Dim fcs As FormatConditions

      ' Counter for the markers this method writes into column 1. Each write increments it first,
      ' so the first marker is "#9991" and the second is "#9992".
      Dim closeItrF As Integer = 9990

      For idx = 0 To tempWorkSheets.Count - 1

        currentSheet = tempWorkSheets.Item(idx)
        ' Takes the last three characters of the trimmed sheet name. A name ending in "201" gives
        ' "201", which is then tested as a number.
        checkdSheetName = Microsoft.VisualBasic.Right(currentSheet.Name.Trim, 3)

        If IsNumeric(checkdSheetName) Then

          ' Only ids 201 to 218 reach the Select, and only the seven listed cases are recorded.
          ' Other numeric suffixes in that range are ignored.
          sheetNameTempID = CType(checkdSheetName, SheetID)
          If (sheetNameTempID >= 201 AndAlso sheetNameTempID <= 218) Then

            Select Case sheetNameTempID

              Case SheetID.竣工_表紙
                nakedSheetNames.Add(SheetID.竣工_表紙, idx)
              Case SheetID.竣工_住棟免震
                nakedSheetNames.Add(SheetID.竣工_住棟免震, idx)
              Case SheetID.竣工_住棟表示事項２
                nakedSheetNames.Add(SheetID.竣工_住棟表示事項２, idx)
              Case SheetID.竣工_住棟2_5
                nakedSheetNames.Add(SheetID.竣工_住棟2_5, idx)
              Case SheetID.竣工_住棟2_6
                nakedSheetNames.Add(SheetID.竣工_住棟2_6, idx)
              Case SheetID.竣工_住棟4_2
                nakedSheetNames.Add(SheetID.竣工_住棟4_2, idx)
              Case SheetID.竣工_住棟4_3
                nakedSheetNames.Add(SheetID.竣工_住棟4_3, idx)
            End Select

          End If

        End If

        If Not currentSheet Is Nothing Then
          currentSheet.Dispose()
        End If

        ' With seven distinct keys, a count of 7 means every required template is present, so the
        ' scan can stop early.
        If Not nakedSheetNames Is Nothing AndAlso nakedSheetNames.Count = 7 Then
          finded = True
          Exit For
        End If

      Next

      ' If any template is missing, the user is warned and no sheet is created.
      If Not finded Then
        MessageBox.Show("テンプレートシートが見つかりません。", "シート合成エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        If Not currentSheet Is Nothing Then
          currentSheet.Dispose()
        End If
        Return False
      Else
        If Not currentSheet Is Nothing Then
          currentSheet.Dispose()
        End If
      End If

      ' The cover template is copied after the current last sheet. The copy then becomes the last
      ' item, which is how newSheet is picked up.
      templateSheet = tempWorkSheets.Item(nakedSheetNames(SheetID.竣工_表紙))
      lastSheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)
      templateSheet.Copy(lastSheet, SheetPosition.After)

      newSheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)

      templateSheet.Dispose()
      lastSheet.Dispose()

      With newSheet
        .Name = sheetName
        .Activate()

        _tagePi = .PageSetup
        ' Clears any print area inherited from the template. The real area is computed from the
        ' final row count at the end.
        _tagePi.PrintArea = ""

        Dim closeItrB As Integer = 0
        Dim lastitem As Integer = 0
        Dim findClose As Integer = 0
        Dim pagerange As Range = Nothing
        Dim pageCStartRange As Range = Nothing
        Dim pageCStartArray(,) As Object = Nothing
        Dim pagesArray(,) As Object = Nothing
        Dim iv As Integer
        Dim closeItrA As Integer = -1
        Dim markerRow As Integer

        ' The used range's values come back as a 1-based two-dimensional array. Array indices are
        ' used directly as sheet row and column numbers, so this relies on the used range starting
        ' at A1.
        pageCStartRange = .UsedRange()
        pageCStartArray = pageCStartRange.Value

        ' A "#9999" in row 1 marks the column just past the report width. With the marker in
        ' column 57, lastitem is 56. The marker is cleared. If none is found, lastitem stays 0.
        For iv = 1 To pageCStartArray.GetLength(1)
          If Not pageCStartArray(1, iv) Is Nothing AndAlso pageCStartArray(1, iv).ToString = "#9999" Then
            pageCStartArray(1, iv) = ""
            lastitem = iv - 1
            Exit For
          End If
        Next


        ' A "#9999" in column 1 marks the end of the cover. It is renumbered to "#9991", and the
        ' row after it becomes the first insertion row. A marker at row 40 gives closeItrB = 41.
        For i = 1 To pageCStartArray.GetLength(0)
          If Not pageCStartArray(i, 1) Is Nothing AndAlso pageCStartArray(i, 1).ToString = "#9999" Then
            closeItrF = closeItrF + 1
            pageCStartArray(i, 1) = "#" + closeItrF.ToString
            closeItrB = i + 1
            Exit For
          End If
        Next

        ' Writes the array back so that both marker edits reach the sheet in one assignment.
        pageCStartRange.Value = pageCStartArray
        pageCStartArray = Nothing
        pageCStartRange.Dispose()

        If nakedSheetNames.ContainsKey(SheetID.竣工_住棟免震) Then
          closeItrA = nakedSheetNames.Item(SheetID.竣工_住棟免震)
        Else
          Return False
        End If

        templateSheet = tempWorkSheets.Item(closeItrA)
        pagerange = templateSheet.UsedRange()
        pageCStartArray = pagerange.Value
        pagerange.Dispose()

        ' findClose is the row of the template's "#999" end marker, which is the block length. If
        ' a template has no marker, findClose keeps its previous value.
        For i = 1 To pageCStartArray.GetLength(0)
          If Not pageCStartArray(i, 1) Is Nothing AndAlso pageCStartArray(i, 1).ToString = "#999" Then
            findClose = i
            Exit For
          End If
        Next


        ' Copies template rows 1 to findClose into the new sheet starting at closeItrB.
        pagerange = templateSheet.Rows(1, findClose)
        pageCStartRange = .Rows(closeItrB, closeItrB + findClose)
        pagerange.Copy(pageCStartRange)
        pagerange.Dispose()
        pageCStartRange.Dispose()

        ' This range covers the pasted block across the report width. Its conditional formats are
        ' passed to OffsetFormatConditionRows with the block's start row, but only when there are
        ' any.
        pageCStartRange = .Range(closeItrB, 1, closeItrB + findClose, lastitem)
        fcs = pageCStartRange.FormatConditions()

        If fcs.Count > 0 Then
          OffsetFormatConditionRows(_excelVersion, closeItrB, fcs)
        End If

        fcs.Dispose()

        ' Blanks the "#999" that was copied into the new sheet. The template keeps its marker.
        pagesArray = pageCStartRange.Value
        For iv = 1 To pagesArray.GetLength(0)
          If Not pagesArray(iv, 1) Is Nothing AndAlso pagesArray(iv, 1).ToString = "#999" Then
            pagesArray(iv, 1) = ""
          End If
        Next
        pageCStartRange.Value = pagesArray
        pagesArray = Nothing
        pageCStartArray = Nothing
        templateSheet.Dispose()
        pagerange.Dispose()
        pageCStartRange.Dispose()

        ' Moves the insertion row past the block. With closeItrB 41 and findClose 20, the block's
        ' marker lands on row 60 and the next block starts at row 61.
        closeItrB = closeItrB + findClose


        ' These two selections decide whether the 2_5 block, the 2_6 block and their shared
        ' heading row are added.
        Dim _temp2_5_flag As Boolean = Document.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.火災2_5).Selected
        Dim _temp2_6_flag As Boolean = Document.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.火災2_6).Selected

        ' When either item is selected, a single heading row (row 1 of the 表示事項２ template) is
        ' inserted once. That is why findClose is fixed at 1.
        If _temp2_5_flag OrElse _temp2_6_flag Then

          If nakedSheetNames.ContainsKey(SheetID.竣工_住棟表示事項２) Then
            closeItrA = nakedSheetNames.Item(SheetID.竣工_住棟表示事項２)
          Else
            Return False
          End If

          templateSheet = tempWorkSheets.Item(closeItrA)
          findClose = 1

          pageCStartRange = templateSheet.Rows(1)
          pagerange = .Rows(closeItrB)
          pageCStartRange.Copy(pagerange)
          pageCStartRange.Dispose()
          pagerange.Dispose()
          templateSheet.Dispose()
          closeItrB = closeItrB + findClose

        End If

        ' The same copy, format-offset and marker-clearing sequence as the first block, using the
        ' 2_5 template.
        If _temp2_5_flag Then

          If nakedSheetNames.ContainsKey(SheetID.竣工_住棟2_5) Then
            closeItrA = nakedSheetNames.Item(SheetID.竣工_住棟2_5)
          Else
            Return False
          End If

          templateSheet = tempWorkSheets.Item(closeItrA)
          pageCStartRange = templateSheet.UsedRange()
          pageCStartArray = pageCStartRange.Value
          pageCStartRange.Dispose()

          For i = 1 To pageCStartArray.GetLength(0)
            If Not pageCStartArray(i, 1) Is Nothing AndAlso pageCStartArray(i, 1).ToString = "#999" Then
              findClose = i
              Exit For
            End If
          Next
          pageCStartRange = templateSheet.Rows(1, findClose)
          pagerange = .Rows(closeItrB, closeItrB + findClose)
          pageCStartRange.Copy(pagerange)
          pageCStartRange.Dispose()
          pagerange.Dispose()

          pagerange = .Range(closeItrB, 1, closeItrB + findClose, lastitem)
          fcs = pagerange.FormatConditions

          If fcs.Count > 0 Then
            OffsetFormatConditionRows(_excelVersion, closeItrB, fcs)
          End If

          fcs.Dispose()
          pagesArray = pagerange.Value
          For i = 1 To pagesArray.GetLength(0)
            If Not pagesArray(i, 1) Is Nothing AndAlso pagesArray(i, 1).ToString = "#999" Then
              pagesArray(i, 1) = ""
            End If
          Next
          pagerange.Value = pagesArray
          pagesArray = Nothing
          pageCStartArray = Nothing
          templateSheet.Dispose()
          pageCStartRange.Dispose()
          pagerange.Dispose()
          closeItrB = closeItrB + findClose

        End If

        ' The same sequence for the 2_6 template. It is placed after the 2_5 block when both are
        ' selected.
        If _temp2_6_flag Then

          If nakedSheetNames.ContainsKey(SheetID.竣工_住棟2_6) Then
            closeItrA = nakedSheetNames.Item(SheetID.竣工_住棟2_6)
          Else
            Return False
          End If

          templateSheet = tempWorkSheets.Item(closeItrA)
          pageCStartRange = templateSheet.UsedRange()
          pageCStartArray = pageCStartRange.Value
          pageCStartRange.Dispose()

          For i = 1 To pageCStartArray.GetLength(0)
            If Not pageCStartArray(i, 1) Is Nothing AndAlso pageCStartArray(i, 1).ToString = "#999" Then
              findClose = i
              Exit For
            End If
          Next
          pageCStartRange = templateSheet.Rows(1, findClose)
          pagerange = .Rows(closeItrB, closeItrB + findClose)
          pageCStartRange.Copy(pagerange)
          pageCStartRange.Dispose()
          pagerange.Dispose()

          pagerange = .Range(closeItrB, 1, closeItrB + findClose, lastitem)

          fcs = pagerange.FormatConditions

          If fcs.Count > 0 Then
            OffsetFormatConditionRows(_excelVersion, closeItrB, fcs)
          End If

          fcs.Dispose()

          pagesArray = pagerange.Value
          For i = 1 To pagesArray.GetLength(0)
            If Not pagesArray(i, 1) Is Nothing AndAlso pagesArray(i, 1).ToString = "#999" Then
              pagesArray(i, 1) = ""
            End If
          Next
          pagerange.Value = pagesArray
          pagesArray = Nothing
          pageCStartArray = Nothing
          templateSheet.Dispose()
          pageCStartRange.Dispose()
          pagerange.Dispose()
          closeItrB = closeItrB + findClose

        End If

        markerRow = -1
        ' Records the row where the 4_2 block starts. A "#" marker is later written on the row
        ' just above it.
        markerRow = closeItrB
        '-----------------------------------------------------------------------------

        If nakedSheetNames.ContainsKey(SheetID.竣工_住棟4_2) Then
          closeItrA = nakedSheetNames.Item(SheetID.竣工_住棟4_2)
        Else
          Return False
        End If

        ' The 4_2 block is always appended, whatever the evaluation selections are.
        templateSheet = tempWorkSheets.Item(closeItrA)

        pageCStartRange = templateSheet.UsedRange()
        pageCStartArray = pageCStartRange.Value
        pageCStartRange.Dispose()

        For i = 1 To pageCStartArray.GetLength(0)
          If Not pageCStartArray(i, 1) Is Nothing AndAlso pageCStartArray(i, 1).ToString = "#999" Then
            findClose = i
            Exit For
          End If
        Next

        pageCStartRange = templateSheet.Rows(1, findClose)
        pagerange = .Rows(closeItrB, closeItrB + findClose)
        pageCStartRange.Copy(pagerange)
        pageCStartRange.Dispose()
        pagerange.Dispose()

        pagerange = .Range(closeItrB, 1, closeItrB + findClose, lastitem)

        fcs = pagerange.FormatConditions

        If fcs.Count > 0 Then
          OffsetFormatConditionRows(_excelVersion, closeItrB, fcs)
        End If

        fcs.Dispose()

        pagesArray = pagerange.Value
        For i = 1 To pagesArray.GetLength(0)
          If Not pagesArray(i, 1) Is Nothing AndAlso pagesArray(i, 1).ToString = "#999" Then
            pagesArray(i, 1) = ""
          End If
        Next
        pagerange.Value = pagesArray

        pagesArray = Nothing
        pageCStartArray = Nothing
        templateSheet.Dispose()
        pageCStartRange.Dispose()
        pagerange.Dispose()
        ' Advances the insertion row past the 4_2 block, ready for 4_3.
        closeItrB = closeItrB + findClose

        If markerRow = -1 Then
          markerRow = closeItrB
        End If

        If nakedSheetNames.ContainsKey(SheetID.竣工_住棟4_3) Then
          closeItrA = nakedSheetNames.Item(SheetID.竣工_住棟4_3)
        Else
          Return False
        End If

        ' The 4_3 block is also always appended and is the last block on the sheet.
        templateSheet = tempWorkSheets.Item(closeItrA)


        pageCStartRange = templateSheet.UsedRange()
        pageCStartArray = pageCStartRange.Value
        pageCStartRange.Dispose()

        For i = 1 To pageCStartArray.GetLength(0)
          If Not pageCStartArray(i, 1) Is Nothing AndAlso pageCStartArray(i, 1).ToString = "#999" Then
            findClose = i
            Exit For
          End If
        Next

        pageCStartRange = templateSheet.Rows(1, findClose)
        pagerange = .Rows(closeItrB, closeItrB + findClose)
        pageCStartRange.Copy(pagerange)
        pageCStartRange.Dispose()
        pagerange.Dispose()

        pagerange = .Range(closeItrB, 1, closeItrB + findClose, lastitem)

        fcs = pagerange.FormatConditions

        If fcs.Count > 0 Then
          OffsetFormatConditionRows(_excelVersion, closeItrB, fcs)
        End If

        fcs.Dispose()

        pagesArray = pagerange.Value
        For i = 1 To pagesArray.GetLength(0)
          If Not pagesArray(i, 1) Is Nothing AndAlso pagesArray(i, 1).ToString = "#999" Then
            pagesArray(i, 1) = ""
          End If
        Next
        pagerange.Value = pagesArray

        ' The sheet name is wrapped in single quotes so that it forms a valid sheet reference
        ' inside the formula text.
        sheetRef = "'" & _makeSheetNames(sheetSeq.下地張り_表紙) & "'"

        ' Cells V26 to V29 (column 22) get formulas that, through INDIRECT, show the other sheet's
        ' V:BD range on the same row. They show an empty string when that range is blank. These
        ' are fixed cover-area rows, not positions relative to closeItrB.
        cellRange = newSheet.Cells(26, 22)
        cellRange.Value = "=IF(INDIRECT(""" & sheetRef & "!V26:BD26"")="""","""",INDIRECT(""" & sheetRef & "!V26:BD26""))"
        cellRange.Dispose()
        cellRange = newSheet.Cells(27, 22)
        cellRange.Value = "=IF(INDIRECT(""" & sheetRef & "!V27:BD27"")="""","""",INDIRECT(""" & sheetRef & "!V27:BD27""))"
        cellRange.Dispose()
        cellRange = newSheet.Cells(28, 22)
        cellRange.Value = "=IF(INDIRECT(""" & sheetRef & "!V28:BD28"")="""","""",INDIRECT(""" & sheetRef & "!V28:BD28""))"
        cellRange.Dispose()
        cellRange = newSheet.Cells(29, 22)
        cellRange.Value = "=IF(INDIRECT(""" & sheetRef & "!V29:BD29"")="""","""",INDIRECT(""" & sheetRef & "!V29:BD29""))"
        cellRange.Dispose()

        pagesArray = Nothing
        pageCStartArray = Nothing
        templateSheet.Dispose()
        pageCStartRange.Dispose()
        pagerange.Dispose()
        ' closeItrB is now one past the last row of the final block, which is what the print-area
        ' calculation expects.
        closeItrB = closeItrB + findClose

        '======================================================================
        '  表紙内#9999コントロール       
        '======================================================================

        If markerRow <> -1 Then

          ' Writes the next marker, normally "#9992", in column 1 of the row just above the 4_2
          ' block. That row is the last row of the block before it.
          pageCStartRange = .Cells(markerRow - 1, 1)
          closeItrF = closeItrF + 1
          pageCStartRange.Value = "#" + closeItrF.ToString
          pageCStartRange.Dispose()

        End If

        ' Protection is applied after all cell writes. The page setup changes below are made after
        ' it.
        .Protect()

        '印刷範囲の設定
        rangeString = ConvertC1ToA1(lastitem) & (closeItrB - 1).ToString
        ' The area runs from A1 to the last report column and the last used row. With lastitem 56
        ' and closeItrB 120, this gives column 56's letters followed by row 119.
        _tagePi.PrintArea = "A1:" & rangeString

        _tagePi.Zoom = 90
        _tagePi.Dispose()
        .Dispose()

      End With

      ' True is returned only when every template was found and all blocks were appended.
      Return True

    End Function
#End Region

    ''' <summary>
    ''' 対象数値を漢数字変換し、文字列にて返す
    ''' </summary>
    Private Function ConvertCountToKanjiCount(ByVal dispCount As Integer, Optional ByVal addUnit As Boolean = False) As String

      ' Digit names are indexed by digit value 0 to 9. Index 10 is never read, because a digit
      ' from Mod 10 is at most 9.
      Dim _kanjiNumArr(10) As String
      _kanjiNumArr(0) = "零"
      _kanjiNumArr(1) = "一"
      _kanjiNumArr(2) = "二"
      _kanjiNumArr(3) = "三"
      _kanjiNumArr(4) = "四"
      _kanjiNumArr(5) = "五"
      _kanjiNumArr(6) = "六"
      _kanjiNumArr(7) = "七"
      _kanjiNumArr(8) = "八"
      _kanjiNumArr(9) = "九"
      _kanjiNumArr(10) = ""

      ' Unit names are indexed by digit position from the right: ones (none), tens, hundreds,
      ' thousands and ten-thousands.
      Dim _kanjiUnitArr(5) As String
      _kanjiUnitArr(0) = ""
      _kanjiUnitArr(1) = "十"
      _kanjiUnitArr(2) = "百"
      _kanjiUnitArr(3) = "千"
      _kanjiUnitArr(4) = "万"
      _kanjiUnitArr(5) = ""

      Dim _resultStr As String = ""
      ' Values of 100000 or more are clamped to 99999, so there are at most five digits and the
      ' position index stays within the unit table.
      Dim _checkInteger As Integer = If(dispCount < 100000, dispCount, 99999)
      '-------------------------------------------------
      Dim _digitCount As Integer
      Dim _numCheck As Integer
      Dim _unitStr As String
      '-------------------------------------------------
      _digitCount = _checkInteger.ToString.Length

      ' Each pass takes the rightmost digit and prepends its text, so the string is built from the
      ' ones place leftward.
      For i As Integer = 0 To _digitCount - 1
        _numCheck = _checkInteger Mod 10
        _checkInteger = CInt(Math.Floor(_checkInteger / 10))

        ' Without units, each digit is spelled on its own, zeros included: 105 gives "一零五".
        If Not addUnit Then
          _resultStr = _kanjiNumArr(_numCheck) + _resultStr
        Else
          ' With units, zero digits are skipped unless the number has one digit, so 0 gives "零"
          ' and 20 gives "二十".
          If Not _numCheck = 0 OrElse _digitCount = 1 Then

            _unitStr = _kanjiNumArr(_numCheck)

            ' A 1 above the ones place is written as the bare unit. 1105 gives "千百五", and 11 gives
            ' "十一".
            If _numCheck = 1 AndAlso i >= 1 Then
              _unitStr = ""
            End If

            _resultStr = _unitStr + _kanjiUnitArr(i) + _resultStr
          End If
        End If

      Next

      ' The result is the kanji text with no surrounding label. Callers add the label, as
      ' MakeSheet_5_WriteAddPageCount does.
      Return _resultStr

    End Function

  End Class

End Namespace
