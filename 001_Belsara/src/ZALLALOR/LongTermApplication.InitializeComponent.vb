Namespace ZALLALOR
Partial Public Class LongTermApplication
    Inherits LongTermWorkPageFormBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'Label138
        '
        Me.Label138.Margin = New System.Windows.Forms.Padding(0)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(578, 20)
        Me.Label138.TabIndex = 16
        Me.Label138.Text = "住宅の品質確保の促進等に関する法律（平成11年法律第81号）第６条の２第３項又は第４"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label139
        '
        Me.FlowLayoutPanel19.SetFlowBreak(Me.Label139, True)
        Me.Label139.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label139.Location = New System.Drawing.Point(0, 40)
        Me.Label139.Margin = New System.Windows.Forms.Padding(0)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(578, 20)
        Me.Label139.TabIndex = 18
        Me.Label139.Text = "項の規定により、その住宅の構造及び設備が長期使用構造等である旨が記載された確認書"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label140
        '
        Me.FlowLayoutPanel19.SetFlowBreak(Me.Label140, True)
        Me.Label140.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label140.Location = New System.Drawing.Point(0, 60)
        Me.Label140.Margin = New System.Windows.Forms.Padding(0)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(578, 20)
        Me.Label140.TabIndex = 19
        Me.Label140.Text = "（住宅の品質確保の促進等に関する法律施行規則（平成12年建設省令第20号）第７条の４"
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label141
        '
        Me.FlowLayoutPanel19.SetFlowBreak(Me.Label141, True)
        Me.Label141.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label141.Location = New System.Drawing.Point(0, 80)
        Me.Label141.Margin = New System.Windows.Forms.Padding(0)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(578, 20)
        Me.Label141.TabIndex = 20
        Me.Label141.Text = "第１項第１号に規定する別記第11号の４様式）若しくは住宅性能評価書又はこれらの写し"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label142
        '
        Me.Label142.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label142.Location = New System.Drawing.Point(0, 100)
        Me.Label142.Margin = New System.Windows.Forms.Padding(0)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(315, 20)
        Me.Label142.TabIndex = 21
        Me.Label142.Text = "の添付の有無"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me._4applyLawChecbox)
        Me.Panel12.Controls.Add(Me._4notApplyLawChecbox)
        Me.FlowLayoutPanel19.SetFlowBreak(Me.Panel12, True)
        Me.Panel12.Location = New System.Drawing.Point(315, 100)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(120, 20)
        Me.Panel12.TabIndex = 22
        '
        '_4applyLawChecbox
        '
        Me._4applyLawChecbox.AutoSize = True
        Me._4applyLawChecbox.BackColor = System.Drawing.SystemColors.Control
        Me._4applyLawChecbox.Location = New System.Drawing.Point(72, 3)
        Me._4applyLawChecbox.Margin = New System.Windows.Forms.Padding(0)
        Me._4applyLawChecbox.Name = "_4applyLawChecbox"
        Me._4applyLawChecbox.Size = New System.Drawing.Size(36, 16)
        Me._4applyLawChecbox.TabIndex = 4
        Me._4applyLawChecbox.Text = "有"
        Me._4applyLawChecbox.UseVisualStyleBackColor = False
        '
        '_4notApplyLawChecbox
        '
        Me._4notApplyLawChecbox.AutoSize = True
        Me._4notApplyLawChecbox.BackColor = System.Drawing.SystemColors.Control
        Me._4notApplyLawChecbox.Location = New System.Drawing.Point(14, 3)
        Me._4notApplyLawChecbox.Margin = New System.Windows.Forms.Padding(0)
        Me._4notApplyLawChecbox.Name = "_4notApplyLawChecbox"
        Me._4notApplyLawChecbox.Size = New System.Drawing.Size(36, 16)
        Me._4notApplyLawChecbox.TabIndex = 3
        Me._4notApplyLawChecbox.Text = "無"
        Me._4notApplyLawChecbox.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel20
        '
        Me.FlowLayoutPanel20.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel20.Controls.Add(Me.Label143)
        Me.FlowLayoutPanel20.Controls.Add(Me.Label144)
        Me.FlowLayoutPanel20.Controls.Add(Me.Panel13)
        Me.FlowLayoutPanel20.Location = New System.Drawing.Point(1, 291)
        Me.FlowLayoutPanel20.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel20.Name = "FlowLayoutPanel20"
        Me.FlowLayoutPanel20.Size = New System.Drawing.Size(580, 40)
        Me.FlowLayoutPanel20.TabIndex = 25
        '
        'Label143
        '
        Me.FlowLayoutPanel20.SetFlowBreak(Me.Label143, True)
        Me.Label143.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label143.Location = New System.Drawing.Point(0, 0)
        Me.Label143.Margin = New System.Windows.Forms.Padding(0)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(145, 20)
        Me.Label143.TabIndex = 9
        Me.Label143.Text = "【10．確認の特例】"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label144
        '
        Me.Label144.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label144.Location = New System.Drawing.Point(0, 20)
        Me.Label144.Margin = New System.Windows.Forms.Padding(0)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(315, 20)
        Me.Label144.TabIndex = 16
        Me.Label144.Text = "　　法第６条第２項の規定による申出の有無"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me._4specialConfiCheckbox)
        Me.Panel13.Controls.Add(Me._4noSpecialConfiCheckbox)
        Me.FlowLayoutPanel20.SetFlowBreak(Me.Panel13, True)
        Me.Panel13.Location = New System.Drawing.Point(315, 20)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(120, 20)
        Me.Panel13.TabIndex = 17
        '
        '_4specialConfiCheckbox
        '
        Me._4specialConfiCheckbox.AutoSize = True
        Me._4specialConfiCheckbox.BackColor = System.Drawing.SystemColors.Control
        Me._4specialConfiCheckbox.Location = New System.Drawing.Point(72, 3)
        Me._4specialConfiCheckbox.Margin = New System.Windows.Forms.Padding(0)
        Me._4specialConfiCheckbox.Name = "_4specialConfiCheckbox"
        Me._4specialConfiCheckbox.Size = New System.Drawing.Size(36, 16)
        Me._4specialConfiCheckbox.TabIndex = 4
        Me._4specialConfiCheckbox.Text = "有"
        Me._4specialConfiCheckbox.UseVisualStyleBackColor = False
        '
        '_4noSpecialConfiCheckbox
        '
        Me._4noSpecialConfiCheckbox.AutoSize = True
        Me._4noSpecialConfiCheckbox.BackColor = System.Drawing.SystemColors.Control
        Me._4noSpecialConfiCheckbox.Location = New System.Drawing.Point(14, 3)
        Me._4noSpecialConfiCheckbox.Margin = New System.Windows.Forms.Padding(0)
        Me._4noSpecialConfiCheckbox.Name = "_4noSpecialConfiCheckbox"
        Me._4noSpecialConfiCheckbox.Size = New System.Drawing.Size(36, 16)
        Me._4noSpecialConfiCheckbox.TabIndex = 3
        Me._4noSpecialConfiCheckbox.Text = "無"
        Me._4noSpecialConfiCheckbox.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel21
        '
        Me.FlowLayoutPanel21.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel21.Controls.Add(Me.Label145)
        Me.FlowLayoutPanel21.Controls.Add(Me._4longTermOverviewCommentLabel)
        Me.FlowLayoutPanel21.Location = New System.Drawing.Point(1, 270)
        Me.FlowLayoutPanel21.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel21.Name = "FlowLayoutPanel21"
        Me.FlowLayoutPanel21.Size = New System.Drawing.Size(580, 20)
        Me.FlowLayoutPanel21.TabIndex = 24
        '
        'Label145
        '
        Me.Label145.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label145.Location = New System.Drawing.Point(0, 0)
        Me.Label145.Margin = New System.Windows.Forms.Padding(0)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(335, 20)
        Me.Label145.TabIndex = 9
        Me.Label145.Text = "【９．長期使用構造等に係る構造及び設備の概要】"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_4longTermOverviewCommentLabel
        '
        Me._4longTermOverviewCommentLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4longTermOverviewCommentLabel.Location = New System.Drawing.Point(335, 0)
        Me._4longTermOverviewCommentLabel.Margin = New System.Windows.Forms.Padding(0)
        Me._4longTermOverviewCommentLabel.Name = "_4longTermOverviewCommentLabel"
        Me._4longTermOverviewCommentLabel.Size = New System.Drawing.Size(190, 20)
        Me._4longTermOverviewCommentLabel.TabIndex = 16
        Me._4longTermOverviewCommentLabel.Text = "別添設計内容説明書による"
        Me._4longTermOverviewCommentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel22
        '
        Me.FlowLayoutPanel22.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel22.Controls.Add(Me.Label147)
        Me.FlowLayoutPanel22.Controls.Add(Me._4structure)
        Me.FlowLayoutPanel22.Controls.Add(Me.Label149)
        Me.FlowLayoutPanel22.Controls.Add(Me._4aPartOf)
        Me.FlowLayoutPanel22.Location = New System.Drawing.Point(1, 249)
        Me.FlowLayoutPanel22.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel22.Name = "FlowLayoutPanel22"
        Me.FlowLayoutPanel22.Size = New System.Drawing.Size(580, 20)
        Me.FlowLayoutPanel22.TabIndex = 23
        '
        'Label147
        '
        Me.Label147.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label147.Location = New System.Drawing.Point(0, 0)
        Me.Label147.Margin = New System.Windows.Forms.Padding(0)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(100, 20)
        Me.Label147.TabIndex = 9
        Me.Label147.Text = "【８．構造】"
        Me.Label147.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_4structure
        '
        Me._4structure.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4structure.Location = New System.Drawing.Point(100, 0)
        Me._4structure.Margin = New System.Windows.Forms.Padding(0)
        Me._4structure.Name = "_4structure"
        Me._4structure.Size = New System.Drawing.Size(150, 20)
        Me._4structure.TabIndex = 33
        Me._4structure.Text = "XXXXXXXXX0XXXXXXXXX0"
        Me._4structure.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label149
        '
        Me.Label149.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label149.Location = New System.Drawing.Point(250, 0)
        Me.Label149.Margin = New System.Windows.Forms.Padding(0)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(40, 20)
        Me.Label149.TabIndex = 36
        Me.Label149.Text = "一部"
        Me.Label149.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_4aPartOf
        '
        Me._4aPartOf.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4aPartOf.Location = New System.Drawing.Point(290, 0)
        Me._4aPartOf.Margin = New System.Windows.Forms.Padding(0)
        Me._4aPartOf.Name = "_4aPartOf"
        Me._4aPartOf.Size = New System.Drawing.Size(150, 20)
        Me._4aPartOf.TabIndex = 37
        Me._4aPartOf.Text = "XXXXXXXXX0XXXXXXXXX0"
        Me._4aPartOf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel23
        '
        Me.FlowLayoutPanel23.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel23.Controls.Add(Me.Label151)
        Me.FlowLayoutPanel23.Controls.Add(Me.Label152)
        Me.FlowLayoutPanel23.Controls.Add(Me._4tatalHeight)
        Me.FlowLayoutPanel23.Controls.Add(Me.Label154)
        Me.FlowLayoutPanel23.Controls.Add(Me.Label155)
        Me.FlowLayoutPanel23.Controls.Add(Me._4caughtHeight)
        Me.FlowLayoutPanel23.Controls.Add(Me.Label157)
        Me.FlowLayoutPanel23.Controls.Add(Me.Label158)
        Me.FlowLayoutPanel23.Controls.Add(Me.Label159)
        Me.FlowLayoutPanel23.Controls.Add(Me._4upperFloor)
        Me.FlowLayoutPanel23.Controls.Add(Me.Label161)
        Me.FlowLayoutPanel23.Controls.Add(Me.Label162)
        Me.FlowLayoutPanel23.Controls.Add(Me._4lowerFloor)
        Me.FlowLayoutPanel23.Controls.Add(Me.Label164)
        Me.FlowLayoutPanel23.Location = New System.Drawing.Point(1, 168)
        Me.FlowLayoutPanel23.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel23.Name = "FlowLayoutPanel23"
        Me.FlowLayoutPanel23.Size = New System.Drawing.Size(580, 80)
        Me.FlowLayoutPanel23.TabIndex = 21
        '
        'Label151
        '
        Me.FlowLayoutPanel23.SetFlowBreak(Me.Label151, True)
        Me.Label151.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label151.Location = New System.Drawing.Point(0, 0)
        Me.Label151.Margin = New System.Windows.Forms.Padding(0)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(170, 20)
        Me.Label151.TabIndex = 9
        Me.Label151.Text = "【７．建築物の高さ等】"
        Me.Label151.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label152
        '
        Me.Label152.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label152.Location = New System.Drawing.Point(0, 20)
        Me.Label152.Margin = New System.Windows.Forms.Padding(0)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(170, 20)
        Me.Label152.TabIndex = 16
        Me.Label152.Text = "　　【最高の高さ】"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_4tatalHeight
        '
        Me._4tatalHeight.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4tatalHeight.Location = New System.Drawing.Point(170, 20)
        Me._4tatalHeight.Margin = New System.Windows.Forms.Padding(0)
        Me._4tatalHeight.Name = "_4tatalHeight"
        Me._4tatalHeight.Size = New System.Drawing.Size(80, 20)
        Me._4tatalHeight.TabIndex = 39
        Me._4tatalHeight.Text = "999.999"
        Me._4tatalHeight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label154
        '
        Me.FlowLayoutPanel23.SetFlowBreak(Me.Label154, True)
        Me.Label154.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label154.Location = New System.Drawing.Point(250, 20)
        Me.Label154.Margin = New System.Windows.Forms.Padding(0)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(40, 20)
        Me.Label154.TabIndex = 40
        Me.Label154.Text = "ｍ"
        Me.Label154.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label155
        '
        Me.Label155.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label155.Location = New System.Drawing.Point(0, 40)
        Me.Label155.Margin = New System.Windows.Forms.Padding(0)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(170, 20)
        Me.Label155.TabIndex = 41
        Me.Label155.Text = "　　【最高の軒の高さ】"
        Me.Label155.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_4caughtHeight
        '
        Me._4caughtHeight.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4caughtHeight.Location = New System.Drawing.Point(170, 40)
        Me._4caughtHeight.Margin = New System.Windows.Forms.Padding(0)
        Me._4caughtHeight.Name = "_4caughtHeight"
        Me._4caughtHeight.Size = New System.Drawing.Size(80, 20)
        Me._4caughtHeight.TabIndex = 49
        Me._4caughtHeight.Text = "999.999"
        Me._4caughtHeight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label157
        '
        Me.FlowLayoutPanel23.SetFlowBreak(Me.Label157, True)
        Me.Label157.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label157.Location = New System.Drawing.Point(250, 40)
        Me.Label157.Margin = New System.Windows.Forms.Padding(0)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(40, 20)
        Me.Label157.TabIndex = 50
        Me.Label157.Text = "ｍ"
        Me.Label157.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label158
        '
        Me.Label158.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label158.Location = New System.Drawing.Point(0, 60)
        Me.Label158.Margin = New System.Windows.Forms.Padding(0)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(100, 20)
        Me.Label158.TabIndex = 51
        Me.Label158.Text = "　　【階数】"
        Me.Label158.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label159
        '
        Me.Label159.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label159.Location = New System.Drawing.Point(100, 60)
        Me.Label159.Margin = New System.Windows.Forms.Padding(0)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(65, 20)
        Me.Label159.TabIndex = 52
        Me.Label159.Text = "（地上）"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_4upperFloor
        '
        Me._4upperFloor.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4upperFloor.Location = New System.Drawing.Point(165, 60)
        Me._4upperFloor.Margin = New System.Windows.Forms.Padding(0)
        Me._4upperFloor.Name = "_4upperFloor"
        Me._4upperFloor.Size = New System.Drawing.Size(60, 20)
        Me._4upperFloor.TabIndex = 53
        Me._4upperFloor.Text = "999,999"
        Me._4upperFloor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label161
        '
        Me.Label161.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label161.Location = New System.Drawing.Point(225, 60)
        Me.Label161.Margin = New System.Windows.Forms.Padding(0)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(25, 20)
        Me.Label161.TabIndex = 54
        Me.Label161.Text = "階"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label162
        '
        Me.Label162.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label162.Location = New System.Drawing.Point(250, 60)
        Me.Label162.Margin = New System.Windows.Forms.Padding(0)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(65, 20)
        Me.Label162.TabIndex = 55
        Me.Label162.Text = "（地下）"
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_4lowerFloor
        '
        Me._4lowerFloor.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4lowerFloor.Location = New System.Drawing.Point(315, 60)
        Me._4lowerFloor.Margin = New System.Windows.Forms.Padding(0)
        Me._4lowerFloor.Name = "_4lowerFloor"
        Me._4lowerFloor.Size = New System.Drawing.Size(60, 20)
        Me._4lowerFloor.TabIndex = 56
        Me._4lowerFloor.Text = "999,999"
        Me._4lowerFloor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label164
        '
        Me.FlowLayoutPanel23.SetFlowBreak(Me.Label164, True)
        Me.Label164.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label164.Location = New System.Drawing.Point(375, 60)
        Me.Label164.Margin = New System.Windows.Forms.Padding(0)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(25, 20)
        Me.Label164.TabIndex = 57
        Me.Label164.Text = "階"
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label183.Location = New System.Drawing.Point(28, 80)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(175, 13)
        Me.Label183.TabIndex = 4
        Me.Label183.Text = "　〔建築物に関する事項〕"
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label184.Location = New System.Drawing.Point(28, 57)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(483, 13)
        Me.Label184.TabIndex = 3
        Me.Label184.Text = "１．建築をしようとする住宅の位置、構造及び設備並びに規模に関する事項"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label185.Location = New System.Drawing.Point(188, 34)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(301, 13)
        Me.Label185.TabIndex = 2
        Me.Label185.Text = "長　期　優　良　住　宅　建　築　等　計　画"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label186.Location = New System.Drawing.Point(292, 13)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(77, 13)
        Me.Label186.TabIndex = 1
        Me.Label186.Text = "（第二面）"
        '
        '_sheetType4FourthSideTabPage
        '
        Me._sheetType4FourthSideTabPage.AutoScroll = True
        Me._sheetType4FourthSideTabPage.Controls.Add(Me._4containerFourthSidePanel)
        Me._sheetType4FourthSideTabPage.Location = New System.Drawing.Point(4, 22)
        Me._sheetType4FourthSideTabPage.Margin = New System.Windows.Forms.Padding(0)
        Me._sheetType4FourthSideTabPage.Name = "_sheetType4FourthSideTabPage"
        Me._sheetType4FourthSideTabPage.Size = New System.Drawing.Size(684, 564)
        Me._sheetType4FourthSideTabPage.TabIndex = 5
        Me._sheetType4FourthSideTabPage.Text = "第四面"
        Me._sheetType4FourthSideTabPage.UseVisualStyleBackColor = True
        '
        '_4containerFourthSidePanel
        '
        Me._4containerFourthSidePanel.BackColor = System.Drawing.SystemColors.Control
        Me._4containerFourthSidePanel.Controls.Add(Me._4AdminDecision)
        Me._4containerFourthSidePanel.Controls.Add(Me.Label84)
        Me._4containerFourthSidePanel.Controls.Add(Me.Label187)
        Me._4containerFourthSidePanel.Controls.Add(Me.Label190)
        Me._4containerFourthSidePanel.Controls.Add(Me.Label191)
        Me._4containerFourthSidePanel.Controls.Add(Me.TableLayoutPanel8)
        Me._4containerFourthSidePanel.Controls.Add(Me.Panel17)
        Me._4containerFourthSidePanel.Controls.Add(Me.Panel18)
        Me._4containerFourthSidePanel.Controls.Add(Me.Label195)
        Me._4containerFourthSidePanel.Controls.Add(Me.Label198)
        Me._4containerFourthSidePanel.Controls.Add(Me.Label199)
        Me._4containerFourthSidePanel.Controls.Add(Me.Label200)
        Me._4containerFourthSidePanel.Location = New System.Drawing.Point(6, 6)
        Me._4containerFourthSidePanel.Margin = New System.Windows.Forms.Padding(0)
        Me._4containerFourthSidePanel.Name = "_4containerFourthSidePanel"
        Me._4containerFourthSidePanel.Size = New System.Drawing.Size(654, 370)
        Me._4containerFourthSidePanel.TabIndex = 144
        '
        '_4AdminDecision
        '
        Me._4AdminDecision.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4AdminDecision.Location = New System.Drawing.Point(370, 257)
        Me._4AdminDecision.Mask = "0000年90月"
        Me._4AdminDecision.Name = "_4AdminDecision"
        Me._4AdminDecision.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me._4AdminDecision.Size = New System.Drawing.Size(92, 20)
        Me._4AdminDecision.TabIndex = 281
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label84.Location = New System.Drawing.Point(15, 261)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(301, 13)
        Me.Label84.TabIndex = 43
        Me.Label84.Text = "５．区分所有住宅の管理者等の決定の予定時期"
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label187.Location = New System.Drawing.Point(15, 282)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(63, 13)
        Me.Label187.TabIndex = 41
        Me.Label187.Text = "（注意）"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label190.Location = New System.Drawing.Point(21, 322)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(623, 26)
        Me.Label190.TabIndex = 38
        Me.Label190.Text = "２．この面は、複数の住戸に関する情報を集約して記載すること等により記載すべき事項の全てが" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "明示された別の書面をもって代えることができます。"
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label191.Location = New System.Drawing.Point(22, 301)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(455, 13)
        Me.Label191.TabIndex = 39
        Me.Label191.Text = "１．３欄には、一棟の建築に要する費用の概算額を記載してください。"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel8.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.FlowLayoutPanel25, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.FlowLayoutPanel26, 0, 0)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(39, 211)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(588, 43)
        Me.TableLayoutPanel8.TabIndex = 37
        '
        'FlowLayoutPanel25
        '
        Me.FlowLayoutPanel25.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel25.Controls.Add(Me.Label192)
        Me.FlowLayoutPanel25.Controls.Add(Me._4completionDate)
        Me.FlowLayoutPanel25.Location = New System.Drawing.Point(1, 22)
        Me.FlowLayoutPanel25.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel25.Name = "FlowLayoutPanel25"
        Me.FlowLayoutPanel25.Size = New System.Drawing.Size(586, 20)
        Me.FlowLayoutPanel25.TabIndex = 37
        '
        'Label192
        '
        Me.Label192.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label192.Location = New System.Drawing.Point(0, 0)
        Me.Label192.Margin = New System.Windows.Forms.Padding(0)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(400, 20)
        Me.Label192.TabIndex = 9
        Me.Label192.Text = "〔建築に関する工事の完了の予定年月日〕"
        Me.Label192.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_4completionDate
        '
        Me._4completionDate.CustomFormat = " "
        Me._4completionDate.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4completionDate.Location = New System.Drawing.Point(401, 0)
        Me._4completionDate.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._4completionDate.Name = "_4completionDate"
        Me._4completionDate.Size = New System.Drawing.Size(137, 20)
        Me._4completionDate.TabIndex = 279
        '
        'FlowLayoutPanel26
        '
        Me.FlowLayoutPanel26.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel26.Controls.Add(Me.Label193)
        Me.FlowLayoutPanel26.Controls.Add(Me._4constructionStartDate)
        Me.FlowLayoutPanel26.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel26.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel26.Name = "FlowLayoutPanel26"
        Me.FlowLayoutPanel26.Size = New System.Drawing.Size(586, 20)
        Me.FlowLayoutPanel26.TabIndex = 36
        '
        'Label193
        '
        Me.Label193.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label193.Location = New System.Drawing.Point(0, 0)
        Me.Label193.Margin = New System.Windows.Forms.Padding(0)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(400, 20)
        Me.Label193.TabIndex = 9
        Me.Label193.Text = "〔建築に関する工事の着手の予定年月日〕"
        Me.Label193.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_4constructionStartDate
        '
        Me._4constructionStartDate.CustomFormat = " "
        Me._4constructionStartDate.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4constructionStartDate.Location = New System.Drawing.Point(401, 0)
        Me._4constructionStartDate.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._4constructionStartDate.Name = "_4constructionStartDate"
        Me._4constructionStartDate.Size = New System.Drawing.Size(137, 20)
        Me._4constructionStartDate.TabIndex = 280
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me._4architecturalFundingPlanTextbox1)
        Me.Panel17.Controls.Add(Me._4architecturalFundingPlanTextbox2)
        Me.Panel17.Controls.Add(Me._4architecturalFundingPlanTextbox3)
        Me.Panel17.Location = New System.Drawing.Point(38, 131)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(587, 58)
        Me.Panel17.TabIndex = 5
        '
        '_4architecturalFundingPlanTextbox1
        '
        Me._4architecturalFundingPlanTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._4architecturalFundingPlanTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4architecturalFundingPlanTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._4architecturalFundingPlanTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._4architecturalFundingPlanTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._4architecturalFundingPlanTextbox1.MaxLength = 80
        Me._4architecturalFundingPlanTextbox1.Name = "_4architecturalFundingPlanTextbox1"
        Me._4architecturalFundingPlanTextbox1.Size = New System.Drawing.Size(587, 20)
        Me._4architecturalFundingPlanTextbox1.TabIndex = 209
        Me._4architecturalFundingPlanTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_4architecturalFundingPlanTextbox2
        '
        Me._4architecturalFundingPlanTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._4architecturalFundingPlanTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4architecturalFundingPlanTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._4architecturalFundingPlanTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._4architecturalFundingPlanTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._4architecturalFundingPlanTextbox2.MaxLength = 80
        Me._4architecturalFundingPlanTextbox2.Name = "_4architecturalFundingPlanTextbox2"
        Me._4architecturalFundingPlanTextbox2.Size = New System.Drawing.Size(587, 20)
        Me._4architecturalFundingPlanTextbox2.TabIndex = 210
        Me._4architecturalFundingPlanTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_4architecturalFundingPlanTextbox3
        '
        Me._4architecturalFundingPlanTextbox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._4architecturalFundingPlanTextbox3.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4architecturalFundingPlanTextbox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._4architecturalFundingPlanTextbox3.Location = New System.Drawing.Point(0, 38)
        Me._4architecturalFundingPlanTextbox3.Margin = New System.Windows.Forms.Padding(0)
        Me._4architecturalFundingPlanTextbox3.MaxLength = 80
        Me._4architecturalFundingPlanTextbox3.Name = "_4architecturalFundingPlanTextbox3"
        Me._4architecturalFundingPlanTextbox3.Size = New System.Drawing.Size(587, 20)
        Me._4architecturalFundingPlanTextbox3.TabIndex = 211
        Me._4architecturalFundingPlanTextbox3.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me._4maintenanceAfterConstructionTextbox1)
        Me.Panel18.Controls.Add(Me._4maintenanceAfterConstructionTextbox2)
        Me.Panel18.Controls.Add(Me._4maintenanceAfterConstructionTextbox3)
        Me.Panel18.Location = New System.Drawing.Point(38, 51)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(587, 58)
        Me.Panel18.TabIndex = 4
        '
        '_4maintenanceAfterConstructionTextbox1
        '
        Me._4maintenanceAfterConstructionTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._4maintenanceAfterConstructionTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4maintenanceAfterConstructionTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._4maintenanceAfterConstructionTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._4maintenanceAfterConstructionTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._4maintenanceAfterConstructionTextbox1.MaxLength = 80
        Me._4maintenanceAfterConstructionTextbox1.Name = "_4maintenanceAfterConstructionTextbox1"
        Me._4maintenanceAfterConstructionTextbox1.Size = New System.Drawing.Size(587, 20)
        Me._4maintenanceAfterConstructionTextbox1.TabIndex = 209
        Me._4maintenanceAfterConstructionTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_4maintenanceAfterConstructionTextbox2
        '
        Me._4maintenanceAfterConstructionTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._4maintenanceAfterConstructionTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4maintenanceAfterConstructionTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._4maintenanceAfterConstructionTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._4maintenanceAfterConstructionTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._4maintenanceAfterConstructionTextbox2.MaxLength = 80
        Me._4maintenanceAfterConstructionTextbox2.Name = "_4maintenanceAfterConstructionTextbox2"
        Me._4maintenanceAfterConstructionTextbox2.Size = New System.Drawing.Size(587, 20)
        Me._4maintenanceAfterConstructionTextbox2.TabIndex = 210
        Me._4maintenanceAfterConstructionTextbox2.Tag = "所管行政庁　　　殿"
        Me._4maintenanceAfterConstructionTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_4maintenanceAfterConstructionTextbox3
        '
        Me._4maintenanceAfterConstructionTextbox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._4maintenanceAfterConstructionTextbox3.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._4maintenanceAfterConstructionTextbox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._4maintenanceAfterConstructionTextbox3.Location = New System.Drawing.Point(0, 38)
        Me._4maintenanceAfterConstructionTextbox3.Margin = New System.Windows.Forms.Padding(0)
        Me._4maintenanceAfterConstructionTextbox3.MaxLength = 80
        Me._4maintenanceAfterConstructionTextbox3.Name = "_4maintenanceAfterConstructionTextbox3"
        Me._4maintenanceAfterConstructionTextbox3.Size = New System.Drawing.Size(587, 20)
        Me._4maintenanceAfterConstructionTextbox3.TabIndex = 211
        Me._4maintenanceAfterConstructionTextbox3.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label195.Location = New System.Drawing.Point(15, 195)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(175, 13)
        Me.Label195.TabIndex = 2
        Me.Label195.Text = "４．住宅の建築の実施時期"
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label198.Location = New System.Drawing.Point(14, 115)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(203, 13)
        Me.Label198.TabIndex = 2
        Me.Label198.Text = "３．住宅の建築に係る資金計画"
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label199.Location = New System.Drawing.Point(14, 35)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(273, 13)
        Me.Label199.TabIndex = 2
        Me.Label199.Text = "２．建築後の住宅の維持保全の方法の概要"
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label200.Location = New System.Drawing.Point(155, 13)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(357, 13)
        Me.Label200.TabIndex = 2
        Me.Label200.Text = "（第四面：法第５条第４項の規定に基づく申請の場合）"
        '
        '_firstSideMultiTabPage
        '
        Me._firstSideMultiTabPage.AutoScroll = True
        Me._firstSideMultiTabPage.Controls.Add(Me.Panel19)
        Me._firstSideMultiTabPage.Location = New System.Drawing.Point(4, 22)
        Me._firstSideMultiTabPage.Margin = New System.Windows.Forms.Padding(0)
        Me._firstSideMultiTabPage.Name = "_firstSideMultiTabPage"
        Me._firstSideMultiTabPage.Size = New System.Drawing.Size(684, 564)
        Me._firstSideMultiTabPage.TabIndex = 7
        Me._firstSideMultiTabPage.Text = "第一面別紙"
        Me._firstSideMultiTabPage.UseVisualStyleBackColor = True
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.SystemColors.Control
        Me.Panel19.Controls.Add(Me.TableLayoutPanel11)
        Me.Panel19.Location = New System.Drawing.Point(6, 6)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(654, 575)
        Me.Panel19.TabIndex = 207
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.AutoSize = True
        Me.TableLayoutPanel11.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel11.ColumnCount = 3
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Panel34, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label188, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel33, 2, 15)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel32, 2, 14)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel31, 2, 12)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel30, 2, 11)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel28, 2, 9)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel27, 2, 8)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel26, 2, 6)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel25, 2, 5)
        Me.TableLayoutPanel11.Controls.Add(Me.Label181, 1, 15)
        Me.TableLayoutPanel11.Controls.Add(Me.Label177, 1, 12)
        Me.TableLayoutPanel11.Controls.Add(Me.Label174, 1, 9)
        Me.TableLayoutPanel11.Controls.Add(Me.Label173, 1, 6)
        Me.TableLayoutPanel11.Controls.Add(Me.Label172, 1, 14)
        Me.TableLayoutPanel11.Controls.Add(Me.Label171, 1, 11)
        Me.TableLayoutPanel11.Controls.Add(Me.Label170, 1, 8)
        Me.TableLayoutPanel11.Controls.Add(Me.Label168, 1, 5)
        Me.TableLayoutPanel11.Controls.Add(Me.Label167, 0, 14)
        Me.TableLayoutPanel11.Controls.Add(Me.Label163, 0, 11)
        Me.TableLayoutPanel11.Controls.Add(Me.Label153, 0, 8)
        Me.TableLayoutPanel11.Controls.Add(Me.Label135, 0, 5)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel24, 0, 16)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel23, 0, 13)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel22, 0, 10)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel21, 0, 7)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel29, 0, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.Label129, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel20, 2, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel16, 2, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.Label114, 1, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.Label132, 1, 2)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(43, 13)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 17
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    End Sub
End Class
End Namespace
