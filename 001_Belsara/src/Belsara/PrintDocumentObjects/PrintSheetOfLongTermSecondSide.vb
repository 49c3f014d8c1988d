' Fills the second sheet of the long-term housing print with checkbox marks for the shared-piping
' maintenance and renewal sections. UpdateVirtualExcelSheet writes the header and footer, then
' runs partLongTermMaintenance and then partLongTermRenewal. Each of those reads Boolean flags
' from the LongTermMaintenance object of _document and writes "■" for True or "□" for False into
' the cell named by the matching CellKeys member. Each section reads its 該当なし flag first: when it
' is set, every item in that section is written as "□" and the stored item flags are not read;
' otherwise each flag is copied and the related document list is filled through LongTermStatic.
' UpdateWorkSheet handles page layout separately on the late-bound WorkSheet after the base class
' has done its own work.
Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 長期優良住宅のグロボーシートクラス
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfLongTermSecondSide
        Inherits PrintSheetBase
        ''' <summary>
        ''' Holds the same PrintDocumentBase passed to the constructor, so BookBase returns the
        ''' owning document without asking the base class for it.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New(ByVal printDocumentOfLongTerm As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            ' The base constructor receives the document and page number first; the field below
            ' stores the same reference again for the BookBase override.
            MyBase.New(printDocumentOfLongTerm, pageNumber)
            ' Assigned once here and never changed afterwards, so BookBase always reports the
            ' document this sheet was created for.
            _parentBookObject = printDocumentOfLongTerm
        End Sub

        ''' <summary>
        ''' Overrides the base property so callers get the document kept in _parentBookObject.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As Belsara.PrintDocumentObjects.PrintDocumentBase
            Get
                ' This is Nothing only if the constructor was given Nothing; nothing in this class
                ' checks for that.
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' シート名を取得します。
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' A fixed literal, so every instance reports the same sheet name whatever page
                ' number it was built with.
                Return "第二面221001"
            End Get
        End Property

        ''' <summary>
        ''' Worksheet出力処理
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            ' The base work runs first, so the page-setup values below override anything the base
            ' class set for the same properties.
            MyBase.UpdateWorkSheet(workSheet)
            'テンプレートのシートは必ず改変しないこと
            workSheet.PageSetup.Zoom = False   'ズームを無効にする
            ' Zoom is set to False on the line above before these two settings, because Excel
            ' applies FitToPagesWide and FitToPagesTall only while Zoom is False. One page wide
            ' with FitToPagesTall False scales the sheet to a single page width and leaves the
            ' height free to run over as many pages as it needs.
            workSheet.PageSetup().FitToPagesWide = 1
            ' False here means "no limit" on the page count in the vertical direction, not zero
            ' pages.
            workSheet.PageSetup().FitToPagesTall = False
        End Sub

        ''' ------------------------------------------------
        ''' <summary>
        ''' VertualExcel出力処理
        ''' </summary>
        ''' <param name="exSheet">出力するシート</param>
        ''' ------------------------------------------------
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            '' ヘッダー・フッター書式
            HeaderFooterWrite(exSheet)
            ' Runs before the renewal part. The two parts write disjoint CellKeys, 61xx and 62xx
            ' respectively, so swapping them would not change any cell.
            partLongTermMaintenance(exSheet)
            ' Reads from the same LongTermMaintenance object as the maintenance part, using its
            ' 更新対策 keys instead of the 維持管理 ones.
            partLongTermRenewal(exSheet)

            ' Every path through this method ends here, so the result is always True.
            Return True

        End Function

        ' 長期優良住宅認定申請書(第二面)のセル一覧
        Private Enum CellKeys
            維持管理_該当なし = 6100
            維持管理_共用配管_コンクリート内埋め込み配管 = 6110
            維持管理_地中埋設管_埋設管上のコンクリート打設 = 6120
            維持管理_共用排水管_共用立管の掃除口 = 6130
            維持管理_共用排水管_横主管の掃除口 = 6131
            維持管理_配管点検口_主要接合部等の点検措置 = 6140
            維持管理_排水管の性状等_内面の仕様 = 6150
            維持管理_排水管の性状等_設置状態 = 6151
            維持管理_横主管の設置位置_設置位置 = 6160
            維持管理_横主管の設置位置_到達経路 = 6161
            維持管理_横主管の設置位置_到達経路_ただし書き規定適用 = 6162
            維持管理_配管補修の措置_設置位置 = 6170
            維持管理_配管補修の措置_補修措置 = 6171
            維持管理_配管補修の措置_ただし書き規定適用 = 6172
            維持管理_記載図書 = 6190
            更新対策_該当なし = 6200
            更新対策_コンクリート内埋込配管 = 6210
            更新対策_埋設管上のコンクリート打設 = 6220
            更新対策_横主管の設置位置等_共用部 = 6230
            更新対策_横主管の設置位置等_人通孔その他人が到達できる経路 = 6231
            更新対策_横主管の設置位置等_人通孔その他_ただし書き規定適用 = 6232
            更新対策_排水管設置位置_専用部分に立ち入らずに更新 = 6240
            更新対策_排水管設置位置_ただし書き規定適用 = 6241
            更新対策_切断工事等軽減措置_共用排水管切断工事軽減 = 6250
            更新対策_切断工事等軽減措置_専用排水管接続替え容易 = 6251
            更新対策_切断工事等軽減措置_共用排水管作業空間確保 = 6252
            更新対策_増設更新対応措置_新たな共用排水管空間スリーブ等 = 6260
            更新対策_増設更新対応措置_専用排水管接続替え容易 = 6261
            更新対策_増設更新対応措置_共用排水管作業空間確保 = 6262
            更新対策_記載図書 = 6290
        End Enum

        ''' <summary>
        ''' 維持管理項目の出力を行います
        ''' </summary>
        ''' <param name="exSheet">出力するシート</param>
        Private Sub partLongTermMaintenance(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            ' Reused for each flag in turn. It holds the 該当なし flag until the If below decides
            ' which branch runs.
            Dim value As Boolean
            ' _document is not declared in this class. Its LongTermMaintenance object supplies
            ' both the checkbox flags and the document list passed to LongTermStatic below.
            Dim aDocumentOfLongTerm As Belsara.DocumentObjects.DocumentLongTermMaintenance = _document.LongTermMaintenance
            With aDocumentOfLongTerm

                value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_該当なし)
                ' The 該当なし cell is written in both branches, so it is "□" whenever the item cells
                ' below are filled from data.
                exSheet.SetValue(CellKeys.維持管理_該当なし, If(value, "■", "□"))

                ' When 該当なし is True, every item cell is forced to "□", even where a stored item
                ' flag is still True. This keeps the sheet consistent with the not-applicable
                ' mark.
                If value Then
                    exSheet.SetValue(CellKeys.維持管理_共用配管_コンクリート内埋め込み配管, "□")
                    exSheet.SetValue(CellKeys.維持管理_地中埋設管_埋設管上のコンクリート打設, "□")
                    exSheet.SetValue(CellKeys.維持管理_共用排水管_共用立管の掃除口, "□")
                    exSheet.SetValue(CellKeys.維持管理_共用排水管_横主管の掃除口, "□")
                    exSheet.SetValue(CellKeys.維持管理_配管点検口_主要接合部等の点検措置, "□")
                    exSheet.SetValue(CellKeys.維持管理_排水管の性状等_内面の仕様, "□")
                    exSheet.SetValue(CellKeys.維持管理_排水管の性状等_設置状態, "□")
                    exSheet.SetValue(CellKeys.維持管理_横主管の設置位置_設置位置, "□")
                    exSheet.SetValue(CellKeys.維持管理_横主管の設置位置_到達経路, "□")
                    exSheet.SetValue(CellKeys.維持管理_横主管の設置位置_到達経路_ただし書き規定適用, "□")
                    exSheet.SetValue(CellKeys.維持管理_配管補修の措置_設置位置, "□")
                    exSheet.SetValue(CellKeys.維持管理_配管補修の措置_補修措置, "□")
                    exSheet.SetValue(CellKeys.維持管理_配管補修の措置_ただし書き規定適用, "□")

                    ' Writes "□" in eight positions under the document-list key. There are eight
                    ' calls, for i = 0 through 7, each with a second index of 0, so no
                    ' document-list entry is left unmarked when the section is not applicable.
                    For i As Integer = 0 To 7
                        exSheet.SetValue(CellKeys.維持管理_記載図書, i, 0, "□")
                    Next

                Else

                    ' 該当する
                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_コンクリート内埋め込み配管)
                    ' From here on, each item follows the same pattern: read the flag, then write
                    ' "■" if it is True or "□" if it is False. The maintenance document keys carry
                    ' an extra 共用配管 segment that the cell keys leave out, so each pair must be
                    ' matched by hand when items are added.
                    exSheet.SetValue(CellKeys.維持管理_共用配管_コンクリート内埋め込み配管, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_地中埋設管_埋設管上のコンクリート打設)
                    exSheet.SetValue(CellKeys.維持管理_地中埋設管_埋設管上のコンクリート打設, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_共用排水管_共用立管の掃除口)
                    exSheet.SetValue(CellKeys.維持管理_共用排水管_共用立管の掃除口, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_共用排水管_横主管の掃除口)
                    exSheet.SetValue(CellKeys.維持管理_共用排水管_横主管の掃除口, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_配管点検口_主要接合部等の点検措置)
                    exSheet.SetValue(CellKeys.維持管理_配管点検口_主要接合部等の点検措置, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_排水管の性状等_内面の仕様)
                    exSheet.SetValue(CellKeys.維持管理_排水管の性状等_内面の仕様, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_排水管の性状等_設置状態)
                    exSheet.SetValue(CellKeys.維持管理_排水管の性状等_設置状態, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_横主管の設置位置_設置位置)
                    exSheet.SetValue(CellKeys.維持管理_横主管の設置位置_設置位置, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_横主管の設置位置_到達経路)
                    exSheet.SetValue(CellKeys.維持管理_横主管の設置位置_到達経路, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_横主管の設置位置_到達経路_ただし書き規定適用)
                    ' The ただし書き規定適用 proviso flag is read and printed on its own. It does not
                    ' depend on whether the 到達経路 flag above is set.
                    exSheet.SetValue(CellKeys.維持管理_横主管の設置位置_到達経路_ただし書き規定適用, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_配管補修の措置_設置位置)
                    exSheet.SetValue(CellKeys.維持管理_配管補修の措置_設置位置, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_配管補修の措置_補修措置)
                    exSheet.SetValue(CellKeys.維持管理_配管補修の措置_補修措置, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_配管補修の措置_ただし書き規定適用)
                    exSheet.SetValue(CellKeys.維持管理_配管補修の措置_ただし書き規定適用, If(value, "■", "□"))

                    ' Starts at 0 and is handed to every mountDocument call and to the final
                    ' mountOtherDocument call. Whether the entries land in successive positions
                    ' depends on how LongTermStatic uses this variable.
                    Dim rowIndex As Integer = 0
                    ' Document kinds are passed in a fixed order: 仕様書, 配置図, 平面図, 矩計図, 構造図, 設備図,
                    ' then the "other" entry. Reordering these calls changes the order of the
                    ' printed list. グループ2 selects the maintenance group of the document list.
                    LongTermStatic.mountDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ2, _
                       DocumentObjects.DescriptionItemKeys.仕様書, CellKeys.維持管理_記載図書, rowIndex)

                    LongTermStatic.mountDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ2, _
                       DocumentObjects.DescriptionItemKeys.配置図, CellKeys.維持管理_記載図書, rowIndex)

                    LongTermStatic.mountDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ2, _
                       DocumentObjects.DescriptionItemKeys.平面図, CellKeys.維持管理_記載図書, rowIndex)

                    LongTermStatic.mountDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ2, _
                       DocumentObjects.DescriptionItemKeys.矩計図, CellKeys.維持管理_記載図書, rowIndex)

                    LongTermStatic.mountDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ2, _
                       DocumentObjects.DescriptionItemKeys.構造図, CellKeys.維持管理_記載図書, rowIndex)

                    LongTermStatic.mountDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ2, _
                       DocumentObjects.DescriptionItemKeys.設備図, CellKeys.維持管理_記載図書, rowIndex)

                    ' Called last so any other documents follow the six named kinds under the same
                    ' 維持管理_記載図書 key and with the same rowIndex.
                    LongTermStatic.mountOtherDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ2, _
                       CellKeys.維持管理_記載図書, rowIndex, 2)

                End If
            End With
        End Sub

        ''' <summary>
        ''' 更新対策項目の出力を行います
        ''' </summary>
        ''' <param name="exSheet">出力するシート</param>
        Private Sub partLongTermRenewal(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            ' Plays the same role as in partLongTermMaintenance: it holds the 更新対策 該当なし flag
            ' first, then each item flag in turn.
            Dim value As Boolean
            ' This is the same LongTermMaintenance object the maintenance part reads. Only the
            ' keys differ.
            Dim aDocumentOfLongTerm As Belsara.DocumentObjects.DocumentLongTermMaintenance = _document.LongTermMaintenance
            With aDocumentOfLongTerm
                value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_該当なし)
                exSheet.SetValue(CellKeys.更新対策_該当なし, If(value, "■", "□"))
                ' Example: if 更新対策_共用排水管_該当なし is True, cell key 6200 gets "■", keys 6210 through
                ' 6262 get "□", and 6290 gets eight "□" marks.
                If value Then

                    exSheet.SetValue(CellKeys.更新対策_コンクリート内埋込配管, "□")
                    exSheet.SetValue(CellKeys.更新対策_埋設管上のコンクリート打設, "□")
                    exSheet.SetValue(CellKeys.更新対策_横主管の設置位置等_共用部, "□")
                    exSheet.SetValue(CellKeys.更新対策_横主管の設置位置等_人通孔その他人が到達できる経路, "□")
                    exSheet.SetValue(CellKeys.更新対策_横主管の設置位置等_人通孔その他_ただし書き規定適用, "□")
                    exSheet.SetValue(CellKeys.更新対策_排水管設置位置_専用部分に立ち入らずに更新, "□")
                    exSheet.SetValue(CellKeys.更新対策_排水管設置位置_ただし書き規定適用, "□")
                    exSheet.SetValue(CellKeys.更新対策_切断工事等軽減措置_共用排水管切断工事軽減, "□")
                    exSheet.SetValue(CellKeys.更新対策_切断工事等軽減措置_専用排水管接続替え容易, "□")
                    exSheet.SetValue(CellKeys.更新対策_切断工事等軽減措置_共用排水管作業空間確保, "□")
                    exSheet.SetValue(CellKeys.更新対策_増設更新対応措置_新たな共用排水管空間スリーブ等, "□")
                    exSheet.SetValue(CellKeys.更新対策_増設更新対応措置_専用排水管接続替え容易, "□")
                    exSheet.SetValue(CellKeys.更新対策_増設更新対応措置_共用排水管作業空間確保, "□")

                    ' This mirrors the maintenance branch, with the same eight positions (i = 0 to
                    ' 7) and a second index of 0, under the 更新対策_記載図書 key.
                    For i As Integer = 0 To 7
                        exSheet.SetValue(CellKeys.更新対策_記載図書, i, 0, "□")
                    Next
                Else

                    ' Each renewal item is copied one to one from its document flag. The document
                    ' keys add a 共用排水管 segment that the cell keys omit.
                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_コンクリート内埋込配管)
                    exSheet.SetValue(CellKeys.更新対策_コンクリート内埋込配管, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_埋設管上のコンクリート打設)
                    exSheet.SetValue(CellKeys.更新対策_埋設管上のコンクリート打設, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_横主管の設置位置等_共用部)
                    exSheet.SetValue(CellKeys.更新対策_横主管の設置位置等_共用部, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_横主管の設置位置等_人通孔その他人が到達できる経路)
                    exSheet.SetValue(CellKeys.更新対策_横主管の設置位置等_人通孔その他人が到達できる経路, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_横主管の設置位置等_人通孔その他_ただし書き規定適用)
                    exSheet.SetValue(CellKeys.更新対策_横主管の設置位置等_人通孔その他_ただし書き規定適用, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_排水管設置位置_専用部分に立ち入らずに更新)
                    exSheet.SetValue(CellKeys.更新対策_排水管設置位置_専用部分に立ち入らずに更新, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_排水管設置位置_ただし書き規定適用)
                    exSheet.SetValue(CellKeys.更新対策_排水管設置位置_ただし書き規定適用, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_切断工事等軽減措置_共用排水管切断工事軽減)
                    exSheet.SetValue(CellKeys.更新対策_切断工事等軽減措置_共用排水管切断工事軽減, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_切断工事等軽減措置_専用排水管接続替え容易)
                    exSheet.SetValue(CellKeys.更新対策_切断工事等軽減措置_専用排水管接続替え容易, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_切断工事等軽減措置_共用排水管作業空間確保)
                    exSheet.SetValue(CellKeys.更新対策_切断工事等軽減措置_共用排水管作業空間確保, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_増設更新対応措置_新たな共用排水管空間スリーブ等)
                    exSheet.SetValue(CellKeys.更新対策_増設更新対応措置_新たな共用排水管空間スリーブ等, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_増設更新対応措置_専用排水管接続替え容易)
                    exSheet.SetValue(CellKeys.更新対策_増設更新対応措置_専用排水管接続替え容易, If(value, "■", "□"))

                    value = .GetBoolValue(DocumentObjects.DocumentLongTermMaintenanceKeys.更新対策_共用排水管_増設更新対応措置_共用排水管作業空間確保)
                    exSheet.SetValue(CellKeys.更新対策_増設更新対応措置_共用排水管作業空間確保, If(value, "■", "□"))

                    ' A fresh counter starting at 0, kept separate from the one in the maintenance
                    ' part, because this list is written under a different cell key.
                    Dim rowIndex As Integer = 0
                    ' グループ3 selects the renewal group. The document kinds follow the same order as
                    ' in the maintenance part, so both lists print in matching order.
                    LongTermStatic.mountDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ3, _
                       DocumentObjects.DescriptionItemKeys.仕様書, CellKeys.更新対策_記載図書, rowIndex)

                    LongTermStatic.mountDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ3, _
                       DocumentObjects.DescriptionItemKeys.配置図, CellKeys.更新対策_記載図書, rowIndex)

                    LongTermStatic.mountDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ3, _
                       DocumentObjects.DescriptionItemKeys.平面図, CellKeys.更新対策_記載図書, rowIndex)

                    LongTermStatic.mountDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ3, _
                       DocumentObjects.DescriptionItemKeys.矩計図, CellKeys.更新対策_記載図書, rowIndex)

                    LongTermStatic.mountDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ3, _
                       DocumentObjects.DescriptionItemKeys.構造図, CellKeys.更新対策_記載図書, rowIndex)

                    LongTermStatic.mountDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ3, _
                       DocumentObjects.DescriptionItemKeys.設備図, CellKeys.更新対策_記載図書, rowIndex)

                    ' Called last so any other renewal documents follow the six named kinds. Its
                    ' final argument, 2, matches the one used in the maintenance part.
                    LongTermStatic.mountOtherDocument(exSheet, aDocumentOfLongTerm, DocumentObjects.DescriptionGroupKeys.グループ3, _
                       CellKeys.更新対策_記載図書, rowIndex, 2)

                End If
            End With
        End Sub

    End Class

End Namespace
