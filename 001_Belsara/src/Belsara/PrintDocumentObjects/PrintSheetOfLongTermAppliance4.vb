' Fills the fourth page of the long-term document from the long-term application data. The sheet
' type, copied from the parent print document at construction, decides which cells are written.
' UpdateVirtualExcelSheet writes the header and footer, then the maintenance methods, the building
' funding plan, the maintenance funding plan, the start and completion dates, and, for type No4
' only, the planned timing. Any cell skipped for a sheet type keeps the template's content.
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    ''' <summary>長期使用構造等の図書 第四面</summary>
    <Serializable()> _
    Public Class PrintSheetOfLongTermAppliance4
        Inherits PrintSheetBase

        ''' <summary>プリントセット種別</summary>
        Private _sheetType As LongTermApplianceTypes

        ''' <summary>セル値への直接的なアクセスを可能とするための列挙体</summary>
        Private Enum CellKeys

            ''' <summary>1.1</summary>
            維持保全の方法1 = 4001

            ''' <summary>1.2</summary>
            維持保全の方法2 = 4002

            ''' <summary>1.3</summary>
            維持保全の方法3 = 4003

            ''' <summary>1.4</summary>
            維持保全の方法4 = 4004

            ''' <summary>2.1</summary>
            建築に係る資金計画1 = 4011

            ''' <summary>2.2</summary>
            建築に係る資金計画2 = 4012

            ''' <summary>2.3</summary>
            建築に係る資金計画3 = 4013

            ''' <summary>3.1</summary>
            維持保全に係る資金計画1 = 4021

            ''' <summary>3.2</summary>
            維持保全に係る資金計画2 = 4022

            ''' <summary>3.3</summary>
            維持保全に係る資金計画3 = 4023

            ''' <summary>4.1</summary>
            工事着手年月日 = 4031

            ''' <summary>4.2</summary>
            工事完了年月日 = 4032

            ''' <summary>5.1.3</summary>
            予定時期 = 4041
        End Enum

        ''' <summary>BookObject 親オブジェクト</summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>コンストラクタ</summary>
        Public Sub New(ByVal printDocumentOfLongTermAppliance As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfLongTermAppliance, pageNumber)

            _parentBookObject = printDocumentOfLongTermAppliance
            ' DirectCast throws unless the parent is a PrintDocumentOfLongTermAppliance. The type
            ' read here is fixed for the life of this sheet and drives both SheetName and the
            ' conditional writes below.
            _sheetType = DirectCast(_parentBookObject, PrintDocumentOfLongTermAppliance).SheetType

        End Sub

#Region " プロパティ "

        ''' <summary>プリントセット種別</summary>
        Public ReadOnly Property SheetType() As LongTermApplianceTypes
            Get
                Return _sheetType
            End Get
        End Property


        ''' <summary>対象BOOKへのオブジェクト参照</summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>出力先Sheetの名前</summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' No4 targets the "04_" template sheet; every other type writes to the "01_"
                ' sheet.
                If _sheetType = LongTermApplianceTypes.No4 Then
                    Return "04_第四面"
                Else
                    Return "01_第四面"
                End If
            End Get
        End Property

#End Region


        ''' <summary>
        ''' オブジェクトの内容に応じて VirtualExcelシートを更新する
        ''' </summary>
        ''' <param name="exSheet">生成する対象の ExcelSheet</param>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            '印刷出力されたページに設定されるフッタ
            Me.HeaderFooterWrite(exSheet)

            'データ書き込み
            Dim objDoc As Belsara.DocumentObjects.DocumentLongTermApplication = Me._document.LongTermApplication
            With objDoc

                ' The first three maintenance lines are written for every type; the fourth (cell
                ' 4004) is written only for No1.
                exSheet.SetValue(CellKeys.維持保全の方法1, .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.建築後の維持保全1))
                exSheet.SetValue(CellKeys.維持保全の方法2, .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.建築後の維持保全2))
                exSheet.SetValue(CellKeys.維持保全の方法3, .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.建築後の維持保全3))
                If _sheetType = LongTermApplianceTypes.No1 Then
                    exSheet.SetValue(CellKeys.維持保全の方法4, .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.建築後の維持保全4))
                End If

                exSheet.SetValue(CellKeys.建築に係る資金計画1, .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.建築資金計画1))
                exSheet.SetValue(CellKeys.建築に係る資金計画2, .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.建築資金計画2))
                exSheet.SetValue(CellKeys.建築に係る資金計画3, .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.建築資金計画3))

                ' The maintenance funding plan rows (4021–4023) are filled only for No1; other
                ' types leave them as the template has them.
                If _sheetType = LongTermApplianceTypes.No1 Then
                    exSheet.SetValue(CellKeys.維持保全に係る資金計画1, .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.維持保全資金計画1))
                    exSheet.SetValue(CellKeys.維持保全に係る資金計画2, .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.維持保全資金計画2))
                    exSheet.SetValue(CellKeys.維持保全に係る資金計画3, .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.維持保全資金計画3))
                End If

                ' When the long-term entry for the planned start date is null or empty, the
                ' planned start date from the application summary is used instead.
                Dim strWorkStartDate As String = .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.工事の着手予定年月日)
                If System.String.IsNullOrEmpty(strWorkStartDate) Then
                    strWorkStartDate = Me._document.ApplicationSummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事の着手予定年月日)
                End If

                Dim workStartDate As Date
                If strWorkStartDate.Length > 0 Then
                    ' TryParse uses the current culture. A string it cannot parse leaves cell 4031
                    ' unwritten instead of raising an error. A parsed date is written as a
                    ' four-digit year, zero-padded month and zero-padded day, each followed by its
                    ' kanji.
                    If System.DateTime.TryParse(strWorkStartDate, workStartDate) Then
                        exSheet.SetValue(CellKeys.工事着手年月日, workStartDate.ToString("yyyy年MM月dd日"))
                    End If
                End If

                ' An empty completion date defaults to today, formatted with the same culture that
                ' TryParse reads back. An empty entry therefore prints today's date rather than
                ' leaving the cell blank.
                Dim strWorkFinishDate = .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.工事の完了予定年月日)
                If System.String.IsNullOrEmpty(strWorkFinishDate) Then
                    strWorkFinishDate = Date.Today.ToString("yyyy/MM/dd")
                End If
                Dim workFinishDate As Date
                If strWorkFinishDate.Length > 0 Then
                    If System.DateTime.TryParse(strWorkFinishDate, workFinishDate) Then
                        exSheet.SetValue(CellKeys.工事完了年月日, workFinishDate.ToString("yyyy年MM月dd日"))
                    End If
                End If

                ' Only No4 has the planned-timing cell. Whether raw key 1432 is present in
                ' DataDictionary decides between the stored value and a blank year/month pattern,
                ' padded with spaces for filling in by hand.
                If _sheetType = LongTermApplianceTypes.No4 Then
                    If .DataDictionary.ContainsKey(1432) Then
                        exSheet.SetValue(CellKeys.予定時期, .GetValue(DocumentObjects.DocumentLongTermApplicationKeys.管理者等の決定の予定時期))
                    Else
                        exSheet.SetValue(CellKeys.予定時期, "    年  月")
                    End If
                End If
            End With

            objDoc = Nothing

            ' Always returns True; a date that fails to parse is skipped silently rather than
            ' reported.
            Return True

        End Function

    End Class
End Namespace
