' Fills the printed sheets of a building-evaluation application: the first face in its two-name,
' change-design and change-design two-name forms, plus two attachment sheets. The attachments list
' delivery numbers per unit and hold long change outlines. Each class derives from PrintSheetBase
' and casts the parent book once in its constructor. BookBase returns that parent, and SheetName
' returns a fixed title. UpdateVirtualExcelSheet always writes the header and footer first, then
' writes values read from _document into a Belsara.VirtualExcel.ExcelSheet by cell key. The
' first-face sheets write "別紙参照" where the content does not fit, and the two attachment sheets add
' pages to hold that content.
Option Explicit On
Option Strict On

Imports ZALLALOR

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' First face, two-name layout, of a new application. It prints the organization, the
    ''' application date, the applicant and the representative. On the second applicant and
    ''' representative lines it prints the qualification and name of the first role whose flag is
    ''' set.
    ''' </summary>
    <Serializable()> Public Class PrintSheetOfApplication1New2name
        Inherits PrintSheetBase

        ''' <summary>
        ''' Set once in the constructor from the cast parent book; BookBase returns it unchanged.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Values are the cell keys passed to exSheet.SetValue. 申請者２ and 代表者２ take the values right
        ''' after 申請者 and 代表者, which are 1021 and 1031. The role step computes them by adding an
        ''' offset, so their place in the enum matters.
        ''' </summary>
        Private Enum CellKeys
            '提出先評価機関名称
            提出先評価機関 = 100

            '申請日(年)
            申請日_年 = 1000
            '申請日(月)
            申請日_月 = 1001
            '申請日(日)
            申請日_日 = 1002

            '申請者会社名(1)
            申請者 = 1020
            '申請者会社名(2)
            申請者２
            '代表者氏名(1)
            代表者 = 1030
            '代表者氏名(2)
            代表者２
        End Enum

        ''' <summary>
        ''' Both the base and the field receive the argument cast to PrintDocumentOfApplication.
        ''' Passing any other PrintDocumentBase makes CType throw InvalidCastException.
        ''' </summary>
        Public Sub New(printDocumentOfApplication As Belsara.PrintDocumentObjects.PrintDocumentBase, pageNumber As PageNumber)
            MyBase.New(CType(printDocumentOfApplication, PrintDocumentOfApplication), pageNumber)
            _parentBookObject = CType(printDocumentOfApplication, PrintDocumentOfApplication)
        End Sub

        Public Overrides ReadOnly Property BookBase As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName As String
            Get
                Return "第一面(2名)"
            End Get
        End Property

        ''' <summary>
        ''' Writes the header and footer first, then fills the fixed cells, then the role lines. It
        ''' returns True whenever it reaches the end.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            'ヘッダー、フッターの出力
            HeaderFooterWrite(exSheet)

            Dim writePosHumanList As Boolean() = Nothing
            Dim positionIndexList As Integer() = Nothing
            Dim index As Integer = 0
            Dim nowPosCount As Integer = 0

            ' Number of role slots to fill. With 1, only the first flagged role is printed even
            ' when several flags are set.
            Dim positionCount As Integer = 1
            Dim applyDate As String


            '提出先評価機関名称
            exSheet.SetValue(CellKeys.提出先評価機関, _document.Root.AppConfig.EvaluationOrganizationName + "　殿")
            Dim applySummary As DocumentObjects.DocumentApplicationSummary = _document.ApplicationSummary


            ' The date is turned into text and checked with IsDate. An unset or unparsable date
            ' therefore leaves the three date cells untouched instead of making CDate throw.
            applyDate = _document.Properties.ApplyDate.ToString
            If IsDate(applyDate) Then
                exSheet.SetValue(CellKeys.申請日_年, CDate(applyDate).Year.ToString)
                exSheet.SetValue(CellKeys.申請日_月, CDate(applyDate).Month)
                exSheet.SetValue(CellKeys.申請日_日, CDate(applyDate).Day)
            End If
            exSheet.SetValue(CellKeys.申請者, applySummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者会社名))

            exSheet.SetValue(CellKeys.代表者, applySummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者氏名))


            positionCount = 1
            ' Five flags, indexes 0 to 4, one per role. The two slots start at -1, meaning no role
            ' found. Only slot 0 is reached while positionCount is 1.
            writePosHumanList = New Boolean(4) {}
            positionIndexList = New Integer(1) {-1, -1}

            nowPosCount = 0

            For index = 0 To 4
                Dim key As DocumentObjects.DocumentApplicationSummaryKeys
                ' The five role flags are consecutive enum values starting at 責任者_建築士フラグ役1, so
                ' index 0 to 4 selects roles 1 to 5.
                key = CType(DocumentObjects.DocumentApplicationSummaryKeys.責任者_建築士フラグ役1 + index, DocumentObjects.DocumentApplicationSummaryKeys)
                writePosHumanList(index) = _document.ApplicationSummary.GetBoolValue(key)
                If writePosHumanList(index) Then
                    positionIndexList(nowPosCount) = index
                    nowPosCount += 1
                    ' Jumping to aa ends the scan once positionCount flagged roles are found. For
                    ' example, flags false, false, true, true, false put 2 in slot 0 and stop at
                    ' index 2.
                    If nowPosCount >= positionCount Then
                        GoTo aa
                    End If
                End If
            Next
aa:
            For index = 0 To positionCount - 1
                ' A slot still at -1 means no flag was set, and the second applicant and
                ' representative lines are left unwritten.
                If positionIndexList(index) <> -1 Then
                    ' The summary keys for each role lie 10 apart. For a found index of 2, the
                    ' qualification key is 責任者_建築士資格役1 + 20 and the name key is 責任者_建築士氏名役1 + 20.
                    Dim key As DocumentObjects.DocumentApplicationSummaryKeys = CType(DocumentObjects.DocumentApplicationSummaryKeys.責任者_建築士資格役1 + positionIndexList(index) * 10, DocumentObjects.DocumentApplicationSummaryKeys)
                    Dim key2 As DocumentObjects.DocumentApplicationSummaryKeys = CType(DocumentObjects.DocumentApplicationSummaryKeys.責任者_建築士氏名役1 + positionIndexList(index) * 10, DocumentObjects.DocumentApplicationSummaryKeys)


                    ' The qualification goes to the cell after 申請者 and the name to the cell after
                    ' 代表者, shifted by the slot number (0 here).
                    Dim cellKey As CellKeys = CType(CInt(CellKeys.申請者２) + index, CellKeys)
                    Dim cellKey2 As CellKeys = CType(CInt(CellKeys.代表者２) + index, CellKeys)
                    exSheet.SetValue(cellKey, applySummary.GetValue(key))
                    exSheet.SetValue(cellKey2, applySummary.GetValue(key2))

                End If
            Next

            Return True
        End Function
    End Class

    ''' <summary>
    ''' First face of a change-design application. Besides the applicant block it prints the
    ''' delivery number, the delivery date, the issuer and up to four change-outline lines. It
    ''' refers to the attachment when the content is too large.
    ''' </summary>
    <Serializable()> Public Class PrintSheetOfApplication1Update
        Inherits PrintSheetBase

        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' 変更の概要2 to 変更の概要4 are never addressed by name. The outline is written as row offsets
        ''' below 変更の概要1.
        ''' </summary>
        Private Enum CellKeys
            '提出先評価機関名称
            提出先評価機関 = 100

            '申請日(年)
            申請日_年 = 1000
            '申請日(月)
            申請日_月 = 1001
            '申請日(日)
            申請日_日 = 1002

            '申請者会社名
            申請者 = 1020
            '代表者氏名
            代表者 = 1030

            '交付番号
            交付番号 = 1040

            '交付年月日（年）
            交付年 = 1050
            '交付年月日（月）
            交付月 = 1051
            '交付年月日（日）
            交付日 = 1052

            '交付者
            交付者 = 1060
            '交付者代表
            交付者代表 = 1061

            '変更の概要
            変更の概要1 = 1070
            変更の概要2 = 1071
            変更の概要3 = 1072
            変更の概要4 = 1073

        End Enum

        ''' <summary>
        ''' Casts the parent to PrintDocumentOfApplicationUpdate, so only an update document can
        ''' build this sheet.
        ''' </summary>
        Public Sub New(printDocumentOfApplication As Belsara.PrintDocumentObjects.PrintDocumentBase, pageNumber As PageNumber)
            MyBase.New(CType(printDocumentOfApplication, PrintDocumentOfApplicationUpdate), pageNumber)
            _parentBookObject = CType(printDocumentOfApplication, PrintDocumentOfApplicationUpdate)
        End Sub

        Public Overrides ReadOnly Property BookBase As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName As String
            Get
                Return "第一面(変更設計)"
            End Get
        End Property

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            'ヘッダー、フッターの出力
            HeaderFooterWrite(exSheet)

            Dim applyDate As String
            '提出先評価機関名称
            exSheet.SetValue(CellKeys.提出先評価機関, _document.Root.AppConfig.EvaluationOrganizationName + "　殿")
            Dim applySummary As DocumentObjects.DocumentApplicationSummary = _document.ApplicationSummary


            applyDate = _document.Properties.ApplyDate.ToString
            If IsDate(applyDate) Then
                exSheet.SetValue(CellKeys.申請日_年, CDate(applyDate).Year.ToString)
                exSheet.SetValue(CellKeys.申請日_月, CDate(applyDate).Month.ToString)
                exSheet.SetValue(CellKeys.申請日_日, CDate(applyDate).Day.ToString)
            End If

            exSheet.SetValue(CellKeys.申請者, applySummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者会社名))

            exSheet.SetValue(CellKeys.代表者, applySummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者氏名))


            '交付番号_全住戸
            Dim buf3 As String = ""

            '交付番号_上位桁
            Dim buf_DN_Up As String = ""

            '交付番号_最短戸番号低位桁
            Dim buf_DN_Low_Start As String = ""

            '交付番号_最大戸番号低位桁
            Dim buf_DN_Low_End As String = ""


            '交付番号( 交付番号区分値と交付対象住戸範囲区分値 で分岐 )
            Dim deliverNumberKubun As String = _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付番号区分)
            ' 交付番号区分 holds text that is compared with the ModifyRoomRangeKeys member names. A
            ' value matching neither 全住戸 nor 一部住戸 leaves the delivery-number cell unwritten.
            If deliverNumberKubun = DocumentObjects.ModifyRoomRangeKeys.全住戸.ToString Then
                '交付番号_上位桁
                buf_DN_Up = _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付番号上)

                '交付番号_最短戸番号低位桁
                buf_DN_Low_Start = _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付番号下開始)

                '交付番号_最大戸番号低位桁
                buf_DN_Low_End = _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付番号下終了)

                '交付番号_住戸組み合わせ
                buf3 = buf_DN_Up & buf_DN_Low_Start & "～" & buf_DN_Up & buf_DN_Low_End
                ' All three parts are trimmed and tested, and when every part is blank the cell
                ' gets an empty string instead of a lone "～". For example, "A-", "101" and "305"
                ' give "A-101～A-305".
                If buf_DN_Up.Trim = "" And
                   buf_DN_Low_Start.Trim = "" And
                   buf_DN_Low_End.Trim = "" Then
                    buf3 = ""
                End If

                exSheet.SetValue(CellKeys.交付番号, buf3)
            ElseIf deliverNumberKubun = DocumentObjects.ModifyRoomRangeKeys.一部住戸.ToString Then

                Dim buf2 As String = ""
                Dim Kanabuf2 As String = ""
                ' A range class of 1, or more than five modified rooms, sends the reader to the
                ' attachment instead of listing numbers.
                If _document.ApplicationChangeOutline.GetIntValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.住戸範囲区分) = 1 Then
                    buf2 = "別紙参照"

                ElseIf _document.ModifyRooms.Quantity > 5 Then
                    buf2 = "別紙参照"
                Else
                    Dim List As New Dictionary(Of String, String)

                    ' While buf2 is still empty, each room is treated as the first and supplies
                    ' its full delivery number. Later rooms add only their low part, skipping
                    ' blank and already listed ones. For example, low parts 101 (full X-101), 102
                    ' and 101 give "X-101, 102".
                    For Each maneModifyRoom As DocumentObjects.ModifyRoom In _document.ModifyRooms
                        If buf2.Length = 0 Then
                            '　（中項目の住戸番号 - 交付番号 - （続く）の '交付番号' 部分）
                            buf2 = maneModifyRoom.DeliveryNumber

                            'リストに、’住戸番号低位桁' をキーに、 '交付番号'を登録
                            List(maneModifyRoom.DeliveryNumber_Low) = maneModifyRoom.DeliveryNumber
                        Else
                            Kanabuf2 = maneModifyRoom.DeliveryNumber_Low.Trim()
                            '　処理済の '住戸番号（下）' と異なるとき
                            If (Kanabuf2.Length <> 0) AndAlso (Not List.ContainsKey(maneModifyRoom.DeliveryNumber_Low)) Then
                                buf2 = buf2 & ", " & maneModifyRoom.DeliveryNumber_Low
                                List.Add(maneModifyRoom.DeliveryNumber_Low, maneModifyRoom.DeliveryNumber_Low)
                            End If
                        End If
                    Next

                    List.Clear()
                End If


                exSheet.SetValue(CellKeys.交付番号, buf2)
            End If

            ' Handled like the application date: the three delivery-date cells are written only
            ' when the stored text parses as a date.
            Dim deliveryYMD As String = _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付年月日)

            If IsDate(deliveryYMD) Then
                exSheet.SetValue(CellKeys.交付年, CDate(deliveryYMD).Year.ToString)
                exSheet.SetValue(CellKeys.交付月, CDate(deliveryYMD).Month.ToString)
                exSheet.SetValue(CellKeys.交付日, CDate(deliveryYMD).Day.ToString)
            End If

            exSheet.SetValue(CellKeys.交付者, _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付者))
            exSheet.SetValue(CellKeys.交付者代表, _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付者代表))

            With _document.ApplicationChangeOutline
                ' A change-outline class of 1 prints the four stored lines. Any other value puts
                ' "別紙参照" on the first line, and class 2 is printed by
                ' PrintSheetOfApplication1UpdateExtend.
                If .GetIntValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.変更概要区分) = 1 Then
                    '変更の概要1～4
                    For index As Integer = 0 To 3
                        ' Outline keys 変更の概要1 to 変更の概要4 are consecutive. Each line lands at row
                        ' offset index, column 0, of the 変更の概要1 cell.
                        Dim stringVal As String = .GetValue(CType(DocumentObjects.DocumentApplicationChangeOutlineKeys.変更の概要1 + index, DocumentObjects.DocumentApplicationChangeOutlineKeys))
                        exSheet.SetValue(CellKeys.変更の概要1, index, 0, stringVal)
                    Next
                Else
                    '変更の概要1
                    exSheet.SetValue(CellKeys.変更の概要1, "別紙参照")
                End If
            End With

            Return True
        End Function
    End Class

    ''' <summary>
    ''' Change-design first face in the two-name layout. It combines the change fields of
    ''' PrintSheetOfApplication1Update with the role lookup of PrintSheetOfApplication1New2name,
    ''' which fills the second applicant and representative lines.
    ''' </summary>
    <Serializable()> Public Class PrintSheetOfApplication1Update2name
        Inherits PrintSheetBase
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Enum members without a value continue from the one before them. 申請者２ is 1021, 交付月 and
        ''' 交付日 are 1051 and 1052, and 変更の概要2 to 変更の概要4 are 1071 to 1073.
        ''' </summary>
        Private Enum CellKeys

            提出先評価機関 = 100
            申請日_年 = 1000
            申請日_月 = 1001
            申請日_日 = 1002
            申請者 = 1020
            申請者２
            代表者 = 1030
            代表者２
            '交付番号とは→ " 計画変更を申請する」に○がつかれている場合のみ
            交付番号 = 1040

            '交付番号とは→ " 計画変更を申請する」に○がつかれている場合のみ
            交付年 = 1050
            交付月
            交付日

            '交付番号とは→ " 計画変更を申請する」に○がつかれている場合のみ
            交付者 = 1060
            交付者代表

            '交付番号とは→ " 計画変更を申請する」に○がつかれている場合のみ
            変更の概要1 = 1070
            変更の概要2
            変更の概要3
            変更の概要4
        End Enum

        ''' <summary>
        ''' Casts the parent to PrintDocumentOfApplicationUpdate for both the base and the field.
        ''' </summary>
        Public Sub New(printDocumentOfApplication As Belsara.PrintDocumentObjects.PrintDocumentBase, pageNumber As PageNumber)
            MyBase.New(CType(printDocumentOfApplication, PrintDocumentOfApplicationUpdate), pageNumber)
            _parentBookObject = CType(printDocumentOfApplication, PrintDocumentOfApplicationUpdate)
        End Sub

        Public Overrides ReadOnly Property BookBase As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName As String
            Get
                Return "第一面(変更設計2名)"
            End Get
        End Property

        ''' <summary>
        ''' Order of writing: header and footer, organization, application date, applicant, delivery
        ''' number, delivery date, issuer, outline, and finally the role lines.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            'ヘッダー、フッターの出力
            HeaderFooterWrite(exSheet)

            Dim writePosHumanList As Boolean() = Nothing
            Dim positionIndexList As Integer() = Nothing
            Dim index As Integer = 0
            Dim nowPosCount As Integer = 0

            Dim positionCount As Integer = 1
            Dim applyDate As String


            '提出先評価機関名称
            exSheet.SetValue(CellKeys.提出先評価機関, _document.Root.AppConfig.EvaluationOrganizationName + "　殿")
            Dim applySummary As DocumentObjects.DocumentApplicationSummary = _document.ApplicationSummary

            applyDate = _document.Properties.ApplyDate.ToString

            If IsDate(applyDate) Then
                exSheet.SetValue(CellKeys.申請日_年, CDate(applyDate).Year.ToString)
                exSheet.SetValue(CellKeys.申請日_月, CDate(applyDate).Month.ToString)
                exSheet.SetValue(CellKeys.申請日_日, CDate(applyDate).Day.ToString)
            End If

            '申請者・代表者
            exSheet.SetValue(CellKeys.申請者, applySummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者会社名))
            exSheet.SetValue(CellKeys.代表者, applySummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者氏名))

            '交付番号とは→ " 計画変更を申請する」に○がつかれている場合のみ
            Dim deliveryYMD As String = ""

            '交付番号_全住戸
            Dim buf3 As String = ""

            '交付番号_上位桁
            Dim buf_DN_Up As String = ""

            '交付番号_最短戸番号低位桁
            Dim buf_DN_Low_Start As String = ""

            '交付番号_最大戸番号低位桁
            Dim buf_DN_Low_End As String = ""


            '交付番号( 交付番号区分値と交付対象住戸範囲区分値 で分岐 )
            Dim deliverNumberKubun As String = _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付番号区分)
            ' Same branching as PrintSheetOfApplication1Update: a full range prints upper part
            ' plus start and end, a partial range lists numbers or refers to the attachment, and
            ' any other class writes nothing.
            If deliverNumberKubun = DocumentObjects.ModifyRoomRangeKeys.全住戸.ToString Then
                '交付番号_上位桁
                buf_DN_Up = _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付番号上)

                '交付番号_最短戸番号低位桁
                buf_DN_Low_Start = _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付番号下開始)

                '交付番号_最大戸番号低位桁
                buf_DN_Low_End = _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付番号下終了)

                '交付番号_住戸組み合わせ
                buf3 = buf_DN_Up & buf_DN_Low_Start & "～" & buf_DN_Up & buf_DN_Low_End
                If buf_DN_Up.Trim = "" And
                   buf_DN_Low_Start.Trim = "" And
                   buf_DN_Low_End.Trim = "" Then
                    buf3 = ""
                End If

                exSheet.SetValue(CellKeys.交付番号, buf3)

            ElseIf deliverNumberKubun = DocumentObjects.ModifyRoomRangeKeys.一部住戸.ToString Then
                Dim buf2 As String = ""

                ' A range class of 1, or more than five modified rooms, gives "別紙参照" instead of a
                ' list.
                If _document.ApplicationChangeOutline.GetIntValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.住戸範囲区分) = 1 Then
                    buf2 = "別紙参照"
                ElseIf _document.ModifyRooms.Quantity > 5 Then
                    buf2 = "別紙参照"
                Else
                    Dim List As New Dictionary(Of String, String)

                    For Each maneModifyRoom As DocumentObjects.ModifyRoom In _document.ModifyRooms
                        If buf2.Length = 0 Then
                            '　（中項目の住戸番号 - 交付番号 - （続く）の '交付番号' 部分）
                            buf2 = maneModifyRoom.DeliveryNumber

                            'リストに、’住戸番号低位桁' をキーに、 '交付番号'を登録
                            List(maneModifyRoom.DeliveryNumber_Low) = maneModifyRoom.DeliveryNumber
                        Else
                            Dim buf3_InLoop As String = ""
                            buf3_InLoop = maneModifyRoom.DeliveryNumber_Low.Trim()
                            '　処理済の '住戸番号（下）' と異なるとき
                            If (buf3_InLoop.Length <> 0) AndAlso (Not List.ContainsKey(maneModifyRoom.DeliveryNumber_Low)) Then
                                buf2 = buf2 & ", " & maneModifyRoom.DeliveryNumber_Low
                                List.Add(maneModifyRoom.DeliveryNumber_Low, maneModifyRoom.DeliveryNumber_Low)
                            End If
                        End If
                    Next

                    List.Clear()
                End If

                exSheet.SetValue(CellKeys.交付番号, buf2)
            End If

            '交付年月日
            deliveryYMD = _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付年月日)
            If IsDate(deliveryYMD) Then
                exSheet.SetValue(CellKeys.交付年, CDate(deliveryYMD).Year.ToString)
                exSheet.SetValue(CellKeys.交付月, CDate(deliveryYMD).Month.ToString)
                exSheet.SetValue(CellKeys.交付日, CDate(deliveryYMD).Day.ToString)
            End If

            '交付者
            exSheet.SetValue(CellKeys.交付者, _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付者))
            exSheet.SetValue(CellKeys.交付者代表, _document.ApplicationChangeOutline.GetValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.交付者代表))

            '*計画変更を申請する　「通常の場合・・・＝３」が〇のとき
            With _document.ApplicationChangeOutline
                If .GetIntValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.変更概要区分) = 1 Then
                    '変更の概要1～4
                    For index = 0 To 3
                        Dim stringVal As String = .GetValue(CType(DocumentObjects.DocumentApplicationChangeOutlineKeys.変更の概要1 + index, DocumentObjects.DocumentApplicationChangeOutlineKeys))
                        exSheet.SetValue(CellKeys.変更の概要1, index, 0, stringVal)
                    Next
                Else

                    '変更の概要1
                    exSheet.SetValue(CellKeys.変更の概要1, "別紙参照")
                End If
            End With

            ' Role scan as in the new-application two-name sheet. The first flagged role's
            ' qualification and name keys, 10 apart per role, fill the 申請者２ and 代表者２ cells.
            positionCount = 1
            writePosHumanList = New Boolean(4) {}
            positionIndexList = New Integer(1) {-1, -1}

            nowPosCount = 0

            For index = 0 To 4
                Dim key As DocumentObjects.DocumentApplicationSummaryKeys
                key = CType(DocumentObjects.DocumentApplicationSummaryKeys.責任者_建築士フラグ役1 + index, DocumentObjects.DocumentApplicationSummaryKeys)
                writePosHumanList(index) = _document.ApplicationSummary.GetBoolValue(key)
                If writePosHumanList(index) Then
                    positionIndexList(nowPosCount) = index
                    nowPosCount += 1
                    If nowPosCount >= positionCount Then
                        GoTo aa
                    End If
                End If
            Next
aa:
            For index = 0 To positionCount - 1
                If positionIndexList(index) <> -1 Then
                    Dim key As DocumentObjects.DocumentApplicationSummaryKeys = CType(DocumentObjects.DocumentApplicationSummaryKeys.責任者_建築士資格役1 + positionIndexList(index) * 10, DocumentObjects.DocumentApplicationSummaryKeys)
                    Dim key2 As DocumentObjects.DocumentApplicationSummaryKeys = CType(DocumentObjects.DocumentApplicationSummaryKeys.責任者_建築士氏名役1 + positionIndexList(index) * 10, DocumentObjects.DocumentApplicationSummaryKeys)


                    Dim cellKey As CellKeys = CType(CInt(CellKeys.申請者２) + index, CellKeys)
                    Dim cellKey2 As CellKeys = CType(CInt(CellKeys.代表者２) + index, CellKeys)
                    exSheet.SetValue(cellKey, applySummary.GetValue(key))
                    exSheet.SetValue(cellKey2, applySummary.GetValue(key2))

                End If
            Next


            Return True
        End Function
    End Class

    ''' <summary>
    ''' Attachment listing, for each valid unit, its unit number and delivery number. The list grows
    ''' over as many pages as the number of modified rooms requires, with a thick bottom border
    ''' closing each full page.
    ''' </summary>
    <Serializable()> Public Class PrintSheetOfApplication1UpdateDeliveryNumber
        Inherits PrintSheetBase

        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Lines per page used to compute how many numbered lines are written. It is independent of
        ''' the template's own page height.
        ''' </summary>
        Private Const MaxRows As Integer = 40

        Private Enum CellKeys
            No = 1
            住戸番号 = 2
            交付番号 = 3
            ''' <summary>シート最終行</summary>
            tailOfPage = 999
        End Enum

        ''' <summary>
        ''' One output line: the unit number of a valid room and the delivery number of the modified
        ''' room matched to it.
        ''' </summary>
        Private Class RoomInfo
            Public RoomNumber As String = ""
            Public DeliveryNumber As String = ""

            Public Sub New(ByVal roomNumberValue As String, ByVal deliveryNumberValue As String)
                Me.RoomNumber = roomNumberValue
                Me.DeliveryNumber = deliveryNumberValue
            End Sub
        End Class

        Public Sub New(printDocumentOfApplication As Belsara.PrintDocumentObjects.PrintDocumentBase, pageNumber As PageNumber)
            MyBase.New(CType(printDocumentOfApplication, PrintDocumentOfApplicationUpdate), pageNumber)
            _parentBookObject = CType(printDocumentOfApplication, PrintDocumentOfApplicationUpdate)
        End Sub

        Public Overrides ReadOnly Property BookBase As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName As String
            Get
                Return "設計評価書交付番号（別紙）"
            End Get
        End Property

        ''' <summary>
        ''' First gathers one RoomInfo per matched unit, then writes numbered lines page by page,
        ''' growing each page from a single template row. It finally sets the print area over every
        ''' written line.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            'ヘッダー、フッターの出力
            HeaderFooterWrite(exSheet)

            Dim pageTotal As Integer
            Dim pageLines As Integer
            Dim pageCnt As Integer = 0
            Dim rowCnt As Integer
            Dim column As Integer
            Dim excelRow As Integer


            Dim rows As New List(Of RoomInfo)

            ' Line order follows the order in which ToValidUnitsEx returns the rooms.
            Dim rooms = _document.BackupDiagramRoot.Rooms.ToValidUnitsEx

            For Each room In rooms
                ' この部屋の交付日を検索
                For Each mRoom As DocumentObjects.ModifyRoom In _document.ModifyRooms

                    Dim prevRoom As DiagramRoom
                    ' Only modified rooms with these five statuses can match. Rooms with other
                    ' statuses are skipped.
                    Select Case mRoom.Status
                        Case DocumentObjects.ModifyRoomStatusKeys.結合による削除, DocumentObjects.ModifyRoomStatusKeys.削除,
 DocumentObjects.ModifyRoomStatusKeys.通常, DocumentObjects.ModifyRoomStatusKeys.住戸番号変更, DocumentObjects.ModifyRoomStatusKeys.分割による削除

                            ' The unit number is compared against the room before the change, or
                            ' against the current room when there is no previous one.
                            prevRoom = mRoom.PreviousRoom
                            If prevRoom Is Nothing Then
                                prevRoom = mRoom.CurrentRoom
                            End If

                            If prevRoom IsNot Nothing AndAlso prevRoom.UnitNumber = room.UnitNumber Then
                                rows.Add(New RoomInfo(room.UnitNumber, mRoom.DeliveryNumber))
                                ' Jumping to aa moves on to the next room, so only the first
                                ' matching modified room adds a line. A room with no match adds
                                ' none.
                                GoTo aa
                            End If
                    End Select
                Next
aa:
            Next


            ' 総ページ数を求める
            pageTotal = 1 + (_document.ModifyRooms.Quantity - 1) \ MaxRows
            rowCnt = 0
            pageCnt = 0
            ' Sheet row of the first data line in the template. Rows above it form the header
            ' repeated on each page.
            excelRow = exSheet.GetRow(CellKeys.住戸番号)

            ' Template lines per page, from the first data row through the row marked tailOfPage
            ' inclusive.
            pageLines = exSheet.GetRow(CellKeys.tailOfPage) - excelRow + 1

            ' Writes pageTotal × MaxRows numbered lines. Lines past the end of rows keep only
            ' their number.
            For cnt = 0 To pageTotal * MaxRows - 1
                Dim row As RoomInfo = If(cnt <= rows.Count - 1, rows(cnt), Nothing)
                ' pageCnt counts every line written, so a new page starts after each pageLines
                ' lines.
                If pageCnt Mod pageLines = 0 Then
                    ' 新ページ
                    If cnt > 0 Then
                        ' 最初以外の新ページ生成
                        exSheet.AddPage()
                        ' On a page after the first, AddPage copies the template. All but the
                        ' first data row are then deleted, and the page is grown one line at a
                        ' time like the first page.
                        Dim rowOrign As Integer = exSheet.GetRowOfActivePage(CellKeys.No)
                        exSheet.DeleteRow(rowOrign + 1, CInt(pageLines - 1))
                    End If
                    ' 行位置をリセット
                    rowCnt = 0
                End If

                ' The first line of a page reuses the template row. Each later line inserts a row,
                ' then removes the copied row that slid below it, keeping the page at one row per
                ' written line.
                If rowCnt > 0 Then
                    ' 先頭はテンプレートの最初の行を使用
                    ' それ以外は行をコピー
                    exSheet.InsertRow(excelRow + rowCnt + exSheet.ActivePageOffsetRow, 1)
                    ' テンプレートの行をページ数分複製してしまい、この行はダブって行が増えており不要なので削除
                    exSheet.DeleteRow(excelRow + rowCnt + exSheet.ActivePageOffsetRow + 1, 1)
                End If
                ' Numbering runs on across pages. For example, with 40 lines per page, the first
                ' line of page 2 shows 41.
                exSheet.SetValue(CellKeys.No, rowCnt, 0, (cnt + 1).ToString)
                ' Both columns of the unit-number cell are blanked first, so lines without data
                ' stay empty.
                For column = 0 To 1
                    exSheet.SetValue(CellKeys.住戸番号, rowCnt, column, "")
                Next
                If row IsNot Nothing Then
                    exSheet.SetValue(CellKeys.住戸番号, rowCnt, 0, row.RoomNumber)
                    exSheet.SetValue(CellKeys.交付番号, rowCnt, 0, row.DeliveryNumber)
                End If

                rowCnt += 1
                pageCnt += 1
                ' When a page is full, its last line gets a medium bottom border over columns A to
                ' C. Column 1 gets repeated horizontal placement and columns 2 and 3 the default.
                If rowCnt = pageLines Then
                    ' そのページの最終行を確定
                    Dim row1 As Integer = exSheet.GetRowOfActivePage(CellKeys.No) + rowCnt - 1
                    exSheet.XlBook.Cell("A" & row1.ToString & ":C" & row1.ToString).Attr.LineBottom = ExcelCreator.xlLineStyle.xlMedium

                    For col = 1 To 3
                        exSheet.Cell(row1, col).Attr.LineBottom = ExcelCreator.xlLineStyle.xlMedium
                        If col = 1 Then
                            exSheet.Cell(row1, col).Attr.PosHorz = ExcelCreator.xlPosHorz.xlPosHorzRepeat
                        Else
                            exSheet.Cell(row1, col).Attr.PosHorz = ExcelCreator.xlPosHorz.xlPosHorzDefault
                        End If
                    Next
                End If
            Next

            ' Height is one header block per page plus every line written. For example, a first
            ' data row of 5, 2 pages and 80 lines give 2 × 4 + 80 = 88 rows, over columns 1 to 3.
            exSheet.SetPrintArea(1, 1, exSheet.PageCount * (excelRow - 1) + pageCnt, 3)

            Return True
        End Function
    End Class

    ''' <summary>
    ''' Attachment holding up to 200 stored change-outline lines. Over-wide lines are split, and the
    ''' result is laid out 50 lines per page, with a page counter in the title when there is more
    ''' than one page.
    ''' </summary>
    <Serializable()> Public Class PrintSheetOfApplication1UpdateExtend
        Inherits PrintSheetBase

        Private _parentBookObject As PrintDocumentBase

        Private Enum CellKeys
            ''' <summary>タイトル</summary>
            タイトル = 500
            ''' <summary>本文先頭行</summary>
            開始 = 1000
            ''' <summary>本文最終行</summary>
            終了 = 1999
        End Enum


        Public Sub New(printDocumentOfApplication As Belsara.PrintDocumentObjects.PrintDocumentBase, pageNumber As PageNumber)
            MyBase.New(CType(printDocumentOfApplication, PrintDocumentOfApplicationUpdate), pageNumber)
            _parentBookObject = CType(printDocumentOfApplication, PrintDocumentOfApplicationUpdate)
        End Sub

        Public Overrides ReadOnly Property BookBase As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName As String
            Get
                Return "変更の概要別紙"
            End Get
        End Property

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            ' A page holds 50 lines, and a line holds at most 114 bytes when encoded as Shift_JIS.
            Const MaxRows As Integer = 50
            Const MaxColumns As Integer = 114

            'ヘッダー、フッターの出力
            HeaderFooterWrite(exSheet)

            Dim pageCount As Integer
            Dim index As Integer
            Dim positionCount As Integer = 1

            With _document.ApplicationChangeOutline
                ' Only class 2 is printed here. For any other class the sheet gets just its header
                ' and footer.
                If .GetIntValue(DocumentObjects.DocumentApplicationChangeOutlineKeys.変更概要区分) = 2 Then
                    '変更の概要1～200
                    Dim stringList As New List(Of String)
                    Dim realByteCount As Integer
                    Dim byteCount As Integer = MaxColumns

                    ' The 200 outline keys are consecutive starting at 変更の概要1. Blank or all-space
                    ' entries are dropped, so later lines move up.
                    For i As Integer = 0 To 199
                        Dim stringVal As String = .GetValue(CType(DocumentObjects.DocumentApplicationChangeOutlineKeys.変更の概要1 + i, DocumentObjects.DocumentApplicationChangeOutlineKeys))
                        If stringVal.Trim <> "" Then
                            '文字列のバイト数を取得する
                            realByteCount = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stringVal)

                            If realByteCount <= byteCount Then
                                stringList.Add(stringVal)
                            Else
                                Dim length As Integer
                                Dim result As String
                                Dim tmp As String

                                length = stringVal.Length
                                ' Shortens the prefix one character at a time until it fits. For
                                ' example, 60 full-width characters (120 bytes) become a
                                ' 57-character first line (114 bytes) and a 3-character second
                                ' line.
                                While System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stringVal.Substring(0, length)) > byteCount
                                    length -= 1
                                End While

                                result = stringVal.Substring(0, length)
                                stringList.Add(result)

                                ' The rest is added whole as the next line; its width is not
                                ' measured again.
                                tmp = stringVal.Substring(length)
                                stringList.Add(tmp)
                            End If
                        End If
                    Next

                    '総ページ数を求める
                    positionCount = stringList.Count \ MaxRows
                    If stringList.Count Mod MaxRows > 0 Then positionCount += 1

                    pageCount = 1
                    index = 0

                    '変更の概要を書き込む
                    For n As Integer = 0 To positionCount - 1
                        ' The first page is the template itself, and each later page is added
                        ' before its lines are written.
                        If n > 0 Then
                            exSheet.AddPage()
                        End If

                        exSheet.SetValue(CellKeys.タイトル, "別　　紙　　" & If(positionCount > 1, (n + 1).ToString & "/" & positionCount.ToString, ""))

                        ' Each page writes all 50 rows at offsets 0 to 49 under the 開始 cell. Rows
                        ' after the last stored line are written as empty strings.
                        For i As Integer = (n * MaxRows) To (n * MaxRows) + MaxRows - 1
                            Dim stringVal As String = ""
                            If index < stringList.Count Then
                                stringVal = stringList(index)
                                index += 1
                            End If

                            exSheet.SetValue(CellKeys.開始, i - (n * MaxRows), 0, stringVal)
                        Next
                    Next
                End If
            End With

            Return True
        End Function
    End Class


End Namespace
