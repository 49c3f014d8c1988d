Namespace ZALLALOR
Partial Class ApplicationSummary
    Inherits ZALLALOR.WorkPageFormBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        '_buildingNameLabel
        '
        Me._buildingNameLabel.Name = "_buildingNameLabel"
        Me._buildingNameLabel.Size = New System.Drawing.Size(399, 54)
        Me._buildingNameLabel.TabIndex = 5
        Me._buildingNameLabel.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0" & _
            "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        Me._buildingNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label166
        '
        Me.Label166.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label166.Location = New System.Drawing.Point(1, 121)
        Me.Label166.Margin = New System.Windows.Forms.Padding(0)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(135, 38)
        Me.Label166.TabIndex = 4
        Me.Label166.Text = "地　 名 　番　 地"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label40.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.Location = New System.Drawing.Point(1, 66)
        Me.Label40.Margin = New System.Windows.Forms.Padding(0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(135, 54)
        Me.Label40.TabIndex = 107
        Me.Label40.Text = "建　築　物　名　称"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.Panel3, 2)
        Me.Panel3.Controls.Add(Me._changeBuildHouseCheckBox)
        Me.Panel3.Controls.Add(Me._buildHouseCheckBox)
        Me.Panel3.Controls.Add(Me._designHouseCheckBox)
        Me.Panel3.Controls.Add(Me._changeDesignHouseCheckBox)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(137, 1)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(399, 64)
        Me.Panel3.TabIndex = 288
        '
        '_changeBuildHouseCheckBox
        '
        Me._changeBuildHouseCheckBox.AutoSize = True
        Me._changeBuildHouseCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._changeBuildHouseCheckBox.Location = New System.Drawing.Point(216, 38)
        Me._changeBuildHouseCheckBox.Margin = New System.Windows.Forms.Padding(0)
        Me._changeBuildHouseCheckBox.Name = "_changeBuildHouseCheckBox"
        Me._changeBuildHouseCheckBox.Size = New System.Drawing.Size(144, 16)
        Me._changeBuildHouseCheckBox.TabIndex = 8
        Me._changeBuildHouseCheckBox.TabStop = False
        Me._changeBuildHouseCheckBox.Text = "変更建築住宅性能評価"
        Me._changeBuildHouseCheckBox.UseVisualStyleBackColor = False
        '
        '_buildHouseCheckBox
        '
        Me._buildHouseCheckBox.AutoSize = True
        Me._buildHouseCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._buildHouseCheckBox.Location = New System.Drawing.Point(36, 38)
        Me._buildHouseCheckBox.Margin = New System.Windows.Forms.Padding(0)
        Me._buildHouseCheckBox.Name = "_buildHouseCheckBox"
        Me._buildHouseCheckBox.Size = New System.Drawing.Size(120, 16)
        Me._buildHouseCheckBox.TabIndex = 7
        Me._buildHouseCheckBox.TabStop = False
        Me._buildHouseCheckBox.Text = "建築住宅性能評価"
        Me._buildHouseCheckBox.UseVisualStyleBackColor = False
        '
        '_designHouseCheckBox
        '
        Me._designHouseCheckBox.AutoSize = True
        Me._designHouseCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._designHouseCheckBox.Location = New System.Drawing.Point(36, 9)
        Me._designHouseCheckBox.Margin = New System.Windows.Forms.Padding(0)
        Me._designHouseCheckBox.Name = "_designHouseCheckBox"
        Me._designHouseCheckBox.Size = New System.Drawing.Size(120, 16)
        Me._designHouseCheckBox.TabIndex = 5
        Me._designHouseCheckBox.TabStop = False
        Me._designHouseCheckBox.Text = "設計住宅性能評価"
        Me._designHouseCheckBox.UseVisualStyleBackColor = False
        '
        '_changeDesignHouseCheckBox
        '
        Me._changeDesignHouseCheckBox.AutoSize = True
        Me._changeDesignHouseCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._changeDesignHouseCheckBox.Location = New System.Drawing.Point(216, 9)
        Me._changeDesignHouseCheckBox.Margin = New System.Windows.Forms.Padding(0)
        Me._changeDesignHouseCheckBox.Name = "_changeDesignHouseCheckBox"
        Me._changeDesignHouseCheckBox.Size = New System.Drawing.Size(144, 16)
        Me._changeDesignHouseCheckBox.TabIndex = 6
        Me._changeDesignHouseCheckBox.TabStop = False
        Me._changeDesignHouseCheckBox.Text = "変更設計住宅性能評価"
        Me._changeDesignHouseCheckBox.UseVisualStyleBackColor = False
        '
        'Label109
        '
        Me.Label109.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label109.Location = New System.Drawing.Point(184, 254)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(273, 13)
        Me.Label109.TabIndex = 259
        Me.Label109.Text = "記"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label86.Location = New System.Drawing.Point(69, 162)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(504, 52)
        Me.Label86.TabIndex = 258
        Me.Label86.Text = "　私は下記の者を代理人と定め、日本ERI株式会社に対する申請に関する手続き" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "及び交付さ" & _
            "れる文書の受領の権限を委任します。"
        '
        'Label148
        '
        Me.Label148.Font = New System.Drawing.Font("ＭＳ 明朝", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label148.Location = New System.Drawing.Point(139, 40)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(357, 29)
        Me.Label148.TabIndex = 257
        Me.Label148.Text = "委　　　任　　　状"
        Me.Label148.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_applicationDate
        '
        Me._applicationDate.Location = New System.Drawing.Point(139, -8)
        Me._applicationDate.Name = "_applicationDate"
        Me._applicationDate.Size = New System.Drawing.Size(152, 19)
        Me._applicationDate.TabIndex = 86
        '
        '_applicationDateLabel
        '
        Me._applicationDateLabel.AutoSize = True
        Me._applicationDateLabel.Location = New System.Drawing.Point(14, -3)
        Me._applicationDateLabel.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me._applicationDateLabel.Name = "_applicationDateLabel"
        Me._applicationDateLabel.Size = New System.Drawing.Size(119, 12)
        Me._applicationDateLabel.TabIndex = 85
        Me._applicationDateLabel.Text = "建設評価申請年月日："
        '
        '_makeAttorneysPrecautionButton
        '
        Me._makeAttorneysPrecautionButton.BackColor = System.Drawing.Color.PaleTurquoise
        Me._makeAttorneysPrecautionButton.ForeColor = System.Drawing.Color.Red
        Me._makeAttorneysPrecautionButton.Location = New System.Drawing.Point(929, 8)
        Me._makeAttorneysPrecautionButton.Name = "_makeAttorneysPrecautionButton"
        Me._makeAttorneysPrecautionButton.Size = New System.Drawing.Size(108, 26)
        Me._makeAttorneysPrecautionButton.TabIndex = 88
        Me._makeAttorneysPrecautionButton.Text = "作成上の注意事項"
        Me._makeAttorneysPrecautionButton.UseVisualStyleBackColor = False
        '
        'ApplicationSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1054, 749)
        Me.Controls.Add(Me._makeAttorneysPrecautionButton)
        Me.Controls.Add(Me._applicationDate)
        Me.Controls.Add(Me._applicationDateLabel)
        Me.Controls.Add(Me._tabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ApplicationSummary"
        Me.Text = "ApplicationSummary"
        Me._tabControl.ResumeLayout(False)
        Me._pageDefault.ResumeLayout(False)
        Me._scrollPanel.ResumeLayout(False)
        Me._scrollPanel.PerformLayout()
        Me._longTermDateGroupBox.ResumeLayout(False)
        Me._longTermDateGroupBox.PerformLayout()
        Me._longTermPanel.ResumeLayout(False)
        Me._longTermPanel.PerformLayout()
        Me._evaluationCheckPanel.ResumeLayout(False)
        Me._evaluationNotePanel.ResumeLayout(False)
        Me._evaluationNotePanel.PerformLayout()
        CType(Me._evaluatItemSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._specifiedSubstanceGroupBox.ResumeLayout(False)
        Me._specifiedSubstanceGroupBox.PerformLayout()
        Me._constructionPanePanel.ResumeLayout(False)
        Me._constructionPanePanel.PerformLayout()
        Me._liquefyInfoProvideGroupBox.ResumeLayout(False)
        Me._liquefyInfoProvideGroupBox.PerformLayout()
        Me._liquefyInfoProvideGroupBox2.ResumeLayout(False)
        Me._liquefyInfoProvideGroupBox2.PerformLayout()
        CType(Me._manager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._contractor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._designer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._client, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._agent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._applicant, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pageApplicant.ResumeLayout(False)
        Me._scrollPanelApplicants.ResumeLayout(False)
        Me._scrollPanelApplicants.PerformLayout()
        CType(Me._applicantsPart5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._applicantsPart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._applicantsPart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._applicantsPart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._applicantsPart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pageClient.ResumeLayout(False)
        Me._scrollPanelClients.ResumeLayout(False)
        Me._scrollPanelClients.PerformLayout()
        CType(Me._clientsPart5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._clientsPart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._clientsPart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._clientsPart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._clientsPart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pageDesigner.ResumeLayout(False)
        Me._scrollPanelDesigners.ResumeLayout(False)
        Me._scrollPanelDesigners.PerformLayout()
        CType(Me._designersPart5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._designersPart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._designersPart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._designersPart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._designersPart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pageManager.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me._scrollPanelManagers.ResumeLayout(False)
        Me._scrollPanelManagers.PerformLayout()
        CType(Me._managersPart5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._managersPart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._managersPart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._managersPart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._managersPart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pageContractor.ResumeLayout(False)
        Me._scrollPanelConstractors.ResumeLayout(False)
        Me._scrollPanelConstractors.PerformLayout()
        CType(Me._contractorPart5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._contractorPart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._contractorPart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._contractorPart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._contractorPart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pagePowerOfAttorney.ResumeLayout(False)
        Me._scrollPanelAttorneys.ResumeLayout(False)
        Me._scrollPanelAttorneys.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
