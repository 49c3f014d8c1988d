Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiagramCreater
    Inherits ZALLALOR.UnitWorkPageFormBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DiagramCreater))
        Me._toolStrip = New System.Windows.Forms.ToolStrip
        Me._returnMenuToolButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me._undoToolButton = New System.Windows.Forms.ToolStripButton
        Me._redoToolButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me._zoomToolComboBox = New System.Windows.Forms.ToolStripComboBox
        Me._zoomInToolButton = New System.Windows.Forms.ToolStripButton
        Me._zoomOutToolButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me._expJointSettingToolButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me._allUnitSelectToolButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me._cellPropertyToolButton = New System.Windows.Forms.ToolStripButton
        Me._showOperationHelpToolButton = New System.Windows.Forms.ToolStripButton
        Me._floorTitlePanel = New System.Windows.Forms.Panel
        Me._floorTitleLabel = New System.Windows.Forms.Label
        Me._drawingPanel = New System.Windows.Forms.Panel
        Me._noneFloorMessageLabel = New System.Windows.Forms.Label
        Me._roomToolStrip = New System.Windows.Forms.ToolStrip
        Me._cellDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me._mergeCellMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._divideCellMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._unMergeCellMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._maisonetteUnitDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me._maisonetteUnitDoorPosSetTopMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._maisonetteUnitDoorPosSetMidMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._maisonetteUnitDoorPosSetMid2MenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._maisonetteUnitDoorPosSetMid1MenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._maisonetteUnitDoorPosSetBottomMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._nonUnitRoomDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me._nonUnitRoomSettingMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._spaceRoomSettingMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._unitRoomSettingMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me._nonUnitRoomNameRegistMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._planTypeDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me._planTypeNameInputMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._planTypeNamesMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._planTypeNameDeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me._planTypeNameRegistMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._unitNumberDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me._unitNumberAssignmentMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._unitNumberInputMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._unitNumberDeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me._buildingNumberOrderMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._unitNonEvaluateDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me._unitNonEvaluateSettingMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._unitEvaluateSettingMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._unitRelateDataDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me._unitTableShowMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._rightFloorVisibleCheckBox = New System.Windows.Forms.CheckBox
        Me._leftPanel = New System.Windows.Forms.Panel
        Me._floorSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._rightPanel = New System.Windows.Forms.Panel
        Me._toolStrip.SuspendLayout()
        Me._floorTitlePanel.SuspendLayout()
        Me._drawingPanel.SuspendLayout()
        Me._roomToolStrip.SuspendLayout()
        Me._leftPanel.SuspendLayout()
        CType(Me._floorSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._rightPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_toolStrip
        '
        Me._toolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._returnMenuToolButton, Me.ToolStripSeparator11, Me._undoToolButton, Me._redoToolButton, Me.ToolStripSeparator15, Me._zoomToolComboBox, Me._zoomInToolButton, Me._zoomOutToolButton, Me.ToolStripSeparator12, Me._expJointSettingToolButton, Me.ToolStripSeparator13, Me._allUnitSelectToolButton, Me.ToolStripSeparator14, Me._cellPropertyToolButton, Me._showOperationHelpToolButton})
        Me._toolStrip.Location = New System.Drawing.Point(0, 0)
        Me._toolStrip.Name = "_toolStrip"
        Me._toolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me._toolStrip.Size = New System.Drawing.Size(1036, 30)
        Me._toolStrip.TabIndex = 2
        Me._toolStrip.Text = "ToolStrip1"
        '
        '_returnMenuToolButton
        '
        Me._returnMenuToolButton.Image = Global.My.Resources.Resources.SaveDocument
        Me._returnMenuToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._returnMenuToolButton.Margin = New System.Windows.Forms.Padding(9, 2, 10, 4)
        Me._returnMenuToolButton.Name = "_returnMenuToolButton"
        Me._returnMenuToolButton.Padding = New System.Windows.Forms.Padding(7, 1, 5, 1)
        Me._returnMenuToolButton.Size = New System.Drawing.Size(184, 24)
        Me._returnMenuToolButton.Text = "保存してメインメニューへ"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 30)
        '
        '_undoToolButton
        '
        Me._undoToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._undoToolButton.Image = Global.My.Resources.Resources.Edit_Undo
        Me._undoToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._undoToolButton.Margin = New System.Windows.Forms.Padding(0, 3, 0, 4)
        Me._undoToolButton.Name = "_undoToolButton"
        Me._undoToolButton.Size = New System.Drawing.Size(23, 23)
        '
        '_redoToolButton
        '
        Me._redoToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._redoToolButton.Image = Global.My.Resources.Resources.Edit_Redo
        Me._redoToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._redoToolButton.Margin = New System.Windows.Forms.Padding(0, 3, 0, 4)
        Me._redoToolButton.Name = "_redoToolButton"
        Me._redoToolButton.Size = New System.Drawing.Size(23, 23)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 30)
        '
        '_zoomToolComboBox
        '
        Me._zoomToolComboBox.MaxDropDownItems = 16
        Me._zoomToolComboBox.Name = "_zoomToolComboBox"
        Me._zoomToolComboBox.Size = New System.Drawing.Size(120, 30)
        '
        '_zoomInToolButton
        '
        Me._zoomInToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._zoomInToolButton.Image = Global.My.Resources.Resources.ZoomIn
        Me._zoomInToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._zoomInToolButton.Margin = New System.Windows.Forms.Padding(0, 3, 0, 4)
        Me._zoomInToolButton.Name = "_zoomInToolButton"
        Me._zoomInToolButton.Size = New System.Drawing.Size(23, 23)
        '
        '_zoomOutToolButton
        '
        Me._zoomOutToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._zoomOutToolButton.Image = Global.My.Resources.Resources.ZoomOut
        Me._zoomOutToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._zoomOutToolButton.Margin = New System.Windows.Forms.Padding(0, 3, 0, 4)
        Me._zoomOutToolButton.Name = "_zoomOutToolButton"
        Me._zoomOutToolButton.Size = New System.Drawing.Size(23, 23)
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 30)
        '
        '_expJointSettingToolButton
        '
        Me._expJointSettingToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._expJointSettingToolButton.Image = Global.My.Resources.Resources.ExpJoint
        Me._expJointSettingToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._expJointSettingToolButton.Margin = New System.Windows.Forms.Padding(0, 3, 0, 4)
        Me._expJointSettingToolButton.Name = "_expJointSettingToolButton"
        Me._expJointSettingToolButton.Size = New System.Drawing.Size(23, 23)
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 30)
        '
        '_allUnitSelectToolButton
        '
        Me._allUnitSelectToolButton.Image = Global.My.Resources.Resources.Diagram_AllGroup
        Me._allUnitSelectToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._allUnitSelectToolButton.Margin = New System.Windows.Forms.Padding(4, 2, 4, 4)
        Me._allUnitSelectToolButton.Name = "_allUnitSelectToolButton"
        Me._allUnitSelectToolButton.Padding = New System.Windows.Forms.Padding(10, 1, 10, 1)
        Me._allUnitSelectToolButton.Size = New System.Drawing.Size(120, 24)
        Me._allUnitSelectToolButton.Text = "住戸の全選択"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 30)
        '
        '_cellPropertyToolButton
        '
        Me._cellPropertyToolButton.Image = Global.My.Resources.Resources.Properties
        Me._cellPropertyToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._cellPropertyToolButton.Margin = New System.Windows.Forms.Padding(4, 2, 4, 4)
        Me._cellPropertyToolButton.Name = "_cellPropertyToolButton"
        Me._cellPropertyToolButton.Padding = New System.Windows.Forms.Padding(10, 1, 10, 1)
        Me._cellPropertyToolButton.Size = New System.Drawing.Size(108, 24)
        Me._cellPropertyToolButton.Text = "住戸情報..."
        '
        '_showOperationHelpToolButton
        '
        Me._showOperationHelpToolButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me._showOperationHelpToolButton.BackColor = System.Drawing.SystemColors.Control
        Me._showOperationHelpToolButton.Image = Global.My.Resources.Resources.Help
        Me._showOperationHelpToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._showOperationHelpToolButton.Margin = New System.Windows.Forms.Padding(9, 2, 10, 4)
        Me._showOperationHelpToolButton.Name = "_showOperationHelpToolButton"
        Me._showOperationHelpToolButton.Padding = New System.Windows.Forms.Padding(7, 1, 5, 1)
        Me._showOperationHelpToolButton.Size = New System.Drawing.Size(124, 24)
        Me._showOperationHelpToolButton.Text = "操作方法の表示"
        '
        '_floorTitlePanel
        '
        Me._floorTitlePanel.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me._floorTitlePanel.Controls.Add(Me._floorTitleLabel)
        Me._floorTitlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me._floorTitlePanel.Location = New System.Drawing.Point(0, 0)
        Me._floorTitlePanel.Name = "_floorTitlePanel"
        Me._floorTitlePanel.Size = New System.Drawing.Size(222, 20)
        Me._floorTitlePanel.TabIndex = 0
        '
        '_floorTitleLabel
        '
        Me._floorTitleLabel.BackColor = System.Drawing.SystemColors.HotTrack
        Me._floorTitleLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._floorTitleLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._floorTitleLabel.Location = New System.Drawing.Point(0, 0)
        Me._floorTitleLabel.Name = "_floorTitleLabel"
        Me._floorTitleLabel.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me._floorTitleLabel.Size = New System.Drawing.Size(222, 20)
        Me._floorTitleLabel.TabIndex = 0
        Me._floorTitleLabel.Text = "階の設定"
        Me._floorTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_drawingPanel
        '
        Me._drawingPanel.BackColor = System.Drawing.SystemColors.Window
        Me._drawingPanel.Controls.Add(Me._noneFloorMessageLabel)
        Me._drawingPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._drawingPanel.Location = New System.Drawing.Point(4, 43)
        Me._drawingPanel.Name = "_drawingPanel"
        Me._drawingPanel.Size = New System.Drawing.Size(810, 410)
        Me._drawingPanel.TabIndex = 1
        '
        '_noneFloorMessageLabel
        '
        Me._noneFloorMessageLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._noneFloorMessageLabel.Location = New System.Drawing.Point(0, 0)
        Me._noneFloorMessageLabel.Name = "_noneFloorMessageLabel"
        Me._noneFloorMessageLabel.Size = New System.Drawing.Size(810, 410)
        Me._noneFloorMessageLabel.TabIndex = 0
        Me._noneFloorMessageLabel.Text = "階の設定がありません。"
        Me._noneFloorMessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_roomToolStrip
        '
        Me._roomToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._roomToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._cellDropDownButton, Me._maisonetteUnitDropDownButton, Me._nonUnitRoomDropDownButton, Me._planTypeDropDownButton, Me._unitNumberDropDownButton, Me._unitNonEvaluateDropDownButton, Me._unitRelateDataDropDownButton})
        Me._roomToolStrip.Location = New System.Drawing.Point(4, 0)
        Me._roomToolStrip.Name = "_roomToolStrip"
        Me._roomToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me._roomToolStrip.Size = New System.Drawing.Size(810, 43)
        Me._roomToolStrip.TabIndex = 0
        Me._roomToolStrip.Text = "ToolStrip1"
        '
        '_cellDropDownButton
        '
        Me._cellDropDownButton.AutoToolTip = False
        Me._cellDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mergeCellMenuItem, Me._divideCellMenuItem, Me._unMergeCellMenuItem})
        Me._cellDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._cellDropDownButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me._cellDropDownButton.Name = "_cellDropDownButton"
        Me._cellDropDownButton.Size = New System.Drawing.Size(81, 40)
        Me._cellDropDownButton.Text = "セルの結合" & Global.Microsoft.VisualBasic.ChrW(10) & "・分割"
        Me._cellDropDownButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_mergeCellMenuItem
        '
        Me._mergeCellMenuItem.Enabled = False
        Me._mergeCellMenuItem.Name = "_mergeCellMenuItem"
        Me._mergeCellMenuItem.Size = New System.Drawing.Size(184, 22)
        Me._mergeCellMenuItem.Text = "セルを結合する"
        '
        '_divideCellMenuItem
        '
        Me._divideCellMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._divideCellMenuItem.Enabled = False
        Me._divideCellMenuItem.Name = "_divideCellMenuItem"
        Me._divideCellMenuItem.Size = New System.Drawing.Size(184, 22)
        Me._divideCellMenuItem.Text = "セルを分割する..."
        '
        '_unMergeCellMenuItem
        '
        Me._unMergeCellMenuItem.Name = "_unMergeCellMenuItem"
        Me._unMergeCellMenuItem.Size = New System.Drawing.Size(184, 22)
        Me._unMergeCellMenuItem.Text = "セル結合を解除する"
        '
        '_maisonetteUnitDropDownButton
        '
        Me._maisonetteUnitDropDownButton.AutoToolTip = False
        Me._maisonetteUnitDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._maisonetteUnitDoorPosSetTopMenuItem, Me._maisonetteUnitDoorPosSetMidMenuItem, Me._maisonetteUnitDoorPosSetMid2MenuItem, Me._maisonetteUnitDoorPosSetMid1MenuItem, Me._maisonetteUnitDoorPosSetBottomMenuItem})
        Me._maisonetteUnitDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._maisonetteUnitDropDownButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me._maisonetteUnitDropDownButton.Name = "_maisonetteUnitDropDownButton"
        Me._maisonetteUnitDropDownButton.Size = New System.Drawing.Size(105, 40)
        Me._maisonetteUnitDropDownButton.Text = "メゾネット住戸" & Global.Microsoft.VisualBasic.ChrW(10) & "の設定"
        Me._maisonetteUnitDropDownButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_maisonetteUnitDoorPosSetTopMenuItem
        '
        Me._maisonetteUnitDoorPosSetTopMenuItem.Enabled = False
        Me._maisonetteUnitDoorPosSetTopMenuItem.Name = "_maisonetteUnitDoorPosSetTopMenuItem"
        Me._maisonetteUnitDoorPosSetTopMenuItem.Size = New System.Drawing.Size(153, 22)
        Me._maisonetteUnitDoorPosSetTopMenuItem.Text = "上階玄関"
        Me._maisonetteUnitDoorPosSetTopMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_maisonetteUnitDoorPosSetMidMenuItem
        '
        Me._maisonetteUnitDoorPosSetMidMenuItem.Enabled = False
        Me._maisonetteUnitDoorPosSetMidMenuItem.Name = "_maisonetteUnitDoorPosSetMidMenuItem"
        Me._maisonetteUnitDoorPosSetMidMenuItem.Size = New System.Drawing.Size(153, 22)
        Me._maisonetteUnitDoorPosSetMidMenuItem.Text = "中間階玄関"
        '
        '_maisonetteUnitDoorPosSetMid2MenuItem
        '
        Me._maisonetteUnitDoorPosSetMid2MenuItem.Enabled = False
        Me._maisonetteUnitDoorPosSetMid2MenuItem.Name = "_maisonetteUnitDoorPosSetMid2MenuItem"
        Me._maisonetteUnitDoorPosSetMid2MenuItem.Size = New System.Drawing.Size(153, 22)
        Me._maisonetteUnitDoorPosSetMid2MenuItem.Text = "中間階玄関(2)"
        '
        '_maisonetteUnitDoorPosSetMid1MenuItem
        '
        Me._maisonetteUnitDoorPosSetMid1MenuItem.Enabled = False
        Me._maisonetteUnitDoorPosSetMid1MenuItem.Name = "_maisonetteUnitDoorPosSetMid1MenuItem"
        Me._maisonetteUnitDoorPosSetMid1MenuItem.Size = New System.Drawing.Size(153, 22)
        Me._maisonetteUnitDoorPosSetMid1MenuItem.Text = "中間階玄関(1)"
        '
        '_maisonetteUnitDoorPosSetBottomMenuItem
        '
        Me._maisonetteUnitDoorPosSetBottomMenuItem.Enabled = False
        Me._maisonetteUnitDoorPosSetBottomMenuItem.Name = "_maisonetteUnitDoorPosSetBottomMenuItem"
        Me._maisonetteUnitDoorPosSetBottomMenuItem.Size = New System.Drawing.Size(153, 22)
        Me._maisonetteUnitDoorPosSetBottomMenuItem.Text = "下階玄関"
        '
        '_nonUnitRoomDropDownButton
        '
        Me._nonUnitRoomDropDownButton.AutoToolTip = False
        Me._nonUnitRoomDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._nonUnitRoomSettingMenuItem, Me._spaceRoomSettingMenuItem, Me._unitRoomSettingMenuItem, Me.ToolStripSeparator7, Me._nonUnitRoomNameRegistMenuItem})
        Me._nonUnitRoomDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._nonUnitRoomDropDownButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me._nonUnitRoomDropDownButton.Name = "_nonUnitRoomDropDownButton"
        Me._nonUnitRoomDropDownButton.Size = New System.Drawing.Size(69, 40)
        Me._nonUnitRoomDropDownButton.Text = "住戸以外" & Global.Microsoft.VisualBasic.ChrW(10) & "の選択"
        Me._nonUnitRoomDropDownButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_nonUnitRoomSettingMenuItem
        '
        Me._nonUnitRoomSettingMenuItem.Enabled = False
        Me._nonUnitRoomSettingMenuItem.Name = "_nonUnitRoomSettingMenuItem"
        Me._nonUnitRoomSettingMenuItem.Size = New System.Drawing.Size(208, 22)
        Me._nonUnitRoomSettingMenuItem.Text = "住戸以外の室にする..."
        '
        '_spaceRoomSettingMenuItem
        '
        Me._spaceRoomSettingMenuItem.Enabled = False
        Me._spaceRoomSettingMenuItem.Name = "_spaceRoomSettingMenuItem"
        Me._spaceRoomSettingMenuItem.Size = New System.Drawing.Size(208, 22)
        Me._spaceRoomSettingMenuItem.Text = "空間(屋外)にする"
        '
        '_unitRoomSettingMenuItem
        '
        Me._unitRoomSettingMenuItem.Enabled = False
        Me._unitRoomSettingMenuItem.Name = "_unitRoomSettingMenuItem"
        Me._unitRoomSettingMenuItem.Size = New System.Drawing.Size(208, 22)
        Me._unitRoomSettingMenuItem.Text = "住戸に戻す"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(205, 6)
        '
        '_nonUnitRoomNameRegistMenuItem
        '
        Me._nonUnitRoomNameRegistMenuItem.Enabled = False
        Me._nonUnitRoomNameRegistMenuItem.Name = "_nonUnitRoomNameRegistMenuItem"
        Me._nonUnitRoomNameRegistMenuItem.Size = New System.Drawing.Size(208, 22)
        Me._nonUnitRoomNameRegistMenuItem.Text = "住戸以外の室名の登録..."
        '
        '_planTypeDropDownButton
        '
        Me._planTypeDropDownButton.AutoToolTip = False
        Me._planTypeDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._planTypeNameInputMenuItem, Me._planTypeNamesMenuItem, Me._planTypeNameDeleteMenuItem, Me.ToolStripSeparator8, Me._planTypeNameRegistMenuItem})
        Me._planTypeDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._planTypeDropDownButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me._planTypeDropDownButton.Name = "_planTypeDropDownButton"
        Me._planTypeDropDownButton.Size = New System.Drawing.Size(69, 40)
        Me._planTypeDropDownButton.Text = "設計" & Global.Microsoft.VisualBasic.ChrW(10) & "タイプ名"
        Me._planTypeDropDownButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_planTypeNameInputMenuItem
        '
        Me._planTypeNameInputMenuItem.Enabled = False
        Me._planTypeNameInputMenuItem.Name = "_planTypeNameInputMenuItem"
        Me._planTypeNameInputMenuItem.Size = New System.Drawing.Size(196, 22)
        Me._planTypeNameInputMenuItem.Text = "設計タイプ名の入力..."
        '
        '_planTypeNamesMenuItem
        '
        Me._planTypeNamesMenuItem.Enabled = False
        Me._planTypeNamesMenuItem.Name = "_planTypeNamesMenuItem"
        Me._planTypeNamesMenuItem.Size = New System.Drawing.Size(196, 22)
        Me._planTypeNamesMenuItem.Text = "設計タイプ名の設定"
        '
        '_planTypeNameDeleteMenuItem
        '
        Me._planTypeNameDeleteMenuItem.Enabled = False
        Me._planTypeNameDeleteMenuItem.Name = "_planTypeNameDeleteMenuItem"
        Me._planTypeNameDeleteMenuItem.Size = New System.Drawing.Size(196, 22)
        Me._planTypeNameDeleteMenuItem.Text = "設計タイプ名の削除"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(193, 6)
        '
        '_planTypeNameRegistMenuItem
        '
        Me._planTypeNameRegistMenuItem.Enabled = False
        Me._planTypeNameRegistMenuItem.Name = "_planTypeNameRegistMenuItem"
        Me._planTypeNameRegistMenuItem.Size = New System.Drawing.Size(196, 22)
        Me._planTypeNameRegistMenuItem.Text = "設計タイプ名の登録..."
        '
        '_unitNumberDropDownButton
        '
        Me._unitNumberDropDownButton.AutoToolTip = False
        Me._unitNumberDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._unitNumberAssignmentMenuItem, Me._unitNumberInputMenuItem, Me._unitNumberDeleteMenuItem, Me.ToolStripSeparator9, Me._buildingNumberOrderMenuItem})
        Me._unitNumberDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._unitNumberDropDownButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me._unitNumberDropDownButton.Name = "_unitNumberDropDownButton"
        Me._unitNumberDropDownButton.Size = New System.Drawing.Size(69, 40)
        Me._unitNumberDropDownButton.Text = "住戸番号"
        Me._unitNumberDropDownButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_unitNumberAssignmentMenuItem
        '
        Me._unitNumberAssignmentMenuItem.Enabled = False
        Me._unitNumberAssignmentMenuItem.Name = "_unitNumberAssignmentMenuItem"
        Me._unitNumberAssignmentMenuItem.Size = New System.Drawing.Size(196, 22)
        Me._unitNumberAssignmentMenuItem.Text = "住戸番号の割り当て..."
        '
        '_unitNumberInputMenuItem
        '
        Me._unitNumberInputMenuItem.Enabled = False
        Me._unitNumberInputMenuItem.Name = "_unitNumberInputMenuItem"
        Me._unitNumberInputMenuItem.Size = New System.Drawing.Size(196, 22)
        Me._unitNumberInputMenuItem.Text = "住戸番号の入力..."
        '
        '_unitNumberDeleteMenuItem
        '
        Me._unitNumberDeleteMenuItem.Enabled = False
        Me._unitNumberDeleteMenuItem.Name = "_unitNumberDeleteMenuItem"
        Me._unitNumberDeleteMenuItem.Size = New System.Drawing.Size(196, 22)
        Me._unitNumberDeleteMenuItem.Text = "住戸番号の削除"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(193, 6)
        '
        '_buildingNumberOrderMenuItem
        '
        Me._buildingNumberOrderMenuItem.Enabled = False
        Me._buildingNumberOrderMenuItem.Name = "_buildingNumberOrderMenuItem"
        Me._buildingNumberOrderMenuItem.Size = New System.Drawing.Size(196, 22)
        Me._buildingNumberOrderMenuItem.Text = "棟番号の並び順設定..."
        '
        '_unitNonEvaluateDropDownButton
        '
        Me._unitNonEvaluateDropDownButton.AutoToolTip = False
        Me._unitNonEvaluateDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._unitNonEvaluateSettingMenuItem, Me._unitEvaluateSettingMenuItem})
        Me._unitNonEvaluateDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._unitNonEvaluateDropDownButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me._unitNonEvaluateDropDownButton.Name = "_unitNonEvaluateDropDownButton"
        Me._unitNonEvaluateDropDownButton.Size = New System.Drawing.Size(81, 40)
        Me._unitNonEvaluateDropDownButton.Text = "評価対象外" & Global.Microsoft.VisualBasic.ChrW(10) & "の住戸"
        Me._unitNonEvaluateDropDownButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_unitNonEvaluateSettingMenuItem
        '
        Me._unitNonEvaluateSettingMenuItem.Enabled = False
        Me._unitNonEvaluateSettingMenuItem.Name = "_unitNonEvaluateSettingMenuItem"
        Me._unitNonEvaluateSettingMenuItem.Size = New System.Drawing.Size(208, 22)
        Me._unitNonEvaluateSettingMenuItem.Text = "住戸を評価対象外にする"
        '
        '_unitEvaluateSettingMenuItem
        '
        Me._unitEvaluateSettingMenuItem.Enabled = False
        Me._unitEvaluateSettingMenuItem.Name = "_unitEvaluateSettingMenuItem"
        Me._unitEvaluateSettingMenuItem.Size = New System.Drawing.Size(208, 22)
        Me._unitEvaluateSettingMenuItem.Text = "評価対象外の解除"
        '
        '_unitRelateDataDropDownButton
        '
        Me._unitRelateDataDropDownButton.AutoToolTip = False
        Me._unitRelateDataDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._unitTableShowMenuItem})
        Me._unitRelateDataDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._unitRelateDataDropDownButton.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me._unitRelateDataDropDownButton.Name = "_unitRelateDataDropDownButton"
        Me._unitRelateDataDropDownButton.Size = New System.Drawing.Size(93, 40)
        Me._unitRelateDataDropDownButton.Text = "住戸に関する" & Global.Microsoft.VisualBasic.ChrW(10) & "事項"
        Me._unitRelateDataDropDownButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_unitTableShowMenuItem
        '
        Me._unitTableShowMenuItem.Enabled = False
        Me._unitTableShowMenuItem.Name = "_unitTableShowMenuItem"
        Me._unitTableShowMenuItem.Size = New System.Drawing.Size(160, 22)
        Me._unitTableShowMenuItem.Text = "一覧表で入力..."
        '
        '_rightFloorVisibleCheckBox
        '
        Me._rightFloorVisibleCheckBox.AutoSize = True
        Me._rightFloorVisibleCheckBox.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._rightFloorVisibleCheckBox.Location = New System.Drawing.Point(0, 428)
        Me._rightFloorVisibleCheckBox.Name = "_rightFloorVisibleCheckBox"
        Me._rightFloorVisibleCheckBox.Padding = New System.Windows.Forms.Padding(6, 6, 0, 3)
        Me._rightFloorVisibleCheckBox.Size = New System.Drawing.Size(222, 25)
        Me._rightFloorVisibleCheckBox.TabIndex = 1
        Me._rightFloorVisibleCheckBox.Text = "右側の階表示"
        Me._rightFloorVisibleCheckBox.UseVisualStyleBackColor = True
        '
        '_leftPanel
        '
        Me._leftPanel.Controls.Add(Me._floorSheet)
        Me._leftPanel.Controls.Add(Me._rightFloorVisibleCheckBox)
        Me._leftPanel.Controls.Add(Me._floorTitlePanel)
        Me._leftPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me._leftPanel.Location = New System.Drawing.Point(0, 30)
        Me._leftPanel.Name = "_leftPanel"
        Me._leftPanel.Size = New System.Drawing.Size(222, 453)
        Me._leftPanel.TabIndex = 0
        '
        '_floorSheet
        '
        Me._floorSheet.Data = CType(resources.GetObject("_floorSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._floorSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me._floorSheet.Location = New System.Drawing.Point(0, 20)
        Me._floorSheet.Name = "_floorSheet"
        Me._floorSheet.Size = New System.Drawing.Size(222, 408)
        Me._floorSheet.TabIndex = 0
        '
        '_rightPanel
        '
        Me._rightPanel.Controls.Add(Me._drawingPanel)
        Me._rightPanel.Controls.Add(Me._roomToolStrip)
        Me._rightPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._rightPanel.Location = New System.Drawing.Point(222, 30)
        Me._rightPanel.Name = "_rightPanel"
        Me._rightPanel.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me._rightPanel.Size = New System.Drawing.Size(814, 453)
        Me._rightPanel.TabIndex = 1
        '
        'DiagramCreater
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1036, 483)
        Me.Controls.Add(Me._rightPanel)
        Me.Controls.Add(Me._leftPanel)
        Me.Controls.Add(Me._toolStrip)
        Me.Name = "DiagramCreater"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "住戸構成図の作成"
        Me._toolStrip.ResumeLayout(False)
        Me._toolStrip.PerformLayout()
        Me._floorTitlePanel.ResumeLayout(False)
        Me._drawingPanel.ResumeLayout(False)
        Me._roomToolStrip.ResumeLayout(False)
        Me._roomToolStrip.PerformLayout()
        Me._leftPanel.ResumeLayout(False)
        Me._leftPanel.PerformLayout()
        CType(Me._floorSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._rightPanel.ResumeLayout(False)
        Me._rightPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _zoomToolComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents _zoomInToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _zoomOutToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _expJointSettingToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _cellPropertyToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _floorTitlePanel As System.Windows.Forms.Panel
    Friend WithEvents _floorTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _drawingPanel As System.Windows.Forms.Panel
    Friend WithEvents _roomToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _cellDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _mergeCellMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _divideCellMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _maisonetteUnitDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _maisonetteUnitDoorPosSetTopMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _maisonetteUnitDoorPosSetMidMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _maisonetteUnitDoorPosSetBottomMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _nonUnitRoomDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _nonUnitRoomSettingMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _spaceRoomSettingMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _unitRoomSettingMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _nonUnitRoomNameRegistMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _planTypeDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _planTypeNameInputMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _planTypeNameDeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _planTypeNameRegistMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _unitNumberDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _unitNumberAssignmentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _unitNumberDeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _unitNumberInputMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _buildingNumberOrderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _unitNonEvaluateDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _unitNonEvaluateSettingMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _unitEvaluateSettingMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _unitRelateDataDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _unitTableShowMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _returnMenuToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _showOperationHelpToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _noneFloorMessageLabel As System.Windows.Forms.Label
    Friend WithEvents _allUnitSelectToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _unMergeCellMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _undoToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _redoToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _rightFloorVisibleCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _leftPanel As System.Windows.Forms.Panel
    Friend WithEvents _floorSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _rightPanel As System.Windows.Forms.Panel
    Friend WithEvents _maisonetteUnitDoorPosSetMid2MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _maisonetteUnitDoorPosSetMid1MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _planTypeNamesMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
