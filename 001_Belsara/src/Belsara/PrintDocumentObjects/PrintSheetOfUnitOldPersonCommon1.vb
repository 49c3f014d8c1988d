' Writes the grade 1 variant of sheet 9-2 from the document's UnitOldPersonCommon section, with
' one block of cells per group. UpdateVirtualExcelSheet goes through the groups in order, and in
' change mode it skips groups with no changed room. It then writes only groups whose grade reads
' as 1. Every five written groups start a new page, whose document list is taken from the group
' that opens it. The section's PrintingFlg is True during the walk and reset in Finally, and
' UpdateWorkSheet only applies the parent book's paper size.
Option Explicit On

Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' [9-2]高齢者等への配慮（共用部分）（等級1用）
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfUnitOldPersonCommon1
        Inherits PrintSheetBase

        ''' <summary>
        ''' Parent book passed to the constructor, returned by BookBase and used by UpdateWorkSheet
        ''' for the paper size name.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Written groups per page. A page holds vRow 0, 4, 8, 12 and 16, and the sixth grade 1
        ''' group starts a new page.
        ''' </summary>
        Private Const recordsOfPage As Integer = 5                      '１頁の行数

        ''' <summary> セルの列数定義 </summary>
        ''' <remarks></remarks>
        Private Enum CellKeys
            グループ番号 = 1000

            該当なし = 1010
            共用廊下_幅員等_基準法 = 1020
            共用階段_該当なし = 1030
            共用階段_基準法 = 1040

            記載図書1 = 100
            記載図書2 = 101

            記載図書他1 = 190
            記載図書他2 = 191
            記載図書他3 = 192
        End Enum

        ''' <summary>初期処理</summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            ' Stored here as well as in the base, so that the BookBase override can return it.
            Me._parentBookObject = printDocumentOfUnit				'親クラスを保存
        End Sub

        ''' <summary>親帳票クラスへの参照を返す</summary>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        ''' <summary>シート名</summary>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "9-2（等級1）"
            End Get
        End Property


        ''' <summary>VirtualExcelに出力する</summary>
        ''' <remarks></remarks>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            Dim bufString As String

            Dim vRow As Integer			'縦幅
            Dim repCount As Integer			'現在の読み込み回数

            Dim bufBoolValue As Boolean

            ' The first page gets the header, footer and assessor mark up front. Later pages get
            ' the assessor mark only when they are added.
            HeaderFooterWrite(exSheet)
            SetAssessorsInputCheck(exSheet, False)

            repCount = 0			'読み込み回数初期化
            vRow = 0			'縦幅初期化
            bufBoolValue = False			'初期化

            ' Paired with the Finally block, so the flag is cleared even if reading or writing a
            ' group throws.
            Me._document.UnitOldPersonCommon.PrintingFlg = True
            Try
                For Each groupItem As Belsara.DocumentObjects.Group In Me._document.UnitOldPersonCommon.Groups
                    groupItem.Activate()														'表示用グループ移動
                    'すでにサイズ変更・禁止・その他を選択している部屋で、呼ばれる部屋の場合は飛ばす
                    Dim writeFlg As Boolean = True			'書き込みの有無
                    ' Outside change mode every group passes this filter. In change mode a group
                    ' passes only if one of its rooms has the same Text as the CurrentRoom of some
                    ' ModifyRoom.
                    If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        writeFlg = False
                        For Each myRoom As ZALLALOR.DiagramRoom In groupItem.UnitList
                            For Each changeRoomListItem As Belsara.DocumentObjects.ModifyRoom In Me._document.ModifyRooms
                                ' A ModifyRoom without a CurrentRoom never matches.
                                If changeRoomListItem.CurrentRoom Is Nothing = False Then
                                    If myRoom.Text = changeRoomListItem.CurrentRoom.Text Then				'同じ部屋だった場合
                                        writeFlg = True
                                        ' Exits the inner loop only. The outer loop continues, but
                                        ' writeFlg stays True.
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                    End If
                    If writeFlg = True Then						'書き込みを行う（変更モードじゃない 変更モードで仕様変更・禁止・その他を選択している部屋の場合)
                        Dim etsunaiValue As Integer
                        With groupItem.Document.UnitOldPersonCommon
                            ' The grade is read before anything is written. A group that passes
                            ' the change-mode filter but has any grade other than 1 is skipped
                            ' entirely.
                            etsunaiValue = .GetIntValue(DocumentUnitOldPersonCommonKeys.等級)
                            If etsunaiValue = 1 Then
                                '3頁目以降へまとめて記載する図面を読み込む
                                If repCount Mod recordsOfPage = 0 Then
                                    ' Paging counts written grade 1 groups only. For example, with
                                    ' groups graded 1, 2, 1, 1, 1, 1, 1, the third grade 1 group
                                    ' sits at vRow 8, and the sixth grade 1 group (the seventh
                                    ' group) has repCount 5 and opens page two.
                                    If repCount > 0 Then			'2頁目以降の場合改頁
                                        exSheet.AddPage()
                                        SetAssessorsInputCheck(exSheet, False)
                                    End If
                                    ' Each new page starts its rows at the top again.
                                    vRow = 0			'縦幅初期化
                                    bufString = ""
                                    ' Entry position for this page's document list, restarted at 0
                                    ' per page. At most five entries fit: two flagged drawings and
                                    ' three free texts.
                                    Dim docNum As Integer = 0
                                    ' Read only for the group that opens a page, so later groups
                                    ' on the same page do not change the list.
                                    With .Descriptions(Belsara.DocumentObjects.DescriptionGroupKeys.グループ1)

                                        '平面図
                                        If .ContainsKey(DescriptionItemKeys.平面図) Then
                                            ' The stored value counts as checked only when its
                                            ' text equals "True".
                                            bufBoolValue = (CType(.Item(DescriptionItemKeys.平面図).ToString, String) = "True")
                                            If bufBoolValue = True Then
                                                ' The entry text is the key's own ToString, not the
                                                ' stored value.
                                                exSheet.SetValue(CellKeys.記載図書1, docNum, 0, DescriptionItemKeys.平面図.ToString)
                                                docNum += 1
                                            End If
                                        End If
                                        '矩計図
                                        If .ContainsKey(DescriptionItemKeys.矩計図) Then
                                            bufBoolValue = (CType(.Item(DescriptionItemKeys.矩計図).ToString, String) = "True")
                                            If bufBoolValue = True Then
                                                exSheet.SetValue(CellKeys.記載図書1, docNum, 0, DescriptionItemKeys.矩計図.ToString)
                                                docNum += 1
                                            End If
                                        End If
                                        'その他
                                        If .ContainsKey(DescriptionItemKeys.その他) Then
                                            ' Trimmed free text takes a slot only if it is
                                            ' non-empty, so blank entries leave no gap between
                                            ' entries.
                                            bufString = CType(.Item(DescriptionItemKeys.その他).ToString.Trim, String)
                                            If bufString.Length > 0 Then
                                                exSheet.SetValue(CellKeys.記載図書1, docNum, 0, bufString)
                                                docNum += 1
                                            End If
                                        End If
                                        'その他2
                                        If .ContainsKey(DescriptionItemKeys.その他2) Then
                                            bufString = CType(.Item(DescriptionItemKeys.その他2).ToString.Trim, String)
                                            If bufString.Length > 0 Then
                                                exSheet.SetValue(CellKeys.記載図書1, docNum, 0, bufString)
                                                docNum += 1
                                            End If
                                        End If
                                        'その他3
                                        If .ContainsKey(DescriptionItemKeys.その他3) Then
                                            bufString = CType(.Item(DescriptionItemKeys.その他3).ToString.Trim, String)

                                            If bufString.Length > 0 Then
                                                exSheet.SetValue(CellKeys.記載図書1, docNum, 0, bufString)
                                                docNum += 1
                                            End If
                                        End If
                                    End With
                                End If
                                '項目
                                exSheet.SetValue(CellKeys.グループ番号, 0, vRow, groupItem.Number.ToString)
                                ' Each check item is written as the text of CheckedKeys.True when
                                ' set, and as an empty string otherwise.
                                bufBoolValue = .GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_該当なし)
                                exSheet.SetValue(CellKeys.該当なし, 0, vRow, IIf(bufBoolValue = True, CheckedKeys.True, "").ToString)
                                bufBoolValue = .GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_幅員等_基準法)
                                exSheet.SetValue(CellKeys.共用廊下_幅員等_基準法, 0, vRow, IIf(bufBoolValue = True, CheckedKeys.True, "").ToString)
                                bufBoolValue = .GetBoolValue(DocumentUnitOldPersonCommonKeys.共用階段_該当なし)
                                exSheet.SetValue(CellKeys.共用階段_該当なし, 0, vRow, IIf(bufBoolValue = True, CheckedKeys.True, "").ToString)
                                bufBoolValue = .GetBoolValue(DocumentUnitOldPersonCommonKeys.共用階段_基準法)
                                exSheet.SetValue(CellKeys.共用階段_基準法, 0, vRow, IIf(bufBoolValue = True, CheckedKeys.True, "").ToString)
                                ' Counted only for written groups, so skipped groups never advance
                                ' paging.
                                repCount += 1
                                ' Each group occupies four rows.
                                vRow += 4			'4行ずつ計上
                            End If
                        End With
                    End If
                Next
            Finally
                ' Cleared even when the loop throws.
                Me._document.UnitOldPersonCommon.PrintingFlg = False
            End Try
            ' True whenever the loop completes. Errors surface as exceptions rather than as a
            ' False result.
            Return True
        End Function

        ''' <summary>ExcelWorkSheetに出力する</summary>
        ''' <remarks></remarks>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            ' Only the paper size is applied here. Cell content comes from
            ' UpdateVirtualExcelSheet.
            SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
        End Sub
    End Class
End Namespace
