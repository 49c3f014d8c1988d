' Holds the per-document settings and counters of an application document: subject and receipt
' details, page margins and print options, counters for saves, checks and modifications, and
' several mode keys. The state is persisted as attributes on one XmlElement, with AppendXml
' writing and LoadXml reading back by the same attribute names, so the two methods have to change
' together. RefreshSubmissionCode builds a three-part code from the receipt number, a four-digit
' value generated once and kept in ProjectUniqueNumberText, and the current SaveCount, so the
' count it shows is whatever IncrementSaveCount or LoadXml last left. Import copies a subset of
' values from another instance, and Dispose only drops the non-serialized reference to the owning
' document.
Imports Belsara.Utilitys
Imports Belsara.Utilitys.XmlTools
Imports System.Xml
Imports ZALLALOR

Namespace Belsara.DocumentObjects

''' <summary>
''' アプリケーション文書プロパティ設定
''' </summary>
<Serializable()> _
Public Class DocumentProperties
    Implements IDisposable

    Public Event BuildUseTypeChanged As EventHandler
    Protected disposed As Boolean = False
    ''' <summary>
    ''' Reference to the owning document; NonSerialized keeps it out of binary serialization, so a
    ''' deserialized instance has Nothing here until something assigns it again, and Dispose also
    ''' clears it.
    ''' </summary>
    <NonSerialized()> Protected document As Document = Nothing
    'Member Variables
    Protected _saved As Boolean = True
    Protected _subjectName As String = ""
    Protected _classification As String = ""
    Protected _subjectNote As String = ""
    Protected _memo As String = ""
    Protected _totalFloorArea As String = ""
    Protected _receiptNumber As String = ""
    ''' <summary>
    ''' Starts as the day the instance is created and Initialize resets it to the current day, but a
    ''' failed parse in LoadXml leaves DateTime.MinValue here instead.
    ''' </summary>
    Protected _receiptDate As DateTime = DateTime.Today
    Protected _applyDate As String = ""
    ''' <summary>
    ''' All four margins start at 15, but every read through the margin properties is clamped to the
    ''' ZALLALORConstants minimum and maximum, so callers never see a raw out-of-range field value.
    ''' </summary>
    Protected _marginTop As Decimal = 15
    Protected _marginBottom As Decimal = 15
    Protected _marginLeft As Decimal = 15
    Protected _marginRight As Decimal = 15
    Protected _mapPaperSize As String = "A3"
    Protected _mapOrientation As String = "Landscape"
    Protected _mapWholePagePrint As Boolean = False
    Protected _evalPaperSize As String = "A3"
    Protected _submissionCode As String = ""
    ''' <summary>
    ''' IncrementSaveCount keeps this between 0 and 9999 so it fits the four-digit last segment of
    ''' the submission code; LoadXml takes the stored value without that check.
    ''' </summary>
    Protected _saveCount As Integer = 0
    Protected _checkCount As Integer = 0                '計算実行回数
    Protected _betweenCheckCount As Integer = 0         '仮保存から次の仮保存までの間の計算実行回数
    Protected _modifyCount As Integer = 0   '変描回数
    Protected _modifyConstructionCount As Integer = 0   '改修変描回数
    Protected _updateSubmissionCode As Boolean = False
    ''' <summary>
    ''' Empty until RefreshSubmissionCode generates four digits or LoadXml restores them; once set,
    ''' every later refresh reuses it, so the middle segment of the submission code stays the same
    ''' across saves until ClearProjectUniqueNumberText empties it.
    ''' </summary>
    Protected _projectUniqueNumberText As String = ""
    Protected _evaluated As Boolean = False
    Protected _roomDecided As Boolean = False
    Protected _excelExportFolder As String = ""
    Protected _constructionApplicationReportImported As Boolean = False
    Protected _modifyConstructionApplicationImported As Boolean = False
    Protected _versionOfLastSaved As String = ""
    ''' <summary>
    ''' AppendXml never writes this; LoadXml sets it only for files whose saved version reads below
    ''' 1.3, so otherwise it keeps this initial value or whatever was last assigned.
    ''' </summary>
    Protected _thermalStandardMode As ThermalStandardModeKeys = ThermalStandardModeKeys.None
    Protected _projectFileMode As ProjectFileModeKeys = ProjectFileModeKeys.None
    Protected _roomOrderType As RoomOrderTypeKeys = RoomOrderTypeKeys.住戸番号
    Protected _useOpenSectionListMode As UseOpenSectionListKeys = UseOpenSectionListKeys.None
    ''' <summary>
    ''' Like _outputPDF and _saved, neither written by AppendXml nor read by LoadXml, so it lasts
    ''' only for the life of this instance.
    ''' </summary>
    Protected _isForCheck As Boolean = False
    Protected _outputPDF As Boolean = False
    Protected _raterName As String = ""
    ''' <summary>
    ''' New instances start at After230401, but LoadXml sets None when the attribute is absent, so a
    ''' loaded file and a fresh document can report different ApplicationStartDate values.
    ''' </summary>
    Protected _timingOfApplication As TimingOfApplicationKeys = TimingOfApplicationKeys.After230401
    Protected _evaluationOrganizationNumber As String = ""
    'Constructors
    'Methods
    '''<summary>
    ''' document shoud be an Document or ModifyDocument
    '''</summary>
    Public Sub New(document As Document)
        ' Initialize is Overridable and runs before the document is stored, so an override
        ' executes before the derived class's own field initializers and constructor body, and
        ' cannot rely on Me.document yet.
        Me.Initialize()
        Me.document = document
    End Sub
    Protected Overrides Sub Finalize()
        ' Passes False, though Dispose(Boolean) does the same work either way, since it only drops
        ' a managed reference and sets the flag.
        Me.Dispose(False)
    End Sub
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Suppressing finalization after an explicit Dispose keeps the finalizer from repeating
        ' the same release.
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        ' The flag makes repeated calls harmless; only the first one clears the document
        ' reference.
        If disposed Then
            Return
        End If

        'メンバー解放
        document = Nothing

        disposed = True
    End Sub
    ''' <summary>
    ''' Resets only subject name, subject note, receipt date, receipt number and check count; every
    ''' other field keeps its declared initial value or whatever was last set.
    ''' </summary>
    Public Overridable Sub Initialize()
        _subjectName = ""
        _subjectNote = ""
        _receiptDate = DateTime.Today
        _receiptNumber = ""
        _checkCount = 0
    End Sub
    ''' <summary>
    ''' Within this class only the SubjectNote and Memo setters clear this flag, and only when the
    ''' value actually changes; the other setters leave it as is, so changes made through them must
    ''' be flagged by the caller.
    ''' </summary>
    Public Overridable Property Saved As Boolean
        Get
            Return _saved
        End Get
        Set(value As Boolean)
            _saved = value
        End Set
    End Property

    ''' <summary>
    ''' Along with RoomOrderType, the only key-typed value that Import copies; ThermalStandardMode,
    ''' UseOpenSectionListMode and TimingOfApplication are not copied.
    ''' </summary>
    Public Property ProjectFileMode() As ProjectFileModeKeys
        Get
            Return _projectFileMode
        End Get
        Set(value As ProjectFileModeKeys)
            _projectFileMode = value
        End Set
    End Property

    Public Property SubjectName As String
        Get
            Return _subjectName
        End Get
        Set(value As String)
            _subjectName = value
        End Set
    End Property
    ''' <summary>
    ''' Persisted by LoadXml and AppendXml, but neither reset by Initialize nor copied by Import.
    ''' </summary>
    Public Property Classification As String
        Get
            Return _classification
        End Get
        Set(value As String)
            _classification = value
        End Set
    End Property
    Public Property SubjectNote As String
        Get
            Return _subjectNote
        End Get
        Set(value As String)
            ' Comparing first means assigning the same text keeps Saved as it was; VB string
            ' comparison also treats Nothing and an empty string as equal, so swapping one for the
            ' other does not mark the document unsaved either.
            If Me._subjectNote <> value Then
                Me._subjectNote = value
                _saved = False
            End If
        End Set
    End Property
    Public Property VersionOfLastSaved() As String
        Get
            Return _versionOfLastSaved
        End Get
        Set(value As String)
            _versionOfLastSaved = value
        End Set
    End Property
    Public Property Memo As String
        Get
            Return _memo
        End Get
        Set(value As String)
            ' Same change test as SubjectNote: only a value that differs clears _saved.
            If _memo <> value Then
                _memo = value
                _saved = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' 受付番号
    ''' </summary>
    Public Property ReceiptNumber() As String
        Get
            Return _receiptNumber
        End Get
        Set(ByVal Value As String)
            _receiptNumber = Value
        End Set
    End Property
    ''' <summary>
    ''' 受付年月日
    ''' </summary>
    Public Property ReceiptDate() As DateTime
        Get
            Return _receiptDate
        End Get
        Set(ByVal Value As DateTime)
            _receiptDate = Value
        End Set
    End Property
    ''' <summary>
    ''' 提出日付
    ''' </summary>
    Public Property ApplyDate() As String
        Get
            Return _applyDate
        End Get
        Set(ByVal Value As String)
            _applyDate = Value
        End Set
    End Property
    ''' <summary>
    ''' マージン（上マージン）
    ''' </summary>
    Public Property MarginTop As Decimal
        Get
            ' Clamped again on read because LoadXml writes _marginTop straight from XML; a stored
            ' value above MaximumMarginValue is returned as MaximumMarginValue while the field
            ' itself keeps the stored number.
            Dim margin As Decimal = _marginTop
            If margin < ZALLALORConstants.MinimumMarginValue Then
                margin = ZALLALORConstants.MinimumMarginValue
            ElseIf margin > ZALLALORConstants.MaximumMarginValue Then
                margin = ZALLALORConstants.MaximumMarginValue
            End If
            Return margin
        End Get
        Set(value As Decimal)
            ' Out-of-range input is pulled to the nearest bound before storing, so a value set
            ' through this property is always within range; the other three margin properties
            ' repeat the same two clamps.
            If value < ZALLALORConstants.MinimumMarginValue Then
                value = ZALLALORConstants.MinimumMarginValue
            ElseIf value > ZALLALORConstants.MaximumMarginValue Then
                value = ZALLALORConstants.MaximumMarginValue
            End If
            _marginTop = value
        End Set
    End Property
    ''' <summary>
    ''' マージン（下マージン）
    ''' </summary>
    Public Property MarginBottom As Decimal
        Get
            ' Same read-time clamp as MarginTop, needed for values loaded from XML.
            Dim margin As Decimal = _marginBottom
            If margin < ZALLALORConstants.MinimumMarginValue Then
                margin = ZALLALORConstants.MinimumMarginValue
            ElseIf margin > ZALLALORConstants.MaximumMarginValue Then
                margin = ZALLALORConstants.MaximumMarginValue
            End If
            Return margin
        End Get
        Set(value As Decimal)
            If value < ZALLALORConstants.MinimumMarginValue Then
                value = ZALLALORConstants.MinimumMarginValue
            ElseIf value > ZALLALORConstants.MaximumMarginValue Then
                value = ZALLALORConstants.MaximumMarginValue
            End If
            _marginBottom = value
        End Set
    End Property
    ''' <summary>
    ''' Left margin.
    ''' </summary>
    Public Property MarginLeft As Decimal
        Get
            Dim margin As Decimal = _marginLeft
            If margin < ZALLALORConstants.MinimumMarginValue Then
                margin = ZALLALORConstants.MinimumMarginValue
            ElseIf margin > ZALLALORConstants.MaximumMarginValue Then
                margin = ZALLALORConstants.MaximumMarginValue
            End If
            Return margin
        End Get
        Set(value As Decimal)
            If value < ZALLALORConstants.MinimumMarginValue Then
                value = ZALLALORConstants.MinimumMarginValue
            ElseIf value > ZALLALORConstants.MaximumMarginValue Then
                value = ZALLALORConstants.MaximumMarginValue
            End If
            _marginLeft = value
        End Set

    End Property
    Public Property MarginRight As Decimal
        Get
            Dim margin As Decimal = _marginRight
            If margin < ZALLALORConstants.MinimumMarginValue Then
                margin = ZALLALORConstants.MinimumMarginValue
            ElseIf margin > ZALLALORConstants.MaximumMarginValue Then
                margin = ZALLALORConstants.MaximumMarginValue
            End If
            Return margin
        End Get
        Set(value As Decimal)
            If value < ZALLALORConstants.MinimumMarginValue Then
                value = ZALLALORConstants.MinimumMarginValue
            ElseIf value > ZALLALORConstants.MaximumMarginValue Then
                value = ZALLALORConstants.MaximumMarginValue
            End If
            _marginRight = value
        End Set
    End Property

    Public Property MapPaperSize() As String
        Get
            Return _mapPaperSize
        End Get
        Set(ByVal Value As String)
            _mapPaperSize = Value
        End Set
    End Property
    Public Property MapOrientation() As String
        Get
            Return _mapOrientation
        End Get
        Set(ByVal Value As String)
            _mapOrientation = Value
        End Set
    End Property
    Public Property MapWholePagePrint() As Boolean
        Get
            Return _mapWholePagePrint
        End Get
        Set(ByVal Value As Boolean)
            _mapWholePagePrint = Value
        End Set
    End Property
    Public Property EvalPaperSize() As String
        Get
            Return _evalPaperSize
        End Get
        Set(ByVal Value As String)
            _evalPaperSize = Value
        End Set
    End Property
    Public Property Evaluated() As Boolean
        Get
            Return _evaluated
        End Get
        Set(value As Boolean)
            _evaluated = value
        End Set
    End Property
    Public Property RoomDecided() As Boolean
        Get
            Return _roomDecided
        End Get
        Set(value As Boolean)
            _roomDecided = value
        End Set
    End Property
    Public Property ExcelExportFolder() As String
        Get
            Return _excelExportFolder
        End Get
        Set(ByVal Value As String)
            _excelExportFolder = Value
        End Set
    End Property
    ''' <summary>
    ''' New根拠資料
    ''' </summary>
    ''' <returns>住宅性能評価申請受付等報告書のハッシュデータを読込済みか</returns>
    Public Property ConstructionApplicationReportImported() As Boolean
        Get
            Return _constructionApplicationReportImported
        End Get
        Set(value As Boolean)
            _constructionApplicationReportImported = value
        End Set
    End Property

    ''' <summary>
    ''' 変描根拠資料
    ''' </summary>
    ''' <returns>住宅性能評価申請受付等報告書のハッシュデータを読込済みか</returns>
    Public Property ModifyConstructionApplicationImported() As Boolean
        Get
            Return _modifyConstructionApplicationImported
        End Get
        Set(value As Boolean)
            _modifyConstructionApplicationImported = value
        End Set
    End Property
    ''' <summary>
    ''' (Break V001-0-1)保存のタイミングでSubmissionCodeを更新しますか？
    ''' </summary>
    Public Property UpdateSubmissionCode As Boolean
        Get
            Return _updateSubmissionCode
        End Get
        Set(value As Boolean)
            _updateSubmissionCode = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only from outside; only RefreshSubmissionCode, LoadXml and ClearProjectUniqueNumberText
    ''' change it.
    ''' </summary>
    Public ReadOnly Property ProjectUniqueNumberText As String
        Get
            Return _projectUniqueNumberText
        End Get
    End Property
    ''' <summary>
    ''' After clearing, the next RefreshSubmissionCode draws a new random four-digit value, which
    ''' changes the middle segment of the submission code.
    ''' </summary>
    Public Sub ClearProjectUniqueNumberText()
        _projectUniqueNumberText = ""
    End Sub
    ''' <summary>
    ''' 整理番号(XXXXXXXX-XXXX-XXXX)
    ''' </summary>
    Public ReadOnly Property SubmissionCode() As String
        Get
            ' Holds only what RefreshSubmissionCode last built or LoadXml restored; changing
            ' ReceiptNumber or the save count does not update it until RefreshSubmissionCode runs
            ' again.
            Return _submissionCode
        End Get
    End Property
    ''' <summary>
    ''' Joins three segments with hyphens; for example ReceiptNumber "12345678", unique text "0042"
    ''' and SaveCount 7 give "12345678-0042-0007".
    ''' </summary>
    Public Sub RefreshSubmissionCode()
        ' The receipt number is used as is with no length check, or eight spaces when it is empty,
        ' so the first segment's width follows the receipt number.
        If _receiptNumber.Length > 0 Then
            _submissionCode = _receiptNumber
        Else
            _submissionCode = "        "
        End If
        _submissionCode &= "-"

        If _projectUniqueNumberText.Length = 0 Then
            ' Seeding from a new Guid's hash gives a different seed on each call rather than one
            ' tied to the clock.
            Dim generator As New Random(Guid.NewGuid().GetHashCode())
            'SaveしたタイミングでProjectUniqueNumberTextを更新する
            Dim s As String = "0000" & CInt(generator.NextDouble * 9999).ToString
            ' Appended to an empty string, so the field ends up holding just those four digits.
            _projectUniqueNumberText &= s.Substring(s.Length - 4, 4)
        End If
        _submissionCode &= _projectUniqueNumberText
        _submissionCode &= "-"

        ' Pads by keeping the last four characters: 7 gives "0007", 123 gives "000123" and then
        ' "0123", and 9999 stays "9999"; a count above 9999 would keep only its last four digits.
        Dim value4 As String = "000" & _saveCount.ToString
        value4 = value4.Substring(value4.Length - 4, 4)
        _submissionCode &= value4
    End Sub
    Public ReadOnly Property SaveCount As Integer
        Get
            Return _saveCount
        End Get
    End Property
    '保存実行
    Public Sub IncrementSaveCount()
        ' Wraps instead of growing past four digits: at 9999 the count resets to 0 and the
        ' increment below makes it 1, so after any increment the value lies between 1 and 9999.
        If _saveCount = 9999 Then
            ResetSaveCount()
        End If
        _saveCount += 1
    End Sub
    Public Sub ResetSaveCount()
        _saveCount = 0
    End Sub
    Public ReadOnly Property CheckCount As Integer
        Get
            Return _checkCount
        End Get
    End Property
    '計算実行
    Public Sub IncrementCheckCount()
        ' No upper bound here, unlike the save count.
        _checkCount += 1
    End Sub
    ''' <summary>
    ''' CheckCountを１つ減らします
    ''' </summary>
    Public Sub DecrementCheckCount()
        ' Decrementing at zero does nothing, so the count never goes negative.
        If (_checkCount > 0) Then
            _checkCount -= 1
        End If
    End Sub
    Public Sub ResetCheckCount()
        _checkCount = 0
    End Sub

    Public ReadOnly Property BetweenCheckCount As Integer
        Get
            Return _betweenCheckCount
        End Get
    End Property
    '仮保存から次の仮保存までの間の計算実行回数
    Public Sub IncrementBetweenCheckCount()
        ' Counted apart from _checkCount; ResetBetweenCheckCount clears only this one.
        _betweenCheckCount += 1
    End Sub
    '仮保存された場合
    Public Sub ResetBetweenCheckCount()
        _betweenCheckCount = 0
    End Sub

    ''' <summary>
    ''' Gets or Sets
    ''' </summary>
    ''' <remarks>変更登録申請:間取りデータの変更を複数回行ったかどうか判断する</remarks>
    Public Property ModifyCount() As Integer
        Get
            Return _modifyCount
        End Get
        Set(value As Integer)
            ' The setter takes any value as is, with no zero floor like DecrementCheckCount.
            _modifyCount = value
        End Set
    End Property
    ''' <summary>
    ''' Increment ModifyCount
    ''' </summary>
    Public Sub IncrementModifyCount()
        _modifyCount += 1
    End Sub
    ''' <summary>
    ''' Clear ModifyCount to zero value.
    ''' </summary>
    Public Sub ClearModifyCount()
        _modifyCount = 0
    End Sub

    ''' <summary>
    ''' Gets or Sets
    ''' </summary>
    ''' <remarks>変更(改修)登録申請:間取データの変更を複数回行ったかどうか判断する</remarks>
    Public Property ModifyConstrunctionCount() As Integer
        Get
            ' Backed by _modifyConstructionCount, which LoadXml and AppendXml store under the
            ' attribute ModifyConstructionCount.
            Return _modifyConstructionCount
        End Get
        Set(value As Integer)
            _modifyConstructionCount = value
        End Set
    End Property

    Public Property RoomOrderType() As RoomOrderTypeKeys
        Get
            Return _roomOrderType
        End Get
        Set(value As RoomOrderTypeKeys)
            _roomOrderType = value
        End Set
    End Property
    ''' <summary>
    ''' Increment ModifyConstructionCount
    ''' </summary>
    Public Sub IncrementModifyConstructionCount()
        _modifyConstructionCount += 1
    End Sub
    ''' <summary>
    ''' Clear ModifyConstructionCount to zero value.
    ''' </summary>
    Public Sub ClearModifyConstructionCount()
        _modifyConstructionCount = 0
    End Sub

    Public Property ThermalStandardMode() As ThermalStandardModeKeys
        Get
            Return _thermalStandardMode
        End Get
        Set(value As ThermalStandardModeKeys)
            _thermalStandardMode = value
        End Set
    End Property

    Public Property UseOpenSectionListMode() As UseOpenSectionListKeys
        Get
            Return _useOpenSectionListMode
        End Get
        Set(value As UseOpenSectionListKeys)
            _useOpenSectionListMode = value
        End Set
    End Property

    Public Property IsForCheck() As Boolean
        Get
            Return _isForCheck
        End Get
        Set(value As Boolean)
            _isForCheck = value
        End Set
    End Property
    Public Property OutputPDF() As Boolean
        Get
            Return _outputPDF
        End Get
        Set(value As Boolean)
            _outputPDF = value
        End Set
    End Property

    Public Property RaterName() As String
        Get
            Return _raterName
        End Get
        Set(value As String)
            _raterName = value
        End Set
    End Property

    Public Property TimingOfApplication() As TimingOfApplicationKeys
        Get
            Return _timingOfApplication
        End Get
        Set(value As TimingOfApplicationKeys)
            _timingOfApplication = value
        End Set
    End Property

    Public ReadOnly Property ApplicationStartDate() As DateTime
        Get
            ' Each of the four named keys maps to its own fixed start date; any other key,
            ' including the None that LoadXml sets when TimingOfApplication is missing, gives
            ' DateTime.MinValue, which compares earlier than every real date.
            Dim startDate As DateTime

            Select Case _timingOfApplication
                Case TimingOfApplicationKeys.After220220
                    startDate = New DateTime(2022, 2, 20)
                Case TimingOfApplicationKeys.After220401
                    startDate = New DateTime(2022, 4, 1)
                Case TimingOfApplicationKeys.After221001
                    startDate = New DateTime(2022, 10, 1)
                Case TimingOfApplicationKeys.After230401
                    startDate = New DateTime(2023, 4, 1)
                Case Else
                    startDate = DateTime.MinValue
            End Select

            Return startDate
        End Get
    End Property

    Public Property EvaluationOrganizationNumber As String
        Get
            Return _evaluationOrganizationNumber
        End Get
        Set(value As String)
            _evaluationOrganizationNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Copies eleven values from item: saved flag, subject name and note, memo, receipt date and
    ''' number, check count, UpdateSubmissionCode, ProjectFileMode, RoomOrderType and
    ''' VersionOfLastSaved; margins, paper settings, other counters, submission code and the unique
    ''' number keep this instance's values.
    ''' </summary>
    Public Overridable Sub Import(ByVal item As DocumentProperties)
        ' Values go straight into fields, bypassing the Memo and SubjectNote setters, so the saved
        ' flag ends up exactly equal to item.Saved.
        Me._saved = item.Saved
        Me._subjectName = item.SubjectName
        Me._subjectNote = item.SubjectNote
        Me._memo = item.Memo
        Me._receiptDate = item.ReceiptDate
        Me._receiptNumber = item.ReceiptNumber
        Me._checkCount = item.CheckCount
        Me._updateSubmissionCode = item.UpdateSubmissionCode
        Me._projectFileMode = item.ProjectFileMode
        Me._roomOrderType = item.RoomOrderType
        Me._versionOfLastSaved = item.VersionOfLastSaved
    End Sub
    ''' <summary>
    ''' Reads each persisted value from parent's attributes under the names AppendXml writes, then
    ''' converts older formats; fields are set directly, so _saved is untouched and margins are
    ''' clamped only when read through the properties.
    ''' </summary>
    Public Overridable Sub LoadXml(ByVal parent As XmlElement)
        _subjectName = XmlTools.GetAttributeValueString(parent, "SubjectName")
        _subjectNote = XmlTools.GetAttributeValueString(parent, "SubjectNote")
        _classification = XmlTools.GetAttributeValueString(parent, "Classification")

        _memo = XmlTools.GetAttributeValueString(parent, "Memo")

        ' The TryParse result is ignored; on failure it still writes DateTime.MinValue into
        ' _receiptDate. AppendXml writes this date with ToString, so both sides rely on the
        ' current culture's date format.
        DateTime.TryParse(XmlTools.GetAttributeValueString(parent, "ReceiptDate"), _receiptDate)
        _receiptNumber = XmlTools.GetAttributeValueString(parent, "ReceiptNumber")

        _checkCount = XmlTools.GetAttributeValueInteger(parent, "CheckCount")
        _betweenCheckCount = XmlTools.GetAttributeValueInteger(parent, "BetweenCheckCount")
        _modifyCount = XmlTools.GetAttributeValueInteger(parent, "ModifyCount")
        _modifyConstructionCount = XmlTools.GetAttributeValueInteger(parent, "ModifyConstructionCount")
        _updateSubmissionCode = XmlTools.GetAttributeValueBoolean(parent, "UpdateSubmissionCode")
        ' The stored code is taken as is, not rebuilt, so it matches what was last saved even if
        ' the receipt number or save count read here would produce a different one.
        _submissionCode = XmlTools.GetAttributeValueString(parent, "SubmissionCode")

        ' Read without the 9999 cap that IncrementSaveCount applies.
        _saveCount = XmlTools.GetAttributeValueInteger(parent, "SaveCount")
        ' A non-empty value read here keeps RefreshSubmissionCode from generating new digits, so
        ' the middle segment survives a reload.
        _projectUniqueNumberText = XmlTools.GetAttributeValueString(parent, "ProjectUniqueNumber")

        _applyDate = XmlTools.GetAttributeValueString(parent, "ApplyDate")
        _marginTop = XmlTools.GetAttributeValueDecimal(parent, "MarginTop")
        _marginBottom = XmlTools.GetAttributeValueDecimal(parent, "MarginBottom")
        _marginLeft = XmlTools.GetAttributeValueDecimal(parent, "MarginLeft")
        _marginRight = XmlTools.GetAttributeValueDecimal(parent, "MarginRight")
        _mapPaperSize = XmlTools.GetAttributeValueString(parent, "MapPaperSize")
        _mapOrientation = XmlTools.GetAttributeValueString(parent, "MapOrientation")
        _mapWholePagePrint = XmlTools.GetAttributeValueBoolean(parent, "MapWholePagePrint")
        _evalPaperSize = XmlTools.GetAttributeValueString(parent, "EvalPaperSize")
        _evaluated = XmlTools.GetAttributeValueBoolean(parent, "Evaluated")
        ' The attribute is ModifyRoomDecided while the field is _roomDecided; AppendXml uses the
        ' same attribute name, so any rename has to change both.
        _roomDecided = XmlTools.GetAttributeValueBoolean(parent, "ModifyRoomDecided")
        _excelExportFolder = XmlTools.GetAttributeValueString(parent, "ExcelExportFolder")
        _constructionApplicationReportImported = XmlTools.GetAttributeValueBoolean(parent, "ConstructionApplicationReportImported")
        _modifyConstructionApplicationImported = XmlTools.GetAttributeValueBoolean(parent, "ModifyConstructionApplicationImported")
        ' Enum values are stored as integers and cast back with no range check, so an unknown
        ' number becomes an enum value with no named member.
        _projectFileMode = CType(XmlTools.GetAttributeValueInteger(parent, "ProjectFileMode"), ProjectFileModeKeys)
        _roomOrderType = CType(XmlTools.GetAttributeValueInteger(parent, "RoomOrderType"), RoomOrderTypeKeys)
        ' Must be read before the version check below, which depends on it.
        _versionOfLastSaved = XmlTools.GetAttributeValueString(parent, "VersionOfLastSaved")

        ' Only the first three characters of the saved version are compared, so "1.2" followed by
        ' anything reads as 1.2. A shorter or missing VersionOfLastSaved is compared as it is.
        Dim versionNumber As Double = ConvertValue.ToDouble(Strings.Left(_versionOfLastSaved, 3))

        ' Only then is ThermalStandardMode read: for example VersionOfLastSaved "1.2" with
        ' ThermalStandardMode 2 gives 新基準, and with 1 gives 旧基準; "1.3" or later skips this and
        ' leaves the field as it was.
        If versionNumber < 1.3 Then
            Dim intValue = XmlTools.GetAttributeValueInteger(parent, "ThermalStandardMode")
            _thermalStandardMode = If(intValue = 2, ThermalStandardModeKeys.新基準, ThermalStandardModeKeys.旧基準)
        End If
        Dim tmpUseOpenSectionListMode As Integer = XmlTools.GetAttributeValueInteger(parent, "UseOpenSectionListMode")
        ' A stored 0 becomes -1 before the cast, so after loading the field never holds the key
        ' whose value is 0; AppendXml writes the integer back, so -1 round-trips as -1.
        If tmpUseOpenSectionListMode = 0 Then
            tmpUseOpenSectionListMode = -1
        End If
        _evaluationOrganizationNumber = XmlTools.GetAttributeValueString(parent, "EvaluationOrganizationNumber")
        _useOpenSectionListMode = CType(tmpUseOpenSectionListMode, UseOpenSectionListKeys)
        _raterName = XmlTools.GetAttributeValueString(parent, "RaterName")

        ' Checking presence first makes a file without this attribute load as None rather than as
        ' whatever the integer reader returns for a missing attribute; a fresh instance keeps its
        ' initial After230401.
        If XmlTools.ContainsAttribute(parent, "TimingOfApplication") Then
            Dim intValue = XmlTools.GetAttributeValueInteger(parent, "TimingOfApplication")
            _timingOfApplication = CType(intValue, TimingOfApplicationKeys)
        Else
            _timingOfApplication = TimingOfApplicationKeys.None
        End If
    End Sub
    ''' <summary>
    ''' Writes values as attributes on parent under the names LoadXml reads, booleans as True or
    ''' False text via ToString and enums as integers; _saved, _isForCheck, _outputPDF and
    ''' _thermalStandardMode are not written, so they do not survive a save and reload through these
    ''' two methods.
    ''' </summary>
    Public Overridable Sub AppendXml(ByVal parent As XmlElement)
        AppendAttribute(parent, "SubjectName", _subjectName)
        AppendAttribute(parent, "SubjectNote", _subjectNote)
        AppendAttribute(parent, "Classification", _classification)

        AppendAttribute(parent, "Memo", _memo)

        AppendAttribute(parent, "ReceiptDate", _receiptDate.ToString)
        AppendAttribute(parent, "ReceiptNumber", _receiptNumber)

        AppendAttribute(parent, "CheckCount", _checkCount.ToString)
        AppendAttribute(parent, "BetweenCheckCount", _betweenCheckCount.ToString)
        AppendAttribute(parent, "ModifyCount", _modifyCount.ToString)
        AppendAttribute(parent, "ModifyConstructionCount", _modifyConstructionCount.ToString)
        AppendAttribute(parent, "UpdateSubmissionCode", _updateSubmissionCode.ToString)
        AppendAttribute(parent, "SubmissionCode", _submissionCode)

        AppendAttribute(parent, "SaveCount", _saveCount.ToString)
        AppendAttribute(parent, "ProjectUniqueNumber", _projectUniqueNumberText)
        ' Omitted when empty; otherwise CDate must be able to convert the text, or an
        ' InvalidCastException stops here, leaving parent with only the attributes appended so
        ' far.
        If _applyDate IsNot Nothing AndAlso _applyDate.Length > 0 Then
            AppendAttribute(parent, "ApplyDate", Format(CDate(_applyDate), "yyyy/MM/dd"))
        End If
        ' The raw fields are written, not the clamped property values, so an out-of-range margin
        ' loaded from XML is saved back unchanged.
        AppendAttribute(parent, "MarginTop", _marginTop)
        AppendAttribute(parent, "MarginBottom", _marginBottom)
        AppendAttribute(parent, "MarginLeft", _marginLeft)
        AppendAttribute(parent, "MarginRight", _marginRight)
        AppendAttribute(parent, "MapPaperSize", _mapPaperSize)
        AppendAttribute(parent, "MapOrientation", _mapOrientation)
        AppendAttribute(parent, "MapWholePagePrint", _mapWholePagePrint.ToString)
        AppendAttribute(parent, "EvalPaperSize", _evalPaperSize)
        AppendAttribute(parent, "Evaluated", _evaluated.ToString)
        AppendAttribute(parent, "ModifyRoomDecided", _roomDecided.ToString)
        AppendAttribute(parent, "ExcelExportFolder", _excelExportFolder)
        AppendAttribute(parent, "ConstructionApplicationReportImported", _constructionApplicationReportImported.ToString)
        AppendAttribute(parent, "ModifyConstructionApplicationImported", _modifyConstructionApplicationImported.ToString)
        AppendAttribute(parent, "ProjectFileMode", CInt(_projectFileMode).ToString)
        AppendAttribute(parent, "RoomOrderType", CInt(_roomOrderType).ToString)
        AppendAttribute(parent, "VersionOfLastSaved", _versionOfLastSaved)
        AppendAttribute(parent, "UseOpenSectionListMode", CInt(_useOpenSectionListMode).ToString)
        AppendAttribute(parent, "EvaluationOrganizationNumber", _evaluationOrganizationNumber)
        AppendAttribute(parent, "RaterName", _raterName)
        ' Always written, None included as its integer, so a file saved here is read back through
        ' LoadXml's attribute-present branch.
        AppendAttribute(parent, "TimingOfApplication", CInt(_timingOfApplication).ToString)
    End Sub
End Class

End Namespace
