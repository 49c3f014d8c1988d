Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' 設計内容説明書（住戸）。表紙と、テンプレートを別に持たない住戸の各項目は
    ''' 「設計内容説明書（住戸）.xls」の各シートに出力する。
    ''' </summary>
    <Serializable()> _
    Public Class PrintDocumentOfUnit
        Inherits PrintDocumentBase

        ''' <summary>
        ''' Supplies the default title and delegates to the protected constructor, so both paths set
        ''' Text the same way.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            Me.New(ownerCollection, "設計内容説明書（住戸）")
        End Sub

        ''' <summary>
        ''' Lets subclasses give their own title while keeping this class's template file, A4 paper
        ''' size and sheet handling.
        ''' </summary>
        Protected Sub New(ByVal ownerCollection As PrintDocumentCollection, ByVal text As String)
            MyBase.New(ownerCollection)
            Me.Text = text
        End Sub

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                ' Every subclass below that derives from PrintDocumentOfUnit leaves this property
                ' as is, so all of them write into this one workbook.
                Return "設計内容説明書（住戸）.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                Return "A4"
            End Get
        End Property

        Public Overrides Property SelectedSheets() As List(Of PrintSheetBase)
            Get
                ' Hands back the stored list itself, so callers that change it change the sheets
                ' AppendSheetUpdaters will add.
                Return _selectedSheets
            End Get
            Set(ByVal value As List(Of PrintSheetBase))
                _selectedSheets = value
            End Set
        End Property

        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)
            ' SelectedSheets must be assigned before this runs; each sheet goes in under its
            ' SheetName, in list order.
            For Each sheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Like each sibling class below that derives from PrintDocumentOfUnit, this one only changes
    ''' the title passed to the protected constructor; template, paper size and sheet registration
    ''' are inherited unchanged.
    ''' </summary>
    <Serializable()> Public Class PrintDocumentOfUnitFireAlarm
        Inherits PrintDocumentOfUnit
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection, "設計内容説明書（2-1感知警報(自住戸)）")
        End Sub
    End Class

    ''' <summary>
    ''' Differs from the fire-alarm document only in its title.
    ''' </summary>
    <Serializable()> Public Class PrintDocumentOfUnitFireOther
        Inherits PrintDocumentOfUnit
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection, "設計内容説明書（2-2感知警報(他住戸)）")
        End Sub
    End Class

    ''' <summary>
    ''' The smoke-control and plan-shape documents share the 2-3 item number and differ only in the
    ''' bracketed wording of the title.
    ''' </summary>
    <Serializable()> Public Class PrintDocumentOfUnitFireSafetySmoke
        Inherits PrintDocumentOfUnit
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection, "設計内容説明書（2-3避難安全対策(排煙方式)）")
        End Sub
    End Class

    <Serializable()> Public Class PrintDocumentOfUnitFireSafetyShape
        Inherits PrintDocumentOfUnit
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection, "設計内容説明書（2-3避難安全対策(平面形状)）")
        End Sub
    End Class

    <Serializable()> Public Class PrintDocumentOfUnitFireEscape
        Inherits PrintDocumentOfUnit
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection, "設計内容説明書（2-4脱出対策）")
        End Sub
    End Class

    ''' <summary>
    ''' Only the title string is specific to this class.
    ''' </summary>
    <Serializable()> Public Class PrintDocumentOfUnitFireRank
        Inherits PrintDocumentOfUnit
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection, "設計内容説明書（2-7耐火等級(界壁及び界床)）")
        End Sub
    End Class

    <Serializable()> Public Class PrintDocumentOfUnitMaintenance
        Inherits PrintDocumentOfUnit
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection, "設計内容説明書（4-1維持管理(専用配管)）")
        End Sub
    End Class

    ''' <summary>
    ''' Another title-only subclass, sharing the housing-unit template.
    ''' </summary>
    <Serializable()> Public Class PrintDocumentOfUnitAirFormaldehyde
        Inherits PrintDocumentOfUnit
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection, "設計内容説明書（6-1ホルムアルデヒド対策）")
        End Sub
    End Class

    <Serializable()> Public Class PrintDocumentOfUnitAirVentilation
        Inherits PrintDocumentOfUnit
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection, "設計内容説明書（6-2換気対策）")
        End Sub
    End Class

    ''' <summary>
    ''' Title-only subclass; its template and sheet handling are the same as those of the base
    ''' housing-unit document.
    ''' </summary>
    <Serializable()> Public Class PrintDocumentOfUnitOldPersonCommon
        Inherits PrintDocumentOfUnit
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection, "設計内容説明書（9-2高齢者の配慮共用部分）")
        End Sub
    End Class

    ''' <summary>【光・視】居室面積・開口部一覧表。開口率算定シート(設計)のテンプレートに出力する。</summary>
    <Serializable()> Public Class PrintDocumentOfUnitLight
        Inherits PrintDocumentOfLightEnvironment
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
        End Sub
    End Class

    ''' <summary>開口部登録リスト。開口率算定シート(設計)のテンプレートに出力する。</summary>
    <Serializable()> Public Class PrintDocumentOfUnitLightFitting
        Inherits PrintDocumentOfLightEnvironment
        ''' <summary>
        ''' Same base and constructor as PrintDocumentOfUnitLight; the two classes differ only in
        ''' their type.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
        End Sub
    End Class

End Namespace
