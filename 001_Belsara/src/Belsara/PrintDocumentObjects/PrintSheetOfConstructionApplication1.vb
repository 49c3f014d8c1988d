' Builds two versions of the first page of an application print set. Each one writes values from
' the application document into keyed cells of a virtual Excel sheet. Both classes follow the same
' order in UpdateVirtualExcelSheet: header and footer, then the evaluation organization name
' twice, then the main applicant, then one extra applicant when the multi-applicant flag is set.
' That flag is given to the constructor and also picks the sheet name. The Modify class then adds
' the delivery number, its date, the issuer and the change outline, taken from the construction
' and change outline sections of the same document.
Imports Belsara
Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects
Imports Belsara.Utilitys
Imports Belsara.VirtualExcel
Imports System.ComponentModel

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' [要Squal]設計住宅性能評価申請関連資料.第一面
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfConstructionApplication1
        Inherits PrintSheetExportBase

        Private _multiApplicants As Boolean = False
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' The argument is cast to PrintDocumentOfConstructionApplication for both the base call
        ''' and _parentBookObject. Passing any other PrintDocumentBase makes CType throw
        ''' InvalidCastException here, before any sheet is written.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase, ByVal multiApplicants As Boolean, _
                ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(CType(printDocumentOfApplication, PrintDocumentOfConstructionApplication), pageNumber)

            _multiApplicants = multiApplicants
            _parentBookObject = CType(printDocumentOfApplication, PrintDocumentOfConstructionApplication)
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property


        Public Overrides ReadOnly Property SheetName() As String
            Get
                If _multiApplicants = False Then
                    Return "第一面"
                Else
                    Return "第一面(2名)"
                End If
            End Get
        End Property

        ''' <summary>
        ''' These values are the cell keys handed to ExcelSheet.SetValue. The extra-applicant loop
        ''' adds its list position to 申請者２ and 代表者２, so position 0 lands on cells 1101 and 1111,
        ''' next to 申請者_氏名 and 代表者_氏名.
        ''' </summary>
        Private Enum CellKeys
            提出先評価機関 = 100
            提出先評価機関2 = 200
            申請日_年 = 1000
            申請日_月 = 1001
            申請日_日 = 1002
            申請者_氏名 = 1100
            代表者_氏名 = 1110
            申請者２ = 1101
            代表者２ = 1111
        End Enum

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            HeaderFooterWrite(exSheet)

            Dim DocAppli As DocumentApplicationSummary = _document.ApplicationSummary

            '提出先機関名称
            Dim strsOrg = _document.Root.AppConfig.EvaluationOrganizationName & "　殿"
            exSheet.SetValue(CellKeys.提出先評価機関, strsOrg)
            exSheet.SetValue(CellKeys.提出先評価機関2, _document.Root.AppConfig.EvaluationOrganizationName)

            '契約者情報
            exSheet.SetValue(CellKeys.申請者_氏名, DocAppli.GetValue(DocumentApplicationSummaryKeys.申請者会社名))
            exSheet.SetValue(CellKeys.代表者_氏名, DocAppli.GetValue(DocumentApplicationSummaryKeys.申請者氏名))

            '契約者情報(複数申請者）
            If _multiApplicants = True Then
                ' maxApplicant caps how many extra applicants are copied. idxAppli stores the slot
                ' numbers that were found, and -1 marks a position where nothing was found.
                Dim maxApplicant As Integer = 1
                Dim isAppriExist(4) As Boolean
                Dim idxAppli() As Integer = {-1, -1}
                Dim idxApplist As Integer = 0

                ' Scans slots 0 to 4 in order and reads a boolean whose key is the slot-0 key plus
                ' the slot number. The loop stops once maxApplicant slots are found. Example: if
                ' slots 0 and 1 are false and slot 2 is true, idxAppli becomes {2, -1} and the
                ' loop exits at idx 2.
                For idx As Integer = 0 To 4
                    Dim key = DocumentApplicationSummaryKeys.申請者_申請者として活動した経過年数0 + idx

                    isAppriExist(idx) = _document.ApplicationSummary.GetBoolValue(key)
                    If isAppriExist(idx) Then
                        idxAppli(idxApplist) = idx
                        idxApplist += 1
                        If idxApplist >= maxApplicant Then
                            'MaxApplicantまで記入に来たようなので抜ける
                            Exit For
                        End If
                    End If
                Next

                ' The name and representative keys advance by 10 per slot. So slot 2 reads 申請者_氏名0
                ' + 20 and 代表者_氏名0 + 20 into cells 1101 and 1111. When no flag is true,
                ' idxAppli(0) stays -1 and neither cell is written.
                For idxApplist = 0 To maxApplicant - 1
                    If idxAppli(idxApplist) <> -1 Then
                        Dim keyName = DocumentApplicationSummaryKeys.申請者_氏名0 + idxAppli(idxApplist) * 10
                        Dim keyRepName = DocumentApplicationSummaryKeys.代表者_氏名0 + idxAppli(idxApplist) * 10

                        Dim cellName = CellKeys.申請者２ + idxApplist
                        Dim cellRepName = CellKeys.代表者２ + idxApplist
                        exSheet.SetValue(cellName, DocAppli.GetValue(keyName))
                        exSheet.SetValue(cellRepName, DocAppli.GetValue(keyRepName))
                    End If
                Next
            End If

            Return True
        End Function

    End Class

    ''' <summary>
    ''' [要Squal]設計住宅性能評価申請関連資料.第一面
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfConstructionApplication1Modify
        Inherits PrintSheetExportBase

        Private _multiApplicants As Boolean = False
        Private _parentBookObject As PrintDocumentBase

        Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase, ByVal multiApplicants As Boolean, _
                ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(CType(printDocumentOfApplication, PrintDocumentOfConstructionApplication), pageNumber)

            _multiApplicants = multiApplicants
            _parentBookObject = CType(printDocumentOfApplication, PrintDocumentOfConstructionApplication)
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property


        Public Overrides ReadOnly Property SheetName() As String
            Get
                If _multiApplicants = False Then
                    Return "変更建設 第一面"
                Else
                    Return "変更建設 第一面(2名)"
                End If
            End Get
        End Property

        Private Enum CellKeys
            提出先評価機関 = 100
            提出先評価機関2 = 200
            申請日_年 = 1000
            申請日_月 = 1001
            申請日_日 = 1002
            申請者_氏名 = 1100
            代表者_氏名 = 1110
            申請者２ = 1101
            代表者２ = 1111
            工事施工者_氏名 = 1200
            工事施工者_代表者 = 1210
            工事施工者_工事監理者 = 1220
            交付番号 = 1300
            公布日_年 = 1310
            公布日_月 = 1311
            公布日_日 = 1312
            交付者1 = 1320
            交付者2 = 1321
            変更の概要1 = 1330
            変更の概要2 = 1331
            変更の概要3 = 1332
        End Enum

        ''' <summary>
        ''' Repeats the first-page steps and then fills in the delivery and change details. A value
        ''' whose source date does not parse, or whose range kind matches no case, leaves its cell
        ''' unwritten.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            HeaderFooterWrite(exSheet)
            Dim DocAppli As DocumentApplicationSummary = _document.ApplicationSummary

            '提出先機関名称
            Dim strsOrg = _document.Root.AppConfig.EvaluationOrganizationName & "　殿"
            exSheet.SetValue(CellKeys.提出先評価機関, strsOrg)
            exSheet.SetValue(CellKeys.提出先評価機関2, _document.Root.AppConfig.EvaluationOrganizationName)

            '契約者情報
            exSheet.SetValue(CellKeys.申請者_氏名, DocAppli.GetValue(DocumentApplicationSummaryKeys.申請者会社名))
            exSheet.SetValue(CellKeys.代表者_氏名, DocAppli.GetValue(DocumentApplicationSummaryKeys.申請者氏名))

            '契約者情報(複数申請者）
            If _multiApplicants = True Then
                Dim maxApplicant As Integer = 1
                Dim isAppriExist(4) As Boolean
                Dim idxAppli() As Integer = {-1, -1}
                Dim idxApplist As Integer = 0

                For idx As Integer = 0 To 4
                    Dim key = DocumentApplicationSummaryKeys.申請者_申請者として活動した経過年数0 + idx

                    isAppriExist(idx) = _document.ApplicationSummary.GetBoolValue(key)
                    If isAppriExist(idx) Then
                        idxAppli(idxApplist) = idx
                        idxApplist += 1
                        If idxApplist >= maxApplicant Then
                            'MaxApplicantまで記入に来たようなので抜ける
                            Exit For
                        End If
                    End If
                Next

                For idxApplist = 0 To maxApplicant - 1
                    If idxAppli(idxApplist) <> -1 Then
                        Dim keyName = DocumentApplicationSummaryKeys.申請者_氏名0 + idxAppli(idxApplist) * 10
                        Dim keyRepName = DocumentApplicationSummaryKeys.代表者_氏名0 + idxAppli(idxApplist) * 10

                        Dim cellName = CellKeys.申請者２ + idxApplist
                        Dim cellRepName = CellKeys.代表者２ + idxApplist
                        exSheet.SetValue(cellName, DocAppli.GetValue(keyName))
                        exSheet.SetValue(cellRepName, DocAppli.GetValue(keyRepName))
                    End If
                Next
            End If

            Dim strNoDate As String = ""
            Dim strNo As String = ""
            Dim strFrom As String = ""
            Dim strTo As String = ""
            ' The 住戸範囲区分 value decides how the delivery number cell is built. A value of 1 builds
            ' a range from three fields, 2 builds a list from ModifyRooms, and any other value
            ' writes nothing.
            Select Case ConvertValue.ToInt(_document.ApplicationConstructionOutline.GetValue(DocumentApplicationConstructionOutlineKeys.住戸範囲区分))
                Case 1
                    strNo = _document.ApplicationConstructionOutline.GetValue(DocumentApplicationConstructionOutlineKeys.交付番号上)
                    strFrom = _document.ApplicationConstructionOutline.GetValue(DocumentApplicationConstructionOutlineKeys.交付番号下開始)
                    strTo = _document.ApplicationConstructionOutline.GetValue(DocumentApplicationConstructionOutlineKeys.交付番号下終了)

                    ' The shared prefix is repeated at both ends of the range. For example, prefix
                    ' "A-", start "1" and end "5" give "A-1～A-5".
                    strNoDate = strNo & strFrom & "～" & strNo & strTo

                    ' If all three parts are blank, the joined text would still be "～", so the
                    ' cell is set to an empty string instead.
                    If strNo.Trim = "" And strFrom.Trim = "" And strTo.Trim = "" Then
                        strNoDate = ""
                    End If

                    exSheet.SetValue(CellKeys.交付番号, strNoDate)
                Case 2
                    Dim strSBango As String = ""

                    ' More than five rooms puts 別紙参照 in place of a list. With five or fewer, the
                    ' first room adds its DeliveryNumber and each later room adds only
                    ' DeliveryNumber_Low after a comma, e.g. "N-101, 102". The check is on the
                    ' length of the string built so far. So if a room's DeliveryNumber is empty,
                    ' the next room adds its full DeliveryNumber as well. With no rooms, an empty
                    ' string is written.
                    If _document.ModifyRooms.Quantity > 5 Then
                        strSBango = "別紙参照"
                    Else
                        For Each aRoom As ModifyRoom In _document.ModifyRooms
                            If strSBango.Length = 0 Then
                                strSBango = aRoom.DeliveryNumber
                            Else
                                strSBango = strSBango & ", " & aRoom.DeliveryNumber_Low
                            End If
                        Next
                    End If
                    exSheet.SetValue(CellKeys.交付番号, strSBango)
            End Select

            Dim aDate As String
            aDate = _document.ApplicationConstructionOutline.GetValue(DocumentApplicationConstructionOutlineKeys.交付番号年月日)
            ' IsDate guards the three CDate calls, so an empty or unparsable date leaves the year,
            ' month and day cells unwritten. Parsing follows the current culture's date rules.
            If IsDate(aDate) Then
                exSheet.SetValue(CellKeys.公布日_年, CDate(aDate).Year.ToString)
                exSheet.SetValue(CellKeys.公布日_月, CDate(aDate).Month.ToString)
                exSheet.SetValue(CellKeys.公布日_日, CDate(aDate).Day.ToString)
            End If

            exSheet.SetValue(CellKeys.交付者1, _document.ApplicationConstructionOutline.GetValue(DocumentApplicationConstructionOutlineKeys.交付者))
            exSheet.SetValue(CellKeys.交付者2, _document.ApplicationConstructionOutline.GetValue(DocumentApplicationConstructionOutlineKeys.交付者代表))
            With _document.ApplicationChangeOutline
                ' When the change outline kind is 1, the four texts under keys 変更概要1 to 変更概要1 + 3
                ' are written from the 変更の概要1 cell. Each call passes its offset 0 to 3 as the
                ' second argument and 0 as the third. Any other kind puts only 別紙参照 in that cell.
                If .GetIntValue(DocumentApplicationChangeOutlineKeys.変更概要区分) = 1 Then
                    For idxStr = 0 To 3
                        Dim strValue As String = .GetValue(DocumentApplicationChangeOutlineKeys.変更概要1 + idxStr)
                        exSheet.SetValue(CellKeys.変更の概要1, idxStr, 0, strValue)
                    Next
                Else
                    exSheet.SetValue(CellKeys.変更の概要1, "別紙参照")
                End If
            End With
            Return True
        End Function

    End Class

End Namespace
