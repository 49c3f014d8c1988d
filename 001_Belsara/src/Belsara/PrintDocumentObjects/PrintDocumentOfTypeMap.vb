Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' タイプ分類図（設計）。
    ''' </summary>
    <Serializable()> _
    Public Class PrintDocumentOfTypeMap
        Inherits PrintDocumentBase

        ''' <summary>
        ''' Initialises the base with the owning collection before setting the title text.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            Me.Text = "タイプ分類図"
        End Sub

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' Same sheet handling as the change-declaration document, but a different template
                ' and A3 paper instead of A4.
                Return "タイプ分類図.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                Return "A3"
            End Get
        End Property

        Public Overrides Property SelectedSheets() As List(Of PrintSheetBase)
            Get
                ' Returns the stored list, not a copy; changes to it alter what
                ' AppendSheetUpdaters registers.
                Return _selectedSheets
            End Get
            Set(ByVal value As List(Of PrintSheetBase))
                _selectedSheets = value
            End Set
        End Property

        ''' <summary>
        ''' Needs SelectedSheets to be set beforehand, since the field is iterated directly; each
        ''' sheet is registered under its SheetName in list order.
        ''' </summary>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub
    End Class

End Namespace
