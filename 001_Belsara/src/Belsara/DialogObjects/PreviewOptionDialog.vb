' Shows the print documents it is given as rows in a grid, each with a preview button, and opens a
' PrintOptionDialog in preview mode for the single document whose button is clicked. The grid is
' filled on the first activation rather than in the constructor, with an empty grid serving as the
' "not yet loaded" marker. During a preview, the shared document list is cut down to the chosen
' document, handed to the option dialog with the paper and margin settings, and then restored in
' its original order.
Imports GrapeCity.Win.ElTabelleSheet.Editors

Namespace Belsara.DialogObjects
Public Class PreviewOptionDialog
    Inherits DialogBase

#Region "変数の宣言"
    ''' <summary>印刷対象リスト（引き渡し用）</summary>
    ''' <remarks>引き渡された印刷対象書類をそのまま引き渡す</remarks>
    Protected _printDocumentList As List(Of PrintDocumentObjects.PrintDocumentBase)
    ''' <summary>
    ''' These layout and margin values are copied onto each PrintOptionDialog opened from a preview
    ''' button.
    ''' </summary>
    Protected _mapPaperSize As String
    Protected _mapOrientation As String
    Protected _mapWholePagePrint As Boolean
    Protected _evalPaperSize As String
    Protected _marginTop As Double
    Protected _marginBottom As Double
    Protected _marginLeft As Double
    Protected _marginRight As Double
#End Region

#Region "プロパティの定義"
    Public Property PrintDocuments() As List(Of PrintDocumentObjects.PrintDocumentBase)
        Get
            Return Me._printDocumentList
        End Get
        Set(ByVal value As List(Of PrintDocumentObjects.PrintDocumentBase))
            Me._printDocumentList = value
        End Set
    End Property

    Public Property MapPaperSize() As String
        Get
            Return Me._mapPaperSize
        End Get
        Set(ByVal value As String)
            Me._mapPaperSize = value
        End Set
    End Property
    Public Property MapOrientation() As String
        Get
            Return Me._mapOrientation
        End Get
        Set(ByVal value As String)
            Me._mapOrientation = value
        End Set
    End Property
    Public Property MapWholePagePrint() As Boolean
        Get
            Return Me._mapWholePagePrint
        End Get
        Set(ByVal value As Boolean)
            Me._mapWholePagePrint = value
        End Set
    End Property
    Public Property EvalPaperSize() As String
        Get
            Return Me._evalPaperSize
        End Get
        Set(ByVal value As String)
            Me._evalPaperSize = value
        End Set
    End Property
    Public Property MarginTop() As Double
        Get
            Return Me._marginTop
        End Get
        Set(ByVal value As Double)
            Me._marginTop = value
        End Set
    End Property
    Public Property MarginBottom() As Double
        Get
            Return Me._marginBottom
        End Get
        Set(ByVal value As Double)
            Me._marginBottom = value
        End Set
    End Property
    Public Property MarginLeft() As Double
        Get
            Return Me._marginLeft
        End Get
        Set(ByVal value As Double)
            Me._marginLeft = value
        End Set
    End Property
    Public Property MarginRight() As Double
        Get
            Return Me._marginRight
        End Get
        Set(ByVal value As Double)
            Me._marginRight = value
        End Set
    End Property

#End Region

    Public Sub New(ByVal root As ZALLALOR.Root)
        MyBase.New(root)
        Me.InitializeComponent()
        ' An empty grid tells the Activated handler that LoadDatas has not run yet.
        Me._resaltList.MaxRows = 0
        root.SetHelpTopic(Me, ZALLALOR.HelpTopicIDs.印刷プレビュー対象の絞り込み)
    End Sub

#Region "表示処理"
    ''' <summary>
    ''' PrintDocuments must be set before the dialog is activated. Each document becomes one row,
    ''' with its text as a label in column 0 and a preview button in column 1; for example, three
    ''' documents fill rows 0 to 2.
    ''' </summary>
    Protected Sub LoadDatas()
        Dim intRowIndex As Integer
        With Me._resaltList
            .MaxRows = Me._printDocumentList.Count
            intRowIndex = 0
            For Each pd As PrintDocumentObjects.PrintDocumentBase In Me._printDocumentList
                ' CellEditor applies to the current CellPosition, so the position has to be moved
                ' before each editor is assigned.
                .CellPosition = New GrapeCity.Win.ElTabelleSheet.Position(0, intRowIndex)
                .CellEditor = New GrapeCity.Win.ElTabelleSheet.Editors.LabelEditor(pd.Text)
                ' The document is stored in the row's label cell so that CellNotify can get it
                ' back from the clicked row.
                .Item(0, intRowIndex).Tag = pd
                .CellPosition = New GrapeCity.Win.ElTabelleSheet.Position(1, intRowIndex)
                .CellEditor = New ButtonEditor("プレビュー")
                .Rows(intRowIndex).Height = 23
                intRowIndex += 1
            Next
        End With
    End Sub
#End Region

#Region "イベント宣言"
    Private Sub _exitButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _exitButton.Click
        ' Closing with Cancel tells the caller that nothing was printed from this dialog.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "画面イベント"
    Private Sub PreviewOption_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Activated fires again whenever the dialog regains focus, for example after a preview
        ' closes, so this check stops the rows from being rebuilt. With an empty document list the
        ' grid stays at zero rows and the empty load repeats on each activation.
        If Me._resaltList.MaxRows = 0 Then
            LoadDatas()
        End If
    End Sub

#End Region

    Private Sub _resaltList_CellNotify(ByVal sender As System.Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles _resaltList.CellNotify
        ' Moving to the notified cell makes CellEditor report that cell's editor, so only the
        ' button cells in column 1 get through.
        Me._resaltList.CellPosition = e.Position
        If TypeOf Me._resaltList.CellEditor Is ButtonEditor Then
            Select Case e.Name
                Case CType(10, GrapeCity.Win.ElTabelleSheet.CellNotifyEvents)
                    ' A copy of the full list is kept so it can be restored after the preview.
                    Dim pdList As New List(Of PrintDocumentObjects.PrintDocumentBase)
                    For Each pd As PrintDocumentObjects.PrintDocumentBase In Me._printDocumentList
                        pdList.Add(pd)
                    Next
                    Me._printDocumentList.Clear()
                    ' If the list is [A, B, C] and the row 1 button is clicked, the list holds
                    ' only [B] while the preview is open and returns to [A, B, C] afterwards.
                    Me._printDocumentList.Add(DirectCast(Me._resaltList(0, e.Position.Row).Tag, PrintDocumentObjects.PrintDocumentBase))
                    Dim optionDialog As New PrintOptionDialog(Me.Root)
                    With optionDialog
                        .MapPaperSize = Me._mapPaperSize
                        .MapOrientation = Me._mapOrientation
                        .MapWholePagePrint = Me._mapWholePagePrint
                        .MarginTop = Me._marginTop
                        .MarginBottom = Me._marginBottom
                        .MarginLeft = Me._marginLeft
                        .MarginRight = Me._marginRight
                        .PrintDocuments = Me._printDocumentList
                        .PrintPreviewMode = True
                        ' ShowDialog blocks, so the restore below runs only after the preview
                        ' dialog has closed.
                        .ShowDialog(Me.Owner)
                    End With
                    Me._printDocumentList.Clear()
                    For Each pd As PrintDocumentObjects.PrintDocumentBase In pdList
                        Me._printDocumentList.Add(pd)
                    Next
                    optionDialog.Dispose()
            End Select
        End If
    End Sub
End Class
End Namespace
