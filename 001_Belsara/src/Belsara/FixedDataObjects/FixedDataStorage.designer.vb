Namespace Belsara.FixedDataObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FixedDataStorage
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FixedDataStorage))
        Me._energySavingRegionSheet = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me._prefecturesSheet = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me._dataWorkBook = New GrapeCity.Win.ElTabelleSheet.WorkBook()
        CType(Me._energySavingRegionSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._prefecturesSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._dataWorkBook.SuspendLayout()
        Me.SuspendLayout()
        '
        '_energySavingRegionSheet
        '
        Me._energySavingRegionSheet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._energySavingRegionSheet.Data = CType(resources.GetObject("_energySavingRegionSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._energySavingRegionSheet.Location = New System.Drawing.Point(2, 2)
        Me._energySavingRegionSheet.Name = "_energySavingRegionSheet"
        Me._energySavingRegionSheet.Size = New System.Drawing.Size(1020, 430)
        Me._energySavingRegionSheet.TabIndex = 1
        '
        '_prefecturesSheet
        '
        Me._prefecturesSheet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._prefecturesSheet.Data = CType(resources.GetObject("_prefecturesSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._prefecturesSheet.Location = New System.Drawing.Point(2, 2)
        Me._prefecturesSheet.Name = "_prefecturesSheet"
        Me._prefecturesSheet.Size = New System.Drawing.Size(1020, 430)
        Me._prefecturesSheet.TabIndex = 0
        '
        '_dataWorkBook
        '
        Me._dataWorkBook.Controls.Add(Me._prefecturesSheet)
        Me._dataWorkBook.Controls.Add(Me._energySavingRegionSheet)
        Me._dataWorkBook.Dock = System.Windows.Forms.DockStyle.Fill
        Me._dataWorkBook.Location = New System.Drawing.Point(0, 0)
        Me._dataWorkBook.Name = "_dataWorkBook"
        Me._dataWorkBook.Size = New System.Drawing.Size(1041, 451)
        Me._dataWorkBook.TabFont = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._dataWorkBook.TabIndex = 0
        '
        'FixedDataStorage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1041, 451)
        Me.Controls.Add(Me._dataWorkBook)
        Me.Name = "FixedDataStorage"
        Me.Text = "FixedDataStorage"
        CType(Me._energySavingRegionSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._prefecturesSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._dataWorkBook.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents _energySavingRegionSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Private WithEvents _prefecturesSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Private WithEvents _dataWorkBook As GrapeCity.Win.ElTabelleSheet.WorkBook
End Class
End Namespace
