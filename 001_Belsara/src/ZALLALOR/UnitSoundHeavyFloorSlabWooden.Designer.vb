Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitSoundHeavyFloorSlabWooden
    Inherits UnitWorkPageSoundFormBase

    'フォームが Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel()
        Me._blockOtherPanel = New System.Windows.Forms.Panel()
        Me._heavyMaterialGroupBox = New System.Windows.Forms.GroupBox()
        Me._heavyMaterialCheckBox6 = New System.Windows.Forms.CheckBox()
        Me._heavyMaterialCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._heavyMaterialCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._heavyMaterialCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._heavyMaterialCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._heavyMaterialCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialGroupBox = New System.Windows.Forms.GroupBox()
        Me._finishingMaterialCheckBox = New System.Windows.Forms.CheckBox()
        Me._ceilingMaterialGroupBox = New System.Windows.Forms.GroupBox()
        Me._ceilingMaterialCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._ceilingMaterialCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._ceilingMaterialCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._ceilingMaterialCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._ceilingMaterialCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me._headerLabel1 = New System.Windows.Forms.Label()
        Me._blockCasingPanel = New System.Windows.Forms.Panel()
        Me._casingGroupBox = New System.Windows.Forms.GroupBox()
        Me._casingCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._casingCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._casingCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._casingCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._casingCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox()
        Me._blockFrameworkPanel = New System.Windows.Forms.Panel()
        Me._frameworkGroupBox = New System.Windows.Forms.GroupBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me._frameworkCheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me._frameworkCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox3_9 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox3_8 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox3_7 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox3_6 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox3_5 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox3_4 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox3_3 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox3_2 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox4_4 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox4_3 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox4_2 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox4_1 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox3_1 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._frameworkCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._blockSlabTypePanel = New System.Windows.Forms.Panel()
        Me._roomNameLabel = New System.Windows.Forms.Label()
        Me._slabTypeGroupBox = New System.Windows.Forms.GroupBox()
        Me._slabStructureCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._slabStructureCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._roomNameTextBox = New System.Windows.Forms.TextBox()
        Me._workAreaPanel.SuspendLayout()
        Me._blockOtherPanel.SuspendLayout()
        Me._heavyMaterialGroupBox.SuspendLayout()
        Me._finishingMaterialGroupBox.SuspendLayout()
        Me._ceilingMaterialGroupBox.SuspendLayout()
        Me._blockCasingPanel.SuspendLayout()
        Me._casingGroupBox.SuspendLayout()
        Me._blockFrameworkPanel.SuspendLayout()
        Me._frameworkGroupBox.SuspendLayout()
        Me._blockSlabTypePanel.SuspendLayout()
        Me._slabTypeGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._blockOtherPanel)
        Me._workAreaPanel.Controls.Add(Me._headerLabel1)
        Me._workAreaPanel.Controls.Add(Me._blockCasingPanel)
        Me._workAreaPanel.Controls.Add(Me._rankGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._blockFrameworkPanel)
        Me._workAreaPanel.Controls.Add(Me._blockSlabTypePanel)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(379, 1200)
        Me._workAreaPanel.TabIndex = 5
        '
        '_blockOtherPanel
        '
        Me._blockOtherPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOtherPanel.Controls.Add(Me._heavyMaterialGroupBox)
        Me._blockOtherPanel.Controls.Add(Me._finishingMaterialGroupBox)
        Me._blockOtherPanel.Controls.Add(Me._ceilingMaterialGroupBox)
        Me._blockOtherPanel.Location = New System.Drawing.Point(0, 815)
        Me._blockOtherPanel.Margin = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me._blockOtherPanel.Name = "_blockOtherPanel"
        Me._blockOtherPanel.Size = New System.Drawing.Size(379, 362)
        Me._blockOtherPanel.TabIndex = 9
        '
        '_heavyMaterialGroupBox
        '
        Me._heavyMaterialGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._heavyMaterialGroupBox.Controls.Add(Me._heavyMaterialCheckBox6)
        Me._heavyMaterialGroupBox.Controls.Add(Me._heavyMaterialCheckBox5)
        Me._heavyMaterialGroupBox.Controls.Add(Me._heavyMaterialCheckBox4)
        Me._heavyMaterialGroupBox.Controls.Add(Me._heavyMaterialCheckBox3)
        Me._heavyMaterialGroupBox.Controls.Add(Me._heavyMaterialCheckBox2)
        Me._heavyMaterialGroupBox.Controls.Add(Me._heavyMaterialCheckBox1)
        Me._heavyMaterialGroupBox.Location = New System.Drawing.Point(13, 0)
        Me._heavyMaterialGroupBox.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._heavyMaterialGroupBox.Name = "_heavyMaterialGroupBox"
        Me._heavyMaterialGroupBox.Size = New System.Drawing.Size(353, 154)
        Me._heavyMaterialGroupBox.TabIndex = 44
        Me._heavyMaterialGroupBox.TabStop = False
        Me._heavyMaterialGroupBox.Text = "重量材"
        '
        '_heavyMaterialCheckBox6
        '
        Me._heavyMaterialCheckBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._heavyMaterialCheckBox6.AutoEllipsis = True
        Me._heavyMaterialCheckBox6.Location = New System.Drawing.Point(13, 128)
        Me._heavyMaterialCheckBox6.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._heavyMaterialCheckBox6.Name = "_heavyMaterialCheckBox6"
        Me._heavyMaterialCheckBox6.Size = New System.Drawing.Size(329, 16)
        Me._heavyMaterialCheckBox6.TabIndex = 0
        Me._heavyMaterialCheckBox6.Text = "在来軸組で厚さ15㎜以上のﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞを2枚以上設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._heavyMaterialCheckBox6.UseVisualStyleBackColor = True
        '
        '_heavyMaterialCheckBox5
        '
        Me._heavyMaterialCheckBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._heavyMaterialCheckBox5.AutoEllipsis = True
        Me._heavyMaterialCheckBox5.Location = New System.Drawing.Point(13, 106)
        Me._heavyMaterialCheckBox5.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._heavyMaterialCheckBox5.Name = "_heavyMaterialCheckBox5"
        Me._heavyMaterialCheckBox5.Size = New System.Drawing.Size(329, 16)
        Me._heavyMaterialCheckBox5.TabIndex = 0
        Me._heavyMaterialCheckBox5.Text = "在来軸組で厚さの合計が40㎜以上の強化石こうボードの上に合板を設置（合計55㎜以上）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._heavyMaterialCheckBox5.UseVisualStyleBackColor = True
        '
        '_heavyMaterialCheckBox4
        '
        Me._heavyMaterialCheckBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._heavyMaterialCheckBox4.AutoEllipsis = True
        Me._heavyMaterialCheckBox4.Location = New System.Drawing.Point(13, 84)
        Me._heavyMaterialCheckBox4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._heavyMaterialCheckBox4.Name = "_heavyMaterialCheckBox4"
        Me._heavyMaterialCheckBox4.Size = New System.Drawing.Size(329, 16)
        Me._heavyMaterialCheckBox4.TabIndex = 0
        Me._heavyMaterialCheckBox4.Text = "在来軸組で厚さの合計が30㎜以上の強化石こうボードの上に合板を設置（合計60㎜以上）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._heavyMaterialCheckBox4.UseVisualStyleBackColor = True
        '
        '_heavyMaterialCheckBox3
        '
        Me._heavyMaterialCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._heavyMaterialCheckBox3.AutoEllipsis = True
        Me._heavyMaterialCheckBox3.Location = New System.Drawing.Point(13, 62)
        Me._heavyMaterialCheckBox3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._heavyMaterialCheckBox3.Name = "_heavyMaterialCheckBox3"
        Me._heavyMaterialCheckBox3.Size = New System.Drawing.Size(329, 16)
        Me._heavyMaterialCheckBox3.TabIndex = 0
        Me._heavyMaterialCheckBox3.Text = "在来軸組で厚さの合計が30㎜以上の石こうボードの上に合板を設置（合計65㎜以上）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._heavyMaterialCheckBox3.UseVisualStyleBackColor = True
        '
        '_heavyMaterialCheckBox2
        '
        Me._heavyMaterialCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._heavyMaterialCheckBox2.AutoEllipsis = True
        Me._heavyMaterialCheckBox2.Location = New System.Drawing.Point(13, 40)
        Me._heavyMaterialCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._heavyMaterialCheckBox2.Name = "_heavyMaterialCheckBox2"
        Me._heavyMaterialCheckBox2.Size = New System.Drawing.Size(329, 16)
        Me._heavyMaterialCheckBox2.TabIndex = 0
        Me._heavyMaterialCheckBox2.Text = "厚さ70㎜以上の高温高圧蒸気養生されたＡＬＣパネル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._heavyMaterialCheckBox2.UseVisualStyleBackColor = True
        '
        '_heavyMaterialCheckBox1
        '
        Me._heavyMaterialCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._heavyMaterialCheckBox1.AutoEllipsis = True
        Me._heavyMaterialCheckBox1.Location = New System.Drawing.Point(13, 18)
        Me._heavyMaterialCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._heavyMaterialCheckBox1.Name = "_heavyMaterialCheckBox1"
        Me._heavyMaterialCheckBox1.Size = New System.Drawing.Size(329, 16)
        Me._heavyMaterialCheckBox1.TabIndex = 0
        Me._heavyMaterialCheckBox1.Text = "厚さ35㎜のモルタル又は普通コンクリート" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._heavyMaterialCheckBox1.UseVisualStyleBackColor = True
        '
        '_finishingMaterialGroupBox
        '
        Me._finishingMaterialGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox)
        Me._finishingMaterialGroupBox.Location = New System.Drawing.Point(13, 159)
        Me._finishingMaterialGroupBox.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me._finishingMaterialGroupBox.Name = "_finishingMaterialGroupBox"
        Me._finishingMaterialGroupBox.Size = New System.Drawing.Size(353, 44)
        Me._finishingMaterialGroupBox.TabIndex = 45
        Me._finishingMaterialGroupBox.TabStop = False
        Me._finishingMaterialGroupBox.Text = "床仕上げ材"
        '
        '_finishingMaterialCheckBox
        '
        Me._finishingMaterialCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._finishingMaterialCheckBox.AutoEllipsis = True
        Me._finishingMaterialCheckBox.Location = New System.Drawing.Point(13, 18)
        Me._finishingMaterialCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._finishingMaterialCheckBox.Name = "_finishingMaterialCheckBox"
        Me._finishingMaterialCheckBox.Size = New System.Drawing.Size(329, 16)
        Me._finishingMaterialCheckBox.TabIndex = 0
        Me._finishingMaterialCheckBox.Text = "告示8-1(3)ロ②ｄ(i)の床仕上げ材"
        Me._finishingMaterialCheckBox.UseVisualStyleBackColor = True
        '
        '_ceilingMaterialGroupBox
        '
        Me._ceilingMaterialGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ceilingMaterialGroupBox.Controls.Add(Me._ceilingMaterialCheckBox5)
        Me._ceilingMaterialGroupBox.Controls.Add(Me._ceilingMaterialCheckBox4)
        Me._ceilingMaterialGroupBox.Controls.Add(Me._ceilingMaterialCheckBox3)
        Me._ceilingMaterialGroupBox.Controls.Add(Me._ceilingMaterialCheckBox2)
        Me._ceilingMaterialGroupBox.Controls.Add(Me._ceilingMaterialCheckBox1)
        Me._ceilingMaterialGroupBox.Controls.Add(Me.Panel10)
        Me._ceilingMaterialGroupBox.Controls.Add(Me.Panel11)
        Me._ceilingMaterialGroupBox.Location = New System.Drawing.Point(13, 208)
        Me._ceilingMaterialGroupBox.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me._ceilingMaterialGroupBox.Name = "_ceilingMaterialGroupBox"
        Me._ceilingMaterialGroupBox.Size = New System.Drawing.Size(353, 148)
        Me._ceilingMaterialGroupBox.TabIndex = 34
        Me._ceilingMaterialGroupBox.TabStop = False
        Me._ceilingMaterialGroupBox.Text = "天井材"
        '
        '_ceilingMaterialCheckBox5
        '
        Me._ceilingMaterialCheckBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ceilingMaterialCheckBox5.AutoEllipsis = True
        Me._ceilingMaterialCheckBox5.Location = New System.Drawing.Point(13, 122)
        Me._ceilingMaterialCheckBox5.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._ceilingMaterialCheckBox5.Name = "_ceilingMaterialCheckBox5"
        Me._ceilingMaterialCheckBox5.Size = New System.Drawing.Size(329, 16)
        Me._ceilingMaterialCheckBox5.TabIndex = 0
        Me._ceilingMaterialCheckBox5.Text = "下地材の上に厚さ40㎜以上のグラスウール（24㎏/㎥以上）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._ceilingMaterialCheckBox5.UseVisualStyleBackColor = True
        '
        '_ceilingMaterialCheckBox4
        '
        Me._ceilingMaterialCheckBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ceilingMaterialCheckBox4.AutoEllipsis = True
        Me._ceilingMaterialCheckBox4.Location = New System.Drawing.Point(13, 100)
        Me._ceilingMaterialCheckBox4.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._ceilingMaterialCheckBox4.Name = "_ceilingMaterialCheckBox4"
        Me._ceilingMaterialCheckBox4.Size = New System.Drawing.Size(329, 16)
        Me._ceilingMaterialCheckBox4.TabIndex = 0
        Me._ceilingMaterialCheckBox4.Text = "下地材の上に厚さ50㎜以上のロックウール吸音材（40㎏/㎥以上）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._ceilingMaterialCheckBox4.UseVisualStyleBackColor = True
        '
        '_ceilingMaterialCheckBox3
        '
        Me._ceilingMaterialCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ceilingMaterialCheckBox3.AutoEllipsis = True
        Me._ceilingMaterialCheckBox3.Location = New System.Drawing.Point(13, 70)
        Me._ceilingMaterialCheckBox3.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._ceilingMaterialCheckBox3.Name = "_ceilingMaterialCheckBox3"
        Me._ceilingMaterialCheckBox3.Size = New System.Drawing.Size(329, 16)
        Me._ceilingMaterialCheckBox3.TabIndex = 0
        Me._ceilingMaterialCheckBox3.Text = "下地材が厚さ15㎜以上の強化石こうボード2枚以上" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._ceilingMaterialCheckBox3.UseVisualStyleBackColor = True
        '
        '_ceilingMaterialCheckBox2
        '
        Me._ceilingMaterialCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ceilingMaterialCheckBox2.AutoEllipsis = True
        Me._ceilingMaterialCheckBox2.Location = New System.Drawing.Point(13, 48)
        Me._ceilingMaterialCheckBox2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._ceilingMaterialCheckBox2.Name = "_ceilingMaterialCheckBox2"
        Me._ceilingMaterialCheckBox2.Size = New System.Drawing.Size(329, 16)
        Me._ceilingMaterialCheckBox2.TabIndex = 0
        Me._ceilingMaterialCheckBox2.Text = "下地材が厚さ12.5㎜以上の石こうボード2枚以上" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._ceilingMaterialCheckBox2.UseVisualStyleBackColor = True
        '
        '_ceilingMaterialCheckBox1
        '
        Me._ceilingMaterialCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ceilingMaterialCheckBox1.AutoEllipsis = True
        Me._ceilingMaterialCheckBox1.Location = New System.Drawing.Point(13, 18)
        Me._ceilingMaterialCheckBox1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._ceilingMaterialCheckBox1.Name = "_ceilingMaterialCheckBox1"
        Me._ceilingMaterialCheckBox1.Size = New System.Drawing.Size(329, 16)
        Me._ceilingMaterialCheckBox1.TabIndex = 0
        Me._ceilingMaterialCheckBox1.Text = "独立遮音天井"
        Me._ceilingMaterialCheckBox1.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel10.Location = New System.Drawing.Point(16, 93)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(13, 4, 13, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(325, 1)
        Me.Panel10.TabIndex = 72
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel11.Location = New System.Drawing.Point(16, 41)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(13, 4, 13, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(325, 1)
        Me.Panel11.TabIndex = 72
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 5)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(353, 18)
        Me._headerLabel1.TabIndex = 43
        Me._headerLabel1.Text = "上階界床 - 最高"
        '
        '_blockCasingPanel
        '
        Me._blockCasingPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockCasingPanel.Controls.Add(Me._casingGroupBox)
        Me._blockCasingPanel.Location = New System.Drawing.Point(0, 663)
        Me._blockCasingPanel.Margin = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me._blockCasingPanel.Name = "_blockCasingPanel"
        Me._blockCasingPanel.Size = New System.Drawing.Size(379, 144)
        Me._blockCasingPanel.TabIndex = 8
        '
        '_casingGroupBox
        '
        Me._casingGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._casingGroupBox.Controls.Add(Me._casingCheckBox5)
        Me._casingGroupBox.Controls.Add(Me._casingCheckBox4)
        Me._casingGroupBox.Controls.Add(Me._casingCheckBox3)
        Me._casingGroupBox.Controls.Add(Me._casingCheckBox2)
        Me._casingGroupBox.Controls.Add(Me._casingCheckBox1)
        Me._casingGroupBox.Controls.Add(Me.Panel9)
        Me._casingGroupBox.Location = New System.Drawing.Point(13, 0)
        Me._casingGroupBox.Margin = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me._casingGroupBox.Name = "_casingGroupBox"
        Me._casingGroupBox.Size = New System.Drawing.Size(353, 142)
        Me._casingGroupBox.TabIndex = 34
        Me._casingGroupBox.TabStop = False
        Me._casingGroupBox.Text = "床構造等 (枠組)"
        '
        '_casingCheckBox5
        '
        Me._casingCheckBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._casingCheckBox5.AutoEllipsis = True
        Me._casingCheckBox5.Location = New System.Drawing.Point(13, 114)
        Me._casingCheckBox5.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._casingCheckBox5.Name = "_casingCheckBox5"
        Me._casingCheckBox5.Size = New System.Drawing.Size(329, 16)
        Me._casingCheckBox5.TabIndex = 0
        Me._casingCheckBox5.Text = "床下張材として厚さ15㎜以上のﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞを2枚以上設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._casingCheckBox5.UseVisualStyleBackColor = True
        '
        '_casingCheckBox4
        '
        Me._casingCheckBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._casingCheckBox4.AutoEllipsis = True
        Me._casingCheckBox4.Location = New System.Drawing.Point(13, 92)
        Me._casingCheckBox4.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._casingCheckBox4.Name = "_casingCheckBox4"
        Me._casingCheckBox4.Size = New System.Drawing.Size(329, 16)
        Me._casingCheckBox4.TabIndex = 0
        Me._casingCheckBox4.Text = "床下張材として厚さ15㎜以上の構造用パネル設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._casingCheckBox4.UseVisualStyleBackColor = True
        '
        '_casingCheckBox3
        '
        Me._casingCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._casingCheckBox3.AutoEllipsis = True
        Me._casingCheckBox3.Location = New System.Drawing.Point(13, 70)
        Me._casingCheckBox3.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._casingCheckBox3.Name = "_casingCheckBox3"
        Me._casingCheckBox3.Size = New System.Drawing.Size(329, 16)
        Me._casingCheckBox3.TabIndex = 0
        Me._casingCheckBox3.Text = "床下張材として厚さ15㎜以上の構造用合板設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._casingCheckBox3.UseVisualStyleBackColor = True
        '
        '_casingCheckBox2
        '
        Me._casingCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._casingCheckBox2.AutoEllipsis = True
        Me._casingCheckBox2.Location = New System.Drawing.Point(13, 40)
        Me._casingCheckBox2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._casingCheckBox2.Name = "_casingCheckBox2"
        Me._casingCheckBox2.Size = New System.Drawing.Size(329, 16)
        Me._casingCheckBox2.TabIndex = 0
        Me._casingCheckBox2.Text = "ＪＡＳに規定する寸法型式212を、間隔455㎜以内で設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._casingCheckBox2.UseVisualStyleBackColor = True
        '
        '_casingCheckBox1
        '
        Me._casingCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._casingCheckBox1.AutoEllipsis = True
        Me._casingCheckBox1.Location = New System.Drawing.Point(13, 18)
        Me._casingCheckBox1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._casingCheckBox1.Name = "_casingCheckBox1"
        Me._casingCheckBox1.Size = New System.Drawing.Size(329, 16)
        Me._casingCheckBox1.TabIndex = 0
        Me._casingCheckBox1.Text = "ＪＡＳに規定する寸法型式210を、間隔455㎜以内で設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._casingCheckBox1.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel9.Location = New System.Drawing.Point(16, 63)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(13, 4, 13, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(325, 1)
        Me.Panel9.TabIndex = 72
        '
        '_rankGroupCheckBox
        '
        Me._rankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupCheckBox.AutoHeight = False
        Me._rankGroupCheckBox.BackColor = System.Drawing.Color.Transparent
        Me._rankGroupCheckBox.Exclusive = True
        Me._rankGroupCheckBox.FixedColumnPitch = False
        Me._rankGroupCheckBox.GroupBoxText = "相当スラブ厚 (cm以上)"
        Me._rankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Row
        Me._rankGroupCheckBox.ItemHeight = 17
        Me._rankGroupCheckBox.ItemSpace = 5
        Me._rankGroupCheckBox.ItemVerticalSpace = 5
        Me._rankGroupCheckBox.Location = New System.Drawing.Point(13, 31)
        Me._rankGroupCheckBox.Margin = New System.Windows.Forms.Padding(8, 8, 3, 3)
        Me._rankGroupCheckBox.MaxColumns = 1
        Me._rankGroupCheckBox.MaximumColumnSpan = 0
        Me._rankGroupCheckBox.MaxRows = 1
        Me._rankGroupCheckBox.Name = "_rankGroupCheckBox"
        Me._rankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._rankGroupCheckBox.RowMode = False
        Me._rankGroupCheckBox.ShowGroupBox = True
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(353, 53)
        Me._rankGroupCheckBox.TabIndex = 31
        Me._rankGroupCheckBox.Updatable = True
        '
        '_blockFrameworkPanel
        '
        Me._blockFrameworkPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockFrameworkPanel.Controls.Add(Me._frameworkGroupBox)
        Me._blockFrameworkPanel.Location = New System.Drawing.Point(0, 201)
        Me._blockFrameworkPanel.Margin = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me._blockFrameworkPanel.Name = "_blockFrameworkPanel"
        Me._blockFrameworkPanel.Size = New System.Drawing.Size(379, 454)
        Me._blockFrameworkPanel.TabIndex = 7
        '
        '_frameworkGroupBox
        '
        Me._frameworkGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkGroupBox.Controls.Add(Me.Panel7)
        Me._frameworkGroupBox.Controls.Add(Me.Panel6)
        Me._frameworkGroupBox.Controls.Add(Me.Panel5)
        Me._frameworkGroupBox.Controls.Add(Me.Panel4)
        Me._frameworkGroupBox.Controls.Add(Me.Panel3)
        Me._frameworkGroupBox.Controls.Add(Me.Panel2)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox4)
        Me._frameworkGroupBox.Controls.Add(Me.Panel1)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox3)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox3_9)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox3_8)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox3_7)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox3_6)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox3_5)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox3_4)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox3_3)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox3_2)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox4_4)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox4_3)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox4_2)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox4_1)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox3_1)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox2)
        Me._frameworkGroupBox.Controls.Add(Me._frameworkCheckBox1)
        Me._frameworkGroupBox.Location = New System.Drawing.Point(13, 0)
        Me._frameworkGroupBox.Margin = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me._frameworkGroupBox.Name = "_frameworkGroupBox"
        Me._frameworkGroupBox.Size = New System.Drawing.Size(353, 452)
        Me._frameworkGroupBox.TabIndex = 40
        Me._frameworkGroupBox.TabStop = False
        Me._frameworkGroupBox.Text = "床構造等 (在来軸組)"
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel7.Location = New System.Drawing.Point(29, 295)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(26, 4, 13, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(312, 1)
        Me.Panel7.TabIndex = 72
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel6.Location = New System.Drawing.Point(29, 265)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(26, 4, 13, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(312, 1)
        Me.Panel6.TabIndex = 72
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel5.Location = New System.Drawing.Point(29, 191)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(26, 4, 13, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(312, 1)
        Me.Panel5.TabIndex = 72
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel4.Location = New System.Drawing.Point(28, 161)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(26, 4, 13, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(312, 1)
        Me.Panel4.TabIndex = 72
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel3.Location = New System.Drawing.Point(28, 375)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(26, 4, 13, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(312, 1)
        Me.Panel3.TabIndex = 72
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel2.Location = New System.Drawing.Point(16, 325)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(13, 4, 13, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(325, 1)
        Me.Panel2.TabIndex = 72
        '
        '_frameworkCheckBox4
        '
        Me._frameworkCheckBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox4.AutoEllipsis = True
        Me._frameworkCheckBox4.Location = New System.Drawing.Point(13, 330)
        Me._frameworkCheckBox4.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._frameworkCheckBox4.Name = "_frameworkCheckBox4"
        Me._frameworkCheckBox4.Size = New System.Drawing.Size(329, 16)
        Me._frameworkCheckBox4.TabIndex = 29
        Me._frameworkCheckBox4.Text = "床ばりと根太の上端が同一高さでない床組" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox4.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel1.Location = New System.Drawing.Point(16, 63)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(13, 4, 13, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(325, 1)
        Me.Panel1.TabIndex = 72
        '
        '_frameworkCheckBox3
        '
        Me._frameworkCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox3.AutoEllipsis = True
        Me._frameworkCheckBox3.Location = New System.Drawing.Point(13, 72)
        Me._frameworkCheckBox3.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._frameworkCheckBox3.Name = "_frameworkCheckBox3"
        Me._frameworkCheckBox3.Size = New System.Drawing.Size(329, 16)
        Me._frameworkCheckBox3.TabIndex = 29
        Me._frameworkCheckBox3.Text = "床ばりと根太の上端が同一高さの床組" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox3.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox3_9
        '
        Me._frameworkCheckBox3_9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox3_9.AutoEllipsis = True
        Me._frameworkCheckBox3_9.Location = New System.Drawing.Point(25, 302)
        Me._frameworkCheckBox3_9.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox3_9.Name = "_frameworkCheckBox3_9"
        Me._frameworkCheckBox3_9.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox3_9.TabIndex = 29
        Me._frameworkCheckBox3_9.Text = "上記石こうボードの上に厚さ10㎜以上のアスファルト系面材又は同等の面材を設置"
        Me._frameworkCheckBox3_9.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox3_8
        '
        Me._frameworkCheckBox3_8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox3_8.AutoEllipsis = True
        Me._frameworkCheckBox3_8.Location = New System.Drawing.Point(26, 272)
        Me._frameworkCheckBox3_8.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox3_8.Name = "_frameworkCheckBox3_8"
        Me._frameworkCheckBox3_8.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox3_8.TabIndex = 29
        Me._frameworkCheckBox3_8.Text = "上記床下張材の上に厚さ12.5㎜以上の石こうボードを設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox3_8.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox3_7
        '
        Me._frameworkCheckBox3_7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox3_7.AutoEllipsis = True
        Me._frameworkCheckBox3_7.Location = New System.Drawing.Point(26, 242)
        Me._frameworkCheckBox3_7.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox3_7.Name = "_frameworkCheckBox3_7"
        Me._frameworkCheckBox3_7.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox3_7.TabIndex = 29
        Me._frameworkCheckBox3_7.Text = "根太上に床下張材として厚さ15㎜以上のﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞを2枚以上設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox3_7.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox3_6
        '
        Me._frameworkCheckBox3_6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox3_6.AutoEllipsis = True
        Me._frameworkCheckBox3_6.Location = New System.Drawing.Point(26, 220)
        Me._frameworkCheckBox3_6.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox3_6.Name = "_frameworkCheckBox3_6"
        Me._frameworkCheckBox3_6.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox3_6.TabIndex = 29
        Me._frameworkCheckBox3_6.Text = "根太上に床下張材として厚さ15㎜以上の構造用パネル設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox3_6.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox3_5
        '
        Me._frameworkCheckBox3_5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox3_5.AutoEllipsis = True
        Me._frameworkCheckBox3_5.Location = New System.Drawing.Point(26, 198)
        Me._frameworkCheckBox3_5.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox3_5.Name = "_frameworkCheckBox3_5"
        Me._frameworkCheckBox3_5.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox3_5.TabIndex = 29
        Me._frameworkCheckBox3_5.Text = "根太上に床下張材として厚さ15㎜以上の構造用合板設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox3_5.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox3_4
        '
        Me._frameworkCheckBox3_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox3_4.AutoEllipsis = True
        Me._frameworkCheckBox3_4.Location = New System.Drawing.Point(26, 168)
        Me._frameworkCheckBox3_4.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox3_4.Name = "_frameworkCheckBox3_4"
        Me._frameworkCheckBox3_4.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox3_4.TabIndex = 29
        Me._frameworkCheckBox3_4.Text = "根太の間に厚さ50㎜以上のロックウール（40㎏/㎥以上）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox3_4.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox3_3
        '
        Me._frameworkCheckBox3_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox3_3.AutoEllipsis = True
        Me._frameworkCheckBox3_3.Location = New System.Drawing.Point(26, 138)
        Me._frameworkCheckBox3_3.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox3_3.Name = "_frameworkCheckBox3_3"
        Me._frameworkCheckBox3_3.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox3_3.TabIndex = 29
        Me._frameworkCheckBox3_3.Text = "厚さ15㎜以上のﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ2枚以上をくぎを用いて根太に接合" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox3_3.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox3_2
        '
        Me._frameworkCheckBox3_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox3_2.AutoEllipsis = True
        Me._frameworkCheckBox3_2.Location = New System.Drawing.Point(26, 116)
        Me._frameworkCheckBox3_2.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox3_2.Name = "_frameworkCheckBox3_2"
        Me._frameworkCheckBox3_2.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox3_2.TabIndex = 29
        Me._frameworkCheckBox3_2.Text = "厚さ15㎜以上の構造用パネルをくぎを用いて根太に接合" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox3_2.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox4_4
        '
        Me._frameworkCheckBox4_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox4_4.AutoEllipsis = True
        Me._frameworkCheckBox4_4.Location = New System.Drawing.Point(25, 426)
        Me._frameworkCheckBox4_4.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox4_4.Name = "_frameworkCheckBox4_4"
        Me._frameworkCheckBox4_4.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox4_4.TabIndex = 29
        Me._frameworkCheckBox4_4.Text = "床下張材として厚さ15㎜以上のﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞを2枚以上設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox4_4.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox4_3
        '
        Me._frameworkCheckBox4_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox4_3.AutoEllipsis = True
        Me._frameworkCheckBox4_3.Location = New System.Drawing.Point(25, 404)
        Me._frameworkCheckBox4_3.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox4_3.Name = "_frameworkCheckBox4_3"
        Me._frameworkCheckBox4_3.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox4_3.TabIndex = 29
        Me._frameworkCheckBox4_3.Text = "床下張材として厚さ15㎜以上の構造用パネル設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox4_3.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox4_2
        '
        Me._frameworkCheckBox4_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox4_2.AutoEllipsis = True
        Me._frameworkCheckBox4_2.Location = New System.Drawing.Point(25, 382)
        Me._frameworkCheckBox4_2.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox4_2.Name = "_frameworkCheckBox4_2"
        Me._frameworkCheckBox4_2.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox4_2.TabIndex = 29
        Me._frameworkCheckBox4_2.Text = "床下張材として厚さ15㎜以上の構造用合板設置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox4_2.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox4_1
        '
        Me._frameworkCheckBox4_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox4_1.AutoEllipsis = True
        Me._frameworkCheckBox4_1.Location = New System.Drawing.Point(25, 352)
        Me._frameworkCheckBox4_1.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox4_1.Name = "_frameworkCheckBox4_1"
        Me._frameworkCheckBox4_1.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox4_1.TabIndex = 29
        Me._frameworkCheckBox4_1.Text = "渡りあごかけで接合（JIS A5508に規定する鉄丸くぎN75を2本斜め打ち）又は同等の接合方法"
        Me._frameworkCheckBox4_1.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox3_1
        '
        Me._frameworkCheckBox3_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox3_1.AutoEllipsis = True
        Me._frameworkCheckBox3_1.Location = New System.Drawing.Point(26, 94)
        Me._frameworkCheckBox3_1.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._frameworkCheckBox3_1.Name = "_frameworkCheckBox3_1"
        Me._frameworkCheckBox3_1.Size = New System.Drawing.Size(319, 16)
        Me._frameworkCheckBox3_1.TabIndex = 29
        Me._frameworkCheckBox3_1.Text = "厚さ15㎜以上の構造用合板をくぎを用いて根太に接合" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox3_1.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox2
        '
        Me._frameworkCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox2.AutoEllipsis = True
        Me._frameworkCheckBox2.Location = New System.Drawing.Point(13, 40)
        Me._frameworkCheckBox2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._frameworkCheckBox2.Name = "_frameworkCheckBox2"
        Me._frameworkCheckBox2.Size = New System.Drawing.Size(329, 16)
        Me._frameworkCheckBox2.TabIndex = 29
        Me._frameworkCheckBox2.Text = "断面寸法45㎜×105㎜以上の根太を、間隔310㎜以内で配置"
        Me._frameworkCheckBox2.UseVisualStyleBackColor = True
        '
        '_frameworkCheckBox1
        '
        Me._frameworkCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._frameworkCheckBox1.AutoEllipsis = True
        Me._frameworkCheckBox1.Location = New System.Drawing.Point(13, 18)
        Me._frameworkCheckBox1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._frameworkCheckBox1.Name = "_frameworkCheckBox1"
        Me._frameworkCheckBox1.Size = New System.Drawing.Size(329, 16)
        Me._frameworkCheckBox1.TabIndex = 29
        Me._frameworkCheckBox1.Text = "断面寸法105㎜×240㎜以上の床ばりを、間隔910㎜以内で配置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._frameworkCheckBox1.UseVisualStyleBackColor = True
        '
        '_blockSlabTypePanel
        '
        Me._blockSlabTypePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockSlabTypePanel.Controls.Add(Me._roomNameLabel)
        Me._blockSlabTypePanel.Controls.Add(Me._slabTypeGroupBox)
        Me._blockSlabTypePanel.Controls.Add(Me._roomNameTextBox)
        Me._blockSlabTypePanel.Location = New System.Drawing.Point(0, 95)
        Me._blockSlabTypePanel.Margin = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me._blockSlabTypePanel.Name = "_blockSlabTypePanel"
        Me._blockSlabTypePanel.Size = New System.Drawing.Size(379, 96)
        Me._blockSlabTypePanel.TabIndex = 6
        '
        '_roomNameLabel
        '
        Me._roomNameLabel.AutoSize = True
        Me._roomNameLabel.Location = New System.Drawing.Point(13, 3)
        Me._roomNameLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._roomNameLabel.Name = "_roomNameLabel"
        Me._roomNameLabel.Size = New System.Drawing.Size(59, 12)
        Me._roomNameLabel.TabIndex = 32
        Me._roomNameLabel.Text = "受音室名："
        '
        '_slabTypeGroupBox
        '
        Me._slabTypeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slabTypeGroupBox.Controls.Add(Me._slabStructureCheckBox2)
        Me._slabTypeGroupBox.Controls.Add(Me._slabStructureCheckBox1)
        Me._slabTypeGroupBox.Location = New System.Drawing.Point(13, 27)
        Me._slabTypeGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 8, 3)
        Me._slabTypeGroupBox.Name = "_slabTypeGroupBox"
        Me._slabTypeGroupBox.Size = New System.Drawing.Size(353, 68)
        Me._slabTypeGroupBox.TabIndex = 35
        Me._slabTypeGroupBox.TabStop = False
        Me._slabTypeGroupBox.Text = "床組の種類"
        '
        '_slabStructureCheckBox2
        '
        Me._slabStructureCheckBox2.AutoSize = True
        Me._slabStructureCheckBox2.Location = New System.Drawing.Point(13, 42)
        Me._slabStructureCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._slabStructureCheckBox2.Name = "_slabStructureCheckBox2"
        Me._slabStructureCheckBox2.Size = New System.Drawing.Size(84, 16)
        Me._slabStructureCheckBox2.TabIndex = 0
        Me._slabStructureCheckBox2.Text = "枠組壁工法"
        Me._slabStructureCheckBox2.UseVisualStyleBackColor = True
        '
        '_slabStructureCheckBox1
        '
        Me._slabStructureCheckBox1.AutoSize = True
        Me._slabStructureCheckBox1.Location = New System.Drawing.Point(13, 20)
        Me._slabStructureCheckBox1.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._slabStructureCheckBox1.Name = "_slabStructureCheckBox1"
        Me._slabStructureCheckBox1.Size = New System.Drawing.Size(96, 16)
        Me._slabStructureCheckBox1.TabIndex = 0
        Me._slabStructureCheckBox1.Text = "在来軸組木造"
        Me._slabStructureCheckBox1.UseVisualStyleBackColor = True
        '
        '_roomNameTextBox
        '
        Me._roomNameTextBox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._roomNameTextBox.Location = New System.Drawing.Point(78, 0)
        Me._roomNameTextBox.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me._roomNameTextBox.Name = "_roomNameTextBox"
        Me._roomNameTextBox.Size = New System.Drawing.Size(214, 19)
        Me._roomNameTextBox.TabIndex = 33
        '
        'UnitSoundHeavyFloorSlabWooden
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(657, 702)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitSoundHeavyFloorSlabWooden"
        Me.Text = "8-1 ロ 相当スラブ厚 (木造)"
        Me._workAreaPanel.ResumeLayout(False)
        Me._blockOtherPanel.ResumeLayout(False)
        Me._heavyMaterialGroupBox.ResumeLayout(False)
        Me._finishingMaterialGroupBox.ResumeLayout(False)
        Me._ceilingMaterialGroupBox.ResumeLayout(False)
        Me._blockCasingPanel.ResumeLayout(False)
        Me._casingGroupBox.ResumeLayout(False)
        Me._blockFrameworkPanel.ResumeLayout(False)
        Me._frameworkGroupBox.ResumeLayout(False)
        Me._blockSlabTypePanel.ResumeLayout(False)
        Me._blockSlabTypePanel.PerformLayout()
        Me._slabTypeGroupBox.ResumeLayout(False)
        Me._slabTypeGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _frameworkGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _frameworkCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox3_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox3_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _roomNameLabel As System.Windows.Forms.Label
    Friend WithEvents _rankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _roomNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _slabTypeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _slabStructureCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _slabStructureCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _casingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _casingCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _casingCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _casingCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents _frameworkCheckBox3_9 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox3_8 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox3_7 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox3_6 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox3_5 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox3_4 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox3_3 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents _frameworkCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox4_4 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox4_3 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox4_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _frameworkCheckBox4_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _casingCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _casingCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents _heavyMaterialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _heavyMaterialCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents _heavyMaterialCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _heavyMaterialCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _heavyMaterialCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _heavyMaterialCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _heavyMaterialCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _finishingMaterialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _ceilingMaterialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _ceilingMaterialCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _ceilingMaterialCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _ceilingMaterialCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _ceilingMaterialCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _ceilingMaterialCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents _blockSlabTypePanel As System.Windows.Forms.Panel
    Friend WithEvents _blockOtherPanel As System.Windows.Forms.Panel
    Friend WithEvents _blockCasingPanel As System.Windows.Forms.Panel
    Friend WithEvents _blockFrameworkPanel As System.Windows.Forms.Panel
End Class
End Namespace
