Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitAirVentilation
    Inherits UnitWorkPageFormBase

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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._ventilationGroupBox = New System.Windows.Forms.GroupBox
        Me._otherComboBox = New ZALLALOR.WheelEventCancelComboBox
        Me._otherRightLabel = New System.Windows.Forms.Label
        Me._otherLeftLabel = New System.Windows.Forms.Label
        Me._otherCheckBox = New System.Windows.Forms.CheckBox
        Me._mechaCheckBox = New System.Windows.Forms.CheckBox
        Me._kitchenGroupBox = New System.Windows.Forms.GroupBox
        Me._kitchenWindowOffCheckBox = New System.Windows.Forms.CheckBox
        Me._kitchenNotApplicableCheckBox = New System.Windows.Forms.CheckBox
        Me._kitchenMechaLabel = New System.Windows.Forms.Label
        Me._kitchenMechaOffCheckBox = New System.Windows.Forms.CheckBox
        Me._kitchenMechaOnCheckBox = New System.Windows.Forms.CheckBox
        Me._kitchenWindowLabel = New System.Windows.Forms.Label
        Me._kitchenWindowOnCheckBox = New System.Windows.Forms.CheckBox
        Me._bathroomGroupBox = New System.Windows.Forms.GroupBox
        Me._bathroomWindowOffCheckBox = New System.Windows.Forms.CheckBox
        Me._bathroomNotApplicableCheckBox = New System.Windows.Forms.CheckBox
        Me._bathroomMechaOffCheckBox = New System.Windows.Forms.CheckBox
        Me._bathroomMechaLabel = New System.Windows.Forms.Label
        Me._bathroomWindowOnCheckBox = New System.Windows.Forms.CheckBox
        Me._bathroomWindowLabel = New System.Windows.Forms.Label
        Me._bathroomMechaOnCheckBox = New System.Windows.Forms.CheckBox
        Me._toiletGroupBox = New System.Windows.Forms.GroupBox
        Me._toiletWindowOffCheckBox = New System.Windows.Forms.CheckBox
        Me._toiletMechaOffCheckBox = New System.Windows.Forms.CheckBox
        Me._toiletWindowOnCheckBox = New System.Windows.Forms.CheckBox
        Me._toiletMechaOnCheckBox = New System.Windows.Forms.CheckBox
        Me._toiletWindowLabel = New System.Windows.Forms.Label
        Me._toiletMechaLabel = New System.Windows.Forms.Label
        Me._toiletNotApplicableCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._workAreaPanel.SuspendLayout()
        Me._ventilationGroupBox.SuspendLayout()
        Me._kitchenGroupBox.SuspendLayout()
        Me._bathroomGroupBox.SuspendLayout()
        Me._toiletGroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._ventilationGroupBox)
        Me._workAreaPanel.Controls.Add(Me._kitchenGroupBox)
        Me._workAreaPanel.Controls.Add(Me._bathroomGroupBox)
        Me._workAreaPanel.Controls.Add(Me._toiletGroupBox)
        Me._workAreaPanel.Controls.Add(Me._headerLabel2)
        Me._workAreaPanel.Controls.Add(Me._headerLabel1)
        Me._workAreaPanel.Location = New System.Drawing.Point(0, 0)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 454)
        Me._workAreaPanel.TabIndex = 1
        '
        '_ventilationGroupBox
        '
        Me._ventilationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ventilationGroupBox.Controls.Add(Me._otherComboBox)
        Me._ventilationGroupBox.Controls.Add(Me._otherRightLabel)
        Me._ventilationGroupBox.Controls.Add(Me._otherLeftLabel)
        Me._ventilationGroupBox.Controls.Add(Me._otherCheckBox)
        Me._ventilationGroupBox.Controls.Add(Me._mechaCheckBox)
        Me._ventilationGroupBox.Location = New System.Drawing.Point(26, 38)
        Me._ventilationGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._ventilationGroupBox.Name = "_ventilationGroupBox"
        Me._ventilationGroupBox.Size = New System.Drawing.Size(561, 68)
        Me._ventilationGroupBox.TabIndex = 73
        Me._ventilationGroupBox.TabStop = False
        Me._ventilationGroupBox.Text = "種類："
        '
        '_otherComboBox
        '
        Me._otherComboBox.FormattingEnabled = True
        Me._otherComboBox.Location = New System.Drawing.Point(93, 36)
        Me._otherComboBox.Name = "_otherComboBox"
        Me._otherComboBox.Size = New System.Drawing.Size(200, 20)
        Me._otherComboBox.TabIndex = 4
        '
        '_otherRightLabel
        '
        Me._otherRightLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherRightLabel.AutoSize = True
        Me._otherRightLabel.Location = New System.Drawing.Point(301, 41)
        Me._otherRightLabel.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me._otherRightLabel.Name = "_otherRightLabel"
        Me._otherRightLabel.Size = New System.Drawing.Size(11, 12)
        Me._otherRightLabel.TabIndex = 3
        Me._otherRightLabel.Text = "）"
        '
        '_otherLeftLabel
        '
        Me._otherLeftLabel.AutoSize = True
        Me._otherLeftLabel.Location = New System.Drawing.Point(74, 41)
        Me._otherLeftLabel.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me._otherLeftLabel.Name = "_otherLeftLabel"
        Me._otherLeftLabel.Size = New System.Drawing.Size(11, 12)
        Me._otherLeftLabel.TabIndex = 2
        Me._otherLeftLabel.Text = "（"
        '
        '_otherCheckBox
        '
        Me._otherCheckBox.AutoSize = True
        Me._otherCheckBox.Location = New System.Drawing.Point(8, 40)
        Me._otherCheckBox.Name = "_otherCheckBox"
        Me._otherCheckBox.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._otherCheckBox.Size = New System.Drawing.Size(62, 16)
        Me._otherCheckBox.TabIndex = 0
        Me._otherCheckBox.Text = "その他"
        Me._otherCheckBox.UseVisualStyleBackColor = True
        '
        '_mechaCheckBox
        '
        Me._mechaCheckBox.AutoSize = True
        Me._mechaCheckBox.Location = New System.Drawing.Point(8, 18)
        Me._mechaCheckBox.Name = "_mechaCheckBox"
        Me._mechaCheckBox.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._mechaCheckBox.Size = New System.Drawing.Size(103, 16)
        Me._mechaCheckBox.TabIndex = 0
        Me._mechaCheckBox.Text = "機械換気設備"
        Me._mechaCheckBox.UseVisualStyleBackColor = True
        '
        '_kitchenGroupBox
        '
        Me._kitchenGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._kitchenGroupBox.Controls.Add(Me._kitchenWindowOffCheckBox)
        Me._kitchenGroupBox.Controls.Add(Me._kitchenNotApplicableCheckBox)
        Me._kitchenGroupBox.Controls.Add(Me._kitchenMechaLabel)
        Me._kitchenGroupBox.Controls.Add(Me._kitchenMechaOffCheckBox)
        Me._kitchenGroupBox.Controls.Add(Me._kitchenMechaOnCheckBox)
        Me._kitchenGroupBox.Controls.Add(Me._kitchenWindowLabel)
        Me._kitchenGroupBox.Controls.Add(Me._kitchenWindowOnCheckBox)
        Me._kitchenGroupBox.Location = New System.Drawing.Point(26, 351)
        Me._kitchenGroupBox.Name = "_kitchenGroupBox"
        Me._kitchenGroupBox.Size = New System.Drawing.Size(561, 90)
        Me._kitchenGroupBox.TabIndex = 71
        Me._kitchenGroupBox.TabStop = False
        Me._kitchenGroupBox.Text = "台所"
        '
        '_kitchenWindowOffCheckBox
        '
        Me._kitchenWindowOffCheckBox.AutoSize = True
        Me._kitchenWindowOffCheckBox.Location = New System.Drawing.Point(191, 63)
        Me._kitchenWindowOffCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._kitchenWindowOffCheckBox.Name = "_kitchenWindowOffCheckBox"
        Me._kitchenWindowOffCheckBox.Size = New System.Drawing.Size(45, 16)
        Me._kitchenWindowOffCheckBox.TabIndex = 72
        Me._kitchenWindowOffCheckBox.Text = "無し"
        Me._kitchenWindowOffCheckBox.UseVisualStyleBackColor = True
        '
        '_kitchenNotApplicableCheckBox
        '
        Me._kitchenNotApplicableCheckBox.AutoSize = True
        Me._kitchenNotApplicableCheckBox.Location = New System.Drawing.Point(13, 18)
        Me._kitchenNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._kitchenNotApplicableCheckBox.Name = "_kitchenNotApplicableCheckBox"
        Me._kitchenNotApplicableCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._kitchenNotApplicableCheckBox.TabIndex = 70
        Me._kitchenNotApplicableCheckBox.Text = "該当なし"
        Me._kitchenNotApplicableCheckBox.UseVisualStyleBackColor = True
        '
        '_kitchenMechaLabel
        '
        Me._kitchenMechaLabel.AutoSize = True
        Me._kitchenMechaLabel.Location = New System.Drawing.Point(28, 42)
        Me._kitchenMechaLabel.Margin = New System.Windows.Forms.Padding(26, 5, 3, 0)
        Me._kitchenMechaLabel.Name = "_kitchenMechaLabel"
        Me._kitchenMechaLabel.Size = New System.Drawing.Size(83, 12)
        Me._kitchenMechaLabel.TabIndex = 71
        Me._kitchenMechaLabel.Text = "機械換気設備："
        '
        '_kitchenMechaOffCheckBox
        '
        Me._kitchenMechaOffCheckBox.AutoSize = True
        Me._kitchenMechaOffCheckBox.Location = New System.Drawing.Point(191, 41)
        Me._kitchenMechaOffCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._kitchenMechaOffCheckBox.Name = "_kitchenMechaOffCheckBox"
        Me._kitchenMechaOffCheckBox.Size = New System.Drawing.Size(45, 16)
        Me._kitchenMechaOffCheckBox.TabIndex = 72
        Me._kitchenMechaOffCheckBox.Text = "無し"
        Me._kitchenMechaOffCheckBox.UseVisualStyleBackColor = True
        '
        '_kitchenMechaOnCheckBox
        '
        Me._kitchenMechaOnCheckBox.AutoSize = True
        Me._kitchenMechaOnCheckBox.Location = New System.Drawing.Point(134, 41)
        Me._kitchenMechaOnCheckBox.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me._kitchenMechaOnCheckBox.Name = "_kitchenMechaOnCheckBox"
        Me._kitchenMechaOnCheckBox.Size = New System.Drawing.Size(44, 16)
        Me._kitchenMechaOnCheckBox.TabIndex = 72
        Me._kitchenMechaOnCheckBox.Text = "有り"
        Me._kitchenMechaOnCheckBox.UseVisualStyleBackColor = True
        '
        '_kitchenWindowLabel
        '
        Me._kitchenWindowLabel.AutoSize = True
        Me._kitchenWindowLabel.Location = New System.Drawing.Point(29, 64)
        Me._kitchenWindowLabel.Margin = New System.Windows.Forms.Padding(26, 8, 3, 0)
        Me._kitchenWindowLabel.Name = "_kitchenWindowLabel"
        Me._kitchenWindowLabel.Size = New System.Drawing.Size(85, 12)
        Me._kitchenWindowLabel.TabIndex = 71
        Me._kitchenWindowLabel.Text = "換気のできる窓："
        '
        '_kitchenWindowOnCheckBox
        '
        Me._kitchenWindowOnCheckBox.AutoSize = True
        Me._kitchenWindowOnCheckBox.Location = New System.Drawing.Point(134, 63)
        Me._kitchenWindowOnCheckBox.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me._kitchenWindowOnCheckBox.Name = "_kitchenWindowOnCheckBox"
        Me._kitchenWindowOnCheckBox.Size = New System.Drawing.Size(44, 16)
        Me._kitchenWindowOnCheckBox.TabIndex = 72
        Me._kitchenWindowOnCheckBox.Text = "有り"
        Me._kitchenWindowOnCheckBox.UseVisualStyleBackColor = True
        '
        '_bathroomGroupBox
        '
        Me._bathroomGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._bathroomGroupBox.Controls.Add(Me._bathroomWindowOffCheckBox)
        Me._bathroomGroupBox.Controls.Add(Me._bathroomNotApplicableCheckBox)
        Me._bathroomGroupBox.Controls.Add(Me._bathroomMechaOffCheckBox)
        Me._bathroomGroupBox.Controls.Add(Me._bathroomMechaLabel)
        Me._bathroomGroupBox.Controls.Add(Me._bathroomWindowOnCheckBox)
        Me._bathroomGroupBox.Controls.Add(Me._bathroomWindowLabel)
        Me._bathroomGroupBox.Controls.Add(Me._bathroomMechaOnCheckBox)
        Me._bathroomGroupBox.Location = New System.Drawing.Point(26, 249)
        Me._bathroomGroupBox.Name = "_bathroomGroupBox"
        Me._bathroomGroupBox.Size = New System.Drawing.Size(561, 90)
        Me._bathroomGroupBox.TabIndex = 71
        Me._bathroomGroupBox.TabStop = False
        Me._bathroomGroupBox.Text = "浴室"
        '
        '_bathroomWindowOffCheckBox
        '
        Me._bathroomWindowOffCheckBox.AutoSize = True
        Me._bathroomWindowOffCheckBox.Location = New System.Drawing.Point(192, 63)
        Me._bathroomWindowOffCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._bathroomWindowOffCheckBox.Name = "_bathroomWindowOffCheckBox"
        Me._bathroomWindowOffCheckBox.Size = New System.Drawing.Size(45, 16)
        Me._bathroomWindowOffCheckBox.TabIndex = 72
        Me._bathroomWindowOffCheckBox.Text = "無し"
        Me._bathroomWindowOffCheckBox.UseVisualStyleBackColor = True
        '
        '_bathroomNotApplicableCheckBox
        '
        Me._bathroomNotApplicableCheckBox.AutoSize = True
        Me._bathroomNotApplicableCheckBox.Location = New System.Drawing.Point(13, 18)
        Me._bathroomNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._bathroomNotApplicableCheckBox.Name = "_bathroomNotApplicableCheckBox"
        Me._bathroomNotApplicableCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._bathroomNotApplicableCheckBox.TabIndex = 70
        Me._bathroomNotApplicableCheckBox.Text = "該当なし"
        Me._bathroomNotApplicableCheckBox.UseVisualStyleBackColor = True
        '
        '_bathroomMechaOffCheckBox
        '
        Me._bathroomMechaOffCheckBox.AutoSize = True
        Me._bathroomMechaOffCheckBox.Location = New System.Drawing.Point(192, 41)
        Me._bathroomMechaOffCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._bathroomMechaOffCheckBox.Name = "_bathroomMechaOffCheckBox"
        Me._bathroomMechaOffCheckBox.Size = New System.Drawing.Size(45, 16)
        Me._bathroomMechaOffCheckBox.TabIndex = 72
        Me._bathroomMechaOffCheckBox.Text = "無し"
        Me._bathroomMechaOffCheckBox.UseVisualStyleBackColor = True
        '
        '_bathroomMechaLabel
        '
        Me._bathroomMechaLabel.AutoSize = True
        Me._bathroomMechaLabel.Location = New System.Drawing.Point(29, 42)
        Me._bathroomMechaLabel.Margin = New System.Windows.Forms.Padding(26, 5, 3, 0)
        Me._bathroomMechaLabel.Name = "_bathroomMechaLabel"
        Me._bathroomMechaLabel.Size = New System.Drawing.Size(83, 12)
        Me._bathroomMechaLabel.TabIndex = 71
        Me._bathroomMechaLabel.Text = "機械換気設備："
        '
        '_bathroomWindowOnCheckBox
        '
        Me._bathroomWindowOnCheckBox.AutoSize = True
        Me._bathroomWindowOnCheckBox.Location = New System.Drawing.Point(135, 63)
        Me._bathroomWindowOnCheckBox.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me._bathroomWindowOnCheckBox.Name = "_bathroomWindowOnCheckBox"
        Me._bathroomWindowOnCheckBox.Size = New System.Drawing.Size(44, 16)
        Me._bathroomWindowOnCheckBox.TabIndex = 72
        Me._bathroomWindowOnCheckBox.Text = "有り"
        Me._bathroomWindowOnCheckBox.UseVisualStyleBackColor = True
        '
        '_bathroomWindowLabel
        '
        Me._bathroomWindowLabel.AutoSize = True
        Me._bathroomWindowLabel.Location = New System.Drawing.Point(30, 64)
        Me._bathroomWindowLabel.Margin = New System.Windows.Forms.Padding(26, 8, 3, 0)
        Me._bathroomWindowLabel.Name = "_bathroomWindowLabel"
        Me._bathroomWindowLabel.Size = New System.Drawing.Size(85, 12)
        Me._bathroomWindowLabel.TabIndex = 71
        Me._bathroomWindowLabel.Text = "換気のできる窓："
        '
        '_bathroomMechaOnCheckBox
        '
        Me._bathroomMechaOnCheckBox.AutoSize = True
        Me._bathroomMechaOnCheckBox.Location = New System.Drawing.Point(135, 41)
        Me._bathroomMechaOnCheckBox.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me._bathroomMechaOnCheckBox.Name = "_bathroomMechaOnCheckBox"
        Me._bathroomMechaOnCheckBox.Size = New System.Drawing.Size(44, 16)
        Me._bathroomMechaOnCheckBox.TabIndex = 72
        Me._bathroomMechaOnCheckBox.Text = "有り"
        Me._bathroomMechaOnCheckBox.UseVisualStyleBackColor = True
        '
        '_toiletGroupBox
        '
        Me._toiletGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._toiletGroupBox.Controls.Add(Me._toiletWindowOffCheckBox)
        Me._toiletGroupBox.Controls.Add(Me._toiletMechaOffCheckBox)
        Me._toiletGroupBox.Controls.Add(Me._toiletWindowOnCheckBox)
        Me._toiletGroupBox.Controls.Add(Me._toiletMechaOnCheckBox)
        Me._toiletGroupBox.Controls.Add(Me._toiletWindowLabel)
        Me._toiletGroupBox.Controls.Add(Me._toiletMechaLabel)
        Me._toiletGroupBox.Controls.Add(Me._toiletNotApplicableCheckBox)
        Me._toiletGroupBox.Location = New System.Drawing.Point(26, 147)
        Me._toiletGroupBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._toiletGroupBox.Name = "_toiletGroupBox"
        Me._toiletGroupBox.Size = New System.Drawing.Size(561, 90)
        Me._toiletGroupBox.TabIndex = 71
        Me._toiletGroupBox.TabStop = False
        Me._toiletGroupBox.Text = "便所"
        '
        '_toiletWindowOffCheckBox
        '
        Me._toiletWindowOffCheckBox.AutoSize = True
        Me._toiletWindowOffCheckBox.Location = New System.Drawing.Point(191, 63)
        Me._toiletWindowOffCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._toiletWindowOffCheckBox.Name = "_toiletWindowOffCheckBox"
        Me._toiletWindowOffCheckBox.Size = New System.Drawing.Size(45, 16)
        Me._toiletWindowOffCheckBox.TabIndex = 72
        Me._toiletWindowOffCheckBox.Text = "無し"
        Me._toiletWindowOffCheckBox.UseVisualStyleBackColor = True
        '
        '_toiletMechaOffCheckBox
        '
        Me._toiletMechaOffCheckBox.AutoSize = True
        Me._toiletMechaOffCheckBox.Location = New System.Drawing.Point(191, 41)
        Me._toiletMechaOffCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._toiletMechaOffCheckBox.Name = "_toiletMechaOffCheckBox"
        Me._toiletMechaOffCheckBox.Size = New System.Drawing.Size(45, 16)
        Me._toiletMechaOffCheckBox.TabIndex = 72
        Me._toiletMechaOffCheckBox.Text = "無し"
        Me._toiletMechaOffCheckBox.UseVisualStyleBackColor = True
        '
        '_toiletWindowOnCheckBox
        '
        Me._toiletWindowOnCheckBox.AutoSize = True
        Me._toiletWindowOnCheckBox.Location = New System.Drawing.Point(134, 63)
        Me._toiletWindowOnCheckBox.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me._toiletWindowOnCheckBox.Name = "_toiletWindowOnCheckBox"
        Me._toiletWindowOnCheckBox.Size = New System.Drawing.Size(44, 16)
        Me._toiletWindowOnCheckBox.TabIndex = 72
        Me._toiletWindowOnCheckBox.Text = "有り"
        Me._toiletWindowOnCheckBox.UseVisualStyleBackColor = True
        '
        '_toiletMechaOnCheckBox
        '
        Me._toiletMechaOnCheckBox.AutoSize = True
        Me._toiletMechaOnCheckBox.Location = New System.Drawing.Point(134, 41)
        Me._toiletMechaOnCheckBox.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me._toiletMechaOnCheckBox.Name = "_toiletMechaOnCheckBox"
        Me._toiletMechaOnCheckBox.Size = New System.Drawing.Size(44, 16)
        Me._toiletMechaOnCheckBox.TabIndex = 72
        Me._toiletMechaOnCheckBox.Text = "有り"
        Me._toiletMechaOnCheckBox.UseVisualStyleBackColor = True
        '
        '_toiletWindowLabel
        '
        Me._toiletWindowLabel.AutoSize = True
        Me._toiletWindowLabel.Location = New System.Drawing.Point(29, 64)
        Me._toiletWindowLabel.Margin = New System.Windows.Forms.Padding(26, 8, 3, 0)
        Me._toiletWindowLabel.Name = "_toiletWindowLabel"
        Me._toiletWindowLabel.Size = New System.Drawing.Size(85, 12)
        Me._toiletWindowLabel.TabIndex = 71
        Me._toiletWindowLabel.Text = "換気のできる窓："
        '
        '_toiletMechaLabel
        '
        Me._toiletMechaLabel.AutoSize = True
        Me._toiletMechaLabel.Location = New System.Drawing.Point(28, 42)
        Me._toiletMechaLabel.Margin = New System.Windows.Forms.Padding(26, 5, 3, 0)
        Me._toiletMechaLabel.Name = "_toiletMechaLabel"
        Me._toiletMechaLabel.Size = New System.Drawing.Size(83, 12)
        Me._toiletMechaLabel.TabIndex = 71
        Me._toiletMechaLabel.Text = "機械換気設備："
        '
        '_toiletNotApplicableCheckBox
        '
        Me._toiletNotApplicableCheckBox.AutoSize = True
        Me._toiletNotApplicableCheckBox.Location = New System.Drawing.Point(13, 18)
        Me._toiletNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._toiletNotApplicableCheckBox.Name = "_toiletNotApplicableCheckBox"
        Me._toiletNotApplicableCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._toiletNotApplicableCheckBox.TabIndex = 70
        Me._toiletNotApplicableCheckBox.Text = "該当なし"
        Me._toiletNotApplicableCheckBox.UseVisualStyleBackColor = True
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 119)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel2.TabIndex = 60
        Me._headerLabel2.Text = "局所換気対策"
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel1.TabIndex = 60
        Me._headerLabel1.Text = "換気対策"
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label6)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(615, 9)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 174)
        Me._descriptionPanel.TabIndex = 84
        '
        '_descriptionCheckBox2
        '
        Me._descriptionCheckBox2.AutoSize = True
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(12, 55)
        Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox2.TabIndex = 1
        Me._descriptionCheckBox2.Text = "設備図"
        Me._descriptionCheckBox2.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox1
        '
        Me._descriptionCheckBox1.AutoSize = True
        Me._descriptionCheckBox1.Location = New System.Drawing.Point(12, 33)
        Me._descriptionCheckBox1.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox1.Name = "_descriptionCheckBox1"
        Me._descriptionCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox1.TabIndex = 0
        Me._descriptionCheckBox1.Text = "平面図"
        Me._descriptionCheckBox1.UseVisualStyleBackColor = True
        '
        '_descriptionHeaderLabel
        '
        Me._descriptionHeaderLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionHeaderLabel.BackColor = System.Drawing.SystemColors.Highlight
        Me._descriptionHeaderLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._descriptionHeaderLabel.Location = New System.Drawing.Point(0, 10)
        Me._descriptionHeaderLabel.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._descriptionHeaderLabel.Name = "_descriptionHeaderLabel"
        Me._descriptionHeaderLabel.Padding = New System.Windows.Forms.Padding(3)
        Me._descriptionHeaderLabel.Size = New System.Drawing.Size(201, 18)
        Me._descriptionHeaderLabel.TabIndex = 69
        Me._descriptionHeaderLabel.Text = "記載図書 (全グループ共通)"
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(10, 148)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 75
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(10, 123)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 73
        Me._descriptionLabel2.Text = "2."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 98)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(10, 80)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 70
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(26, 145)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 76
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(26, 120)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 74
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 95)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 72
        '
        'UnitAirVentilation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(832, 578)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitAirVentilation"
        Me.Text = "UnitAirVentilation"
        Me._workAreaPanel.ResumeLayout(False)
        Me._ventilationGroupBox.ResumeLayout(False)
        Me._ventilationGroupBox.PerformLayout()
        Me._kitchenGroupBox.ResumeLayout(False)
        Me._kitchenGroupBox.PerformLayout()
        Me._bathroomGroupBox.ResumeLayout(False)
        Me._bathroomGroupBox.PerformLayout()
        Me._toiletGroupBox.ResumeLayout(False)
        Me._toiletGroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _toiletNotApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _toiletGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _kitchenGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _kitchenNotApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _bathroomGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _bathroomNotApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _ventilationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _otherCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _mechaCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _otherRightLabel As System.Windows.Forms.Label
    Friend WithEvents _otherLeftLabel As System.Windows.Forms.Label
    Friend WithEvents _kitchenWindowOffCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _kitchenMechaLabel As System.Windows.Forms.Label
    Friend WithEvents _kitchenMechaOffCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _kitchenMechaOnCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _kitchenWindowLabel As System.Windows.Forms.Label
    Friend WithEvents _kitchenWindowOnCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _bathroomWindowOffCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _bathroomMechaOffCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _bathroomMechaLabel As System.Windows.Forms.Label
    Friend WithEvents _bathroomWindowOnCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _bathroomWindowLabel As System.Windows.Forms.Label
    Friend WithEvents _bathroomMechaOnCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _toiletWindowOffCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _toiletMechaOffCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _toiletWindowOnCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _toiletMechaOnCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _toiletWindowLabel As System.Windows.Forms.Label
    Friend WithEvents _toiletMechaLabel As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _otherComboBox As WheelEventCancelComboBox
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
End Class
End Namespace
