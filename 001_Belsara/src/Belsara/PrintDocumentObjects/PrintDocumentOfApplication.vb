Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' 設計住宅性能評価申請書（新規）。変更申請の PrintDocumentOfApplicationUpdate と同じテンプレートを使う。
    ''' </summary>
    <Serializable()> _
    Public Class PrintDocumentOfApplication
        Inherits PrintDocumentBase

        ''' <summary>
        ''' Only the title set here differs from PrintDocumentOfApplicationUpdate. Both use the same
        ''' template file and A4 paper.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            Me.Text = "設計住宅性能評価申請書"
        End Sub

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                Return "設計住宅性能評価申請書.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                Return "A4"
            End Get
        End Property

        ''' <summary>
        ''' The getter returns the assigned list itself. That same list is read again when sheet
        ''' updaters are appended.
        ''' </summary>
        Public Overrides Property SelectedSheets() As List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As List(Of PrintSheetBase))
                _selectedSheets = value
            End Set
        End Property

        ''' <summary>
        ''' Registers one updater per selected sheet, keyed by its SheetName and in list order, so
        ''' only sheets in SelectedSheets are filled in. SelectedSheets must be set before this
        ''' runs.
        ''' </summary>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' 変更設計住宅性能評価申請書。
    ''' </summary>
    <Serializable()> _
    Public Class PrintDocumentOfApplicationUpdate
        Inherits PrintDocumentBase

        ''' <summary>
        ''' Uses the same template and paper size as the new application. Only Text tells the
        ''' printed form apart.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            Me.Text = "変更設計住宅性能評価申請書"
        End Sub

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                Return "設計住宅性能評価申請書.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                Return "A4"
            End Get
        End Property

        Public Overrides Property SelectedSheets() As List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As List(Of PrintSheetBase))
                _selectedSheets = value
            End Set
        End Property

        ''' <summary>
        ''' Registers selected sheets the same way as PrintDocumentOfApplication, one updater per
        ''' sheet keyed by SheetName.
        ''' </summary>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub
    End Class

End Namespace
