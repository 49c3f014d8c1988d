Imports Belsara.ExcelLateBinding

Namespace Belsara.PrintDocumentObjects
  ''' <summary>
  ''' Treats the selected sheets as the document's content: each one is registered as a sheet
  ''' updater, and no template file or paper size is supplied.
  ''' </summary>
  <Serializable()> _
Public Class PrintDocumentExportBase
    Inherits PrintDocumentBase

    ''' <summary>
    ''' All construction is done by the base class, which receives the owning collection.
    ''' </summary>
    Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
      MyBase.New(ownerCollection)
    End Sub

#Region "The following functions should not be used in this class"
    ''' <summary>
    ''' Both overrides below return an empty string; this class builds its output from the selected
    ''' sheets.
    ''' </summary>
    Public Overrides ReadOnly Property TemplateFileName() As String
      Get
        Return ""
      End Get
    End Property

    Public Overrides ReadOnly Property PaperSizeName() As String
      Get
        Return ""
      End Get
    End Property

    ''' <summary>
    ''' Gets and sets the base class's _selectedSheets field directly, so AppendSheetUpdaters later
    ''' walks whatever list was assigned here.
    ''' </summary>
    Public Overrides Property SelectedSheets() As System.Collections.Generic.List(Of PrintSheetBase)
      Get
        Return _selectedSheets
      End Get
      Set(ByVal value As System.Collections.Generic.List(Of PrintSheetBase))
        _selectedSheets = value
      End Set
    End Property

    ''' <summary>
    ''' Adds one updater for each selected sheet, keyed by its SheetName. An empty list adds
    ''' nothing; SelectedSheets must be assigned before this runs.
    ''' </summary>
    Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
      Dim sheet As PrintSheetBase
      For Each sheet In Me._selectedSheets
        sheetUpdaters.Add(sheet.SheetName, sheet)
      Next
    End Sub

    Protected Overrides Sub AdjustPageBreak(ByVal excel As Excel, ByVal workSheets As WorkSheets, ByVal sheetNameWithPageCounts As SheetNameWithPageCountCollection, ByVal progressChangedArgment As Object)
      '由于新版PageBreak是从WorkBook级别决定的，因此需要将之置于UpdateDocument后统一计算
      '因此新增了以下函数
    End Sub


#End Region

    ''' <summary>
    ''' Rewrites the row numbers in expression-type format conditions so they point at the rows
    ''' where a block was pasted, rather than at its original rows.
    ''' </summary>
    Friend Sub OffsetFormatConditionRows(ByVal excelVersion As String, ByVal nextPasteRow As Integer, ByVal fConditions As FormatConditions)
      ' For version 12 and earlier the conditions are deleted instead of shifted, and a failed
      ' delete is ignored.
      If Decimal.Parse(excelVersion, System.Globalization.CultureInfo.InvariantCulture) <= 12 Then
        Try
          fConditions.Delete()
        Catch ex As Exception

        End Try
      Else
        ' Declared outside the loop so the last condition read is still reachable after the loop
        ' ends.
        Dim fCondition As FormatCondition = Nothing
        Dim leftRow As String = "$"
        Dim rightRow As String = "="
        Dim i As Integer
        Dim cntLeft As Integer = 0
        Dim cntRight As Integer = 0
        For i = 0 To fConditions.Count - 1
          fCondition = fConditions.item(i)
          Dim ftype As FormatCondition.XlFormatConditionType = FormatCondition.XlFormatConditionType.xlCellValue
          Dim formula As String = ""
          Try
            ' If reading fails, ftype stays xlCellValue and formula stays empty, so this condition
            ' is left unchanged.
            ftype = fCondition.Type
            formula = fCondition.Formula1
          Catch ex As Exception

          End Try
          ' Only expression conditions with a readable, non-empty formula are rewritten;
          ' cell-value and other types pass through untouched.
          If ftype = FormatCondition.XlFormatConditionType.xlExpression AndAlso formula.Length > 0 Then
            Dim c As Integer = 0
            Dim leftDict As New List(Of Integer)
            Dim rowDict As New List(Of String)
            Dim rightAt As Integer = 0
            Dim rightDict As New List(Of Integer)
            ' Every second "$" marks where a row number starts, and each "=" after the first marks
            ' where it ends; in "=$A$5=1" this gives the row text "5".
            For i2 As Integer = 0 To formula.Length - 1
              If formula.Substring(i2, 1) = leftRow Then
                c += 1
                If c Mod 2 = 0 Then
                  leftDict.Add(i2)
                End If
              End If
              If formula.Substring(i2, 1) = rightRow Then
                rightAt += 1
                If rightAt >= 2 Then
                  rightDict.Add(i2)
                End If
              End If
            Next
            '一定要是成对出现
            If leftDict.Count = rightDict.Count Then
              For i2 As Integer = 0 To leftDict.Count - 1
                If (rightDict(i2) - leftDict(i2)) >= 2 Then
                  Dim s As String = formula.Substring(leftDict(i2) + 1, (rightDict(i2) - (leftDict(i2) + 1)))
                  If IsNumeric(s) Then
                    rowDict.Add(s)
                  End If
                End If
              Next
            End If
            ' The formula is split on commas and must have exactly one row number per piece;
            ' "=$A$5=1" has no comma, so it gives one piece matching one row.
            Dim arr() As String = Split(formula, ",", , CompareMethod.Text)
            '数量要和rowDict数量相同
            If arr.Length = rowDict.Count Then
              Dim newFormula As String = ""
              For i2 As Integer = 0 To rowDict.Count - 1
                Dim i3 As Integer = -1
                If Integer.TryParse(rowDict(i2), i3) Then
                  ' Rows move by the paste position: row 5 with nextPasteRow 20 becomes $24=.
                  i3 += nextPasteRow - 1
                  Dim oldString As String = leftRow & rowDict(i2) & rightRow
                  Dim newString As String = leftRow & i3.ToString & rightRow
                  ' Every "$5=" in this piece is replaced, so with nextPasteRow 20, "=$A$5=1"
                  ' becomes "=$A$24=1".
                  arr(i2) = arr(i2).Replace(oldString, newString)
                  ' Pieces are joined again with commas between them and none after the last.
                  newFormula &= arr(i2) & If(i2 = rowDict.Count - 1, "", ",")
                End If
              Next
              Try
                ' The condition keeps its original type and gets the shifted formula; if Modify
                ' fails, the condition stays as it was.
                fCondition.Modify(ftype, newFormula)
              Catch ex As Exception

              End Try
            End If
          End If
          ' Each condition object is released once its processing has finished.
          fCondition.Dispose()
        Next
        If fCondition IsNot Nothing Then
          fCondition.Dispose()
        End If
      End If
    End Sub
  End Class
End Namespace
