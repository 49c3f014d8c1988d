' Sets up the sheets of the application summary page and moves person data between those sheets
' and a lookup dialog. It attaches read-only combo box editors, filled from fixed lists, to fixed
' cells of the person sheets. It also builds the evaluation item sheet with grouped, merged
' captions and wires the other-manager and other-contractor buttons. DataRegist and DataReference
' both open an ApplicationApplicantReference dialog and hand its CurrentData to DataReflect, which
' writes into the same cells DataRegist reads, so the cell layouts in those two methods must
' change together. Applicant, agent and client share one layout, designer and manager share a
' second, and contractor uses a third whose address block starts one row higher.
Imports Belsara
Imports Belsara.BaseCollections
Imports Belsara.Utilitys
Imports Belsara.ElTabelle
Imports Belsara.DataControls
Imports Belsara.CommonDataObjects
Imports Belsara.FixedDataObjects
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Extender
Imports GrapeCity.Win.ElTabelleSheet.Editors
Imports GrapeCity.Win.ElTabelleSheet.Extenders
Imports System.Linq

Namespace ZALLALOR
Partial Public Class ApplicationSummary
  Inherits WorkPageFormBase


  ''' <summary>
  ''' 他の管理建築士及び管理建築士事務所ボタン初期化
  ''' </summary>
  Private Sub InitializeOtherManagerAndContractorButtons()
    '他の管理建築士ボタン初期化
    Me._referManagersPart1.Tag = Me._managersPart1
    ' Each button's Tag holds the part sheet it sits beside, and the refer and regist buttons of
    ' one part hold the same sheet.
    Me._referManagersPart2.Tag = Me._managersPart2
    Me._referManagersPart3.Tag = Me._managersPart3
    Me._referManagersPart4.Tag = Me._managersPart4
    Me._referManagersPart5.Tag = Me._managersPart5
    ' All ten manager buttons share one Click handler, so a click reaches the same code whichever
    ' part or action it came from; only the sender and its Tag differ.
    AddHandler Me._referManagersPart1.Click, AddressOf EditOtherManagers
    AddHandler Me._referManagersPart2.Click, AddressOf EditOtherManagers
    AddHandler Me._referManagersPart3.Click, AddressOf EditOtherManagers
    AddHandler Me._referManagersPart4.Click, AddressOf EditOtherManagers
    AddHandler Me._referManagersPart5.Click, AddressOf EditOtherManagers
    Me._registManagersPart1.Tag = Me._managersPart1
    Me._registManagersPart2.Tag = Me._managersPart2
    Me._registManagersPart3.Tag = Me._managersPart3
    Me._registManagersPart4.Tag = Me._managersPart4
    Me._registManagersPart5.Tag = Me._managersPart5
    AddHandler Me._registManagersPart1.Click, AddressOf EditOtherManagers
    AddHandler Me._registManagersPart2.Click, AddressOf EditOtherManagers
    AddHandler Me._registManagersPart3.Click, AddressOf EditOtherManagers
    AddHandler Me._registManagersPart4.Click, AddressOf EditOtherManagers
    AddHandler Me._registManagersPart5.Click, AddressOf EditOtherManagers
    '他の管理建築士事務所ボタン初期化
    Me._referContractorPart1.Tag = Me._contractorPart1
    ' Same wiring as the managers above, pairing each contractor button with its contractor part
    ' sheet and the shared EditOtherContractors handler.
    Me._referContractorPart2.Tag = Me._contractorPart2
    Me._referContractorPart3.Tag = Me._contractorPart3
    Me._referContractorPart4.Tag = Me._contractorPart4
    Me._referContractorPart5.Tag = Me._contractorPart5
    AddHandler Me._referContractorPart1.Click, AddressOf EditOtherContractors
    AddHandler Me._referContractorPart2.Click, AddressOf EditOtherContractors
    AddHandler Me._referContractorPart3.Click, AddressOf EditOtherContractors
    AddHandler Me._referContractorPart4.Click, AddressOf EditOtherContractors
    AddHandler Me._referContractorPart5.Click, AddressOf EditOtherContractors
    Me._registContractorPart1.Tag = Me._contractorPart1
    Me._registContractorPart2.Tag = Me._contractorPart2
    Me._registContractorPart3.Tag = Me._contractorPart3
    Me._registContractorPart4.Tag = Me._contractorPart4
    Me._registContractorPart5.Tag = Me._contractorPart5
    AddHandler Me._registContractorPart1.Click, AddressOf EditOtherContractors
    AddHandler Me._registContractorPart2.Click, AddressOf EditOtherContractors
    AddHandler Me._registContractorPart3.Click, AddressOf EditOtherContractors
    AddHandler Me._registContractorPart4.Click, AddressOf EditOtherContractors
    AddHandler Me._registContractorPart5.Click, AddressOf EditOtherContractors
  End Sub

  ''' <summary>
  ''' データ読込
  ''' </summary>
  Protected Sub LoadData()
    '都道府県(コンボボックス)
    Dim wPrefectureTypeEditor As New GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor
    ' One editor is built per fixed list and then assigned to every matching cell below; setting
    ' Editable to False turns off free text so the cell takes only listed items.
    wPrefectureTypeEditor.Items.Clear()
    For Each wType As DataFixedKeyObjectItem(Of PrefectureTypes, PrefectureTypeKeys) In FixedDatas.PrefectureTypes
      wPrefectureTypeEditor.Items.Add(wType)
    Next
    wPrefectureTypeEditor.Editable = False
    ' Column 2, row 5 is the prefecture cell that DataRegist and DataReflect use in both the
    ' applicant/agent/client layout and the designer/manager layout.
    Me.ComboBoxDataBindOnElTabelleSheet(Me._applicant, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._agent, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._client, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designer, wPrefectureTypeEditor, 2, 5)
    ' Designer and manager sheets also get the prefecture list at column 3, row 3, which
    ' DataRegist reads as 事務所入力.
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designer, wPrefectureTypeEditor, 3, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._manager, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._manager, wPrefectureTypeEditor, 3, 3)
    ' Contractor sheets take the prefecture at row 4, not row 5, because the contractor layout in
    ' DataRegist starts its address one row higher.
    Me.ComboBoxDataBindOnElTabelleSheet(Me._contractor, wPrefectureTypeEditor, 2, 4)
    '他の申請者
    Me.ComboBoxDataBindOnElTabelleSheet(Me._applicantsPart1, wPrefectureTypeEditor, 2, 5)
    ' The five extra parts of each role repeat the cell layout of that role's main sheet, so any
    ' move of a cell must be repeated on the main sheet and on all five parts.
    Me.ComboBoxDataBindOnElTabelleSheet(Me._applicantsPart2, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._applicantsPart3, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._applicantsPart4, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._applicantsPart5, wPrefectureTypeEditor, 2, 5)
    '他の代理者
    Me.ComboBoxDataBindOnElTabelleSheet(Me._clientsPart1, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._clientsPart2, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._clientsPart3, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._clientsPart4, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._clientsPart5, wPrefectureTypeEditor, 2, 5)
    '他の設計者
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart1, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart2, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart3, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart4, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart5, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart1, wPrefectureTypeEditor, 3, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart2, wPrefectureTypeEditor, 3, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart3, wPrefectureTypeEditor, 3, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart4, wPrefectureTypeEditor, 3, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart5, wPrefectureTypeEditor, 3, 3)
    '他の管理建築士
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart1, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart2, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart3, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart4, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart5, wPrefectureTypeEditor, 2, 5)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart1, wPrefectureTypeEditor, 3, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart2, wPrefectureTypeEditor, 3, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart3, wPrefectureTypeEditor, 3, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart4, wPrefectureTypeEditor, 3, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart5, wPrefectureTypeEditor, 3, 3)
    '他の管理建築士事務所
    Me.ComboBoxDataBindOnElTabelleSheet(Me._contractorPart1, wPrefectureTypeEditor, 2, 4)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._contractorPart2, wPrefectureTypeEditor, 2, 4)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._contractorPart3, wPrefectureTypeEditor, 2, 4)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._contractorPart4, wPrefectureTypeEditor, 2, 4)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._contractorPart5, wPrefectureTypeEditor, 2, 4)

    '資格
    Dim wArchitectLicenseEditor As New GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor
    wArchitectLicenseEditor.Items.Clear()
    For Each wType As DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys) In FixedDatas.ArchitectLicenseTypes
      wArchitectLicenseEditor.Items.Add(wType)
    Next
    wArchitectLicenseEditor.Editable = False
    ' The license list goes to column 2, row 0, the cell DataRegist reads as 資格 for designers and
    ' managers.
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designer, wArchitectLicenseEditor, 2, 0)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart1, wArchitectLicenseEditor, 2, 0)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart2, wArchitectLicenseEditor, 2, 0)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart3, wArchitectLicenseEditor, 2, 0)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart4, wArchitectLicenseEditor, 2, 0)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart5, wArchitectLicenseEditor, 2, 0)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._manager, wArchitectLicenseEditor, 2, 0)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart1, wArchitectLicenseEditor, 2, 0)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart2, wArchitectLicenseEditor, 2, 0)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart3, wArchitectLicenseEditor, 2, 0)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart4, wArchitectLicenseEditor, 2, 0)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart5, wArchitectLicenseEditor, 2, 0)
    '事務所資格
    Dim wArchitectsOfficeEditor As New GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor
    wArchitectsOfficeEditor.Items.Clear()
    For Each wType As DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys) In FixedDatas.ArchitectsOfficeTypes
      wArchitectsOfficeEditor.Items.Add(wType)
    Next
    wArchitectsOfficeEditor.Editable = False
    ' The office type list goes to column 2, row 3, read as 事務所資格 in the designer/manager layout;
    ' the contractor layout keeps its 事務所資格 at row 2 and gets no editor here.
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designer, wArchitectsOfficeEditor, 2, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart1, wArchitectsOfficeEditor, 2, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart2, wArchitectsOfficeEditor, 2, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart3, wArchitectsOfficeEditor, 2, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart4, wArchitectsOfficeEditor, 2, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._designersPart5, wArchitectsOfficeEditor, 2, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._manager, wArchitectsOfficeEditor, 2, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart1, wArchitectsOfficeEditor, 2, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart2, wArchitectsOfficeEditor, 2, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart3, wArchitectsOfficeEditor, 2, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart4, wArchitectsOfficeEditor, 2, 3)
    Me.ComboBoxDataBindOnElTabelleSheet(Me._managersPart5, wArchitectsOfficeEditor, 2, 3)
  End Sub
  ''' <summary>
  ''' シートの初期化
  ''' </summary>
  Private Sub evaluatItemSheet_Initialize()
    With Me._evaluatItemSheet
      ' Placing the sheet inside the scroll panel lets it scroll with the rest of the page.
      .Parent = Me._scrollPanel
      '行数を設定　全ての行にデータが有る。最後にグルーピング表示用のEND追加
      .MaxRows = FixedDatas.EvaluationItemTypes.Count + 1
      .Item(0, .MaxRows - 1).Text = "END"
      .Rows(.MaxRows - 1).Hidden = True
      '項目行からの相対行番号
      Dim wRowIndex As Integer = 0
      ' Starting from None makes the first visible item write its group caption, as long as that
      ' item's AssessItemType is not None.
      Dim wBeforeType As AssessItemKeys = AssessItemKeys.None
      For Each wType As EvaluationItemType In FixedDatas.EvaluationItemTypes
        '項目タイプが長期の場合
        If wType.Key = EvaluationItemTypeKeys.長期要否 OrElse wType.Key = EvaluationItemTypeKeys.長期不適 Then
          .Rows(wRowIndex).Hidden = True
          wRowIndex += 1
        Else
          ' A caption goes in column 0 only on the first row of each run of the same
          ' AssessItemType; the following rows of that run keep column 0 empty.
          If wType.AssessItemType <> wBeforeType Then
            Select Case wType.AssessItemType
              Case AssessItemKeys.温熱環境
                ' The 温熱環境 group gets an extra line after its note, so its caption cell holds two
                ' lines.
                Dim wText As String = FixedDatas.AssessItemTypes.Item(wType.AssessItemType).Note & vbCrLf & "※5-1及び5-2を選択することも可能です"
                .Item(0, wRowIndex).Text = wText
              Case Else
                .Item(0, wRowIndex).Text = FixedDatas.AssessItemTypes.Item(wType.AssessItemType).Note
            End Select
            wBeforeType = wType.AssessItemType
          End If
          ' Column 1 holds every visible item's own note, whether or not the row starts a group.
          .Item(1, wRowIndex).Text = wType.Note
          wRowIndex += 1
        End If
      Next
      ' A group's rows in column 0 are merged when the next non-empty caption is found. For
      ' example, with captions at rows 0 and 3 and END at row 7, I=3 merges rows 0 to 2 and I=7
      ' merges rows 3 to 6; row 0 itself merges nothing.
      Dim wMargeIndex As Integer = 0
      For I As Integer = 0 To .MaxRows - 1
        If .Item(0, I).Text.Length > 0 Then
          If I > 0 AndAlso wMargeIndex < I Then
            .Merge(New Range(0, wMargeIndex, 0, I - 1))
          End If
          wMargeIndex = I
        End If
      Next
    End With
  End Sub




  ''' <summary>
  ''' Moves the sheet's current cell to (col, row) and sets that cell's editor, so each call also
  ''' changes CellPosition. Arguments are column first, then row, matching the Item(column, row)
  ''' calls elsewhere in this class.
  ''' </summary>
  Private Sub ComboBoxDataBindOnElTabelleSheet(ByVal sheets As GrapeCity.Win.ElTabelleSheet.Sheet, ByVal comboBoxEditor As GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor, ByVal col As Integer, ByVal row As Integer)
    sheets.CellPosition = New Position(col, row)
    sheets.CellEditor = comboBoxEditor
  End Sub


  ''' <summary>
  ''' データベース登録ダイアログの表示品目再配置処理
  ''' </summary>
  Private Sub DataRegist(ByVal sheet As Sheet, ByVal targetType As ApplicationApplicantReference.ReferenceTypes)
    ' Collects the sheet's current values into a record whose fields are read from cells chosen by
    ' targetType; a type outside the three cases leaves the record unfilled.
    Dim wRegist As New ApplicantStruct
    Select Case targetType
      Case ApplicationApplicantReference.ReferenceTypes.ApplicantMain, ApplicationApplicantReference.ReferenceTypes.Agent, ApplicationApplicantReference.ReferenceTypes.Client
        ' Applicant, agent and client: rows 0 to 3 hold company and person names with their kana,
        ' row 4 the postal code, row 5 the prefecture (column 2) and city (column 4), row 6 the
        ' town, row 7 the street number and row 8 the phone number.
        wRegist.会社名カナ = sheet.Item(2, 0).Text
        wRegist.会社名 = sheet.Item(2, 1).Text
        wRegist.氏名カナ = sheet.Item(2, 2).Text
        wRegist.氏名 = sheet.Item(2, 3).Text
        wRegist.郵便番号 = sheet.Item(2, 4).Text
        wRegist.都道府県 = sheet.Item(2, 5).Text
        wRegist.市区郡 = sheet.Item(4, 5).Text
        wRegist.区町村 = sheet.Item(2, 6).Text
        wRegist.番地 = sheet.Item(2, 7).Text
        wRegist.電話番号 = sheet.Item(2, 8).Text
      ' Designer and manager: row 0 holds the license in columns 2, 3 and 5, and row 3 holds the
      ' office type in the same three columns. The address block keeps the same rows as the
      ' applicant layout.
      Case ApplicationApplicantReference.ReferenceTypes.Designer, ApplicationApplicantReference.ReferenceTypes.Manager
        wRegist.資格 = sheet.Item(2, 0).Text
        wRegist.資格入力 = sheet.Item(3, 0).Text
        wRegist.登録 = sheet.Item(5, 0).Text
        wRegist.氏名 = sheet.Item(2, 1).Text
        wRegist.会社名 = sheet.Item(2, 2).Text
        wRegist.事務所資格 = sheet.Item(2, 3).Text
        wRegist.事務所入力 = sheet.Item(3, 3).Text
        wRegist.知事登録 = sheet.Item(5, 3).Text
        wRegist.郵便番号 = sheet.Item(2, 4).Text
        wRegist.都道府県 = sheet.Item(2, 5).Text
        wRegist.市区郡 = sheet.Item(4, 5).Text
        wRegist.区町村 = sheet.Item(2, 6).Text
        wRegist.番地 = sheet.Item(2, 7).Text
        wRegist.電話番号 = sheet.Item(2, 8).Text
      ' Contractor: company, name and office type fill rows 0 to 2, and the address block starts
      ' at row 3, one row higher than the other layouts.
      Case ApplicationApplicantReference.ReferenceTypes.Contractor
        wRegist.会社名 = sheet.Item(2, 0).Text
        wRegist.氏名 = sheet.Item(2, 1).Text
        wRegist.事務所資格 = sheet.Item(2, 2).Text
        wRegist.知事登録 = sheet.Item(5, 2).Text
        wRegist.郵便番号 = sheet.Item(2, 3).Text
        wRegist.都道府県 = sheet.Item(2, 4).Text
        wRegist.市区郡 = sheet.Item(4, 4).Text
        wRegist.区町村 = sheet.Item(2, 5).Text
        wRegist.番地 = sheet.Item(2, 6).Text
        wRegist.電話番号 = sheet.Item(2, 7).Text
    End Select

    ' The record is tagged with the numeric reference type, the same value the count below
    ' compares against.
    wRegist.DataType = CInt(targetType)

    Dim wReference As New ApplicationApplicantReference(Me._root, WorkPageContainerKeys.None)
    wReference.ReferenceType = targetType
    wReference.CurrentData = wRegist

    ' Counts stored records of this type to decide the dialog mode. For example, if
    ' MaxRecordOfType were 3 and 3 records of this type existed, the dialog would open in
    ' OverWrite; with 2 it would open in EditNew.
    Dim wCollection As ApplicantCollection = Me._root.CommonData.Applicants
    Dim wCount As Integer = 0
    For Each wItem As Applicant In wCollection
      Dim wData As ApplicantStruct = wItem.ApplicantData
      If wData.DataType = CInt(targetType) Then
        wCount += 1
      End If
    Next
    If wCount >= wCollection.MaxRecordOfType Then
      wReference.ReferenceMode = ApplicationApplicantReference.ReferenceModes.OverWrite
    Else
      wReference.ReferenceMode = ApplicationApplicantReference.ReferenceModes.EditNew
    End If

    ' Whatever CurrentData holds after the dialog closes is written back to the sheet through
    ' DataReflect.
    Dim wResult As DialogResult = wReference.ShowDialog
    DataReflect(sheet, targetType, wReference.CurrentData)
  End Sub
  ''' <summary>
  '''   データベース照会/登録の結果の表示を再配置処理
  ''' </summary>
  ''' <param name="sheet">シート</param>
  ''' <param name="targetType">登録対照者種別</param>
  Private Sub DataReference(ByVal sheet As Sheet, ByVal targetType As ApplicationApplicantReference.ReferenceTypes)
    Dim wReference As New ApplicationApplicantReference(Me._root, WorkPageContainerKeys.None)
    ' Refer mode opens the dialog for picking an existing record of targetType rather than
    ' creating one.
    wReference.ReferenceMode = ApplicationApplicantReference.ReferenceModes.Refer
    wReference.ReferenceType = targetType
    Dim wResult As DialogResult = wReference.ShowDialog
    ' Cancel leaves the sheet untouched; any other result copies the chosen data in.
    If wResult = Windows.Forms.DialogResult.Cancel Then
      Return
    End If
    DataReflect(sheet, targetType, wReference.CurrentData)
  End Sub
  ''' <summary>
  ''' Writes a record into the sheet using the same per-type cells that DataRegist reads, so data
  ''' taken from a sheet and reflected back lands in its original cells.
  ''' </summary>
  Private Sub DataReflect(ByVal sheet As Sheet, ByVal targetType As ApplicationApplicantReference.ReferenceTypes, ByVal resultData As ApplicantStruct)
    Select Case targetType
      Case ApplicationApplicantReference.ReferenceTypes.ApplicantMain, ApplicationApplicantReference.ReferenceTypes.Agent, ApplicationApplicantReference.ReferenceTypes.Client
        sheet.Item(2, 0).Text = resultData.会社名カナ
        sheet.Item(2, 1).Text = resultData.会社名
        sheet.Item(2, 2).Text = resultData.氏名カナ
        sheet.Item(2, 3).Text = resultData.氏名
        sheet.Item(2, 4).Text = resultData.郵便番号
        sheet.Item(2, 5).Text = resultData.都道府県
        sheet.Item(4, 5).Text = resultData.市区郡
        sheet.Item(2, 6).Text = resultData.区町村
        sheet.Item(2, 7).Text = resultData.番地
        sheet.Item(2, 8).Text = resultData.電話番号
      ' Cells are set in a different order from DataRegist, but each field maps to the same cell,
      ' including the license and office cells in columns 3 and 5.
      Case ApplicationApplicantReference.ReferenceTypes.Designer, ApplicationApplicantReference.ReferenceTypes.Manager
        sheet.Item(2, 2).Text = resultData.会社名
        sheet.Item(2, 1).Text = resultData.氏名
        sheet.Item(2, 4).Text = resultData.郵便番号
        sheet.Item(2, 5).Text = resultData.都道府県
        sheet.Item(4, 5).Text = resultData.市区郡
        sheet.Item(2, 6).Text = resultData.区町村
        sheet.Item(2, 7).Text = resultData.番地
        sheet.Item(2, 8).Text = resultData.電話番号
        sheet.Item(2, 0).Text = resultData.資格
        sheet.Item(3, 0).Text = resultData.資格入力
        sheet.Item(5, 0).Text = resultData.登録
        sheet.Item(2, 3).Text = resultData.事務所資格
        sheet.Item(3, 3).Text = resultData.事務所入力
        sheet.Item(5, 3).Text = resultData.知事登録
      ' The contractor layout sets no kana fields, and its address block is one row higher,
      ' matching DataRegist.
      Case ApplicationApplicantReference.ReferenceTypes.Contractor
        sheet.Item(2, 0).Text = resultData.会社名
        sheet.Item(2, 1).Text = resultData.氏名
        sheet.Item(2, 2).Text = resultData.事務所資格
        sheet.Item(5, 2).Text = resultData.知事登録
        sheet.Item(2, 3).Text = resultData.郵便番号
        sheet.Item(2, 4).Text = resultData.都道府県
        sheet.Item(4, 4).Text = resultData.市区郡
        sheet.Item(2, 5).Text = resultData.区町村
        sheet.Item(2, 6).Text = resultData.番地
        sheet.Item(2, 7).Text = resultData.電話番号
    End Select
  End Sub
End Class
End Namespace
