Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

#Region " 設計内容説明書(行政用)  "

    ''' <summary>
    ''' Government-use design explanation document, derived from PrintDocumentBase and printed on
    ''' A4.
    ''' </summary>
    <Serializable()>
    Public Class PrintDocumentOfLongTermForGovernment
        Inherits PrintDocumentBase

        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            ' Unlike PrintDocumentOfLongTerm, this Text uses full-width parentheses, and the same
            ' characters appear in the template name.
            Me.Text = "設計内容説明書（行政用）"
        End Sub

#Region ""

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' Text and the template name both use full-width parentheses here.
                Return "設計内容説明書（行政用）.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                ' A4, the same as the long-term-use document.
                Return "A4"
            End Get
        End Property

        Public Overrides Property SelectedSheets() As List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As List(Of PrintSheetBase))
                ' Only the reference is stored, so the caller and this document share one list of
                ' sheets.
                _selectedSheets = value
            End Set
        End Property

#End Region

#Region ""

        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
            ' Sheets are added in list order, each under its SheetName. An empty selection adds
            ' none, and a list left as Nothing throws here.
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub

#End Region

    End Class

#End Region

End Namespace
