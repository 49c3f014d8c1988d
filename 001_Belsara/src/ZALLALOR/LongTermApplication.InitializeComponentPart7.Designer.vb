Namespace ZALLALOR
Partial Public Class LongTermApplication
    Inherits ZALLALOR.LongTermWorkPageFormBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        'TableLayoutPanel10
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 5
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(621, 207)
        Me.TableLayoutPanel10.TabIndex = 207
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me._proxyAdressTextBox1)
        Me.Panel9.Controls.Add(Me._proxyAdressTextBox2)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(224, 166)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(395, 39)
        Me.Panel9.TabIndex = 104
        '
        '_proxyAdressTextBox1
        '
        Me._proxyAdressTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._proxyAdressTextBox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._proxyAdressTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._proxyAdressTextBox1.Location = New System.Drawing.Point(0, 0)
        Me._proxyAdressTextBox1.Margin = New System.Windows.Forms.Padding(0)
        Me._proxyAdressTextBox1.MaxLength = 80
        Me._proxyAdressTextBox1.Name = "_proxyAdressTextBox1"
        Me._proxyAdressTextBox1.Size = New System.Drawing.Size(395, 20)
        Me._proxyAdressTextBox1.TabIndex = 105
        Me._proxyAdressTextBox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_proxyAdressTextBox2
        '
        Me._proxyAdressTextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._proxyAdressTextBox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._proxyAdressTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._proxyAdressTextBox2.Location = New System.Drawing.Point(0, 19)
        Me._proxyAdressTextBox2.Margin = New System.Windows.Forms.Padding(0)
        Me._proxyAdressTextBox2.MaxLength = 80
        Me._proxyAdressTextBox2.Name = "_proxyAdressTextBox2"
        Me._proxyAdressTextBox2.Size = New System.Drawing.Size(395, 20)
        Me._proxyAdressTextBox2.TabIndex = 106
        Me._proxyAdressTextBox2.Tag = "所管行政庁　　　殿"
        Me._proxyAdressTextBox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_proxyNameTextBox
        '
        Me._proxyNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._proxyNameTextBox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._proxyNameTextBox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._proxyNameTextBox.Location = New System.Drawing.Point(224, 143)
        Me._proxyNameTextBox.Margin = New System.Windows.Forms.Padding(1)
        Me._proxyNameTextBox.MaxLength = 80
        Me._proxyNameTextBox.Name = "_proxyNameTextBox"
        Me._proxyNameTextBox.Size = New System.Drawing.Size(395, 20)
        Me._proxyNameTextBox.TabIndex = 103
        Me._proxyNameTextBox.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Label110
        '
        Me.Label110.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label110.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label110.Location = New System.Drawing.Point(142, 165)
        Me.Label110.Margin = New System.Windows.Forms.Padding(0)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(80, 41)
        Me.Label110.TabIndex = 11
        Me.Label110.Text = "住所"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me._proxyCompanyTextbox1)
        Me.Panel14.Controls.Add(Me._proxyCompanyTextbox2)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(224, 101)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(395, 39)
        Me.Panel14.TabIndex = 100
        '
        '_proxyCompanyTextbox1
        '
        Me._proxyCompanyTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._proxyCompanyTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._proxyCompanyTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._proxyCompanyTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._proxyCompanyTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._proxyCompanyTextbox1.MaxLength = 80
        Me._proxyCompanyTextbox1.Name = "_proxyCompanyTextbox1"
        Me._proxyCompanyTextbox1.Size = New System.Drawing.Size(395, 20)
        Me._proxyCompanyTextbox1.TabIndex = 101
        Me._proxyCompanyTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_proxyCompanyTextbox2
        '
        Me._proxyCompanyTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._proxyCompanyTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._proxyCompanyTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._proxyCompanyTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._proxyCompanyTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._proxyCompanyTextbox2.MaxLength = 80
        Me._proxyCompanyTextbox2.Name = "_proxyCompanyTextbox2"
        Me._proxyCompanyTextbox2.Size = New System.Drawing.Size(395, 20)
        Me._proxyCompanyTextbox2.TabIndex = 102
        Me._proxyCompanyTextbox2.Tag = "所管行政庁　　　殿"
        Me._proxyCompanyTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Label150
        '
        Me.Label150.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label150.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label150.Location = New System.Drawing.Point(142, 142)
        Me.Label150.Margin = New System.Windows.Forms.Padding(0)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(80, 22)
        Me.Label150.TabIndex = 9
        Me.Label150.Text = "（氏　名）"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label156
        '
        Me.Label156.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label156.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label156.Location = New System.Drawing.Point(142, 100)
        Me.Label156.Margin = New System.Windows.Forms.Padding(0)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(80, 41)
        Me.Label156.TabIndex = 7
        Me.Label156.Text = "（会社名）"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label160
        '
        Me.Label160.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label160.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label160.Location = New System.Drawing.Point(1, 100)
        Me.Label160.Margin = New System.Windows.Forms.Padding(0)
        Me.Label160.Name = "Label160"
        Me.TableLayoutPanel10.SetRowSpan(Me.Label160, 3)
        Me.Label160.Size = New System.Drawing.Size(140, 106)
        Me.Label160.TabIndex = 6
        Me.Label160.Text = "委　　任　　先" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（代　理　者）"
        Me.Label160.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_HAdress
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me._HAdress, 2)
        Me._HAdress.Dock = System.Windows.Forms.DockStyle.Fill
        Me._HAdress.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._HAdress.Location = New System.Drawing.Point(142, 41)
        Me._HAdress.Margin = New System.Windows.Forms.Padding(0)
        Me._HAdress.Name = "_HAdress"
        Me._HAdress.Size = New System.Drawing.Size(478, 58)
        Me._HAdress.TabIndex = 5
        Me._HAdress.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        Me._HAdress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label166
        '
        Me.Label166.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label166.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label166.Location = New System.Drawing.Point(1, 41)
        Me.Label166.Margin = New System.Windows.Forms.Padding(0)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(140, 58)
        Me.Label166.TabIndex = 4
        Me.Label166.Text = "地　 名 　番　 地"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_HName
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me._HName, 2)
        Me._HName.Dock = System.Windows.Forms.DockStyle.Fill
        Me._HName.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._HName.Location = New System.Drawing.Point(142, 1)
        Me._HName.Margin = New System.Windows.Forms.Padding(0)
        Me._HName.Name = "_HName"
        Me._HName.Size = New System.Drawing.Size(478, 39)
        Me._HName.TabIndex = 2
        Me._HName.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        Me._HName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label169
        '
        Me.Label169.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label169.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label169.Location = New System.Drawing.Point(1, 1)
        Me.Label169.Margin = New System.Windows.Forms.Padding(0)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(140, 39)
        Me.Label169.TabIndex = 1
        Me.Label169.Text = "建　築　物　名　称"
        Me.Label169.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label109
        '
        Me.Label109.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label109.Location = New System.Drawing.Point(197, 150)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(273, 13)
        Me.Label109.TabIndex = 39
        Me.Label109.Text = "記"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label86.Location = New System.Drawing.Point(84, 81)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(497, 39)
        Me.Label86.TabIndex = 38
        Me.Label86.Text = "私は下記の者を代理者と定め、長期優良住宅の普及の促進に関する法律第5条" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "によ" & _
            "る認定申請に関する手続き、提出図書の作成、訂正及び交付される文書の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "受領の権限を委任します。"
        '
        'Label148
        '
        Me.Label148.Font = New System.Drawing.Font("ＭＳ 明朝", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label148.Location = New System.Drawing.Point(155, 24)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(357, 29)
        Me.Label148.TabIndex = 2
        Me.Label148.Text = "委　　　任　　　状"
        Me.Label148.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LongTermApplication
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(706, 708)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LongTermApplication"
        Me.Text = "BuildingReinforce"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._longTermDateGroupBox.ResumeLayout(False)
        Me._longTermDateGroupBox.PerformLayout()
        Me._mainTabControl.ResumeLayout(False)
        Me._sheetType1FirstSideTabPage.ResumeLayout(False)
        Me._1containerFirstSidePanel.ResumeLayout(False)
        Me._1containerFirstSidePanel.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me._1applicantAddressPanel.ResumeLayout(False)
        Me._1applicantAddressPanel.PerformLayout()
        Me._sheetType1SecondSideTabPage.ResumeLayout(False)
        Me._1containerSecondSidePanel.ResumeLayout(False)
        Me._1containerSecondSidePanel.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel11.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.FlowLayoutPanel9.ResumeLayout(False)
        Me.FlowLayoutPanel8.ResumeLayout(False)
        Me.FlowLayoutPanel7.ResumeLayout(False)
        Me.FlowLayoutPanel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me._sheetType1FourthSideTabPage.ResumeLayout(False)
        Me._1containerFourthSidePanel.ResumeLayout(False)
        Me._1containerFourthSidePanel.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel13.ResumeLayout(False)
        Me.FlowLayoutPanel12.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me._sheetType4FirstSideTabPage.ResumeLayout(False)
        Me._4containerFirstSidePanel.ResumeLayout(False)
        Me._4containerFirstSidePanel.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me._4applicantAddressPanel.ResumeLayout(False)
        Me._4applicantAddressPanel.PerformLayout()
        Me._sheetType4SecondSideTabPage.ResumeLayout(False)
        Me._4containerSecondSidePanel.ResumeLayout(False)
        Me._4containerSecondSidePanel.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.FlowLayoutPanel27.ResumeLayout(False)
        Me.Panel35.ResumeLayout(False)
        Me.Panel35.PerformLayout()
        Me.FlowLayoutPanel24.ResumeLayout(False)
        Me.FlowLayoutPanel14.ResumeLayout(False)
        Me.FlowLayoutPanel15.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.FlowLayoutPanel16.ResumeLayout(False)
        Me.FlowLayoutPanel17.ResumeLayout(False)
        Me.FlowLayoutPanel18.ResumeLayout(False)
        Me.FlowLayoutPanel19.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.FlowLayoutPanel20.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.FlowLayoutPanel21.ResumeLayout(False)
        Me.FlowLayoutPanel22.ResumeLayout(False)
        Me.FlowLayoutPanel23.ResumeLayout(False)
        Me._sheetType4FourthSideTabPage.ResumeLayout(False)
        Me._4containerFourthSidePanel.ResumeLayout(False)
        Me._4containerFourthSidePanel.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.FlowLayoutPanel25.ResumeLayout(False)
        Me.FlowLayoutPanel26.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me._firstSideMultiTabPage.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me._powerOfAttorneyTabPage.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
