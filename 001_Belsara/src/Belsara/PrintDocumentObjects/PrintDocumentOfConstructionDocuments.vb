' Seven construction-stage print documents are defined here, each a small subclass of
' PrintDocumentExportBase that fills in what the base asks for: a display title set in the
' constructor, an Excel template workbook name, a paper size name and the list of sheets to
' export. The classes differ only in title, template and paper. The type classification map asks
' for A3 and all the others ask for A4. SelectedSheets and AppendSheetUpdaters share one list, so
' SelectedSheets must be assigned before AppendSheetUpdaters runs. AppendSheetUpdaters then
' registers every selected PrintSheetBase with a SheetUpdaterCollection under its SheetName.
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.SaveFile
Imports Belsara.Utility

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' (建設)申請者等変更届
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintDocumentOfConstructionAlterationReport
        Inherits PrintDocumentExportBase

        ''' <summary>
        ''' (建設)申請者等変更届
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            ' The owning collection goes straight to the base constructor; this class keeps no
            ' reference of its own to it.
            MyBase.New(ownerCollection)

            ' Text is the title for this document and is separate from the template file name,
            ' which adds the (建設) prefix and the .xls extension.
            Me.Text = "申請者等変更届"

        End Sub

        ''' <summary>
        ''' テンプレートファイル名を取得する。
        ''' </summary>
        Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' Only a bare file name is returned, with no folder, so the folder comes from
                ' elsewhere; the string must match the workbook's file name exactly, including the
                ' full-width parentheses.
                Return "(建設)申請者等変更届.xls"
            End Get
        End Property

        ''' <summary>
        ''' 用紙設定の用紙名称を取得する
        ''' </summary>
        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                ' A4 paper applies here; of the seven documents in this file, only the type
                ' classification map returns A3.
                Return "A4"
            End Get
        End Property

        ''' <summary>
        ''' (建設)選択された帳票群
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Property SelectedSheets() As System.Collections.Generic.List(Of PrintSheetBase)
            Get
                ' _selectedSheets is not declared in this class, so it is the inherited field; the
                ' getter, the setter and AppendSheetUpdaters all work on that same list instance.
                Return _selectedSheets
            End Get
            Set(ByVal value As System.Collections.Generic.List(Of PrintSheetBase))
                ' The setter stores the caller's list itself, not a copy, so later changes the
                ' caller makes to that list show up here.
                _selectedSheets = value
            End Set
        End Property

        ''' <summary>
        ''' シートアップデーターへシートUpdaterを追加する。
        ''' </summary>
        ''' <param name="sheetUpdaters"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)
            ' Sheets are registered in list order. An empty list registers nothing, and a list
            ' still set to Nothing makes For Each throw NullReferenceException.
            For Each selectedSheet As PrintSheetBase In _selectedSheets
                ' The PrintSheetBase object itself is passed as the updater, keyed by its
                ' SheetName, so its name has to match the sheet it is meant to fill.
                sheetUpdaters.Add(selectedSheet.SheetName, selectedSheet)
            Next
        End Sub

    End Class

    ''' <summary>
    ''' (建設)第一面～第三面
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintDocumentOfConstructionApplication
        Inherits PrintDocumentExportBase

        ''' <summary>
        ''' (建設)第一面～第三面
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)

            ' The title names the first to third pages, while the template below is the whole
            ' application workbook that holds them.
            Me.Text = "第一面～第三面"

        End Sub

        ''' <summary>
        ''' テンプレートファイル名を取得する。
        ''' </summary>
        Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' The workbook name differs from Text, so a change to one does not change the
                ' other.
                Return "(建設)建設住宅性能評価申請書.xls"
            End Get
        End Property

        ''' <summary>
        ''' 用紙設定の用紙名称を取得する
        ''' </summary>
        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                ' A4, the same as every other document here except the classification map.
                Return "A4"
            End Get
        End Property

        ''' <summary>
        ''' (建設)選択された帳票群
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Property SelectedSheets() As System.Collections.Generic.List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As System.Collections.Generic.List(Of PrintSheetBase))
                _selectedSheets = value
            End Set
        End Property

        ''' <summary>
        ''' シートアップデーターへシートUpdaterを追加する。
        ''' </summary>
        ''' <param name="sheetUpdaters"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)
            ' Only the sheets the user selected are registered, so sheets of the workbook left out
            ' of the list get no updater from this document.
            For Each selectedSheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(selectedSheet.SheetName, selectedSheet)
            Next
        End Sub

    End Class

    ''' <summary>
    ''' (建設)選択事項等変更申請書
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintDocumentOfConstructionApplicationChangeSelection
        Inherits PrintDocumentExportBase

        ''' <summary>
        ''' (建設)選択事項等変更申請書
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)

            ' Title for the request to change selected items; the template name below repeats it
            ' with the (建設) prefix.
            Me.Text = "選択事項等変更申請書"

        End Sub

        ''' <summary>
        ''' テンプレートファイル名を取得する。
        ''' </summary>
        Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' The template is the .xls workbook for this request, so the file must exist under
                ' exactly this name.
                Return "(建設)選択事項等変更申請書.xls"
            End Get
        End Property

        ''' <summary>
        ''' 用紙設定の用紙名称を取得する
        ''' </summary>
        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                Return "A4"
            End Get
        End Property

        ''' <summary>
        ''' (建設)選択された帳票群
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Property SelectedSheets() As System.Collections.Generic.List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As System.Collections.Generic.List(Of PrintSheetBase))
                ' Assigning Nothing here is allowed by the setter, but AppendSheetUpdaters would
                ' then fail on For Each.
                _selectedSheets = value
            End Set
        End Property

        ''' <summary>
        ''' シートアップデーターへシートUpdaterを追加する。
        ''' </summary>
        ''' <param name="sheetUpdaters"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)
            ' Each selected sheet is added under its own SheetName; the list order is kept as the
            ' order of the Add calls.
            For Each selectedSheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(selectedSheet.SheetName, selectedSheet)
            Next
        End Sub

    End Class

    ''' <summary>
    ''' (建設)変更申告書
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintDocumentOfConstructionChangeReport
        Inherits PrintDocumentExportBase

        ''' <summary>
        ''' (建設)変更申告書
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)

            ' Title for the change declaration.
            Me.Text = "変更申告書"

        End Sub

        ''' <summary>
        ''' テンプレートファイル名を取得する。
        ''' </summary>
        Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' This template file name is the title with the (建設) prefix and .xls added;
                ' renaming the workbook means editing this string.
                Return "(建設)変更申告書.xls"
            End Get
        End Property

        ''' <summary>
        ''' 用紙設定の用紙名称を取得する
        ''' </summary>
        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                Return "A4"
            End Get
        End Property

        ''' <summary>
        ''' (建設)選択された帳票群
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Property SelectedSheets() As System.Collections.Generic.List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As System.Collections.Generic.List(Of PrintSheetBase))
                ' The setter swaps out the whole list, so any earlier selection is dropped rather
                ' than merged.
                _selectedSheets = value
            End Set
        End Property

        ''' <summary>
        ''' シートアップデーターへシートUpdaterを追加する。
        ''' </summary>
        ''' <param name="sheetUpdaters"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)
            ' The loop adds the same objects the caller placed in SelectedSheets, with no
            ' filtering or reordering.
            For Each selectedSheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(selectedSheet.SheetName, selectedSheet)
            Next
        End Sub

    End Class

    ''' <summary>
    ''' (建設)タイプ分類図
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintDocumentOfConstructionClassificationMap
        Inherits PrintDocumentExportBase

        ''' <summary>
        ''' (建設)タイプ分類図
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)

            ' Title for the type classification drawing, the only large-format document in this
            ' file.
            Me.Text = "タイプ分類図"

        End Sub

        Private Const PageEndPos As String = "9999"

        ''' <summary>
        ''' テンプレートファイル名を取得する。
        ''' </summary>
        Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' The drawing template is its own workbook, separate from the application forms.
                Return "(建設)タイプ分類図.xls"
            End Get
        End Property

        ''' <summary>
        ''' 用紙設定の用紙名称を取得する
        ''' </summary>
        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                ' A3 rather than A4, which sets this document apart from the other six classes
                ' here.
                Return "A3"
            End Get
        End Property

        ''' <summary>
        ''' (建設)選択された帳票群
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Property SelectedSheets() As System.Collections.Generic.List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As System.Collections.Generic.List(Of PrintSheetBase))
                _selectedSheets = value
            End Set
        End Property

        ''' <summary>
        ''' シートアップデーターへシートUpdaterを追加する。
        ''' </summary>
        ''' <param name="sheetUpdaters"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)
            ' Registration is the same as in the other documents; only the template and paper size
            ' differ for this drawing.
            For Each selectedSheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(selectedSheet.SheetName, selectedSheet)
            Next
        End Sub

    End Class

    ''' <summary>
    ''' (建設)検査対象工程完了通知書
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintDocumentOfConstructionFinishingNotification
        Inherits PrintDocumentExportBase

        ''' <summary>
        ''' (建設)検査対象工程完了通知書
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)

            ' Title for the notice that an inspected construction stage is complete.
            Me.Text = "検査対象工程完了通知書"

        End Sub

        ''' <summary>
        ''' テンプレートファイル名を取得する。
        ''' </summary>
        Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' The template file name matches the title apart from the (建設) prefix and the .xls
                ' extension.
                Return "(建設)検査対象工程完了通知書.xls"
            End Get
        End Property

        ''' <summary>
        ''' 用紙設定の用紙名称を取得する
        ''' </summary>
        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                Return "A4"
            End Get
        End Property

        ''' <summary>
        ''' (建設)選択された帳票群
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Property SelectedSheets() As System.Collections.Generic.List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As System.Collections.Generic.List(Of PrintSheetBase))
                ' Setting the list here decides which sheets of this notice are exported when
                ' AppendSheetUpdaters later runs.
                _selectedSheets = value
            End Set
        End Property

        ''' <summary>
        ''' シートアップデーターへシートUpdaterを追加する。
        ''' </summary>
        ''' <param name="sheetUpdaters"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)
            ' With several selected sheets, each becomes its own entry in sheetUpdaters, keyed by
            ' that sheet's SheetName.
            For Each selectedSheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(selectedSheet.SheetName, selectedSheet)
            Next
        End Sub

    End Class

    ''' <summary>
    ''' (建設)ホルムアルデヒド発散建築材料の確認書
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintDocumentOfConstructionFormaldehyde
        Inherits PrintDocumentExportBase

        ''' <summary>
        ''' (建設)ホルムアルデヒド発散建築材料の確認書
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)

            ' Title for the confirmation of building materials that emit formaldehyde.
            Me.Text = "ホルムアルデヒド発散建築材料の確認書"

        End Sub

        ''' <summary>
        ''' テンプレートファイル名を取得する。
        ''' </summary>
        Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' The workbook name carries the full title, so the template file must be named
                ' exactly this.
                Return "(建設)ホルムアルデヒド発散建築材料の確認書.xls"
            End Get
        End Property

        ''' <summary>
        ''' 用紙設定の用紙名称を取得する
        ''' </summary>
        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                ' A4 paper for this confirmation form.
                Return "A4"
            End Get
        End Property

        ''' <summary>
        ''' (建設)選択された帳票群
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Property SelectedSheets() As System.Collections.Generic.List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As System.Collections.Generic.List(Of PrintSheetBase))
                ' The stored list is the one AppendSheetUpdaters walks, so it should be set before
                ' the document is exported.
                _selectedSheets = value
            End Set
        End Property

        ''' <summary>
        ''' シートアップデーターへシートUpdaterを追加する。
        ''' </summary>
        ''' <param name="sheetUpdaters"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)
            ' An empty selection gives this document no updaters; otherwise each sheet is added
            ' once for each time it appears in the list.
            For Each selectedSheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(selectedSheet.SheetName, selectedSheet)
            Next
        End Sub

    End Class
End Namespace
