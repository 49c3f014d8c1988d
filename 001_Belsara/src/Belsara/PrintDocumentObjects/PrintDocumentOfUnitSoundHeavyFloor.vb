' Describes the printable section 8-1 document, which uses a template workbook of the same name
' and prints on A4. The caller sets SelectedSheets, and AppendSheetUpdaters then registers each
' chosen sheet under its sheet name.
Namespace Belsara.PrintDocumentObjects

    <Serializable()> _
    Public Class PrintDocumentOfUnitSoundHeavyFloor
        Inherits PrintDocumentBase

        Public Sub New(ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            Me.Text = "設計内容説明書（8-1重量床衝撃音対策等級）"
        End Sub

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                Return "設計内容説明書（8-1重量床衝撃音対策等級）.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                Return "A4"
            End Get
        End Property

        ''' <summary>
        ''' The getter and setter share one backing list from the base class. The setter keeps the
        ''' caller's list instance rather than a copy.
        ''' </summary>
        Public Overrides Property SelectedSheets() As List(Of Belsara.PrintDocumentObjects.PrintSheetBase)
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
