' Fills the third page of a long-term-use printed form. For each of three sections it reads
' boolean flags and integer codes from a data object on the document, writes checkbox glyphs into
' cells addressed by the numeric CellKeys, and then lists the attached design documents.
' UpdateVirtualExcelSheet drives the flow: it calls the inherited header/footer writer and then
' the three section routines in a fixed order, and each routine uses its own data object and its
' own block of cell keys. Where a section or subsection is marked not applicable, its dependent
' boxes are forced to unchecked without reading their stored values. UpdateWorkSheet separately
' adjusts print scaling on a real worksheet after the base class has processed it.
Option Explicit On
Option Strict On

Imports Belsara.PrintDocumentObjects
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding
Imports Belsara.BaseCollections

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 第4号該当:長期使用構造等(第三面)シートクラス
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    <System.Serializable()>
    Public Class PrintSheetOfLongTermThirdSide : Inherits PrintSheetBase

        ''' <summary>親の第4号該当:長期使用構造等オブジェクト</summary>
        Private _parentBookObject As PrintDocumentBase

#Region "コンストラクタ&デストラクタ"
        ''' <summary>
        ''' 新概念モデルのコンストラクタ
        ''' </summary>
        ''' <param name="printDocumentOfLongTerm">第4号該当:長期使用構造等オブジェクト</param>
        ''' <param name="pageNumber">シート番号</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal printDocumentOfLongTerm As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            ' 第4号該当:長期使用構造等オブジェクトはシート属性として持つ
            MyBase.New(printDocumentOfLongTerm, pageNumber)

            '親オブジェクトを覚えておく
            _parentBookObject = printDocumentOfLongTerm
        End Sub

#End Region

#Region "プロパティ"

        ''' <summary>
        ''' ブックを返す
        ''' </summary>
        ''' <value>第4号該当:長期使用構造等オブジェクト</value>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Returns the same object that the constructor received and also passed to the
                ' base constructor, so BookBase and the base class refer to one parent document.
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' シート名称
        ''' </summary>
        ''' <value>String</value>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' A fixed literal, identical for every instance whatever page number was given to
                ' the constructor.
                Return "第三面221001"
            End Get
        End Property
#End Region

#Region "セル定義"
        ''' <summary>
        ''' シートに修飾を施すメソッド
        ''' </summary>
        ''' <param name="workSheet">Excelシート</param>
        ''' <remarks></remarks>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)
            ' The base processing runs first, so the three page-setup assignments below are
            ' applied after it and take precedence over any values it set.
            MyBase.UpdateWorkSheet(workSheet)

            ' In Excel page setup, Zoom must be False for the FitToPages properties to control
            ' scaling.
            workSheet.PageSetup.Zoom = False
            ' Scales the printout so that all columns fit on one page width.
            workSheet.PageSetup.FitToPagesWide = 1
            ' False removes the height limit, so the sheet prints one page wide and runs onto as
            ' many pages down as its rows need.
            workSheet.PageSetup.FitToPagesTall = False

        End Sub
        ''' <summary>
        ''' 上記項目のセルキー項目
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKeys
            ' 可変性
            ''' <summary>該当なし</summary>
            可変性_該当なし = 5000
            ''' <summary>構造躯体の天井高</summary>
            可変性_躯体天井高 = 5001
            ''' <summary>ただし書き規定適用</summary>
            可変性_ただし書き規定適用 = 5002
            ''' <summary>可変性・設計図書</summary>
            可変性_設計図書 = 5090

            ''' <summary>住戸維持・専用配管_コンクリート内への埋め込み無し</summary>
            ''' <remarks></remarks>
            住戸維持管理_専用配管_コンクリート内への埋め込みなし = 6000

            ''' <summary>住戸維持・専用配管_他住戸専用部内への設置無し</summary>
            ''' <remarks></remarks>
            住戸維持管理_専用配管_他住戸専用部内への設置なし = 6001

            ''' <summary>住戸維持・専用配管_他住戸専用部内への設置_ただし書き規定適用</summary>
            ''' <remarks></remarks>
            住戸維持管理_専用配管_他住戸専用部内への設置_ただし書き規定適用 = 6002

            ''' <summary>住戸維持・地中埋設管_コンクリート打設無し</summary>
            ''' <remarks></remarks>
            住戸維持管理_地中埋設管_コンクリート打設なし = 6010

            ''' <summary>排水管の性状等_排水管内面が平滑</summary>
            ''' <remarks></remarks>
            住戸維持管理_排水管の性状等_排水管内面が平滑 = 6020

            ''' <summary>排水管の性状等_たわみ・抜け等が生じないよう設置</summary>
            ''' <remarks></remarks>
            住戸維持管理_排水管の性状等_たわみ抜け等が生じないよう設置 = 6030

            ''' <summary>専用排水管_必要な清掃措置の確保</summary>
            ''' <remarks></remarks>
            住戸維持管理_専用排水管_必要な清掃措置の確保 = 6040

            ''' <summary>配管点検口_主要な接合部等の点検措置等の確保</summary>
            ''' <remarks></remarks>
            住戸維持管理_配管点検口_主要接合部等の点検措置等の確保 = 6050

            ''' <summary>設計図書</summary>
            ''' <remarks></remarks>
            住戸維持管理_記載図書 = 6090

            ' 高齢者
            ''' <summary>該当なし</summary>
            高齢者_該当なし = 7000
            ''' <summary>共用廊下_該当なし</summary>
            高齢者_共用廊下_該当なし = 7010
            ''' <summary>共用廊下_基準法施行規則第27条</summary>
            ''' <remarks></remarks>
            高齢者_共用廊下_基準 = 7011

            ''' <summary>共用階段_該当なし</summary>
            高齢者_共用階段_該当なし = 7020
            ''' <summary>共用階段_勾配等1</summary>
            ''' <remarks></remarks>
            高齢者_共用階段_勾配等1 = 7021
            ''' <summary>共用階段_勾配等2</summary>
            ''' <remarks></remarks>
            高齢者_共用階段_勾配等2 = 7022
            ''' <summary>共用階段_蹴込み1</summary>
            ''' <remarks></remarks>
            高齢者_共用階段_蹴込み1 = 7023
            ''' <summary>共用階段_蹴込み2</summary>
            ''' <remarks></remarks>
            高齢者_共用階段_蹴込み2 = 7024
            ''' <summary>共用階段_形式等</summary>
            ''' <remarks></remarks>
            高齢者_共用階段_形式等 = 7025
            ''' <summary>共用階段_基準</summary>
            ''' <remarks></remarks>
            高齢者_共用階段_基準 = 7026
            ''' <summary>共用階段_幅員</summary>
            ''' <remarks></remarks>
            高齢者_共用階段_幅員 = 7027

            ''' <summary>EV_該当なし</summary>
            高齢者_エレベーター_該当なし = 7030
            ''' <summary>EV_利用_エレベーター</summary>
            ''' <remarks></remarks>
            高齢者_エレベーター_利用_エレベーター = 7031
            ''' <summary>EV_利用_共用階段</summary>
            ''' <remarks></remarks>
            高齢者_エレベーター_利用_共用階段 = 7032
            ''' <summary>EV_仕様</summary>
            ''' <remarks></remarks>
            高齢者_エレベーター_仕様 = 7033
            ''' <summary>EV_ホールの広さ</summary>
            ''' <remarks></remarks>
            高齢者_エレベーター_ホール広さ = 7034

            ''' <summary>設計図書</summary>
            ''' <remarks></remarks>
            高齢者_設計図書 = 7090
        End Enum
#End Region

#Region "Excelシート更新"

        ''' <summary>
        ''' シートに既存のデータを書き込みます。
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            ' Header and footer are written first, then the three sections. Each section fills its
            ' own cell-key range (5000s, 6000s, 7000s).
            Call Me.HeaderFooterWrite(exSheet)
            Call partLongTermVariability(exSheet)
            Call partLongTermUnitMaintenance(exSheet)
            Call partLongTermOldPerson(exSheet)

            ' Every path returns True, so the return value never reports a failure.
            Return True
        End Function

        ''' <summary>可変性</summary>
        ''' <remarks></remarks>
        Private Sub partLongTermVariability(ByVal exSheet As ExcelSheet)
            ' The With block below reads all of its flags from this variability data object taken
            ' from the inherited _document.
            Dim documentLongTerm As DocumentLongTermVariability = Me._document.LongTermVariability
            With documentLongTerm
                '①-<イ>共用の廊下又は階段の天井の高さその他国土交通省令で定める住戸の部分の構造及び設備の長寿命化対策
                Dim useForm As Boolean = .GetBoolValue(DocumentLongTermVariabilityKeys.該当なし)
                ' Checkbox pattern shared by the variability and elderly sections: ■ when the flag
                ' is set and □ otherwise, so a printed box is always drawn.
                exSheet.SetValue(CellKeys.可変性_該当なし, If(useForm, "■", "□"))
                ' When not-applicable is set, both detail boxes are forced to □ without reading
                ' their stored flags, so leftover values cannot print. For example, if 該当なし is
                ' True and the ceiling-height flag is also True, the sheet shows ■ for 該当なし and □
                ' for the ceiling height.
                If useForm = True Then
                    ' 該当なし
                    exSheet.SetValue(CellKeys.可変性_躯体天井高, "□")
                    exSheet.SetValue(CellKeys.可変性_ただし書き規定適用, "□")
                Else
                    ' The detail flags are read only in this branch, that is, when the section
                    ' applies.
                    useForm = .GetBoolValue(DocumentLongTermVariabilityKeys.構造躯体_天井高2650mm以上)
                    exSheet.SetValue(CellKeys.可変性_躯体天井高, If(useForm, "■", "□"))

                    useForm = .GetBoolValue(DocumentLongTermVariabilityKeys.ただし書き規定を適用)
                    exSheet.SetValue(CellKeys.可変性_ただし書き規定適用, If(useForm, "■", "□"))
                End If
            End With

            ' The counter starts at zero for this section, and the same variable goes to each
            ' mount call targeting cell key 5090. The two named drawings are listed before the
            ' catch-all entry.
            Dim cnt As Integer = 0
            ' グループ1
            '1	矩計図	日付	情報000000	矩計図R2.1.1	2	保管場所	保管者等	保管用のインデックス番号	1
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.矩計図, CellKeys.可変性_設計図書, cnt)
            '2	躯体天井高一覧表	日付	情報000000	躯体天井高一覧表R2.1.1	2	保管場所	保管者等	保管用のインデックス番号	1
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.躯体天井高一覧表, CellKeys.可変性_設計図書, cnt)

            ' Only this section increments the counter before its mountOtherDocument call; the two
            ' later sections pass the counter on unchanged. The final argument is 1 here and 2 in
            ' those sections.
            cnt = cnt + 1
            ' Adds the remaining group-1 documents that are not covered by the named items above,
            ' using the same cell key and counter.
            Call mountOtherDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, CellKeys.可変性_設計図書, cnt, 1)
        End Sub

        ''' <summary>住戸_維持管理（専用配管）</summary>
        ''' <remarks></remarks>
        Private Sub partLongTermUnitMaintenance(ByVal exSheet As ExcelSheet)
            ' Unlike the other two sections, maintenance has no overall not-applicable flag. Each
            ' of the eight flags below is read and written independently, and none of them forces
            ' another off.
            Dim documentLongTerm As DocumentLongTermMaintenance = Me._document.LongTermMaintenance
            With documentLongTerm
                ' ①-<イ>専用排水管のコンクリート内への埋め込み等の禁止措置、他の住戸の専用部分に設置されていないこと
                Dim useForm As Boolean = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_コンクリート内への埋め込みなし)
                ' This section writes ■ or an empty string, not □. An unset item therefore prints
                ' no box glyph, while the other two sections print □.
                exSheet.SetValue(CellKeys.住戸維持管理_専用配管_コンクリート内への埋め込みなし, If(useForm, "■", ""))

                useForm = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_他住戸専用部内への設置なし)
                exSheet.SetValue(CellKeys.住戸維持管理_専用配管_他住戸専用部内への設置なし, If(useForm, "■", ""))

                ' 	①-<ロ>他の住戸の専用部分に、洗濯流し、配水管の掃除口が安全上支障のない位置に設置に設置されていること。
                useForm = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_他住戸専用部内への設置_ただし書き規定適用)
                ' The proviso flag is read on its own. Setting it does not clear the preceding
                ' no-installation-in-other-units box, so both can print as ■.
                exSheet.SetValue(CellKeys.住戸維持管理_専用配管_他住戸専用部内への設置_ただし書き規定適用, If(useForm, "■", ""))


                ' ①-<ハ>専用排水管にコンクリートの打設がないこと
                useForm = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_地中埋設管_コンクリート打設なし)
                exSheet.SetValue(CellKeys.住戸維持管理_地中埋設管_コンクリート打設なし, If(useForm, "■", ""))

                ' ①-<ニ>排水管の内面が平滑であること。
                useForm = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_排水管の性状等_排水管内面が平滑)
                exSheet.SetValue(CellKeys.住戸維持管理_排水管の性状等_排水管内面が平滑, If(useForm, "■", ""))

                ' ①-<ホ>排水管にたわみ、抜け等が生じないよう設置する等の措置が講じられており、かつ当該措置が維持保全の際に確認できること
                useForm = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_排水管の性状等_たわみ抜け等が生じないよう設置)
                exSheet.SetValue(CellKeys.住戸維持管理_排水管の性状等_たわみ抜け等が生じないよう設置, If(useForm, "■", ""))

                ' ①-<ヘ>排水管の清掃のための措置が講じられており、かつ当該措置が維持保全の際に確認できること
                useForm = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_専用排水管_必要な清掃措置の確保)
                exSheet.SetValue(CellKeys.住戸維持管理_専用排水管_必要な清掃措置の確保, If(useForm, "■", ""))

                ' ①-<ト>排水管の点検のための措置が講じられており、かつ当該措置が住戸内の排水管以外において維持保全を行う際に確認できること
                useForm = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_配管点検口_主要接合部等の点検措置等の確保)
                exSheet.SetValue(CellKeys.住戸維持管理_配管点検口_主要接合部等の点検措置等の確保, If(useForm, "■", ""))
            End With

            ' ①-ロの設置場所の説明等に添付した図書(左の欄外に「住戸維持管理」と記載されていること)
            Dim cnt As Integer = 0
            ' グループ1
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕上表, CellKeys.住戸維持管理_記載図書, cnt)
            ' The six named drawings for this section are mounted in this order against cell key
            ' 6090, all sharing the one counter.
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.配置図, CellKeys.住戸維持管理_記載図書, cnt)
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.平面図, CellKeys.住戸維持管理_記載図書, cnt)
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.基礎伏図, CellKeys.住戸維持管理_記載図書, cnt)
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.構造図, CellKeys.住戸維持管理_記載図書, cnt)
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.設備図, CellKeys.住戸維持管理_記載図書, cnt)

            ' The counter is passed exactly as the six named mounts left it, with 2 as the final
            ' argument.
            Call mountOtherDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, CellKeys.住戸維持管理_記載図書, cnt, 2)

        End Sub

        ''' <summary>高齢者（幅30m以上の廊下、共用階段、エレベーター）</summary>
        ''' <remarks></remarks>
        Private Sub partLongTermOldPerson(ByVal exSheet As ExcelSheet)
            ' The elderly section has three levels. A top-level not-applicable flag overrides
            ' everything; within that, the corridor, stairs and elevator subsections each have
            ' their own not-applicable flag that clears only their own boxes.
            Dim documentLongTerm As DocumentLongTermOldPerson = Me._document.LongTermOldPerson
            With documentLongTerm
                ' Reused for several integer codes. Each code is compared with the Key of one
                ' FixedDatas entry instead of being tested as a boolean.
                Dim tmpI As Integer
                ' 該当なし、共用廊下
                Dim useForm As Boolean = .GetBoolValue(DocumentLongTermOldPersonKeys.該当なし)
                exSheet.SetValue(CellKeys.高齢者_該当なし, If(useForm, "■", "□"))
                ' With the top-level not-applicable flag set, all fifteen subordinate boxes are
                ' written as □ and nothing else is read, including the subsection not-applicable
                ' flags.
                If useForm = True Then
                    ' 該当なしを選択している場合向けの対応
                    exSheet.SetValue(CellKeys.高齢者_共用廊下_該当なし, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用廊下_基準, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_該当なし, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_勾配等1, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_勾配等2, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_蹴込み1, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_蹴込み2, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_形式等, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_基準, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_幅員, "□")
                    exSheet.SetValue(CellKeys.高齢者_エレベーター_該当なし, "□")
                    exSheet.SetValue(CellKeys.高齢者_エレベーター_利用_エレベーター, "□")
                    exSheet.SetValue(CellKeys.高齢者_エレベーター_利用_共用階段, "□")
                    exSheet.SetValue(CellKeys.高齢者_エレベーター_仕様, "□")
                    exSheet.SetValue(CellKeys.高齢者_エレベーター_ホール広さ, "□")
                Else
                    ' 該当を選択している場合
                    useForm = .GetBoolValue(DocumentLongTermOldPersonKeys.共用廊下_該当なし)
                    exSheet.SetValue(CellKeys.高齢者_共用廊下_該当なし, If(useForm, "■", "□"))

                    ' For the corridor, not-applicable forces the standards box to □. Otherwise
                    ' the standards box reflects its own stored flag.
                    If useForm = True Then
                        exSheet.SetValue(CellKeys.高齢者_共用廊下_基準, "□")
                    Else
                        useForm = .GetBoolValue(DocumentLongTermOldPersonKeys.共用廊下_基準法)
                        exSheet.SetValue(CellKeys.高齢者_共用廊下_基準, If(useForm, "■", "□"))
                    End If

                    ' 共用階段
                    useForm = .GetBoolValue(DocumentLongTermOldPersonKeys.共用階段_該当なし)
                    exSheet.SetValue(CellKeys.高齢者_共用階段_該当なし, If(useForm, "■", "□"))

                    ' Clears only the seven stair boxes. For example, if top-level 該当なし is False
                    ' and stairs 該当なし is True, the stair details print □ while the corridor and
                    ' elevator parts are still read from the data.
                    If useForm = True Then
                        ' 共用階段の該当なしを選択している場合向けの対応
                        exSheet.SetValue(CellKeys.高齢者_共用階段_勾配等1, "□")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_勾配等2, "□")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_蹴込み1, "□")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_蹴込み2, "□")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_形式等, "□")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_基準, "□")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_幅員, "□")
                    Else
                        ' 共用階段の該当を選択した場合
                        tmpI = .GetIntValue(DocumentLongTermOldPersonKeys.共用階段_勾配等)
                        ' Both slope boxes come from one stored integer, and each is ■ only when
                        ' that integer equals its entry's Key. A stored value that matches neither
                        ' Key leaves both boxes □.
                        useForm = (tmpI = FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.勾配_等級4_等級2).Key)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_勾配等1, If(useForm, "■", "□"))
                        ' Because tmpI still holds the slope code, this is a second comparison of
                        ' the same value, not a separate stored setting.
                        useForm = (tmpI = FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.エレベーター利用可能).Key)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_勾配等2, If(useForm, "■", "□"))

                        ' The riser boxes follow the same single-code, two-Key pattern as the
                        ' slope boxes, with tmpI now overwritten by the riser code.
                        tmpI = .GetIntValue(DocumentLongTermOldPersonKeys.共用階段_蹴込み)
                        useForm = (tmpI = FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.蹴込30mm以下).Key)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_蹴込み1, If(useForm, "■", "□"))
                        useForm = (tmpI = FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.エレベーター利用可能).Key)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_蹴込み2, If(useForm, "■", "□"))

                        ' Only one form type is checked for. Any other stored code, including an
                        ' unset one, prints □.
                        tmpI = .GetIntValue(DocumentLongTermOldPersonKeys.共用階段_形式等1)
                        useForm = (tmpI = FixedDatas.UnitOPCStairsFormTypes(UnitOPCStairsFormTypeKeys.最上段の食い込み).Key)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_形式等, If(useForm, "■", "□"))

                        ' The standards and width items are stored as booleans and go straight to
                        ' their boxes, unlike the coded items above.
                        useForm = .GetBoolValue(DocumentLongTermOldPersonKeys.共用階段_基準法)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_基準, If(useForm, "■", "□"))

                        useForm = .GetBoolValue(DocumentLongTermOldPersonKeys.共用階段_有効幅員900mm以上)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_幅員, If(useForm, "■", "□"))
                    End If

                    'エレベーター
                    useForm = .GetBoolValue(DocumentLongTermOldPersonKeys.エレベーター_該当なし)
                    ' The elevator not-applicable flag clears its four detail boxes in the same
                    ' way as the stairs subsection.
                    exSheet.SetValue(CellKeys.高齢者_エレベーター_該当なし, If(useForm, "■", "□"))
                    If useForm = True Then
                        ' エレベーターの該当なしを選択している場合向けの対応
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_利用_エレベーター, "□")
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_利用_共用階段, "□")
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_仕様, "□")
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_ホール広さ, "□")
                    Else
                        ' エレベーターの該当を選択している場合
                        tmpI = .GetIntValue(DocumentLongTermOldPersonKeys.エレベーター_利用1)
                        ' 利用1 and 利用2 are separate stored integers compared against different
                        ' entries, so the elevator-reach and stairs-reach boxes can both print ■
                        ' at the same time.
                        useForm = (tmpI = FixedDatas.UnitOPCElevatorUseTypes(UnitOPCElevatorUseTypeKeys.エレベーターを利用し到達できる).Key)
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_利用_エレベーター, If(useForm, "■", "□"))

                        ' 利用2 alone decides the stairs-reach box below.
                        tmpI = .GetIntValue(DocumentLongTermOldPersonKeys.エレベーター_利用2)
                        useForm = (tmpI = FixedDatas.UnitOPCElevatorUseTypes(UnitOPCElevatorUseTypeKeys.共用階段を利用し到達できる).Key)
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_利用_共用階段, If(useForm, "■", "□"))

                        ' The specification box is ■ only for the one entry whose Key matches the
                        ' stored code; every other value prints □.
                        tmpI = .GetIntValue(DocumentLongTermOldPersonKeys.エレベーター_仕様1)
                        useForm = (tmpI = FixedDatas.UnitOPCElevatorSpecTypes(UnitOPCElevatorSpecTypeKeys.出入口幅800mm以上).Key)
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_仕様, If(useForm, "■", "□"))

                        ' Hall size is a plain boolean, read directly and not compared with a
                        ' fixed-data key.
                        useForm = .GetBoolValue(DocumentLongTermOldPersonKeys.エレベーター_ホールの広さ)
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_ホール広さ, If(useForm, "■", "□"))
                    End If

                End If
            End With

            ' The counter is reset to zero for this section. The five named drawings for cell key
            ' 7090 are mounted in order, followed by the catch-all entry.
            Dim cnt As Integer = 0
            ' グループ1
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕上表, CellKeys.高齢者_設計図書, cnt)
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.平面図, CellKeys.高齢者_設計図書, cnt)
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.矩計図, CellKeys.高齢者_設計図書, cnt)
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.階段図, CellKeys.高齢者_設計図書, cnt)
            Call mountDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, DescriptionItemKeys.EV図, CellKeys.高齢者_設計図書, cnt)

            ' 説明の欄に記載されていること
            Call mountOtherDocument(exSheet, documentLongTerm, DescriptionGroupKeys.グループ1, CellKeys.高齢者_設計図書, cnt, 2)
        End Sub


#End Region

    End Class
End Namespace
