' Fills the virtual Excel sheet for the grade-4 form with one column block for each qualifying
' group, five blocks to a page. UpdateVirtualExcelSheet raises PrintingFlg on the document's
' UnitOldPersonExclusive for the whole run and lowers it again in a Finally block. It activates
' each group in turn, and in change mode it keeps only groups that have a room whose Text matches
' the CurrentRoom of some ModifyRoom. For each kept group whose rank value equals 等級4, it writes
' the group number and a "■" or a blank into each check cell keyed by CellKeys. At each page start
' it also writes the ticked documents from description group 1 of the group that opens the page.
' UpdateWorkSheet applies the parent book's paper size to the real worksheet.
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 玄関便所等寝室以外の居室のすべてを日常生活空間とした住戸（高齢者等配慮対策等級３を準用）印刷出力クラス
    ''' </summary>
    ''' <remarks>シートの順序を保証するため、実装は、オブジェクトのコレクションでなく、シートメソッドを呼ぶ各クラスの方法を採用している。</remarks>
    <Serializable()>
    Public Class PrintSheetOfUnitOldPersonExclusive4
        Inherits PrintSheetBase

        ''' <summary>
        ''' Number of group blocks placed on one page before AddPage is called. With the column step
        ''' of 4 used in UpdateVirtualExcelSheet, the blocks on a page start at columns 0, 4, 8, 12
        ''' and 16.
        ''' </summary>
        Private Const recordsOfPage As Integer = 5

        ''' <summary>デザインタイムの作成でワークシートを参照しないのではエラーになるので、コンストラクタは必須である</summary>
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
            ' The base constructor receives both the book and the page number. The same book is
            ' also kept in _parentBookObject so that the BookBase override can return it.
            MyBase.New(printDocumentOfUnit, pageNumber)
            _parentBookObject = printDocumentOfUnit
        End Sub

        ''' <summary>
        ''' Set only in the constructor and read only through BookBase. UpdateWorkSheet relies on it
        ''' for the paper size name.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>シートに関連づけられた帳票ファイル</summary>
        Public Overrides ReadOnly Property BookBase() As Belsara.PrintDocumentObjects.PrintDocumentBase
            Get
                ' Returns exactly the book given to the constructor, so the sheet never switches
                ' books after construction.
                Return Me._parentBookObject
            End Get
        End Property
        ''' <summary>属する帳票ファイルの種類に対応するシートの名称</summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' Fixed name of the sheet this class fills. It differs from the grade-5 sheet's
                ' name only in the grade text.
                Return "9-1（等級4）"
            End Get
        End Property


        ''' <summary>部屋数が多いので改ページをはさんで書き込む</summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean

            'ヘッダー・フッター要素の書き込み
            '-------------------------------------------
            HeaderFooterWrite(exSheet)

            '評価員チェックシートの記入要領
            '------------------------------------
            SetAssessorsInputCheck(exSheet)

            ' Holds a trimmed free-text document name from one of the その他 entries while the
            ' page-start document list is written.
            Dim strTempItemName As String
            ' Column offset of the current group's block on the page. It is reset to 0 at each
            ' page start and advanced by 4 after each written group.
            Dim cellColNum As Integer

            ' Reused for every integer item read from the data: first the rank, then each
            ' selection item that is compared against its converted option value.
            Dim instReturnValue As Integer
            ' Reused for every boolean item. Right after the 階段無し read, it also decides whether
            ' the stair sub-items are written.
            Dim boolReturnValue As Boolean

            Dim groups As IEnumerable(Of Belsara.DocumentObjects.Group)
            ' Counts only groups that were actually written, meaning current and grade 4. Skipped
            ' groups take no column block and do not move the page break.
            Dim groupCount As Integer
            Dim unitOldPersonExclusive As DocumentUnitOldPersonExclusive
            ' Description group 1 of a group's data. It is read only at a page start and released
            ' once the document list is written.
            Dim descriptions As System.Collections.Generic.Dictionary(Of DescriptionItemKeys, String)

            ' True when a document entry's stored text equals Boolean.TrueString, which marks that
            ' document as ticked.
            Dim boolTarget As Boolean

            groupCount = 0
            cellColNum = 0
            boolReturnValue = False

            '変更データの場合でも排水管の材料を取得するため
            _document.UnitOldPersonExclusive.PrintingFlg = True

            ' Only the loop is guarded. The header, footer and first-page guidance were written
            ' before PrintingFlg was raised. The Finally lowers the flag even when a group throws,
            ' and the exception still reaches the caller.
            Try

                ' The groups come from the sheet's own _document, while each group's item values
                ' are later read through targetGroup.Document.
                groups = _document.UnitOldPersonExclusive.Groups
                ' Groups are visited in the order the collection yields them, and that order
                ' decides which column and page each group lands on.
                For Each targetGroup As Belsara.DocumentObjects.Group In groups

                    '排水管の材料を取得するためグループを設定
                    targetGroup.Activate()

                    '=============================
                    ' 変更データの場合 2014/02/05
                    '=============================
                    Dim boolCurrent As Boolean = True

                    ' In change mode, a group is printed only if at least one of its rooms has the
                    ' same Text as the CurrentRoom of some ModifyRoom. In every other mode, each
                    ' group goes on to the rank check.
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then

                        boolCurrent = False

                        ' Exit For leaves only the inner loop, so the outer loop still visits the
                        ' remaining rooms. boolCurrent never goes back to False once it has been
                        ' set.
                        For Each room As ZALLALOR.DiagramRoom In targetGroup.UnitList

                            '部屋名が一致すればTrue
                            For Each modifyRoomItem As Belsara.DocumentObjects.ModifyRoom In _document.ModifyRooms
                                ' ModifyRoom entries without a CurrentRoom are passed over, so
                                ' Text is never read from Nothing.
                                If modifyRoomItem.CurrentRoom IsNot Nothing AndAlso room.Text = modifyRoomItem.CurrentRoom.Text Then
                                    boolCurrent = True
                                    Exit For
                                End If
                            Next

                        Next

                    End If

                    If boolCurrent Then

                        ' Item values come through the group's Document rather than directly from
                        ' the sheet's _document.
                        unitOldPersonExclusive = targetGroup.Document.UnitOldPersonExclusive

                        instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.等級)

                        ' Groups with any other rank are skipped entirely. They neither consume a
                        ' column block nor count toward the five per page.
                        If instReturnValue = FixedDataObjects.UnitOPERankTypeKeys.等級4 Then
                            ' A new page block starts whenever groupCount is a multiple of five.
                            ' For example, after five written groups groupCount is 5, so the sixth
                            ' group triggers AddPage, reapplies the input guidance and restarts at
                            ' column 0. The seventh group then has groupCount 6, causes no break,
                            ' and lands at column 4.
                            If groupCount Mod PrintSheetOfUnitOldPersonExclusive4.recordsOfPage = 0 Then
                                ' The first page already exists and already received
                                ' SetAssessorsInputCheck at the top of the method, so pages are
                                ' only added from the second block on.
                                If groupCount > 0 Then
                                    exSheet.AddPage()
                                    SetAssessorsInputCheck(exSheet)
                                End If

                                cellColNum = 0

                                ' グループは常にグループ１ を使う 2014/02/26
                                Dim kind1Key As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                                ' Row key 100 equals CellKeys.記載図書. Here the running index is
                                ' passed as the second argument and 0 as the third, the reverse of
                                ' the check cells, which pass 0 and then the column offset.
                                Const spaceRowNum = 100
                                Dim spaceColNum As Integer = 0

                                ' The document list is taken from the group that opens the page,
                                ' so the other groups on that page never change it.
                                descriptions = unitOldPersonExclusive.Item(kind1Key)

                                If descriptions.ContainsKey(DescriptionItemKeys.仕上表) Then
                                    ' A ticked fixed document is written as its enum key name, and
                                    ' only ticked entries advance spaceColNum, so the written
                                    ' names stay contiguous. For example, with 仕上表 unticked and
                                    ' 平面図 and UB詳細図 ticked, 平面図 goes to index 0 and UB詳細図 to index
                                    ' 1.
                                    boolTarget = (descriptions(DescriptionItemKeys.仕上表).ToString = [Boolean].TrueString)

                                    If boolTarget Then
                                        exSheet.SetValue(spaceRowNum, spaceColNum, 0, DescriptionItemKeys.仕上表.ToString)
                                        spaceColNum += 1
                                    End If
                                End If

                                If descriptions.ContainsKey(DescriptionItemKeys.平面図) Then
                                    boolTarget = (descriptions(DescriptionItemKeys.平面図).ToString = [Boolean].TrueString)

                                    If boolTarget Then
                                        exSheet.SetValue(spaceRowNum, spaceColNum, 0, DescriptionItemKeys.平面図.ToString)
                                        spaceColNum += 1
                                    End If
                                End If

                                If descriptions.ContainsKey(DescriptionItemKeys.矩計図) Then
                                    boolTarget = (descriptions(DescriptionItemKeys.矩計図).ToString = [Boolean].TrueString)

                                    If boolTarget Then
                                        exSheet.SetValue(spaceRowNum, spaceColNum, 0, DescriptionItemKeys.矩計図.ToString)
                                        spaceColNum += 1
                                    End If
                                End If

                                If descriptions.ContainsKey(DescriptionItemKeys.手摺詳細図) Then
                                    boolTarget = (descriptions(DescriptionItemKeys.手摺詳細図).ToString = [Boolean].TrueString)

                                    If boolTarget Then
                                        exSheet.SetValue(spaceRowNum, spaceColNum, 0, DescriptionItemKeys.手摺詳細図.ToString)
                                        spaceColNum += 1
                                    End If
                                End If

                                If descriptions.ContainsKey(DescriptionItemKeys.UB詳細図) Then
                                    boolTarget = (descriptions(DescriptionItemKeys.UB詳細図).ToString = [Boolean].TrueString)

                                    If boolTarget Then
                                        exSheet.SetValue(spaceRowNum, spaceColNum, 0, DescriptionItemKeys.UB詳細図.ToString)
                                        spaceColNum += 1
                                    End If
                                End If

                                If descriptions.ContainsKey(DescriptionItemKeys.その他) Then
                                    ' Free-text entries follow the fixed documents on the same
                                    ' running index. Each is trimmed and written only when
                                    ' something remains, so a blank or whitespace-only entry takes
                                    ' no slot.
                                    strTempItemName = descriptions(DescriptionItemKeys.その他).ToString.Trim
                                    If strTempItemName.Length > 0 Then
                                        exSheet.SetValue(spaceRowNum, spaceColNum, 0, strTempItemName)
                                        spaceColNum += 1
                                    End If
                                End If

                                If descriptions.ContainsKey(DescriptionItemKeys.その他2) Then
                                    strTempItemName = descriptions(DescriptionItemKeys.その他2).ToString.Trim
                                    If strTempItemName.Length > 0 Then
                                        exSheet.SetValue(spaceRowNum, spaceColNum, 0, strTempItemName)
                                        spaceColNum += 1
                                    End If
                                End If

                                If descriptions.ContainsKey(DescriptionItemKeys.その他3) Then
                                    strTempItemName = descriptions(DescriptionItemKeys.その他3).ToString.Trim
                                    If strTempItemName.Length > 0 Then
                                        exSheet.SetValue(spaceRowNum, spaceColNum, 0, strTempItemName)
                                        spaceColNum += 1
                                    End If
                                End If

                                descriptions = Nothing  ' 不要

                            End If

                            '<===グループ番号===>
                            exSheet.SetValue(CellKeys.グループ番号, 0, cellColNum, targetGroup.Number.ToString)
                            '<===玄関便所等段差のない構造

                            ' 表示欄を追加した結果，項目ではないインデックスをそのまま設定できればいいことに変更 2014/02/12
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の配置等)
                            ' Each selection item follows the same pattern: the stored integer is
                            ' compared with the value TypeConverter gives for one option key, and
                            ' the cell gets "■" on a match or an empty string otherwise. The group
                            ' number has just been written into the same column block.
                            exSheet.SetValue(CellKeys.部屋の配置等_玄関便所浴室食事室脱衣室洗面所, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.部屋の配置等_1), "■", ""))
                            exSheet.SetValue(CellKeys.部屋の配置等_ホームエレベーター, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.部屋の配置等_ホームエレベーター), "■", ""))

                            '<===段差_日常生活空間内段差のない構造===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内)
                            ' The in-space level difference is stored as two separate values, one
                            ' for the step-free structure and one for the exempted step, so both
                            ' cells can be ticked for one group.
                            exSheet.SetValue(CellKeys.段差_日常生活空間内_段差のない構造, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内_段差のない構造), "■", ""))
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内2)
                            exSheet.SetValue(CellKeys.段差_適用除外の段差有り, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.段差_適用除外の段差有り), "■", ""))
                            '<===段差_日常生活空間外===>
                            boolReturnValue = unitOldPersonExclusive.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間外)
                            ' Boolean items bypass TypeConverter and mark the cell directly from
                            ' the stored flag.
                            exSheet.SetValue(CellKeys.段差_日常生活空間外, 0, cellColNum, If(boolReturnValue, "■", ""))
                            '<===階段_階段なし===>
                            boolReturnValue = unitOldPersonExclusive.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_階段無し)
                            ' boolReturnValue still holds the 階段無し flag when the following If
                            ' tests it, so nothing may be read into it between the two.
                            exSheet.SetValue(CellKeys.階段_階段無し, 0, cellColNum, If(boolReturnValue, "■", ""))

                            '<===階段の項目===>
                            If Not boolReturnValue Then
                                '<===階段_勾配等===>
                                instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_勾配等)
                                ' These stair sub-items, including the three 勾配等 options, are
                                ' written only when 階段無し is not ticked. Otherwise their cells are
                                ' not written at all for this group.
                                exSheet.SetValue(CellKeys.階段_勾配等, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_勾配等_40度), "■", ""))
                                exSheet.SetValue(CellKeys.階段_勾配等_ホームエレベーター, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_勾配等_ホームエレベーター), "■", ""))
                                exSheet.SetValue(CellKeys.階段_勾配等_日常生活空間外の階段, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_勾配等_日常生活空間外の階段), "■", ""))
                                '<===階段_蹴込み===>
                                instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み)
                                exSheet.SetValue(CellKeys.階段_蹴込み, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み_30mm), "■", ""))
                                exSheet.SetValue(CellKeys.階段_蹴込み_ホームエレベーター, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み_ホームエレベーター), "■", ""))
                                '<===階段_蹴込み_日常生活空間外の階段===>
                                boolReturnValue = unitOldPersonExclusive.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み_日常生活空間外)
                                ' This read overwrites the 階段無し flag, which is harmless only
                                ' because the guard has already been evaluated.
                                exSheet.SetValue(CellKeys.階段_蹴込み_日常生活空間外の階段, 0, cellColNum, If(boolReturnValue, "■", ""))
                            End If

                            '<===階段_形式等===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_形式等)
                            ' Unlike the guarded items above, the stair form and the stair width
                            ' cells are written even when 階段無し is ticked.
                            exSheet.SetValue(CellKeys.階段_形式等, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_形式等_折返し), "■", ""))
                            exSheet.SetValue(CellKeys.階段_形式等_ホームエレベーター, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_形式等_ホームエレベーター), "■", ""))
                            exSheet.SetValue(CellKeys.階段_形式等_日常生活空間外の階段, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_形式等_日常生活空間外の階段), "■", ""))
                            '<===階段_階段の幅員等===>
                            boolReturnValue = unitOldPersonExclusive.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_階段の幅員等)
                            exSheet.SetValue(CellKeys.階段_階段の幅員等, 0, cellColNum, If(boolReturnValue, "■", ""))
                            '<===手摺_手摺の設置===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.手摺_手摺の設置)
                            ' 手摺の設置 is an integer item compared with the converted value of the
                            ' key of the same name.
                            exSheet.SetValue(CellKeys.手摺_手摺の設置, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.手摺_手摺の設置), "■", ""))
                            '<===手摺_転落防止手摺の設置===>
                            boolReturnValue = unitOldPersonExclusive.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.手摺_転落防止手摺の設置)
                            exSheet.SetValue(CellKeys.手摺_転落防止手摺の設置, 0, cellColNum, If(boolReturnValue, "■", ""))
                            '<===手摺_バルコニー===>
                            boolReturnValue = unitOldPersonExclusive.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.手摺_バルコニー)
                            exSheet.SetValue(CellKeys.手摺_バルコニー, 0, cellColNum, If(boolReturnValue, "■", ""))
                            '<===通路の幅員_通路の幅員===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_通路の幅員)
                            ' Each width and size item ticks a single threshold option, and any
                            ' other stored value leaves its cell blank.
                            exSheet.SetValue(CellKeys.通路の幅員_通路の幅員, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.通路の幅員_通路の幅員_800mm), "■", ""))
                            '<===通路の幅員_出入口の幅員_玄関===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員)
                            exSheet.SetValue(CellKeys.通路の幅員_出入口の幅員_玄関, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員_750mm), "■", ""))
                            ' The doorway width is kept as three values (玄関, 浴室, その他), each
                            ' checked against its own option key and written to its own cell.
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員2)
                            exSheet.SetValue(CellKeys.通路の幅員_出入口の幅員_浴室, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員2_750mm), "■", ""))
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員3)
                            exSheet.SetValue(CellKeys.通路の幅員_出入口の幅員_その他, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員3_800mm), "■", ""))
                            '<===部屋の寸法_浴室===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_浴室)
                            exSheet.SetValue(CellKeys.部屋の寸法_浴室, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_浴室_1200mm), "■", ""))
                            '<===部屋の寸法_便所===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_便所)
                            exSheet.SetValue(CellKeys.部屋の寸法_便所, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_便所_1300mm), "■", ""))
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_便所_腰掛け式便器)
                            exSheet.SetValue(CellKeys.部屋の寸法_便所_腰掛け式便器, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_便所_腰掛け式便器_1400mm), "■", ""))
                            '<===特定寝室面積===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_特定寝室面積)
                            exSheet.SetValue(CellKeys.部屋の寸法_特定寝室面積, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_特定寝室面積_10平米), "■", ""))

                            ' The counter and the column advance only after a group has been fully
                            ' written, which keeps page breaks aligned with written groups. For
                            ' example, the fifth group on a page sits at column 16, after which
                            ' cellColNum becomes 20, but the sixth group resets it to 0 on the new
                            ' page.
                            groupCount += 1      'グループのインクリメント
                            cellColNum += 4      ' Deltaが４なので

                        End If
                    End If

                Next

            Finally

                ' 状態を戻す
                _document.UnitOldPersonExclusive.PrintingFlg = False

            End Try

            ' Returns True whenever the loop finishes. A failure shows up only as an exception
            ' raised after the Finally has lowered PrintingFlg.
            Return True
        End Function


        ''' <summary>ワークシートが選択済であり、不足するページ数を追加可能である</summary>
        ''' <remarks>デフォルトA以外の用紙サイズでの印刷とするため用紙サイズを設定する</remarks>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            ' Only the paper size is applied to the real worksheet, using the parent book's
            ' PaperSizeName.
            Me.SetPaperSize(workSheet, BookBase.PaperSizeName)
        End Sub

        ''' <summary>部屋に関するセル記入位置の定数定義</summary>
        Private Enum CellKeys

            '<===グループ番号===>
            グループ番号 = 1000

            '<===部屋の配置等_玄関便所浴室食事室脱衣室洗面所===>
            部屋の配置等_玄関便所浴室食事室脱衣室洗面所 = 1010
            '<===部屋の配置等_ホームエレベーター===>
            部屋の配置等_ホームエレベーター = 1011

            '<===段差_日常生活空間内段差のない構造===>
            段差_日常生活空間内_段差のない構造 = 1020
            段差_適用除外の段差有り = 1021
            '<===段差_日常生活空間外===>
            段差_日常生活空間外 = 1030
            '<===階段_階段なし===>
            階段_階段無し = 1040

            '<===階段_勾配等===>
            階段_勾配等 = 1050
            階段_勾配等_ホームエレベーター = 1051
            階段_勾配等_日常生活空間外の階段 = 1052
            '<===階段_蹴込み===>
            階段_蹴込み = 1060
            階段_蹴込み_ホームエレベーター = 1061
            階段_蹴込み_日常生活空間外の階段 = 1062
            '<===階段_形式等===>
            階段_形式等 = 1070
            階段_形式等_ホームエレベーター = 1071
            階段_形式等_日常生活空間外の階段 = 1072

            '<===階段_階段の幅員等===>
            階段_階段の幅員等 = 1080

            '<===手摺_手摺の設置===>
            手摺_手摺の設置 = 1090
            '<===手摺_転落防止手摺の設置===>
            手摺_転落防止手摺の設置 = 1100
            '<===手摺_バルコニー===>
            手摺_バルコニー = 1110

            '<===通路の幅員_通路の幅員===>
            通路の幅員_通路の幅員 = 1120
            '<===通路の幅員_出入口の幅員_玄関===>
            通路の幅員_出入口の幅員_玄関 = 1130
            通路の幅員_出入口の幅員_浴室 = 1131
            通路の幅員_出入口の幅員_その他 = 1132

            '<===部屋の寸法_浴室===>
            部屋の寸法_浴室 = 1140
            '<===部屋の寸法_便所===>
            部屋の寸法_便所 = 1150
            部屋の寸法_便所_腰掛け式便器 = 1151
            '<===部屋の寸法_寝室===>
            部屋の寸法_特定寝室面積 = 1160

            '<===記載図書===>
            記載図書 = 100

        End Enum

    End Class
End Namespace
