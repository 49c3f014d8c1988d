Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitLightEnvironment
    Inherits UnitWorkPageFormBase

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents _resultSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _mainSheet As GrapeCity.Win.ElTabelleSheet.Sheet

    '作成はしないがfind検索用
    Friend WithEvents _mainTotalSheet As GrapeCity.Win.ElTabelleSheet.Sheet

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UnitLightEnvironment))
        Me._resultMessageLabel2 = New System.Windows.Forms.Label
        Me._resultMessageLabel = New System.Windows.Forms.Label
        Me._typeComboBox = New ZALLALOR.WheelEventCancelComboBox
        Me._resultTitleLabel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._mainSheetTitleLabel = New System.Windows.Forms.Label
        Me._typeLabel = New System.Windows.Forms.Label
        Me._resultSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._mainTotalSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._mainSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me._reductionChangeLabel = New System.Windows.Forms.Label
        Me._reductionLabel = New System.Windows.Forms.Label
        Me._reductionValueLabel = New System.Windows.Forms.Label
        Me._typeInputMessageLabel = New System.Windows.Forms.Label
        Me._allowChangePlanTypeCheckBox = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._groupingResultGroupBox = New System.Windows.Forms.GroupBox
        Me._groupNumberLabel = New System.Windows.Forms.Label
        Me._groupNumberTitleLabel = New System.Windows.Forms.Label
        Me._dummyLabel = New System.Windows.Forms.Label
        Me._constructionLabel = New System.Windows.Forms.Label
        CType(Me._resultSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._mainTotalSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._descriptionPanel.SuspendLayout()
        Me._workAreaPanel.SuspendLayout()
        Me._groupingResultGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        '_resultMessageLabel2
        '
        Me._resultMessageLabel2.AutoSize = True
        Me._resultMessageLabel2.Location = New System.Drawing.Point(13, 586)
        Me._resultMessageLabel2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._resultMessageLabel2.Name = "_resultMessageLabel2"
        Me._resultMessageLabel2.Size = New System.Drawing.Size(307, 12)
        Me._resultMessageLabel2.TabIndex = 81
        Me._resultMessageLabel2.Text = "※方位別開口比は、窓が1方位だけにある場合100%となります。"
        '
        '_resultMessageLabel
        '
        Me._resultMessageLabel.AutoSize = True
        Me._resultMessageLabel.Location = New System.Drawing.Point(105, 418)
        Me._resultMessageLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me._resultMessageLabel.Name = "_resultMessageLabel"
        Me._resultMessageLabel.Size = New System.Drawing.Size(248, 12)
        Me._resultMessageLabel.TabIndex = 81
        Me._resultMessageLabel.Text = "※開口比(表示値)の小数部は切り捨てになります。"
        Me._resultMessageLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_typeComboBox
        '
        Me._typeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._typeComboBox.FormattingEnabled = True
        Me._typeComboBox.Location = New System.Drawing.Point(68, 10)
        Me._typeComboBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._typeComboBox.Name = "_typeComboBox"
        Me._typeComboBox.Size = New System.Drawing.Size(100, 20)
        Me._typeComboBox.TabIndex = 78
        '
        '_resultTitleLabel
        '
        Me._resultTitleLabel.AutoSize = True
        Me._resultTitleLabel.Location = New System.Drawing.Point(13, 418)
        Me._resultTitleLabel.Margin = New System.Windows.Forms.Padding(13, 8, 3, 0)
        Me._resultTitleLabel.Name = "_resultTitleLabel"
        Me._resultTitleLabel.Size = New System.Drawing.Size(59, 12)
        Me._resultTitleLabel.TabIndex = 47
        Me._resultTitleLabel.Text = "集計結果："
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoEllipsis = True
        Me.Label1.Location = New System.Drawing.Point(174, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(13, 8, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(359, 12)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "※他の設計内容からコピー・ペーストが可能です。"
        '
        '_mainSheetTitleLabel
        '
        Me._mainSheetTitleLabel.AutoSize = True
        Me._mainSheetTitleLabel.Location = New System.Drawing.Point(13, 90)
        Me._mainSheetTitleLabel.Margin = New System.Windows.Forms.Padding(13, 8, 3, 0)
        Me._mainSheetTitleLabel.Name = "_mainSheetTitleLabel"
        Me._mainSheetTitleLabel.Size = New System.Drawing.Size(83, 12)
        Me._mainSheetTitleLabel.TabIndex = 47
        Me._mainSheetTitleLabel.Text = "設計内容詳細："
        '
        '_typeLabel
        '
        Me._typeLabel.AutoSize = True
        Me._typeLabel.Location = New System.Drawing.Point(13, 13)
        Me._typeLabel.Margin = New System.Windows.Forms.Padding(8, 3, 3, 0)
        Me._typeLabel.Name = "_typeLabel"
        Me._typeLabel.Size = New System.Drawing.Size(49, 12)
        Me._typeLabel.TabIndex = 1
        Me._typeLabel.Text = "タイプ名："
        '
        '_resultSheet
        '
        Me._resultSheet.AutoSize = True
        Me._resultSheet.Data = CType(resources.GetObject("_resultSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._resultSheet.Location = New System.Drawing.Point(13, 433)
        Me._resultSheet.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me._resultSheet.Name = "_resultSheet"
        Me._resultSheet.Size = New System.Drawing.Size(340, 148)
        Me._resultSheet.TabIndex = 0
        '
        '_mainTotalSheet
        '
        Me._mainTotalSheet.AutoSize = True
        Me._mainTotalSheet.Data = CType(resources.GetObject("_mainTotalSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._mainTotalSheet.Location = New System.Drawing.Point(13, 382)
        Me._mainTotalSheet.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me._mainTotalSheet.Name = "_mainTotalSheet"
        Me._mainTotalSheet.Size = New System.Drawing.Size(493, 22)
        Me._mainTotalSheet.TabIndex = 0
        '
        '_mainSheet
        '
        Me._mainSheet.Data = CType(resources.GetObject("_mainSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._mainSheet.Location = New System.Drawing.Point(13, 115)
        Me._mainSheet.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._mainSheet.Name = "_mainSheet"
        Me._mainSheet.Size = New System.Drawing.Size(510, 268)
        Me._mainSheet.TabIndex = 0
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(610, 9)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 146)
        Me._descriptionPanel.TabIndex = 83
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(10, 102)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 3
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 117)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 4
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 77)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "計算書"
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
        Me._descriptionCheckBox2.Text = "建具表"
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
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me.Label6)
        Me._workAreaPanel.Controls.Add(Me._reductionChangeLabel)
        Me._workAreaPanel.Controls.Add(Me._reductionLabel)
        Me._workAreaPanel.Controls.Add(Me._reductionValueLabel)
        Me._workAreaPanel.Controls.Add(Me._typeInputMessageLabel)
        Me._workAreaPanel.Controls.Add(Me._allowChangePlanTypeCheckBox)
        Me._workAreaPanel.Controls.Add(Me.Label3)
        Me._workAreaPanel.Controls.Add(Me.Label2)
        Me._workAreaPanel.Controls.Add(Me._groupingResultGroupBox)
        Me._workAreaPanel.Controls.Add(Me._dummyLabel)
        Me._workAreaPanel.Controls.Add(Me._typeLabel)
        Me._workAreaPanel.Controls.Add(Me._resultMessageLabel2)
        Me._workAreaPanel.Controls.Add(Me._mainSheet)
        Me._workAreaPanel.Controls.Add(Me._typeComboBox)
        Me._workAreaPanel.Controls.Add(Me._resultSheet)
        Me._workAreaPanel.Controls.Add(Me.Label1)
        Me._workAreaPanel.Controls.Add(Me._mainSheetTitleLabel)
        Me._workAreaPanel.Controls.Add(Me._constructionLabel)
        Me._workAreaPanel.Controls.Add(Me._resultMessageLabel)
        Me._workAreaPanel.Controls.Add(Me._resultTitleLabel)
        Me._workAreaPanel.Controls.Add(Me._mainTotalSheet)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me._workAreaPanel.Size = New System.Drawing.Size(535, 618)
        Me._workAreaPanel.TabIndex = 84
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoEllipsis = True
        Me.Label6.Location = New System.Drawing.Point(174, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(359, 26)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "※開口部リストには、アルファベットの大文字･小文字のみ異なる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 開口符合は登録できません。(""ABC""と" & _
            """abc""は同一と判定します。)"
        '
        '_reductionChangeLabel
        '
        Me._reductionChangeLabel.AutoSize = True
        Me._reductionChangeLabel.Location = New System.Drawing.Point(365, 552)
        Me._reductionChangeLabel.Name = "_reductionChangeLabel"
        Me._reductionChangeLabel.Size = New System.Drawing.Size(117, 24)
        Me._reductionChangeLabel.TabIndex = 90
        Me._reductionChangeLabel.Text = "※「低減値の設定」から" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　変更できます。"
        '
        '_reductionLabel
        '
        Me._reductionLabel.AutoSize = True
        Me._reductionLabel.Location = New System.Drawing.Point(450, 534)
        Me._reductionLabel.Name = "_reductionLabel"
        Me._reductionLabel.Size = New System.Drawing.Size(21, 12)
        Me._reductionLabel.TabIndex = 89
        Me._reductionLabel.Text = "3 %"
        '
        '_reductionValueLabel
        '
        Me._reductionValueLabel.AutoSize = True
        Me._reductionValueLabel.Location = New System.Drawing.Point(365, 534)
        Me._reductionValueLabel.Name = "_reductionValueLabel"
        Me._reductionValueLabel.Size = New System.Drawing.Size(83, 12)
        Me._reductionValueLabel.TabIndex = 88
        Me._reductionValueLabel.Text = "低減値初期値："
        '
        '_typeInputMessageLabel
        '
        Me._typeInputMessageLabel.AutoSize = True
        Me._typeInputMessageLabel.Location = New System.Drawing.Point(176, 14)
        Me._typeInputMessageLabel.Margin = New System.Windows.Forms.Padding(13, 12, 3, 0)
        Me._typeInputMessageLabel.Name = "_typeInputMessageLabel"
        Me._typeInputMessageLabel.Size = New System.Drawing.Size(147, 12)
        Me._typeInputMessageLabel.TabIndex = 86
        Me._typeInputMessageLabel.Text = "設計タイプを選択してください。"
        '
        '_allowChangePlanTypeCheckBox
        '
        Me._allowChangePlanTypeCheckBox.AutoSize = True
        Me._allowChangePlanTypeCheckBox.Location = New System.Drawing.Point(176, 12)
        Me._allowChangePlanTypeCheckBox.Name = "_allowChangePlanTypeCheckBox"
        Me._allowChangePlanTypeCheckBox.Size = New System.Drawing.Size(138, 16)
        Me._allowChangePlanTypeCheckBox.TabIndex = 87
        Me._allowChangePlanTypeCheckBox.Text = "設計タイプを選択し直す"
        Me._allowChangePlanTypeCheckBox.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoEllipsis = True
        Me.Label3.Location = New System.Drawing.Point(174, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(359, 12)
        Me.Label3.TabIndex = 84
        Me.Label3.Text = "※窓数が12を超える場合はまとめて入力してください。"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoEllipsis = True
        Me.Label2.Location = New System.Drawing.Point(174, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(359, 12)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "※矩形以外の開口部を入力する際は、幅=面積、高さ=1と入力。"
        '
        '_groupingResultGroupBox
        '
        Me._groupingResultGroupBox.Controls.Add(Me._groupNumberLabel)
        Me._groupingResultGroupBox.Controls.Add(Me._groupNumberTitleLabel)
        Me._groupingResultGroupBox.Location = New System.Drawing.Point(367, 422)
        Me._groupingResultGroupBox.Name = "_groupingResultGroupBox"
        Me._groupingResultGroupBox.Size = New System.Drawing.Size(121, 55)
        Me._groupingResultGroupBox.TabIndex = 83
        Me._groupingResultGroupBox.TabStop = False
        Me._groupingResultGroupBox.Text = "グルーピング結果"
        '
        '_groupNumberLabel
        '
        Me._groupNumberLabel.BackColor = System.Drawing.Color.Red
        Me._groupNumberLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._groupNumberLabel.ForeColor = System.Drawing.Color.White
        Me._groupNumberLabel.Location = New System.Drawing.Point(57, 20)
        Me._groupNumberLabel.Name = "_groupNumberLabel"
        Me._groupNumberLabel.Size = New System.Drawing.Size(54, 22)
        Me._groupNumberLabel.TabIndex = 0
        Me._groupNumberLabel.Text = "1"
        Me._groupNumberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_groupNumberTitleLabel
        '
        Me._groupNumberTitleLabel.AutoSize = True
        Me._groupNumberTitleLabel.Location = New System.Drawing.Point(8, 25)
        Me._groupNumberTitleLabel.Margin = New System.Windows.Forms.Padding(13, 8, 3, 0)
        Me._groupNumberTitleLabel.Name = "_groupNumberTitleLabel"
        Me._groupNumberTitleLabel.Size = New System.Drawing.Size(43, 12)
        Me._groupNumberTitleLabel.TabIndex = 47
        Me._groupNumberTitleLabel.Text = "グループ"
        '
        '_dummyLabel
        '
        Me._dummyLabel.AutoSize = True
        Me._dummyLabel.BackColor = System.Drawing.Color.Red
        Me._dummyLabel.Location = New System.Drawing.Point(3, 601)
        Me._dummyLabel.Name = "_dummyLabel"
        Me._dummyLabel.Size = New System.Drawing.Size(130, 12)
        Me._dummyLabel.TabIndex = 82
        Me._dummyLabel.Text = "AutoScroll制御用dummy"
        '
        '_constructionLabel
        '
        Me._constructionLabel.Location = New System.Drawing.Point(365, 485)
        Me._constructionLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me._constructionLabel.Name = "_constructionLabel"
        Me._constructionLabel.Size = New System.Drawing.Size(123, 49)
        Me._constructionLabel.TabIndex = 81
        Me._constructionLabel.Text = "※建設評価で変更のあった設計内容です。"
        Me._constructionLabel.Visible = False
        '
        'UnitLightEnvironment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 752)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Name = "UnitLightEnvironment"
        Me.Text = "UnitLightEnvironment"
        CType(Me._resultSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._mainTotalSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._groupingResultGroupBox.ResumeLayout(False)
        Me._groupingResultGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _resultTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _mainSheetTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _typeLabel As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _resultMessageLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _resultMessageLabel2 As System.Windows.Forms.Label
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _dummyLabel As System.Windows.Forms.Label
    Friend WithEvents _groupingResultGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _groupNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _groupNumberTitleLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _constructionLabel As System.Windows.Forms.Label
    Friend WithEvents _typeComboBox As WheelEventCancelComboBox
    Friend WithEvents _allowChangePlanTypeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _typeInputMessageLabel As System.Windows.Forms.Label
    Friend WithEvents _reductionChangeLabel As System.Windows.Forms.Label
    Friend WithEvents _reductionLabel As System.Windows.Forms.Label
    Friend WithEvents _reductionValueLabel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
End Namespace
