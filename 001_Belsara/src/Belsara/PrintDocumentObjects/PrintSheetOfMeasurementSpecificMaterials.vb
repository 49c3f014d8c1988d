' Writes the measured-substance sheet, with one numbered row for each target unit, and reads the
' finished worksheet back to add input validation. In new-project mode the targets are all valid
' units in the diagram. In any other mode they are the rooms named by the modify-room list, and
' each row also gets ■/□ marks for four substances. UpdateVirtualExcelSheet copies the template
' row for each unit and sets a page break each time a page's worth of rows is filled.
' UpdateWorkSheet reads _startRow and _unitNumberCol, which only UpdateVirtualExcelSheet sets, so
' it must run after the sheet has been filled.
Imports Belsara.DocumentObjects
Imports ZALLALOR

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    '''  印刷クラス
    '''    ー測定対象物質
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfMeasurementSpecificMaterials
        Inherits PrintSheetExportBase

        ''' <summary>
        '''  親ブックオブジェクト
        ''' </summary>
        ''' <remarks></remarks>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        '''  シートを持つブックオブジェクトを返します
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        '''  シート名 第二面（別紙7の2）
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "第二面（別紙7の2）"
            End Get
        End Property

        ''' <summary>
        '''  フィールドのセル位置
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKeys
            none = 0
            ''' <summary>
            ''' The Offset_ values are column offsets from the 住戸番号 column, passed as SetValue's
            ''' last argument. The other members are keys for GetRow/GetCol that locate cells on the
            ''' template.
            ''' </summary>
            Offset_トルエン = 1             'ディフォルト トルエン
            Offset_キシレン = 6             'キシレン
            Offset_ベンゼン = 11            'ベンゼン
            Offset_スチレン = 16            'スチレン
            ナンバー = 101                  'ナンバー（罫線情報を定義された列）
            住戸番号 = 102                  '住戸番号
            ページ終端 = 999               'ページの終わりの行を表す
        End Enum

        ''' <summary>
        '''  コンストラクタ 
        ''' </summary>
        ''' <param name="PrintDocumentOfConstructionApplication">建築物の計画概要ブックオブジェクト</param>
        ''' <param name="pageNumber">PageNumberオブジェクト</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal PrintDocumentOfConstructionApplication As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(PrintDocumentOfConstructionApplication, pageNumber)
            _parentBookObject = PrintDocumentOfConstructionApplication
        End Sub

        ''' <summary>
        ''' Column of the unit-number cell. It is set while the sheet is filled and reused by
        ''' UpdateWorkSheet to find the mark columns.
        ''' </summary>
        Private _unitNumberCol As Integer = 0
        ''' <summary>
        ''' フィールドの開始行
        ''' </summary>
        ''' <remarks></remarks>
        Private _startRow As Integer = 0

        ''' <summary>
        '''  シートに記入する
        ''' </summary>
        ''' <param name="exSheet">対象のシート<see cref="ExcelSheet">ExcelSheet</see></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            ' ヘッダーとフッターの記入
            HeaderFooterWrite(exSheet)

            Dim pageBreakCount As Integer
            Dim pageColCount As Integer
            Dim baseRowsCount As Integer

            '------------------------------------------------
            '住戸名称
            '------------------------------------------------
            Dim targetUnitList As New List(Of DiagramRoom)
            ' A new project lists every valid unit. Otherwise only rooms whose CurrentRoom is set
            ' and whose Text is found in the diagram are listed, one entry per ModifyRoom, with no
            ' check for repeats.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                For Each r As ZALLALOR.DiagramRoom In _document.DiagramRoot.Rooms.ToValidUnitsEx()
                    targetUnitList.Add(r)
                Next
            Else

                '変更対象住戸のリスト
                For Each mRm As ModifyRoom In _document.ModifyRooms
                    If (Not mRm.CurrentRoom Is Nothing) AndAlso _document.DiagramRoot.Rooms.Contains(mRm.CurrentRoom.Text) Then
                        targetUnitList.Add(_document.DiagramRoot.Rooms.Find(mRm.CurrentRoom.Text))
                    End If
                Next
            End If

            ' No target units means nothing is written past the header and footer, and the result
            ' is False.
            If targetUnitList Is Nothing Then Return False
            If targetUnitList.Count = 0 Then Return False

            '●住戸数
            Dim myUnitCnt As Integer = targetUnitList.Count

            '------------------------------------------------
            'フィールドの開始行
            '------------------------------------------------
            _startRow = exSheet.GetRow(CellKeys.ナンバー)

            '------------------------------------------------
            '罫線を設定する行
            '------------------------------------------------
            '●基準行数を求める(1ページに印刷される行数)&罫線設定される住戸名称の行
            baseRowsCount = exSheet.GetRow(CellKeys.ページ終端) - _startRow + 1

            '終端の列
            pageColCount = exSheet.GetCol(CellKeys.ページ終端)

            Dim rowCount As Integer = 0 '開始セルからの行数を規定するカウンタ
            Dim cnt As Integer = 1       'キーのカウンタ値
            pageBreakCount = 1          'ページブレークのためのシーケンス
            ' Cached in the field so the substance offsets and the later validation pass share the
            ' same base column.
            _unitNumberCol = exSheet.GetCol(CellKeys.住戸番号) '住戸番号セルの列

            Try
                Dim rUnit As ZALLALOR.DiagramRoom
                For Each rUnit In targetUnitList
                    '行コピー
                    If cnt > 1 Then
                        ' XlBook row indexes here sit one below GetRow's. Row _startRow - 1 is
                        ' therefore the first unit's row, and _startRow + rowCount - 1 is the
                        ' current one. Each later unit gets a copy of the first row's format.
                        exSheet.XlBook.RowCopy(_startRow - 1, _startRow + rowCount - 1)
                    End If

                    'ナンバー
                    exSheet.SetValue(CellKeys.ナンバー, rowCount, 0, cnt.ToString)

                    '住戸名称
                    exSheet.SetValue(CellKeys.住戸番号, rowCount, 0, rUnit.Text)

                    '変更申請時のみ
                    If _document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then

                        'フラグ初期化
                        Dim flg As Boolean = False

                        'トルエン
                        flg = rUnit.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.トルエン)
                        ' ■ means the substance flag is set and □ means it is not. Each mark goes
                        ' at its offset to the right of the unit-number cell.
                        exSheet.SetValue(CellKeys.住戸番号, rowCount, CellKeys.Offset_トルエン, IIf(flg = True, "■", "□"))

                        'キシレン
                        flg = rUnit.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.キシレン)
                        exSheet.SetValue(CellKeys.住戸番号, rowCount, CellKeys.Offset_キシレン, IIf(flg = True, "■", "□"))

                        'エチルベンゼン
                        flg = rUnit.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.エチルベンゼン)
                        ' The エチルベンゼン flag is written to the column at Offset_ベンゼン.
                        exSheet.SetValue(CellKeys.住戸番号, rowCount, CellKeys.Offset_ベンゼン, IIf(flg = True, "■", "□"))

                        'スチレン
                        flg = rUnit.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.スチレン)
                        exSheet.SetValue(CellKeys.住戸番号, rowCount, CellKeys.Offset_スチレン, IIf(flg = True, "■", "□"))

                    End If

                    'フィールドの最後行に達したらページブレーク
                    If cnt = baseRowsCount * pageBreakCount Then
                        ' The row just after the current unit. The break goes there and the bottom
                        ' border goes on the current unit's row.
                        Dim cr As Integer = _startRow + rowCount            'ページを抜ける行
                        'ページブレーク
                        exSheet.XlBook.Pos(0, cr).Break = True
                        '終端行罫線
                        exSheet.XlBook.Pos(0, cr - 1, pageColCount - 1, cr - 1).Attr.LineBottom = ExcelCreator.xlLineStyle.xlThin
                        'ページ数カウントアップ
                        exSheet.PageCountOfVertical += 1
                        ' The next break triggers at the following multiple of baseRowsCount.
                        pageBreakCount += 1
                    End If

                    '最後のシートの罫線
                    If cnt = targetUnitList.Count Then
                        ' The last unit's row gets a thin bottom border. If it also ended a page,
                        ' the same border was already set above.
                        Dim cr As Integer = _startRow + rowCount - 1 'ページを抜ける行
                        exSheet.XlBook.Pos(0, cr, pageColCount - 1, cr).Attr.LineBottom = ExcelCreator.xlLineStyle.xlThin
                    End If

                    cnt += 1
                    rowCount += 1
                Next

            Catch
                Return False
            End Try

            Return True

        End Function

        ''' <summary>
        '''  シートに記入されたデータを取得する
        ''' </summary>
        ''' <param name="workSheet">対象のシート<see cref="Belsara.ExcelLateBinding.WorkSheet">ExcelLateBinding.WorkSheet</see></param>
        ''' <remarks></remarks>
        Public Overloads Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)

            Dim rng As Belsara.ExcelLateBinding.Range
            Dim value As Object(,)
            With workSheet
                ' シートから値の取得
                rng = .UsedRange
                ' The whole used range is read as one 2-D array. Rows and columns are scanned with
                ' the same indexes as _startRow and the columns derived from _unitNumberCol.
                value = rng.Value
                rng.Dispose()
            End With

            'ナンバーのあるべき列
            Dim numberCol As Integer = _unitNumberCol + 1
            '最後の行
            Dim maxRow As Integer = 0
            '取得した値配列の行数
            Dim valueMaxRow As Integer = value.GetLength(0)

            'フィールドの最後の行
            For r As Integer = _startRow To valueMaxRow
                ' The scan stops at the first empty cell and keeps the row before it as the last
                ' one. A non-empty cell that is not ■/□ leaves maxRow unchanged and the scan
                ' continues.
                If Not value(r, numberCol) Is Nothing Then
                    Dim wrkVal As String = value(r, numberCol).ToString
                    If wrkVal = "□" OrElse wrkVal = "■" Then
                        maxRow = r
                    End If
                Else
                    maxRow = r - 1
                    Exit For
                End If
            Next

            ' Validation is added only when at least one data row was found.
            If maxRow >= _startRow Then

                '仕切り文字
                Dim region As String = "□,■"

                'データの入力規則設定
                rng = workSheet.Range(_startRow, numberCol, maxRow, _unitNumberCol + CellKeys.Offset_スチレン)

                ' Any earlier validation is removed first, so running this twice does not stack
                ' rules.
                rng.Validation.Delete()
                ' A list rule limited to □ and ■. The warning alert style lets a user keep a
                ' different value after the warning.
                rng.Validation.Add(ExcelLateBinding.Validation.XlDVTypeEnum.xlValidateList, ExcelLateBinding.Validation.XlDVAlertStyleEnum.xlValidAlertWarning, _
                                             ExcelLateBinding.Validation.XlFormatConditionOperatorEnum.xlEqual, region, "")
            End If

            If Not rng Is Nothing Then rng.Dispose()
            ' The passed worksheet is disposed here, so the caller must not use it after this
            ' call.
            If Not workSheet Is Nothing Then workSheet.Dispose()

        End Sub

    End Class

End Namespace
