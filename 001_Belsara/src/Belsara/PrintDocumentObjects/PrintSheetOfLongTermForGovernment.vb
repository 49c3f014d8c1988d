' Fills the sheet submitted to the administrative agency. It covers three groups in order: housing
' scale, maintenance and funding plan. In each group, boolean confirmation items become filled or
' empty squares, and the selected design documents become checkbox cells through mountDocument.
' Free-text "other" documents are written through mountOtherDocument, which puts both a box and
' the text. UpdateWorkSheet also forces the printout to fit on a single page, and the application
' timing chooses which template sheet is used.
Imports System.Collections.Generic
Imports Belsara.DocumentObjects
Imports Belsara.ExcelLateBinding
Imports Belsara.VirtualExcel
Namespace Belsara.PrintDocumentObjects
    ''' <summary>長期使用構造等の図書 行政庁用</summary>
    <Serializable()> _
    Public Class PrintSheetOfLongTermForGovernment
        Inherits PrintSheetBase

        ''' <summary>セル値への直接的なアクセスを可能とするための列挙体</summary>
        Private Enum CellKeys

            ''' <summary>
            ''' 規模:一戸の床面積の合計が40㎡を超えることについても確認されたい。
            ''' </summary>
            住宅規模_一戸の床面積40以上 = 1101

            ''' <summary>
            ''' 規模:25/80である区域においては、住宅の1の階の床面積の合計が40㎡以上であることについても確認されたい。
            ''' </summary>
            住宅規模_1の階の床面積40以上 = 1102

            ''' <summary>
            ''' 規模:所管行政庁が別に定める床面積以上であることについて同意を得ている場合、当該面積以上であることについても確認されたい。
            ''' </summary>
            住宅規模_所管行政庁が定める床面積合以上 = 1103

            ''' <summary>
            ''' 規模:1.面積表
            ''' </summary>
            住宅規模_設計図書_面積表 = 1181

            ''' <summary>
            ''' 規模:2.平面図
            ''' </summary>
            住宅規模_設計図書_平面図 = 1182

            ''' <summary>
            ''' 規模:その他
            ''' </summary>
            住宅規模_設計図書_手入力1 = 1183

            ''' <summary>
            ''' 規模:その他入力
            ''' </summary>
            住宅規模_設計図書_手入力図書1 = 1184

            ''' <summary>
            ''' 維持保全:30年以上の期間にわたり、住宅の構造身体の劣化対策、防露対策、維持管理体制その他の住宅の構造材料等の劣化等による被害の発生を防止し、及び軽減するために必要な措置が図られていることについても確認されたい。
            ''' </summary>
            維持保全_期間30年以上 = 1201

            ''' <summary>
            ''' 維持保全:同等以上の効力に係る基準へ、当該措置が適合し、又は照合していることが確かめられたい。
            ''' </summary>
            維持保全_その他の基準への適合 = 1202

            ''' <summary>
            ''' 維持保全:1.申請書
            ''' </summary>
            維持保全_設計図書_申請書 = 1281

            ''' <summary>
            ''' 維持保全:2.計画書
            ''' </summary>
            維持保全_設計図書_計画書 = 1282

            ''' <summary>
            ''' 維持保全:その他
            ''' </summary>
            維持保全_設計図書_手入力1 = 1283

            ''' <summary>
            ''' 維持保全:その他入力
            ''' </summary>
            維持保全_設計図書_手入力図書1 = 1284

            資金計画_建築に要する費用 = 1301

            ''' <summary>
            ''' 資金計画:住宅の維持保全に要する費用
            ''' </summary>
            資金計画_維持保全に要する費用 = 1302

            ''' <summary>
            ''' 資金計画:1.申請書
            ''' </summary>
            資金計画_設計図書_申請書 = 1381

            ''' <summary>
            ''' 資金計画:その他
            ''' </summary>
            資金計画_設計図書_手入力1 = 1382

            ''' <summary>
            ''' 資金計画:その他入力
            ''' </summary>
            資金計画_設計図書_手入力図書1 = 1383

        End Enum

        ''' <summary>BookObject 親オブジェクト</summary>
        Private _parentBookObject As PrintDocumentBase


        ''' <summary>コンストラクタ</summary>
        Public Sub New(ByVal printDocumentOfLongTerm As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfLongTerm, pageNumber)

            _parentBookObject = printDocumentOfLongTerm
        End Sub


#Region " プロパティ "

        ''' <summary>対象BOOKへのオブジェクト参照</summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>出力先Sheetの名前</summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Dim ret = "併願"
                ' TimingOfApplication is converted to an integer. Values of 4 and above pick the
                ' template sheet carrying the "_22年10月以降" suffix; lower values pick the base "併願"
                ' sheet.
                If (CInt(Me._document.Properties.TimingOfApplication) >= 4) Then
                    Return ret & "_22年10月以降"
                Else
                    Return ret
                End If
            End Get
        End Property

#End Region

        ''' <summary>
        ''' PrinrSetの利用用途で定型的に設定されているシートの状態を復帰する
        ''' </summary>
        ''' <param name="workSheet">名称とシートタイプの整合性が保証されたSheetオブジェクト</param>
        ''' <remarks>オーバーライドにおいた親クラス関数も必ずコールすること</remarks>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)
            ' The base settings are applied first and then overridden. Setting Zoom to False makes
            ' Excel use FitToPagesWide and FitToPagesTall, which shrinks the sheet to one page
            ' both ways.
            MyBase.UpdateWorkSheet(workSheet)
            workSheet.PageSetup.Zoom = False
            workSheet.PageSetup.FitToPagesWide = 1
            workSheet.PageSetup.FitToPagesTall = 1
        End Sub

        ''' <summary>
        ''' オブジェクトの内容に応じて VirtualExcelシートを更新する
        ''' </summary>
        ''' <param name="exSheet">生成する対象の ExcelSheet</param>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            '印刷出力されたページに設定されるフッタ
            Me.HeaderFooterWrite(exSheet)

            'データ書き込み
            Dim objDoc As Belsara.DocumentObjects.DocumentLongTermForGovernment = Me._document.LongTermForGovernment
            With objDoc
                '住宅規模
                Dim b1 As Boolean = .GetBoolValue(DocumentLongTermForGovernmentKeys.住宅の規模_一戸の床面積合計40以上)
                ' A filled square "■" marks a confirmed item and an empty square "□" an
                ' unconfirmed one. The same pattern is used for every boolean below.
                exSheet.SetValue(CellKeys.住宅規模_一戸の床面積40以上, IIf(b1, "■", "□"))
                Dim b2 As Boolean = .GetBoolValue(DocumentLongTermForGovernmentKeys.住宅の規模_1の階の床面積40以上)
                exSheet.SetValue(CellKeys.住宅規模_1の階の床面積40以上, IIf(b2, "■", "□"))
                Dim b3 As Boolean = .GetBoolValue(DocumentLongTermForGovernmentKeys.住宅の規模_所管行政庁が定める床面積合以上)
                exSheet.SetValue(CellKeys.住宅規模_所管行政庁が定める床面積合以上, IIf(b3, "■", "□"))
                ' The group 1 design documents, the area table and the floor plan, are checked or
                ' unchecked according to the group's stored item flags.
                Me.mountDocument(exSheet, objDoc, DescriptionGroupKeys.グループ1, DescriptionItemKeys.面積表, CellKeys.住宅規模_設計図書_面積表)
                Me.mountDocument(exSheet, objDoc, DescriptionGroupKeys.グループ1, DescriptionItemKeys.平面図, CellKeys.住宅規模_設計図書_平面図)
                ' With maxRows 1, only the first non-blank "other" entry of group 1 is written:
                ' its text goes in 1184 and its box in 1183.
                Me.mountOtherDocument(exSheet, objDoc, DescriptionGroupKeys.グループ1, CellKeys.住宅規模_設計図書_手入力図書1, 1)

                '維持保全
                Dim b4 As Boolean = .GetBoolValue(DocumentLongTermForGovernmentKeys.維持保全_期間30年以上)
                exSheet.SetValue(CellKeys.維持保全_期間30年以上, IIf(b4, "■", "□"))
                Dim b5 As Boolean = .GetBoolValue(DocumentLongTermForGovernmentKeys.維持保全_その他の基準へ適合)
                exSheet.SetValue(CellKeys.維持保全_その他の基準への適合, IIf(b5, "■", "□"))
                ' The group 2 documents are the application form and the plan document; their
                ' "other" text and box go to 1284 and 1283.
                Me.mountDocument(exSheet, objDoc, DescriptionGroupKeys.グループ2, DescriptionItemKeys.申請書, CellKeys.維持保全_設計図書_申請書)
                Me.mountDocument(exSheet, objDoc, DescriptionGroupKeys.グループ2, DescriptionItemKeys.計画書, CellKeys.維持保全_設計図書_計画書)
                Me.mountOtherDocument(exSheet, objDoc, DescriptionGroupKeys.グループ2, CellKeys.維持保全_設計図書_手入力図書1, 1)
                '資金計画
                Dim b6 As Boolean = .GetBoolValue(DocumentLongTermForGovernmentKeys.資金計画_建築に要する費用)
                exSheet.SetValue(CellKeys.資金計画_建築に要する費用, IIf(b6, "■", "□"))
                Dim b7 As Boolean = .GetBoolValue(DocumentLongTermForGovernmentKeys.資金計画_維持保全に要する費用)
                exSheet.SetValue(CellKeys.資金計画_維持保全に要する費用, IIf(b7, "■", "□"))
                ' Group 3 has a single listed document, the application form; its "other" entry
                ' goes to 1383, with its box in 1382.
                Me.mountDocument(exSheet, objDoc, DescriptionGroupKeys.グループ3, DescriptionItemKeys.申請書, CellKeys.資金計画_設計図書_申請書)
                Me.mountOtherDocument(exSheet, objDoc, DescriptionGroupKeys.グループ3, CellKeys.資金計画_設計図書_手入力図書1, 1)

            End With

            ' Always returns True; nothing in this method reports failure.
            Return True

        End Function

        ''' <summary>
        ''' 説明書毎にあるオブジェクトをマッピングする
        ''' </summary>
        ''' <param name="exSheet">マッピング先のExcelSheet</param>
        ''' <param name="docKey">対象の事項</param>
        ''' <param name="targetCellkey">SheetのセルのKey値</param>
        Private Sub mountDocument(ByVal exSheet As ExcelSheet, ByVal docs As SimpleDocumentBase, ByVal GroupKey As DescriptionGroupKeys, ByVal docKey As DescriptionItemKeys, ByVal targetCellkey As Integer)
            ' A box is filled only when the item key exists in the group's dictionary and its text
            ' equals Boolean.TrueString. A missing key, "False" or any other text gives an empty
            ' box.
            Dim dic As Dictionary(Of DescriptionItemKeys, String) = docs.Item(GroupKey)
            If dic.ContainsKey(docKey) AndAlso dic.Item(docKey).ToString = System.Boolean.TrueString Then
                exSheet.SetValue(targetCellkey, "■")
            Else
                exSheet.SetValue(targetCellkey, "□")
            End If
            dic = Nothing
        End Sub

        ''' <summary>
        ''' 説明書毎にある手入力項目をマッピングする
        ''' </summary>
        ''' <param name="exSheet">マッピング先のExcelSheet</param>
        ''' <param name="targetCellKey">SheetのセルのKey値</param>
        ''' <param name="maxRows">行最大</param>
        Private Sub mountOtherDocument(ByVal exSheet As ExcelSheet, ByVal docs As SimpleDocumentBase, ByVal GroupKey As DescriptionGroupKeys, ByVal targetCellKey As Integer, Optional ByVal maxRows As Integer = 3)
            ' perceptionRows counts the rows written so far and is passed as the row offset. The
            ' box goes to cell key targetCellKey - 1, because in CellKeys each box key comes just
            ' before its text key (for example 1183 before 1184).
            Dim perceptionRows As Integer = 0
            Dim dic As Dictionary(Of DescriptionItemKeys, String) = docs.Item(GroupKey)
            ' Rows are filled only by non-blank entries, so a blank entry leaves no gap. For
            ' example, with その他 blank, その他2 "A" and maxRows 3, "A" lands at row 0. Whitespace-only
            ' text counts as blank, but any text that is written is not trimmed.
            If dic.ContainsKey(DescriptionItemKeys.その他) AndAlso dic.Item(DescriptionItemKeys.その他).ToString.Trim.Length > 0 And maxRows > perceptionRows Then
                exSheet.SetValue(targetCellKey - 1, perceptionRows, 0, "■")
                exSheet.SetValue(targetCellKey, perceptionRows, 0, dic.Item(DescriptionItemKeys.その他).ToString)
                perceptionRows += 1
            End If

            ' 2段目の書き込み
            If dic.ContainsKey(DescriptionItemKeys.その他2) AndAlso dic.Item(DescriptionItemKeys.その他2).ToString.Trim.Length > 0 And maxRows > perceptionRows Then
                exSheet.SetValue(targetCellKey - 1, perceptionRows, 0, "■")
                exSheet.SetValue(targetCellKey, perceptionRows, 0, dic.Item(DescriptionItemKeys.その他2).ToString)
                perceptionRows += 1
            End If

            ' 3段目の書き込み
            If dic.ContainsKey(DescriptionItemKeys.その他3) AndAlso dic.Item(DescriptionItemKeys.その他3).ToString.Trim.Length > 0 And maxRows > perceptionRows Then
                exSheet.SetValue(targetCellKey - 1, perceptionRows, 0, "■")
                exSheet.SetValue(targetCellKey, perceptionRows, 0, dic.Item(DescriptionItemKeys.その他3).ToString)
                perceptionRows += 1
            End If
            dic = Nothing
        End Sub

    End Class
End Namespace
