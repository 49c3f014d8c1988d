' Describes the certification application print document. It fixes the Excel template file name
' and A4 paper, and keeps the LongTermApplianceTypes value it was created with. Each sheet placed
' in SelectedSheets is handed on as a sheet updater keyed by its sheet name.
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

#Region " 認定申請書(フリーシート)  "

    <Serializable()>
    Public Class PrintDocumentOfLongTermAppliance
        Inherits PrintDocumentBase

        ''' <summary>
        ''' The sheet type is fixed at construction and exposed read-only, while Text is always set
        ''' to the same caption.
        ''' </summary>
        Public Sub New(ByVal sheetType As LongTermApplianceTypes, ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            Me._sheetType = sheetType
            Me.Text = "認定申請書"
        End Sub

#Region ""

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                Return "認定申請書.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                Return "A4"
            End Get
        End Property

#End Region

#Region ""

        Private _sheetType As LongTermApplianceTypes

        Public ReadOnly Property SheetType() As LongTermApplianceTypes
            Get
                Return Me._sheetType
            End Get
        End Property

        Public Overrides Property SelectedSheets() As List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As List(Of PrintSheetBase))
                _selectedSheets = value
            End Set
        End Property

#End Region

#Region ""

        ''' <summary>
        ''' Every selected sheet is registered under its own SheetName. An empty list adds nothing,
        ''' and SelectedSheets must be assigned before this runs, since For Each over Nothing
        ''' throws.
        ''' </summary>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub

#End Region

    End Class

#End Region

End Namespace
