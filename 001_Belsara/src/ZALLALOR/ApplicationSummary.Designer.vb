Namespace ZALLALOR
Partial Public Class ApplicationSummary
    Inherits WorkPageFormBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationSummary))
        Me._referContractor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referContractor.Location = New System.Drawing.Point(523, 246)
        Me._referContractor.Name = "_referContractor"
        Me._referContractor.Size = New System.Drawing.Size(67, 25)
        Me._referContractor.TabIndex = 17
        Me._referContractor.TabStop = False
        Me._referContractor.Text = "参照..."
        Me._referContractor.UseVisualStyleBackColor = False
        '
        '_registManager
        '
        Me._registManager.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registManager.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registManager.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registManager.Location = New System.Drawing.Point(523, 61)
        Me._registManager.Name = "_registManager"
        Me._registManager.Size = New System.Drawing.Size(67, 25)
        Me._registManager.TabIndex = 18
        Me._registManager.TabStop = False
        Me._registManager.Text = "登録..."
        Me._registManager.UseVisualStyleBackColor = False
        '
        '_registContractor
        '
        Me._registContractor.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registContractor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registContractor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registContractor.Location = New System.Drawing.Point(523, 275)
        Me._registContractor.Name = "_registContractor"
        Me._registContractor.Size = New System.Drawing.Size(67, 25)
        Me._registContractor.TabIndex = 18
        Me._registContractor.TabStop = False
        Me._registContractor.Text = "登録..."
        Me._registContractor.UseVisualStyleBackColor = False
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Red
        Me.Label49.Location = New System.Drawing.Point(523, 97)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(69, 50)
        Me.Label49.TabIndex = 249
        Me.Label49.Text = "※相互に　　コピー＆　ペースト　可能"
        '
        '_copyAgToDe
        '
        Me._copyAgToDe.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._copyAgToDe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._copyAgToDe.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._copyAgToDe.Location = New System.Drawing.Point(150, 470)
        Me._copyAgToDe.Name = "_copyAgToDe"
        Me._copyAgToDe.Size = New System.Drawing.Size(143, 23)
        Me._copyAgToDe.TabIndex = 10
        Me._copyAgToDe.Text = "代理者を設計者へコピー"
        Me._copyAgToDe.UseVisualStyleBackColor = False
        '
        '_copyApToCl
        '
        Me._copyApToCl.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._copyApToCl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._copyApToCl.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._copyApToCl.Location = New System.Drawing.Point(150, 226)
        Me._copyApToCl.Name = "_copyApToCl"
        Me._copyApToCl.Size = New System.Drawing.Size(143, 23)
        Me._copyApToCl.TabIndex = 5
        Me._copyApToCl.Text = "申請者を建築主へコピー"
        Me._copyApToCl.UseVisualStyleBackColor = False
        '
        '_scrollFooter
        '
        Me._scrollFooter.AutoSize = True
        Me._scrollFooter.Location = New System.Drawing.Point(8, 1171)
        Me._scrollFooter.Name = "_scrollFooter"
        Me._scrollFooter.Size = New System.Drawing.Size(70, 12)
        Me._scrollFooter.TabIndex = 0
        Me._scrollFooter.Text = "_scrollFooter"
        Me._scrollFooter.Visible = False
        '
        '_headerLabel5
        '
        Me._headerLabel5.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(10, 939)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 8, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(582, 20)
        Me._headerLabel5.TabIndex = 19
        Me._headerLabel5.Text = "５．設計住宅性能評価を希望する性能表示項目"
        '
        '_headerLabel4
        '
        Me._headerLabel4.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(10, 715)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(582, 20)
        Me._headerLabel4.TabIndex = 15
        Me._headerLabel4.Text = "４．設計者"
        '
        '_headerLabel2
        '
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(10, 255)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(582, 20)
        Me._headerLabel2.TabIndex = 6
        Me._headerLabel2.Text = "２．代理者"
        '
        '_headerLabel3
        '
        Me._headerLabel3.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(10, 499)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(582, 20)
        Me._headerLabel3.TabIndex = 11
        Me._headerLabel3.Text = "３．建築主"
        '
        '_headerLabel1
        '
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(10, 10)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(582, 18)
        Me._headerLabel1.TabIndex = 1
        Me._headerLabel1.Text = "１．申請者"
        '
        '_designer
        '
        Me._designer.AutoSize = True
        Me._designer.Data = CType(resources.GetObject("_designer.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._designer.Location = New System.Drawing.Point(10, 745)
        Me._designer.Name = "_designer"
        Me._designer.Size = New System.Drawing.Size(507, 166)
        Me._designer.TabIndex = 16
        '
        '_memo
        '
        Me._memo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._memo.Location = New System.Drawing.Point(10, 1114)
        Me._memo.MaxLength = 256
        Me._memo.Multiline = True
        Me._memo.Name = "_memo"
        Me._memo.Size = New System.Drawing.Size(505, 57)
        Me._memo.TabIndex = 0
        '
        '_registDesigner
        '
        Me._registDesigner.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registDesigner.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registDesigner.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registDesigner.Location = New System.Drawing.Point(525, 774)
        Me._registDesigner.Name = "_registDesigner"
        Me._registDesigner.Size = New System.Drawing.Size(67, 25)
        Me._registDesigner.TabIndex = 18
        Me._registDesigner.TabStop = False
        Me._registDesigner.Text = "登録..."
        Me._registDesigner.UseVisualStyleBackColor = False
        '
        '_referDesigner
        '
        Me._referDesigner.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referDesigner.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referDesigner.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referDesigner.Location = New System.Drawing.Point(525, 745)
        Me._referDesigner.Name = "_referDesigner"
        Me._referDesigner.Size = New System.Drawing.Size(67, 25)
        Me._referDesigner.TabIndex = 17
        Me._referDesigner.TabStop = False
        Me._referDesigner.Text = "参照..."
        Me._referDesigner.UseVisualStyleBackColor = False
        '
        '_registClient
        '
        Me._registClient.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registClient.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registClient.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registClient.Location = New System.Drawing.Point(525, 561)
        Me._registClient.Name = "_registClient"
        Me._registClient.Size = New System.Drawing.Size(67, 25)
        Me._registClient.TabIndex = 14
        Me._registClient.TabStop = False
        Me._registClient.Text = "登録..."
        Me._registClient.UseVisualStyleBackColor = False
        '
        '_referClient
        '
        Me._referClient.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referClient.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referClient.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referClient.Location = New System.Drawing.Point(525, 532)
        Me._referClient.Name = "_referClient"
        Me._referClient.Size = New System.Drawing.Size(67, 25)
        Me._referClient.TabIndex = 13
        Me._referClient.TabStop = False
        Me._referClient.Text = "参照..."
        Me._referClient.UseVisualStyleBackColor = False
        '
        '_client
        '
        Me._client.AutoSize = True
        Me._client.Data = CType(resources.GetObject("_client.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._client.Location = New System.Drawing.Point(10, 531)
        Me._client.Name = "_client"
        Me._client.Size = New System.Drawing.Size(507, 166)
        Me._client.TabIndex = 12
        '
        '_registAgent
        '
        Me._registAgent.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registAgent.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registAgent.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registAgent.Location = New System.Drawing.Point(525, 315)
        Me._registAgent.Name = "_registAgent"
        Me._registAgent.Size = New System.Drawing.Size(67, 25)
        Me._registAgent.TabIndex = 9
        Me._registAgent.TabStop = False
        Me._registAgent.Text = "登録..."
        Me._registAgent.UseVisualStyleBackColor = False
        '
        '_referAgent
        '
        Me._referAgent.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referAgent.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referAgent.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referAgent.Location = New System.Drawing.Point(525, 286)
        Me._referAgent.Name = "_referAgent"
        Me._referAgent.Size = New System.Drawing.Size(67, 25)
        Me._referAgent.TabIndex = 8
        Me._referAgent.TabStop = False
        Me._referAgent.Text = "参照..."
        Me._referAgent.UseVisualStyleBackColor = False
        '
        '_agent
        '
        Me._agent.AutoSize = True
        Me._agent.Data = CType(resources.GetObject("_agent.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._agent.Location = New System.Drawing.Point(10, 286)
        Me._agent.Name = "_agent"
        Me._agent.Size = New System.Drawing.Size(507, 166)
        Me._agent.TabIndex = 7
        '
        '_registApplicant
        '
        Me._registApplicant.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registApplicant.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registApplicant.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registApplicant.Location = New System.Drawing.Point(525, 71)
        Me._registApplicant.Name = "_registApplicant"
        Me._registApplicant.Size = New System.Drawing.Size(67, 23)
        Me._registApplicant.TabIndex = 4
        Me._registApplicant.TabStop = False
        Me._registApplicant.Text = "登録..."
        Me._registApplicant.UseVisualStyleBackColor = False
        '
        '_referApplicant
        '
        Me._referApplicant.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referApplicant.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referApplicant.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referApplicant.Location = New System.Drawing.Point(525, 42)
        Me._referApplicant.Name = "_referApplicant"
        Me._referApplicant.Size = New System.Drawing.Size(67, 23)
        Me._referApplicant.TabIndex = 3
        Me._referApplicant.TabStop = False
        Me._referApplicant.Text = "参照..."
        Me._referApplicant.UseVisualStyleBackColor = False
        '
        '_applicant
        '
        Me._applicant.AutoSize = True
        Me._applicant.Data = CType(resources.GetObject("_applicant.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._applicant.Location = New System.Drawing.Point(10, 42)
        Me._applicant.Name = "_applicant"
        Me._applicant.Size = New System.Drawing.Size(507, 166)
        Me._applicant.TabIndex = 2
        '
        '_pageApplicant
        '
        Me._pageApplicant.BackColor = System.Drawing.Color.Transparent
        Me._pageApplicant.Controls.Add(Me._scrollPanelApplicants)
        Me._pageApplicant.Location = New System.Drawing.Point(4, 22)
        Me._pageApplicant.Name = "_pageApplicant"
        Me._pageApplicant.Padding = New System.Windows.Forms.Padding(3)
        Me._pageApplicant.Size = New System.Drawing.Size(1023, 698)
        Me._pageApplicant.TabIndex = 1
        Me._pageApplicant.Text = "代表以外の申請者"
        Me._pageApplicant.UseVisualStyleBackColor = True
        '
        '_scrollPanelApplicants
        '
        Me._scrollPanelApplicants.AutoScroll = True
        Me._scrollPanelApplicants.BackColor = System.Drawing.SystemColors.Control
        Me._scrollPanelApplicants.Controls.Add(Me.Label18)
        Me._scrollPanelApplicants.Controls.Add(Me.Label17)
        Me._scrollPanelApplicants.Controls.Add(Me.Label16)
        Me._scrollPanelApplicants.Controls.Add(Me.Label15)
        Me._scrollPanelApplicants.Controls.Add(Me.Label14)
        Me._scrollPanelApplicants.Controls.Add(Me._transfer5)
        Me._scrollPanelApplicants.Controls.Add(Me._transfer4)
        Me._scrollPanelApplicants.Controls.Add(Me._transfer3)
        Me._scrollPanelApplicants.Controls.Add(Me._transfer2)
        Me._scrollPanelApplicants.Controls.Add(Me._transfer1)
        Me._scrollPanelApplicants.Controls.Add(Me.Label1)
        Me._scrollPanelApplicants.Controls.Add(Me._scrollFooterApplicants)
        Me._scrollPanelApplicants.Controls.Add(Me._applicantsPart5)
        Me._scrollPanelApplicants.Controls.Add(Me._applicantsMemo)
        Me._scrollPanelApplicants.Controls.Add(Me._applicantsPart4)
        Me._scrollPanelApplicants.Controls.Add(Me._headerLabelApplicantsPart6)
        Me._scrollPanelApplicants.Controls.Add(Me._applicantsPart3)
        Me._scrollPanelApplicants.Controls.Add(Me._applicantsPart2)
        Me._scrollPanelApplicants.Controls.Add(Me._applicantsPart1)
        Me._scrollPanelApplicants.Controls.Add(Me._headerLabelApplicantsPart5)
        Me._scrollPanelApplicants.Controls.Add(Me._headerLabelApplicantsPart4)
        Me._scrollPanelApplicants.Controls.Add(Me._headerLabelApplicantsPart3)
        Me._scrollPanelApplicants.Controls.Add(Me._headerLabelApplicantsPart2)
        Me._scrollPanelApplicants.Controls.Add(Me._headerLabelApplicantsPart1)
        Me._scrollPanelApplicants.Controls.Add(Me._registApplicantsPart5)
        Me._scrollPanelApplicants.Controls.Add(Me._referApplicantsPart5)
        Me._scrollPanelApplicants.Controls.Add(Me._registApplicantsPart4)
        Me._scrollPanelApplicants.Controls.Add(Me._referApplicantsPart4)
        Me._scrollPanelApplicants.Controls.Add(Me._registApplicantsPart3)
        Me._scrollPanelApplicants.Controls.Add(Me._referApplicantsPart3)
        Me._scrollPanelApplicants.Controls.Add(Me._registApplicantsPart2)
        Me._scrollPanelApplicants.Controls.Add(Me._referApplicantsPart2)
        Me._scrollPanelApplicants.Controls.Add(Me._registApplicantsPart1)
        Me._scrollPanelApplicants.Controls.Add(Me._referApplicantsPart1)
        Me._scrollPanelApplicants.Dock = System.Windows.Forms.DockStyle.Fill
        Me._scrollPanelApplicants.Location = New System.Drawing.Point(3, 3)
        Me._scrollPanelApplicants.Name = "_scrollPanelApplicants"
        Me._scrollPanelApplicants.Size = New System.Drawing.Size(1017, 692)
        Me._scrollPanelApplicants.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(92, 1070)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(425, 12)
        Me.Label18.TabIndex = 255
        Me.Label18.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(92, 856)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(425, 12)
        Me.Label17.TabIndex = 255
        Me.Label17.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(92, 642)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(425, 12)
        Me.Label16.TabIndex = 255
        Me.Label16.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(92, 426)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(425, 12)
        Me.Label15.TabIndex = 255
        Me.Label15.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(92, 211)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(425, 12)
        Me.Label14.TabIndex = 255
        Me.Label14.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        '_transfer5
        '
        Me._transfer5.Location = New System.Drawing.Point(527, 959)
        Me._transfer5.Name = "_transfer5"
        Me._transfer5.Size = New System.Drawing.Size(97, 44)
        Me._transfer5.TabIndex = 25
        Me._transfer5.TabStop = False
        Me._transfer5.Text = "申請書第一面に表記する"
        Me.tipsForSummary.SetToolTip(Me._transfer5, "申請者が複数の場合、代表者と代表者以外の申請者の、計2名を申請書へ表示することができます。")
        Me._transfer5.UseVisualStyleBackColor = True
        '
        '_transfer4
        '
        Me._transfer4.Location = New System.Drawing.Point(527, 745)
        Me._transfer4.Name = "_transfer4"
        Me._transfer4.Size = New System.Drawing.Size(97, 44)
        Me._transfer4.TabIndex = 20
        Me._transfer4.TabStop = False
        Me._transfer4.Text = "申請書第一面に表記する"
        Me.tipsForSummary.SetToolTip(Me._transfer4, "申請者が複数の場合、代表者と代表者以外の申請者の、計2名を申請書へ表示することができます。")
        Me._transfer4.UseVisualStyleBackColor = True
        '
        '_transfer3
        '
        Me._transfer3.Location = New System.Drawing.Point(527, 531)
        Me._transfer3.Name = "_transfer3"
        Me._transfer3.Size = New System.Drawing.Size(97, 44)
        Me._transfer3.TabIndex = 15
        Me._transfer3.TabStop = False
        Me._transfer3.Text = "申請書第一面に表記する"
        Me.tipsForSummary.SetToolTip(Me._transfer3, "申請者が複数の場合、代表者と代表者以外の申請者の、計2名を申請書へ表示することができます。")
        Me._transfer3.UseVisualStyleBackColor = True
        '
        '_transfer2
        '
        Me._transfer2.Location = New System.Drawing.Point(527, 315)
        Me._transfer2.Name = "_transfer2"
        Me._transfer2.Size = New System.Drawing.Size(97, 44)
        Me._transfer2.TabIndex = 10
        Me._transfer2.TabStop = False
        Me._transfer2.Text = "申請書第一面に表記する"
        Me.tipsForSummary.SetToolTip(Me._transfer2, "申請者が複数の場合、代表者と代表者以外の申請者の、計2名を申請書へ表示することができます。")
        Me._transfer2.UseVisualStyleBackColor = True
        '
        '_transfer1
        '
        Me._transfer1.Location = New System.Drawing.Point(527, 100)
        Me._transfer1.Name = "_transfer1"
        Me._transfer1.Size = New System.Drawing.Size(97, 44)
        Me._transfer1.TabIndex = 5
        Me._transfer1.TabStop = False
        Me._transfer1.Text = "申請書第一面に表記する"
        Me.tipsForSummary.SetToolTip(Me._transfer1, "申請者が複数の場合、代表者と代表者以外の申請者の、計2名を申請書へ表示することができます。")
        Me._transfer1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(523, 158)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 50)
        Me.Label1.TabIndex = 250
        Me.Label1.Text = "※相互に　　コピー＆　ペースト　可能"
        '
        '_scrollFooterApplicants
        '
        Me._scrollFooterApplicants.AutoSize = True
        Me._scrollFooterApplicants.Location = New System.Drawing.Point(12, 1163)
        Me._scrollFooterApplicants.Name = "_scrollFooterApplicants"
        Me._scrollFooterApplicants.Size = New System.Drawing.Size(124, 12)
        Me._scrollFooterApplicants.TabIndex = 28
        Me._scrollFooterApplicants.Text = "_scrollFooterApplicants"
        Me._scrollFooterApplicants.Visible = False
        '
        '_applicantsPart5
        '
        Me._applicantsPart5.AutoSize = True
        Me._applicantsPart5.Data = CType(resources.GetObject("_applicantsPart5.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._applicantsPart5.Location = New System.Drawing.Point(10, 901)
        Me._applicantsPart5.Name = "_applicantsPart5"
        Me._applicantsPart5.Size = New System.Drawing.Size(507, 166)
        Me._applicantsPart5.TabIndex = 22
        '
        '_applicantsMemo
        '
        Me._applicantsMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicantsMemo.Location = New System.Drawing.Point(10, 1106)
        Me._applicantsMemo.MaxLength = 256
        Me._applicantsMemo.Multiline = True
        Me._applicantsMemo.Name = "_applicantsMemo"
        Me._applicantsMemo.Size = New System.Drawing.Size(505, 55)
        Me._applicantsMemo.TabIndex = 27
        '
        '_applicantsPart4
        '
        Me._applicantsPart4.AutoSize = True
        Me._applicantsPart4.Data = CType(resources.GetObject("_applicantsPart4.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._applicantsPart4.Location = New System.Drawing.Point(10, 687)
        Me._applicantsPart4.Name = "_applicantsPart4"
        Me._applicantsPart4.Size = New System.Drawing.Size(507, 166)
        Me._applicantsPart4.TabIndex = 17
        '
        '_headerLabelApplicantsPart6
        '
        Me._headerLabelApplicantsPart6.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelApplicantsPart6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelApplicantsPart6.Location = New System.Drawing.Point(10, 1085)
        Me._headerLabelApplicantsPart6.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelApplicantsPart6.Name = "_headerLabelApplicantsPart6"
        Me._headerLabelApplicantsPart6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelApplicantsPart6.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelApplicantsPart6.TabIndex = 26
        Me._headerLabelApplicantsPart6.Text = "その他必要な事項等"
        '
        '_applicantsPart3
        '
        Me._applicantsPart3.AutoSize = True
        Me._applicantsPart3.Data = CType(resources.GetObject("_applicantsPart3.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._applicantsPart3.Location = New System.Drawing.Point(10, 473)
        Me._applicantsPart3.Name = "_applicantsPart3"
        Me._applicantsPart3.Size = New System.Drawing.Size(507, 166)
        Me._applicantsPart3.TabIndex = 12
        '
        '_applicantsPart2
        '
        Me._applicantsPart2.AutoSize = True
        Me._applicantsPart2.Data = CType(resources.GetObject("_applicantsPart2.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._applicantsPart2.Location = New System.Drawing.Point(10, 257)
        Me._applicantsPart2.Name = "_applicantsPart2"
        Me._applicantsPart2.Size = New System.Drawing.Size(507, 166)
        Me._applicantsPart2.TabIndex = 7
        '
        '_applicantsPart1
        '
        Me._applicantsPart1.AutoSize = True
        Me._applicantsPart1.Data = CType(resources.GetObject("_applicantsPart1.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._applicantsPart1.Location = New System.Drawing.Point(10, 42)
        Me._applicantsPart1.Name = "_applicantsPart1"
        Me._applicantsPart1.Size = New System.Drawing.Size(507, 166)
        Me._applicantsPart1.TabIndex = 2
        '
        '_headerLabelApplicantsPart5
        '
        Me._headerLabelApplicantsPart5.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelApplicantsPart5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelApplicantsPart5.Location = New System.Drawing.Point(10, 871)
        Me._headerLabelApplicantsPart5.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelApplicantsPart5.Name = "_headerLabelApplicantsPart5"
        Me._headerLabelApplicantsPart5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelApplicantsPart5.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelApplicantsPart5.TabIndex = 21
        Me._headerLabelApplicantsPart5.Text = "代表者以外の申請者５"
        '
        '_headerLabelApplicantsPart4
        '
        Me._headerLabelApplicantsPart4.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelApplicantsPart4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelApplicantsPart4.Location = New System.Drawing.Point(10, 657)
        Me._headerLabelApplicantsPart4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelApplicantsPart4.Name = "_headerLabelApplicantsPart4"
        Me._headerLabelApplicantsPart4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelApplicantsPart4.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelApplicantsPart4.TabIndex = 16
        Me._headerLabelApplicantsPart4.Text = "代表者以外の申請者４"
        '
        '_headerLabelApplicantsPart3
        '
        Me._headerLabelApplicantsPart3.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelApplicantsPart3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelApplicantsPart3.Location = New System.Drawing.Point(10, 441)
        Me._headerLabelApplicantsPart3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelApplicantsPart3.Name = "_headerLabelApplicantsPart3"
        Me._headerLabelApplicantsPart3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelApplicantsPart3.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelApplicantsPart3.TabIndex = 11
        Me._headerLabelApplicantsPart3.Text = "代表者以外の申請者３"
        '
        '_headerLabelApplicantsPart2
        '
        Me._headerLabelApplicantsPart2.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelApplicantsPart2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelApplicantsPart2.Location = New System.Drawing.Point(10, 226)
        Me._headerLabelApplicantsPart2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelApplicantsPart2.Name = "_headerLabelApplicantsPart2"
        Me._headerLabelApplicantsPart2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelApplicantsPart2.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelApplicantsPart2.TabIndex = 6
        Me._headerLabelApplicantsPart2.Text = "代表者以外の申請者２"
        '
        '_headerLabelApplicantsPart1
        '
        Me._headerLabelApplicantsPart1.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelApplicantsPart1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelApplicantsPart1.Location = New System.Drawing.Point(10, 10)
        Me._headerLabelApplicantsPart1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabelApplicantsPart1.Name = "_headerLabelApplicantsPart1"
        Me._headerLabelApplicantsPart1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelApplicantsPart1.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelApplicantsPart1.TabIndex = 1
        Me._headerLabelApplicantsPart1.Text = "代表者以外の申請者１"
        '
        '_registApplicantsPart5
        '
        Me._registApplicantsPart5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registApplicantsPart5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registApplicantsPart5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registApplicantsPart5.Location = New System.Drawing.Point(525, 930)
        Me._registApplicantsPart5.Name = "_registApplicantsPart5"
        Me._registApplicantsPart5.Size = New System.Drawing.Size(67, 23)
        Me._registApplicantsPart5.TabIndex = 24
        Me._registApplicantsPart5.TabStop = False
        Me._registApplicantsPart5.Text = "登録..."
        Me._registApplicantsPart5.UseVisualStyleBackColor = False
        '
        '_referApplicantsPart5
        '
        Me._referApplicantsPart5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referApplicantsPart5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referApplicantsPart5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referApplicantsPart5.Location = New System.Drawing.Point(525, 901)
        Me._referApplicantsPart5.Name = "_referApplicantsPart5"
        Me._referApplicantsPart5.Size = New System.Drawing.Size(67, 23)
        Me._referApplicantsPart5.TabIndex = 23
        Me._referApplicantsPart5.TabStop = False
        Me._referApplicantsPart5.Text = "参照..."
        Me._referApplicantsPart5.UseVisualStyleBackColor = False
        '
        '_registApplicantsPart4
        '
        Me._registApplicantsPart4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registApplicantsPart4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registApplicantsPart4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registApplicantsPart4.Location = New System.Drawing.Point(525, 716)
        Me._registApplicantsPart4.Name = "_registApplicantsPart4"
        Me._registApplicantsPart4.Size = New System.Drawing.Size(67, 23)
        Me._registApplicantsPart4.TabIndex = 19
        Me._registApplicantsPart4.TabStop = False
        Me._registApplicantsPart4.Text = "登録..."
        Me._registApplicantsPart4.UseVisualStyleBackColor = False
        '
        '_referApplicantsPart4
        '
        Me._referApplicantsPart4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referApplicantsPart4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referApplicantsPart4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referApplicantsPart4.Location = New System.Drawing.Point(525, 687)
        Me._referApplicantsPart4.Name = "_referApplicantsPart4"
        Me._referApplicantsPart4.Size = New System.Drawing.Size(67, 23)
        Me._referApplicantsPart4.TabIndex = 18
        Me._referApplicantsPart4.TabStop = False
        Me._referApplicantsPart4.Text = "参照..."
        Me._referApplicantsPart4.UseVisualStyleBackColor = False
        '
        '_registApplicantsPart3
        '
        Me._registApplicantsPart3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registApplicantsPart3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registApplicantsPart3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registApplicantsPart3.Location = New System.Drawing.Point(525, 502)
        Me._registApplicantsPart3.Name = "_registApplicantsPart3"
        Me._registApplicantsPart3.Size = New System.Drawing.Size(67, 23)
        Me._registApplicantsPart3.TabIndex = 14
        Me._registApplicantsPart3.TabStop = False
        Me._registApplicantsPart3.Text = "登録..."
        Me._registApplicantsPart3.UseVisualStyleBackColor = False
        '
        '_referApplicantsPart3
        '
        Me._referApplicantsPart3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referApplicantsPart3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referApplicantsPart3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referApplicantsPart3.Location = New System.Drawing.Point(525, 473)
        Me._referApplicantsPart3.Name = "_referApplicantsPart3"
        Me._referApplicantsPart3.Size = New System.Drawing.Size(67, 23)
        Me._referApplicantsPart3.TabIndex = 13
        Me._referApplicantsPart3.TabStop = False
        Me._referApplicantsPart3.Text = "参照..."
        Me._referApplicantsPart3.UseVisualStyleBackColor = False
        '
        '_registApplicantsPart2
        '
        Me._registApplicantsPart2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registApplicantsPart2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registApplicantsPart2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registApplicantsPart2.Location = New System.Drawing.Point(525, 286)
        Me._registApplicantsPart2.Name = "_registApplicantsPart2"
        Me._registApplicantsPart2.Size = New System.Drawing.Size(67, 23)
        Me._registApplicantsPart2.TabIndex = 9
        Me._registApplicantsPart2.TabStop = False
        Me._registApplicantsPart2.Text = "登録..."
        Me._registApplicantsPart2.UseVisualStyleBackColor = False
        '
        '_referApplicantsPart2
        '
        Me._referApplicantsPart2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referApplicantsPart2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referApplicantsPart2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referApplicantsPart2.Location = New System.Drawing.Point(525, 257)
        Me._referApplicantsPart2.Name = "_referApplicantsPart2"
        Me._referApplicantsPart2.Size = New System.Drawing.Size(67, 23)
        Me._referApplicantsPart2.TabIndex = 8
        Me._referApplicantsPart2.TabStop = False
        Me._referApplicantsPart2.Text = "参照..."
        Me._referApplicantsPart2.UseVisualStyleBackColor = False
        '
        '_registApplicantsPart1
        '
        Me._registApplicantsPart1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registApplicantsPart1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registApplicantsPart1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registApplicantsPart1.Location = New System.Drawing.Point(525, 71)
        Me._registApplicantsPart1.Name = "_registApplicantsPart1"
        Me._registApplicantsPart1.Size = New System.Drawing.Size(67, 23)
        Me._registApplicantsPart1.TabIndex = 4
        Me._registApplicantsPart1.TabStop = False
        Me._registApplicantsPart1.Text = "登録..."
        Me._registApplicantsPart1.UseVisualStyleBackColor = False
        '
        '_referApplicantsPart1
        '
        Me._referApplicantsPart1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._referApplicantsPart1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._referApplicantsPart1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._referApplicantsPart1.Location = New System.Drawing.Point(525, 42)
        Me._referApplicantsPart1.Name = "_referApplicantsPart1"
        Me._referApplicantsPart1.Size = New System.Drawing.Size(67, 23)
        Me._referApplicantsPart1.TabIndex = 3
        Me._referApplicantsPart1.TabStop = False
        Me._referApplicantsPart1.Text = "参照..."
        Me._referApplicantsPart1.UseVisualStyleBackColor = False
        '
        '_pageClient
        '
        Me._pageClient.BackColor = System.Drawing.Color.Transparent
        Me._pageClient.Controls.Add(Me._scrollPanelClients)
        Me._pageClient.Location = New System.Drawing.Point(4, 22)
        Me._pageClient.Name = "_pageClient"
        Me._pageClient.Padding = New System.Windows.Forms.Padding(3)
        Me._pageClient.Size = New System.Drawing.Size(1023, 698)
        Me._pageClient.TabIndex = 2
        Me._pageClient.Text = "代表以外の建築主"
        Me._pageClient.UseVisualStyleBackColor = True
        '
        '_scrollPanelClients
        '
        Me._scrollPanelClients.AutoScroll = True
        Me._scrollPanelClients.BackColor = System.Drawing.SystemColors.Control
        Me._scrollPanelClients.Controls.Add(Me.Label23)
        Me._scrollPanelClients.Controls.Add(Me.Label22)
        Me._scrollPanelClients.Controls.Add(Me.Label21)
        Me._scrollPanelClients.Controls.Add(Me.Label20)
        Me._scrollPanelClients.Controls.Add(Me.Label19)
        Me._scrollPanelClients.Controls.Add(Me.Label2)
        Me._scrollPanelClients.Controls.Add(Me._scrollFooterClients)
        Me._scrollPanelClients.Controls.Add(Me._clientsPart5)
        Me._scrollPanelClients.Controls.Add(Me._clientsPart4)
        Me._scrollPanelClients.Controls.Add(Me._clientsPart3)
        Me._scrollPanelClients.Controls.Add(Me._clientsPart2)
        Me._scrollPanelClients.Controls.Add(Me._clientsPart1)
        Me._scrollPanelClients.Controls.Add(Me._headerLabelClientsPart6)
        Me._scrollPanelClients.Controls.Add(Me._headerLabelClientsPart5)
        Me._scrollPanelClients.Controls.Add(Me._headerLabelClientsPart4)
        Me._scrollPanelClients.Controls.Add(Me._headerLabelClientsPart3)
        Me._scrollPanelClients.Controls.Add(Me._headerLabelClientsPart2)
        Me._scrollPanelClients.Controls.Add(Me._headerLabelClientsPart1)
        Me._scrollPanelClients.Controls.Add(Me._clientsMemo)
        Me._scrollPanelClients.Controls.Add(Me._registClientsPart5)
        Me._scrollPanelClients.Controls.Add(Me._referClientsPart5)
        Me._scrollPanelClients.Controls.Add(Me._registAgentsPart4)
        Me._scrollPanelClients.Controls.Add(Me._referAgentsPart4)
        Me._scrollPanelClients.Controls.Add(Me._registClientsPart3)
        Me._scrollPanelClients.Controls.Add(Me._referClientsPart3)
        Me._scrollPanelClients.Controls.Add(Me._registClientsPart2)
        Me._scrollPanelClients.Controls.Add(Me._referClientsPart2)
        Me._scrollPanelClients.Controls.Add(Me._registClientsPart1)
        Me._scrollPanelClients.Controls.Add(Me._referClientsPart1)
        Me._scrollPanelClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me._scrollPanelClients.Location = New System.Drawing.Point(3, 3)
        Me._scrollPanelClients.Name = "_scrollPanelClients"
        Me._scrollPanelClients.Size = New System.Drawing.Size(1017, 692)
        Me._scrollPanelClients.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(92, 1070)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(425, 12)
        Me.Label23.TabIndex = 256
        Me.Label23.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(92, 856)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(425, 12)
        Me.Label22.TabIndex = 256
        Me.Label22.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(92, 642)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(425, 12)
        Me.Label21.TabIndex = 256
        Me.Label21.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(92, 426)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(425, 12)
        Me.Label20.TabIndex = 256
        Me.Label20.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(92, 211)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(425, 12)
        Me.Label19.TabIndex = 256
        Me.Label19.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(523, 158)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 50)
        Me.Label2.TabIndex = 250
        Me.Label2.Text = "※相互に　　コピー＆　ペースト　可能"
        '
        '_scrollFooterClients
        '
        Me._scrollFooterClients.AutoSize = True
        Me._scrollFooterClients.Location = New System.Drawing.Point(10, 1177)
        Me._scrollFooterClients.Name = "_scrollFooterClients"
        Me._scrollFooterClients.Size = New System.Drawing.Size(106, 12)
        Me._scrollFooterClients.TabIndex = 23
        Me._scrollFooterClients.Text = "_scrollFooterClients"
        Me._scrollFooterClients.Visible = False
        '
        '_clientsPart5
        '
        Me._clientsPart5.AutoSize = True
        Me._clientsPart5.Data = CType(resources.GetObject("_clientsPart5.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._clientsPart5.Location = New System.Drawing.Point(10, 901)
        Me._clientsPart5.Name = "_clientsPart5"
        Me._clientsPart5.Size = New System.Drawing.Size(507, 166)
        Me._clientsPart5.TabIndex = 18
        '
        '_clientsPart4
        '
        Me._clientsPart4.AutoSize = True
        Me._clientsPart4.Data = CType(resources.GetObject("_clientsPart4.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._clientsPart4.Location = New System.Drawing.Point(10, 687)
        Me._clientsPart4.Name = "_clientsPart4"
        Me._clientsPart4.Size = New System.Drawing.Size(507, 166)
        Me._clientsPart4.TabIndex = 14
        '
        '_clientsPart3
        '
        Me._clientsPart3.AutoSize = True
        Me._clientsPart3.Data = CType(resources.GetObject("_clientsPart3.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._clientsPart3.Location = New System.Drawing.Point(10, 473)
        Me._clientsPart3.Name = "_clientsPart3"
        Me._clientsPart3.Size = New System.Drawing.Size(507, 166)
        Me._clientsPart3.TabIndex = 10
        '
        '_clientsPart2
        '
        Me._clientsPart2.AutoSize = True
        Me._clientsPart2.Data = CType(resources.GetObject("_clientsPart2.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._clientsPart2.Location = New System.Drawing.Point(10, 257)
        Me._clientsPart2.Name = "_clientsPart2"
        Me._clientsPart2.Size = New System.Drawing.Size(507, 166)
        Me._clientsPart2.TabIndex = 6
        '
        '_clientsPart1
        '
        Me._clientsPart1.AutoSize = True
        Me._clientsPart1.Data = CType(resources.GetObject("_clientsPart1.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._clientsPart1.Location = New System.Drawing.Point(10, 42)
        Me._clientsPart1.Name = "_clientsPart1"
        Me._clientsPart1.Size = New System.Drawing.Size(507, 166)
        Me._clientsPart1.TabIndex = 2
        '
        '_headerLabelClientsPart6
        '
        Me._headerLabelClientsPart6.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelClientsPart6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelClientsPart6.Location = New System.Drawing.Point(10, 1085)
        Me._headerLabelClientsPart6.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelClientsPart6.Name = "_headerLabelClientsPart6"
        Me._headerLabelClientsPart6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelClientsPart6.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelClientsPart6.TabIndex = 21
        Me._headerLabelClientsPart6.Text = "その他必要な事項等"
        '
        '_headerLabelClientsPart5
        '
        Me._headerLabelClientsPart5.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelClientsPart5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelClientsPart5.Location = New System.Drawing.Point(10, 871)
        Me._headerLabelClientsPart5.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelClientsPart5.Name = "_headerLabelClientsPart5"
        Me._headerLabelClientsPart5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabelClientsPart5.Size = New System.Drawing.Size(582, 18)
        Me._headerLabelClientsPart5.TabIndex = 17
        Me._headerLabelClientsPart5.Text = "代表者以外の建築主５"
        '
        '_headerLabelClientsPart4
        '
        Me._headerLabelClientsPart4.BackColor = System.Drawing.SystemColors.HotTrack
        Me._headerLabelClientsPart4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabelClientsPart4.Location = New System.Drawing.Point(10, 657)
        Me._headerLabelClientsPart4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 0)
        Me._headerLabelClientsPart4.Name = "_headerLabelClientsPart4"
        Me._headerLabelClientsPart4.Padding = New System.Windows.Forms.Padding(3)
    End Sub

End Class
End Namespace
