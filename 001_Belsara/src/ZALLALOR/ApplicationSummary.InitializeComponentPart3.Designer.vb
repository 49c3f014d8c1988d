Namespace ZALLALOR
Partial Public Class ApplicationSummary
    Inherits WorkPageFormBase

    '''<summary>
    '''VB.NET デザイナーのサポートに必要なメソッドです。コード エディターで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationSummary))
        Me._headerLabelClientsPart4.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelClientsPart4.TabIndex = 13
        Me._headerLabelClientsPart4.Text = "代表者以外の建築主４"
        '
        '_headerLabelClientsPart3
        '
        Me._headerLabelClientsPart3.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelClientsPart3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelClientsPart3.Location = New System.Drawing.Point(10, 441)
        Me._headerLabelClientsPart3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelClientsPart3.Name = "_headerLabelClientsPart3"
        Me._headerLabelClientsPart3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelClientsPart3.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelClientsPart3.TabIndex = 9
        Me._headerLabelClientsPart3.Text = "代表者以外の建築主３"
        '
        '_headerLabelClientsPart2
        '
        Me._headerLabelClientsPart2.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelClientsPart2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelClientsPart2.Location = New System.Drawing.Point(10, 226)
        Me._headerLabelClientsPart2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelClientsPart2.Name = "_headerLabelClientsPart2"
        Me._headerLabelClientsPart2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelClientsPart2.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelClientsPart2.TabIndex = 5
        Me._headerLabelClientsPart2.Text = "代表者以外の建築主２"
        '
        '_headerLabelClientsPart1
        '
        Me._headerLabelClientsPart1.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelClientsPart1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelClientsPart1.Location = New System.Drawing.Point(10, 10)
        Me._headerLabelClientsPart1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabelClientsPart1.Name = "_headerLabelClientsPart1"
        Me._headerLabelClientsPart1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelClientsPart1.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelClientsPart1.TabIndex = 1
        Me._headerLabelClientsPart1.Text = "代表者以外の建築主１"
        '
        '_clientsMemo
        '
        Me._clientsMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._clientsMemo.Location = New System.Drawing.Point(10, 1120)
        Me._clientsMemo.MaxLength = 256
        Me._clientsMemo.Multiline = True
        Me._clientsMemo.Name = "_clientsMemo"
        Me._clientsMemo.Size = New System.Drawing.Size(505, 55)
        Me._clientsMemo.TabIndex = 22
        '
        '_registClientsPart5
        '
        Me._registClientsPart5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registClientsPart5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registClientsPart5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registClientsPart5.Location = New System.Drawing.Point(525, 930)
        Me._registClientsPart5.Name = "_registClientsPart5"
        Me._registClientsPart5.Size = New System.Drawing.Size(67, 23)
        Me._registClientsPart5.TabIndex = 20
        Me._registClientsPart5.TabStop = False
        Me._registClientsPart5.Text = "登録..."
        Me._registClientsPart5.UseVisualStyleBackColor = False
        '
        '_referClientsPart5
        '
        Me._referClientsPart5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referClientsPart5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referClientsPart5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referClientsPart5.Location = New System.Drawing.Point(525, 901)
        Me._referClientsPart5.Name = "_referClientsPart5"
        Me._referClientsPart5.Size = New System.Drawing.Size(67, 23)
        Me._referClientsPart5.TabIndex = 19
        Me._referClientsPart5.TabStop = False
        Me._referClientsPart5.Text = "参照..."
        Me._referClientsPart5.UseVisualStyleBackColor = False
        '
        '_registAgentsPart4
        '
        Me._registAgentsPart4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registAgentsPart4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registAgentsPart4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registAgentsPart4.Location = New System.Drawing.Point(525, 716)
        Me._registAgentsPart4.Name = "_registAgentsPart4"
        Me._registAgentsPart4.Size = New System.Drawing.Size(67, 23)
        Me._registAgentsPart4.TabIndex = 16
        Me._registAgentsPart4.TabStop = False
        Me._registAgentsPart4.Text = "登録..."
        Me._registAgentsPart4.UseVisualStyleBackColor = False
        '
        '_referAgentsPart4
        '
        Me._referAgentsPart4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referAgentsPart4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referAgentsPart4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referAgentsPart4.Location = New System.Drawing.Point(525, 687)
        Me._referAgentsPart4.Name = "_referAgentsPart4"
        Me._referAgentsPart4.Size = New System.Drawing.Size(67, 23)
        Me._referAgentsPart4.TabIndex = 15
        Me._referAgentsPart4.TabStop = False
        Me._referAgentsPart4.Text = "参照..."
        Me._referAgentsPart4.UseVisualStyleBackColor = False
        '
        '_registClientsPart3
        '
        Me._registClientsPart3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registClientsPart3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registClientsPart3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registClientsPart3.Location = New System.Drawing.Point(525, 502)
        Me._registClientsPart3.Name = "_registClientsPart3"
        Me._registClientsPart3.Size = New System.Drawing.Size(67, 23)
        Me._registClientsPart3.TabIndex = 12
        Me._registClientsPart3.TabStop = False
        Me._registClientsPart3.Text = "登録..."
        Me._registClientsPart3.UseVisualStyleBackColor = False
        '
        '_referClientsPart3
        '
        Me._referClientsPart3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referClientsPart3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referClientsPart3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referClientsPart3.Location = New System.Drawing.Point(525, 473)
        Me._referClientsPart3.Name = "_referClientsPart3"
        Me._referClientsPart3.Size = New System.Drawing.Size(67, 23)
        Me._referClientsPart3.TabIndex = 11
        Me._referClientsPart3.TabStop = False
        Me._referClientsPart3.Text = "参照..."
        Me._referClientsPart3.UseVisualStyleBackColor = False
        '
        '_registClientsPart2
        '
        Me._registClientsPart2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registClientsPart2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registClientsPart2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registClientsPart2.Location = New System.Drawing.Point(525, 286)
        Me._registClientsPart2.Name = "_registClientsPart2"
        Me._registClientsPart2.Size = New System.Drawing.Size(67, 23)
        Me._registClientsPart2.TabIndex = 8
        Me._registClientsPart2.TabStop = False
        Me._registClientsPart2.Text = "登録..."
        Me._registClientsPart2.UseVisualStyleBackColor = False
        '
        '_referClientsPart2
        '
        Me._referClientsPart2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referClientsPart2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referClientsPart2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referClientsPart2.Location = New System.Drawing.Point(525, 257)
        Me._referClientsPart2.Name = "_referClientsPart2"
        Me._referClientsPart2.Size = New System.Drawing.Size(67, 23)
        Me._referClientsPart2.TabIndex = 7
        Me._referClientsPart2.TabStop = False
        Me._referClientsPart2.Text = "参照..."
        Me._referClientsPart2.UseVisualStyleBackColor = False
        '
        '_registClientsPart1
        '
        Me._registClientsPart1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registClientsPart1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registClientsPart1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registClientsPart1.Location = New System.Drawing.Point(525, 71)
        Me._registClientsPart1.Name = "_registClientsPart1"
        Me._registClientsPart1.Size = New System.Drawing.Size(67, 23)
        Me._registClientsPart1.TabIndex = 4
        Me._registClientsPart1.TabStop = False
        Me._registClientsPart1.Text = "登録..."
        Me._registClientsPart1.UseVisualStyleBackColor = False
        '
        '_referClientsPart1
        '
        Me._referClientsPart1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referClientsPart1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referClientsPart1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referClientsPart1.Location = New System.Drawing.Point(525, 42)
        Me._referClientsPart1.Name = "_referClientsPart1"
        Me._referClientsPart1.Size = New System.Drawing.Size(67, 23)
        Me._referClientsPart1.TabIndex = 3
        Me._referClientsPart1.TabStop = False
        Me._referClientsPart1.Text = "参照..."
        Me._referClientsPart1.UseVisualStyleBackColor = False
        '
        '_pageDesigner
        '
        Me._pageDesigner.BackColor = System.Drawing.Color.Transparent
        Me._pageDesigner.Controls.Add(Me._scrollPanelDesigners)
        Me._pageDesigner.Location = New System.Drawing.Point(4, 22)
        Me._pageDesigner.Name = "_pageDesigner"
        Me._pageDesigner.Padding = New System.Windows.Forms.Padding(3)
        Me._pageDesigner.Size = New System.Drawing.Size(1023, 698)
        Me._pageDesigner.TabIndex = 3
        Me._pageDesigner.Text = "代表以外の設計者"
        Me._pageDesigner.UseVisualStyleBackColor = True
        '
        '_scrollPanelDesigners
        '
        Me._scrollPanelDesigners.AutoScroll = True
        Me._scrollPanelDesigners.BackColor = System.Drawing.SystemColors.Control
        Me._scrollPanelDesigners.Controls.Add(Me.Label28)
        Me._scrollPanelDesigners.Controls.Add(Me.Label27)
        Me._scrollPanelDesigners.Controls.Add(Me.Label26)
        Me._scrollPanelDesigners.Controls.Add(Me.Label25)
        Me._scrollPanelDesigners.Controls.Add(Me.Label24)
        Me._scrollPanelDesigners.Controls.Add(Me.Label3)
        Me._scrollPanelDesigners.Controls.Add(Me._scrollFooterDesigners)
        Me._scrollPanelDesigners.Controls.Add(Me._designersPart5)
        Me._scrollPanelDesigners.Controls.Add(Me._designersPart4)
        Me._scrollPanelDesigners.Controls.Add(Me._designersPart3)
        Me._scrollPanelDesigners.Controls.Add(Me._designersPart2)
        Me._scrollPanelDesigners.Controls.Add(Me._designersPart1)
        Me._scrollPanelDesigners.Controls.Add(Me._headerLabelDesignersPart6)
        Me._scrollPanelDesigners.Controls.Add(Me._headerLabelDesignersPart5)
        Me._scrollPanelDesigners.Controls.Add(Me._headerLabelDesignersPart4)
        Me._scrollPanelDesigners.Controls.Add(Me._headerLabelDesignersPart3)
        Me._scrollPanelDesigners.Controls.Add(Me._headerLabelDesignersPart2)
        Me._scrollPanelDesigners.Controls.Add(Me._headerLabelDesignersPart1)
        Me._scrollPanelDesigners.Controls.Add(Me._registDesignersPart5)
        Me._scrollPanelDesigners.Controls.Add(Me._referDesignersPart5)
        Me._scrollPanelDesigners.Controls.Add(Me._registDesignersPart4)
        Me._scrollPanelDesigners.Controls.Add(Me._referDesignersPart4)
        Me._scrollPanelDesigners.Controls.Add(Me._registDesignersPart3)
        Me._scrollPanelDesigners.Controls.Add(Me._referDesignersPart3)
        Me._scrollPanelDesigners.Controls.Add(Me._registDesignersPart2)
        Me._scrollPanelDesigners.Controls.Add(Me._referDesignersPart2)
        Me._scrollPanelDesigners.Controls.Add(Me._designersMemo)
        Me._scrollPanelDesigners.Controls.Add(Me._registDesignersPart1)
        Me._scrollPanelDesigners.Controls.Add(Me._referDesignersPart1)
        Me._scrollPanelDesigners.Dock = System.Windows.Forms.DockStyle.Fill
        Me._scrollPanelDesigners.Location = New System.Drawing.Point(3, 3)
        Me._scrollPanelDesigners.Name = "_scrollPanelDesigners"
        Me._scrollPanelDesigners.Size = New System.Drawing.Size(1017, 692)
        Me._scrollPanelDesigners.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Red
        Me.Label28.Location = New System.Drawing.Point(92, 1070)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(425, 12)
        Me.Label28.TabIndex = 256
        Me.Label28.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(92, 856)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(425, 12)
        Me.Label27.TabIndex = 256
        Me.Label27.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(92, 642)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(425, 12)
        Me.Label26.TabIndex = 256
        Me.Label26.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(92, 426)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(425, 12)
        Me.Label25.TabIndex = 256
        Me.Label25.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(92, 211)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(425, 12)
        Me.Label24.TabIndex = 256
        Me.Label24.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(523, 158)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 50)
        Me.Label3.TabIndex = 250
        Me.Label3.Text = "※相互に　　コピー＆　ペースト　可能"
        '
        '_scrollFooterDesigners
        '
        Me._scrollFooterDesigners.AutoSize = True
        Me._scrollFooterDesigners.Location = New System.Drawing.Point(10, 1185)
        Me._scrollFooterDesigners.Name = "_scrollFooterDesigners"
        Me._scrollFooterDesigners.Size = New System.Drawing.Size(121, 12)
        Me._scrollFooterDesigners.TabIndex = 29
        Me._scrollFooterDesigners.Text = "_scrollFooterDesigners"
        Me._scrollFooterDesigners.Visible = False
        '
        '_designersPart5
        '
        Me._designersPart5.AutoSize = True
        Me._designersPart5.Data = CType(resources.GetObject("_designersPart5.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._designersPart5.Location = New System.Drawing.Point(10, 901)
        Me._designersPart5.Name = "_designersPart5"
        Me._designersPart5.Size = New System.Drawing.Size(507, 166)
        Me._designersPart5.TabIndex = 28
        '
        '_designersPart4
        '
        Me._designersPart4.AutoSize = True
        Me._designersPart4.Data = CType(resources.GetObject("_designersPart4.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._designersPart4.Location = New System.Drawing.Point(10, 687)
        Me._designersPart4.Name = "_designersPart4"
        Me._designersPart4.Size = New System.Drawing.Size(507, 166)
        Me._designersPart4.TabIndex = 27
        '
        '_designersPart3
        '
        Me._designersPart3.AutoSize = True
        Me._designersPart3.Data = CType(resources.GetObject("_designersPart3.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._designersPart3.Location = New System.Drawing.Point(10, 473)
        Me._designersPart3.Name = "_designersPart3"
        Me._designersPart3.Size = New System.Drawing.Size(507, 166)
        Me._designersPart3.TabIndex = 26
        '
        '_designersPart2
        '
        Me._designersPart2.AutoSize = True
        Me._designersPart2.Data = CType(resources.GetObject("_designersPart2.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._designersPart2.Location = New System.Drawing.Point(10, 257)
        Me._designersPart2.Name = "_designersPart2"
        Me._designersPart2.Size = New System.Drawing.Size(507, 166)
        Me._designersPart2.TabIndex = 25
        '
        '_designersPart1
        '
        Me._designersPart1.AutoSize = True
        Me._designersPart1.Data = CType(resources.GetObject("_designersPart1.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._designersPart1.Location = New System.Drawing.Point(10, 42)
        Me._designersPart1.Name = "_designersPart1"
        Me._designersPart1.Size = New System.Drawing.Size(507, 166)
        Me._designersPart1.TabIndex = 24
        '
        '_headerLabelDesignersPart6
        '
        Me._headerLabelDesignersPart6.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelDesignersPart6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelDesignersPart6.Location = New System.Drawing.Point(10, 1085)
        Me._headerLabelDesignersPart6.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelDesignersPart6.Name = "_headerLabelDesignersPart6"
        Me._headerLabelDesignersPart6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelDesignersPart6.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelDesignersPart6.TabIndex = 22
        Me._headerLabelDesignersPart6.Text = "その他必要な事項等"
        '
        '_headerLabelDesignersPart5
        '
        Me._headerLabelDesignersPart5.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelDesignersPart5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelDesignersPart5.Location = New System.Drawing.Point(10, 871)
        Me._headerLabelDesignersPart5.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelDesignersPart5.Name = "_headerLabelDesignersPart5"
        Me._headerLabelDesignersPart5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelDesignersPart5.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelDesignersPart5.TabIndex = 18
        Me._headerLabelDesignersPart5.Text = "代表者以外の設計者５"
        '
        '_headerLabelDesignersPart4
        '
        Me._headerLabelDesignersPart4.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelDesignersPart4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelDesignersPart4.Location = New System.Drawing.Point(10, 657)
        Me._headerLabelDesignersPart4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelDesignersPart4.Name = "_headerLabelDesignersPart4"
        Me._headerLabelDesignersPart4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelDesignersPart4.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelDesignersPart4.TabIndex = 14
        Me._headerLabelDesignersPart4.Text = "代表者以外の設計者４"
        '
        '_headerLabelDesignersPart3
        '
        Me._headerLabelDesignersPart3.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelDesignersPart3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelDesignersPart3.Location = New System.Drawing.Point(10, 441)
        Me._headerLabelDesignersPart3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelDesignersPart3.Name = "_headerLabelDesignersPart3"
        Me._headerLabelDesignersPart3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelDesignersPart3.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelDesignersPart3.TabIndex = 10
        Me._headerLabelDesignersPart3.Text = "代表者以外の設計者３"
        '
        '_headerLabelDesignersPart2
        '
        Me._headerLabelDesignersPart2.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelDesignersPart2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelDesignersPart2.Location = New System.Drawing.Point(10, 226)
        Me._headerLabelDesignersPart2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelDesignersPart2.Name = "_headerLabelDesignersPart2"
        Me._headerLabelDesignersPart2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelDesignersPart2.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelDesignersPart2.TabIndex = 6
        Me._headerLabelDesignersPart2.Text = "代表者以外の設計者２"
        '
        '_headerLabelDesignersPart1
        '
        Me._headerLabelDesignersPart1.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelDesignersPart1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelDesignersPart1.Location = New System.Drawing.Point(10, 10)
        Me._headerLabelDesignersPart1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabelDesignersPart1.Name = "_headerLabelDesignersPart1"
        Me._headerLabelDesignersPart1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelDesignersPart1.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelDesignersPart1.TabIndex = 2
        Me._headerLabelDesignersPart1.Text = "代表者以外の設計者１"
        '
        '_registDesignersPart5
        '
        Me._registDesignersPart5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registDesignersPart5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registDesignersPart5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registDesignersPart5.Location = New System.Drawing.Point(525, 930)
        Me._registDesignersPart5.Name = "_registDesignersPart5"
        Me._registDesignersPart5.Size = New System.Drawing.Size(67, 23)
        Me._registDesignersPart5.TabIndex = 21
        Me._registDesignersPart5.TabStop = False
        Me._registDesignersPart5.Text = "登録..."
        Me._registDesignersPart5.UseVisualStyleBackColor = False
        '
        '_referDesignersPart5
        '
        Me._referDesignersPart5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referDesignersPart5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referDesignersPart5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referDesignersPart5.Location = New System.Drawing.Point(525, 901)
        Me._referDesignersPart5.Name = "_referDesignersPart5"
        Me._referDesignersPart5.Size = New System.Drawing.Size(67, 23)
        Me._referDesignersPart5.TabIndex = 20
        Me._referDesignersPart5.TabStop = False
        Me._referDesignersPart5.Text = "参照..."
        Me._referDesignersPart5.UseVisualStyleBackColor = False
        '
        '_registDesignersPart4
        '
        Me._registDesignersPart4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registDesignersPart4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registDesignersPart4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registDesignersPart4.Location = New System.Drawing.Point(525, 716)
        Me._registDesignersPart4.Name = "_registDesignersPart4"
        Me._registDesignersPart4.Size = New System.Drawing.Size(67, 23)
        Me._registDesignersPart4.TabIndex = 17
        Me._registDesignersPart4.TabStop = False
        Me._registDesignersPart4.Text = "登録..."
        Me._registDesignersPart4.UseVisualStyleBackColor = False
        '
        '_referDesignersPart4
        '
        Me._referDesignersPart4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referDesignersPart4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referDesignersPart4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referDesignersPart4.Location = New System.Drawing.Point(525, 687)
        Me._referDesignersPart4.Name = "_referDesignersPart4"
        Me._referDesignersPart4.Size = New System.Drawing.Size(67, 23)
        Me._referDesignersPart4.TabIndex = 16
        Me._referDesignersPart4.TabStop = False
        Me._referDesignersPart4.Text = "参照..."
        Me._referDesignersPart4.UseVisualStyleBackColor = False
        '
        '_registDesignersPart3
        '
        Me._registDesignersPart3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registDesignersPart3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registDesignersPart3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registDesignersPart3.Location = New System.Drawing.Point(525, 502)
        Me._registDesignersPart3.Name = "_registDesignersPart3"
        Me._registDesignersPart3.Size = New System.Drawing.Size(67, 23)
        Me._registDesignersPart3.TabIndex = 13
        Me._registDesignersPart3.TabStop = False
        Me._registDesignersPart3.Text = "登録..."
        Me._registDesignersPart3.UseVisualStyleBackColor = False
        '
        '_referDesignersPart3
        '
        Me._referDesignersPart3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referDesignersPart3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referDesignersPart3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referDesignersPart3.Location = New System.Drawing.Point(525, 473)
        Me._referDesignersPart3.Name = "_referDesignersPart3"
        Me._referDesignersPart3.Size = New System.Drawing.Size(67, 23)
        Me._referDesignersPart3.TabIndex = 12
        Me._referDesignersPart3.TabStop = False
        Me._referDesignersPart3.Text = "参照..."
        Me._referDesignersPart3.UseVisualStyleBackColor = False
        '
        '_registDesignersPart2
        '
        Me._registDesignersPart2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registDesignersPart2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registDesignersPart2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registDesignersPart2.Location = New System.Drawing.Point(525, 286)
        Me._registDesignersPart2.Name = "_registDesignersPart2"
        Me._registDesignersPart2.Size = New System.Drawing.Size(67, 23)
        Me._registDesignersPart2.TabIndex = 9
        Me._registDesignersPart2.TabStop = False
        Me._registDesignersPart2.Text = "登録..."
        Me._registDesignersPart2.UseVisualStyleBackColor = False
        '
        '_referDesignersPart2
        '
        Me._referDesignersPart2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referDesignersPart2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referDesignersPart2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referDesignersPart2.Location = New System.Drawing.Point(525, 257)
        Me._referDesignersPart2.Name = "_referDesignersPart2"
        Me._referDesignersPart2.Size = New System.Drawing.Size(67, 23)
        Me._referDesignersPart2.TabIndex = 8
        Me._referDesignersPart2.TabStop = False
        Me._referDesignersPart2.Text = "参照..."
        Me._referDesignersPart2.UseVisualStyleBackColor = False
        '
        '_designersMemo
        '
        Me._designersMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._designersMemo.Location = New System.Drawing.Point(10, 1120)
        Me._designersMemo.MaxLength = 256
        Me._designersMemo.Multiline = True
        Me._designersMemo.Name = "_designersMemo"
        Me._designersMemo.Size = New System.Drawing.Size(505, 55)
        Me._designersMemo.TabIndex = 23
        '
        '_registDesignersPart1
        '
        Me._registDesignersPart1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registDesignersPart1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registDesignersPart1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registDesignersPart1.Location = New System.Drawing.Point(525, 71)
        Me._registDesignersPart1.Name = "_registDesignersPart1"
        Me._registDesignersPart1.Size = New System.Drawing.Size(67, 23)
        Me._registDesignersPart1.TabIndex = 5
        Me._registDesignersPart1.TabStop = False
        Me._registDesignersPart1.Text = "登録..."
        Me._registDesignersPart1.UseVisualStyleBackColor = False
        '
        '_referDesignersPart1
        '
        Me._referDesignersPart1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referDesignersPart1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referDesignersPart1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referDesignersPart1.Location = New System.Drawing.Point(525, 42)
        Me._referDesignersPart1.Name = "_referDesignersPart1"
        Me._referDesignersPart1.Size = New System.Drawing.Size(67, 23)
        Me._referDesignersPart1.TabIndex = 4
        Me._referDesignersPart1.TabStop = False
        Me._referDesignersPart1.Text = "参照..."
        Me._referDesignersPart1.UseVisualStyleBackColor = False
        '
        '_pageManager
        '
        Me._pageManager.Controls.Add(Me.Panel1)
        Me._pageManager.Location = New System.Drawing.Point(4, 22)
        Me._pageManager.Name = "_pageManager"
        Me._pageManager.Padding = New System.Windows.Forms.Padding(3)
        Me._pageManager.Size = New System.Drawing.Size(1023, 698)
        Me._pageManager.TabIndex = 4
        Me._pageManager.Text = "代表以外の工事監理者"
        Me._pageManager.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me._scrollPanelManagers)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1017, 692)
        Me.Panel1.TabIndex = 2
        '
        '_scrollPanelManagers
        '
        Me._scrollPanelManagers.AutoScroll = True
        Me._scrollPanelManagers.BackColor = System.Drawing.SystemColors.Control
        Me._scrollPanelManagers.Controls.Add(Me._registManagersPart5)
        Me._scrollPanelManagers.Controls.Add(Me._referManagersPart5)
        Me._scrollPanelManagers.Controls.Add(Me._registManagersPart4)
        Me._scrollPanelManagers.Controls.Add(Me._referManagersPart4)
        Me._scrollPanelManagers.Controls.Add(Me._registManagersPart3)
        Me._scrollPanelManagers.Controls.Add(Me._referManagersPart3)
        Me._scrollPanelManagers.Controls.Add(Me._registManagersPart2)
        Me._scrollPanelManagers.Controls.Add(Me._referManagersPart2)
        Me._scrollPanelManagers.Controls.Add(Me._registManagersPart1)
        Me._scrollPanelManagers.Controls.Add(Me._referManagersPart1)
        Me._scrollPanelManagers.Controls.Add(Me.Label33)
        Me._scrollPanelManagers.Controls.Add(Me.Label32)
        Me._scrollPanelManagers.Controls.Add(Me.Label31)
        Me._scrollPanelManagers.Controls.Add(Me.Label30)
        Me._scrollPanelManagers.Controls.Add(Me.Label29)
        Me._scrollPanelManagers.Controls.Add(Me.Label4)
        Me._scrollPanelManagers.Controls.Add(Me.Label5)
        Me._scrollPanelManagers.Controls.Add(Me._managersPart5)
        Me._scrollPanelManagers.Controls.Add(Me._managersPart4)
        Me._scrollPanelManagers.Controls.Add(Me._managersPart3)
        Me._scrollPanelManagers.Controls.Add(Me._managersPart2)
        Me._scrollPanelManagers.Controls.Add(Me._managersPart1)
        Me._scrollPanelManagers.Controls.Add(Me._headerLabelManagersPart6)
        Me._scrollPanelManagers.Controls.Add(Me._headerLabelManagersPart5)
        Me._scrollPanelManagers.Controls.Add(Me._headerLabelManagersPart4)
        Me._scrollPanelManagers.Controls.Add(Me._headerLabelManagersPart3)
        Me._scrollPanelManagers.Controls.Add(Me._headerLabelManagersPart2)
        Me._scrollPanelManagers.Controls.Add(Me._headerLabelManagersPart1)
        Me._scrollPanelManagers.Controls.Add(Me._managersMemo)
        Me._scrollPanelManagers.Dock = System.Windows.Forms.DockStyle.Fill
        Me._scrollPanelManagers.Location = New System.Drawing.Point(0, 0)
        Me._scrollPanelManagers.Name = "_scrollPanelManagers"
        Me._scrollPanelManagers.Size = New System.Drawing.Size(1017, 692)
        Me._scrollPanelManagers.TabIndex = 2
        '
        '_registManagersPart5
        '
        Me._registManagersPart5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registManagersPart5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registManagersPart5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registManagersPart5.Location = New System.Drawing.Point(525, 930)
        Me._registManagersPart5.Name = "_registManagersPart5"
        Me._registManagersPart5.Size = New System.Drawing.Size(67, 23)
        Me._registManagersPart5.TabIndex = 267
        Me._registManagersPart5.TabStop = False
        Me._registManagersPart5.Text = "登録..."
        Me._registManagersPart5.UseVisualStyleBackColor = False
        '
        '_referManagersPart5
        '
        Me._referManagersPart5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referManagersPart5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referManagersPart5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referManagersPart5.Location = New System.Drawing.Point(525, 901)
        Me._referManagersPart5.Name = "_referManagersPart5"
        Me._referManagersPart5.Size = New System.Drawing.Size(67, 23)
        Me._referManagersPart5.TabIndex = 266
        Me._referManagersPart5.TabStop = False
        Me._referManagersPart5.Text = "参照..."
        Me._referManagersPart5.UseVisualStyleBackColor = False
        '
        '_registManagersPart4
        '
        Me._registManagersPart4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registManagersPart4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registManagersPart4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registManagersPart4.Location = New System.Drawing.Point(525, 716)
        Me._registManagersPart4.Name = "_registManagersPart4"
        Me._registManagersPart4.Size = New System.Drawing.Size(67, 23)
        Me._registManagersPart4.TabIndex = 265
        Me._registManagersPart4.TabStop = False
        Me._registManagersPart4.Text = "登録..."
        Me._registManagersPart4.UseVisualStyleBackColor = False
        '
        '_referManagersPart4
        '
        Me._referManagersPart4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referManagersPart4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referManagersPart4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referManagersPart4.Location = New System.Drawing.Point(525, 687)
        Me._referManagersPart4.Name = "_referManagersPart4"
        Me._referManagersPart4.Size = New System.Drawing.Size(67, 23)
        Me._referManagersPart4.TabIndex = 264
        Me._referManagersPart4.TabStop = False
        Me._referManagersPart4.Text = "参照..."
        Me._referManagersPart4.UseVisualStyleBackColor = False
        '
        '_registManagersPart3
        '
        Me._registManagersPart3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registManagersPart3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registManagersPart3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registManagersPart3.Location = New System.Drawing.Point(525, 502)
        Me._registManagersPart3.Name = "_registManagersPart3"
        Me._registManagersPart3.Size = New System.Drawing.Size(67, 23)
        Me._registManagersPart3.TabIndex = 263
        Me._registManagersPart3.TabStop = False
        Me._registManagersPart3.Text = "登録..."
        Me._registManagersPart3.UseVisualStyleBackColor = False
        '
        '_referManagersPart3
        '
        Me._referManagersPart3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referManagersPart3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referManagersPart3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referManagersPart3.Location = New System.Drawing.Point(525, 473)
        Me._referManagersPart3.Name = "_referManagersPart3"
        Me._referManagersPart3.Size = New System.Drawing.Size(67, 23)
        Me._referManagersPart3.TabIndex = 262
        Me._referManagersPart3.TabStop = False
        Me._referManagersPart3.Text = "参照..."
        Me._referManagersPart3.UseVisualStyleBackColor = False
        '
        '_registManagersPart2
        '
        Me._registManagersPart2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registManagersPart2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registManagersPart2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registManagersPart2.Location = New System.Drawing.Point(525, 286)
        Me._registManagersPart2.Name = "_registManagersPart2"
        Me._registManagersPart2.Size = New System.Drawing.Size(67, 23)
        Me._registManagersPart2.TabIndex = 261
        Me._registManagersPart2.TabStop = False
        Me._registManagersPart2.Text = "登録..."
        Me._registManagersPart2.UseVisualStyleBackColor = False
        '
        '_referManagersPart2
        '
        Me._referManagersPart2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referManagersPart2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referManagersPart2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referManagersPart2.Location = New System.Drawing.Point(525, 257)
        Me._referManagersPart2.Name = "_referManagersPart2"
        Me._referManagersPart2.Size = New System.Drawing.Size(67, 23)
        Me._referManagersPart2.TabIndex = 260
        Me._referManagersPart2.TabStop = False
        Me._referManagersPart2.Text = "参照..."
        Me._referManagersPart2.UseVisualStyleBackColor = False
        '
        '_registManagersPart1
        '
        Me._registManagersPart1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registManagersPart1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registManagersPart1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registManagersPart1.Location = New System.Drawing.Point(525, 71)
        Me._registManagersPart1.Name = "_registManagersPart1"
        Me._registManagersPart1.Size = New System.Drawing.Size(67, 23)
        Me._registManagersPart1.TabIndex = 259
        Me._registManagersPart1.TabStop = False
        Me._registManagersPart1.Text = "登録..."
        Me._registManagersPart1.UseVisualStyleBackColor = False
        '
        '_referManagersPart1
        '
        Me._referManagersPart1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referManagersPart1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referManagersPart1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referManagersPart1.Location = New System.Drawing.Point(525, 42)
        Me._referManagersPart1.Name = "_referManagersPart1"
        Me._referManagersPart1.Size = New System.Drawing.Size(67, 23)
        Me._referManagersPart1.TabIndex = 258
        Me._referManagersPart1.TabStop = False
        Me._referManagersPart1.Text = "参照..."
        Me._referManagersPart1.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Red
        Me.Label33.Location = New System.Drawing.Point(92, 1070)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(425, 12)
        Me.Label33.TabIndex = 257
        Me.Label33.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Red
        Me.Label32.Location = New System.Drawing.Point(92, 856)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(425, 12)
        Me.Label32.TabIndex = 257
        Me.Label32.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(92, 642)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(425, 12)
        Me.Label31.TabIndex = 257
        Me.Label31.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Red
        Me.Label30.Location = New System.Drawing.Point(92, 426)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(425, 12)
        Me.Label30.TabIndex = 257
        Me.Label30.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Red
        Me.Label29.Location = New System.Drawing.Point(92, 211)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(425, 12)
        Me.Label29.TabIndex = 257
        Me.Label29.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(523, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 50)
        Me.Label4.TabIndex = 250
        Me.Label4.Text = "※相互に　　コピー＆　ペースト　可能"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 1185)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 12)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Label5"
        Me.Label5.Visible = False
        '
        '_managersPart5
        '
        Me._managersPart5.AutoSize = True
        Me._managersPart5.Data = CType(resources.GetObject("_managersPart5.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._managersPart5.Location = New System.Drawing.Point(10, 901)
        Me._managersPart5.Name = "_managersPart5"
        Me._managersPart5.Size = New System.Drawing.Size(507, 166)
        Me._managersPart5.TabIndex = 28
        '
        '_managersPart4
        '
        Me._managersPart4.AutoSize = True
        Me._managersPart4.Data = CType(resources.GetObject("_managersPart4.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._managersPart4.Location = New System.Drawing.Point(10, 687)
        Me._managersPart4.Name = "_managersPart4"
        Me._managersPart4.Size = New System.Drawing.Size(507, 166)
        Me._managersPart4.TabIndex = 27
        '
        '_managersPart3
        '
        Me._managersPart3.AutoSize = True
        Me._managersPart3.Data = CType(resources.GetObject("_managersPart3.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._managersPart3.Location = New System.Drawing.Point(10, 473)
        Me._managersPart3.Name = "_managersPart3"
        Me._managersPart3.Size = New System.Drawing.Size(507, 166)
        Me._managersPart3.TabIndex = 26
        '
        '_managersPart2
        '
        Me._managersPart2.AutoSize = True
        Me._managersPart2.Data = CType(resources.GetObject("_managersPart2.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._managersPart2.Location = New System.Drawing.Point(10, 257)
        Me._managersPart2.Name = "_managersPart2"
        Me._managersPart2.Size = New System.Drawing.Size(507, 166)
        Me._managersPart2.TabIndex = 25
        '
        '_managersPart1
        '
        Me._managersPart1.AutoSize = True
        Me._managersPart1.Data = CType(resources.GetObject("_managersPart1.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._managersPart1.Location = New System.Drawing.Point(10, 42)
        Me._managersPart1.Name = "_managersPart1"
        Me._managersPart1.Size = New System.Drawing.Size(507, 166)
        Me._managersPart1.TabIndex = 24
        '
        '_headerLabelManagersPart6
        '
        Me._headerLabelManagersPart6.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelManagersPart6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelManagersPart6.Location = New System.Drawing.Point(10, 1085)
        Me._headerLabelManagersPart6.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelManagersPart6.Name = "_headerLabelManagersPart6"
        Me._headerLabelManagersPart6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelManagersPart6.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelManagersPart6.TabIndex = 22
        Me._headerLabelManagersPart6.Text = "その他必要な事項等"
        '
        '_headerLabelManagersPart5
        '
        Me._headerLabelManagersPart5.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelManagersPart5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelManagersPart5.Location = New System.Drawing.Point(10, 871)
        Me._headerLabelManagersPart5.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelManagersPart5.Name = "_headerLabelManagersPart5"
        Me._headerLabelManagersPart5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelManagersPart5.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelManagersPart5.TabIndex = 18
        Me._headerLabelManagersPart5.Text = "代表者以外の工事監理者５"
        '
        '_headerLabelManagersPart4
        '
        Me._headerLabelManagersPart4.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelManagersPart4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelManagersPart4.Location = New System.Drawing.Point(10, 657)
        Me._headerLabelManagersPart4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelManagersPart4.Name = "_headerLabelManagersPart4"
        Me._headerLabelManagersPart4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelManagersPart4.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelManagersPart4.TabIndex = 14
        Me._headerLabelManagersPart4.Text = "代表者以外の工事監理者４"
        '
        '_headerLabelManagersPart3
        '
        Me._headerLabelManagersPart3.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelManagersPart3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelManagersPart3.Location = New System.Drawing.Point(10, 441)
    End Sub


End Class
End Namespace
