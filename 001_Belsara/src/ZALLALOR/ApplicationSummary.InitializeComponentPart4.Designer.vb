Namespace ZALLALOR
Partial Public Class ApplicationSummary
    Inherits ZALLALOR.WorkPageFormBase

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationSummary))
        Me._headerLabelManagersPart3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelManagersPart3.Name = "_headerLabelManagersPart3"
        Me._headerLabelManagersPart3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelManagersPart3.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelManagersPart3.TabIndex = 10
        Me._headerLabelManagersPart3.Text = "代表者以外の工事監理者３"
        Me._headerLabelManagersPart2.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelManagersPart2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelManagersPart2.Location = New System.Drawing.Point(10, 226)
        Me._headerLabelManagersPart2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelManagersPart2.Name = "_headerLabelManagersPart2"
        Me._headerLabelManagersPart2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelManagersPart2.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelManagersPart2.TabIndex = 6
        Me._headerLabelManagersPart2.Text = "代表者以外の工事監理者２"
        Me._headerLabelManagersPart1.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelManagersPart1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelManagersPart1.Location = New System.Drawing.Point(10, 10)
        Me._headerLabelManagersPart1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabelManagersPart1.Name = "_headerLabelManagersPart1"
        Me._headerLabelManagersPart1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelManagersPart1.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelManagersPart1.TabIndex = 2
        Me._headerLabelManagersPart1.Text = "代表者以外の工事監理者１"
        Me._managersMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._managersMemo.Location = New System.Drawing.Point(10, 1120)
        Me._managersMemo.MaxLength = 256
        Me._managersMemo.Multiline = True
        Me._managersMemo.Name = "_managersMemo"
        Me._managersMemo.Size = New System.Drawing.Size(505, 55)
        Me._managersMemo.TabIndex = 23
        Me._pageContractor.Controls.Add(Me._scrollPanelConstractors)
        Me._pageContractor.Location = New System.Drawing.Point(4, 22)
        Me._pageContractor.Name = "_pageContractor"
        Me._pageContractor.Padding = New System.Windows.Forms.Padding(3)
        Me._pageContractor.Size = New System.Drawing.Size(1023, 698)
        Me._pageContractor.TabIndex = 5
        Me._pageContractor.Text = "代表以外の工事施工者"
        Me._pageContractor.UseVisualStyleBackColor = True
        Me._scrollPanelConstractors.AutoScroll = True
        Me._scrollPanelConstractors.BackColor = System.Drawing.SystemColors.Control
        Me._scrollPanelConstractors.Controls.Add(Me._registContractorPart5)
        Me._scrollPanelConstractors.Controls.Add(Me._referContractorPart5)
        Me._scrollPanelConstractors.Controls.Add(Me._registContractorPart4)
        Me._scrollPanelConstractors.Controls.Add(Me._referContractorPart4)
        Me._scrollPanelConstractors.Controls.Add(Me._registContractorPart3)
        Me._scrollPanelConstractors.Controls.Add(Me._referContractorPart3)
        Me._scrollPanelConstractors.Controls.Add(Me._registContractorPart2)
        Me._scrollPanelConstractors.Controls.Add(Me._referContractorPart2)
        Me._scrollPanelConstractors.Controls.Add(Me._registContractorPart1)
        Me._scrollPanelConstractors.Controls.Add(Me._referContractorPart1)
        Me._scrollPanelConstractors.Controls.Add(Me.Label38)
        Me._scrollPanelConstractors.Controls.Add(Me.Label37)
        Me._scrollPanelConstractors.Controls.Add(Me.Label36)
        Me._scrollPanelConstractors.Controls.Add(Me.Label35)
        Me._scrollPanelConstractors.Controls.Add(Me.Label34)
        Me._scrollPanelConstractors.Controls.Add(Me._contractorPart5)
        Me._scrollPanelConstractors.Controls.Add(Me._contractorPart4)
        Me._scrollPanelConstractors.Controls.Add(Me._contractorPart3)
        Me._scrollPanelConstractors.Controls.Add(Me._contractorPart2)
        Me._scrollPanelConstractors.Controls.Add(Me._contractorPart1)
        Me._scrollPanelConstractors.Controls.Add(Me.Label10)
        Me._scrollPanelConstractors.Controls.Add(Me._contractorsScrollMargin)
        Me._scrollPanelConstractors.Controls.Add(Me._headerLabelContractorsPart6)
        Me._scrollPanelConstractors.Controls.Add(Me._headerLabelContractorsPart5)
        Me._scrollPanelConstractors.Controls.Add(Me._headerLabelContractorsPart4)
        Me._scrollPanelConstractors.Controls.Add(Me._headerLabelContractorsPart3)
        Me._scrollPanelConstractors.Controls.Add(Me._headerLabelContractorsPart2)
        Me._scrollPanelConstractors.Controls.Add(Me._headerLabelContractorsPart1)
        Me._scrollPanelConstractors.Controls.Add(Me._contractorsMemo)
        Me._scrollPanelConstractors.Dock = System.Windows.Forms.DockStyle.Fill
        Me._scrollPanelConstractors.Location = New System.Drawing.Point(3, 3)
        Me._scrollPanelConstractors.Name = "_scrollPanelConstractors"
        Me._scrollPanelConstractors.Size = New System.Drawing.Size(1017, 692)
        Me._scrollPanelConstractors.TabIndex = 3
        Me._registContractorPart5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registContractorPart5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registContractorPart5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registContractorPart5.Location = New System.Drawing.Point(525, 843)
        Me._registContractorPart5.Name = "_registContractorPart5"
        Me._registContractorPart5.Size = New System.Drawing.Size(67, 23)
        Me._registContractorPart5.TabIndex = 271
        Me._registContractorPart5.TabStop = False
        Me._registContractorPart5.Text = "登録..."
        Me._registContractorPart5.UseVisualStyleBackColor = False
        Me._referContractorPart5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referContractorPart5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referContractorPart5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referContractorPart5.Location = New System.Drawing.Point(525, 814)
        Me._referContractorPart5.Name = "_referContractorPart5"
        Me._referContractorPart5.Size = New System.Drawing.Size(67, 23)
        Me._referContractorPart5.TabIndex = 270
        Me._referContractorPart5.TabStop = False
        Me._referContractorPart5.Text = "参照..."
        Me._referContractorPart5.UseVisualStyleBackColor = False
        Me._registContractorPart4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registContractorPart4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registContractorPart4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registContractorPart4.Location = New System.Drawing.Point(525, 649)
        Me._registContractorPart4.Name = "_registContractorPart4"
        Me._registContractorPart4.Size = New System.Drawing.Size(67, 23)
        Me._registContractorPart4.TabIndex = 269
        Me._registContractorPart4.TabStop = False
        Me._registContractorPart4.Text = "登録..."
        Me._registContractorPart4.UseVisualStyleBackColor = False
        Me._referContractorPart4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referContractorPart4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referContractorPart4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referContractorPart4.Location = New System.Drawing.Point(525, 620)
        Me._referContractorPart4.Name = "_referContractorPart4"
        Me._referContractorPart4.Size = New System.Drawing.Size(67, 23)
        Me._referContractorPart4.TabIndex = 268
        Me._referContractorPart4.TabStop = False
        Me._referContractorPart4.Text = "参照..."
        Me._referContractorPart4.UseVisualStyleBackColor = False
        Me._registContractorPart3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registContractorPart3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registContractorPart3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registContractorPart3.Location = New System.Drawing.Point(525, 455)
        Me._registContractorPart3.Name = "_registContractorPart3"
        Me._registContractorPart3.Size = New System.Drawing.Size(67, 23)
        Me._registContractorPart3.TabIndex = 267
        Me._registContractorPart3.TabStop = False
        Me._registContractorPart3.Text = "登録..."
        Me._registContractorPart3.UseVisualStyleBackColor = False
        Me._referContractorPart3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referContractorPart3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referContractorPart3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referContractorPart3.Location = New System.Drawing.Point(525, 426)
        Me._referContractorPart3.Name = "_referContractorPart3"
        Me._referContractorPart3.Size = New System.Drawing.Size(67, 23)
        Me._referContractorPart3.TabIndex = 266
        Me._referContractorPart3.TabStop = False
        Me._referContractorPart3.Text = "参照..."
        Me._referContractorPart3.UseVisualStyleBackColor = False
        Me._registContractorPart2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registContractorPart2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registContractorPart2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registContractorPart2.Location = New System.Drawing.Point(525, 261)
        Me._registContractorPart2.Name = "_registContractorPart2"
        Me._registContractorPart2.Size = New System.Drawing.Size(67, 23)
        Me._registContractorPart2.TabIndex = 265
        Me._registContractorPart2.TabStop = False
        Me._registContractorPart2.Text = "登録..."
        Me._registContractorPart2.UseVisualStyleBackColor = False
        Me._referContractorPart2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referContractorPart2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referContractorPart2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referContractorPart2.Location = New System.Drawing.Point(525, 232)
        Me._referContractorPart2.Name = "_referContractorPart2"
        Me._referContractorPart2.Size = New System.Drawing.Size(67, 23)
        Me._referContractorPart2.TabIndex = 264
        Me._referContractorPart2.TabStop = False
        Me._referContractorPart2.Text = "参照..."
        Me._referContractorPart2.UseVisualStyleBackColor = False
        Me._registContractorPart1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registContractorPart1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registContractorPart1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registContractorPart1.Location = New System.Drawing.Point(525, 67)
        Me._registContractorPart1.Name = "_registContractorPart1"
        Me._registContractorPart1.Size = New System.Drawing.Size(67, 23)
        Me._registContractorPart1.TabIndex = 263
        Me._registContractorPart1.TabStop = False
        Me._registContractorPart1.Tag = ""
        Me._registContractorPart1.Text = "登録..."
        Me._registContractorPart1.UseVisualStyleBackColor = False
        Me._referContractorPart1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referContractorPart1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referContractorPart1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referContractorPart1.Location = New System.Drawing.Point(525, 38)
        Me._referContractorPart1.Name = "_referContractorPart1"
        Me._referContractorPart1.Size = New System.Drawing.Size(67, 23)
        Me._referContractorPart1.TabIndex = 262
        Me._referContractorPart1.TabStop = False
        Me._referContractorPart1.Tag = ""
        Me._referContractorPart1.Text = "参照..."
        Me._referContractorPart1.UseVisualStyleBackColor = False
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Red
        Me.Label38.Location = New System.Drawing.Point(92, 965)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(425, 12)
        Me.Label38.TabIndex = 261
        Me.Label38.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Red
        Me.Label37.Location = New System.Drawing.Point(92, 771)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(425, 12)
        Me.Label37.TabIndex = 261
        Me.Label37.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Red
        Me.Label36.Location = New System.Drawing.Point(92, 577)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(425, 12)
        Me.Label36.TabIndex = 261
        Me.Label36.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Red
        Me.Label35.Location = New System.Drawing.Point(92, 383)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(425, 12)
        Me.Label35.TabIndex = 261
        Me.Label35.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Red
        Me.Label34.Location = New System.Drawing.Point(92, 189)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(425, 12)
        Me.Label34.TabIndex = 261
        Me.Label34.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        Me._contractorPart5.Data = CType(resources.GetObject("_contractorPart5.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._contractorPart5.Location = New System.Drawing.Point(10, 814)
        Me._contractorPart5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._contractorPart5.Name = "_contractorPart5"
        Me._contractorPart5.Size = New System.Drawing.Size(507, 148)
        Me._contractorPart5.TabIndex = 260
        Me._contractorPart4.Data = CType(resources.GetObject("_contractorPart4.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._contractorPart4.Location = New System.Drawing.Point(10, 620)
        Me._contractorPart4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._contractorPart4.Name = "_contractorPart4"
        Me._contractorPart4.Size = New System.Drawing.Size(507, 148)
        Me._contractorPart4.TabIndex = 259
        Me._contractorPart3.Data = CType(resources.GetObject("_contractorPart3.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._contractorPart3.Location = New System.Drawing.Point(10, 426)
        Me._contractorPart3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._contractorPart3.Name = "_contractorPart3"
        Me._contractorPart3.Size = New System.Drawing.Size(507, 148)
        Me._contractorPart3.TabIndex = 258
        Me._contractorPart2.Data = CType(resources.GetObject("_contractorPart2.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._contractorPart2.Location = New System.Drawing.Point(10, 232)
        Me._contractorPart2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._contractorPart2.Name = "_contractorPart2"
        Me._contractorPart2.Size = New System.Drawing.Size(507, 148)
        Me._contractorPart2.TabIndex = 257
        Me._contractorPart1.Data = CType(resources.GetObject("_contractorPart1.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._contractorPart1.Location = New System.Drawing.Point(10, 38)
        Me._contractorPart1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._contractorPart1.Name = "_contractorPart1"
        Me._contractorPart1.Size = New System.Drawing.Size(507, 148)
        Me._contractorPart1.TabIndex = 256
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(523, 140)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 50)
        Me.Label10.TabIndex = 250
        Me.Label10.Text = "※相互に　　コピー＆　ペースト　可能"
        Me._contractorsScrollMargin.AutoSize = True
        Me._contractorsScrollMargin.Location = New System.Drawing.Point(3, 1073)
        Me._contractorsScrollMargin.Name = "_contractorsScrollMargin"
        Me._contractorsScrollMargin.Size = New System.Drawing.Size(44, 12)
        Me._contractorsScrollMargin.TabIndex = 29
        Me._contractorsScrollMargin.Text = "Label11"
        Me._contractorsScrollMargin.Visible = False
        Me._headerLabelContractorsPart6.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelContractorsPart6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelContractorsPart6.Location = New System.Drawing.Point(10, 980)
        Me._headerLabelContractorsPart6.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelContractorsPart6.Name = "_headerLabelContractorsPart6"
        Me._headerLabelContractorsPart6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelContractorsPart6.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelContractorsPart6.TabIndex = 22
        Me._headerLabelContractorsPart6.Text = "その他必要な事項等"
        Me._headerLabelContractorsPart5.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelContractorsPart5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelContractorsPart5.Location = New System.Drawing.Point(10, 786)
        Me._headerLabelContractorsPart5.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelContractorsPart5.Name = "_headerLabelContractorsPart5"
        Me._headerLabelContractorsPart5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelContractorsPart5.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelContractorsPart5.TabIndex = 18
        Me._headerLabelContractorsPart5.Text = "代表者以外の工事施工者５"
        Me._headerLabelContractorsPart4.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelContractorsPart4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelContractorsPart4.Location = New System.Drawing.Point(10, 592)
        Me._headerLabelContractorsPart4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelContractorsPart4.Name = "_headerLabelContractorsPart4"
        Me._headerLabelContractorsPart4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelContractorsPart4.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelContractorsPart4.TabIndex = 14
        Me._headerLabelContractorsPart4.Text = "代表者以外の工事施工者４"
        Me._headerLabelContractorsPart3.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelContractorsPart3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelContractorsPart3.Location = New System.Drawing.Point(10, 398)
        Me._headerLabelContractorsPart3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelContractorsPart3.Name = "_headerLabelContractorsPart3"
        Me._headerLabelContractorsPart3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelContractorsPart3.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelContractorsPart3.TabIndex = 10
        Me._headerLabelContractorsPart3.Text = "代表者以外の工事施工者３"
        Me._headerLabelContractorsPart2.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelContractorsPart2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelContractorsPart2.Location = New System.Drawing.Point(10, 204)
        Me._headerLabelContractorsPart2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelContractorsPart2.Name = "_headerLabelContractorsPart2"
        Me._headerLabelContractorsPart2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelContractorsPart2.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelContractorsPart2.TabIndex = 6
        Me._headerLabelContractorsPart2.Text = "代表者以外の工事施工者２"
        Me._headerLabelContractorsPart1.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelContractorsPart1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelContractorsPart1.Location = New System.Drawing.Point(10, 10)
        Me._headerLabelContractorsPart1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabelContractorsPart1.Name = "_headerLabelContractorsPart1"
        Me._headerLabelContractorsPart1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelContractorsPart1.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelContractorsPart1.TabIndex = 2
        Me._headerLabelContractorsPart1.Text = "代表者以外の工事施工者１"
        Me._contractorsMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._contractorsMemo.Location = New System.Drawing.Point(10, 1015)
        Me._contractorsMemo.MaxLength = 256
        Me._contractorsMemo.Multiline = True
        Me._contractorsMemo.Name = "_contractorsMemo"
        Me._contractorsMemo.Size = New System.Drawing.Size(505, 55)
        Me._contractorsMemo.TabIndex = 23
        Me._pagePowerOfAttorney.AutoScroll = True
        Me._pagePowerOfAttorney.Controls.Add(Me._scrollPanelAttorneys)
        Me._pagePowerOfAttorney.Location = New System.Drawing.Point(4, 22)
        Me._pagePowerOfAttorney.Name = "_pagePowerOfAttorney"
        Me._pagePowerOfAttorney.Size = New System.Drawing.Size(1023, 698)
        Me._pagePowerOfAttorney.TabIndex = 6
        Me._pagePowerOfAttorney.Text = "委任状"
        Me._pagePowerOfAttorney.UseVisualStyleBackColor = True
        Me._scrollPanelAttorneys.BackColor = System.Drawing.SystemColors.Control
        Me._scrollPanelAttorneys.Controls.Add(Me.TableLayoutPanel9)
        Me._scrollPanelAttorneys.Controls.Add(Me._inputDateTimePicker)
        Me._scrollPanelAttorneys.Controls.Add(Me.TableLayoutPanel10)
        Me._scrollPanelAttorneys.Controls.Add(Me.Label109)
        Me._scrollPanelAttorneys.Controls.Add(Me.Label86)
        Me._scrollPanelAttorneys.Controls.Add(Me.Label148)
        Me._scrollPanelAttorneys.Location = New System.Drawing.Point(3, 3)
        Me._scrollPanelAttorneys.Name = "_scrollPanelAttorneys"
        Me._scrollPanelAttorneys.Size = New System.Drawing.Size(652, 850)
        Me._scrollPanelAttorneys.TabIndex = 5
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me._applicantCompanyLabel, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me._applicantAddressLabel, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label43, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label126, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me._applicantNameLabel, 1, 2)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(198, 651)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 3
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(388, 144)
        Me.TableLayoutPanel9.TabIndex = 285
        Me._applicantCompanyLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._applicantCompanyLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicantCompanyLabel.Location = New System.Drawing.Point(60, 64)
        Me._applicantCompanyLabel.Margin = New System.Windows.Forms.Padding(0)
        Me._applicantCompanyLabel.Name = "_applicantCompanyLabel"
        Me._applicantCompanyLabel.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me._applicantCompanyLabel.Size = New System.Drawing.Size(328, 36)
        Me._applicantCompanyLabel.TabIndex = 292
        Me._applicantCompanyLabel.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0" & _
            "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        Me._applicantAddressLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._applicantAddressLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicantAddressLabel.Location = New System.Drawing.Point(60, 0)
        Me._applicantAddressLabel.Margin = New System.Windows.Forms.Padding(0)
        Me._applicantAddressLabel.Name = "_applicantAddressLabel"
        Me._applicantAddressLabel.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me._applicantAddressLabel.Size = New System.Drawing.Size(328, 64)
        Me._applicantAddressLabel.TabIndex = 291
        Me._applicantAddressLabel.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0" & _
            "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        Me.Label43.AutoSize = True
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.Location = New System.Drawing.Point(0, 68)
        Me.Label43.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(60, 32)
        Me.Label43.TabIndex = 13
        Me.Label43.Text = "氏　名"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label126.AutoSize = True
        Me.Label126.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label126.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label126.Location = New System.Drawing.Point(0, 4)
        Me.Label126.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(60, 60)
        Me.Label126.TabIndex = 7
        Me.Label126.Text = "住　所"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._applicantNameLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._applicantNameLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicantNameLabel.Location = New System.Drawing.Point(60, 100)
        Me._applicantNameLabel.Margin = New System.Windows.Forms.Padding(0)
        Me._applicantNameLabel.Name = "_applicantNameLabel"
        Me._applicantNameLabel.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me._applicantNameLabel.Size = New System.Drawing.Size(328, 44)
        Me._applicantNameLabel.TabIndex = 293
        Me._applicantNameLabel.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0" & _
            "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        Me._inputDateTimePicker.CustomFormat = " "
        Me._inputDateTimePicker.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._inputDateTimePicker.Location = New System.Drawing.Point(204, 610)
        Me._inputDateTimePicker.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._inputDateTimePicker.Name = "_inputDateTimePicker"
        Me._inputDateTimePicker.Size = New System.Drawing.Size(137, 20)
        Me._inputDateTimePicker.TabIndex = 284
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel10.ColumnCount = 3
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me._proxyNameLabel, 2, 4)
        Me.TableLayoutPanel10.Controls.Add(Me._proxyCompanyLabel, 2, 3)
        Me.TableLayoutPanel10.Controls.Add(Me._buildingAddressLabel, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label150, 1, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.Label156, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label13, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me._buildingNameLabel, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label166, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label40, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Panel3, 1, 0)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(49, 305)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 5
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(537, 249)
        Me.TableLayoutPanel10.TabIndex = 260
        Me._proxyNameLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._proxyNameLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._proxyNameLabel.Location = New System.Drawing.Point(218, 207)
        Me._proxyNameLabel.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me._proxyNameLabel.Name = "_proxyNameLabel"
        Me._proxyNameLabel.Size = New System.Drawing.Size(318, 41)
        Me._proxyNameLabel.TabIndex = 291
        Me._proxyNameLabel.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0" & _
            "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        Me._proxyCompanyLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._proxyCompanyLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._proxyCompanyLabel.Location = New System.Drawing.Point(218, 162)
        Me._proxyCompanyLabel.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me._proxyCompanyLabel.Name = "_proxyCompanyLabel"
        Me._proxyCompanyLabel.Size = New System.Drawing.Size(318, 43)
        Me._proxyCompanyLabel.TabIndex = 290
        Me._proxyCompanyLabel.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0" & _
            "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        Me.TableLayoutPanel10.SetColumnSpan(Me._buildingAddressLabel, 2)
        Me._buildingAddressLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._buildingAddressLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._buildingAddressLabel.Location = New System.Drawing.Point(137, 121)
        Me._buildingAddressLabel.Margin = New System.Windows.Forms.Padding(0)
        Me._buildingAddressLabel.Name = "_buildingAddressLabel"
        Me._buildingAddressLabel.Size = New System.Drawing.Size(399, 38)
        Me._buildingAddressLabel.TabIndex = 289
        Me._buildingAddressLabel.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0" & _
            "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        Me._buildingAddressLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label150.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label150.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label150.Location = New System.Drawing.Point(137, 206)
        Me.Label150.Margin = New System.Windows.Forms.Padding(0)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(80, 42)
        Me.Label150.TabIndex = 9
        Me.Label150.Text = "（氏　名）"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label156.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label156.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label156.Location = New System.Drawing.Point(137, 160)
        Me.Label156.Margin = New System.Windows.Forms.Padding(0)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(80, 45)
        Me.Label156.TabIndex = 7
        Me.Label156.Text = "（会社名）"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(1, 160)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.TableLayoutPanel10.SetRowSpan(Me.Label13, 2)
        Me.Label13.Size = New System.Drawing.Size(135, 88)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "委　　任　　先"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Label169)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(129, 58)
        Me.Panel2.TabIndex = 287
        Me.Label41.Font = New System.Drawing.Font("ＭＳ 明朝", 7.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.Location = New System.Drawing.Point(2, 30)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(128, 19)
        Me.Label41.TabIndex = 286
        Me.Label41.Text = "(該当項目をチェック)"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label169.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label169.Location = New System.Drawing.Point(6, 5)
        Me.Label169.Margin = New System.Windows.Forms.Padding(0)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(117, 25)
        Me.Label169.TabIndex = 1
        Me.Label169.Text = "委任する業務"
        Me.Label169.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TableLayoutPanel10.SetColumnSpan(Me._buildingNameLabel, 2)
        Me._buildingNameLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._buildingNameLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._buildingNameLabel.Location = New System.Drawing.Point(137, 66)
        Me._buildingNameLabel.Margin = New System.Windows.Forms.Padding(0)
    End Sub

End Class
End Namespace
