' Fills a virtual Excel sheet with one column block for each group whose 等級 value is 3. It writes
' the same stair, step and handrail items as the grade 2 sheet, plus passage and doorway widths
' and room size items. Each item gets "■" when its value matches and an empty string otherwise.
' UpdateVirtualExcelSheet walks the groups of _document.UnitOldPersonExclusive, skips groups with
' no modified room in 変更 mode, and lays out up to five groups per page, four columns apart. At the
' start of each page it writes the drawing list. PrintingFlg is True during the walk and reset in
' Finally, and UpdateWorkSheet only sets the paper size.
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel


Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' Sheet writer for grade 3 groups. The parent book is passed to the base constructor and also
    ''' stored in _parentBookObject, which BookBase returns.
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfUnitOldPersonExclusive3
        Inherits PrintSheetBase

        'プリントデータ
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Groups per page, counted over written groups only. The sixth grade 3 group written
        ''' triggers AddPage.
        ''' </summary>
        Private Const recordsOfPage As Integer = 5

        ''' <summary>
        ''' The parent book given here is what BookBase returns, and UpdateWorkSheet reads its
        ''' PaperSizeName.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            _parentBookObject = printDocumentOfUnit
        End Sub

        ''' <summary>
        ''' Cell identifiers passed unchanged to exSheet.SetValue. The 1000-range keys, including
        ''' the width and size keys from 1110 to 1150, are written per group at its column offset.
        ''' 記載図書 is written per page, with an offset that grows for each listed drawing. Changing a
        ''' number changes where the value lands.
        ''' </summary>
        Private Enum CellKeys
            グループ番号 = 1000

            部屋の配置等_便所 = 1010

            段差_日常生活空間内_段差のない構造 = 1020
            段差_適用除外の段差有り = 1021
            段差_日常生活空間外 = 1030

            階段_階段無し = 1040

            階段_勾配等 = 1050
            階段_勾配等_ホームエレベーター = 1051

            階段_蹴込み = 1060
            階段_蹴込み_ホームエレベーター = 1061

            階段_階段の幅員等 = 1070

            手摺_手摺の設置 = 1080
            手摺_転落防止手摺の設置 = 1090
            手摺_バルコニー = 1100

            通路の幅員_通路の幅員 = 1110
            通路の幅員_出入口の幅員_玄関 = 1120
            通路の幅員_出入口の幅員_浴室 = 1121
            通路の幅員_出入口の幅員_その他 = 1122

            部屋の寸法_浴室 = 1130
            部屋の寸法_便所 = 1140
            部屋の寸法_便所_腰掛け式便器 = 1141
            部屋の寸法_特定寝室面積 = 1150

            記載図書 = 100
        End Enum


        ''' <summary>
        ''' Returns the object that was passed to the constructor.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property


        ''' <summary>
        ''' Fixed sheet label. Its grade matches the 等級 = 3 filter below.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "9-1（等級3）"
            End Get
        End Property

        ''' <summary>
        ''' Returns True whenever the loop completes; exceptions propagate after Finally resets
        ''' PrintingFlg. If no group has grade 3, the sheet gets only the header/footer and the
        ''' first SetAssessorsInputCheck.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            ' ヘッダーフッタ文字列書き込み
            HeaderFooterWrite(exSheet)

            ' Repeated after every AddPage, so each page carries the same setting.
            SetAssessorsInputCheck(exSheet, False)

            'ループでシートと部屋を合わせて書き込む
            Dim bln As Boolean
            Dim area As String
            Dim i As Integer
            Dim colSt As Integer
            Dim descriptionItemName1 As DescriptionGroupKeys
            Dim j As Integer
            Dim descriptionItems As Dictionary(Of DescriptionItemKeys, String)

            ' i counts written groups only and decides page breaks. colSt is the current group's
            ' column offset on its page.
            i = 0
            colSt = 0
            bln = False

            ' 印刷モードに移行
            _document.UnitOldPersonExclusive.PrintingFlg = True

            ' The flag is set before Try, so Finally resets it even when an exception leaves the
            ' loop.
            Try

                For Each group As Group In _document.UnitOldPersonExclusive.Groups
                    ' Called for every group, written or skipped, before group.Document is read.
                    group.Activate()

                    '出力対象室有無判断 20130213
                    Dim grpMark As Boolean = True
                    ' In 変更 mode a group is kept only if one of its rooms matches, by Text, the
                    ' CurrentRoom of a ModifyRoom; entries with no CurrentRoom are skipped. The
                    ' inner Exit For stops at the first match, and grpMark is never set back to
                    ' False. In other modes all groups are kept.
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        grpMark = False
                        For Each destinationRoom As ZALLALOR.DiagramRoom In group.UnitList
                            For Each modifyRoom As ModifyRoom In _document.ModifyRooms
                                If modifyRoom.CurrentRoom IsNot Nothing AndAlso destinationRoom.Text = modifyRoom.CurrentRoom.Text Then
                                    grpMark = True
                                    Exit For
                                End If
                            Next
                        Next
                    End If

                    If grpMark Then

                        'グループ単位で出力する場合は、ここに記述
                        Dim doc As DocumentUnitOldPersonExclusive = group.Document.UnitOldPersonExclusive

                        Dim level As Integer ' 等級

                        ' level holds the grade for this test and is then reused for item values,
                        ' so the test must run first.
                        level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.等級)
                        If level = 3 Then
                            ' ５部屋ごとに改頁、ヘッダー書く
                            If i Mod recordsOfPage = 0 Then
                                If i > 0 Then
                                    exSheet.AddPage()
                                    SetAssessorsInputCheck(exSheet, False)
                                End If

                                colSt = 0

                                descriptionItemName1 = DescriptionGroupKeys.グループ1
                                j = 0
                                ' 記載図書
                                descriptionItems = doc(descriptionItemName1)
                                ' A flag counts only when its stored string is exactly "True".
                                ' Missing keys are skipped, and the enum member's name is what is
                                ' written.
                                If descriptionItems.ContainsKey(DescriptionItemKeys.仕上表) Then
                                    bln = descriptionItems(DescriptionItemKeys.仕上表).ToString = "True"
                                    If bln Then
                                        exSheet.SetValue(CellKeys.記載図書, j, 0, DescriptionItemKeys.仕上表.ToString)
                                        j = j + 1
                                    End If
                                End If

                                If descriptionItems.ContainsKey(DescriptionItemKeys.平面図) Then
                                    bln = descriptionItems(DescriptionItemKeys.平面図).ToString = "True"
                                    If bln Then
                                        exSheet.SetValue(CellKeys.記載図書, j, 0, DescriptionItemKeys.平面図.ToString)
                                        j = j + 1
                                    End If
                                End If

                                If descriptionItems.ContainsKey(DescriptionItemKeys.矩計図) Then
                                    bln = descriptionItems(DescriptionItemKeys.矩計図).ToString = "True"
                                    If bln Then
                                        exSheet.SetValue(CellKeys.記載図書, j, 0, DescriptionItemKeys.矩計図.ToString)
                                        j = j + 1
                                    End If
                                End If

                                If descriptionItems.ContainsKey(DescriptionItemKeys.手摺詳細図) Then
                                    bln = descriptionItems(DescriptionItemKeys.手摺詳細図).ToString = "True"
                                    If bln Then
                                        exSheet.SetValue(CellKeys.記載図書, j, 0, DescriptionItemKeys.手摺詳細図.ToString)
                                        j = j + 1
                                    End If
                                End If

                                If descriptionItems.ContainsKey(DescriptionItemKeys.UB詳細図) Then
                                    bln = descriptionItems(DescriptionItemKeys.UB詳細図).ToString = "True"
                                    If bln Then
                                        exSheet.SetValue(CellKeys.記載図書, j, 0, DescriptionItemKeys.UB詳細図.ToString)
                                        j = j + 1
                                    End If
                                End If

                                If descriptionItems.ContainsKey(DescriptionItemKeys.その他) Then
                                    ' The three free-text entries follow the checked drawings, in
                                    ' the order その他, その他2, その他3. Each is trimmed and written only
                                    ' when text remains.
                                    area = descriptionItems.Item(DescriptionItemKeys.その他).ToString.Trim
                                    If area.Length > 0 Then
                                        exSheet.SetValue(CellKeys.記載図書, j, 0, area)
                                        j = j + 1
                                    End If
                                End If
                                If descriptionItems.ContainsKey(DescriptionItemKeys.その他2) Then
                                    area = descriptionItems.Item(DescriptionItemKeys.その他2).ToString.Trim
                                    If area.Length > 0 Then
                                        exSheet.SetValue(CellKeys.記載図書, j, 0, area)
                                        j = j + 1
                                    End If
                                End If
                                If descriptionItems.ContainsKey(DescriptionItemKeys.その他3) Then
                                    area = descriptionItems.Item(DescriptionItemKeys.その他3).ToString.Trim
                                    If area.Length > 0 Then
                                        exSheet.SetValue(CellKeys.記載図書, j, 0, area)
                                        j = j + 1
                                    End If
                                End If
                                descriptionItems = Nothing
                            End If

                            '
                            ' グループ番号
                            '
                            exSheet.SetValue(CellKeys.グループ番号, 0, colSt, group.Number.ToString)

                            '
                            ' 部屋の配置等
                            '
                            ' 便所
                            level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の配置等)
                            ' Level items are marked for one value only (here 3), and boolean
                            ' items are marked when True. An unmatched item is written as an empty
                            ' string, not skipped.
                            exSheet.SetValue(CellKeys.部屋の配置等_便所, 0, colSt, If(level = 3, "■", ""))

                            '
                            ' 段差のない構造
                            '
                            ' 日常生活空間内
                            level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内)
                            ' This one is marked when the value is 0, unlike the other level
                            ' items.
                            exSheet.SetValue(CellKeys.段差_日常生活空間内_段差のない構造, 0, colSt, If(level = 0, "■", ""))
                            ' 日常生活空間内2
                            level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内2)
                            exSheet.SetValue(CellKeys.段差_適用除外の段差有り, 0, colSt, If(level = 2, "■", ""))

                            ' 日常生活空間外
                            bln = doc.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間外)
                            exSheet.SetValue(CellKeys.段差_日常生活空間外, 0, colSt, If(bln, "■", ""))

                            '
                            ' 階段無し
                            '
                            bln = doc.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_階段無し)
                            exSheet.SetValue(CellKeys.階段_階段無し, 0, colSt, If(bln, "■", ""))

                            ' When 階段無し is True, the 勾配等 and 蹴込み cells of this group are not
                            ' written. Otherwise each of those items marks its plain cell at 1 and
                            ' its ホームエレベーター cell at 3, and marks neither for any other value.
                            If bln = False Then
                                '
                                ' 勾配等 / ホームエレベーター
                                '
                                level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_勾配等)
                                exSheet.SetValue(CellKeys.階段_勾配等, 0, colSt, If(level = 1, "■", ""))
                                exSheet.SetValue(CellKeys.階段_勾配等_ホームエレベーター, 0, colSt, If(level = 3, "■", ""))

                                '
                                ' 蹴込み / ホームエレベーター
                                '
                                level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み)
                                exSheet.SetValue(CellKeys.階段_蹴込み, 0, colSt, If(level = 1, "■", ""))
                                exSheet.SetValue(CellKeys.階段_蹴込み_ホームエレベーター, 0, colSt, If(level = 3, "■", ""))
                            End If

                            '
                            ' 階段の幅員等
                            '
                            bln = doc.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_階段の幅員等)
                            exSheet.SetValue(CellKeys.階段_階段の幅員等, 0, colSt, If(bln, "■", ""))

                            '
                            ' 手摺
                            '
                            ' 手摺の設置
                            level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.手摺_手摺の設置)
                            ' Marked only at 2.
                            exSheet.SetValue(CellKeys.手摺_手摺の設置, 0, colSt, If(level = 2, "■", ""))

                            ' 転落防止手摺の設置
                            bln = doc.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.手摺_転落防止手摺の設置)
                            exSheet.SetValue(CellKeys.手摺_転落防止手摺の設置, 0, colSt, If(bln, "■", ""))

                            ' バルコニー
                            bln = doc.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.手摺_バルコニー)
                            exSheet.SetValue(CellKeys.手摺_バルコニー, 0, colSt, If(bln, "■", ""))

                            ' 通路の幅員
                            ' 通路の幅員
                            level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_通路の幅員)
                            ' Marked only when the value is 2.
                            exSheet.SetValue(CellKeys.通路の幅員_通路の幅員, 0, colSt, If(level = 2, "■", ""))
                            ' 出入口の幅員 / 玄関
                            ' 上
                            level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員)
                            ' The three doorway cells read three separate keys, each with its own
                            ' match value: 出入口の幅員 marks 玄関 at 4, 出入口の幅員2 marks 浴室 at 6, and
                            ' 出入口の幅員3 marks その他 at 8. Each cell is set or emptied on its own.
                            exSheet.SetValue(CellKeys.通路の幅員_出入口の幅員_玄関, 0, colSt, If(level = 4, "■", ""))
                            ' 下 / 浴室
                            level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員2)
                            exSheet.SetValue(CellKeys.通路の幅員_出入口の幅員_浴室, 0, colSt, If(level = 6, "■", ""))
                            ' / その他
                            level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員3)
                            exSheet.SetValue(CellKeys.通路の幅員_出入口の幅員_その他, 0, colSt, If(level = 8, "■", ""))


                            ' 部屋の寸法
                            ' 浴室
                            level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_浴室)
                            ' Room size items read separate keys: 浴室 and 特定寝室面積 are marked at 2,
                            ' 便所 at 3, and the 腰掛け式便器 key at 4.
                            exSheet.SetValue(CellKeys.部屋の寸法_浴室, 0, colSt, If(level = 2, "■", ""))
                            ' 便所
                            level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_便所)
                            exSheet.SetValue(CellKeys.部屋の寸法_便所, 0, colSt, If(level = 3, "■", ""))
                            ' 　　便所 / 腰掛け式便器
                            level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_便所_腰掛け式便器)
                            exSheet.SetValue(CellKeys.部屋の寸法_便所_腰掛け式便器, 0, colSt, If(level = 4, "■", ""))
                            ' 特定寝室面積
                            level = doc.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_特定寝室面積)
                            exSheet.SetValue(CellKeys.部屋の寸法_特定寝室面積, 0, colSt, If(level = 2, "■", ""))

                            ' Runs only after the group is written. On a page the groups sit at
                            ' offsets 0, 4, 8, 12 and 16.
                            i += 1
                            colSt = colSt + 4
                        End If
                    End If

                Next


            Finally
                ' 印刷モード終了
                _document.UnitOldPersonExclusive.PrintingFlg = False
            End Try

            'データの設定が終わったら、何らかの形でVirtualExcelSheetオブジェクトに返して下さい。

            Return True

        End Function

        'この部分は、本帳票処理の方針によっては書く必要があります。
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            'ひな形のシートを使用して帳票データの作成を行う場合や、
            '帳票クラス独自の調整のためにWorkSheetを直接調整しなければならない場合、
            'この部分に記述をします。

            MyBase.SetPaperSize(workSheet, BookBase.PaperSizeName)
        End Sub

    End Class
End Namespace
