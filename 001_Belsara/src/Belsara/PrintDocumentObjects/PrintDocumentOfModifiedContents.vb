Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' 設計評価からの変更内容一覧（変更申告書）。
    ''' </summary>
    <Serializable()> _
    Public Class PrintDocumentOfModifiedContents
        Inherits PrintDocumentBase

        ''' <summary>
        ''' Hands the owning collection to the base constructor first, then sets the title text, so
        ''' the base is fully set up before Text is assigned.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            Me.Text = "設計評価からの変更内容一覧"
        End Sub

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' Fixed template workbook name for this document; unlike TemplateFileName, the set
                ' of sheets to fill is not fixed and comes from SelectedSheets.
                Return "変更申告書.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                Return "A4"
            End Get
        End Property

        Public Overrides Property SelectedSheets() As List(Of PrintSheetBase)
            Get
                ' Returns the stored list itself, so a caller that edits it changes which sheets
                ' AppendSheetUpdaters registers.
                Return _selectedSheets
            End Get
            Set(ByVal value As List(Of PrintSheetBase))
                _selectedSheets = value
            End Set
        End Property

        ''' <summary>
        ''' SelectedSheets must hold a list before this runs, because the loop reads the field
        ''' directly. Each selected sheet is added in list order, keyed by its SheetName.
        ''' </summary>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub
    End Class

End Namespace
