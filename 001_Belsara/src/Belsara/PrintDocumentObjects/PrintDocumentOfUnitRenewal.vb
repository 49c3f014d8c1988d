' Describes a printable A4 document whose title differs from its template name. It reuses the same
' workbook file as PrintDocumentOfUnitRenewalAndLight. AppendSheetUpdaters registers each selected
' sheet under its sheet name.
Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintDocumentOfUnitRenewal
        Inherits PrintDocumentBase

        Public Sub New(ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            Me.Text = "躯体天井高一覧表"
        End Sub

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' Because the workbook is shared, which sheets get printed depends only on what
                ' SelectedSheets holds, not on this class.
                Return "設計内容説明書（7-1、7-2、4-4）.xls"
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
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next sheet
        End Sub
    End Class
End Namespace
