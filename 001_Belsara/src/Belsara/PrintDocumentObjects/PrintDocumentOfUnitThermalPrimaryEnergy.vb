' Describes the section 5-2 document, printed on A4 with a template workbook named after its
' title. When AppendSheetUpdaters runs, each sheet in SelectedSheets is registered under its sheet
' name.
Namespace Belsara.PrintDocumentObjects

<Serializable()> _
Public Class PrintDocumentOfUnitThermalPrimaryEnergy
    Inherits PrintDocumentBase

    Public Sub New(ownerCollection As PrintDocumentCollection)
        MyBase.New(ownerCollection)

        Me.Text = "設計内容説明書（5-2一次エネルギー消費量等級）"
    End Sub

    Public Overrides ReadOnly Property TemplateFileName() As String
        Get
            Return "設計内容説明書（5-2一次エネルギー消費量等級）.xls"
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
        ' Adds sheets in list order, and nothing is added for an empty selection.
        For Each sheet As PrintSheetBase In _selectedSheets
            sheetUpdaters.Add(sheet.SheetName, sheet)
        Next sheet
    End Sub
End Class

End Namespace
