Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

#Region " グループ分類図  "

    ''' <summary>
    ''' Derives from PrintDocumentBase and prints on A3 paper, unlike the A4 construction reports.
    ''' </summary>
    <Serializable()>
    Public Class PrintDocumentOfGroupingMap
        Inherits PrintDocumentBase

        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            Me.Text = "グループ分類図"
        End Sub

#Region ""

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' Template name and Text share the same base name. Only ".xls" is added, with no
                ' prefix.
                Return "グループ分類図.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                ' A3, matching the evaluation list. Every other document here asks for A4.
                Return "A3"
            End Get
        End Property

        Public Overrides Property SelectedSheets() As List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As List(Of PrintSheetBase))
                ' The list is stored by reference, not copied, so the caller and this document see
                ' the same sheets.
                _selectedSheets = value
            End Set
        End Property

#End Region

#Region ""

        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
            ' Sheets are added in list order, keyed by SheetName. An empty list adds none, and a
            ' list left as Nothing throws here.
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub

#End Region

    End Class

#End Region

End Namespace
