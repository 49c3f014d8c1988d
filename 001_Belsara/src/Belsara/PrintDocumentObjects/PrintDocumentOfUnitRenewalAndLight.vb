' Describes a printable document covering section 4-4, sections 7-1/7-2, or all three, chosen by
' two constructor flags. The flags pick only the title. The template workbook and A4 paper stay
' fixed, and the selected sheets are registered by name in AppendSheetUpdaters.
Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintDocumentOfUnitRenewalAndLight
        Inherits PrintDocumentBase

        ''' <summary>
        ''' These two fields hold the constructor's renewal and light choices. Both start False
        ''' until the constructor copies its arguments in.
        ''' </summary>
        Private _renewal As Boolean = False
        Private _light As Boolean = False

        Public Sub New(ownerCollection As PrintDocumentCollection, Optional renewal As Boolean = True, Optional light As Boolean = True)
            MyBase.New(ownerCollection)
            ' With both flags True (the default), the combined title is used. Renewal alone gives
            ' the 4-4 title. Every other case falls to the 7-1/7-2 title, including renewal=False
            ' with light=False.
            If renewal AndAlso light Then
                Me.Text = "設計内容説明書（4-4 更新対策(住戸専用部)、7-1 単純開口率、7-2 方位別開口比）"
            ElseIf renewal AndAlso Not light Then
                Me.Text = "設計内容説明書（4-4 更新対策(住戸専用部)）"
            Else
                Me.Text = "設計内容説明書（7-1 単純開口率、7-2 方位別開口比）"
            End If
            _renewal = renewal
            _light = light
        End Sub

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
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
