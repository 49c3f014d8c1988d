' Fills the second page of the long-term housing application from the document's building data and
' long-term application data. The site, areas, heights, floors and structure come from the
' building fields, and the count of target units is computed from the diagram rooms. The
' construction type, building form, confirmation exception, law application and condominium
' management options are written as ☑/□ pairs, so that one box of each written pair is ticked. The
' sheet type, read from the parent book at construction, and the document's application timing
' together choose the sheet name and which optional cells are written.
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding
Imports Belsara.FixedDataObjects
Imports Belsara.BaseCollections

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfLongTermAppliance2
        Inherits PrintSheetBase
        Private ReadOnly _sheetType As LongTermApplianceTypes
        Private ReadOnly _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Members without a value take the previous one plus one: 一戸建て_階1床面積 is 2054, 一戸建て_階2床面積
        ''' 2056, 建築物_地上階 2063, 建築物_地下階 2064 and 一部構造 2072.
        ''' </summary>
        Private Enum CellKeys
            地名番地 = 2001
            敷地面積 = 2011

            工事種別_新築 = 2021
            工事種別_増築改築 = 2022

            建築面積 = 2031
            床面積の合計 = 2041

            建て方_一戸建て = 2051
            建て方_共同住宅 = 2052
            一戸建て_階1 = 2053
            一戸建て_階1床面積
            一戸建て_階2 = 2055
            一戸建て_階2床面積

            共同住宅_建築物全体住戸数 = 2057
            共同住宅_認定申請対象住戸数 = 2058

            建築物_最高高さ = 2061
            建築物_最高軒高さ = 2062
            建築物_地上階
            建築物_地下階

            構造 = 2071
            一部構造
            別添設計内容説明書による = 2075

            確認の特例_無 = 2081
            確認の特例_有 = 2082

            法律の適用_無 = 2091
            法律の適用_有 = 2092

            マンションの管理の適正化_無 = 2101
            マンションの管理の適正化_有 = 2102

        End Enum

        Public Sub New(ByVal printDocumentOfLongTermAppliance As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfLongTermAppliance, pageNumber)

            Me._parentBookObject = printDocumentOfLongTermAppliance
            ' The constructor throws InvalidCastException when the parent book is not a
            ' PrintDocumentOfLongTermAppliance.
            Me._sheetType = CType(Me._parentBookObject, PrintDocumentOfLongTermAppliance).SheetType
        End Sub

        'NOTE:V1.4.1 長期手引（建設住宅性能評価）70P対応
        Public ReadOnly Property SheetType() As LongTermApplianceTypes
            Get
                Return _sheetType
            End Get
        End Property

        Public Overloads Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        Public Overloads Overrides ReadOnly Property SheetName() As String
            Get
                ' Four sheet names are possible: No4 versus any other type, each split by whether
                ' the timing key compares at or above the threshold key. This relies on later
                ' timings having larger enum values.
                If Me._sheetType = LongTermApplianceTypes.No4 Then
                    If Me._document.Properties.TimingOfApplication >= TimingOfApplicationKeys.新築時_平成22年10月以降 Then
                        Return "04_第二面_22年10月以降"
                    End If
                    Return "04_第二面"
                Else
                    If Me._document.Properties.TimingOfApplication >= TimingOfApplicationKeys.新築時_平成22年10月以降 Then
                        Return "01_第二面_22年10月以降"
                    End If
                    Return "01_第二面"
                End If
            End Get
        End Property

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            Me.HeaderFooterWrite(exSheet)

            With Me._document.ApplicationBuilding

                ' The four location parts are joined without separators.
                exSheet.SetValue(CellKeys.地名番地, .GetValue(DocumentApplicationBuildingKeys.地名都道府県) & .GetValue(DocumentApplicationBuildingKeys.地名市区郡) & .GetValue(DocumentApplicationBuildingKeys.地名区町村) & .GetValue(DocumentApplicationBuildingKeys.地名番地))
                exSheet.SetValue(CellKeys.敷地面積, .GetValue(DocumentApplicationBuildingKeys.敷地面積))

                ' The construction type is always written as new construction.
                exSheet.SetValue(CellKeys.工事種別_新築, "☑")
                exSheet.SetValue(CellKeys.工事種別_増築改築, "□")

                exSheet.SetValue(CellKeys.建築面積, .GetValue(DocumentApplicationBuildingKeys.建築面積))
                exSheet.SetValue(CellKeys.床面積の合計, .GetValue(DocumentApplicationBuildingKeys.延べ面積))

                ' Only No1 ticks 共同住宅 and blanks the detached-house floor cells; other types leave
                ' all six cells untouched.
                If Me._sheetType = LongTermApplianceTypes.No1 Then
                    exSheet.SetValue(CellKeys.建て方_一戸建て, "□")
                    exSheet.SetValue(CellKeys.建て方_共同住宅, "☑")
                    exSheet.SetValue(CellKeys.一戸建て_階1, "")
                    exSheet.SetValue(CellKeys.一戸建て_階1床面積, "")
                    exSheet.SetValue(CellKeys.一戸建て_階2, "")
                    exSheet.SetValue(CellKeys.一戸建て_階2床面積, "")
                End If
                exSheet.SetValue(CellKeys.共同住宅_建築物全体住戸数, .GetValue(DocumentApplicationBuildingKeys.建物全体))

                Dim roomItem As ZALLALOR.DiagramRoom
                Dim childenCount As Integer = 0
                ' A room counts only when it is a valid unit, is enabled and has the 長期要否
                ' evaluation item selected. With no such rooms, 0 is written.
                For Each roomItem In Me._document.DiagramRoot.Rooms
                    If roomItem.IsValidUnit _
                        AndAlso roomItem.Enabled _
                        AndAlso roomItem.EvaluationItemSelectedStates(EvaluationItemTypeKeys.長期要否).Selected Then
                        childenCount = childenCount + 1
                    End If
                Next
                exSheet.SetValue(CellKeys.共同住宅_認定申請対象住戸数, childenCount)

                exSheet.SetValue(CellKeys.建築物_最高高さ, .GetValue(DocumentApplicationBuildingKeys.最高の高さ))
                exSheet.SetValue(CellKeys.建築物_最高軒高さ, .GetValue(DocumentApplicationBuildingKeys.最高の軒の高さ))
                exSheet.SetValue(CellKeys.建築物_地上階, .GetValue(DocumentApplicationBuildingKeys.地上))

                '<2009/02/24>
                'NOTE:通常木造、準用木造の時、地下は0扱いになっている
                If .DataDictionary.ContainsKey(DocumentApplicationBuildingKeys.地下) Then
                    exSheet.SetValue(CellKeys.建築物_地下階, .GetValue(DocumentApplicationBuildingKeys.地下))
                Else
                    exSheet.SetValue(CellKeys.建築物_地下階, "0")
                End If

                Dim constructionValueText As String = .GetValue(DocumentApplicationBuildingKeys.構造)
                ' The structure cell is written only for numeric text that CInt turns into a
                ' defined ConstructionDetailTypeKeys value, and it is left unset otherwise. CInt
                ' rounds a .5 fraction to the even integer, so "2.5" is looked up as 2.
                If IsNumeric(constructionValueText) Then
                    Dim constructionType As Boolean = System.Enum.IsDefined(GetType(ConstructionDetailTypeKeys), CInt(constructionValueText))
                    If constructionType Then
                        Dim constructions As New ConstructionDetailTypes
                        exSheet.SetValue(CellKeys.構造, constructions(CType(CInt(constructionValueText), ConstructionDetailTypeKeys)).ToString)
                    End If
                End If

                ' The partial-structure cell follows the same rule, using the 一部 value.
                Dim farmValueText As String = .GetValue(DocumentApplicationBuildingKeys.一部)
                If IsNumeric(farmValueText) Then
                    Dim farmTypeEx As Boolean = System.Enum.IsDefined(GetType(ConstructionDetailTypeKeys), CInt(farmValueText))
                    If farmTypeEx Then
                        Dim farms As New ConstructionDetailTypes
                        exSheet.SetValue(CellKeys.一部構造, farms(CType(CInt(farmValueText), ConstructionDetailTypeKeys)).ToString)
                    End If
                End If
            End With

            With _document.LongTermApplication

                '<2009/02/24>
                If Me._document.Properties.TimingOfApplication >= TimingOfApplicationKeys.新築時_平成22年10月以降 Then
                    If .DataDictionary.ContainsKey(DocumentLongTermApplicationKeys.適用除外) Then
                        If (.GetBoolValue(DocumentLongTermApplicationKeys.法律の適用)) Then
                            exSheet.SetValue(CellKeys.別添設計内容説明書による, "別添住宅性能評価書による")
                        Else
                            exSheet.SetValue(CellKeys.別添設計内容説明書による, "別添設計内容説明書による")
                        End If
                    Else
                        exSheet.SetValue(CellKeys.別添設計内容説明書による, "別添設計内容説明書による")
                    End If
                End If

                ' Without the 確認の特例済 key, the pair defaults to ticking 無.
                If .DataDictionary.ContainsKey(DocumentLongTermApplicationKeys.確認の特例済) Then
                    If (.GetBoolValue(DocumentLongTermApplicationKeys.確認の特例)) Then
                        exSheet.SetValue(CellKeys.確認の特例_無, "□")
                        exSheet.SetValue(CellKeys.確認の特例_有, "☑")
                    Else
                        exSheet.SetValue(CellKeys.確認の特例_無, "☑")
                        exSheet.SetValue(CellKeys.確認の特例_有, "□")
                    End If
                Else
                    exSheet.SetValue(CellKeys.確認の特例_無, "☑")
                    exSheet.SetValue(CellKeys.確認の特例_有, "□")
                End If

                ' Without the 適用除外 key, the pair defaults to ticking 有, which is the opposite
                ' default from the confirmation exception above.
                If .DataDictionary.ContainsKey(DocumentLongTermApplicationKeys.適用除外) Then
                    If (.GetBoolValue(DocumentLongTermApplicationKeys.法律の適用)) Then
                        exSheet.SetValue(CellKeys.法律の適用_無, "□")
                        exSheet.SetValue(CellKeys.法律の適用_有, "☑")
                    Else
                        exSheet.SetValue(CellKeys.法律の適用_無, "☑")
                        exSheet.SetValue(CellKeys.法律の適用_有, "□")
                    End If
                Else
                    exSheet.SetValue(CellKeys.法律の適用_無, "□")
                    exSheet.SetValue(CellKeys.法律の適用_有, "☑")
                End If

                ' This pair is written only for No4 from the threshold timing on, with no
                ' key-presence check, and 有 is ticked only when GetBoolValue returns True.
                If Me._sheetType = LongTermApplianceTypes.No4 _
                    AndAlso Me._document.Properties.TimingOfApplication >= TimingOfApplicationKeys.新築時_平成22年10月以降 Then
                    If (.GetBoolValue(DocumentLongTermApplicationKeys.マンションの管理の適正化)) Then
                        exSheet.SetValue(CellKeys.マンションの管理の適正化_無, "□")
                        exSheet.SetValue(CellKeys.マンションの管理の適正化_有, "☑")
                    Else
                        exSheet.SetValue(CellKeys.マンションの管理の適正化_無, "☑")
                        exSheet.SetValue(CellKeys.マンションの管理の適正化_有, "□")
                    End If
                End If
            End With

            Return True
        End Function
    End Class
End Namespace
