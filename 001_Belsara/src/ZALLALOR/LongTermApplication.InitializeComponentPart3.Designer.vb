Namespace ZALLALOR
Partial Public Class LongTermApplication
    Inherits ZALLALOR.LongTermWorkPageFormBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(375, 60)
        Me.Label67.Margin = New System.Windows.Forms.Padding(0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(25, 20)
        Me.Label67.TabIndex = 57
        Me.Label67.Text = "階"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.Label43)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label44)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label49)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label48)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label50)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label51)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label52)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label53)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label54)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label55)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label56)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label57)
        Me.FlowLayoutPanel1.Controls.Add(Me._1unitAmount)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label59)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label60)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label61)
        Me.FlowLayoutPanel1.Controls.Add(Me._1targetAmount)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label63)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(1, 106)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(580, 80)
        Me.FlowLayoutPanel1.TabIndex = 19
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.Location = New System.Drawing.Point(0, 0)
        Me.Label43.Margin = New System.Windows.Forms.Padding(0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(110, 20)
        Me.Label43.TabIndex = 9
        Me.Label43.Text = "【６．建て方】"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me._1apartmentHouseCheckBox)
        Me.Panel2.Controls.Add(Me._1waterCementRatioCheckBox1)
        Me.FlowLayoutPanel1.SetFlowBreak(Me.Panel2, True)
        Me.Panel2.Location = New System.Drawing.Point(110, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(224, 20)
        Me.Panel2.TabIndex = 15
        '
        '_1apartmentHouseCheckBox
        '
        Me._1apartmentHouseCheckBox.AutoCheck = False
        Me._1apartmentHouseCheckBox.AutoSize = True
        Me._1apartmentHouseCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._1apartmentHouseCheckBox.Checked = True
        Me._1apartmentHouseCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me._1apartmentHouseCheckBox.Location = New System.Drawing.Point(130, 3)
        Me._1apartmentHouseCheckBox.Margin = New System.Windows.Forms.Padding(0)
        Me._1apartmentHouseCheckBox.Name = "_1apartmentHouseCheckBox"
        Me._1apartmentHouseCheckBox.Size = New System.Drawing.Size(84, 16)
        Me._1apartmentHouseCheckBox.TabIndex = 4
        Me._1apartmentHouseCheckBox.TabStop = False
        Me._1apartmentHouseCheckBox.Text = "共同住宅等"
        Me._1apartmentHouseCheckBox.UseVisualStyleBackColor = False
        '
        '_1waterCementRatioCheckBox1
        '
        Me._1waterCementRatioCheckBox1.AutoCheck = False
        Me._1waterCementRatioCheckBox1.AutoSize = True
        Me._1waterCementRatioCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._1waterCementRatioCheckBox1.Location = New System.Drawing.Point(14, 3)
        Me._1waterCementRatioCheckBox1.Margin = New System.Windows.Forms.Padding(0)
        Me._1waterCementRatioCheckBox1.Name = "_1waterCementRatioCheckBox1"
        Me._1waterCementRatioCheckBox1.Size = New System.Drawing.Size(103, 16)
        Me._1waterCementRatioCheckBox1.TabIndex = 3
        Me._1waterCementRatioCheckBox1.TabStop = False
        Me._1waterCementRatioCheckBox1.Text = "一戸建ての住宅"
        Me._1waterCementRatioCheckBox1.UseVisualStyleBackColor = False
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label44.Location = New System.Drawing.Point(0, 20)
        Me.Label44.Margin = New System.Windows.Forms.Padding(0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(280, 20)
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "【一戸建ての住宅の場合：各階の床面積】"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label49.Location = New System.Drawing.Point(280, 20)
        Me.Label49.Margin = New System.Windows.Forms.Padding(0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(30, 20)
        Me.Label49.TabIndex = 18
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.Location = New System.Drawing.Point(310, 20)
        Me.Label48.Margin = New System.Windows.Forms.Padding(0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(25, 20)
        Me.Label48.TabIndex = 19
        Me.Label48.Text = "階"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label50.Location = New System.Drawing.Point(335, 20)
        Me.Label50.Margin = New System.Windows.Forms.Padding(0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(60, 20)
        Me.Label50.TabIndex = 20
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label51.Location = New System.Drawing.Point(395, 20)
        Me.Label51.Margin = New System.Windows.Forms.Padding(0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(25, 20)
        Me.Label51.TabIndex = 21
        Me.Label51.Text = "㎡"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label52.Location = New System.Drawing.Point(420, 20)
        Me.Label52.Margin = New System.Windows.Forms.Padding(0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(30, 20)
        Me.Label52.TabIndex = 22
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.Location = New System.Drawing.Point(450, 20)
        Me.Label53.Margin = New System.Windows.Forms.Padding(0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(25, 20)
        Me.Label53.TabIndex = 23
        Me.Label53.Text = "階"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.Location = New System.Drawing.Point(475, 20)
        Me.Label54.Margin = New System.Windows.Forms.Padding(0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(60, 20)
        Me.Label54.TabIndex = 24
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.FlowLayoutPanel1.SetFlowBreak(Me.Label55, True)
        Me.Label55.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.Location = New System.Drawing.Point(535, 20)
        Me.Label55.Margin = New System.Windows.Forms.Padding(0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(25, 20)
        Me.Label55.TabIndex = 25
        Me.Label55.Text = "㎡"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label56.Location = New System.Drawing.Point(0, 40)
        Me.Label56.Margin = New System.Windows.Forms.Padding(0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(220, 20)
        Me.Label56.TabIndex = 26
        Me.Label56.Text = "【共同住宅等の場合：住戸の数】"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label57.Location = New System.Drawing.Point(220, 40)
        Me.Label57.Margin = New System.Windows.Forms.Padding(0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(130, 20)
        Me.Label57.TabIndex = 27
        Me.Label57.Text = "建築物全体"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1unitAmount
        '
        Me._1unitAmount.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1unitAmount.Location = New System.Drawing.Point(350, 40)
        Me._1unitAmount.Margin = New System.Windows.Forms.Padding(0)
        Me._1unitAmount.Name = "_1unitAmount"
        Me._1unitAmount.Size = New System.Drawing.Size(60, 20)
        Me._1unitAmount.TabIndex = 28
        Me._1unitAmount.Text = "999,999"
        Me._1unitAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.FlowLayoutPanel1.SetFlowBreak(Me.Label59, True)
        Me.Label59.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label59.Location = New System.Drawing.Point(410, 40)
        Me.Label59.Margin = New System.Windows.Forms.Padding(0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(25, 20)
        Me.Label59.TabIndex = 29
        Me.Label59.Text = "戸"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label60.Location = New System.Drawing.Point(0, 60)
        Me.Label60.Margin = New System.Windows.Forms.Padding(0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(220, 20)
        Me.Label60.TabIndex = 30
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label61
        '
        Me.Label61.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label61.Location = New System.Drawing.Point(220, 60)
        Me.Label61.Margin = New System.Windows.Forms.Padding(0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(130, 20)
        Me.Label61.TabIndex = 31
        Me.Label61.Text = "認定申請対象住戸"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1targetAmount
        '
        Me._1targetAmount.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1targetAmount.Location = New System.Drawing.Point(350, 60)
        Me._1targetAmount.Margin = New System.Windows.Forms.Padding(0)
        Me._1targetAmount.Name = "_1targetAmount"
        Me._1targetAmount.Size = New System.Drawing.Size(60, 20)
        Me._1targetAmount.TabIndex = 32
        Me._1targetAmount.Text = "999,999"
        Me._1targetAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label63
        '
        Me.FlowLayoutPanel1.SetFlowBreak(Me.Label63, True)
        Me.Label63.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label63.Location = New System.Drawing.Point(410, 60)
        Me.Label63.Margin = New System.Windows.Forms.Padding(0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(25, 20)
        Me.Label63.TabIndex = 33
        Me.Label63.Text = "戸"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(28, 120)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(175, 13)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "　〔建築物に関する事項〕"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(28, 97)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(483, 13)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "１．建築をしようとする住宅の位置、構造及び設備並びに規模に関する事項"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(188, 60)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(301, 13)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "長　期　優　良　住　宅　建　築　等　計　画"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(292, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "（第二面）"
        '
        '_sheetType1FourthSideTabPage
        '
        Me._sheetType1FourthSideTabPage.AutoScroll = True
        Me._sheetType1FourthSideTabPage.Controls.Add(Me._1containerFourthSidePanel)
        Me._sheetType1FourthSideTabPage.Location = New System.Drawing.Point(4, 22)
        Me._sheetType1FourthSideTabPage.Margin = New System.Windows.Forms.Padding(0)
        Me._sheetType1FourthSideTabPage.Name = "_sheetType1FourthSideTabPage"
        Me._sheetType1FourthSideTabPage.Size = New System.Drawing.Size(684, 564)
        Me._sheetType1FourthSideTabPage.TabIndex = 2
        Me._sheetType1FourthSideTabPage.Text = "第四面"
        Me._sheetType1FourthSideTabPage.UseVisualStyleBackColor = True
        '
        '_1containerFourthSidePanel
        '
        Me._1containerFourthSidePanel.BackColor = System.Drawing.SystemColors.Control
        Me._1containerFourthSidePanel.Controls.Add(Me.Label100)
        Me._1containerFourthSidePanel.Controls.Add(Me.Label101)
        Me._1containerFourthSidePanel.Controls.Add(Me.Label102)
        Me._1containerFourthSidePanel.Controls.Add(Me.Label103)
        Me._1containerFourthSidePanel.Controls.Add(Me.Label104)
        Me._1containerFourthSidePanel.Controls.Add(Me.TableLayoutPanel4)
        Me._1containerFourthSidePanel.Controls.Add(Me.Panel8)
        Me._1containerFourthSidePanel.Controls.Add(Me.Panel7)
        Me._1containerFourthSidePanel.Controls.Add(Me.Panel6)
        Me._1containerFourthSidePanel.Controls.Add(Me.Label96)
        Me._1containerFourthSidePanel.Controls.Add(Me.Label95)
        Me._1containerFourthSidePanel.Controls.Add(Me.Label94)
        Me._1containerFourthSidePanel.Controls.Add(Me.Label93)
        Me._1containerFourthSidePanel.Controls.Add(Me.Label92)
        Me._1containerFourthSidePanel.Controls.Add(Me.Label91)
        Me._1containerFourthSidePanel.Location = New System.Drawing.Point(6, 6)
        Me._1containerFourthSidePanel.Margin = New System.Windows.Forms.Padding(0)
        Me._1containerFourthSidePanel.Name = "_1containerFourthSidePanel"
        Me._1containerFourthSidePanel.Size = New System.Drawing.Size(654, 598)
        Me._1containerFourthSidePanel.TabIndex = 143
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label100.Location = New System.Drawing.Point(14, 455)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(63, 13)
        Me.Label100.TabIndex = 41
        Me.Label100.Text = "（注意）"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label101.Location = New System.Drawing.Point(20, 554)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(623, 26)
        Me.Label101.TabIndex = 42
        Me.Label101.Text = "４．この面は、複数の住戸に関する情報を集約して記載すること等により記載すべき事" & _
            "項の全てが" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "明示された別の書面をもって代えることができます。"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label102.Location = New System.Drawing.Point(20, 515)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(623, 26)
        Me.Label102.TabIndex = 40
        Me.Label102.Text = "３．共同住宅等に係る申請である場合でも、３①及び②欄とも、一棟に係る費用を記載" & _
            "してくださ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "い。"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label103.Location = New System.Drawing.Point(20, 493)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(525, 13)
        Me.Label103.TabIndex = 38
        Me.Label103.Text = "２．３②欄には、住宅の修繕に要する費用の年間積立予定額を記載してください。"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label104.Location = New System.Drawing.Point(21, 472)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(427, 13)
        Me.Label104.TabIndex = 39
        Me.Label104.Text = "１．３①欄には、建築に要する費用の概算額を記載してください。"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel13, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel12, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(38, 390)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(588, 43)
        Me.TableLayoutPanel4.TabIndex = 37
        '
        'FlowLayoutPanel13
        '
        Me.FlowLayoutPanel13.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel13.Controls.Add(Me.Label97)
        Me.FlowLayoutPanel13.Controls.Add(Me._1completionDate)
        Me.FlowLayoutPanel13.Location = New System.Drawing.Point(1, 22)
        Me.FlowLayoutPanel13.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel13.Name = "FlowLayoutPanel13"
        Me.FlowLayoutPanel13.Size = New System.Drawing.Size(586, 20)
        Me.FlowLayoutPanel13.TabIndex = 37
        '
        'Label97
        '
        Me.Label97.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label97.Location = New System.Drawing.Point(0, 0)
        Me.Label97.Margin = New System.Windows.Forms.Padding(0)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(400, 20)
        Me.Label97.TabIndex = 9
        Me.Label97.Text = "〔建築に関する工事の完了の予定年月日〕"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1completionDate
        '
        Me._1completionDate.CustomFormat = " "
        Me._1completionDate.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1completionDate.Location = New System.Drawing.Point(401, 0)
        Me._1completionDate.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._1completionDate.Name = "_1completionDate"
        Me._1completionDate.Size = New System.Drawing.Size(137, 20)
        Me._1completionDate.TabIndex = 279
        '
        'FlowLayoutPanel12
        '
        Me.FlowLayoutPanel12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel12.Controls.Add(Me.Label98)
        Me.FlowLayoutPanel12.Controls.Add(Me._1constructionStartDate)
        Me.FlowLayoutPanel12.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel12.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel12.Name = "FlowLayoutPanel12"
        Me.FlowLayoutPanel12.Size = New System.Drawing.Size(586, 20)
        Me.FlowLayoutPanel12.TabIndex = 36
        '
        'Label98
        '
        Me.Label98.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label98.Location = New System.Drawing.Point(0, 0)
        Me.Label98.Margin = New System.Windows.Forms.Padding(0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(400, 20)
        Me.Label98.TabIndex = 9
        Me.Label98.Text = "〔建築に関する工事の着手の予定年月日〕"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1constructionStartDate
        '
        Me._1constructionStartDate.CustomFormat = " "
        Me._1constructionStartDate.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1constructionStartDate.Location = New System.Drawing.Point(401, 0)
        Me._1constructionStartDate.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._1constructionStartDate.Name = "_1constructionStartDate"
        Me._1constructionStartDate.Size = New System.Drawing.Size(137, 20)
        Me._1constructionStartDate.TabIndex = 280
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me._1fundingPlanForMaintenanceTextbox1)
        Me.Panel8.Controls.Add(Me._1fundingPlanForMaintenanceTextbox2)
        Me.Panel8.Controls.Add(Me._1fundingPlanForMaintenanceTextbox3)
        Me.Panel8.Location = New System.Drawing.Point(38, 294)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(587, 58)
        Me.Panel8.TabIndex = 6
        '
        '_1fundingPlanForMaintenanceTextbox1
        '
        Me._1fundingPlanForMaintenanceTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1fundingPlanForMaintenanceTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1fundingPlanForMaintenanceTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1fundingPlanForMaintenanceTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._1fundingPlanForMaintenanceTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._1fundingPlanForMaintenanceTextbox1.MaxLength = 80
        Me._1fundingPlanForMaintenanceTextbox1.Name = "_1fundingPlanForMaintenanceTextbox1"
        Me._1fundingPlanForMaintenanceTextbox1.Size = New System.Drawing.Size(587, 20)
        Me._1fundingPlanForMaintenanceTextbox1.TabIndex = 209
        Me._1fundingPlanForMaintenanceTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_1fundingPlanForMaintenanceTextbox2
        '
        Me._1fundingPlanForMaintenanceTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1fundingPlanForMaintenanceTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1fundingPlanForMaintenanceTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1fundingPlanForMaintenanceTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._1fundingPlanForMaintenanceTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._1fundingPlanForMaintenanceTextbox2.MaxLength = 80
        Me._1fundingPlanForMaintenanceTextbox2.Name = "_1fundingPlanForMaintenanceTextbox2"
        Me._1fundingPlanForMaintenanceTextbox2.Size = New System.Drawing.Size(587, 20)
        Me._1fundingPlanForMaintenanceTextbox2.TabIndex = 210
        Me._1fundingPlanForMaintenanceTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_1fundingPlanForMaintenanceTextbox3
        '
        Me._1fundingPlanForMaintenanceTextbox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1fundingPlanForMaintenanceTextbox3.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1fundingPlanForMaintenanceTextbox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1fundingPlanForMaintenanceTextbox3.Location = New System.Drawing.Point(0, 38)
        Me._1fundingPlanForMaintenanceTextbox3.Margin = New System.Windows.Forms.Padding(0)
        Me._1fundingPlanForMaintenanceTextbox3.MaxLength = 80
        Me._1fundingPlanForMaintenanceTextbox3.Name = "_1fundingPlanForMaintenanceTextbox3"
        Me._1fundingPlanForMaintenanceTextbox3.Size = New System.Drawing.Size(587, 20)
        Me._1fundingPlanForMaintenanceTextbox3.TabIndex = 211
        Me._1fundingPlanForMaintenanceTextbox3.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me._1architecturalFundingPlanTextbox1)
        Me.Panel7.Controls.Add(Me._1architecturalFundingPlanTextbox2)
        Me.Panel7.Controls.Add(Me._1architecturalFundingPlanTextbox3)
        Me.Panel7.Location = New System.Drawing.Point(38, 196)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(587, 58)
        Me.Panel7.TabIndex = 5
        '
        '_1architecturalFundingPlanTextbox1
        '
        Me._1architecturalFundingPlanTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1architecturalFundingPlanTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1architecturalFundingPlanTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1architecturalFundingPlanTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._1architecturalFundingPlanTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._1architecturalFundingPlanTextbox1.MaxLength = 80
        Me._1architecturalFundingPlanTextbox1.Name = "_1architecturalFundingPlanTextbox1"
        Me._1architecturalFundingPlanTextbox1.Size = New System.Drawing.Size(587, 20)
        Me._1architecturalFundingPlanTextbox1.TabIndex = 209
        Me._1architecturalFundingPlanTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_1architecturalFundingPlanTextbox2
        '
        Me._1architecturalFundingPlanTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1architecturalFundingPlanTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1architecturalFundingPlanTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1architecturalFundingPlanTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._1architecturalFundingPlanTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._1architecturalFundingPlanTextbox2.MaxLength = 80
        Me._1architecturalFundingPlanTextbox2.Name = "_1architecturalFundingPlanTextbox2"
        Me._1architecturalFundingPlanTextbox2.Size = New System.Drawing.Size(587, 20)
        Me._1architecturalFundingPlanTextbox2.TabIndex = 210
        Me._1architecturalFundingPlanTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_1architecturalFundingPlanTextbox3
        '
        Me._1architecturalFundingPlanTextbox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1architecturalFundingPlanTextbox3.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1architecturalFundingPlanTextbox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1architecturalFundingPlanTextbox3.Location = New System.Drawing.Point(0, 38)
        Me._1architecturalFundingPlanTextbox3.Margin = New System.Windows.Forms.Padding(0)
        Me._1architecturalFundingPlanTextbox3.MaxLength = 80
        Me._1architecturalFundingPlanTextbox3.Name = "_1architecturalFundingPlanTextbox3"
        Me._1architecturalFundingPlanTextbox3.Size = New System.Drawing.Size(587, 20)
        Me._1architecturalFundingPlanTextbox3.TabIndex = 211
        Me._1architecturalFundingPlanTextbox3.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me._1maintenanceAfterConstructionTextbox1)
        Me.Panel6.Controls.Add(Me._1maintenanceAfterConstructionTextbox2)
        Me.Panel6.Controls.Add(Me._1maintenanceAfterConstructionTextbox3)
        Me.Panel6.Controls.Add(Me._1maintenanceAfterConstructionTextbox4)
        Me.Panel6.Location = New System.Drawing.Point(38, 64)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(587, 77)
        Me.Panel6.TabIndex = 4
        '
        '_1maintenanceAfterConstructionTextbox1
        '
        Me._1maintenanceAfterConstructionTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1maintenanceAfterConstructionTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1maintenanceAfterConstructionTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1maintenanceAfterConstructionTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._1maintenanceAfterConstructionTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._1maintenanceAfterConstructionTextbox1.MaxLength = 80
        Me._1maintenanceAfterConstructionTextbox1.Name = "_1maintenanceAfterConstructionTextbox1"
        Me._1maintenanceAfterConstructionTextbox1.Size = New System.Drawing.Size(587, 20)
        Me._1maintenanceAfterConstructionTextbox1.TabIndex = 209
        Me._1maintenanceAfterConstructionTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_1maintenanceAfterConstructionTextbox2
        '
        Me._1maintenanceAfterConstructionTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1maintenanceAfterConstructionTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1maintenanceAfterConstructionTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1maintenanceAfterConstructionTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._1maintenanceAfterConstructionTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._1maintenanceAfterConstructionTextbox2.MaxLength = 80
        Me._1maintenanceAfterConstructionTextbox2.Name = "_1maintenanceAfterConstructionTextbox2"
        Me._1maintenanceAfterConstructionTextbox2.Size = New System.Drawing.Size(587, 20)
        Me._1maintenanceAfterConstructionTextbox2.TabIndex = 210
        Me._1maintenanceAfterConstructionTextbox2.Tag = "所管行政庁　　　殿"
        Me._1maintenanceAfterConstructionTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_1maintenanceAfterConstructionTextbox3
        '
        Me._1maintenanceAfterConstructionTextbox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1maintenanceAfterConstructionTextbox3.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1maintenanceAfterConstructionTextbox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1maintenanceAfterConstructionTextbox3.Location = New System.Drawing.Point(0, 38)
        Me._1maintenanceAfterConstructionTextbox3.Margin = New System.Windows.Forms.Padding(0)
        Me._1maintenanceAfterConstructionTextbox3.MaxLength = 80
        Me._1maintenanceAfterConstructionTextbox3.Name = "_1maintenanceAfterConstructionTextbox3"
        Me._1maintenanceAfterConstructionTextbox3.Size = New System.Drawing.Size(587, 20)
        Me._1maintenanceAfterConstructionTextbox3.TabIndex = 211
        Me._1maintenanceAfterConstructionTextbox3.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_1maintenanceAfterConstructionTextbox4
        '
        Me._1maintenanceAfterConstructionTextbox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._1maintenanceAfterConstructionTextbox4.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1maintenanceAfterConstructionTextbox4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._1maintenanceAfterConstructionTextbox4.Location = New System.Drawing.Point(0, 57)
        Me._1maintenanceAfterConstructionTextbox4.Margin = New System.Windows.Forms.Padding(0)
        Me._1maintenanceAfterConstructionTextbox4.MaxLength = 80
        Me._1maintenanceAfterConstructionTextbox4.Name = "_1maintenanceAfterConstructionTextbox4"
        Me._1maintenanceAfterConstructionTextbox4.Size = New System.Drawing.Size(587, 20)
        Me._1maintenanceAfterConstructionTextbox4.TabIndex = 212
        Me._1maintenanceAfterConstructionTextbox4.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label96.Location = New System.Drawing.Point(14, 374)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(175, 13)
        Me.Label96.TabIndex = 2
        Me.Label96.Text = "４．住宅の建築の実施時期"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label95.Location = New System.Drawing.Point(14, 278)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(189, 13)
        Me.Label95.TabIndex = 2
        Me.Label95.Text = "②　維持保全に係る資金計画"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label94.Location = New System.Drawing.Point(14, 180)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(161, 13)
        Me.Label94.TabIndex = 2
        Me.Label94.Text = "①　建築に係る資金計画"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label93.Location = New System.Drawing.Point(14, 162)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(287, 13)
        Me.Label93.TabIndex = 2
        Me.Label93.Text = "３．住宅の建築及び維持保全に係る資金計画"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label92.Location = New System.Drawing.Point(14, 48)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(287, 13)
        Me.Label92.TabIndex = 2
        Me.Label92.Text = "２．建築後の住宅の維持保全の方法及び期間"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label91.Location = New System.Drawing.Point(14, 15)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(427, 13)
        Me.Label91.TabIndex = 2
        Me.Label91.Text = "（第四面：法第５条第１項又は第２項の規定に基づく申請の場合）"
        '
        '_sheetType4FirstSideTabPage
        '
        Me._sheetType4FirstSideTabPage.AutoScroll = True
        Me._sheetType4FirstSideTabPage.Controls.Add(Me._4containerFirstSidePanel)
        Me._sheetType4FirstSideTabPage.Location = New System.Drawing.Point(4, 22)
        Me._sheetType4FirstSideTabPage.Margin = New System.Windows.Forms.Padding(0)
        Me._sheetType4FirstSideTabPage.Name = "_sheetType4FirstSideTabPage"
        Me._sheetType4FirstSideTabPage.Size = New System.Drawing.Size(684, 564)
        Me._sheetType4FirstSideTabPage.TabIndex = 3
        Me._sheetType4FirstSideTabPage.Text = "第一面"
        Me._sheetType4FirstSideTabPage.UseVisualStyleBackColor = True
        '
        '_4containerFirstSidePanel
        '
        Me._4containerFirstSidePanel.BackColor = System.Drawing.SystemColors.Control
        Me._4containerFirstSidePanel.Controls.Add(Me._4scheduledApplicationDate)
        Me._4containerFirstSidePanel.Controls.Add(Me.TableLayoutPanel5)
        Me._4containerFirstSidePanel.Controls.Add(Me.TableLayoutPanel6)
        Me._4containerFirstSidePanel.Controls.Add(Me._4destinationTextbox)
        Me._4containerFirstSidePanel.Controls.Add(Me.Label108)
        Me._4containerFirstSidePanel.Controls.Add(Me._4typeLabel)
        Me._4containerFirstSidePanel.Controls.Add(Me.Label111)
        Me._4containerFirstSidePanel.Controls.Add(Me.Label112)
        Me._4containerFirstSidePanel.Controls.Add(Me.Label113)
        Me._4containerFirstSidePanel.Controls.Add(Me.Label115)
        Me._4containerFirstSidePanel.Controls.Add(Me.Label116)
        Me._4containerFirstSidePanel.Controls.Add(Me.Label117)
        Me._4containerFirstSidePanel.Controls.Add(Me.Label118)
        Me._4containerFirstSidePanel.Controls.Add(Me.Label119)
        Me._4containerFirstSidePanel.Location = New System.Drawing.Point(6, 6)
        Me._4containerFirstSidePanel.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me._4containerFirstSidePanel.Name = "_4containerFirstSidePanel"
        Me._4containerFirstSidePanel.Size = New System.Drawing.Size(654, 635)
        Me._4containerFirstSidePanel.TabIndex = 84
        '
        '_4scheduledApplicationDate
        '
        Me._4scheduledApplicationDate.CustomFormat = " "
        Me._4scheduledApplicationDate.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4scheduledApplicationDate.Location = New System.Drawing.Point(500, 93)
        Me._4scheduledApplicationDate.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._4scheduledApplicationDate.Name = "_4scheduledApplicationDate"
        Me._4scheduledApplicationDate.Size = New System.Drawing.Size(137, 20)
        Me._4scheduledApplicationDate.TabIndex = 281
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 301.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label5, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label58, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label66, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label73, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label74, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label76, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label77, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label80, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label82, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(43, 342)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(557, 138)
        Me.TableLayoutPanel5.TabIndex = 206
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(303, 24)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.TableLayoutPanel5.SetRowSpan(Me.Label4, 3)
        Me.Label4.Size = New System.Drawing.Size(253, 69)
        Me.Label4.TabIndex = 10
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(152, 70)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 67)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "係員氏名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label58.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label58.Location = New System.Drawing.Point(1, 70)
        Me.Label58.Margin = New System.Windows.Forms.Padding(0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(150, 67)
        Me.Label58.TabIndex = 8
        Me.Label58.Text = "係員氏名"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label66.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label66.Location = New System.Drawing.Point(152, 47)
        Me.Label66.Margin = New System.Windows.Forms.Padding(0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(150, 22)
        Me.Label66.TabIndex = 7
        Me.Label66.Text = "第　　　　　　　　号"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label73
        '
        Me.Label73.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label73.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label73.Location = New System.Drawing.Point(1, 47)
        Me.Label73.Margin = New System.Windows.Forms.Padding(0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(150, 22)
        Me.Label73.TabIndex = 6
        Me.Label73.Text = "第　　　　　　　　号"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label74
        '
        Me.Label74.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub
End Class
End Namespace
