Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitMaintenance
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
        Me._blockOverRank2Panel = New System.Windows.Forms.Panel
        Me._headerLabel4 = New System.Windows.Forms.Label
        Me._drainpipeCheckBox = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me._headerLabel5 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me._inspectionStepCheckBox = New System.Windows.Forms.CheckBox
        Me._blockOverRank1Panel = New System.Windows.Forms.Panel
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._concreteCheckBox = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me._otherRoomCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._undergroundCheckBox = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me._insideSmoothCheckBox = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me._installationStateCheckBox = New System.Windows.Forms.CheckBox
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._workAreaPanel.SuspendLayout()
        Me._blockOverRank2Panel.SuspendLayout()
        Me._blockOverRank1Panel.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._blockOverRank2Panel)
        Me._workAreaPanel.Controls.Add(Me._blockOverRank1Panel)
        Me._workAreaPanel.Controls.Add(Me._rankGroupCheckBox)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 572)
        Me._workAreaPanel.TabIndex = 2
        '
        '_blockOverRank2Panel
        '
        Me._blockOverRank2Panel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOverRank2Panel.Controls.Add(Me._headerLabel4)
        Me._blockOverRank2Panel.Controls.Add(Me._drainpipeCheckBox)
        Me._blockOverRank2Panel.Controls.Add(Me.Label17)
        Me._blockOverRank2Panel.Controls.Add(Me._headerLabel5)
        Me._blockOverRank2Panel.Controls.Add(Me.Label18)
        Me._blockOverRank2Panel.Controls.Add(Me._inspectionStepCheckBox)
        Me._blockOverRank2Panel.Location = New System.Drawing.Point(0, 405)
        Me._blockOverRank2Panel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockOverRank2Panel.Name = "_blockOverRank2Panel"
        Me._blockOverRank2Panel.Size = New System.Drawing.Size(600, 158)
        Me._blockOverRank2Panel.TabIndex = 3
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel4.TabIndex = 56
        Me._headerLabel4.Text = "専用排水管"
        '
        '_drainpipeCheckBox
        '
        Me._drainpipeCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._drainpipeCheckBox.AutoEllipsis = True
        Me._drainpipeCheckBox.Location = New System.Drawing.Point(26, 60)
        Me._drainpipeCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._drainpipeCheckBox.Name = "_drainpipeCheckBox"
        Me._drainpipeCheckBox.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me._drainpipeCheckBox.Size = New System.Drawing.Size(561, 16)
        Me._drainpipeCheckBox.TabIndex = 40
        Me._drainpipeCheckBox.Text = "便所、その他水廻りに必要な清掃措置の確保"
        Me._drainpipeCheckBox.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(26, 38)
        Me.Label17.Margin = New System.Windows.Forms.Padding(26, 10, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label17.Size = New System.Drawing.Size(110, 12)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "排水管の清掃措置："
        '
        '_headerLabel5
        '
        Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel5.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(13, 89)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel5.TabIndex = 56
        Me._headerLabel5.Text = "配管点検口"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(26, 117)
        Me.Label18.Margin = New System.Windows.Forms.Padding(26, 10, 3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label18.Size = New System.Drawing.Size(146, 12)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "主要接合部等の点検措置："
        '
        '_inspectionStepCheckBox
        '
        Me._inspectionStepCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._inspectionStepCheckBox.AutoEllipsis = True
        Me._inspectionStepCheckBox.Location = New System.Drawing.Point(26, 139)
        Me._inspectionStepCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._inspectionStepCheckBox.Name = "_inspectionStepCheckBox"
        Me._inspectionStepCheckBox.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me._inspectionStepCheckBox.Size = New System.Drawing.Size(561, 16)
        Me._inspectionStepCheckBox.TabIndex = 44
        Me._inspectionStepCheckBox.Text = "主要接合部等の点検措置等の確保"
        Me._inspectionStepCheckBox.UseVisualStyleBackColor = True
        '
        '_blockOverRank1Panel
        '
        Me._blockOverRank1Panel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOverRank1Panel.Controls.Add(Me._headerLabel1)
        Me._blockOverRank1Panel.Controls.Add(Me._concreteCheckBox)
        Me._blockOverRank1Panel.Controls.Add(Me.Label1)
        Me._blockOverRank1Panel.Controls.Add(Me.Label5)
        Me._blockOverRank1Panel.Controls.Add(Me._otherRoomCheckBox)
        Me._blockOverRank1Panel.Controls.Add(Me._headerLabel3)
        Me._blockOverRank1Panel.Controls.Add(Me.Label8)
        Me._blockOverRank1Panel.Controls.Add(Me._headerLabel2)
        Me._blockOverRank1Panel.Controls.Add(Me._undergroundCheckBox)
        Me._blockOverRank1Panel.Controls.Add(Me.Label13)
        Me._blockOverRank1Panel.Controls.Add(Me._insideSmoothCheckBox)
        Me._blockOverRank1Panel.Controls.Add(Me.Label14)
        Me._blockOverRank1Panel.Controls.Add(Me._installationStateCheckBox)
        Me._blockOverRank1Panel.Location = New System.Drawing.Point(0, 63)
        Me._blockOverRank1Panel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockOverRank1Panel.Name = "_blockOverRank1Panel"
        Me._blockOverRank1Panel.Size = New System.Drawing.Size(600, 342)
        Me._blockOverRank1Panel.TabIndex = 71
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel1.TabIndex = 56
        Me._headerLabel1.Text = "専用配管"
        '
        '_concreteCheckBox
        '
        Me._concreteCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._concreteCheckBox.AutoEllipsis = True
        Me._concreteCheckBox.Location = New System.Drawing.Point(26, 60)
        Me._concreteCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._concreteCheckBox.Name = "_concreteCheckBox"
        Me._concreteCheckBox.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me._concreteCheckBox.Size = New System.Drawing.Size(561, 16)
        Me._concreteCheckBox.TabIndex = 19
        Me._concreteCheckBox.Text = "給水管、排水管、給湯管及びガス管のコンクリート内への埋め込み無し(コンクリートブロック含む)"
        Me._concreteCheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(26, 10, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(137, 12)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "コンクリート内埋込み配管："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 89)
        Me.Label5.Margin = New System.Windows.Forms.Padding(26, 10, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(146, 12)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "他住戸等の専用部内設置："
        '
        '_otherRoomCheckBox
        '
        Me._otherRoomCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherRoomCheckBox.AutoEllipsis = True
        Me._otherRoomCheckBox.Location = New System.Drawing.Point(26, 111)
        Me._otherRoomCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._otherRoomCheckBox.Name = "_otherRoomCheckBox"
        Me._otherRoomCheckBox.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me._otherRoomCheckBox.Size = New System.Drawing.Size(561, 16)
        Me._otherRoomCheckBox.TabIndex = 22
        Me._otherRoomCheckBox.Text = "給水管、排水管、給湯管及びガス管の他住戸等専用部分内への設置無し"
        Me._otherRoomCheckBox.UseVisualStyleBackColor = True
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 219)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel3.TabIndex = 56
        Me._headerLabel3.Text = "排水管の性状等"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 168)
        Me.Label8.Margin = New System.Windows.Forms.Padding(26, 10, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(148, 12)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "埋設管上のコンクリート打設："
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 140)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel2.TabIndex = 56
        Me._headerLabel2.Text = "地中埋設管"
        '
        '_undergroundCheckBox
        '
        Me._undergroundCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._undergroundCheckBox.AutoEllipsis = True
        Me._undergroundCheckBox.Location = New System.Drawing.Point(26, 190)
        Me._undergroundCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._undergroundCheckBox.Name = "_undergroundCheckBox"
        Me._undergroundCheckBox.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me._undergroundCheckBox.Size = New System.Drawing.Size(561, 16)
        Me._undergroundCheckBox.TabIndex = 26
        Me._undergroundCheckBox.Text = "給水管、排水管、給湯管及びガス管上のコンクリート打設無し"
        Me._undergroundCheckBox.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(26, 247)
        Me.Label13.Margin = New System.Windows.Forms.Padding(26, 10, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label13.Size = New System.Drawing.Size(74, 12)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "内面の仕様："
        '
        '_insideSmoothCheckBox
        '
        Me._insideSmoothCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._insideSmoothCheckBox.AutoEllipsis = True
        Me._insideSmoothCheckBox.Location = New System.Drawing.Point(26, 269)
        Me._insideSmoothCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._insideSmoothCheckBox.Name = "_insideSmoothCheckBox"
        Me._insideSmoothCheckBox.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me._insideSmoothCheckBox.Size = New System.Drawing.Size(561, 16)
        Me._insideSmoothCheckBox.TabIndex = 34
        Me._insideSmoothCheckBox.Text = "排水管内面が平滑である"
        Me._insideSmoothCheckBox.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(26, 298)
        Me.Label14.Margin = New System.Windows.Forms.Padding(26, 10, 3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label14.Size = New System.Drawing.Size(64, 12)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "設置状態："
        '
        '_installationStateCheckBox
        '
        Me._installationStateCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._installationStateCheckBox.AutoEllipsis = True
        Me._installationStateCheckBox.Location = New System.Drawing.Point(26, 320)
        Me._installationStateCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._installationStateCheckBox.Name = "_installationStateCheckBox"
        Me._installationStateCheckBox.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me._installationStateCheckBox.Size = New System.Drawing.Size(561, 16)
        Me._installationStateCheckBox.TabIndex = 36
        Me._installationStateCheckBox.Text = "たわみ、抜け等が生じないよう設置"
        Me._installationStateCheckBox.UseVisualStyleBackColor = True
        '
        '_rankGroupCheckBox
        '
        Me._rankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupCheckBox.AutoHeight = True
        Me._rankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._rankGroupCheckBox.Exclusive = True
        Me._rankGroupCheckBox.FixedColumnPitch = False
        Me._rankGroupCheckBox.GroupBoxText = "等級"
        Me._rankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Column
        Me._rankGroupCheckBox.ItemHeight = 17
        Me._rankGroupCheckBox.ItemSpace = 5
        Me._rankGroupCheckBox.ItemVerticalSpace = 5
        Me._rankGroupCheckBox.Location = New System.Drawing.Point(13, 10)
        Me._rankGroupCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._rankGroupCheckBox.MaxColumns = 1
        Me._rankGroupCheckBox.MaxRows = 1
        Me._rankGroupCheckBox.Name = "_rankGroupCheckBox"
        Me._rankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._rankGroupCheckBox.ShowGroupBox = True
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(574, 53)
        Me._rankGroupCheckBox.TabIndex = 55
        Me._rankGroupCheckBox.Updatable = True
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
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(615, 12)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 218)
        Me._descriptionPanel.TabIndex = 82
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(10, 192)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 9
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(10, 167)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 7
        Me._descriptionLabel2.Text = "2."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 142)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(10, 124)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 4
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(26, 189)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 10
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(26, 164)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 8
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 139)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 6
        '
        '_descriptionCheckBox4
        '
        Me._descriptionCheckBox4.AutoSize = True
        Me._descriptionCheckBox4.Location = New System.Drawing.Point(12, 99)
        Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
        Me._descriptionCheckBox4.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox4.TabIndex = 3
        Me._descriptionCheckBox4.Text = "設備図"
        Me._descriptionCheckBox4.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 77)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "構造図"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox2
        '
        Me._descriptionCheckBox2.AutoSize = True
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(12, 55)
        Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox2.TabIndex = 1
        Me._descriptionCheckBox2.Text = "平面図"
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
        Me._descriptionCheckBox1.Text = "仕様書"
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
        'UnitMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(845, 655)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitMaintenance"
        Me.Text = "4-1 維持管理(専用配管)"
        Me._workAreaPanel.ResumeLayout(False)
        Me._blockOverRank2Panel.ResumeLayout(False)
        Me._blockOverRank2Panel.PerformLayout()
        Me._blockOverRank1Panel.ResumeLayout(False)
        Me._blockOverRank1Panel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _concreteCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _otherRoomCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _undergroundCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents _installationStateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents _insideSmoothCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _inspectionStepCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents _drainpipeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents _rankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _blockOverRank2Panel As System.Windows.Forms.Panel
    Friend WithEvents _blockOverRank1Panel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
End Class
End Namespace
