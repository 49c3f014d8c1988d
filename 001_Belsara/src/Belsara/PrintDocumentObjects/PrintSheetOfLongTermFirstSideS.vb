' Fills the long-term first-side S sheet: checkbox marks and text go into a virtual Excel sheet,
' and page layout is set on the real worksheet. UpdateVirtualExcelSheet is the entry point. It
' writes the shared header and footer, then checks the building's construction type. For steel it
' calls the header, deterioration and earthquake writers in that order; for any other type it
' calls only the deterioration writer. Each writer reads boolean or integer values from one
' document section and writes "■" for true or "□" for false through SetValue, addressing cells by
' the private CellKeys enum converted with CInt.
Option Strict On
Option Explicit On

Imports Belsara.Utilitys
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' 第一面 Ｓ造印刷シートオブジェクト
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfLongTermFirstSideS

        Inherits PrintSheetBase

        '特定の様式を所有する下位オブジェクトが親となる正確な親オブジェクト
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="printDocumentOfLongTerm"></param>
        ''' <param name="pageNumber"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal printDocumentOfLongTerm As PrintDocumentBase, ByVal pageNumber As PageNumber)

            ' The base class receives the same document, and the reference is also kept in
            ' _parentBookObject so BookBase and SheetName work with exactly the PrintDocumentBase
            ' passed in.
            MyBase.new(printDocumentOfLongTerm, pageNumber)
            _parentBookObject = printDocumentOfLongTerm

        End Sub

        ''' <summary>
        ''' オリジナルの親ブックオブジェクトにアクセスをする
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property BookBase() As Belsara.PrintDocumentObjects.PrintDocumentBase
            Get
                ' Returns the object handed to the constructor, with no lookup or conversion.
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' シート名を取得する
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' Any construction type other than the steel key, whatever its value, selects the
                ' second name. UpdateVirtualExcelSheet makes the same test to choose which parts
                ' to write, but goes through _document there instead of
                ' _parentBookObject.Document.
                If _parentBookObject.Document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.鉄骨 Then
                    Return "第一面S造221001"
                Else
                    Return "第一面S造SUB221001"
                End If
            End Get
        End Property

        ''' <summary>
        ''' Adjusts print layout on the real worksheet once the base class has done its own update.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)

            ' Because the base call comes first, the page-setup values below replace any the base
            ' may have set for the same properties.
            MyBase.UpdateWorkSheet(workSheet)

            '拡大縮小設定自体を解除
            workSheet.PageSetup.Zoom = False

            'シートの幅を1ページにする（高さは無制限）
            workSheet.PageSetup.FitToPagesWide = 1
            ' In Excel, FitToPagesWide and FitToPagesTall only take effect once Zoom is False.
            ' FitToPagesTall = False leaves the page count downward unlimited, so a long sheet
            ' prints one page across and as many pages down as it needs.
            workSheet.PageSetup.FitToPagesTall = False

        End Sub

        ''' <summary>
        ''' シートの更新を行う
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            '共通のヘッダーフッダー書込み
            HeaderFooterWrite(exSheet)


            '各項目の書込み
            If _document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.鉄骨 Then
                ''<鉄骨>
                Me.partLongTermHeader(exSheet)
                ' Steel buildings get all three parts. The header writer runs only in this branch,
                ' so for non-steel buildings this method never writes cells 3100 to 3103.
                Me.partLongTermDeterioration(exSheet)
                ' The earthquake part is written only for steel; for non-steel buildings this
                ' method leaves cells 4000 to 4590 untouched.
                Me.partLongTermEarthquake(exSheet)
            Else
                ''<鉄骨以外>
                Me.partLongTermDeterioration(exSheet)
            End If

            ' No branch returns False; an exception thrown by any writer propagates to the caller
            ' instead.
            Return True

        End Function

        ''' <summary>
        ''' <鉄骨>のヘッダー部分のデータの書き込み処理
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Private Sub partLongTermHeader(ByVal exSheet As ExcelSheet)

            'ヘッダー
            exSheet.SetValue(CInt(CellKeys.建築物の名称), _document.Properties.SubjectName)
            ' The location is the four 地名 values joined in order with no separator, e.g. parts
            ' "A", "B", "C" and "1-2" give "ABC1-2".
            Dim adr As String = ""
            adr += _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            adr += _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            adr += _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            adr += _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)
            exSheet.SetValue(CInt(CellKeys.建築物の所在地1), adr)
            ' The second location line is always written as an empty string, so the whole address
            ' sits in the first cell.
            exSheet.SetValue(CInt(CellKeys.建築物の所在地2), "")
            ' The designer's name comes from ApplicationSummary, not from ApplicationBuilding like
            ' the address.
            exSheet.SetValue(CInt(CellKeys.設計者等の氏名), _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.設計者氏名))
        End Sub

        ''' <summary>
        ''' 劣化に関する部分を書き込む
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Private Sub partLongTermDeterioration(ByVal exSheet As ExcelSheet)

            ' nLoop is shared by every document-list call at the end of this method.
            Dim nLoop As Integer
            Dim isChk As Boolean = False
            ' The same deterioration section feeds the checkbox block and the document list below.
            Dim deterioration As DocumentLongTermDeterioration = _document.LongTermDeterioration

            With deterioration

                'S造_認定書等活用
                isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_活用)
                ' Every checkbox here follows one pattern: the stored boolean picks "■" when true
                ' and "□" when false. IIf evaluates both branches and returns an Object.
                exSheet.SetValue(CInt(CellKeys.劣化_S造_認定書等), IIf(isChk, "■", "□"))

                '<構造躯体>
                '一般部
                isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_一般部_鋼材の厚さに応じた防錆措置)
                exSheet.SetValue(CInt(CellKeys.劣化_S造_構造躯体_一般部_鋼材の厚さに応じた防錆措置), IIf(isChk, "■", "□"))

                '柱脚部
                isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_柱脚部_鋼材の厚さに応じた防錆措置)
                exSheet.SetValue(CInt(CellKeys.劣化_S造_構造躯体_柱脚部_鋼材の厚さに応じた防錆措置), IIf(isChk, "■", "□"))

                '土その他に接する部分
                isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_その他_鋼材の厚さに応じた防錆措置)
                exSheet.SetValue(CInt(CellKeys.劣化_S造_構造躯体_その他_鋼材の厚さに応じた防錆措置), IIf(isChk, "■", "□"))

                '<床下防湿措置のうち防湿方法>
                Dim isChk2 As Boolean = False

                'コンクリート
                isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_コンクリート)
                ' isChk2 collects an OR over the three moisture-proof methods, so the parent box
                ' can be derived once all three have been read.
                isChk2 = isChk2 Or isChk
                exSheet.SetValue(CInt(CellKeys.劣化_S造_床下防湿措置_防湿方法_コンクリート), IIf(isChk, "■", "□"))

                '防湿フィルム
                isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_防湿フィルム)
                isChk2 = isChk2 Or isChk
                exSheet.SetValue(CInt(CellKeys.劣化_S造_床下防湿措置_防湿方法_防湿フィルム), IIf(isChk, "■", "□"))

                '防湿その他
                isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_その他)
                isChk2 = isChk2 Or isChk
                exSheet.SetValue(CInt(CellKeys.劣化_S造_床下防湿措置_防湿方法_その他), IIf(isChk, "■", "□"))

                '床下防湿措置　防湿方法
                isChk = isChk2
                ' No stored value is read for this parent; it is derived from the children. For
                ' example, concrete false, film true and other false give isChk2 true and "■"
                ' here, while all three false give "□". The three children must therefore run
                ' before this line.
                exSheet.SetValue(CInt(CellKeys.劣化_S造_床下防湿措置_防湿方法), IIf(isChk, "■", "□"))

                '<床下換気措置のうち換気措置>
                '換気措置
                isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置)
                exSheet.SetValue(CInt(CellKeys.劣化_S造_床下換気措置_換気措置), IIf(isChk, "■", "□"))
                ' The three child ventilation options are read only when the parent is checked.
                If isChk Then
                    '換気口
                    isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_換気口)
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_床下換気措置_換気措置_換気口), IIf(isChk, "■", "□"))

                    'ねこ土台
                    isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_ねこ土台)
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_床下換気措置_換気措置_ねこ土台), IIf(isChk, "■", "□"))

                    'その他
                    isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_その他)
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_床下換気措置_換気措置_その他), IIf(isChk, "■", "□"))
                Else
                    ' With the parent unchecked, all three children are forced to "□", so a stored
                    ' child value never prints under an empty parent.
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_床下換気措置_換気措置_換気口), "□")
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_床下換気措置_換気措置_ねこ土台), "□")
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_床下換気措置_換気措置_その他), "□")
                End If

                '基礎断熱工法
                isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_基礎断熱工法)
                ' Foundation insulation is written from its own flag, outside the ventilation
                ' branch above.
                exSheet.SetValue(CInt(CellKeys.劣化_S造_床下換気措置_基礎断熱工法), IIf(isChk, "■", "□"))

                '小屋裏換気　小屋裏有り
                isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_小屋裏換気_小屋裏有り)
                ' 小屋裏有り and 小屋裏無し are each written from a separate flag, with no exclusion between
                ' them.
                exSheet.SetValue(CInt(CellKeys.劣化_S造_小屋裏換気_小屋裏有り), IIf(isChk, "■", "□"))

                '小屋裏換気　小屋裏無し
                isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_小屋裏換気_小屋裏無し)
                exSheet.SetValue(CInt(CellKeys.劣化_S造_小屋裏換気_小屋裏無し), IIf(isChk, "■", "□"))

                '点検措置　該当なし
                isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_該当なし)
                exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_該当なし), IIf(isChk, "■", "□"))
                ' When 該当なし is true it overrides every other inspection option: all five boxes are
                ' forced to "□", whatever values are stored.
                If isChk Then
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_床下空間ごとに点検口を設置), "□")
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_小屋裏空間ごとに点検口を設置), "□")
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_床下空間の有効高さ330mm以上), "□")
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_上記寸法に満たない部分の無), "□")
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_上記寸法に満たない部分の有), "□")
                Else
                    '点検措置　床下空間ごとに点検口を設置
                    isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_床下空間ごとに点検口を設置)
                    ' With 該当なし false, the three main inspection flags are read and written one by
                    ' one.
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_床下空間ごとに点検口を設置), IIf(isChk, "■", "□"))
                    '点検措置　小屋裏空間ごとに点検口を設置
                    isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_小屋裏空間ごとに点検口を設置)
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_小屋裏空間ごとに点検口を設置), IIf(isChk, "■", "□"))
                    '点検措置　床下空間の有効高さ330mm以上
                    isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_床下空間の有効高さ330mm以上)
                    exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_床下空間の有効高さ330mm以上), IIf(isChk, "■", "□"))

                    ' isChk still holds the 330mm flag here. Only when it is true are the two
                    ' below-dimension flags read; otherwise both are forced to "□". For example,
                    ' 330mm false prints "□" for both even if their stored values are true.
                    If isChk Then
                        '点検措置　上記寸法に満たない部分の無
                        isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_上記寸法に満たない部分の無)
                        exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_上記寸法に満たない部分の無), IIf(isChk, "■", "□"))
                        '点検措置　上記寸法に満たない部分の有
                        isChk = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_上記寸法に満たない部分の有)
                        exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_上記寸法に満たない部分の有), IIf(isChk, "■", "□"))
                    Else
                        '点検措置　上記寸法に満たない部分の無
                        exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_上記寸法に満たない部分の無), "□")
                        '点検措置　上記寸法に満たない部分の有
                        exSheet.SetValue(CInt(CellKeys.劣化_S造_点検措置_上記寸法に満たない部分の有), "□")
                    End If
                End If

            End With

            '記載図書一覧
            nLoop = 0
            ' The document list starts with nLoop reset to 0. Every call gets group 3, the same
            ' start cell key 3190 and the same nLoop variable, so the order of these calls fixes
            ' the order in which items reach mountDocument. The other-documents call that follows
            ' receives the same nLoop.
            LongTermStatic.mountDocument(exSheet, deterioration, DescriptionGroupKeys.グループ3, DescriptionItemKeys.仕様書, CInt(CellKeys.劣化_S造_記載図書), nLoop)  '仕様書
            LongTermStatic.mountDocument(exSheet, deterioration, DescriptionGroupKeys.グループ3, DescriptionItemKeys.平面図, CInt(CellKeys.劣化_S造_記載図書), nLoop)     '平面図
            LongTermStatic.mountDocument(exSheet, deterioration, DescriptionGroupKeys.グループ3, DescriptionItemKeys.立面図, CInt(CellKeys.劣化_S造_記載図書), nLoop)     '立面図
            LongTermStatic.mountDocument(exSheet, deterioration, DescriptionGroupKeys.グループ3, DescriptionItemKeys.断面図, CInt(CellKeys.劣化_S造_記載図書), nLoop)     '断面図
            LongTermStatic.mountDocument(exSheet, deterioration, DescriptionGroupKeys.グループ3, DescriptionItemKeys.矩計図, CInt(CellKeys.劣化_S造_記載図書), nLoop)     '矩計図
            LongTermStatic.mountDocument(exSheet, deterioration, DescriptionGroupKeys.グループ3, DescriptionItemKeys.伏図等, CInt(CellKeys.劣化_S造_記載図書), nLoop)     '伏図等

            'その他書類
            LongTermStatic.mountOtherDocument(exSheet, deterioration, DescriptionGroupKeys.グループ3, CInt(CellKeys.劣化_S造_記載図書), nLoop, 2)

        End Sub

        ''' <summary>
        ''' 耐震に関する部分を書き込み
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Private Sub partLongTermEarthquake(ByVal exSheet As ExcelSheet)

            Dim nLoop As Integer
            Dim isChk As Boolean = False
            ' The earthquake section feeds both the checkbox block and the document list.
            Dim earthquake As DocumentLongTermEarthquake = _document.LongTermEarthquake

            With earthquake

                ' Both structure flags are read once up front. isOtherType gates the
                ' collapse-prevention block, and isSType gates the seismic-isolation block further
                ' down.
                Dim isSType As Boolean = .GetBoolValue(DocumentLongTermEarthquakeKeys.構造躯体_免震建築物)
                Dim isOtherType As Boolean = .GetBoolValue(DocumentLongTermEarthquakeKeys.構造躯体_その他)
                '-------耐震　倒壊等防止

                '<構造形式>
                If isOtherType = True Then
                    '等級
                    Dim level As Integer = .GetIntValue(DocumentLongTermEarthquakeKeys.その他_耐震倒壊_等級)
                    ' The grade is an integer: 3 checks 等級3, 2 checks 等級2, and any other value,
                    ' such as 0 or 1, leaves both boxes "□".
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_等級3), IIf(level = 3, "■", "□"))
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_等級2), IIf(level = 2, "■", "□"))

                    '<認定書等>
                    isChk = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_認定書等_活用)
                    ' The certification flag and the calculation-method flags below are each
                    ' written straight from their own stored value.
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_認定書等), IIf(isChk, "■", "□"))

                    '<構造計算方法>
                    '限界耐力計算
                    isChk = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_限界耐力計算)
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_限界耐力計算), IIf(isChk, "■", "□"))

                    '保有水平耐力計算
                    isChk = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_保有水平耐力計算_ルート3)
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_保有水平耐力計算), IIf(isChk, "■", "□"))

                    '許容応力度等計算
                    isChk = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_許容応力度等計算_ルート2)
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_許容応力度等計算), IIf(isChk, "■", "□"))

                    '許容応力度計算
                    isChk = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_許容応力度計算_ルート1)
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_許容応力度計算), IIf(isChk, "■", "□"))

                    'その他
                    isChk = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_その他の計算方法)
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_その他), IIf(isChk, "■", "□"))

                    '大臣認定書の活用
                    isChk = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_大臣認定書の活用)
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_大臣認定書の活用), IIf(isChk, "■", "□"))

                    '各階の安全限界変形の基準に適合
                    isChk = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_各階の安全限界変形の基準に適合)
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_各階の安全限界変形の基準に適合), IIf(isChk, "■", "□"))
                Else
                    ' When the structure is not その他, the two grade cells and 認定書等 are blanked with
                    ' "", while every calculation-method cell gets an empty box "□", so the two
                    ' groups print differently.
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_等級3), "")
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_等級2), "")
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_認定書等), "")
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_限界耐力計算), "□")
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_保有水平耐力計算), "□")
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_許容応力度等計算), "□")
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_許容応力度計算), "□")
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_その他), "□")
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_大臣認定書の活用), "□")
                    exSheet.SetValue(CInt(CellKeys.耐震_倒壊等防止_各階の安全限界変形の基準に適合), "□")

                End If

                '-------耐震　その他

                '<免震建築物>
                If isSType AndAlso .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_平成12年建設省告示) Then

                    ' This branch runs only when the 免震 structure flag and the 告示 flag are both
                    ' true. AndAlso skips reading the 告示 flag when isSType is false.
                    exSheet.SetValue(CInt(CellKeys.耐震_その他_免震建築物), "■")

                    ' isChk2 collects an OR over 大臣認定書の活用 and その他 to gate the drawings box below.
                    Dim isChk2 As Boolean = False

                    '大臣認定書の活用
                    isChk = .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_大臣認定書の活用)
                    isChk2 = isChk2 Or isChk
                    exSheet.SetValue(CInt(CellKeys.耐震_その他_免震建築物_大臣認定書の活用), IIf(isChk, "■", "□"))

                    'その他
                    isChk = .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_その他)
                    isChk2 = isChk2 Or isChk
                    exSheet.SetValue(CInt(CellKeys.耐震_その他_免震建築物_その他), IIf(isChk, "■", "□"))

                    '免震層及び免震材料の維持管理に関する図書の作成
                    isChk = isChk2 AndAlso .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_免震層及び免震材料の維持管理に関する図書の作成)
                    ' The drawings box is checked only when at least one of the two options above
                    ' is checked and its own flag is true. For example, false, true, true gives
                    ' "■". When both options are false it gives "□", and AndAlso skips reading the
                    ' flag.
                    exSheet.SetValue(CInt(CellKeys.耐震_その他_免震建築物_図書の作成), IIf(isChk, "■", "□"))

                Else
                    ' Outside the isolation case, all four isolation boxes are forced to "□",
                    ' whatever values are stored.
                    exSheet.SetValue(CInt(CellKeys.耐震_その他_免震建築物), "□")
                    exSheet.SetValue(CInt(CellKeys.耐震_その他_免震建築物_大臣認定書の活用), "□")
                    exSheet.SetValue(CInt(CellKeys.耐震_その他_免震建築物_その他), "□")
                    exSheet.SetValue(CInt(CellKeys.耐震_その他_免震建築物_図書の作成), "□")

                End If

            End With

            '記載図書一覧
            nLoop = 0
            ' The same pattern as the deterioration list applies, but here with group 1 and start
            ' cell key 4590, and with nLoop reset to 0 so this list does not carry on from the
            ' previous one.
            LongTermStatic.mountDocument(exSheet, earthquake, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕様書, CInt(CellKeys.耐震_記載図書), nLoop)             '仕様書
            LongTermStatic.mountDocument(exSheet, earthquake, DescriptionGroupKeys.グループ1, DescriptionItemKeys.構造図, CInt(CellKeys.耐震_記載図書), nLoop)             '構造図
            LongTermStatic.mountDocument(exSheet, earthquake, DescriptionGroupKeys.グループ1, DescriptionItemKeys.計算書, CInt(CellKeys.耐震_記載図書), nLoop)             '計算書
            LongTermStatic.mountDocument(exSheet, earthquake, DescriptionGroupKeys.グループ1, DescriptionItemKeys.認定書_基準法, CInt(CellKeys.耐震_記載図書), nLoop)      '認定書（基準法）

            'その他書類
            LongTermStatic.mountOtherDocument(exSheet, earthquake, DescriptionGroupKeys.グループ1, CInt(CellKeys.耐震_記載図書), nLoop, 2)

        End Sub

        ''' <summary>
        ''' セルキー情報
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKeys As Integer

            '建築物の名称
            建築物の名称 = 3100

            '建築物の所在地1
            建築物の所在地1 = 3101

            '建築物の所在地2
            建築物の所在地2 = 3102

            '設計者等の氏名
            設計者等の氏名 = 3103

            '<劣化>

            '<S造>

            '認定書等
            劣化_S造_認定書等 = 3110

            '<構造躯体（土に接する部分）>
            '「一般部」
            '鋼材の厚さに応じた防錆措置
            劣化_S造_構造躯体_一般部_鋼材の厚さに応じた防錆措置 = 3120
            '「柱脚部」
            '鋼材の厚さに応じた防錆措置
            劣化_S造_構造躯体_柱脚部_鋼材の厚さに応じた防錆措置 = 3121

            '土その他に接する部分
            '鋼材の厚さに応じた防錆措置
            劣化_S造_構造躯体_その他_鋼材の厚さに応じた防錆措置 = 3122

            '床下防湿措置
            ' 防湿方法
            劣化_S造_床下防湿措置_防湿方法 = 3130
            '　コンクリート
            劣化_S造_床下防湿措置_防湿方法_コンクリート = 3131
            '　防湿フィルム
            劣化_S造_床下防湿措置_防湿方法_防湿フィルム = 3132
            '　その他
            劣化_S造_床下防湿措置_防湿方法_その他 = 3133

            '床下換気措置
            ' 換気措置
            劣化_S造_床下換気措置_換気措置 = 3140
            '　換気口
            劣化_S造_床下換気措置_換気措置_換気口 = 3141
            '　ねこ土台
            劣化_S造_床下換気措置_換気措置_ねこ土台 = 3142
            '　その他
            劣化_S造_床下換気措置_換気措置_その他 = 3143

            '　基礎断熱工法
            劣化_S造_床下換気措置_基礎断熱工法 = 3150

            '小屋裏等の換気措置
            '　小屋裏有り
            劣化_S造_小屋裏換気_小屋裏有り = 3160
            '　小屋裏無し
            劣化_S造_小屋裏換気_小屋裏無し = 3161

            '点検措置
            '　該当なし
            劣化_S造_点検措置_該当なし = 3170
            '　床下空間ごとに点検口を設置
            劣化_S造_点検措置_床下空間ごとに点検口を設置 = 3171
            '　小屋裏空間ごとに点検口を設置
            劣化_S造_点検措置_小屋裏空間ごとに点検口を設置 = 3172
            '　床下空間の有効高さ330mm以上
            劣化_S造_点検措置_床下空間の有効高さ330mm以上 = 3173
            '　上記寸法に満たない部分の無
            劣化_S造_点検措置_上記寸法に満たない部分の無 = 3174
            '　上記寸法に満たない部分の有
            劣化_S造_点検措置_上記寸法に満たない部分の有 = 3175
            '<<記載図書>>
            劣化_S造_記載図書 = 3190

            ' * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
            '＜耐震＞

            '<倒壊等防止>

            '等級3
            耐震_倒壊等防止_等級3 = 4000
            '等級2
            耐震_倒壊等防止_等級2 = 4001

            '認定書等
            ''　活用
            耐震_倒壊等防止_認定書等 = 4100

            '<構造計算方法>
            ''限界耐力計算
            耐震_倒壊等防止_限界耐力計算 = 4200

            ''保有水平耐力計算
            ''（ルート3）
            耐震_倒壊等防止_保有水平耐力計算 = 4201

            ''許容応力度等計算
            ''（ルート2）
            耐震_倒壊等防止_許容応力度等計算 = 4203

            ''許容応力度計算
            ''（ルート1）
            耐震_倒壊等防止_許容応力度計算 = 4204


            ''その他
            耐震_倒壊等防止_その他 = 4205

            ''大臣認定書の活用
            耐震_倒壊等防止_大臣認定書の活用 = 4206

            ''各階の安全限界変形の基準に適合
            耐震_倒壊等防止_各階の安全限界変形の基準に適合 = 4210


            '<その他>

            '免震建築物
            耐震_その他_免震建築物 = 4400

            ''大臣認定書の活用
            耐震_その他_免震建築物_大臣認定書の活用 = 4401

            ''その他
            耐震_その他_免震建築物_その他 = 4402

            ''免震層及び免震材料の維持管理に関する図書の作成
            耐震_その他_免震建築物_図書の作成 = 4410

            '<<記載図書>>
            耐震_記載図書 = 4590

        End Enum

    End Class

End Namespace
