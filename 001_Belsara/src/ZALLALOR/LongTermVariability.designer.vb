Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LongTermVariability
    Inherits LongTermWorkPageFormBase

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LongTermVariability))
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._displayItemHeaderLabel2 = New System.Windows.Forms.Label
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label
        Me._block_structurePanel = New System.Windows.Forms.Panel
        Me._structureGroupBox = New System.Windows.Forms.GroupBox
        Me._structure2MessageLabel = New System.Windows.Forms.Label
        Me._structureCheckBox2 = New System.Windows.Forms.CheckBox
        Me._structureCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._notApplicableCheckBox = New System.Windows.Forms.CheckBox
        Me._listWorkAreaPanel = New System.Windows.Forms.Panel
        Me._mainSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._decreaseValueTextBox = New System.Windows.Forms.TextBox
        Me._modifyMessageLabel = New System.Windows.Forms.Label
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._workAreaPanel.SuspendLayout()
        Me._block_structurePanel.SuspendLayout()
        Me._structureGroupBox.SuspendLayout()
        Me._listWorkAreaPanel.SuspendLayout()
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel2)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._workAreaPanel.Controls.Add(Me._block_structurePanel)
        Me._workAreaPanel.Controls.Add(Me._notApplicableCheckBox)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 158)
        Me._workAreaPanel.TabIndex = 1
        '
        '_displayItemHeaderLabel2
        '
        Me._displayItemHeaderLabel2.AutoSize = True
        Me._displayItemHeaderLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel2.Location = New System.Drawing.Point(84, 3)
        Me._displayItemHeaderLabel2.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._displayItemHeaderLabel2.Name = "_displayItemHeaderLabel2"
        Me._displayItemHeaderLabel2.Size = New System.Drawing.Size(521, 12)
        Me._displayItemHeaderLabel2.TabIndex = 247
        Me._displayItemHeaderLabel2.Text = "※性能評価4-4更新対策を否選択の場合は別途躯体天井高一覧表が必要となります、ERIへご相談ください"
        '
        '_displayItemHeaderLabel1
        '
        Me._displayItemHeaderLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
        Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(755, 18)
        Me._displayItemHeaderLabel1.TabIndex = 191
        Me._displayItemHeaderLabel1.Text = "3.可変性"
        '
        '_block_structurePanel
        '
        Me._block_structurePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._block_structurePanel.Controls.Add(Me._structureGroupBox)
        Me._block_structurePanel.Controls.Add(Me._headerLabel1)
        Me._block_structurePanel.Location = New System.Drawing.Point(0, 50)
        Me._block_structurePanel.Margin = New System.Windows.Forms.Padding(0)
        Me._block_structurePanel.Name = "_block_structurePanel"
        Me._block_structurePanel.Size = New System.Drawing.Size(808, 112)
        Me._block_structurePanel.TabIndex = 89
        '
        '_structureGroupBox
        '
        Me._structureGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._structureGroupBox.Controls.Add(Me._structure2MessageLabel)
        Me._structureGroupBox.Controls.Add(Me._structureCheckBox2)
        Me._structureGroupBox.Controls.Add(Me._structureCheckBox1)
        Me._structureGroupBox.Location = New System.Drawing.Point(26, 38)
        Me._structureGroupBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._structureGroupBox.Name = "_structureGroupBox"
        Me._structureGroupBox.Size = New System.Drawing.Size(583, 70)
        Me._structureGroupBox.TabIndex = 73
        Me._structureGroupBox.TabStop = False
        Me._structureGroupBox.Text = "構造天井高"
        '
        '_structure2MessageLabel
        '
        Me._structure2MessageLabel.AutoSize = True
        Me._structure2MessageLabel.ForeColor = System.Drawing.Color.Red
        Me._structure2MessageLabel.Location = New System.Drawing.Point(393, 39)
        Me._structure2MessageLabel.Margin = New System.Windows.Forms.Padding(8, 3, 3, 0)
        Me._structure2MessageLabel.Name = "_structure2MessageLabel"
        Me._structure2MessageLabel.Size = New System.Drawing.Size(295, 12)
        Me._structure2MessageLabel.TabIndex = 75
        Me._structure2MessageLabel.Text = "※ただし書き規定を適用する場合は一覧表を作成してください"
        '
        '_structureCheckBox2
        '
        Me._structureCheckBox2.AutoSize = True
        Me._structureCheckBox2.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me._structureCheckBox2.Location = New System.Drawing.Point(13, 39)
        Me._structureCheckBox2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._structureCheckBox2.Name = "_structureCheckBox2"
        Me._structureCheckBox2.Size = New System.Drawing.Size(353, 28)
        Me._structureCheckBox2.TabIndex = 74
        Me._structureCheckBox2.Text = "ただし書き規定を適用（維持管理の円滑な実施のために必要な措置）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※区分所有住宅以外の場合に適用可能"
        Me._structureCheckBox2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me._structureCheckBox2.UseVisualStyleBackColor = True
        '
        '_structureCheckBox1
        '
        Me._structureCheckBox1.AutoSize = True
        Me._structureCheckBox1.Location = New System.Drawing.Point(13, 18)
        Me._structureCheckBox1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._structureCheckBox1.Name = "_structureCheckBox1"
        Me._structureCheckBox1.Size = New System.Drawing.Size(152, 16)
        Me._structureCheckBox1.TabIndex = 72
        Me._structureCheckBox1.Text = "躯体天井高2,650mm以上"
        Me._structureCheckBox1.UseVisualStyleBackColor = True
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(827, 18)
        Me._headerLabel1.TabIndex = 72
        Me._headerLabel1.Text = "構造躯体"
        '
        '_notApplicableCheckBox
        '
        Me._notApplicableCheckBox.AutoSize = True
        Me._notApplicableCheckBox.Location = New System.Drawing.Point(13, 28)
        Me._notApplicableCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._notApplicableCheckBox.Name = "_notApplicableCheckBox"
        Me._notApplicableCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._notApplicableCheckBox.TabIndex = 70
        Me._notApplicableCheckBox.Text = "該当なし"
        Me._notApplicableCheckBox.UseVisualStyleBackColor = True
        '
        '_listWorkAreaPanel
        '
        Me._listWorkAreaPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._listWorkAreaPanel.Controls.Add(Me._mainSheet)
        Me._listWorkAreaPanel.Controls.Add(Me.Label2)
        Me._listWorkAreaPanel.Controls.Add(Me.Label3)
        Me._listWorkAreaPanel.Controls.Add(Me.Label1)
        Me._listWorkAreaPanel.Controls.Add(Me._decreaseValueTextBox)
        Me._listWorkAreaPanel.Controls.Add(Me._modifyMessageLabel)
        Me._listWorkAreaPanel.Location = New System.Drawing.Point(12, 172)
        Me._listWorkAreaPanel.Name = "_listWorkAreaPanel"
        Me._listWorkAreaPanel.Size = New System.Drawing.Size(799, 301)
        Me._listWorkAreaPanel.TabIndex = 85
        '
        '_mainSheet
        '
        Me._mainSheet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._mainSheet.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._mainSheet.Data = CType(resources.GetObject("_mainSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._mainSheet.Location = New System.Drawing.Point(3, 25)
        Me._mainSheet.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me._mainSheet.Name = "_mainSheet"
        Me._mainSheet.Size = New System.Drawing.Size(793, 273)
        Me._mainSheet.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(773, 6)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "mm"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(604, 6)
        Me.Label3.Margin = New System.Windows.Forms.Padding(8, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "躯体天井高"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(680, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(8, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "低減値："
        '
        '_decreaseValueTextBox
        '
        Me._decreaseValueTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._decreaseValueTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._decreaseValueTextBox.Location = New System.Drawing.Point(730, 3)
        Me._decreaseValueTextBox.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me._decreaseValueTextBox.Name = "_decreaseValueTextBox"
        Me._decreaseValueTextBox.Size = New System.Drawing.Size(37, 19)
        Me._decreaseValueTextBox.TabIndex = 0
        Me._decreaseValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_modifyMessageLabel
        '
        Me._modifyMessageLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._modifyMessageLabel.AutoEllipsis = True
        Me._modifyMessageLabel.Location = New System.Drawing.Point(8, 6)
        Me._modifyMessageLabel.Margin = New System.Windows.Forms.Padding(8, 3, 3, 0)
        Me._modifyMessageLabel.Name = "_modifyMessageLabel"
        Me._modifyMessageLabel.Size = New System.Drawing.Size(585, 16)
        Me._modifyMessageLabel.TabIndex = 1
        Me._modifyMessageLabel.Text = "※入力した内容は、「変更内容を保存」ボタンをクリックして保存するまで確定されません。"
        Me._modifyMessageLabel.Visible = False
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(615, 7)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 78)
        Me._descriptionPanel.TabIndex = 84
        '
        '_descriptionCheckBox2
        '
        Me._descriptionCheckBox2.AutoSize = True
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(12, 55)
        Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.Size = New System.Drawing.Size(120, 16)
        Me._descriptionCheckBox2.TabIndex = 1
        Me._descriptionCheckBox2.Text = "躯体天井高一覧表"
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
        Me._descriptionCheckBox1.Text = "矩計図"
        Me._descriptionCheckBox1.UseVisualStyleBackColor = True
        '
        '_descriptionHeaderLabel
        '
        Me._descriptionHeaderLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionHeaderLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._descriptionHeaderLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._descriptionHeaderLabel.Location = New System.Drawing.Point(0, 10)
        Me._descriptionHeaderLabel.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._descriptionHeaderLabel.Name = "_descriptionHeaderLabel"
        Me._descriptionHeaderLabel.Padding = New System.Windows.Forms.Padding(3)
        Me._descriptionHeaderLabel.Size = New System.Drawing.Size(201, 18)
        Me._descriptionHeaderLabel.TabIndex = 69
        Me._descriptionHeaderLabel.Text = "記載図書"
        '
        'LongTermVariability
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(823, 510)
        Me.Controls.Add(Me._listWorkAreaPanel)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LongTermVariability"
        Me.Text = "LongTermVariability"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._block_structurePanel.ResumeLayout(False)
        Me._structureGroupBox.ResumeLayout(False)
        Me._structureGroupBox.PerformLayout()
        Me._listWorkAreaPanel.ResumeLayout(False)
        Me._listWorkAreaPanel.PerformLayout()
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _notApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _block_structurePanel As System.Windows.Forms.Panel
    Friend WithEvents _structureGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _structureCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents _listWorkAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _decreaseValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _modifyMessageLabel As System.Windows.Forms.Label
    Friend WithEvents _mainSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _structureCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _structure2MessageLabel As System.Windows.Forms.Label
    Friend WithEvents _displayItemHeaderLabel2 As System.Windows.Forms.Label
End Class
End Namespace
