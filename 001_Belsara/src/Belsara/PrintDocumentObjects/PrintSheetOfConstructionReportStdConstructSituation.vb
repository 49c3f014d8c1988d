' Fills the construction-status confirmation sheet with one row per dwelling unit on a virtual
' Excel sheet. UpdateVirtualExcelSheet writes the header and footer and turns page-break markers
' into breaks. It then collects the type name, unit number and floor of each kept room, in room
' order, into a details array. Finally it writes those rows at increasing offsets from the
' item-name cells.
Imports Belsara.VirtualExcel
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

<Serializable()>
Public Class PrintSheetOfConstructionReportStdConstructSituation
    Inherits PrintSheetExportBase

    ''' <summary>
    ''' Parent print document received by the constructor and returned by BookBase.
    ''' </summary>
    Private _parentBookObject As PrintDocumentBase
    Private _recordsOfPage As Integer

    ''' <summary>
    ''' 室一覧
    ''' </summary>
    ''' <param name="printDocument"></param>
    ''' <param name="pageNumber"></param>
    Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
        MyBase.New(printDocument, pageNumber)

        _parentBookObject = printDocument
    End Sub


    ''' <summary>
    ''' 親帳票のシートを取得する
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
        Get
            Return _parentBookObject
        End Get
    End Property

    ''' <summary>
    ''' シート名称
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property SheetName() As String
        Get
            Return "施工状況確認書"
        End Get
    End Property

    ''' <summary>
    ''' 出力内容の更新
    ''' </summary>
    ''' <param name="exSheet"></param>
    Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean

        '１、ヘッダー・フッターの設定
        HeaderFooterWrite(exSheet)

        Dim roomDetails() As details
        Dim rcount As Integer

        Dim setPos As Integer = &H0
        Dim showRoom As Integer
        Dim room As ZALLALOR.DiagramRoom
        Dim usedRoom As Boolean
        Dim modRoom As ModifyRoom
        Dim clearStart As Integer


        '▼改ページの挿入
        clearStart = &H2706
        Do
            '開始位置
            setPos = exSheet.GetRow(clearStart)
            If setPos Then
                exSheet.SetValue(clearStart, "")
                exSheet.XlBook.Pos(0, setPos).Break = True
                exSheet.PageCountOfVertical += 1
                setPos = &H0
            End If
            clearStart += 1
        Loop While clearStart <= &H270F
        '▲改ページの挿入

        ReDim roomDetails(_document.DiagramRoot.Rooms.Count)
        ' roomDetails was given an upper bound of Rooms.Count, so it has Count + 1 slots. rcount
        ' counts only the filled ones, and rooms skipped below leave unused slots at the end.
        rcount = 0

        '各室とループ
        For Each room In _document.DiagramRoot.Rooms.ToOrderItems

            '住戸以外は無視
            If Not room.IsValidUnit Then Continue For
            '内容のある室かを判定
            usedRoom = True

            '変更の場合は追加しても削除してなるものは無視する。
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                ' In change mode a room is kept only if some ModifyRoom has a CurrentRoom with the
                ' same Text, and entries whose CurrentRoom is Nothing never match. In any other
                ' mode every valid unit is kept.
                usedRoom = False
                For Each modRoom In _document.ModifyRooms
                    If modRoom.CurrentRoom IsNot Nothing AndAlso room.Text = modRoom.CurrentRoom.Text Then
                        usedRoom = True
                        Exit For
                    End If
                Next
            End If

            '指定の場合
            If usedRoom Then

                '記載
                With roomDetails(rcount)
                    ' Because details is a Structure, the With block writes into the array element
                    ' itself rather than into a copy.
                    .タイプ名 = room.DerivedPlanTypeName
                    .住戸番号 = room.Text
                    .階 = room.Floor.Text
                End With
                rcount += 1

            End If
        Next


        '▼出力
        setPos = &H0
        '項目名称
        For showRoom = &H0 To rcount - 1

            ' Each value goes at row offset setPos from its item cell, with column offset 0. For
            ' example, three kept rooms land at offsets 0, 1 and 2, and with no kept rooms nothing
            ' is written.
            exSheet.SetValue(CellKeys.タイプ名, setPos, 0, roomDetails(showRoom).タイプ名)
            exSheet.SetValue(CellKeys.住戸番号, setPos, 0, roomDetails(showRoom).住戸番号)
            exSheet.SetValue(CellKeys.階, setPos, 0, roomDetails(showRoom).階)
            setPos += 1

        Next

        Return True

    End Function

    Private Enum CellKeys

        tailOfPage = 999
        tailOfData = 1000

        ' 項目名称
        番号 = 100
        タイプ名 = 110
        住戸番号 = 120
        階 = 130

        ' 改ページ
        改ページ始点 = 9990
        改ページ終点 = 9999

    End Enum

    ''' <summary>
    ''' One row of the room list: タイプ名 is filled from DerivedPlanTypeName, 住戸番号 from the room's
    ''' Text, and 階 from its floor's Text.
    ''' </summary>
    Private Structure details
        Public 番号 As String
        Public タイプ名 As String
        Public 住戸番号 As String
        Public 階 As String
    End Structure

End Class
End Namespace
