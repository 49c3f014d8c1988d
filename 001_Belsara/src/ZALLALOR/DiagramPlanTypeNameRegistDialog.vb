' Shows the plan type names from the common data file in a one-column sheet, lets the user edit
' them, and writes the result back when OK is clicked. LoadDatas opens the common file, ties each
' row to its PlanTypeName object and appends a requested name in red if it is missing. SaveDatas
' walks the rows to update or add objects, renumbers them in row order, removes dropped ones and
' saves. While editing, column 0 text is trimmed to 17 as measured by LenB.
Option Strict On
Option Explicit On

Imports Belsara.DialogObjects
Imports Belsara.CommonDataObjects
Imports Grapecity.Win.ElTabelleSheet

Namespace ZALLALOR
Public Class DiagramPlanTypeNameRegistDialog
    Inherits DialogBase


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    '============================================================================
    ' <summary>
    ' Windows フォーム用コンストラクタ
    ' </summary>
    ' <param name="root">ルートオブジェクト</param>
    ' <param name="addPlanTypeName">追加する設計タイプ名</param>
    Public Sub New(ByVal root As Root, ByVal addPlanTypeName As String)

        MyBase.New(root)

        InitializeComponent()

        '各シートの初期化
        InitializeForm()

        '各シートへのデータのセット
        LoadDatas(addPlanTypeName)

        'ヘルプ
        root.SetHelpTopic(Me, HelpTopicIDs.設計タイプ名登録ツール)

    End Sub

    '============================================================================
    ' <summary>
    ' データの設定
    ' </summary>
    Public Sub LoadDatas(ByVal addPlanTypeName As String)
        'CommonData読込
        Dim commonFile As String = Me.Root.AppConfig.CommonFilePath & "\" & Belsara.CommonDataObjects.CommonData.CommonFileName & Belsara.CommonDataObjects.CommonData.DefaultFileExtension
        ' Reopening the common file before filling the sheet makes the rows show what is stored on
        ' disk, which SaveDatas later overwrites through CommonData.Save.
        Me.Root.CommonData.Open(commonFile)
        Dim sheet As Sheet = _sheet
        '行の高さを設定
        sheet.Rows.SetAllRowsHeight(Belsara.ElTabelle.EditManager.BaseRowHeight)
        '行の設定
        Dim ct As Integer = 0
        Dim isExist AS Boolean = False
        For Each planTypeName As Belsara.CommonDataObjects.PlanTypeName In Me.Root.CommonData.PlanTypeNames
            ' The row Tag holds the PlanTypeName object, so SaveDatas can tell edited existing
            ' rows from new, untagged ones.
            sheet.Rows(ct).Tag = planTypeName
            sheet(0, ct).Text = planTypeName.Text
            If planTypeName.Text = addPlanTypeName Then isExist = True
            ct += 1
        Next

        ' With three stored names and a requested name not among them, that name goes in row 3,
        ' shown red and made active; having no Tag, it is added as a new entry if the user saves.
        If Not isExist And addPlanTypeName.Length > 0 Then
            sheet(0, ct).Text = addPlanTypeName
            sheet(0, ct).ForeColor = Drawing.Color.Red
            sheet.ActivePosition = New Position(0, ct)
        End If

    End Sub

    '============================================================================
    ' <summary>
    ' データの保存
    ' </summary>
    Public Sub SaveDatas()
        Dim sheet As Sheet = _sheet

        Dim planTypeNames As Belsara.CommonDataObjects.PlanTypeNameCollection = Me.Root.CommonData.PlanTypeNames
        Dim exists As New List(Of PlanTypeName)
        '既存＆新規データの反映
        For rowNo As Integer = 0 To sheet.MaxRows - 1
            Dim planTypeName As PlanTypeName = _
                DirectCast(sheet.Rows(rowNo).Tag, PlanTypeName)
            ' ByteCutString cuts the text to the cell editor's MaxLength; rows left empty are
            ' skipped, so their stored objects are removed afterwards.
            Dim txt As String = ByteCutString(sheet(0, rowNo).Text, CType(sheet(0, rowNo).Editor, Editors.TextEditor).MaxLength)
            If txt.Length = 0 Then
                '設計タイプ名がない場合はパス
                Continue For
            End If

            If planTypeName Is Nothing Then
                '新規登録
                planTypeName = planTypeNames.Add()
            End If
            '更新

            planTypeName.Text = txt
            ' Indexes follow kept rows only: if rows 0 and 2 have names and row 1 is empty, they
            ' get indexes 0 and 1.
            planTypeName.SetIndex(exists.Count)
            exists.Add(planTypeName)
        Next
        '削除されたデータの削除
        For planTypeNameIndx As Integer = planTypeNames.Count - 1 To 0 Step -1
            If Not exists.Contains(planTypeNames.ItemAt(planTypeNameIndx)) Then
                '削除する
                planTypeNames.RemoveAt(planTypeNameIndx)
            End If
        Next
        Me.Root.CommonData.Save()

    End Sub
    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click

        SaveDatas()

    End Sub

    Private Sub _sheet_TextChanged(ByVal sender As Object, ByVal e As Grapecity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _sheet.ValueChanged
        Dim col As Integer = e.Position.Column
        Dim row As Integer = e.Position.Row
        If col = 0 Then
            With _sheet
                Dim maxLen As Integer = 17
                Dim left_s As String = .Item(col, row).Text
                If LenB(left_s) > maxLen Then
                    Dim mid_s As String = MidB(left_s, maxLen, 2)
                    ' A Shift_JIS byte count larger than the character count means the piece at
                    ' position 17 holds a double-byte character, so the text is cut at 16 instead
                    ' of 17 to keep that character whole.
                    If System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(mid_s) <> Len(mid_s) Then
                        .Item(col, row).Text = MidB(left_s, 1, maxLen - 1)
                    Else
                        .Item(col, row).Text = MidB(left_s, 1, maxLen)
                    End If
                End If
            End With
        End If
    End Sub
End Class

End Namespace
