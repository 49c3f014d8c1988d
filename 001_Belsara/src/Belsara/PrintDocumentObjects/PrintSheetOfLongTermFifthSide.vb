' Prints the fifth side of a long-term print document: after the header and footer, it fills a
' table with the certification records that the document marks as used. UpdateVirtualExcelSheet
' drives the work, calling HeaderFooterWrite and then UpdateCertificate. UpdateCertificate first
' rebuilds the _certificates list from the building deterioration, long-term deterioration,
' earthquake and eco documents, in a fixed order. It then writes each entry into a two-row slot
' between the cells keyed by CellKeys, and resets any slots left over. UpdateWorkSheet separately
' adjusts the real worksheet's page setup after the base class has run.
Option Strict On

Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects

    <Serializable()> _
    Public Class PrintSheetOfLongTermFifthSide
        Inherits PrintSheetBase

        ''' <summary>
        ''' Holds the same print document that the constructor hands to the base class, so BookBase
        ''' can return it without relying on the base.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Passes the owning document and page number to PrintSheetBase and also keeps the document
        ''' for BookBase.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfLongTerm As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfLongTerm, pageNumber)
            _parentBookObject = printDocumentOfLongTerm
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Always returns the same fixed string, built by joining two literals.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "第五面" & "221001"
            End Get
        End Property

        ''' <summary>
        ''' Runs the base worksheet update first, then overrides only the page setup.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            MyBase.UpdateWorkSheet(workSheet)
            With workSheet
                ' Under Excel's PageSetup rules, Zoom must be False for the FitToPages settings to
                ' take effect.
                .PageSetup.Zoom = False
                .PageSetup.FitToPagesWide = 1
                ' FitToPagesTall set to False leaves the page count in height open, so the width
                ' fits one page and the sheet can still run over several pages vertically.
                .PageSetup.FitToPagesTall = False
            End With
        End Sub

        ''' <summary>
        ''' Writes the header and footer before the certificate table and returns True in every
        ''' case, since neither call reports a result.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            HeaderFooterWrite(exSheet)
            UpdateCertificate(exSheet)
            Return True
        End Function

        ''' <summary>
        ''' Keys passed to ExcelSheet.GetRow and SetValue to find the certificate table's cells.
        ''' 認定事項 marks the first slot and 最終行 marks the last row, and together they set how many
        ''' slots exist.
        ''' </summary>
        Private Enum CellKeys
            認定書等_認定事項 = 9000
            認定書等_型式認定 = 9001
            認定書等_認証 = 9002
            認定書等_特認 = 9003
            認定書等_型式性能確認書 = 9004
            認定書等_同等性証明 = 9005
            認定書等_番号1 = 9006
            認定書等_番号2 = 9007
            認定書等_最終行 = 9010
        End Enum

        ''' <summary>
        ''' One printed row pair of the table. It is a value type, so each New certificate starts
        ''' with every flag False and every string Nothing. Any field a section does not fill
        ''' therefore prints as □ or is written as Nothing.
        ''' </summary>
        Private Structure certificate
            Public ItemName As String
            Public IsTypeApproval As Boolean
            Public IsCertification As Boolean
            Public IsSpecialCertification As Boolean
            Public IsConfirmation As Boolean
            Public IsEquivalence As Boolean
            Public IsAntiCondensation As Boolean
            Public Number1 As String
            Public Number2 As String
        End Structure

        ''' <summary>
        ''' Replaced with a new list at the start of every UpdateCertificate call, so entries from
        ''' an earlier render never carry over.
        ''' </summary>
        Private Property _certificates() As List(Of certificate)

        ''' <summary>
        ''' Builds the certificate entries in a fixed order: deterioration per construction type,
        ''' earthquake, insulation, condensation measures, thermal bridge, then primary energy. That
        ''' order is the order in which they fill the slots. It then writes the list into the sheet.
        ''' </summary>
        Private Sub UpdateCertificate(ByVal exSheet As ExcelSheet)
            _certificates = New List(Of certificate)
            Dim certificateCount, topRow, bottomRow, rowDelta As Integer

            'DocumentObjectの取得
            Dim _longTermDocument As DocumentLongTermDeterioration = _document.LongTermDeterioration
            Dim _longTermEarthquake As DocumentLongTermEarthquake = _document.LongTermEarthquake
            Dim _longTermEco As DocumentLongTermEco = _document.LongTermEco

            '////////////////////////////
            '劣化対策等級(構造躯体等)
            '////////////////////////////
            For Each construction As ConstructionTypeKeys In LongTermStatic.GetConstructions(_document)
                ' An RC entry combines two sources. BuildingDeterioration supplies type approval,
                ' certification, special approval and Number1. LongTermDeterioration supplies
                ' confirmation, equivalence and Number2.
                If construction = ConstructionTypeKeys.鉄筋 Then 'RC造等
                    Dim _certificate As New certificate

                    ' Becomes True if either source's usage flag is set. If only one source is
                    ' used, the other source's fields stay at their defaults.
                    Dim isActive As Boolean = False

                    With _document.BuildingDeterioration
                        If .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_活用) = True Then
                            _certificate.IsTypeApproval = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_型式認定)
                            _certificate.IsCertification = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_製造者認証)
                            _certificate.IsSpecialCertification = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_特認)
                            _certificate.Number1 = .GetValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_認定番号)
                            isActive = True
                        End If
                    End With

                    ' Checked separately from the block above, so a long-term-only entry still
                    ' prints, with the type approval, certification and special flags as □.
                    With _longTermDocument
                        If .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_認定書等_活用) = True Then
                            _certificate.IsConfirmation = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_型式性能確認書)
                            _certificate.IsEquivalence = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_同等性証明)
                            _certificate.Number2 = .GetValue(DocumentLongTermDeteriorationKeys.鉄筋_認定書等_番号)
                            isActive = True
                        End If
                    End With

                    ' Entries whose two usage flags are both off are dropped and use no slot.
                    If isActive = True Then
                        _certificate.ItemName = "劣化対策等級(構造躯体等) RC造等"
                        _certificates.Add(_certificate)
                    End If
                End If

                ' Same two-source merge as the RC branch, read from the steel keys.
                If construction = ConstructionTypeKeys.鉄骨 Then 'S造
                    Dim _certificate As New certificate

                    Dim isActive As Boolean = False

                    With _document.BuildingDeterioration
                        If .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_活用) = True Then
                            _certificate.IsTypeApproval = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_型式認定)
                            _certificate.IsCertification = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_製造者認証)
                            _certificate.IsSpecialCertification = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_特認)
                            _certificate.Number1 = .GetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_認定番号)
                            isActive = True
                        End If
                    End With

                    With _longTermDocument
                        If .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_活用) = True Then
                            _certificate.IsConfirmation = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_型式性能確認書)
                            _certificate.IsEquivalence = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_同等性証明)
                            _certificate.Number2 = .GetValue(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_番号)
                            isActive = True
                        End If
                    End With

                    If isActive = True Then
                        _certificate.ItemName = "劣化対策等級(構造躯体等) S造"
                        _certificates.Add(_certificate)
                    End If
                End If

                ' Same two-source merge, read from the wooden keys. Each type returned by
                ' GetConstructions can add at most one entry.
                If construction = ConstructionTypeKeys.木造 Then '木造
                    Dim _certificate As New certificate

                    Dim isActive As Boolean = False

                    With _document.BuildingDeterioration
                        If .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_活用) = True Then
                            _certificate.IsTypeApproval = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_型式認定)
                            _certificate.IsCertification = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_製造者認証)
                            _certificate.IsSpecialCertification = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_特認)
                            _certificate.Number1 = .GetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_認定番号)
                            isActive = True
                        End If
                    End With

                    With _longTermDocument
                        If .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_認定書等_活用) = True Then
                            _certificate.IsConfirmation = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_型式性能確認書)
                            _certificate.IsEquivalence = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_同等性証明)
                            _certificate.Number2 = .GetValue(DocumentLongTermDeteriorationKeys.木造_認定書等_認定番号)
                            isActive = True
                        End If
                    End With

                    If isActive = True Then
                        _certificate.ItemName = "劣化対策等級(構造躯体等) 木造"
                        _certificates.Add(_certificate)
                    End If
                End If
            Next

            '////////////////////////////
            'その他の特認・認定書等
            '////////////////////////////
            With _longTermEarthquake
                ' The whole earthquake entry depends on this long-term flag. When it is off, the
                ' building structure data below is never read.
                If .GetBoolValue(DocumentLongTermEarthquakeKeys.構造躯体_その他) = True Then
                    Dim _certificate As New certificate

                    Dim isActive As Boolean = False

                    ' The building part applies only when BuildingStructureReinforceConcrete has
                    ' its own その他 flag set.
                    With _document.BuildingStructureReinforceConcrete
                        If .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_その他) = True Then
                            'その他特殊な構造方法により耐震性能を告示項目と同等と認められる性能をされている
                            Dim _earthquakeGrade As Integer = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級)

                            ' A grade of 0 skips the building-side fields entirely. Only the
                            ' long-term usage flag below can then make the entry active.
                            If _earthquakeGrade <> 0 Then
                                If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定書等の活用) = True Then
                                    _certificate.IsTypeApproval = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_型式認定)
                                    _certificate.IsCertification = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_製造者認証)
                                    ' The special approval flag is read only from grade 2 upward.
                                    ' For example, with grade 1 IsSpecialCertification stays False
                                    ' and prints □, even if the stored flag is True.
                                    If _earthquakeGrade >= 2 Then
                                        _certificate.IsSpecialCertification = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_特別評価方法認定)
                                    End If
                                    _certificate.Number1 = .GetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定番号)
                                    isActive = True
                                End If
                            End If
                        End If
                    End With

                    ' Runs whether or not the building-side block applied. The entry is added if
                    ' either side is active, as in the deterioration branches.
                    If .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_認定書等_活用) = True Then
                        _certificate.IsConfirmation = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_型式性能確認書)
                        _certificate.IsEquivalence = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_同等性証明)
                        _certificate.Number2 = .GetValue(DocumentLongTermEarthquakeKeys.その他_認定書等_番号)
                        isActive = True
                    End If

                    If isActive = True Then
                        _certificate.ItemName = "耐震等級(倒壊等防止)"
                        _certificates.Add(_certificate)
                    End If
                End If
            End With

            '////////////////////////////
            '断熱性能等級
            '////////////////////////////
            With _longTermEco
                ' The whole-house usage flag takes precedence. The 住宅部分 entry is considered only
                ' when it is off, so at most one insulation entry is added. Both read the same
                ' detail keys and differ only in ItemName.
                If .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_活用) = True Then
                    Dim _certificate As New certificate
                    _certificate.ItemName = "断熱性能等級(住宅)"
                    _certificate.IsCertification = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_製造者認証)
                    _certificate.IsTypeApproval = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_型式認定)
                    _certificate.IsSpecialCertification = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_特認)
                    _certificate.Number1 = .GetValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_認定番号)
                    '認定事項なし
                    _certificate.IsAntiCondensation = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_結露対策防止)
                    _certificates.Add(_certificate)
                ElseIf .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_活用_住宅部分) = True Then
                    Dim _certificate As New certificate
                    _certificate.ItemName = "断熱性能等級(住宅部分)"
                    _certificate.IsCertification = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_製造者認証)
                    _certificate.IsTypeApproval = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_型式認定)
                    _certificate.IsSpecialCertification = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_特認)
                    _certificate.Number1 = .GetValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_認定番号)
                    '認定事項なし
                    _certificate.IsAntiCondensation = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_結露対策防止)
                    _certificates.Add(_certificate)
                End If
            End With

            With _longTermEco
                ' The moisture barrier entry needs both the fibrous insulation flag and its own
                ' usage flag. It carries no certification flag, so that cell prints □.
                If .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_繊維系断熱材) = True Then
                    If .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_認定書の活用) = True Then
                        Dim _certificate As New certificate
                        _certificate.ItemName = "防湿層の設置"
                        _certificate.IsTypeApproval = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_型式認定)
                        _certificate.IsSpecialCertification = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_特認)
                        _certificate.Number1 = .GetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_認定番号)
                        _certificates.Add(_certificate)
                    End If
                End If

                '共通：通気層の設置
                If .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_認定書の活用) = True Then
                    ' This entry depends only on its own usage flag, not on the fibrous insulation
                    ' check above.
                    Dim _certificate As New certificate
                    _certificate.ItemName = "通気層の設置"
                    _certificate.IsTypeApproval = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_型式認定)
                    _certificate.IsSpecialCertification = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_特認)
                    _certificate.Number1 = .GetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_認定番号)
                    _certificates.Add(_certificate)
                End If
            End With

            With _longTermEco
                ' The thermal bridge entry is considered only when the application building's
                ' construction type is 鉄筋. For any other type the stored flags are ignored.
                If _document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.鉄筋 Then
                    If .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_認定書等) = True Then
                        Dim _certificate As New certificate
                        _certificate.ItemName = "熱橋部対策"
                        _certificate.IsTypeApproval = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_型式認定)
                        _certificate.IsSpecialCertification = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_特認)
                        _certificate.Number1 = .GetValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_認定番号)
                        _certificates.Add(_certificate)
                    End If
                End If
            End With

            '////////////////////////////
            '一次エネルギー
            '////////////////////////////
            With _longTermEco
                ' Same precedence as insulation: the whole-house usage flag wins over 住宅部分, and at
                ' most one primary energy entry is added.
                If .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_活用) = True Then
                    Dim _certificate As New certificate
                    _certificate.ItemName = "一次エネルギー消費量等級(住宅)"
                    _certificate.IsCertification = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_製造者認証)
                    _certificate.IsTypeApproval = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_型式認定)
                    _certificate.IsSpecialCertification = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_特認)
                    _certificate.Number1 = .GetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_認定番号)
                    '認定事項なし
                    _certificates.Add(_certificate)
                ElseIf .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_活用_住宅部分) = True Then
                    Dim _certificate As New certificate
                    _certificate.ItemName = "一次エネルギー消費量等級(住宅部分)"
                    _certificate.IsCertification = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_製造者認証)
                    _certificate.IsTypeApproval = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_型式認定)
                    _certificate.IsSpecialCertification = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_特認)
                    _certificate.Number1 = .GetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_認定番号)
                    '認定事項なし
                    _certificates.Add(_certificate)
                End If
            End With

            ''//////////////////////////////
            ''報告事項
            ''//////////////////////////////

            bottomRow = exSheet.GetRow(CInt(CellKeys.認定書等_認定事項))
            ' bottomRow holds the row of the first slot key and topRow the row of the last-row
            ' key. Their difference sets how many two-row slots fit.
            topRow = exSheet.GetRow(CInt(CellKeys.認定書等_最終行))

            ' CInt rounds the halved difference, with halves going to the even number. For
            ' example, 20 and 30 give 5, a difference of 11 gives 6, and a difference of 9 gives
            ' 4.
            rowDelta = CInt((topRow - bottomRow) / 2)
            certificateCount = 0
            ' The loop runs rowDelta + 1 times, because 0 To rowDelta includes both ends. With
            ' rowDelta 5 there are 6 slots, at offsets 0, 2, 4, 6, 8 and 10. Certificates past the
            ' last slot are not written.
            For _specialDetailCount As Integer = 0 To rowDelta
                ' Each slot covers two rows, so the offset passed to SetValue is twice the slot
                ' index.
                certificateCount = _specialDetailCount * 2
                ' True while the slot index is still inside the list. For example, with 3
                ' certificates, slots 0 to 2 are filled and the rest are reset.
                If _certificates.Count - 1 >= _specialDetailCount Then
                    With _certificates(_specialDetailCount)
                        exSheet.SetValue(CInt(CellKeys.認定書等_認定事項), certificateCount, 0, .ItemName)
                        ' A True flag is printed as ■ and a False flag as □, for every flag
                        ' column.
                        exSheet.SetValue(CInt(CellKeys.認定書等_型式認定), certificateCount, 0, If(.IsTypeApproval = True, "■", "□"))
                        exSheet.SetValue(CInt(CellKeys.認定書等_認証), certificateCount, 0, If(.IsCertification = True, "■", "□"))
                        exSheet.SetValue(CInt(CellKeys.認定書等_特認), certificateCount, 0, If(.IsSpecialCertification = True, "■", "□"))
                        exSheet.SetValue(CInt(CellKeys.認定書等_型式性能確認書), certificateCount, 0, If(.IsConfirmation = True, "■", "□"))
                        exSheet.SetValue(CInt(CellKeys.認定書等_同等性証明), certificateCount, 0, If(.IsEquivalence = True, "■", "□"))
                        exSheet.SetValue(CInt(CellKeys.認定書等_番号1), certificateCount, 0, .Number1)
                        exSheet.SetValue(CInt(CellKeys.認定書等_番号2), certificateCount, 0, .Number2)
                    End With
                Else
                    ' Slots with no certificate are reset to an empty name and number and to □ in
                    ' every flag column, so cells always end up with a defined value.
                    exSheet.SetValue(CInt(CellKeys.認定書等_認定事項), certificateCount, 0, "")
                    exSheet.SetValue(CInt(CellKeys.認定書等_型式認定), certificateCount, 0, "□")
                    exSheet.SetValue(CInt(CellKeys.認定書等_認証), certificateCount, 0, "□")
                    exSheet.SetValue(CInt(CellKeys.認定書等_特認), certificateCount, 0, "□")
                    exSheet.SetValue(CInt(CellKeys.認定書等_型式性能確認書), certificateCount, 0, "□")
                    exSheet.SetValue(CInt(CellKeys.認定書等_同等性証明), certificateCount, 0, "□")
                    exSheet.SetValue(CInt(CellKeys.認定書等_番号1), certificateCount, 0, "")
                    exSheet.SetValue(CInt(CellKeys.認定書等_番号2), certificateCount, 0, "")
                End If
            Next
        End Sub

    End Class

End Namespace
