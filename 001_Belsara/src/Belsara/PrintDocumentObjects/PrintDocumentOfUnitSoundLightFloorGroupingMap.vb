' Describes the grouping-map document for section 8-2, printed on A4 with a template workbook
' named after its title. AppendSheetUpdaters hands the selected sheets to the updater collection,
' one entry per sheet keyed by its name.
Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintDocumentOfUnitSoundLightFloorGroupingMap
        Inherits PrintDocumentBase

        Public Sub New(ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            Me.Text = "分類図（8-2軽量床衝撃音対策等級）"
        End Sub

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                Return "分類図（8-2軽量床衝撃音対策等級）.xls"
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
            Set(value As List(Of PrintSheetBase))
                _selectedSheets = value
            End Set
        End Property

        Protected Overrides Sub AppendSheetUpdaters(sheetUpdaters As SheetUpdaterCollection)
            ' Entries follow the order of the selected list, and an empty list adds none.
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next sheet
        End Sub

    End Class
End Namespace
