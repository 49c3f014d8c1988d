' Fills one printable sheet with two lists of referenced document names: one comes from the
' document's UnitRenewal section and the other from its UnitLightEnvironment section.
' UpdateVirtualExcelSheet writes the header and footer, then handles each section in turn. For
' each section it raises PrintingFlg, reads the description entries of the first group only,
' lowers the flag again in a Finally block, and writes four list slots into the virtual sheet. The
' renewal and light flags given to the constructor only choose the label SheetName returns; both
' lists are written in every case. UpdateWorkSheet only applies the parent book's paper size.
Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    <Serializable()> Public Class PrintSheetOfUnitRenewalAndLight
        Inherits PrintSheetBase

        ''' <summary>
        ''' Parent book of this sheet; it is the same object handed to the base constructor, and
        ''' BookBase returns it.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Together with _light, this only selects the SheetName label; neither flag is read while
        ''' the cells are filled.
        ''' </summary>
        Private _renewal As Boolean = False
        Private _light As Boolean = False

        Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' There are three outcomes: both flags true gives the combined label, renewal alone gives
        ''' 4-4, and every case with renewal false, including both flags false, falls through to
        ''' 7-1・7-2.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                If _renewal = True AndAlso _light = True Then
                    Return "4-4、7-1・7-2"
                ElseIf _renewal = True AndAlso _light = False Then
                    Return "4-4"
                Else
                    Return "7-1・7-2"
                End If

            End Get
        End Property

        ''' <summary>
        ''' Base cell keys for the two lists; the index passed with each key, 0 to 3, picks the
        ''' entry within that list.
        ''' </summary>
        Private Enum CellKeys
            更新_記載図書 = 100
            光視_記載図書 = 200
        End Enum


        ''' <summary>
        ''' Both flags default to True, so a caller that omits them gets the combined label.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, _
                        ByVal pageNumber As PageNumber, _
                        Optional ByVal renewal As Boolean = True, _
                        Optional ByVal light As Boolean = True)
            MyBase.New(printDocumentOfUnit, pageNumber)
            Me._parentBookObject = printDocumentOfUnit
            _renewal = renewal
            _light = light
        End Sub

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            Me.HeaderFooterWrite(exSheet)

            '添付頁取得フラグ
            Call Me.SetAssessorsInputCheck(exSheet, True)

            ' Reused for every check; a description value counts as selected only when its
            ' ToString is exactly "True".
            Dim groupChk As Boolean = False
            ' Four slots each (indices 0 to 3), enough for the at most four entries each section
            ' can add; slots left unfilled stay Nothing and are still written.
            Dim sheet_a(3) As String
            Dim sheet_b(3) As String
            Dim i As Integer

            '更新用
            '===============================================================
            ' 記載図書取得（グループ内必要部分すべて）
            '===============================================================
            Me._document.UnitRenewal.PrintingFlg = True
            ' The Finally lowers PrintingFlg again even if reading a group throws, so the section
            ' is not left in printing mode.
            Try
                For Each group1 As Group In Me._document.UnitRenewal.Groups
                    Dim docRen As DocumentUnitRenewal = group1.Document.UnitRenewal

                    Dim desGroup As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                    ' ii is the next free slot, and entries are packed from 0 in the fixed order
                    ' below; for example, if only 構造図 and 計算書 are checked, they land in slots 0
                    ' and 1.
                    Dim ii As Integer = 0

                    With docRen.Descriptions(desGroup) '一応すべてグループ１にしまっている
                        If .ContainsKey(DescriptionItemKeys.矩計図) Then
                            groupChk = .Item(DescriptionItemKeys.矩計図).ToString = "True"
                            If groupChk = True Then
                                ' The enum member's name, not a value taken from the document, is
                                ' what gets printed.
                                sheet_a(ii) = DescriptionItemKeys.矩計図.ToString
                                ii += 1
                            End If
                        End If
                        If .ContainsKey(DescriptionItemKeys.構造図) Then
                            groupChk = .Item(DescriptionItemKeys.構造図).ToString = "True"
                            If groupChk = True Then
                                sheet_a(ii) = DescriptionItemKeys.構造図.ToString
                                ii += 1
                            End If
                        End If
                        If .ContainsKey(DescriptionItemKeys.計算書) Then
                            groupChk = .Item(DescriptionItemKeys.計算書).ToString = "True"
                            If groupChk = True Then
                                sheet_a(ii) = DescriptionItemKeys.計算書.ToString
                                ii += 1
                            End If
                        End If
                        If .ContainsKey(DescriptionItemKeys.躯体天井高一覧表) Then
                            groupChk = .Item(DescriptionItemKeys.躯体天井高一覧表).ToString = "True"
                            If groupChk = True Then
                                sheet_a(ii) = DescriptionItemKeys.躯体天井高一覧表.ToString
                                ii += 1
                            End If
                        End If

                    End With
                    ' Leaves after the first group, so only that group's descriptions feed the
                    ' list; with no groups the body never runs and every slot stays Nothing.
                    Exit For
                Next
            Finally
                Me._document.UnitRenewal.PrintingFlg = False
            End Try

            ' Writes all four slots, including ones left Nothing.
            For i = LBound(sheet_a) To UBound(sheet_a)
                exSheet.SetValue(CellKeys.更新_記載図書, i, 0, sheet_a(i))
            Next


            '光視
            '===============================================================
            ' 記載図書取得（グループ内必要部分すべて）
            '===============================================================
            Dim stringText As String
            Me._document.UnitLightEnvironment.PrintingFlg = True
            Try
                For Each group1 As Group In Me._document.UnitLightEnvironment.Groups
                    Dim docLig As DocumentUnitLightEnvironment = group1.Document.UnitLightEnvironment

                    Dim desGroup As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                    Dim ii As Integer = 0

                    ' Packing works as in the renewal list, except that the last item is the
                    ' trimmed free text of その他 rather than an enum name; blank or whitespace-only
                    ' text adds nothing.
                    With docLig.Descriptions(desGroup)
                        If .ContainsKey(DescriptionItemKeys.平面図) Then
                            groupChk = .Item(DescriptionItemKeys.平面図).ToString = "True"
                            If groupChk = True Then
                                sheet_b(ii) = DescriptionItemKeys.平面図.ToString
                                ii += 1
                            End If
                        End If
                        If .ContainsKey(DescriptionItemKeys.建具表) Then
                            groupChk = .Item(DescriptionItemKeys.建具表).ToString = "True"
                            If groupChk = True Then
                                sheet_b(ii) = DescriptionItemKeys.建具表.ToString
                                ii += 1
                            End If
                        End If
                        If .ContainsKey(DescriptionItemKeys.計算書) Then
                            groupChk = .Item(DescriptionItemKeys.計算書).ToString = "True"
                            If groupChk = True Then
                                sheet_b(ii) = DescriptionItemKeys.計算書.ToString
                                ii += 1
                            End If
                        End If
                        If .ContainsKey(DescriptionItemKeys.その他) Then
                            stringText = .Item(DescriptionItemKeys.その他).ToString.Trim
                            If stringText.Length > 0 Then
                                sheet_b(ii) = stringText
                                ii += 1
                            End If
                        End If
                    End With
                    ' As above, only the first group is read.
                    Exit For

                Next
            Finally
                Me._document.UnitLightEnvironment.PrintingFlg = False
            End Try

            ' sheet_a and sheet_b both span 0 to 3, so the bounds of sheet_a cover every slot of
            ' sheet_b.
            For i = LBound(sheet_a) To UBound(sheet_a)
                exSheet.SetValue(CellKeys.光視_記載図書, i, 0, sheet_b(i))
            Next

            Return True
        End Function

        ''' <summary>
        ''' Only sets the paper size, taken from the parent book's PaperSizeName.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            MyBase.SetPaperSize(workSheet, BookBase.PaperSizeName)
        End Sub
    End Class

End Namespace
