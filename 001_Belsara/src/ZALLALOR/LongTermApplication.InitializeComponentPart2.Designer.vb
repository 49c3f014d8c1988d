Namespace ZALLALOR
Partial Public Class LongTermApplication
    Inherits LongTermWorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーで変更できます。  
    'コード エディターを使用して変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Label2
        '
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "（第一面）"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(13, 532)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(63, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "（注意）"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 390)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(245, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "（本欄には記入しないでください。）"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(13, 693)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(623, 26)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "４．共同住宅等に係る申請にあっては、第三面を申請に係る住戸（認定を求める住戸）ごとに作成" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "してください。"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(13, 652)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(623, 26)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "３．申請者（法第５条第２項に基づく申請にあっては、一戸建て住宅等分譲事業者又は譲受人）が" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "法人である場合には、代表者の氏名を併せて記載してください。"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(14, 616)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(623, 26)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "２．法第５条第２項の規定に基づく申請にあっては、一戸建て住宅等分譲事業者及び譲受人の両者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "の氏名又は名称を記載してください。"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(14, 564)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(623, 39)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "１．この様式において、「一戸建ての住宅」は、人の居住の用以外の用途に供する部分を有しない" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ものに限り、「共同住宅等」とは、共同住宅、長屋その他の一戸建ての住宅以外の住宅をいいま" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "す。"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 341)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(637, 26)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "　長期優良住宅の普及の促進に関する法律第５条 第１項 の規定に基づき、長期優良住宅建築等" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "計画について認定を申請します。この申請書及び添付図書に記載の事項は、事実に相違ありません。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(343, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "第一号様式（第二条関係）（日本産業規格Ａ列４番）"
        '
        '_sheetType1SecondSideTabPage
        '
        Me._sheetType1SecondSideTabPage.AutoScroll = True
        Me._sheetType1SecondSideTabPage.Controls.Add(Me._1containerSecondSidePanel)
        Me._sheetType1SecondSideTabPage.Location = New System.Drawing.Point(4, 22)
        Me._sheetType1SecondSideTabPage.Margin = New System.Windows.Forms.Padding(0)
        Me._sheetType1SecondSideTabPage.Name = "_sheetType1SecondSideTabPage"
        Me._sheetType1SecondSideTabPage.Size = New System.Drawing.Size(684, 564)
        Me._sheetType1SecondSideTabPage.TabIndex = 1
        Me._sheetType1SecondSideTabPage.Text = "第二面"
        Me._sheetType1SecondSideTabPage.UseVisualStyleBackColor = True
        '
        '_1containerSecondSidePanel
        '
        Me._1containerSecondSidePanel.BackColor = System.Drawing.SystemColors.Control
        Me._1containerSecondSidePanel.Controls.Add(Me.Label194)
        Me._1containerSecondSidePanel.Controls.Add(Me.Label30)
        Me._1containerSecondSidePanel.Controls.Add(Me.Label87)
        Me._1containerSecondSidePanel.Controls.Add(Me.Label88)
        Me._1containerSecondSidePanel.Controls.Add(Me.Label89)
        Me._1containerSecondSidePanel.Controls.Add(Me.Label90)
        Me._1containerSecondSidePanel.Controls.Add(Me.TableLayoutPanel3)
        Me._1containerSecondSidePanel.Controls.Add(Me.Label29)
        Me._1containerSecondSidePanel.Controls.Add(Me.Label28)
        Me._1containerSecondSidePanel.Controls.Add(Me.Label27)
        Me._1containerSecondSidePanel.Controls.Add(Me.Label26)
        Me._1containerSecondSidePanel.Location = New System.Drawing.Point(6, 6)
        Me._1containerSecondSidePanel.Margin = New System.Windows.Forms.Padding(0)
        Me._1containerSecondSidePanel.Name = "_1containerSecondSidePanel"
        Me._1containerSecondSidePanel.Size = New System.Drawing.Size(654, 897)
        Me._1containerSecondSidePanel.TabIndex = 142
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label194.Location = New System.Drawing.Point(34, 677)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(595, 39)
        Me.Label194.TabIndex = 13
        Me.Label194.Text = "２．【９．長期使用構造等に係る構造及び設備の概要】の欄について、【11．住宅の品質確保" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　の促進等に関する法律第６条の２第５項の適用の有無】の欄で「無」に「レ」マークを入れ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　た場合においては、設計内容説明書を提出してください。"
        Me.Label194.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(28, 636)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(63, 13)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "（注意）"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label87.Location = New System.Drawing.Point(34, 853)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(595, 26)
        Me.Label87.TabIndex = 10
        Me.Label87.Text = "４．この面は、建築確認等他の制度の申請書の写しに必要事項を補うこと等により記載すべき" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "事項の全てが明示された別の書面をもって代えることができます。"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label88.Location = New System.Drawing.Point(34, 777)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(595, 65)
        Me.Label88.TabIndex = 8
        Me.Label88.Text = "３．【11. 住宅の品質確保の促進等に関する法律第６条の２第５項の適用の有無】の欄は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "住宅の品質確保の促進等に関する法律第６条の２第３項又は第４項の規定により、その住宅の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "構造及び設備が長期使用構造等である旨が記載された確認書若しくは住宅性能評価書又はこれ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "らの写しを添付して申請する場合においては「有」に、添付しないで申請する場合においては" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「無」に「レ」マークを入れてください。"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label89.Location = New System.Drawing.Point(34, 727)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(595, 39)
        Me.Label89.TabIndex = 6
        Me.Label89.Text = "２．【10．確認の特例】の欄は、認定の申請に併せて建築基準法（昭和２５年法律第２０１" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "号）第６条第１項の規定による確認申請書を提出して適合審査を受けるよう申し出る場合にお" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "いては「有」に、申し出ない場合においては「無」に「レ」マークを入れてください。"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label90.Location = New System.Drawing.Point(35, 653)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(581, 13)
        Me.Label90.TabIndex = 7
        Me.Label90.Text = "１．【６．建て方】の欄は、該当するチェックボックスに「レ」マークを入れてください。"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel11, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel10, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel9, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel8, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel7, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel6, 0, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel5, 0, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel4, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel3, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel2, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel1, 0, 5)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(38, 141)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 11
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(586, 475)
        Me.TableLayoutPanel3.TabIndex = 5
        '
        'FlowLayoutPanel11
        '
        Me.FlowLayoutPanel11.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel11.Controls.Add(Me.Label32)
        Me.FlowLayoutPanel11.Controls.Add(Me._1adress)
        Me.FlowLayoutPanel11.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel11.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel11.Name = "FlowLayoutPanel11"
        Me.FlowLayoutPanel11.Size = New System.Drawing.Size(580, 20)
        Me.FlowLayoutPanel11.TabIndex = 34
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(0, 0)
        Me.Label32.Margin = New System.Windows.Forms.Padding(0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(141, 20)
        Me.Label32.TabIndex = 9
        Me.Label32.Text = "【１．地名地番】"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1adress
        '
        Me._1adress.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1adress.Location = New System.Drawing.Point(141, 0)
        Me._1adress.Margin = New System.Windows.Forms.Padding(0)
        Me._1adress.Name = "_1adress"
        Me._1adress.Size = New System.Drawing.Size(436, 20)
        Me._1adress.TabIndex = 33
        Me._1adress.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        Me._1adress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel10.Controls.Add(Me.Label35)
        Me.FlowLayoutPanel10.Controls.Add(Me.Panel5)
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(1, 43)
        Me.FlowLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(580, 20)
        Me.FlowLayoutPanel10.TabIndex = 33
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(0, 0)
        Me.Label35.Margin = New System.Windows.Forms.Padding(0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(130, 20)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "【３．工事種別】"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.CheckBox5)
        Me.Panel5.Controls.Add(Me._1newConstructionCheckBox)
        Me.FlowLayoutPanel10.SetFlowBreak(Me.Panel5, True)
        Me.Panel5.Location = New System.Drawing.Point(130, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(185, 20)
        Me.Panel5.TabIndex = 15
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoCheck = False
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox5.Location = New System.Drawing.Point(88, 3)
        Me.CheckBox5.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(78, 16)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.TabStop = False
        Me.CheckBox5.Text = "増築・改築"
        Me.CheckBox5.UseVisualStyleBackColor = False
        '
        '_1newConstructionCheckBox
        '
        Me._1newConstructionCheckBox.AutoCheck = False
        Me._1newConstructionCheckBox.AutoSize = True
        Me._1newConstructionCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._1newConstructionCheckBox.Checked = True
        Me._1newConstructionCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me._1newConstructionCheckBox.Location = New System.Drawing.Point(14, 3)
        Me._1newConstructionCheckBox.Margin = New System.Windows.Forms.Padding(0)
        Me._1newConstructionCheckBox.Name = "_1newConstructionCheckBox"
        Me._1newConstructionCheckBox.Size = New System.Drawing.Size(48, 16)
        Me._1newConstructionCheckBox.TabIndex = 3
        Me._1newConstructionCheckBox.TabStop = False
        Me._1newConstructionCheckBox.Text = "新築"
        Me._1newConstructionCheckBox.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel9
        '
        Me.FlowLayoutPanel9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel9.Controls.Add(Me.Label34)
        Me.FlowLayoutPanel9.Controls.Add(Me._1totalArea)
        Me.FlowLayoutPanel9.Controls.Add(Me.Label85)
        Me.FlowLayoutPanel9.Location = New System.Drawing.Point(1, 85)
        Me.FlowLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel9.Name = "FlowLayoutPanel9"
        Me.FlowLayoutPanel9.Size = New System.Drawing.Size(580, 20)
        Me.FlowLayoutPanel9.TabIndex = 32
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.Location = New System.Drawing.Point(0, 0)
        Me.Label34.Margin = New System.Windows.Forms.Padding(0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(150, 20)
        Me.Label34.TabIndex = 9
        Me.Label34.Text = "【５．床面積の合計】"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1totalArea
        '
        Me._1totalArea.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1totalArea.Location = New System.Drawing.Point(150, 0)
        Me._1totalArea.Margin = New System.Windows.Forms.Padding(0)
        Me._1totalArea.Name = "_1totalArea"
        Me._1totalArea.Size = New System.Drawing.Size(100, 20)
        Me._1totalArea.TabIndex = 33
        Me._1totalArea.Text = "999,999.99"
        Me._1totalArea.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label85
        '
        Me.Label85.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label85.Location = New System.Drawing.Point(250, 0)
        Me.Label85.Margin = New System.Windows.Forms.Padding(0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(40, 20)
        Me.Label85.TabIndex = 34
        Me.Label85.Text = "㎡"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel8
        '
        Me.FlowLayoutPanel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel8.Controls.Add(Me.Label31)
        Me.FlowLayoutPanel8.Controls.Add(Me._1constructionArea)
        Me.FlowLayoutPanel8.Controls.Add(Me.Label83)
        Me.FlowLayoutPanel8.Location = New System.Drawing.Point(1, 64)
        Me.FlowLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel8.Name = "FlowLayoutPanel8"
        Me.FlowLayoutPanel8.Size = New System.Drawing.Size(580, 20)
        Me.FlowLayoutPanel8.TabIndex = 30
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(0, 0)
        Me.Label31.Margin = New System.Windows.Forms.Padding(0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(150, 20)
        Me.Label31.TabIndex = 9
        Me.Label31.Text = "【４．建築面積】"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1constructionArea
        '
        Me._1constructionArea.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1constructionArea.Location = New System.Drawing.Point(150, 0)
        Me._1constructionArea.Margin = New System.Windows.Forms.Padding(0)
        Me._1constructionArea.Name = "_1constructionArea"
        Me._1constructionArea.Size = New System.Drawing.Size(100, 20)
        Me._1constructionArea.TabIndex = 33
        Me._1constructionArea.Text = "999,999.99"
        Me._1constructionArea.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label83
        '
        Me.Label83.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label83.Location = New System.Drawing.Point(250, 0)
        Me.Label83.Margin = New System.Windows.Forms.Padding(0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(40, 20)
        Me.Label83.TabIndex = 34
        Me.Label83.Text = "㎡"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel7
        '
        Me.FlowLayoutPanel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel7.Controls.Add(Me.Label79)
        Me.FlowLayoutPanel7.Controls.Add(Me._1lotArea)
        Me.FlowLayoutPanel7.Controls.Add(Me.Label81)
        Me.FlowLayoutPanel7.Location = New System.Drawing.Point(1, 22)
        Me.FlowLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.FlowLayoutPanel7.Size = New System.Drawing.Size(580, 20)
        Me.FlowLayoutPanel7.TabIndex = 28
        '
        'Label79
        '
        Me.Label79.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label79.Location = New System.Drawing.Point(0, 0)
        Me.Label79.Margin = New System.Windows.Forms.Padding(0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(150, 20)
        Me.Label79.TabIndex = 9
        Me.Label79.Text = "【２．敷地面積】"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1lotArea
        '
        Me._1lotArea.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1lotArea.Location = New System.Drawing.Point(150, 0)
        Me._1lotArea.Margin = New System.Windows.Forms.Padding(0)
        Me._1lotArea.Name = "_1lotArea"
        Me._1lotArea.Size = New System.Drawing.Size(100, 20)
        Me._1lotArea.TabIndex = 33
        Me._1lotArea.Text = "999,999.99"
        Me._1lotArea.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label81
        '
        Me.Label81.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label81.Location = New System.Drawing.Point(250, 0)
        Me.Label81.Margin = New System.Windows.Forms.Padding(0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(40, 20)
        Me.Label81.TabIndex = 34
        Me.Label81.Text = "㎡"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.Controls.Add(Me.Label33)
        Me.FlowLayoutPanel6.Controls.Add(Me.Label69)
        Me.FlowLayoutPanel6.Controls.Add(Me.Label42)
        Me.FlowLayoutPanel6.Controls.Add(Me.Label70)
        Me.FlowLayoutPanel6.Controls.Add(Me.Label71)
        Me.FlowLayoutPanel6.Controls.Add(Me.Label78)
        Me.FlowLayoutPanel6.Controls.Add(Me.Panel4)
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(1, 351)
        Me.FlowLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(580, 120)
        Me.FlowLayoutPanel6.TabIndex = 27
        '
        'Label33
        '
        Me.FlowLayoutPanel6.SetFlowBreak(Me.Label33, True)
        Me.Label33.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(0, 0)
        Me.Label33.Margin = New System.Windows.Forms.Padding(0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(526, 20)
        Me.Label33.TabIndex = 9
        Me.Label33.Text = "【11. 住宅の品質確保の促進等に関する法律第６条の２第５項の適用の有無】"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label69
        '
        Me.FlowLayoutPanel6.SetFlowBreak(Me.Label69, True)
        Me.Label69.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label69.Location = New System.Drawing.Point(0, 20)
        Me.Label69.Margin = New System.Windows.Forms.Padding(0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(578, 20)
        Me.Label69.TabIndex = 16
        Me.Label69.Text = "住宅の品質確保の促進等に関する法律（平成11年法律第81号）第６条の２第３項又は第４"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.FlowLayoutPanel6.SetFlowBreak(Me.Label42, True)
        Me.Label42.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.Location = New System.Drawing.Point(0, 40)
        Me.Label42.Margin = New System.Windows.Forms.Padding(0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(578, 20)
        Me.Label42.TabIndex = 18
        Me.Label42.Text = "項の規定により、その住宅の構造及び設備が長期使用構造等である旨が記載された確認書"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label70
        '
        Me.FlowLayoutPanel6.SetFlowBreak(Me.Label70, True)
        Me.Label70.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label70.Location = New System.Drawing.Point(0, 60)
        Me.Label70.Margin = New System.Windows.Forms.Padding(0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(578, 20)
        Me.Label70.TabIndex = 19
        Me.Label70.Text = "（住宅の品質確保の促進等に関する法律施行規則（平成12年建設省令第20号）第７条の４"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Me.FlowLayoutPanel6.SetFlowBreak(Me.Label71, True)
        Me.Label71.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label71.Location = New System.Drawing.Point(0, 80)
        Me.Label71.Margin = New System.Windows.Forms.Padding(0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(578, 20)
        Me.Label71.TabIndex = 20
        Me.Label71.Text = "第１項第１号に規定する別記第11号の４様式）若しくは住宅性能評価書又はこれらの写し"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label78
        '
        Me.Label78.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label78.Location = New System.Drawing.Point(0, 100)
        Me.Label78.Margin = New System.Windows.Forms.Padding(0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(315, 20)
        Me.Label78.TabIndex = 21
        Me.Label78.Text = "の添付の有無"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me._1applyLawChecbox)
        Me.Panel4.Controls.Add(Me._1notApplyLawChecbox)
        Me.FlowLayoutPanel6.SetFlowBreak(Me.Panel4, True)
        Me.Panel4.Location = New System.Drawing.Point(315, 100)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(120, 20)
        Me.Panel4.TabIndex = 22
        '
        '_1applyLawChecbox
        '
        Me._1applyLawChecbox.AutoSize = True
        Me._1applyLawChecbox.BackColor = System.Drawing.SystemColors.Control
        Me._1applyLawChecbox.Location = New System.Drawing.Point(72, 3)
        Me._1applyLawChecbox.Margin = New System.Windows.Forms.Padding(0)
        Me._1applyLawChecbox.Name = "_1applyLawChecbox"
        Me._1applyLawChecbox.Size = New System.Drawing.Size(36, 16)
        Me._1applyLawChecbox.TabIndex = 4
        Me._1applyLawChecbox.Text = "有"
        Me._1applyLawChecbox.UseVisualStyleBackColor = False
        '
        '_1notApplyLawChecbox
        '
        Me._1notApplyLawChecbox.AutoSize = True
        Me._1notApplyLawChecbox.BackColor = System.Drawing.SystemColors.Control
        Me._1notApplyLawChecbox.Location = New System.Drawing.Point(14, 3)
        Me._1notApplyLawChecbox.Margin = New System.Windows.Forms.Padding(0)
        Me._1notApplyLawChecbox.Name = "_1notApplyLawChecbox"
        Me._1notApplyLawChecbox.Size = New System.Drawing.Size(36, 16)
        Me._1notApplyLawChecbox.TabIndex = 3
        Me._1notApplyLawChecbox.Text = "無"
        Me._1notApplyLawChecbox.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel5.Controls.Add(Me.Label40)
        Me.FlowLayoutPanel5.Controls.Add(Me.Label41)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel3)
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(1, 310)
        Me.FlowLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(580, 40)
        Me.FlowLayoutPanel5.TabIndex = 25
        '
        'Label40
        '
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Label40, True)
        Me.Label40.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.Location = New System.Drawing.Point(0, 0)
        Me.Label40.Margin = New System.Windows.Forms.Padding(0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(145, 20)
        Me.Label40.TabIndex = 9
        Me.Label40.Text = "【10．確認の特例】"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.Location = New System.Drawing.Point(0, 20)
        Me.Label41.Margin = New System.Windows.Forms.Padding(0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(315, 20)
        Me.Label41.TabIndex = 16
        Me.Label41.Text = "　　法第６条第２項の規定による申出の有無"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me._1specialConfiCheckbox)
        Me.Panel3.Controls.Add(Me._1noSpecialConfiCheckbox)
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Panel3, True)
        Me.Panel3.Location = New System.Drawing.Point(315, 20)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(120, 20)
        Me.Panel3.TabIndex = 17
        '
        '_1specialConfiCheckbox
        '
        Me._1specialConfiCheckbox.AutoSize = True
        Me._1specialConfiCheckbox.BackColor = System.Drawing.SystemColors.Control
        Me._1specialConfiCheckbox.Location = New System.Drawing.Point(72, 3)
        Me._1specialConfiCheckbox.Margin = New System.Windows.Forms.Padding(0)
        Me._1specialConfiCheckbox.Name = "_1specialConfiCheckbox"
        Me._1specialConfiCheckbox.Size = New System.Drawing.Size(36, 16)
        Me._1specialConfiCheckbox.TabIndex = 4
        Me._1specialConfiCheckbox.Text = "有"
        Me._1specialConfiCheckbox.UseVisualStyleBackColor = False
        '
        '_1noSpecialConfiCheckbox
        '
        Me._1noSpecialConfiCheckbox.AutoSize = True
        Me._1noSpecialConfiCheckbox.BackColor = System.Drawing.SystemColors.Control
        Me._1noSpecialConfiCheckbox.Location = New System.Drawing.Point(14, 3)
        Me._1noSpecialConfiCheckbox.Margin = New System.Windows.Forms.Padding(0)
        Me._1noSpecialConfiCheckbox.Name = "_1noSpecialConfiCheckbox"
        Me._1noSpecialConfiCheckbox.Size = New System.Drawing.Size(36, 16)
        Me._1noSpecialConfiCheckbox.TabIndex = 3
        Me._1noSpecialConfiCheckbox.Text = "無"
        Me._1noSpecialConfiCheckbox.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel4.Controls.Add(Me.Label39)
        Me.FlowLayoutPanel4.Controls.Add(Me._1longTermOverviewCommentLabel)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(1, 289)
        Me.FlowLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(580, 20)
        Me.FlowLayoutPanel4.TabIndex = 24
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.Location = New System.Drawing.Point(0, 0)
        Me.Label39.Margin = New System.Windows.Forms.Padding(0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(335, 20)
        Me.Label39.TabIndex = 9
        Me.Label39.Text = "【９．長期使用構造等に係る構造及び設備の概要】"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1longTermOverviewCommentLabel
        '
        Me._1longTermOverviewCommentLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1longTermOverviewCommentLabel.Location = New System.Drawing.Point(335, 0)
        Me._1longTermOverviewCommentLabel.Margin = New System.Windows.Forms.Padding(0)
        Me._1longTermOverviewCommentLabel.Name = "_1longTermOverviewCommentLabel"
        Me._1longTermOverviewCommentLabel.Size = New System.Drawing.Size(190, 20)
        Me._1longTermOverviewCommentLabel.TabIndex = 16
        Me._1longTermOverviewCommentLabel.Text = "別添設計内容説明書による"
        Me._1longTermOverviewCommentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel3.Controls.Add(Me.Label38)
        Me.FlowLayoutPanel3.Controls.Add(Me._1structure)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label75)
        Me.FlowLayoutPanel3.Controls.Add(Me._1aPartOf)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(1, 268)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(580, 20)
        Me.FlowLayoutPanel3.TabIndex = 23
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.Location = New System.Drawing.Point(0, 0)
        Me.Label38.Margin = New System.Windows.Forms.Padding(0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(100, 20)
        Me.Label38.TabIndex = 9
        Me.Label38.Text = "【８．構造】"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1structure
        '
        Me._1structure.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1structure.Location = New System.Drawing.Point(100, 0)
        Me._1structure.Margin = New System.Windows.Forms.Padding(0)
        Me._1structure.Name = "_1structure"
        Me._1structure.Size = New System.Drawing.Size(150, 20)
        Me._1structure.TabIndex = 33
        Me._1structure.Text = "XXXXXXXXX0XXXXXXXXX0"
        Me._1structure.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label75
        '
        Me.Label75.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label75.Location = New System.Drawing.Point(250, 0)
        Me.Label75.Margin = New System.Windows.Forms.Padding(0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(40, 20)
        Me.Label75.TabIndex = 36
        Me.Label75.Text = "一部"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1aPartOf
        '
        Me._1aPartOf.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1aPartOf.Location = New System.Drawing.Point(290, 0)
        Me._1aPartOf.Margin = New System.Windows.Forms.Padding(0)
        Me._1aPartOf.Name = "_1aPartOf"
        Me._1aPartOf.Size = New System.Drawing.Size(150, 20)
        Me._1aPartOf.TabIndex = 37
        Me._1aPartOf.Text = "XXXXXXXXX0XXXXXXXXX0"
        Me._1aPartOf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel2.Controls.Add(Me.Label36)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label37)
        Me.FlowLayoutPanel2.Controls.Add(Me._1tatalHeight)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label46)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label68)
        Me.FlowLayoutPanel2.Controls.Add(Me._1caughtHeight)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label62)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label72)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label45)
        Me.FlowLayoutPanel2.Controls.Add(Me._1upperFloor)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label47)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label65)
        Me.FlowLayoutPanel2.Controls.Add(Me._1lowerFloor)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label67)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(1, 187)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(580, 80)
        Me.FlowLayoutPanel2.TabIndex = 21
        '
        'Label36
        '
        Me.FlowLayoutPanel2.SetFlowBreak(Me.Label36, True)
        Me.Label36.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.Location = New System.Drawing.Point(0, 0)
        Me.Label36.Margin = New System.Windows.Forms.Padding(0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(170, 20)
        Me.Label36.TabIndex = 9
        Me.Label36.Text = "【７．建築物の高さ等】"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.Location = New System.Drawing.Point(0, 20)
        Me.Label37.Margin = New System.Windows.Forms.Padding(0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(170, 20)
        Me.Label37.TabIndex = 16
        Me.Label37.Text = "　　【最高の高さ】"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1tatalHeight
        '
        Me._1tatalHeight.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1tatalHeight.Location = New System.Drawing.Point(170, 20)
        Me._1tatalHeight.Margin = New System.Windows.Forms.Padding(0)
        Me._1tatalHeight.Name = "_1tatalHeight"
        Me._1tatalHeight.Size = New System.Drawing.Size(80, 20)
        Me._1tatalHeight.TabIndex = 39
        Me._1tatalHeight.Text = "999.999"
        Me._1tatalHeight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.FlowLayoutPanel2.SetFlowBreak(Me.Label46, True)
        Me.Label46.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.Location = New System.Drawing.Point(250, 20)
        Me.Label46.Margin = New System.Windows.Forms.Padding(0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(40, 20)
        Me.Label46.TabIndex = 40
        Me.Label46.Text = "ｍ"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label68.Location = New System.Drawing.Point(0, 40)
        Me.Label68.Margin = New System.Windows.Forms.Padding(0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(170, 20)
        Me.Label68.TabIndex = 41
        Me.Label68.Text = "　　【最高の軒の高さ】"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1caughtHeight
        '
        Me._1caughtHeight.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1caughtHeight.Location = New System.Drawing.Point(170, 40)
        Me._1caughtHeight.Margin = New System.Windows.Forms.Padding(0)
        Me._1caughtHeight.Name = "_1caughtHeight"
        Me._1caughtHeight.Size = New System.Drawing.Size(80, 20)
        Me._1caughtHeight.TabIndex = 49
        Me._1caughtHeight.Text = "999.999"
        Me._1caughtHeight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.FlowLayoutPanel2.SetFlowBreak(Me.Label62, True)
        Me.Label62.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label62.Location = New System.Drawing.Point(250, 40)
        Me.Label62.Margin = New System.Windows.Forms.Padding(0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(40, 20)
        Me.Label62.TabIndex = 50
        Me.Label62.Text = "ｍ"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label72
        '
        Me.Label72.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label72.Location = New System.Drawing.Point(0, 60)
        Me.Label72.Margin = New System.Windows.Forms.Padding(0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(100, 20)
        Me.Label72.TabIndex = 51
        Me.Label72.Text = "　　【階数】"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.Location = New System.Drawing.Point(100, 60)
        Me.Label45.Margin = New System.Windows.Forms.Padding(0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 20)
        Me.Label45.TabIndex = 52
        Me.Label45.Text = "（地上）"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1upperFloor
        '
        Me._1upperFloor.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1upperFloor.Location = New System.Drawing.Point(165, 60)
        Me._1upperFloor.Margin = New System.Windows.Forms.Padding(0)
        Me._1upperFloor.Name = "_1upperFloor"
        Me._1upperFloor.Size = New System.Drawing.Size(60, 20)
        Me._1upperFloor.TabIndex = 53
        Me._1upperFloor.Text = "999,999"
        Me._1upperFloor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.Location = New System.Drawing.Point(225, 60)
        Me.Label47.Margin = New System.Windows.Forms.Padding(0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(25, 20)
        Me.Label47.TabIndex = 54
        Me.Label47.Text = "階"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label65
        '
        Me.Label65.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label65.Location = New System.Drawing.Point(250, 60)
        Me.Label65.Margin = New System.Windows.Forms.Padding(0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(65, 20)
        Me.Label65.TabIndex = 55
        Me.Label65.Text = "（地下）"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_1lowerFloor
        '
        Me._1lowerFloor.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._1lowerFloor.Location = New System.Drawing.Point(315, 60)
        Me._1lowerFloor.Margin = New System.Windows.Forms.Padding(0)
        Me._1lowerFloor.Name = "_1lowerFloor"
        Me._1lowerFloor.Size = New System.Drawing.Size(60, 20)
        Me._1lowerFloor.TabIndex = 56
        Me._1lowerFloor.Text = "999,999"
        Me._1lowerFloor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.FlowLayoutPanel2.SetFlowBreak(Me.Label67, True)
        Me.Label67.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    End Sub

End Class
End Namespace
