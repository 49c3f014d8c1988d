' Fills a building sheet from two parts of the document: the building maintenance data and the
' building renewal data. UpdateVirtualExcelSheet reads each grade as an integer and each option as
' a Boolean, then writes text or a filled or empty check mark at a fixed cell key. After each
' section it lists the selected reference drawings under one anchor key. It calls mountDocument
' once for each fixed drawing kind, then mountOtherDocument for the free-text entries. Both
' helpers share a ByRef row offset, so the order of the calls decides the order of the rows and
' the list has no gaps.
Namespace Belsara.PrintDocumentObjects
    <System.Serializable()> _
    Public Class PrintSheetOfBuilding2
        Inherits PrintSheetBase

        ''' <summary>
        ''' The numeric values, not the names, are handed to exSheet.SetValue as cell keys. The 記載図書
        ''' keys act as anchors that the drawing list rows are offset from.
        ''' </summary>
        Private Enum CellKeys
            維持管理_等級 = 4200
            維持管理_評価対象外 = 4201
            維持管理_共用配管_コンクリート内埋め込み配管 = 4210
            維持管理_地中埋設管_埋設管上のコンクリート打設 = 4220
            維持管理_共用排水管_共用立管の掃除口 = 4230
            維持管理_共用排水管_横主管の掃除口 = 4231
            維持管理_配管点検口_主要接合部等の点検措置 = 4240
            維持管理_排水管の性状等_内面の仕様 = 4250
            維持管理_排水管の性状等_設置状態 = 4251
            維持管理_横主管の設置位置_設置位置 = 4260
            維持管理_横主管の設置位置_到達経路 = 4261
            維持管理_配管補修の措置_設置位置 = 4270
            維持管理_配管補修の措置_補修措置 = 4271
            維持管理_記載図書 = 4290
            更新対策_等級 = 4300
            更新対策_評価対象外 = 4301
            更新対策_コンクリート内埋込配管 = 4310
            更新対策_埋設管上のコンクリート打設 = 4320
            更新対策_横主管の設置位置等_共用部 = 4330
            更新対策_横主管の設置位置等_人通孔その他人が到達できる経路 = 4331
            更新対策_排水管設置位置_専用部分に立ち入らずに更新 = 4340
            更新対策_切断工事等軽減措置 = 4350
            更新対策_切断工事等軽減措置_共用排水管切断工事軽減 = 4351
            更新対策_切断工事等軽減措置_専用排水管接続替え容易 = 4352
            更新対策_切断工事等軽減措置_共用排水管作業空間確保 = 4353
            更新対策_増設更新対応措置 = 4360
            更新対策_増設更新対応措置_新たな共用排水管空間スリーブ等 = 4361
            更新対策_増設更新対応措置_専用排水管接続替え容易 = 4362
            更新対策_増設更新対応措置_共用排水管作業空間確保 = 4363
            更新対策_共用廊下に面する共用部分 = 4370
            更新対策_外壁面吹き抜け等の住戸外周部 = 4371
            更新対策_バルコニー = 4372
            更新対策_住戸専用部 = 4373
            更新対策_その他 = 4374
            更新対策_記載図書グループ1 = 4390
            更新対策_記載図書グループ2 = 4490
        End Enum

        '所属する帳票クラスへのリファレンス
        Private _parentBookObject As PrintDocumentBase

        '一般建築物書き込み値クラスのコンストラクタ
        Public Sub New(ByVal printDocumentOfbuilding As PrintDocumentBase, ByVal pageNumber As PageNumber)
            ' The base constructor receives the same book and page number. The book is also kept
            ' in _parentBookObject so that BookBase can return it.
            MyBase.New(printDocumentOfbuilding, pageNumber)

            '所属する帳票クラスへのリファレンスを格納
            _parentBookObject = printDocumentOfbuilding

        End Sub

        ''' <summary>
        ''' このシートが対象とする帳票オブジェクトを戻します
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Returns the book object passed to the constructor, unchanged.
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "第二面【共同】住棟"
            End Get
        End Property

        ''' <summary>
        ''' 維持管理・更新対策の値をシートに書き込みます
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            ' The base class's header and footer step runs on the caller's exSheet before any body
            ' cell is set, and every value below goes into that same sheet.
            HeaderFooterWrite(exSheet)

            ' IntValue and BoolValue are reused for every item of both sections. Each is assigned
            ' right before it is read, so no value carries over from one item to the next.
            Dim IntValue As Integer
            Dim BoolValue As Boolean = False


            Dim db As Belsara.DocumentObjects.DocumentBuildingMaintenance 'ビルのプロパティ格納先をオートデータとする
            Dim dr As Belsara.DocumentObjects.DocumentBuildingRenewal 'ビルのプロパティ格納先をオートデータとする

            '建物の維持管理に係る項目
            db = _document.BuildingMaintenance

            ' Every read in this block goes to the maintenance object with
            ' DocumentBuildingMaintenanceKeys, while the targets come from the local CellKeys, so
            ' each source key and cell key pair is matched only by hand.
            With db

                '等級
                IntValue = .GetIntValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.等級)
                ' A grade of 0 is written as an empty string instead of "0", so an unset grade
                ' leaves the cell blank; a grade of 3 is written as "3".
                exSheet.SetValue(CellKeys.維持管理_等級, If(IntValue = 0, "", IntValue.ToString))     '等級

                '該当なし（チェック無、有)
                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.該当なし)
                ' Every Boolean item uses the same mapping, True to "■" and False to "□". Each
                ' check cell therefore always receives one of the two marks and is never left
                ' empty.
                exSheet.SetValue(CellKeys.維持管理_評価対象外, If(BoolValue, "■", "□"))        '該当無し（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.共用配管_コンクリート内埋め込み配管)
                exSheet.SetValue(CellKeys.維持管理_共用配管_コンクリート内埋め込み配管, If(BoolValue, "■", "□"))        '維持管理_共用配管_コンクリート内埋め込み配管（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.地中埋設管_埋設管上のコンクリート打設)
                exSheet.SetValue(CellKeys.維持管理_地中埋設管_埋設管上のコンクリート打設, If(BoolValue, "■", "□"))        '維持管理_地中埋設管_埋設管上のコンクリート打設（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.共用排水管_共用立管の掃除口)
                exSheet.SetValue(CellKeys.維持管理_共用排水管_共用立管の掃除口, If(BoolValue, "■", "□"))        '維持管理_共用排水管_共用立管の掃除口（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.共用排水管_横主管の掃除口)
                exSheet.SetValue(CellKeys.維持管理_共用排水管_横主管の掃除口, If(BoolValue, "■", "□"))        '維持管理_共用排水管_横主管の掃除口（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.配管点検口_主要接合部等の点検措置)
                exSheet.SetValue(CellKeys.維持管理_配管点検口_主要接合部等の点検措置, If(BoolValue, "■", "□"))        '維持管理_配管点検口_主要接合部等の点検措置（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.排水管の性状等_内面の仕様)
                exSheet.SetValue(CellKeys.維持管理_排水管の性状等_内面の仕様, If(BoolValue, "■", "□"))        '維持管理_排水管の性状等_内面の仕様（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.排水管の性状等_設置状態)
                exSheet.SetValue(CellKeys.維持管理_排水管の性状等_設置状態, If(BoolValue, "■", "□"))        '維持管理_排水管の性状等_設置状態（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.横主管の設置位置_設置位置)
                exSheet.SetValue(CellKeys.維持管理_横主管の設置位置_設置位置, If(BoolValue, "■", "□"))        '維持管理_横主管の設置位置_設置位置（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.横主管の設置位置_到達経路)
                exSheet.SetValue(CellKeys.維持管理_横主管の設置位置_到達経路, If(BoolValue, "■", "□"))        '維持管理_横主管の設置位置_到達経路（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.配管補修の措置_設置位置)
                exSheet.SetValue(CellKeys.維持管理_配管補修の措置_設置位置, If(BoolValue, "■", "□"))        '維持管理_配管補修の措置_設置位置（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.配管補修の措置_補修措置)
                exSheet.SetValue(CellKeys.維持管理_配管補修の措置_補修措置, If(BoolValue, "■", "□"))        '維持管理_配管補修の措置_補修措置（チェック無、有)

            End With

            ' Shared row counter for the drawing list. It is passed ByRef, so each helper call
            ' sees the rows already used and advances the counter for the next call.
            Dim DocumentsRowOffset As Integer = 0

            ' The six fixed drawing kinds are tried in this order and only the selected ones take
            ' rows. If only 配置図 and 設備図 are selected, they land at offsets 0 and 1, and the
            ' counter ends at 2.
            mountDocument(exSheet, db, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, Belsara.DocumentObjects.DescriptionItemKeys.仕様書, CellKeys.維持管理_記載図書, DocumentsRowOffset)
            mountDocument(exSheet, db, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, Belsara.DocumentObjects.DescriptionItemKeys.配置図, CellKeys.維持管理_記載図書, DocumentsRowOffset)
            mountDocument(exSheet, db, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, Belsara.DocumentObjects.DescriptionItemKeys.平面図, CellKeys.維持管理_記載図書, DocumentsRowOffset)
            mountDocument(exSheet, db, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, Belsara.DocumentObjects.DescriptionItemKeys.矩計図, CellKeys.維持管理_記載図書, DocumentsRowOffset)
            mountDocument(exSheet, db, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, Belsara.DocumentObjects.DescriptionItemKeys.構造図, CellKeys.維持管理_記載図書, DocumentsRowOffset)
            mountDocument(exSheet, db, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, Belsara.DocumentObjects.DescriptionItemKeys.設備図, CellKeys.維持管理_記載図書, DocumentsRowOffset)
            ' Free-text entries come after the fixed ones. After six calls the offset is at most
            ' 6, so the limit of 9 still admits all three extra entries, at offsets 6, 7 and 8.
            mountOtherDocument(exSheet, db, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, CellKeys.維持管理_記載図書, DocumentsRowOffset, 9)


            '建物の更新対策に係る項目
            dr = _document.BuildingRenewal

            ' Follows the same pattern as the maintenance section but reads the renewal object.
            ' Its keys carry a 共用排水管_ or 共用排水立管位置_ prefix that the matching CellKeys replace with
            ' 更新対策_.
            With dr
                '等級
                IntValue = .GetIntValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.等級)
                ' Uses the same rule as the maintenance grade: a grade of 0 writes an empty
                ' string.
                exSheet.SetValue(CellKeys.更新対策_等級, If(IntValue = 0, "", IntValue.ToString))     '等級

                '該当なし（チェック無、有)
                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.該当なし)
                exSheet.SetValue(CellKeys.更新対策_評価対象外, If(BoolValue, "■", "□"))        '該当無し（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_コンクリート内埋込配管)
                exSheet.SetValue(CellKeys.更新対策_コンクリート内埋込配管, If(BoolValue, "■", "□"))        '更新対策_共用排水管_⇒コンクリート内埋込配管（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_埋設管上のコンクリート打設)
                exSheet.SetValue(CellKeys.更新対策_埋設管上のコンクリート打設, If(BoolValue, "■", "□"))        '更新対策_埋設管上のコンクリート打設（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_横主管の設置位置等_共用部)
                exSheet.SetValue(CellKeys.更新対策_横主管の設置位置等_共用部, If(BoolValue, "■", "□"))        '更新対策_横主管の設置位置等_共用部(チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_横主管の設置位置等_人通孔その他人が到達できる経路)
                exSheet.SetValue(CellKeys.更新対策_横主管の設置位置等_人通孔その他人が到達できる経路, If(BoolValue, "■", "□"))        '更新対策_横主管の設置位置等_人通孔その他人が到達できる経路(チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_排水管設置位置_専用部分に立ち入らずに更新)
                exSheet.SetValue(CellKeys.更新対策_排水管設置位置_専用部分に立ち入らずに更新, If(BoolValue, "■", "□"))        '更新対策_排水管設置位置_専用部分に立ち入らずに更新（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置)
                ' 切断工事等軽減措置 and its three sub-items are read and marked independently. Nothing
                ' here ties a sub-item's mark to its parent's, so the sheet shows exactly what the
                ' document holds for each one.
                exSheet.SetValue(CellKeys.更新対策_切断工事等軽減措置, If(BoolValue, "■", "□"))        '更新対策_切断工事等軽減措置（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置_共用排水管切断工事軽減)
                exSheet.SetValue(CellKeys.更新対策_切断工事等軽減措置_共用排水管切断工事軽減, If(BoolValue, "■", "□"))        '更新対策_切断工事等軽減措置_共用排水管切断工事軽減（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置_専用排水管接続替え容易)
                exSheet.SetValue(CellKeys.更新対策_切断工事等軽減措置_専用排水管接続替え容易, If(BoolValue, "■", "□"))        '更新対策_切断工事等軽減措置_専用排水管接続替え容易（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置_共用排水管作業空間確保)
                exSheet.SetValue(CellKeys.更新対策_切断工事等軽減措置_共用排水管作業空間確保, If(BoolValue, "■", "□"))        '更新対策_切断工事等軽減措置_共用排水管作業空間確保（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置)
                exSheet.SetValue(CellKeys.更新対策_増設更新対応措置, If(BoolValue, "■", "□"))        '更新対策_増設更新対応措置（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置_新たな共用排水管空間スリーブ等)
                exSheet.SetValue(CellKeys.更新対策_増設更新対応措置_新たな共用排水管空間スリーブ等, If(BoolValue, "■", "□"))        '更新対策_増設更新対応措置_新たな共用排水管空間スリーブ等（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置_専用排水管接続替え容易)
                exSheet.SetValue(CellKeys.更新対策_増設更新対応措置_専用排水管接続替え容易, If(BoolValue, "■", "□"))        '更新対策_増設更新対応措置_専用排水管接続替え容易（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置_共用排水管作業空間確保)
                exSheet.SetValue(CellKeys.更新対策_増設更新対応措置_共用排水管作業空間確保, If(BoolValue, "■", "□"))        '更新対策_増設更新対応措置_共用排水管作業空間確保（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水立管位置_共用廊下に面する共用部分)
                exSheet.SetValue(CellKeys.更新対策_共用廊下に面する共用部分, If(BoolValue, "■", "□"))        '更新対策_共用廊下に面する共用部分（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水立管位置_外壁面吹き抜け等の住戸外周部)
                exSheet.SetValue(CellKeys.更新対策_外壁面吹き抜け等の住戸外周部, If(BoolValue, "■", "□"))        '更新対策_外壁面吹き抜け等の住戸外周部（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水立管位置_バルコニー)
                exSheet.SetValue(CellKeys.更新対策_バルコニー, If(BoolValue, "■", "□"))        '更新対策_バルコニー（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水立管位置_住戸専用部)
                exSheet.SetValue(CellKeys.更新対策_住戸専用部, If(BoolValue, "■", "□"))        '更新対策_住戸専用部（チェック無、有)

                BoolValue = .GetBoolValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.共用排水立管位置_その他)
                exSheet.SetValue(CellKeys.更新対策_その他, If(BoolValue, "■", "□"))        '更新対策_その他（チェック無、有)

            End With

            ' The counter is reset so that the renewal list starts at offset 0 under its own
            ' anchor and does not continue after the maintenance rows.
            DocumentsRowOffset = 0
            mountDocument(exSheet, dr, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, Belsara.DocumentObjects.DescriptionItemKeys.仕様書, CellKeys.更新対策_記載図書グループ1, DocumentsRowOffset)
            mountDocument(exSheet, dr, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, Belsara.DocumentObjects.DescriptionItemKeys.配置図, CellKeys.更新対策_記載図書グループ1, DocumentsRowOffset)
            mountDocument(exSheet, dr, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, Belsara.DocumentObjects.DescriptionItemKeys.平面図, CellKeys.更新対策_記載図書グループ1, DocumentsRowOffset)
            mountDocument(exSheet, dr, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, Belsara.DocumentObjects.DescriptionItemKeys.矩計図, CellKeys.更新対策_記載図書グループ1, DocumentsRowOffset)
            mountDocument(exSheet, dr, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, Belsara.DocumentObjects.DescriptionItemKeys.構造図, CellKeys.更新対策_記載図書グループ1, DocumentsRowOffset)
            mountDocument(exSheet, dr, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, Belsara.DocumentObjects.DescriptionItemKeys.設備図, CellKeys.更新対策_記載図書グループ1, DocumentsRowOffset)
            ' Uses the same order and the same limit of 9 as the maintenance list, now under the
            ' renewal anchor.
            mountOtherDocument(exSheet, dr, Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, CellKeys.更新対策_記載図書グループ1, DocumentsRowOffset, 9)

            ' Always returns True, because no step in this method reports failure through the
            ' result.
            Return True
        End Function

        ''' <summary>
        ''' Writes one drawing kind as the next list row when the group dictionary marks it as
        ''' selected. The text written is docKey.ToString, which for an enum is the member name,
        ''' such as 平面図.
        ''' </summary>
        Private Sub mountDocument(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, _
                                  ByVal docs As Belsara.DocumentObjects.SimpleDocumentBase, _
                                  ByVal GroupKey As Belsara.DocumentObjects.DescriptionGroupKeys, _
                                  ByVal docKey As Belsara.DocumentObjects.DescriptionItemKeys, _
                                  ByVal target As CellKeys, _
                                  ByRef rowOffset As Integer)

            Dim ht As Dictionary(Of [Belsara].DocumentObjects.DescriptionItemKeys, String) = docs.Item(GroupKey)
            ' Flags are stored as strings and only the exact text "True" counts. A value of
            ' "true", "False" or an absent key writes nothing and leaves rowOffset unchanged.
            If ht.ContainsKey(docKey) AndAlso ht.Item(docKey).ToString = "True" Then
                ' The current rowOffset is passed with the anchor key, so successive entries go to
                ' successive offsets from the same cell. The counter advances only after a write,
                ' which keeps the list without gaps.
                exSheet.SetValue(target, rowOffset, 0, docKey.ToString)
                rowOffset += 1
            End If


        End Sub

        ''' <summary>
        ''' Appends up to three free-text drawing entries, その他, その他2 and その他3, in that order. Each
        ''' entry is written only when its key exists, its text is not blank after Trim, and
        ''' rowOffset is still below maxValue. The text itself is written untrimmed. A blank entry
        ''' takes no row, so a filled その他3 that follows a blank その他2 moves up one row.
        ''' </summary>
        Private Sub mountOtherDocument(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, _
                                    ByVal docs As Belsara.DocumentObjects.SimpleDocumentBase, _
                                    ByVal GroupKey As Belsara.DocumentObjects.DescriptionGroupKeys, _
                                    ByVal target As CellKeys, _
                                    ByRef rowOffset As Integer, Optional ByVal maxValue As Integer = 99)

            Dim ht As Dictionary(Of [Belsara].DocumentObjects.DescriptionItemKeys, String) = docs.Item(GroupKey)
            ' maxValue is checked again before each write and counts the rows already used by the
            ' fixed drawings. With maxValue 9 and rowOffset 8, only the first non-blank entry is
            ' written. When a caller omits the argument, the default of 99 applies.
            If ht.ContainsKey(Belsara.DocumentObjects.DescriptionItemKeys.その他) AndAlso ht(Belsara.DocumentObjects.DescriptionItemKeys.その他).ToString.Trim.Length > 0 And maxValue > rowOffset Then
                exSheet.SetValue(target, rowOffset, 0, ht(Belsara.DocumentObjects.DescriptionItemKeys.その他).ToString)
                rowOffset += 1
            End If

            If ht.ContainsKey(Belsara.DocumentObjects.DescriptionItemKeys.その他2) AndAlso ht(Belsara.DocumentObjects.DescriptionItemKeys.その他2).ToString.Trim.Length > 0 And maxValue > rowOffset Then
                exSheet.SetValue(target, rowOffset, 0, ht(Belsara.DocumentObjects.DescriptionItemKeys.その他2).ToString)
                rowOffset += 1
            End If

            If ht.ContainsKey(Belsara.DocumentObjects.DescriptionItemKeys.その他3) AndAlso ht(Belsara.DocumentObjects.DescriptionItemKeys.その他3).ToString.Trim.Length > 0 And maxValue > rowOffset Then
                exSheet.SetValue(target, rowOffset, 0, ht(Belsara.DocumentObjects.DescriptionItemKeys.その他3).ToString)
                rowOffset += 1
            End If

        End Sub

    End Class
End Namespace
