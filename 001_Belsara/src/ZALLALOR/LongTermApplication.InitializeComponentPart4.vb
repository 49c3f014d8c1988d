Namespace ZALLALOR

    Partial Public Class LongTermApplication
        Inherits LongTermWorkPageFormBase

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponentPart4()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LongTermApplication))

            '
            'Label74
            '
            Me.Label74.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label74.Location = New System.Drawing.Point(152, 24)
            Me.Label74.Margin = New System.Windows.Forms.Padding(0)
            Me.Label74.Name = "Label74"
            Me.Label74.Size = New System.Drawing.Size(150, 22)
            Me.Label74.TabIndex = 5
            Me.Label74.Text = "　　　年　　月　　日"
            Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Label76
            '
            Me.Label76.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Label76.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label76.Location = New System.Drawing.Point(1, 24)
            Me.Label76.Margin = New System.Windows.Forms.Padding(0)
            Me.Label76.Name = "Label76"
            Me.Label76.Size = New System.Drawing.Size(150, 22)
            Me.Label76.TabIndex = 4
            Me.Label76.Text = "　　　年　　月　　日"
            Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Label77
            '
            Me.Label77.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label77.Location = New System.Drawing.Point(303, 1)
            Me.Label77.Margin = New System.Windows.Forms.Padding(0)
            Me.Label77.Name = "Label77"
            Me.Label77.Size = New System.Drawing.Size(253, 22)
            Me.Label77.TabIndex = 3
            Me.Label77.Text = "決　裁　欄"
            Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label80
            '
            Me.Label80.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Label80.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label80.Location = New System.Drawing.Point(152, 1)
            Me.Label80.Margin = New System.Windows.Forms.Padding(0)
            Me.Label80.Name = "Label80"
            Me.Label80.Size = New System.Drawing.Size(150, 22)
            Me.Label80.TabIndex = 2
            Me.Label80.Text = "認　定　番　号　欄"
            Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label82
            '
            Me.Label82.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Label82.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label82.Location = New System.Drawing.Point(1, 1)
            Me.Label82.Margin = New System.Windows.Forms.Padding(0)
            Me.Label82.Name = "Label82"
            Me.Label82.Size = New System.Drawing.Size(150, 22)
            Me.Label82.TabIndex = 1
            Me.Label82.Text = "受　付　欄"
            Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'TableLayoutPanel6
            '
            Me.TableLayoutPanel6.AutoSize = True
            Me.TableLayoutPanel6.ColumnCount = 2
            Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
            Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel6.Controls.Add(Me._4nameTextbox, 1, 2)
            Me.TableLayoutPanel6.Controls.Add(Me._4applicantNameTextbox, 1, 1)
            Me.TableLayoutPanel6.Controls.Add(Me._4applicantAddressPanel, 1, 0)
            Me.TableLayoutPanel6.Controls.Add(Me.Label99, 0, 1)
            Me.TableLayoutPanel6.Controls.Add(Me.Label106, 0, 2)
            Me.TableLayoutPanel6.Controls.Add(Me.Label107, 0, 0)
            Me.TableLayoutPanel6.Location = New System.Drawing.Point(247, 150)
            Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
            Me.TableLayoutPanel6.RowCount = 3
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
            Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.TableLayoutPanel6.Size = New System.Drawing.Size(390, 87)
            Me.TableLayoutPanel6.TabIndex = 205
            '
            '_4nameTextbox
            '
            Me._4nameTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me._4nameTextbox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me._4nameTextbox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
            Me._4nameTextbox.Location = New System.Drawing.Point(160, 67)
            Me._4nameTextbox.Margin = New System.Windows.Forms.Padding(0)
            Me._4nameTextbox.MaxLength = 80
            Me._4nameTextbox.Name = "_4nameTextbox"
            Me._4nameTextbox.Size = New System.Drawing.Size(230, 20)
            Me._4nameTextbox.TabIndex = 286
            Me._4nameTextbox.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
            '
            '_4applicantNameTextbox
            '
            Me._4applicantNameTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me._4applicantNameTextbox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me._4applicantNameTextbox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
            Me._4applicantNameTextbox.Location = New System.Drawing.Point(160, 43)
            Me._4applicantNameTextbox.Margin = New System.Windows.Forms.Padding(0)
            Me._4applicantNameTextbox.MaxLength = 80
            Me._4applicantNameTextbox.Name = "_4applicantNameTextbox"
            Me._4applicantNameTextbox.Size = New System.Drawing.Size(230, 20)
            Me._4applicantNameTextbox.TabIndex = 285
            Me._4applicantNameTextbox.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
            '
            '_4applicantAddressPanel
            '
            Me._4applicantAddressPanel.Controls.Add(Me._4applicantAddressTextbox1)
            Me._4applicantAddressPanel.Controls.Add(Me._4applicantAddressTextbox2)
            Me._4applicantAddressPanel.Location = New System.Drawing.Point(160, 0)
            Me._4applicantAddressPanel.Margin = New System.Windows.Forms.Padding(0)
            Me._4applicantAddressPanel.Name = "_4applicantAddressPanel"
            Me._4applicantAddressPanel.Size = New System.Drawing.Size(230, 39)
            Me._4applicantAddressPanel.TabIndex = 284
            '
            '_4applicantAddressTextbox1
            '
            Me._4applicantAddressTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me._4applicantAddressTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me._4applicantAddressTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
            Me._4applicantAddressTextbox1.Location = New System.Drawing.Point(0, 0)
            Me._4applicantAddressTextbox1.Margin = New System.Windows.Forms.Padding(0)
            Me._4applicantAddressTextbox1.MaxLength = 80
            Me._4applicantAddressTextbox1.Name = "_4applicantAddressTextbox1"
            Me._4applicantAddressTextbox1.Size = New System.Drawing.Size(230, 20)
            Me._4applicantAddressTextbox1.TabIndex = 209
            Me._4applicantAddressTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
            '
            '_4applicantAddressTextbox2
            '
            Me._4applicantAddressTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me._4applicantAddressTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me._4applicantAddressTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
            Me._4applicantAddressTextbox2.Location = New System.Drawing.Point(0, 19)
            Me._4applicantAddressTextbox2.Margin = New System.Windows.Forms.Padding(0)
            Me._4applicantAddressTextbox2.MaxLength = 80
            Me._4applicantAddressTextbox2.Name = "_4applicantAddressTextbox2"
            Me._4applicantAddressTextbox2.Size = New System.Drawing.Size(230, 20)
            Me._4applicantAddressTextbox2.TabIndex = 210
            Me._4applicantAddressTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
            '
            'Label99
            '
            Me.Label99.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label99.Location = New System.Drawing.Point(0, 43)
            Me.Label99.Margin = New System.Windows.Forms.Padding(0)
            Me.Label99.Name = "Label99"
            Me.Label99.Size = New System.Drawing.Size(147, 20)
            Me.Label99.TabIndex = 4
            Me.Label99.Text = "申請者の氏名又は名称"
            Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Label106
            '
            Me.Label106.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label106.Location = New System.Drawing.Point(0, 67)
            Me.Label106.Margin = New System.Windows.Forms.Padding(0)
            Me.Label106.Name = "Label106"
            Me.Label106.Size = New System.Drawing.Size(160, 20)
            Me.Label106.TabIndex = 2
            Me.Label106.Text = "代表者の氏名"
            Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Label107
            '
            Me.Label107.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label107.Location = New System.Drawing.Point(0, 0)
            Me.Label107.Margin = New System.Windows.Forms.Padding(0)
            Me.Label107.Name = "Label107"
            Me.Label107.Size = New System.Drawing.Size(160, 39)
            Me.Label107.TabIndex = 1
            Me.Label107.Text = "申請者の住所又は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "主たる事業所の所在地"
            Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            '_4destinationTextbox
            '
            Me._4destinationTextbox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me._4destinationTextbox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
            Me._4destinationTextbox.Location = New System.Drawing.Point(41, 117)
            Me._4destinationTextbox.MaxLength = 30
            Me._4destinationTextbox.Name = "_4destinationTextbox"
            Me._4destinationTextbox.Size = New System.Drawing.Size(231, 20)
            Me._4destinationTextbox.TabIndex = 204
            Me._4destinationTextbox.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
            '
            'Label108
            '
            Me.Label108.AutoSize = True
            Me.Label108.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label108.Location = New System.Drawing.Point(237, 55)
            Me.Label108.Name = "Label108"
            Me.Label108.Size = New System.Drawing.Size(189, 13)
            Me.Label108.TabIndex = 0
            Me.Label108.Text = "認　　定　　申　　請　　書"
            '
            '_4typeLabel
            '
            Me._4typeLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me._4typeLabel.Location = New System.Drawing.Point(222, 70)
            Me._4typeLabel.Name = "_4typeLabel"
            Me._4typeLabel.Size = New System.Drawing.Size(217, 25)
            Me._4typeLabel.TabIndex = 0
            Me._4typeLabel.Text = "（新築／増築・改築）"
            Me._4typeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label111
            '
            Me.Label111.AutoSize = True
            Me.Label111.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label111.Location = New System.Drawing.Point(292, 34)
            Me.Label111.Name = "Label111"
            Me.Label111.Size = New System.Drawing.Size(77, 13)
            Me.Label111.TabIndex = 0
            Me.Label111.Text = "（第一面）"
            '
            'Label112
            '
            Me.Label112.AutoSize = True
            Me.Label112.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label112.Location = New System.Drawing.Point(13, 487)
            Me.Label112.Name = "Label112"
            Me.Label112.Size = New System.Drawing.Size(63, 13)
            Me.Label112.TabIndex = 0
            Me.Label112.Text = "（注意）"
            '
            'Label113
            '
            Me.Label113.AutoSize = True
            Me.Label113.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label113.Location = New System.Drawing.Point(13, 322)
            Me.Label113.Name = "Label113"
            Me.Label113.Size = New System.Drawing.Size(245, 13)
            Me.Label113.TabIndex = 0
            Me.Label113.Text = "（本欄には記入しないでください。）"
            '
            'Label115
            '
            Me.Label115.AutoSize = True
            Me.Label115.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label115.Location = New System.Drawing.Point(13, 604)
            Me.Label115.Name = "Label115"
            Me.Label115.Size = New System.Drawing.Size(497, 13)
            Me.Label115.TabIndex = 0
            Me.Label115.Text = "３．第三面を申請に係る住戸（認定を求める住戸）ごとに作成してください。"
            '
            'Label116
            '
            Me.Label116.AutoSize = True
            Me.Label116.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label116.Location = New System.Drawing.Point(14, 552)
            Me.Label116.Name = "Label116"
            Me.Label116.Size = New System.Drawing.Size(623, 39)
            Me.Label116.TabIndex = 0
            Me.Label116.Text = "２．申請者（法第５条第４項に基づく申請にあっては、区分所有住宅分譲事業者、同条第" & _
                "５項に基" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "づく申請にあっては区分所有住宅の管理者等）が法人である場合には、代" & _
                "表者の氏名を併せて記" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "載してください。"
            '
            'Label117
            '
            Me.Label117.AutoSize = True
            Me.Label117.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label117.Location = New System.Drawing.Point(14, 512)
            Me.Label117.Name = "Label117"
            Me.Label117.Size = New System.Drawing.Size(623, 26)
            Me.Label117.TabIndex = 0
            Me.Label117.Text = "１．この様式において、「共同住宅等」とは、共同住宅、長屋その他の一戸建ての住宅以" & _
                "外の住宅" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "をいいます。"
            '
            'Label118
            '
            Me.Label118.AutoSize = True
            Me.Label118.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label118.Location = New System.Drawing.Point(13, 273)
            Me.Label118.Name = "Label118"
            Me.Label118.Size = New System.Drawing.Size(637, 26)
            Me.Label118.TabIndex = 0
            Me.Label118.Text = "　長期優良住宅の普及の促進に関する法律第５条 第４項 の規定に基づき、長期優良住宅" & _
                "建築等" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "計画について認定を申請します。この申請書及び添付図書に記載の事項は、事実" & _
                "に相違ありません。"
            '
            'Label119
            '
            Me.Label119.AutoSize = True
            Me.Label119.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label119.Location = New System.Drawing.Point(13, 13)
            Me.Label119.Name = "Label119"
            Me.Label119.Size = New System.Drawing.Size(371, 13)
            Me.Label119.TabIndex = 0
            Me.Label119.Text = "第一号の二様式（第二条関係）（日本産業規格Ａ列４番）"
            '
            '_sheetType4SecondSideTabPage
            '
            Me._sheetType4SecondSideTabPage.AutoScroll = True
            Me._sheetType4SecondSideTabPage.Controls.Add(Me._4containerSecondSidePanel)
            Me._sheetType4SecondSideTabPage.Location = New System.Drawing.Point(4, 22)
            Me._sheetType4SecondSideTabPage.Margin = New System.Windows.Forms.Padding(0)
            Me._sheetType4SecondSideTabPage.Name = "_sheetType4SecondSideTabPage"
            Me._sheetType4SecondSideTabPage.Size = New System.Drawing.Size(684, 564)
            Me._sheetType4SecondSideTabPage.TabIndex = 4
            Me._sheetType4SecondSideTabPage.Text = "第二面"
            Me._sheetType4SecondSideTabPage.UseVisualStyleBackColor = True
            '
            '_4containerSecondSidePanel
            '
            Me._4containerSecondSidePanel.BackColor = System.Drawing.SystemColors.Control
            Me._4containerSecondSidePanel.Controls.Add(Me.Label201)
            Me._4containerSecondSidePanel.Controls.Add(Me.Label189)
            Me._4containerSecondSidePanel.Controls.Add(Me.Label120)
            Me._4containerSecondSidePanel.Controls.Add(Me.Label121)
            Me._4containerSecondSidePanel.Controls.Add(Me.Label122)
            Me._4containerSecondSidePanel.Controls.Add(Me.Label123)
            Me._4containerSecondSidePanel.Controls.Add(Me.Label124)
            Me._4containerSecondSidePanel.Controls.Add(Me.TableLayoutPanel7)
            Me._4containerSecondSidePanel.Controls.Add(Me.Label183)
            Me._4containerSecondSidePanel.Controls.Add(Me.Label184)
            Me._4containerSecondSidePanel.Controls.Add(Me.Label185)
            Me._4containerSecondSidePanel.Controls.Add(Me.Label186)
            Me._4containerSecondSidePanel.Location = New System.Drawing.Point(6, 6)
            Me._4containerSecondSidePanel.Margin = New System.Windows.Forms.Padding(0)
            Me._4containerSecondSidePanel.Name = "_4containerSecondSidePanel"
            Me._4containerSecondSidePanel.Size = New System.Drawing.Size(654, 960)
            Me._4containerSecondSidePanel.TabIndex = 143
            '
            'Label201
            '
            Me.Label201.AutoSize = True
            Me.Label201.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label201.Location = New System.Drawing.Point(34, 825)
            Me.Label201.Name = "Label201"
            Me.Label201.Size = New System.Drawing.Size(595, 78)
            Me.Label201.TabIndex = 13
            Me.Label201.Text = resources.GetString("Label201.Text")
            '
            'Label189
            '
            Me.Label189.AutoSize = True
            Me.Label189.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label189.Location = New System.Drawing.Point(36, 655)
            Me.Label189.Name = "Label189"
            Me.Label189.Size = New System.Drawing.Size(595, 39)
            Me.Label189.TabIndex = 12
            Me.Label189.Text = "２．【９．長期使用構造等に係る構造及び設備の概要】の欄について、【11．住宅の品" & _
                "質確保" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　の促進等に関する法律第６条の２第５項の適用の有無】の欄で「無」に" & _
                "「レ」マークを入れ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　た場合においては、設計内容説明書を提出してください。"
            Me.Label189.Visible = False
            '
            'Label120
            '
            Me.Label120.AutoSize = True
            Me.Label120.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label120.Location = New System.Drawing.Point(28, 612)
            Me.Label120.Name = "Label120"
            Me.Label120.Size = New System.Drawing.Size(63, 13)
            Me.Label120.TabIndex = 9
            Me.Label120.Text = "（注意）"
            '
            'Label121
            '
            Me.Label121.AutoSize = True
            Me.Label121.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label121.Location = New System.Drawing.Point(34, 913)
            Me.Label121.Name = "Label121"
            Me.Label121.Size = New System.Drawing.Size(595, 26)
            Me.Label121.TabIndex = 10
            Me.Label121.Text = "４．この面は、建築確認等他の制度の申請書の写しに必要事項を補うこと等により記載" & _
                "すべき" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "事項の全てが明示された別の書面をもって代えることができます。"
            '
            'Label122
            '
            Me.Label122.AutoSize = True
            Me.Label122.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label122.Location = New System.Drawing.Point(34, 753)
            Me.Label122.Name = "Label122"
            Me.Label122.Size = New System.Drawing.Size(595, 65)
            Me.Label122.TabIndex = 8
            Me.Label122.Text = "３．【11. 住宅の品質確保の促進等に関する法律第６条の２第５項の適用の有無】の欄は、" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "住宅の品質確保の促進等に関する法律第６条の２第３項又は第４項の規定により、その" & _
                "住宅の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "構造及び設備が長期使用構造等である旨が記載された確認書若しくは住宅性能評価" & _
                "書又はこれ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "らの写しを添付して申請する場合においては「有」に、添付しないで申請する場合にお" & _
                "いては" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「無」に「レ」マークを入れてください。"
            '
            'Label123
            '
            Me.Label123.AutoSize = True
            Me.Label123.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label123.Location = New System.Drawing.Point(34, 703)
            Me.Label123.Name = "Label123"
            Me.Label123.Size = New System.Drawing.Size(595, 39)
            Me.Label123.TabIndex = 6
            Me.Label123.Text = "２．【10．確認の特例】の欄は、認定の申請に併せて建築基準法（昭和２５年法律第２０" & _
                "１" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "号）第６条第１項の規定による確認申請書を提出して適合審査を受けるよう申し出る場" & _
                "合にお" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "いては「有」に、申し出ない場合においては「無」に「レ」マークを入れてください。"
            '
            'Label124
            '
            Me.Label124.AutoSize = True
            Me.Label124.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label124.Location = New System.Drawing.Point(35, 631)
            Me.Label124.Name = "Label124"
            Me.Label124.Size = New System.Drawing.Size(581, 13)
            Me.Label124.TabIndex = 7
            Me.Label124.Text = "１．【６．建て方】の欄は、該当するチェックボックスに「レ」マークを入れてください" & _
                "。"
            '
            'TableLayoutPanel7
            '
            Me.TableLayoutPanel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.TableLayoutPanel7.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
            Me.TableLayoutPanel7.ColumnCount = 1
            Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel27, 0, 11)
            Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel24, 0, 5)
            Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel14, 0, 0)
            Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel15, 0, 2)
            Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel16, 0, 4)
            Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel17, 0, 3)
            Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel18, 0, 1)
            Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel19, 0, 10)
            Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel20, 0, 9)
            Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel21, 0, 8)
            Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel22, 0, 7)
            Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel23, 0, 6)
            Me.TableLayoutPanel7.Location = New System.Drawing.Point(38, 101)
            Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
            Me.TableLayoutPanel7.RowCount = 12
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.TableLayoutPanel7.Size = New System.Drawing.Size(586, 498)
            Me.TableLayoutPanel7.TabIndex = 5
            '
            'FlowLayoutPanel27
            '
            Me.FlowLayoutPanel27.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.FlowLayoutPanel27.Controls.Add(Me.Label196)
            Me.FlowLayoutPanel27.Controls.Add(Me.Label197)
            Me.FlowLayoutPanel27.Controls.Add(Me.Panel35)
            Me.FlowLayoutPanel27.Location = New System.Drawing.Point(1, 453)
            Me.FlowLayoutPanel27.Margin = New System.Windows.Forms.Padding(0)
            Me.FlowLayoutPanel27.Name = "FlowLayoutPanel27"
            Me.FlowLayoutPanel27.Size = New System.Drawing.Size(580, 42)
            Me.FlowLayoutPanel27.TabIndex = 37
            '
            'Label196
            '
            Me.FlowLayoutPanel27.SetFlowBreak(Me.Label196, True)
            Me.Label196.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label196.Location = New System.Drawing.Point(0, 0)
            Me.Label196.Margin = New System.Windows.Forms.Padding(0)
            Me.Label196.Name = "Label196"
            Me.Label196.Size = New System.Drawing.Size(577, 20)
            Me.Label196.TabIndex = 9
            Me.Label196.Text = "【12．マンションの管理の適正化の推進に関する法律第５条の８に規定する認定管理計画"
            Me.Label196.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Label197
            '
            Me.Label197.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label197.Location = New System.Drawing.Point(0, 20)
            Me.Label197.Margin = New System.Windows.Forms.Padding(0)
            Me.Label197.Name = "Label197"
            Me.Label197.Size = New System.Drawing.Size(315, 20)
            Me.Label197.TabIndex = 16
            Me.Label197.Text = "　　の有無】"
            Me.Label197.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Panel35
            '
            Me.Panel35.Controls.Add(Me._4apartmentManageCheckbox)
            Me.Panel35.Controls.Add(Me._4noApartmentManageCheckbox)
            Me.FlowLayoutPanel27.SetFlowBreak(Me.Panel35, True)
            Me.Panel35.Location = New System.Drawing.Point(315, 20)
            Me.Panel35.Margin = New System.Windows.Forms.Padding(0)
            Me.Panel35.Name = "Panel35"
            Me.Panel35.Size = New System.Drawing.Size(120, 20)
            Me.Panel35.TabIndex = 17
            '
            '_4apartmentManageCheckbox
            '
            Me._4apartmentManageCheckbox.AutoSize = True
            Me._4apartmentManageCheckbox.BackColor = System.Drawing.SystemColors.Control
            Me._4apartmentManageCheckbox.Location = New System.Drawing.Point(72, 3)
            Me._4apartmentManageCheckbox.Margin = New System.Windows.Forms.Padding(0)
            Me._4apartmentManageCheckbox.Name = "_4apartmentManageCheckbox"
            Me._4apartmentManageCheckbox.Size = New System.Drawing.Size(36, 16)
            Me._4apartmentManageCheckbox.TabIndex = 4
            Me._4apartmentManageCheckbox.Text = "有"
            Me._4apartmentManageCheckbox.UseVisualStyleBackColor = False
            '
            '_4noApartmentManageCheckbox
            '
            Me._4noApartmentManageCheckbox.AutoSize = True
            Me._4noApartmentManageCheckbox.BackColor = System.Drawing.SystemColors.Control
            Me._4noApartmentManageCheckbox.Location = New System.Drawing.Point(14, 3)
            Me._4noApartmentManageCheckbox.Margin = New System.Windows.Forms.Padding(0)
            Me._4noApartmentManageCheckbox.Name = "_4noApartmentManageCheckbox"
            Me._4noApartmentManageCheckbox.Size = New System.Drawing.Size(36, 16)
            Me._4noApartmentManageCheckbox.TabIndex = 3
            Me._4noApartmentManageCheckbox.Text = "無"
            Me._4noApartmentManageCheckbox.UseVisualStyleBackColor = False
            '
            'FlowLayoutPanel24
            '
            Me.FlowLayoutPanel24.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.FlowLayoutPanel24.Controls.Add(Me.Label165)
            Me.FlowLayoutPanel24.Controls.Add(Me.Label175)
            Me.FlowLayoutPanel24.Controls.Add(Me.Label176)
            Me.FlowLayoutPanel24.Controls.Add(Me._4unitAmount)
            Me.FlowLayoutPanel24.Controls.Add(Me.Label178)
            Me.FlowLayoutPanel24.Controls.Add(Me.Label179)
            Me.FlowLayoutPanel24.Controls.Add(Me.Label180)
            Me.FlowLayoutPanel24.Controls.Add(Me._4targetAmount)
            Me.FlowLayoutPanel24.Controls.Add(Me.Label182)
            Me.FlowLayoutPanel24.Location = New System.Drawing.Point(1, 106)
            Me.FlowLayoutPanel24.Margin = New System.Windows.Forms.Padding(0)
            Me.FlowLayoutPanel24.Name = "FlowLayoutPanel24"
            Me.FlowLayoutPanel24.Size = New System.Drawing.Size(580, 61)
            Me.FlowLayoutPanel24.TabIndex = 35
            '
            'Label165
            '
            Me.FlowLayoutPanel24.SetFlowBreak(Me.Label165, True)
            Me.Label165.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label165.Location = New System.Drawing.Point(0, 0)
            Me.Label165.Margin = New System.Windows.Forms.Padding(0)
            Me.Label165.Name = "Label165"
            Me.Label165.Size = New System.Drawing.Size(110, 20)
            Me.Label165.TabIndex = 9
            Me.Label165.Text = "【６．建て方】"
            Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Label175
            '
            Me.Label175.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label175.Location = New System.Drawing.Point(0, 20)
            Me.Label175.Margin = New System.Windows.Forms.Padding(0)
            Me.Label175.Name = "Label175"
            Me.Label175.Size = New System.Drawing.Size(120, 20)
            Me.Label175.TabIndex = 26
            Me.Label175.Text = "　　【住戸の数】"
            Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Label176
            '
            Me.Label176.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label176.Location = New System.Drawing.Point(120, 20)
            Me.Label176.Margin = New System.Windows.Forms.Padding(0)
            Me.Label176.Name = "Label176"
            Me.Label176.Size = New System.Drawing.Size(130, 20)
            Me.Label176.TabIndex = 27
            Me.Label176.Text = "建築物全体"
            Me.Label176.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            '_4unitAmount
            '
            Me._4unitAmount.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me._4unitAmount.Location = New System.Drawing.Point(250, 20)
            Me._4unitAmount.Margin = New System.Windows.Forms.Padding(0)
            Me._4unitAmount.Name = "_4unitAmount"
            Me._4unitAmount.Size = New System.Drawing.Size(60, 20)
            Me._4unitAmount.TabIndex = 28
            Me._4unitAmount.Text = "999,999"
            Me._4unitAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label178
            '
            Me.FlowLayoutPanel24.SetFlowBreak(Me.Label178, True)
            Me.Label178.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label178.Location = New System.Drawing.Point(310, 20)
            Me.Label178.Margin = New System.Windows.Forms.Padding(0)
            Me.Label178.Name = "Label178"
            Me.Label178.Size = New System.Drawing.Size(25, 20)
            Me.Label178.TabIndex = 29
            Me.Label178.Text = "戸"
            Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Label179
            '
            Me.Label179.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label179.Location = New System.Drawing.Point(0, 40)
            Me.Label179.Margin = New System.Windows.Forms.Padding(0)
            Me.Label179.Name = "Label179"
            Me.Label179.Size = New System.Drawing.Size(120, 20)
            Me.Label179.TabIndex = 30
            Me.Label179.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Label180
            '
            Me.Label180.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label180.Location = New System.Drawing.Point(120, 40)
            Me.Label180.Margin = New System.Windows.Forms.Padding(0)
            Me.Label180.Name = "Label180"
            Me.Label180.Size = New System.Drawing.Size(130, 20)
            Me.Label180.TabIndex = 31
            Me.Label180.Text = "認定申請対象住戸"
            Me.Label180.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            '_4targetAmount
            '
            Me._4targetAmount.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me._4targetAmount.Location = New System.Drawing.Point(250, 40)
            Me._4targetAmount.Margin = New System.Windows.Forms.Padding(0)
            Me._4targetAmount.Name = "_4targetAmount"
            Me._4targetAmount.Size = New System.Drawing.Size(60, 20)
            Me._4targetAmount.TabIndex = 32
            Me._4targetAmount.Text = "999,999"
            Me._4targetAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label182
            '
            Me.FlowLayoutPanel24.SetFlowBreak(Me.Label182, True)
            Me.Label182.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label182.Location = New System.Drawing.Point(310, 40)
            Me.Label182.Margin = New System.Windows.Forms.Padding(0)
            Me.Label182.Name = "Label182"
            Me.Label182.Size = New System.Drawing.Size(25, 20)
            Me.Label182.TabIndex = 33
            Me.Label182.Text = "戸"
            Me.Label182.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'FlowLayoutPanel14
            '
            Me.FlowLayoutPanel14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.FlowLayoutPanel14.Controls.Add(Me.Label125)
            Me.FlowLayoutPanel14.Controls.Add(Me._4adress)
            Me.FlowLayoutPanel14.Location = New System.Drawing.Point(1, 1)
            Me.FlowLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
            Me.FlowLayoutPanel14.Name = "FlowLayoutPanel14"
            Me.FlowLayoutPanel14.Size = New System.Drawing.Size(580, 20)
            Me.FlowLayoutPanel14.TabIndex = 34
            '
            'Label125
            '
            Me.Label125.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label125.Location = New System.Drawing.Point(0, 0)
            Me.Label125.Margin = New System.Windows.Forms.Padding(0)
            Me.Label125.Name = "Label125"
            Me.Label125.Size = New System.Drawing.Size(141, 20)
            Me.Label125.TabIndex = 9
            Me.Label125.Text = "【１．地名地番】"
            Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            '_4adress
            '
            Me._4adress.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me._4adress.Location = New System.Drawing.Point(141, 0)
            Me._4adress.Margin = New System.Windows.Forms.Padding(0)
            Me._4adress.Name = "_4adress"
            Me._4adress.Size = New System.Drawing.Size(436, 20)
            Me._4adress.TabIndex = 33
            Me._4adress.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
            Me._4adress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'FlowLayoutPanel15
            '
            Me.FlowLayoutPanel15.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.FlowLayoutPanel15.Controls.Add(Me.Label127)
            Me.FlowLayoutPanel15.Controls.Add(Me.Panel11)
            Me.FlowLayoutPanel15.Location = New System.Drawing.Point(1, 43)
            Me.FlowLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
            Me.FlowLayoutPanel15.Name = "FlowLayoutPanel15"
            Me.FlowLayoutPanel15.Size = New System.Drawing.Size(580, 20)
            Me.FlowLayoutPanel15.TabIndex = 33
            '
            'Label127
            '
            Me.Label127.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label127.Location = New System.Drawing.Point(0, 0)
            Me.Label127.Margin = New System.Windows.Forms.Padding(0)
            Me.Label127.Name = "Label127"
            Me.Label127.Size = New System.Drawing.Size(130, 20)
            Me.Label127.TabIndex = 9
            Me.Label127.Text = "【３．工事種別】"
            Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Panel11
            '
            Me.Panel11.Controls.Add(Me.CheckBox1)
            Me.Panel11.Controls.Add(Me._4newConstructionCheckBox)
            Me.FlowLayoutPanel15.SetFlowBreak(Me.Panel11, True)
            Me.Panel11.Location = New System.Drawing.Point(130, 0)
            Me.Panel11.Margin = New System.Windows.Forms.Padding(0)
            Me.Panel11.Name = "Panel11"
            Me.Panel11.Size = New System.Drawing.Size(185, 20)
            Me.Panel11.TabIndex = 15
            '
            'CheckBox1
            '
            Me.CheckBox1.AutoCheck = False
            Me.CheckBox1.AutoSize = True
            Me.CheckBox1.BackColor = System.Drawing.SystemColors.Control
            Me.CheckBox1.Location = New System.Drawing.Point(88, 3)
            Me.CheckBox1.Margin = New System.Windows.Forms.Padding(0)
            Me.CheckBox1.Name = "CheckBox1"
            Me.CheckBox1.Size = New System.Drawing.Size(78, 16)
            Me.CheckBox1.TabIndex = 4
            Me.CheckBox1.TabStop = False
            Me.CheckBox1.Text = "増築・改築"
            Me.CheckBox1.UseVisualStyleBackColor = False
            '
            '_4newConstructionCheckBox
            '
            Me._4newConstructionCheckBox.AutoCheck = False
            Me._4newConstructionCheckBox.AutoSize = True
            Me._4newConstructionCheckBox.BackColor = System.Drawing.SystemColors.Control
            Me._4newConstructionCheckBox.Checked = True
            Me._4newConstructionCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
            Me._4newConstructionCheckBox.Location = New System.Drawing.Point(14, 3)
            Me._4newConstructionCheckBox.Margin = New System.Windows.Forms.Padding(0)
            Me._4newConstructionCheckBox.Name = "_4newConstructionCheckBox"
            Me._4newConstructionCheckBox.Size = New System.Drawing.Size(48, 16)
            Me._4newConstructionCheckBox.TabIndex = 3
            Me._4newConstructionCheckBox.TabStop = False
            Me._4newConstructionCheckBox.Text = "新築"
            Me._4newConstructionCheckBox.UseVisualStyleBackColor = True
            '
            'FlowLayoutPanel16
            '
            Me.FlowLayoutPanel16.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.FlowLayoutPanel16.Controls.Add(Me.Label128)
            Me.FlowLayoutPanel16.Controls.Add(Me._4totalArea)
            Me.FlowLayoutPanel16.Controls.Add(Me.Label130)
            Me.FlowLayoutPanel16.Location = New System.Drawing.Point(1, 85)
            Me.FlowLayoutPanel16.Margin = New System.Windows.Forms.Padding(0)
            Me.FlowLayoutPanel16.Name = "FlowLayoutPanel16"
            Me.FlowLayoutPanel16.Size = New System.Drawing.Size(580, 20)
            Me.FlowLayoutPanel16.TabIndex = 32
            '
            'Label128
            '
            Me.Label128.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label128.Location = New System.Drawing.Point(0, 0)
            Me.Label128.Margin = New System.Windows.Forms.Padding(0)
            Me.Label128.Name = "Label128"
            Me.Label128.Size = New System.Drawing.Size(150, 20)
            Me.Label128.TabIndex = 9
            Me.Label128.Text = "【５．床面積の合計】"
            Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            '_4totalArea
            '
            Me._4totalArea.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me._4totalArea.Location = New System.Drawing.Point(150, 0)
            Me._4totalArea.Margin = New System.Windows.Forms.Padding(0)
            Me._4totalArea.Name = "_4totalArea"
            Me._4totalArea.Size = New System.Drawing.Size(100, 20)
            Me._4totalArea.TabIndex = 33
            Me._4totalArea.Text = "999,999.99"
            Me._4totalArea.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label130
            '
            Me.Label130.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label130.Location = New System.Drawing.Point(250, 0)
            Me.Label130.Margin = New System.Windows.Forms.Padding(0)
            Me.Label130.Name = "Label130"
            Me.Label130.Size = New System.Drawing.Size(40, 20)
            Me.Label130.TabIndex = 34
            Me.Label130.Text = "㎡"
            Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'FlowLayoutPanel17
            '
            Me.FlowLayoutPanel17.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.FlowLayoutPanel17.Controls.Add(Me.Label131)
            Me.FlowLayoutPanel17.Controls.Add(Me._4constructionArea)
            Me.FlowLayoutPanel17.Controls.Add(Me.Label133)
            Me.FlowLayoutPanel17.Location = New System.Drawing.Point(1, 64)
            Me.FlowLayoutPanel17.Margin = New System.Windows.Forms.Padding(0)
            Me.FlowLayoutPanel17.Name = "FlowLayoutPanel17"
            Me.FlowLayoutPanel17.Size = New System.Drawing.Size(580, 20)
            Me.FlowLayoutPanel17.TabIndex = 30
            '
            'Label131
            '
            Me.Label131.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label131.Location = New System.Drawing.Point(0, 0)
            Me.Label131.Margin = New System.Windows.Forms.Padding(0)
            Me.Label131.Name = "Label131"
            Me.Label131.Size = New System.Drawing.Size(150, 20)
            Me.Label131.TabIndex = 9
            Me.Label131.Text = "【４．建築面積】"
            Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            '_4constructionArea
            '
            Me._4constructionArea.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me._4constructionArea.Location = New System.Drawing.Point(150, 0)
            Me._4constructionArea.Margin = New System.Windows.Forms.Padding(0)
            Me._4constructionArea.Name = "_4constructionArea"
            Me._4constructionArea.Size = New System.Drawing.Size(100, 20)
            Me._4constructionArea.TabIndex = 33
            Me._4constructionArea.Text = "999,999.99"
            Me._4constructionArea.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label133
            '
            Me.Label133.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label133.Location = New System.Drawing.Point(250, 0)
            Me.Label133.Margin = New System.Windows.Forms.Padding(0)
            Me.Label133.Name = "Label133"
            Me.Label133.Size = New System.Drawing.Size(40, 20)
            Me.Label133.TabIndex = 34
            Me.Label133.Text = "㎡"
            Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'FlowLayoutPanel18
            '
            Me.FlowLayoutPanel18.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.FlowLayoutPanel18.Controls.Add(Me.Label134)
            Me.FlowLayoutPanel18.Controls.Add(Me._4lotArea)
            Me.FlowLayoutPanel18.Controls.Add(Me.Label136)
            Me.FlowLayoutPanel18.Location = New System.Drawing.Point(1, 22)
            Me.FlowLayoutPanel18.Margin = New System.Windows.Forms.Padding(0)
            Me.FlowLayoutPanel18.Name = "FlowLayoutPanel18"
            Me.FlowLayoutPanel18.Size = New System.Drawing.Size(580, 20)
            Me.FlowLayoutPanel18.TabIndex = 28
            '
            'Label134
            '
            Me.Label134.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label134.Location = New System.Drawing.Point(0, 0)
            Me.Label134.Margin = New System.Windows.Forms.Padding(0)
            Me.Label134.Name = "Label134"
            Me.Label134.Size = New System.Drawing.Size(150, 20)
            Me.Label134.TabIndex = 9
            Me.Label134.Text = "【２．敷地面積】"
            Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            '_4lotArea
            '
            Me._4lotArea.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me._4lotArea.Location = New System.Drawing.Point(150, 0)
            Me._4lotArea.Margin = New System.Windows.Forms.Padding(0)
            Me._4lotArea.Name = "_4lotArea"
            Me._4lotArea.Size = New System.Drawing.Size(100, 20)
            Me._4lotArea.TabIndex = 33
            Me._4lotArea.Text = "999,999.99"
            Me._4lotArea.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label136
            '
            Me.Label136.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label136.Location = New System.Drawing.Point(250, 0)
            Me.Label136.Margin = New System.Windows.Forms.Padding(0)
            Me.Label136.Name = "Label136"
            Me.Label136.Size = New System.Drawing.Size(40, 20)
            Me.Label136.TabIndex = 34
            Me.Label136.Text = "㎡"
            Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'FlowLayoutPanel19
            '
            Me.FlowLayoutPanel19.Controls.Add(Me.Label137)
            Me.FlowLayoutPanel19.Controls.Add(Me.Label138)
            Me.FlowLayoutPanel19.Controls.Add(Me.Label139)
            Me.FlowLayoutPanel19.Controls.Add(Me.Label140)
            Me.FlowLayoutPanel19.Controls.Add(Me.Label141)
            Me.FlowLayoutPanel19.Controls.Add(Me.Label142)
            Me.FlowLayoutPanel19.Controls.Add(Me.Panel12)
            Me.FlowLayoutPanel19.Location = New System.Drawing.Point(1, 332)
            Me.FlowLayoutPanel19.Margin = New System.Windows.Forms.Padding(0)
            Me.FlowLayoutPanel19.Name = "FlowLayoutPanel19"
            Me.FlowLayoutPanel19.Size = New System.Drawing.Size(580, 120)
            Me.FlowLayoutPanel19.TabIndex = 27
            '
            'Label137
            '
            Me.FlowLayoutPanel19.SetFlowBreak(Me.Label137, True)
            Me.Label137.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label137.Location = New System.Drawing.Point(0, 0)
            Me.Label137.Margin = New System.Windows.Forms.Padding(0)
            Me.Label137.Name = "Label137"
            Me.Label137.Size = New System.Drawing.Size(526, 20)
            Me.Label137.TabIndex = 9
            Me.Label137.Text = "【11. 住宅の品質確保の促進等に関する法律第６条の２第５項の適用の有無】"
            Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'Label138
            '
            Me.FlowLayoutPanel19.SetFlowBreak(Me.Label138, True)
            Me.Label138.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.Label138.Location = New System.Drawing.Point(0, 20)
        End Sub

    End Class
End Namespace
