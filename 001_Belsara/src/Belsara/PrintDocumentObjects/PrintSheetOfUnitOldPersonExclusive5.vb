' Fills the virtual Excel sheet for the grade-5 form, placing each qualifying group in its own
' column block with five blocks to a page. UpdateVirtualExcelSheet raises PrintingFlg on the
' document's UnitOldPersonExclusive for the whole run and restores it in a Finally block. In
' change mode it filters groups by matching room text against ModifyRooms, and it writes only
' groups whose rank value equals 等級5. Each written group gets its number plus a "■" or a blank in
' the check cells keyed by CellKeys, and each page start also gets the ticked document list from
' description group 1. Compared with the grade-4 sheet, the stair checks add slip prevention and
' nosing and drop the options for stairs outside the daily living space. UpdateWorkSheet sets the
' paper size from the parent book.
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 住戸内部のすべての部屋及び想定する居室の面積が１０㎡以上の住戸（高齢者等配慮対策等級４を準用）印刷出力クラス
    ''' </summary>
    ''' <remarks>シートの順序を保証するため、実装は、オブジェクトのコレクションでなく、シートメソッドを呼ぶ各クラスの方法を採用している。</remarks>
    <Serializable()>
    Public Class PrintSheetOfUnitOldPersonExclusive5
        Inherits PrintSheetBase

        ''' <summary>
        ''' Group blocks per page. Together with the column step of 4, a page holds blocks starting
        ''' at columns 0, 4, 8, 12 and 16, and the sixth written group starts a new page.
        ''' </summary>
        Private Const recordsOfPage As Integer = 5

        ''' <summary>デザインタイムの作成でワークシートを参照しないのではエラーになるので、コンストラクタは必須である</summary>
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
            ' The book goes to the base constructor and is also stored locally, so the BookBase
            ' override returns the same object.
            MyBase.New(printDocumentOfUnit, pageNumber)
            _parentBookObject = printDocumentOfUnit
        End Sub

        ''' <summary>
        ''' Written once in the constructor and then read only through BookBase.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>シートに関連づけられた帳票ファイル</summary>
        Public Overrides ReadOnly Property BookBase() As Belsara.PrintDocumentObjects.PrintDocumentBase
            Get
                ' Returns exactly the book given to the constructor. UpdateWorkSheet reads its
                ' PaperSizeName through this property.
                Return Me._parentBookObject
            End Get
        End Property
        ''' <summary>属する帳票ファイルの種類に対応するシートの名称</summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' Fixed sheet name for the grade-5 form. It differs from the grade-4 sheet's name
                ' only in the grade text.
                Return "9-1（等級5）"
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

            ' Holds the trimmed text of one free-text document entry (その他, その他2 or その他3) while the
            ' document list is written.
            Dim strTempItemName As String
            ' Column offset of the current group's block. It returns to 0 when a page opens and
            ' grows by 4 after each written group.
            Dim cellColNum As Integer

            ' Shared by every integer read: first the rank, then each selection item compared
            ' against the converted option value.
            Dim instReturnValue As Integer
            ' Shared by every boolean read. Its value straight after the 階段無し read decides whether
            ' the 勾配等 and 蹴込み cells are written.
            Dim boolReturnValue As Boolean

            Dim groups As IEnumerable(Of Belsara.DocumentObjects.Group)
            ' Counts written groups only, so groups filtered out by change mode or rank do not
            ' advance the page break.
            Dim groupCount As Integer
            Dim unitOldPersonExclusive As DocumentUnitOldPersonExclusive
            ' Description group 1 of the group that opens a page. It is used only to write the
            ' document list.
            Dim descriptions As System.Collections.Generic.Dictionary(Of DescriptionItemKeys, String)

            ' Set when a fixed document entry's text equals Boolean.TrueString, meaning the
            ' document is ticked.
            Dim boolTarget As Boolean

            groupCount = 0
            cellColNum = 0
            boolReturnValue = False

            '変更データの場合でも排水管の材料を取得するため
            _document.UnitOldPersonExclusive.PrintingFlg = True

            ' PrintingFlg was raised just before this Try. The Finally lowers it whether the loop
            ' completes or throws, and any exception still propagates to the caller.
            Try

                ' The group list comes from the sheet's _document, while item values are read per
                ' group through targetGroup.Document.
                groups = _document.UnitOldPersonExclusive.Groups
                ' The order the groups are yielded in decides their column and page placement.
                For Each targetGroup As Belsara.DocumentObjects.Group In groups

                    '排水管の材料を取得するためグループを設定
                    targetGroup.Activate()

                    '=============================
                    ' 変更データの場合 2014/02/05
                    '=============================
                    Dim boolCurrent As Boolean = True

                    ' In change mode a group counts as current only if one of its rooms matches,
                    ' by Text, the CurrentRoom of some ModifyRoom. Outside change mode,
                    ' boolCurrent stays True for every group.
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then

                        boolCurrent = False

                        ' Exit For ends only the inner search, so the outer loop keeps visiting
                        ' rooms, but a True result is never reset.
                        For Each room As ZALLALOR.DiagramRoom In targetGroup.UnitList

                            '部屋名が一致すればTrue
                            For Each modifyRoomItem As Belsara.DocumentObjects.ModifyRoom In _document.ModifyRooms
                                ' Entries whose CurrentRoom is Nothing are ignored instead of
                                ' being dereferenced.
                                If modifyRoomItem.CurrentRoom IsNot Nothing AndAlso room.Text = modifyRoomItem.CurrentRoom.Text Then
                                    boolCurrent = True
                                    Exit For
                                End If
                            Next

                        Next

                    End If

                    If boolCurrent Then

                        ' Values are read through the group's Document instead of the sheet's
                        ' _document.
                        unitOldPersonExclusive = targetGroup.Document.UnitOldPersonExclusive

                        instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.等級)

                        ' Only rank 等級5 is written. Groups with any other rank leave groupCount
                        ' and cellColNum unchanged.
                        If instReturnValue = FixedDataObjects.UnitOPERankTypeKeys.等級5 Then

                            ' A page block opens whenever groupCount is a multiple of five. For
                            ' example, groupCount 0 opens the first page without AddPage,
                            ' groupCount 5 adds a second page, and groupCount 10 adds a third,
                            ' each time restarting at column 0.
                            If groupCount Mod PrintSheetOfUnitOldPersonExclusive5.recordsOfPage = 0 Then
                                ' The first page already exists and received its input guidance at
                                ' the top of the method, so only later pages are added and
                                ' re-initialised here.
                                If groupCount > 0 Then
                                    exSheet.AddPage()
                                    SetAssessorsInputCheck(exSheet)
                                End If

                                cellColNum = 0

                                ' グループは常にグループ１ を使う 2014/02/26
                                Dim kind1Key As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                                ' Row key 100 is the same value as CellKeys.記載図書. The list index
                                ' is passed as the second argument with 0 as the third, the
                                ' opposite of the check cells.
                                Const spaceRowNum = 100
                                Dim spaceColNum As Integer = 0

                                ' Only the group that opens a page supplies the document list for
                                ' that page.
                                descriptions = unitOldPersonExclusive.Item(kind1Key)

                                If descriptions.ContainsKey(DescriptionItemKeys.仕上表) Then
                                    ' Only ticked fixed documents are written, as their enum key
                                    ' names, and only they advance spaceColNum. For example, if
                                    ' only 矩計図 and 手摺詳細図 are ticked, they fill indexes 0 and 1.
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
                                    ' Free-text entries continue the same index after the fixed
                                    ' ones. They are trimmed first, and an empty result is not
                                    ' written and does not take a slot.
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
                            ' The group number was just written into this block. Each selection
                            ' cell below gets "■" only when the stored integer equals the
                            ' converted value of one specific option key, and an empty string
                            ' otherwise.
                            exSheet.SetValue(CellKeys.部屋の配置等_玄関便所浴室食事室脱衣室洗面所, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.部屋の配置等_1), "■", ""))
                            exSheet.SetValue(CellKeys.部屋の配置等_ホームエレベーター, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.部屋の配置等_ホームエレベーター), "■", ""))

                            '<===段差_日常生活空間内段差のない構造===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内)
                            ' The in-space level difference is stored as two independent values,
                            ' so the step-free cell and the exempted-step cell are decided
                            ' separately.
                            exSheet.SetValue(CellKeys.段差_日常生活空間内_段差のない構造, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内_段差のない構造), "■", ""))
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内2)
                            exSheet.SetValue(CellKeys.段差_適用除外の段差有り, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.段差_適用除外の段差有り), "■", ""))
                            '<===段差_日常生活空間外===>
                            boolReturnValue = unitOldPersonExclusive.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間外)
                            ' Boolean items mark their cell straight from the stored flag, without
                            ' TypeConverter.
                            exSheet.SetValue(CellKeys.段差_日常生活空間外, 0, cellColNum, If(boolReturnValue, "■", ""))
                            '<===階段_階段なし===>
                            boolReturnValue = unitOldPersonExclusive.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_階段無し)
                            ' The following If tests this same 階段無し flag, so no other boolean may
                            ' be read into boolReturnValue in between.
                            exSheet.SetValue(CellKeys.階段_階段無し, 0, cellColNum, If(boolReturnValue, "■", ""))

                            '<===階段の項目===>
                            If Not boolReturnValue Then
                                '<===階段_勾配等===>
                                instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_勾配等)
                                ' Only 勾配等 and 蹴込み, each with its home elevator option, sit inside
                                ' this guard. When 階段無し is ticked their cells are not written for
                                ' this group.
                                exSheet.SetValue(CellKeys.階段_勾配等, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_勾配等_40度), "■", ""))
                                exSheet.SetValue(CellKeys.階段_勾配等_ホームエレベーター, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_勾配等_ホームエレベーター), "■", ""))
                                '<===階段_蹴込み===>
                                instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み)
                                exSheet.SetValue(CellKeys.階段_蹴込み, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み_30mm), "■", ""))
                                exSheet.SetValue(CellKeys.階段_蹴込み_ホームエレベーター, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み_ホームエレベーター), "■", ""))
                            End If

                            '<===階段_形式等===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_形式等)
                            ' Form, slip prevention, nosing and stair width are written regardless
                            ' of 階段無し.
                            exSheet.SetValue(CellKeys.階段_形式等, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_形式等_折返し), "■", ""))
                            exSheet.SetValue(CellKeys.階段_形式等_ホームエレベーター, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_形式等_ホームエレベーター), "■", ""))
                            '<===階段__滑り防止===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_滑り防止)
                            ' Slip prevention and nosing are each read once and compared against
                            ' two option keys, so the base cell and the home elevator cell are
                            ' both filled from one stored value.
                            exSheet.SetValue(CellKeys.階段_滑り防止, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_滑り防止), "■", ""))
                            exSheet.SetValue(CellKeys.階段_滑り防止_ホームエレベーター, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_滑り防止_ホームエレベーター), "■", ""))
                            '<===階段_段鼻===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_段鼻)
                            exSheet.SetValue(CellKeys.階段_段鼻, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_段鼻), "■", ""))
                            exSheet.SetValue(CellKeys.階段_段鼻_ホームエレベーター, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.階段_段鼻_ホームエレベーター), "■", ""))

                            '<===階段_階段の幅員等===>
                            boolReturnValue = unitOldPersonExclusive.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_階段の幅員等)
                            ' The stair width is a boolean item, so it is ticked straight from the
                            ' stored flag.
                            exSheet.SetValue(CellKeys.階段_階段の幅員等, 0, cellColNum, If(boolReturnValue, "■", ""))
                            '<===手摺_手摺の設置===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.手摺_手摺の設置)
                            ' The handrail installation is an integer item matched against the
                            ' converted value of the key of the same name.
                            exSheet.SetValue(CellKeys.手摺_手摺の設置, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.手摺_手摺の設置), "■", ""))
                            '<===手摺_転落防止手摺の設置===>
                            boolReturnValue = unitOldPersonExclusive.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.手摺_転落防止手摺の設置)
                            exSheet.SetValue(CellKeys.手摺_転落防止手摺の設置, 0, cellColNum, If(boolReturnValue, "■", ""))
                            '<===手摺_バルコニー===>
                            boolReturnValue = unitOldPersonExclusive.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.手摺_バルコニー)
                            exSheet.SetValue(CellKeys.手摺_バルコニー, 0, cellColNum, If(boolReturnValue, "■", ""))
                            '<===通路の幅員_通路の幅員===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_通路の幅員)
                            ' Each width and room size item ticks one threshold option, and any
                            ' other stored value leaves the cell blank.
                            exSheet.SetValue(CellKeys.通路の幅員_通路の幅員, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.通路の幅員_通路の幅員_800mm), "■", ""))
                            '<===通路の幅員_出入口の幅員_玄関===>
                            instReturnValue = unitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員)
                            exSheet.SetValue(CellKeys.通路の幅員_出入口の幅員_玄関, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員_750mm), "■", ""))
                            ' The doorway width is kept as three values (玄関, 浴室, その他), each
                            ' compared with its own option key.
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
                            ' The bedroom area cell is ticked only when the stored value equals
                            ' the converted 10平米 option.
                            exSheet.SetValue(CellKeys.部屋の寸法_特定寝室面積, 0, cellColNum, If(instReturnValue = TypeConverter.ToIntFromDocumentUnitOldPersonExclusiveKeys(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_特定寝室面積_10平米), "■", ""))

                            ' Advancing only after a full write keeps page breaks aligned with
                            ' written groups. For example, the fifth group on a page uses column
                            ' 16, cellColNum becomes 20, and the next written group resets it to 0
                            ' on a new page.
                            groupCount += 1      'グループのインクリメント
                            cellColNum += 4      ' Deltaが４なので

                        End If
                    End If
                Next

            Finally

                ' 状態を戻す
                _document.UnitOldPersonExclusive.PrintingFlg = False

            End Try

            ' Returns True whenever the loop ends normally. Errors leave the method only as
            ' exceptions, after PrintingFlg has been restored.
            Return True
        End Function


        ''' <summary>ワークシートが選択済であり、不足するページ数を追加可能である</summary>
        ''' <remarks>デフォルトA以外の用紙サイズでの印刷とするため用紙サイズを設定する</remarks>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            ' Applies only the paper size, taken from the parent book's PaperSizeName, to the real
            ' worksheet.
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
            '<===階段_蹴込み===>
            階段_蹴込み = 1060
            階段_蹴込み_ホームエレベーター = 1061
            '<===階段_形式等===>
            階段_形式等 = 1070
            階段_形式等_ホームエレベーター = 1071
            '<===階段_滑り防止===>
            階段_滑り防止 = 1080
            階段_滑り防止_ホームエレベーター = 1081
            '<===階段_段鼻===>
            階段_段鼻 = 1090
            階段_段鼻_ホームエレベーター = 1091

            '<===階段_階段の幅員等===>
            階段_階段の幅員等 = 1100

            '<===手摺_手摺の設置===>
            手摺_手摺の設置 = 1110
            '<===手摺_転落防止手摺の設置===>
            手摺_転落防止手摺の設置 = 1120
            '<===手摺_バルコニー===>
            手摺_バルコニー = 1130

            '<===通路の幅員_通路の幅員===>
            通路の幅員_通路の幅員 = 1140
            '<===通路の幅員_出入口の幅員_玄関===>
            通路の幅員_出入口の幅員_玄関 = 1150
            通路の幅員_出入口の幅員_浴室 = 1151
            通路の幅員_出入口の幅員_その他 = 1152

            '<===部屋の寸法_浴室===>
            部屋の寸法_浴室 = 1160
            '<===部屋の寸法_便所===>
            部屋の寸法_便所 = 1170
            部屋の寸法_便所_腰掛け式便器 = 1180
            '<===部屋の寸法_寝室===>
            部屋の寸法_特定寝室面積 = 1190

            '<===記載図書===>
            記載図書 = 100

        End Enum

    End Class
End Namespace
