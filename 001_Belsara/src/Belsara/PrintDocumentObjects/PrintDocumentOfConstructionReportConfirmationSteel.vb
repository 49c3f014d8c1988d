Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

#Region " （建設）施工状況報告書【認証様式】鉄骨造 "

    ''' <summary>
    ''' Steel-frame certification report. The classes below share this shape: a display Text, a
    ''' template name, a paper size and one sheet updater per selected sheet.
    ''' </summary>
    <Serializable()>
    Public Class PrintDocumentOfConstructionReportConfirmationSteel
        Inherits PrintDocumentExportBase

        ''' <summary>
        ''' The owner collection is handed to the base constructor before Text is assigned, so the
        ''' base part of the object exists by the time the display name is set.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            ' Text leaves out the "(建設)" prefix and the .xls extension that TemplateFileName
            ' carries, so a change to one string does not carry over to the other.
            Me.Text = "施工状況報告書【認証様式】鉄骨造"
        End Sub

#Region ""

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' Both the half-width "(建設)" and the full-width 【】 are part of the name, so the
                ' string has to match the template file character for character.
                Return "(建設)施工状況報告書【認証様式】鉄骨造.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                ' The paper size is returned by name. Every construction report in this file asks
                ' for "A4", while the evaluation list and the grouping map ask for "A3".
                Return "A4"
            End Get
        End Property

        ''' <summary>
        ''' The getter returns the held list itself, not a copy. A caller that adds or removes
        ''' sheets through it changes what AppendSheetUpdaters will later walk.
        ''' </summary>
        Public Overrides Property SelectedSheets() As List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As List(Of PrintSheetBase))
                ' Only the reference is stored, so later edits the caller makes to the same list
                ' show up here as well.
                _selectedSheets = value
            End Set
        End Property

#End Region

#Region ""

        ''' <summary>
        ''' Updaters are added in the order of _selectedSheets and keyed by SheetName.
        ''' </summary>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
            ' An empty list adds no updaters. _selectedSheets must not be Nothing when this runs,
            ' because For Each over Nothing throws a NullReferenceException.
            For Each sheet As PrintSheetBase In _selectedSheets
                ' The sheet object itself is passed as the updater value. If two selected sheets
                ' share a SheetName, both reach Add, and the result depends on
                ' SheetUpdaterCollection.
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub

#End Region

    End Class

#End Region

#Region " （建設）施工状況報告書【認証様式】木造 "

    ''' <summary>
    ''' Wooden certification report. It differs from the steel-frame class only in Text and template
    ''' name.
    ''' </summary>
    <Serializable()>
    Public Class PrintDocumentOfConstructionReportConfirmationWooden
        Inherits PrintDocumentExportBase

        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            Me.Text = "施工状況報告書【認証様式】木造"
        End Sub

#Region ""

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' As in the steel class, the (建設) prefix and the .xls extension appear here but
                ' not in Text.
                Return "(建設)施工状況報告書【認証様式】木造.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                Return "A4"
            End Get
        End Property

        ''' <summary>
        ''' The list passes in and out by reference, uncopied, just as in the steel-frame class.
        ''' </summary>
        Public Overrides Property SelectedSheets() As List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As List(Of PrintSheetBase))
                _selectedSheets = value
            End Set
        End Property

#End Region

#Region ""

        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
            ' The updater order follows whatever order the caller used when filling
            ' SelectedSheets.
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub

#End Region

    End Class

#End Region

#Region " （建設）施工状況報告書【標準様式】 "

    ''' <summary>
    ''' Standard-form report with no structure type in its name. Otherwise it has the same shape as
    ''' the classes above.
    ''' </summary>
    <Serializable()>
    Public Class PrintDocumentOfConstructionReportStandard
        Inherits PrintDocumentExportBase

        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            ' Because this Text names no structure type, the template name is exactly Text wrapped
            ' in "(建設)" and ".xls".
            Me.Text = "施工状況報告書【標準様式】"
        End Sub

#Region ""

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' Any renamed template file must keep the half-width (建設) and the full-width 【】,
                ' or this string no longer matches it.
                Return "(建設)施工状況報告書【標準様式】.xls"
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
                ' Setting Nothing here is accepted, but AppendSheetUpdaters will then throw when
                ' it iterates.
                _selectedSheets = value
            End Set
        End Property

#End Region

#Region ""

        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub

#End Region

    End Class

#End Region

#Region " （建設）施工状況報告書【標準様式】木造(2x4) "

    ''' <summary>
    ''' Two-by-four wooden standard-form report. It has the same shape as the classes above, and it
    ''' differs from the conventional wooden class only in Text and template name.
    ''' </summary>
    <Serializable()>
    Public Class PrintDocumentOfConstructionReportWooden2x4
        Inherits PrintDocumentExportBase

        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            Me.Text = "施工状況報告書【標準様式】木造(2x4)"
        End Sub

#Region ""

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' Unlike Text, the file name has no parentheses around 2x4.
                Return "(建設)施工状況報告書【標準様式】木造2x4.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                ' A4, like every other construction report in this file.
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

#End Region

#Region ""

        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
            ' Each selected sheet becomes one updater under its SheetName. An empty selection
            ' yields none.
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub

#End Region

    End Class

#End Region

#Region " （建設）施工状況報告書【標準様式】木造在来 "

    ''' <summary>
    ''' Conventional wooden standard-form report. It differs from the 2x4 class only in Text and
    ''' template name.
    ''' </summary>
    <Serializable()>
    Public Class PrintDocumentOfConstructionReportWoodenConventional
        Inherits PrintDocumentExportBase

        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            ' Here Text and the template name differ only by the "(建設)" prefix and ".xls", with no
            ' parenthesis mismatch like the one in the 2x4 class.
            Me.Text = "施工状況報告書【標準様式】木造在来"
        End Sub

#Region ""

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                Return "(建設)施工状況報告書【標準様式】木造在来.xls"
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
                ' The reference is stored as given, so the caller and this document share one
                ' list.
                _selectedSheets = value
            End Set
        End Property

#End Region

#Region ""

        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
            ' The sheets are walked in list order, and _selectedSheets must be set before this is
            ' called.
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub

#End Region

    End Class

#End Region

End Namespace
