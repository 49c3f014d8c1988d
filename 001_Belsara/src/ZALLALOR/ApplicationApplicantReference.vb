' Shows a dialog for choosing, entering, editing and deleting person or company records
' (applicants, agents, clients, designers, managers, contractors) stored in the shared common data
' file. ReferenceType decides which of three entry sheets is visible (_applicant, _designer or
' _contractor). The list sheet _resaltList shows only stored records of that type, each identified
' by the index key in its column 2. Callers set ReferenceType, ReferenceMode and CurrentData
' before the form is first activated, and the Activated handler applies them once.
' getApplicantData copies a record into the visible sheet and remembers its key in _editData;
' setApplicantData reads the sheet back into a record, which the submit handler returns through
' CurrentData and, outside Refer mode, stores and saves.
Imports ZALLALOR.ZALLALORConstants
Imports Belsara.CommonDataObjects
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Namespace ZALLALOR
Public Class ApplicationApplicantReference

    ''' <summary>
    ''' Caption of the submit button in the entry modes. The designer sheet also writes this same
    ''' text into its column 4 label cell.
    ''' </summary>
    Private Const ButtonEntryText As String = "登録"
    ''' <summary>
    ''' Caption of the submit button in Refer mode, where submitting only returns the selected
    ''' record.
    ''' </summary>
    Private Const ButtonReferText As String = "選択"

    ''' <summary>
    ''' Refer only selects an existing record. EditNew adds a record, Update replaces the selected
    ''' record after the edit button is pressed, and OverWrite replaces the selected list record
    ''' with the data passed in through CurrentData.
    ''' </summary>
    Public Enum ReferenceModes
        Refer
        EditNew
        Update
        OverWrite
    End Enum

    ''' <summary>
    ''' ApplicantMain, Agent and Client use the _applicant sheet; Designer and Manager use the
    ''' _designer sheet; Contractor uses the _contractor sheet. Applicant has no sheet:
    ''' getApplicantData returns early for it, and Activated shows no entry sheet for it.
    ''' </summary>
    Public Enum ReferenceTypes
        ApplicantMain   'アルテェル申請者
        Applicant       '構造申請者
        Agent           '代理申請者
        Client          '建築主
        Designer        '設計者
        Manager         '工事監理者
        Contractor      '工事施工者
    End Enum

    ''' <summary>
    ''' Each member's ordinal is the row index of that field in the _applicant sheet. For example,
    ''' 電話番号 is row 8, which is why _applicant_KeyDown treats row 8 as the last row.
    ''' </summary>
    Private Enum ApplicationFields
        会社名フリガナ
        会社名
        氏名フリガナ
        氏名
        郵便番号
        都道府県＿市区郡
        区町村
        番地
        電話番号
    End Enum
    ''' <summary>
    ''' Column 2 holds the value of every applicant field. Column 4 holds only the second part of
    ''' the split prefecture/city row.
    ''' </summary>
    Private Const ApplicationColumnLeft As Integer = (2)
    Private Const ApplicationColumnRight As Integer = (4)

    ''' <summary>
    ''' Member ordinals are row indexes in the _designer sheet. Row 0 carries the license type, the
    ''' license authority and the registration number in three columns. Row 3 carries the same three
    ''' columns for the office.
    ''' </summary>
    Private Enum DesignerFields
        資格＿登録
        氏名
        事務所名
        事務所名＿知事登録
        郵便番号
        都道府県＿市区郡
        区町村
        番地
        電話番号
    End Enum
    ''' <summary>
    ''' The value columns of the designer sheet. Main (2) holds the primary value, Sub (3) holds the
    ''' authority, City (4) holds the city part of row 5, and Num (5) holds registration numbers.
    ''' </summary>
    Private Const DesignerColumnMain As Integer = (2)
    Private Const DesignerColumnSub As Integer = (3)
    Private Const DesignerColumnCity As Integer = (4)
    Private Const DesignerColumnNum As Integer = (5)

    ''' <summary>
    ''' Member ordinals are row indexes in the _contractor sheet. 電話番号 is row 7, the last row, which
    ''' _contractor_KeyDown relies on.
    ''' </summary>
    Private Enum ContractorFields
        会社名
        氏名
        建設業の許可
        郵便番号
        都道府県＿市区郡
        区町村
        番地
        電話番号
    End Enum
    ''' <summary>
    ''' Same column layout as the designer sheet: main value in 2, city in 4, and the permit number
    ''' in 5.
    ''' </summary>
    Private Const ContractorColumnMain As Integer = (2)
    Private Const ContractorColumnSub As Integer = (3)
    Private Const ContractorColumnCity As Integer = (4)
    Private Const ContractorColumnNum As Integer = (5)

    Private _ReferenceMode As ReferenceModes
    ''' <summary>
    ''' Read only once, by the first Activated event, to pick captions and locking.
    ''' _EditUpdate_Click changes it to Update, and _submit_Click branches on it.
    ''' </summary>
    Public Property ReferenceMode() As ReferenceModes
        Get
            Return _ReferenceMode
        End Get
        Set(ByVal value As ReferenceModes)
            _ReferenceMode = value
        End Set
    End Property

    Private _ReferenceType As ReferenceTypes
    ''' <summary>
    ''' Decides which entry sheet is shown and which record type the list holds. It must be set
    ''' before the form is first activated.
    ''' </summary>
    Public Property ReferenceType() As ReferenceTypes
        Get
            Return _ReferenceType
        End Get
        Set(ByVal value As ReferenceTypes)
            _ReferenceType = value
        End Set
    End Property

    Private _referData As ApplicantStruct
    ''' <summary>
    ''' On input, holds the record that EditNew and OverWrite load into the sheet. After a
    ''' successful submit, holds the record that was read back from the sheet.
    ''' </summary>
    Public Property CurrentData() As ApplicantStruct
        Get
            Return _referData
        End Get
        Set(ByVal value As ApplicantStruct)
            _referData = value
        End Set
    End Property
    ''' <summary>
    ''' Parameterless constructor for the forms designer. It sets up no root, no common data and no
    ''' editors.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Public Sub New(ByVal root As ZALLALOR.Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent の呼び出しの後で初期化を追加します。
        Me._applicant.Hide()
        Me._designer.Hide()
        Me._contractor.Hide()

        Me.InitializeControlDesignSettings(Me)

        root.SetHelpTopic(Me, HelpTopicIDs.ApplicationApplicantReference)

        ' Arms the one-time setup in the Activated handler.
        _firstActivated = True

        ' The common data file is opened here, before any handler reads
        ' _root.CommonData.Applicants for the list, for key numbering or for saving.
        Dim commonDataPath As String = _
            _root.AppConfig.CommonFilePath & "\" & CommonData.CommonFileName & CommonData.DefaultFileExtension

        _root.CommonData.Open(commonDataPath)

        '↓テキストエディタ
        Dim _editor As GrapeCity.Win.ElTabelleSheet.Editors.TextEditor = Nothing


        '建築主等
        _editor = _designer(DesignerColumnSub + 1, 5).Editor
        _editor.MaxLength = 16
        _designer(DesignerColumnSub + 1, 5).Editor = _editor

        _editor = _applicant(DesignerColumnSub + 1, 5).Editor
        _editor.MaxLength = 16
        _applicant(DesignerColumnSub + 1, 5).Editor = _editor


        ' The contractor sheet's prefecture row is row 4, not 5, because its field list has no
        ' kana rows.
        _editor = _contractor(DesignerColumnSub + 1, 4).Editor
        _editor.MaxLength = 16
        _contractor(DesignerColumnSub + 1, 4).Editor = _editor

    End Sub

    ''' <summary>
    ''' Reads the visible entry sheet into target, choosing cells by ReferenceType. The applicant
    ''' branch blanks the qualification fields it does not show. The contractor branch only assigns
    ''' the fields it maps, so its other fields keep whatever target already held; _submit_Click
    ''' always passes a fresh record. ByRef lets the caller see the filled fields.
    ''' </summary>
    Private Sub setApplicantData(ByRef target As ApplicantStruct)
        Dim currSheet As GrapeCity.Win.ElTabelleSheet.Sheet = Nothing
        Select Case Me._ReferenceType

            ' One form field is split across two cells: prefecture in column 2 and city in column
            ' 4 of the same row.
            Case ReferenceTypes.ApplicantMain, ReferenceTypes.Agent, ReferenceTypes.Client
                currSheet = _applicant
                target.会社名カナ = currSheet.Item(ApplicationColumnLeft, ApplicationFields.会社名フリガナ).Text
                target.会社名 = currSheet.Item(ApplicationColumnLeft, ApplicationFields.会社名).Text
                target.氏名カナ = currSheet.Item(ApplicationColumnLeft, ApplicationFields.氏名フリガナ).Text
                target.氏名 = currSheet.Item(ApplicationColumnLeft, ApplicationFields.氏名).Text
                target.郵便番号 = currSheet.Item(ApplicationColumnLeft, ApplicationFields.郵便番号).Text
                target.都道府県 = currSheet.Item(ApplicationColumnLeft, ApplicationFields.都道府県＿市区郡).Text
                target.市区郡 = currSheet.Item(ApplicationColumnRight, ApplicationFields.都道府県＿市区郡).Text
                target.区町村 = currSheet.Item(ApplicationColumnLeft, ApplicationFields.区町村).Text
                target.番地 = currSheet.Item(ApplicationColumnLeft, ApplicationFields.番地).Text
                target.電話番号 = currSheet.Item(ApplicationColumnLeft, ApplicationFields.電話番号).Text
                target.資格 = ""
                target.資格入力 = ""
                target.登録 = ""
                target.事務所資格 = ""
                target.事務所入力 = ""
                target.知事登録 = ""

            ' Designer records have no kana fields. The office name is stored as the company name,
            ' and the license and office rows each spread over three columns.
            Case ReferenceTypes.Designer, ReferenceTypes.Manager
                currSheet = _designer
                target.会社名カナ = ""
                target.会社名 = currSheet.Item(DesignerColumnMain, DesignerFields.事務所名).Text
                target.氏名カナ = ""
                target.氏名 = currSheet.Item(DesignerColumnMain, DesignerFields.氏名).Text
                target.郵便番号 = currSheet.Item(DesignerColumnMain, DesignerFields.郵便番号).Text
                target.都道府県 = currSheet.Item(DesignerColumnMain, DesignerFields.都道府県＿市区郡).Text
                target.市区郡 = currSheet.Item(DesignerColumnCity, DesignerFields.都道府県＿市区郡).Text
                target.区町村 = currSheet.Item(DesignerColumnMain, DesignerFields.区町村).Text
                target.番地 = currSheet.Item(DesignerColumnMain, DesignerFields.番地).Text
                target.電話番号 = currSheet.Item(DesignerColumnMain, DesignerFields.電話番号).Text
                target.資格 = currSheet.Item(DesignerColumnMain, DesignerFields.資格＿登録).Text
                target.資格入力 = currSheet.Item(DesignerColumnSub, DesignerFields.資格＿登録).Text
                target.登録 = currSheet.Item(DesignerColumnNum, DesignerFields.資格＿登録).Text
                target.事務所資格 = currSheet.Item(DesignerColumnMain, DesignerFields.事務所名＿知事登録).Text
                target.事務所入力 = currSheet.Item(DesignerColumnSub, DesignerFields.事務所名＿知事登録).Text
                target.知事登録 = currSheet.Item(DesignerColumnNum, DesignerFields.事務所名＿知事登録).Text

            Case ReferenceTypes.Contractor

                currSheet = Me._contractor
                target.会社名 = currSheet.Item(ContractorColumnMain, ContractorFields.会社名).Text
                target.氏名 = currSheet.Item(ContractorColumnMain, ContractorFields.氏名).Text
                ' The construction permit type and its number reuse the office qualification and
                ' governor registration fields of the shared record.
                target.事務所資格 = currSheet.Item(ContractorColumnMain, ContractorFields.建設業の許可).Text
                target.知事登録 = currSheet.Item(ContractorColumnNum, ContractorFields.建設業の許可).Text
                target.郵便番号 = currSheet.Item(ContractorColumnMain, ContractorFields.郵便番号).Text
                target.都道府県 = currSheet.Item(ContractorColumnMain, ContractorFields.都道府県＿市区郡).Text
                target.市区郡 = currSheet.Item(ContractorColumnCity, ContractorFields.都道府県＿市区郡).Text
                target.区町村 = currSheet.Item(ContractorColumnMain, ContractorFields.区町村).Text
                target.番地 = currSheet.Item(ContractorColumnMain, ContractorFields.番地).Text
                target.電話番号 = currSheet.Item(ContractorColumnMain, ContractorFields.電話番号).Text

        End Select

        ' _dataType is the type the list was filtered by, so the record will appear in the same
        ' list after saving.
        target.DataType = _dataType

        ' _editData is 0 when no stored record was loaded, so a fresh key is generated. Otherwise
        ' the loaded record's key is kept, which lets a replacement keep its identity. Because
        ' this runs before _submit_Click removes the old record, a generated key also counts the
        ' record about to be removed: with keys 3 and 5 and row 5 replaced, the new key is 6.
        If _editData = 0 Then
            target.IndexKey = getNewIndex()
        Else
            target.IndexKey = _editData
        End If

    End Sub

    ''' <summary>
    ''' Writes target into the sheet chosen by target.DataType, not by ReferenceType. For Applicant
    ''' or an unknown type it returns before changing _editData, so the previously remembered key
    ''' stays.
    ''' </summary>
    Private Sub getApplicantData(ByVal target As ApplicantStruct)

        Dim currSheet As GrapeCity.Win.ElTabelleSheet.Sheet = Nothing
        Select Case target.DataType

            Case ReferenceTypes.ApplicantMain, ReferenceTypes.Agent, ReferenceTypes.Client
                currSheet = _applicant
                currSheet.Item(ApplicationColumnLeft, ApplicationFields.会社名フリガナ).Text = target.会社名カナ
                currSheet.Item(ApplicationColumnLeft, ApplicationFields.会社名).Text = target.会社名
                currSheet.Item(ApplicationColumnLeft, ApplicationFields.氏名フリガナ).Text = target.氏名カナ
                currSheet.Item(ApplicationColumnLeft, ApplicationFields.氏名).Text = target.氏名
                currSheet.Item(ApplicationColumnLeft, ApplicationFields.郵便番号).Text = target.郵便番号
                currSheet.Item(ApplicationColumnLeft, ApplicationFields.都道府県＿市区郡).Text = target.都道府県
                currSheet.Item(ApplicationColumnRight, ApplicationFields.都道府県＿市区郡).Text = target.市区郡
                currSheet.Item(ApplicationColumnLeft, ApplicationFields.区町村).Text = target.区町村
                currSheet.Item(ApplicationColumnLeft, ApplicationFields.番地).Text = target.番地
                currSheet.Item(ApplicationColumnLeft, ApplicationFields.電話番号).Text = target.電話番号

            Case ReferenceTypes.Designer, ReferenceTypes.Manager
                currSheet = _designer
                currSheet.Item(DesignerColumnMain, DesignerFields.事務所名).Text = target.会社名
                currSheet.Item(DesignerColumnMain, DesignerFields.氏名).Text = target.氏名
                currSheet.Item(DesignerColumnMain, DesignerFields.郵便番号).Text = target.郵便番号
                currSheet.Item(DesignerColumnMain, DesignerFields.都道府県＿市区郡).Text = target.都道府県
                currSheet.Item(DesignerColumnCity, DesignerFields.都道府県＿市区郡).Text = target.市区郡
                currSheet.Item(DesignerColumnMain, DesignerFields.区町村).Text = target.区町村
                currSheet.Item(DesignerColumnMain, DesignerFields.番地).Text = target.番地
                currSheet.Item(DesignerColumnMain, DesignerFields.電話番号).Text = target.電話番号
                currSheet.Item(DesignerColumnMain, DesignerFields.資格＿登録).Text = target.資格
                currSheet.Item(DesignerColumnSub, DesignerFields.資格＿登録).Text = target.資格入力
                currSheet.Item(DesignerColumnNum, DesignerFields.資格＿登録).Text = target.登録
                currSheet.Item(DesignerColumnMain, DesignerFields.事務所名＿知事登録).Text = target.事務所資格
                currSheet.Item(DesignerColumnSub, DesignerFields.事務所名＿知事登録).Text = target.事務所入力
                currSheet.Item(DesignerColumnNum, DesignerFields.事務所名＿知事登録).Text = target.知事登録

            Case ReferenceTypes.Contractor
                currSheet = _contractor
                currSheet.Item(ContractorColumnMain, ContractorFields.会社名).Text = target.会社名
                currSheet.Item(ContractorColumnMain, ContractorFields.氏名).Text = target.氏名
                currSheet.Item(ContractorColumnMain, ContractorFields.建設業の許可).Text = target.事務所資格
                currSheet.Item(ContractorColumnNum, ContractorFields.建設業の許可).Text = target.知事登録
                currSheet.Item(ContractorColumnMain, ContractorFields.郵便番号).Text = target.郵便番号
                currSheet.Item(ContractorColumnMain, ContractorFields.都道府県＿市区郡).Text = target.都道府県
                currSheet.Item(ContractorColumnCity, ContractorFields.都道府県＿市区郡).Text = target.市区郡
                currSheet.Item(ContractorColumnMain, ContractorFields.区町村).Text = target.区町村
                currSheet.Item(ContractorColumnMain, ContractorFields.番地).Text = target.番地
                currSheet.Item(ContractorColumnMain, ContractorFields.電話番号).Text = target.電話番号

            Case ReferenceTypes.Applicant

                Exit Sub

            Case Else

                Exit Sub

        End Select


        ' Remembers the loaded record's key for setApplicantData. A non-numeric key is treated as
        ' no record (0), which makes the next save generate a new key.
        If IsNumeric(target.IndexKey) Then
            _editData = target.IndexKey
        Else
            _editData = 0
        End If

    End Sub

    ''' <summary>
    ''' The editor is applied to whichever cell CellPosition names, so the position must be set
    ''' first. Position takes column, then row.
    ''' </summary>
    Private Sub ComboBoxDataBindOnElTabelleSheet(ByVal sheets As GrapeCity.Win.ElTabelleSheet.Sheet, ByVal comboBoxEditor As GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor, ByVal col As Integer, ByVal row As Integer)

        sheets.CellPosition = New GrapeCity.Win.ElTabelleSheet.Position(col, row)
        sheets.CellEditor = comboBoxEditor

    End Sub

    ''' <summary>
    ''' Index key of the record last loaded by getApplicantData; 0 means none.
    ''' </summary>
    Private _editData As Integer = 0


    ''' <summary>
    ''' Returns one more than the largest numeric IndexKey among all stored records of every type,
    ''' skipping non-numeric keys. An empty collection gives 1; keys 3, 7 and "x" give 8.
    ''' </summary>
    Private Function getNewIndex() As Integer
        Dim collection As ApplicantCollection = _root.CommonData.Applicants
        Dim max As Integer = 0
        'MaxIdのチェック
        For Each applicant As Applicant In collection
            With applicant.ApplicantData
                If IsNumeric(.IndexKey) Then
                    If max < applicant.ApplicantData.IndexKey Then
                        max = applicant.ApplicantData.IndexKey
                    End If
                End If
            End With
        Next

        Return max + 1 'MaxIDに１を加算

    End Function

    ''' <summary>
    ''' Locks or unlocks a whole sheet using the cell background as the marker. Locking paints cells
    ''' with an empty background in LockedCellColor and locks them. Unlocking reverses only cells
    ''' with that exact color. Cells with any other color are never touched, so cells that were
    ''' already locked when the form opened stay locked after a lock/unlock round trip.
    ''' </summary>
    Private Sub sheetEnableChange(ByVal sheet As GrapeCity.Win.ElTabelleSheet.Sheet, ByVal bool As Boolean)

        Dim currCell As GrapeCity.Win.ElTabelleSheet.Cell
        ' Protect is turned on so that the per-cell Lock flags set below take effect.
        sheet.Protect = True
        For row As Integer = 0 To sheet.MaxRows - 1
            For col As Integer = 0 To sheet.MaxColumns - 1
                currCell = sheet.Item(col, row)

                If bool Then
                    If currCell.BackColor = ZALLALORConstants.LockedCellColor Then
                        currCell.BackColor = Color.Empty
                        currCell.Lock = False
                    End If
                Else
                    If currCell.BackColor.IsEmpty Then
                        currCell.BackColor = ZALLALORConstants.LockedCellColor
                        currCell.Lock = True
                    End If
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the list with only the records whose DataType equals _dataType. Column 1 shows the
    ''' record text and column 2 its index key; the delete, submit and selection handlers use that
    ''' key to find the record again. The row Tag also holds the Applicant object.
    ''' </summary>
    Private Sub ReadApplicants()

        Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = Me._resaltList
        Dim currRow As Integer = 0

        With sheet
            ' The list is cleared first so that rows left over from a longer earlier list do not
            ' remain after a delete.
            .Clear(New GrapeCity.Win.ElTabelleSheet.Range(0, 0, .MaxColumns - 1, .MaxRows - 1), 3)

            If _root.CommonData.Applicants IsNot Nothing Then
                Dim currCompany As Applicant
                For Each currCompany In _root.CommonData.Applicants
                    If currCompany.ApplicantData.DataType = _dataType Then
                        .Rows(currRow).Tag = currCompany
                        .Item(1, currRow).Text = currCompany.Text
                        .Item(2, currRow).Text = currCompany.ApplicantData.IndexKey.ToString()
                        currRow += 1
                    End If
                Next
            End If
        End With

    End Sub

    ''' <summary>
    ''' Builds the drop-down editors. The same prefecture editor instance is attached to four cells:
    ''' applicant (2,5), designer (2,5), designer (3,3), which is the office authority cell, and
    ''' contractor (2,4). The license type editor goes to designer (2,0) and the office type editor
    ''' to designer (2,3).
    ''' </summary>
    Private Sub ApplicationApplicantReference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        MyBase.EditManager.InitializeControlsOfForm()

        'ComboBox
        '都道府県十七
        Dim prefectureTypeCombo As New GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor
        prefectureTypeCombo.Items.Clear()
        For Each prefecture As DataFixedKeyObjectItem(Of PrefectureTypes, PrefectureTypeKeys) In FixedDatas.PrefectureTypes
            prefectureTypeCombo.Items.Add(prefecture)
        Next
        ' Editable = False restricts input to the listed items. AutoConvert is set only on this
        ' editor.
        prefectureTypeCombo.Editable = False
        prefectureTypeCombo.AutoConvert = True

        ComboBoxDataBindOnElTabelleSheet(_applicant, prefectureTypeCombo, 2, 5)

        ComboBoxDataBindOnElTabelleSheet(_designer, prefectureTypeCombo, 2, 5)

        ComboBoxDataBindOnElTabelleSheet(_designer, prefectureTypeCombo, 3, 3)

        ComboBoxDataBindOnElTabelleSheet(_contractor, prefectureTypeCombo, 2, 4)

        '一級建築士
        Dim architectLicenseTypeCombo As New GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor
        architectLicenseTypeCombo.Items.Clear()
        For Each architectLicence As DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys) In FixedDatas.ArchitectLicenseTypes
            architectLicenseTypeCombo.Items.Add(architectLicence)
        Next
        architectLicenseTypeCombo.Editable = False
        'ElTabelleSheet.ComboBoxEditorは自動的に変換しない

        ComboBoxDataBindOnElTabelleSheet(_designer, architectLicenseTypeCombo, 2, 0)

        '事務所資格
        Dim architectsOfficeTypeCombo As New GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor
        architectsOfficeTypeCombo.Items.Clear()
        For Each architectOfficeType As DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys) In FixedDatas.ArchitectsOfficeTypes
            architectsOfficeTypeCombo.Items.Add(architectOfficeType)
        Next
        architectsOfficeTypeCombo.Editable = False
        'ElTabelleSheet.ComboBoxEditorは自動的に変換しない

        ComboBoxDataBindOnElTabelleSheet(_designer, architectsOfficeTypeCombo, 2, 3)

    End Sub


    ''' <summary>
    ''' True until the first Activated event, so the setup below runs once even though the form is
    ''' activated again whenever it regains focus.
    ''' </summary>
    Private _firstActivated As Boolean = True

    ''' <summary>
    ''' Record type that the list is filtered by and that new records are stamped with. It is set
    ''' only for types that have a sheet.
    ''' </summary>
    Private _dataType As ApplicationApplicantReference.ReferenceTypes

    ''' <summary>
    ''' Applies ReferenceType and ReferenceMode on first activation. This is why those properties
    ''' must be set after construction but before the form is shown.
    ''' </summary>
    Private Sub ApplicationApplicantReference_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If Not _firstActivated Then Exit Sub

        _firstActivated = False

        _resaltList.ProcessTabKey = True
        _designer.ProcessTabKey = True
        _applicant.ProcessTabKey = True
        _contractor.ProcessTabKey = True

        _applicant.Visible = False
        _designer.Visible = False
        _contractor.Visible = False

        ' ReferenceTypes.Applicant matches no case, so it shows no sheet and leaves _dataType
        ' unchanged.
        Select Case _ReferenceType
            Case ReferenceTypes.ApplicantMain, ReferenceTypes.Agent, ReferenceTypes.Client
                _applicant.Visible = True
                _dataType = _ReferenceType

            Case ReferenceTypes.Designer, ReferenceTypes.Manager
                _designer.Visible = True
                _dataType = _ReferenceType

            Case ReferenceTypes.Contractor
                _contractor.Visible = True
                _dataType = _ReferenceType
        End Select

        Dim currRow As Integer = 0

        '一覧にデータを読み込む
        ReadApplicants()


        Select Case _ReferenceMode

            ' Pure selection: all entry sheets are locked, and the handler is called directly so
            ' that the first list row's data appears without the user clicking. With an empty list
            ' the key is "", which keeps the edit button disabled.
            Case ReferenceModes.Refer

                _submit.Text = ButtonReferText

                sheetEnableChange(_applicant, False)
                sheetEnableChange(_designer, False)
                sheetEnableChange(_contractor, False)

                _EditUpdate.Enabled = False

                _resaltList.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(1, 0)
                _resaltList_EnteredCell(_resaltList, Nothing)


            ' New entry: the list is disabled because the selected row is irrelevant, and the
            ' sheet is prefilled from CurrentData. _submit_Click still requires an active list
            ' row, which is why the row is set to 0 here.
            Case ReferenceModes.EditNew

                _submit.Text = ButtonEntryText

                If _submit.Enabled Then

                    Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet
                    sheet = _resaltList
                    sheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(1, currRow)

                End If

                '一覧の選択を抑止
                _resaltList.Enabled = False

                _resaltList.KeepHighlighted = False

                getApplicantData(_referData)

                _EditUpdate.Visible = False
                _deleteButton.Visible = False

            ' Replace mode: row 0 is preselected, and the sheet shows the incoming CurrentData.
            ' The list handler in this mode only enables submit without reloading, so choosing a
            ' row picks which stored record is replaced, not what is shown.
            Case ReferenceModes.OverWrite

                _submit.Text = ButtonEntryText

                Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet
                sheet = _resaltList
                sheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(1, 0)
                getApplicantData(_referData)

                _EditUpdate.Enabled = False


        End Select

    End Sub

    Private Sub _cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Switches Refer mode to editing the shown record. Sheets are unlocked, the list is frozen so
    ''' the selected row (the record to be replaced) cannot change, and the mode becomes Update so
    ''' that submit replaces the record.
    ''' </summary>
    Private Sub _EditUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _EditUpdate.Click

        sheetEnableChange(_applicant, True)
        sheetEnableChange(_designer, True)
        sheetEnableChange(_contractor, True)

        '一覧の選択を抑止
        _resaltList.Enabled = False

        _submit.Text = ButtonEntryText
        _submit.Enabled = True

        _ReferenceMode = ReferenceModes.Update


    End Sub

    ''' <summary>
    ''' Deletes the record whose key is in column 2 of the selected list row, after the user
    ''' confirms. Then the list is rebuilt, the sheet is reloaded from the new active row, and the
    ''' file is saved.
    ''' </summary>
    Private Sub _deleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _deleteButton.Click


        Dim result As MsgBoxResult
        result = MessageBox.Show("選択中の登録情報を削除します。" & vbCrLf & _
            "よろしいですか?", _
            Application.ProductName, _
            MessageBoxButtons.YesNo, _
            MessageBoxIcon.Exclamation, _
            MessageBoxDefaultButton.Button1)

        If result <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        '削除作業

        Dim collection As ApplicantCollection = _root.CommonData.Applicants
        Dim key As String = ""

        With _resaltList
            If .ActivePosition.Row >= 0 Then
                key = .Item(2, .ActivePosition.Row).Text
                ' Only the first matching key is removed. The loop exits immediately after Remove
                ' so it does not keep enumerating a collection that has just changed.
                For Each degner As Applicant In collection
                    With degner.ApplicantData
                        If .IndexKey.ToString = key Then
                            collection.Remove(degner)
                            Exit For
                        End If
                    End With
                Next
            End If
        End With

        ReadApplicants()
        _resaltList_EnteredCell(_resaltList, New System.EventArgs)

        _root.CommonData.Save()

    End Sub


    ''' <summary>
    ''' Reads the sheet into a new record and acts by mode. EditNew adds it, Update and OverWrite
    ''' remove the selected record and add the new one, and Refer only hands it back. Each path that
    ''' succeeds sets DialogResult to OK, which closes the form when it is shown modally, and
    ''' returns the record through CurrentData.
    ''' </summary>
    Private Sub _submit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _submit.Click

        Dim selectIndex As Integer
        With _resaltList
            selectIndex = .ActivePosition.Row
            If selectIndex < 0 Then
                MsgBox("行が未選択")
                Exit Sub
            End If
        End With

        Dim sendData As ApplicantStruct
        sendData = New ApplicantStruct()

        setApplicantData(sendData)

        Select Case Me._ReferenceMode

            ' The display text is the company name, or the person's name when the company name is
            ' blank. If both are blank, EditNew returns without any message and without saving.
            Case ReferenceModes.EditNew
                Dim collection As ApplicantCollection = _root.CommonData.Applicants
                Dim wordKey As String = sendData.会社名
                If wordKey = "" Then
                    wordKey = sendData.氏名
                    If wordKey = "" Then
                        Exit Sub
                    End If
                End If
                Dim newData As Applicant
                Dim questions As New List(Of Applicant)

                newData = collection.Add()
                newData.Text = wordKey
                newData.ApplicantData = sendData
                ' questions is always empty at this point, so SetIndex always receives 0.
                newData.SetIndex(questions.Count)
                questions.Add(newData)
                _referData = sendData
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                _root.CommonData.Save()

            ' The record is removed by the selected row's key, but the new record's key comes from
            ' _editData. In Update mode that key equals the selected row's key. In OverWrite mode
            ' it is CurrentData's key, or a newly generated key when CurrentData had none.
            Case ReferenceModes.Update, ReferenceModes.OverWrite

                Dim collection As ApplicantCollection = _root.CommonData.Applicants
                Dim key As String = ""

                Dim wordKey As String = sendData.会社名
                If wordKey = "" Then
                    wordKey = sendData.氏名
                    If wordKey = "" Then
                        MessageBox.Show("氏名又は会社名が未入力です。", _
                            Application.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If

                With _resaltList
                    If .ActivePosition.Row >= 0 Then
                        key = .Item(2, .ActivePosition.Row).Text
                        For Each degner As Applicant In collection
                            With degner.ApplicantData
                                If .IndexKey.ToString = key Then
                                    collection.Remove(degner)
                                    Exit For
                                End If
                            End With
                        Next
                    End If
                End With
                Dim newData As Applicant
                Dim questions As New List(Of Applicant)

                newData = collection.Add()
                newData.Text = wordKey
                newData.ApplicantData = sendData
                newData.SetIndex(questions.Count)
                questions.Add(newData)
                _referData = sendData
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                _root.CommonData.Save()

            ' Selection only: the stored data is not changed and nothing is saved.
            Case ReferenceModes.Refer

                _referData = sendData
                Me.DialogResult = System.Windows.Forms.DialogResult.OK

        End Select

    End Sub

    ''' <summary>
    ''' Reacts to a new list row. In OverWrite mode it only enables submit, so the sheet keeps
    ''' showing CurrentData. Otherwise it finds the stored record with the row's trimmed key and
    ''' loads it into the sheet. When no record matches, a fresh record is passed instead.
    ''' </summary>
    Private Sub _resaltList_EnteredCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles _resaltList.EnteredCell

        Dim currSheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(sender, GrapeCity.Win.ElTabelleSheet.Sheet)

        Dim selectIndex As Integer = currSheet.ActivePosition.Row

        If Me._ReferenceMode = ReferenceModes.OverWrite Then


            Me._submit.Enabled = True


        Else
            Dim currData As ApplicantStruct = New ApplicantStruct()
            Dim key As String = currSheet.Item(2, selectIndex).Text.Trim
            Dim collection As ApplicantCollection = _root.CommonData.Applicants
            For Each applicant As Applicant In collection
                If key = applicant.ApplicantData.IndexKey.ToString Then
                    currData = applicant.ApplicantData
                    Exit For
                End If
            Next

            getApplicantData(currData)

            Me._submit.Enabled = True

            ' A blank row or key "0" has no stored record, so editing is disabled for it.
            Me._EditUpdate.Enabled = Not (key = "0" Or key = "")

        End If

    End Sub

    Private Sub _resaltList_LeaveCell(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.LeaveCellEventArgs) Handles _resaltList.LeaveCell

        Dim currSheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(sender, GrapeCity.Win.ElTabelleSheet.Sheet)

        Dim selectIndex As Integer = currSheet.ActivePosition.Row

    End Sub

    ''' <summary>
    ''' When the license type in designer row 0, column 2 changes, the authority cell (column 3) is
    ''' adapted. 一級 gets free text prefilled with 大臣, 二級 gets a prefecture list labelled 知事登録, and
    ''' any other value gets blank free text. The match works only when the cell text equals the
    ''' enum member name produced by ToString.
    ''' </summary>
    Private Sub _designer_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _designer.ValueChanged

        Dim currSheet As GrapeCity.Win.ElTabelleSheet.Sheet = sender
        Dim currPosition As GrapeCity.Win.ElTabelleSheet.Position = e.Position

        If currPosition.Row = 0 And currPosition.Column = DesignerColumnMain Then

            Select Case currSheet.Item(currPosition.Column, currPosition.Row).Text

                Case ArchitectLicenseTypeKeys.一級建築士.ToString
                    currSheet.CellPosition = New GrapeCity.Win.ElTabelleSheet.Position(DesignerColumnSub, 0)
                    currSheet.CellEditor = New GrapeCity.Win.ElTabelleSheet.Editors.TextEditor

                    currSheet.Item(DesignerColumnSub, 0).Text = "大臣"
                    currSheet.Item(DesignerColumnSub + 1, 0).Text = ButtonEntryText

                Case ArchitectLicenseTypeKeys.二級建築士.ToString

                    Dim combo As New GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor
                    combo.Items.Clear()
                    For Each prefecture As DataFixedKeyObjectItem(Of PrefectureTypes, PrefectureTypeKeys) In FixedDatas.PrefectureTypes
                        combo.Items.Add(prefecture)
                    Next
                    combo.Editable = False

                    currSheet.CellPosition = New GrapeCity.Win.ElTabelleSheet.Position(DesignerColumnSub, 0)
                    currSheet.CellEditor = combo

                    currSheet.Item(DesignerColumnSub + 1, 0).Text = "知事登録"

                Case Else
                    currSheet.CellPosition = New GrapeCity.Win.ElTabelleSheet.Position(DesignerColumnSub, 0)
                    currSheet.CellEditor = New GrapeCity.Win.ElTabelleSheet.Editors.TextEditor

                    currSheet.Item(DesignerColumnSub, 0).Text = ""
                    currSheet.Item(DesignerColumnSub + 1, 0).Text = ButtonEntryText

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this handles double-clicks on the list. In Refer mode, double-clicking a
    ''' non-empty cell submits at once, just as the select button does.
    ''' </summary>
    Private Sub _resaltList_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ClickEventArgs) Handles _resaltList.CellDoubleClick

        If Me._ReferenceMode = ReferenceModes.Refer Then

            '敵的一覧選択モード
            If Not Me._resaltList.ActiveCell.Value Is Nothing Then
                Me._submit_Click(Me._submit, Nothing)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Moves focus to the submit button when Tab or Enter is pressed without Shift on row 8, the
    ''' applicant sheet's last row (電話番号).
    ''' </summary>
    Private Sub _applicant_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _applicant.KeyDown
        Dim currSheet As GrapeCity.Win.ElTabelleSheet.Sheet = sender
        Dim currPosition As GrapeCity.Win.ElTabelleSheet.Position = currSheet.ActivePosition

        If Not e.Shift And (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter) Then
            If currPosition.Row = 8 Then
                _submit.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Row 8 is the designer sheet's last row (電話番号), so Tab or Enter there moves focus to submit.
    ''' </summary>
    Private Sub _designer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _designer.KeyDown
        Dim currSheet As GrapeCity.Win.ElTabelleSheet.Sheet = sender
        Dim currPosition As GrapeCity.Win.ElTabelleSheet.Position = currSheet.ActivePosition

        If Not e.Shift And (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter) Then
            If currPosition.Row = 8 Then
                _submit.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The contractor sheet has one row fewer, so its last row (電話番号) is 7.
    ''' </summary>
    Private Sub _contractor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _contractor.KeyDown
        Dim currSheet As GrapeCity.Win.ElTabelleSheet.Sheet = sender
        Dim currPosition As GrapeCity.Win.ElTabelleSheet.Position = currSheet.ActivePosition

        If Not e.Shift And (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter) Then
            If currPosition.Row = 7 Then
                _submit.Focus()
            End If
        End If

    End Sub

End Class
End Namespace
