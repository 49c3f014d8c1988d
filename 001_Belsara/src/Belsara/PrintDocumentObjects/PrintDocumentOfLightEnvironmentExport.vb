Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

#Region " 開口率算定シート(建設)  "

    ''' <summary>
    ''' Construction-stage 開口率算定シート, printed on A4 through PrintDocumentExportBase like the
    ''' construction reports.
    ''' </summary>
    <Serializable()>
    Public Class PrintDocumentOfLightEnvironmentExport
        Inherits PrintDocumentExportBase

        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            ' Text is the bare sheet name, so it alone does not tell this document apart from the
            ' design-stage one.
            Me.Text = "開口率算定シート"
        End Sub

#Region ""

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' The file name carries the stage as （建設） in full-width parentheses, while Text
                ' names no stage at all.
                Return "開口率算定シート（建設）.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                ' A4, the same as the design-stage version.
                Return "A4"
            End Get
        End Property

        Public Overrides Property SelectedSheets() As List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As List(Of PrintSheetBase))
                ' The list is held by reference, so a caller that keeps its own reference can
                ' still change the selection.
                _selectedSheets = value
            End Set
        End Property

#End Region

#Region ""

        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
            ' Sheets are added in list order under their SheetName. An empty selection adds
            ' nothing, and Nothing throws.
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub

#End Region

    End Class

#End Region

End Namespace
