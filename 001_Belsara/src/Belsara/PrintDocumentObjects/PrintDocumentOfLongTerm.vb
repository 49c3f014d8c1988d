Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

#Region " 設計内容説明書(長期使用構造等)  "

    ''' <summary>
    ''' Design explanation document for 長期使用構造等, derived from PrintDocumentBase and printed on A4.
    ''' </summary>
    <Serializable()>
    Public Class PrintDocumentOfLongTerm
        Inherits PrintDocumentBase

        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            ' Text keeps the half-width parentheses around 長期使用構造等, which the template name drops
            ' along with the leading 設計内容説明書.
            Me.Text = "設計内容説明書(長期使用構造等)"
        End Sub


#Region ""

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' Only the parenthesised part of Text forms the template name.
                Return "長期使用構造等.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                ' A4, the same as the government-use design explanation document.
                Return "A4"
            End Get
        End Property

        Public Overrides Property SelectedSheets() As List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As List(Of PrintSheetBase))
                ' The list is stored by reference and returned as the same object, never copied.
                _selectedSheets = value
            End Set
        End Property

#End Region

#Region ""

        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
            ' One updater per selected sheet, in list order and keyed by SheetName. An empty list
            ' adds none, and Nothing throws.
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub

#End Region

    End Class

#End Region

End Namespace
