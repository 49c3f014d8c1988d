Namespace ZALLALOR

Partial Class LongTermApplication
    Inherits ZALLALOR.LongTermWorkPageFormBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        'TableLayoutPanel11
        '
        '
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(555, 555)
        Me.TableLayoutPanel11.TabIndex = 206
        '
        'Panel34
        '
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel11.SetColumnSpan(Me.Panel34, 3)
        Me.Panel34.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel34.Enabled = False
        Me.Panel34.Location = New System.Drawing.Point(0, 20)
        Me.Panel34.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(555, 1)
        Me.Panel34.TabIndex = 238
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.TableLayoutPanel11.SetColumnSpan(Me.Label188, 3)
        Me.Label188.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label188.Location = New System.Drawing.Point(3, 0)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(135, 15)
        Me.Label188.TabIndex = 0
        Me.Label188.Text = "複数申請者の概要"
        '
        'Panel33
        '
        Me.Panel33.Controls.Add(Me._applicant6NameTextbox1)
        Me.Panel33.Controls.Add(Me._applicant6NameTextbox2)
        Me.Panel33.Location = New System.Drawing.Point(250, 507)
        Me.Panel33.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(300, 39)
        Me.Panel33.TabIndex = 43
        '
        '_applicant6NameTextbox1
        '
        Me._applicant6NameTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant6NameTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant6NameTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant6NameTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._applicant6NameTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant6NameTextbox1.MaxLength = 80
        Me._applicant6NameTextbox1.Name = "_applicant6NameTextbox1"
        Me._applicant6NameTextbox1.Size = New System.Drawing.Size(300, 20)
        Me._applicant6NameTextbox1.TabIndex = 44
        Me._applicant6NameTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_applicant6NameTextbox2
        '
        Me._applicant6NameTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant6NameTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant6NameTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant6NameTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._applicant6NameTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant6NameTextbox2.MaxLength = 80
        Me._applicant6NameTextbox2.Name = "_applicant6NameTextbox2"
        Me._applicant6NameTextbox2.Size = New System.Drawing.Size(300, 20)
        Me._applicant6NameTextbox2.TabIndex = 45
        Me._applicant6NameTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Panel32
        '
        Me.Panel32.Controls.Add(Me._applicant6AddressTextbox1)
        Me.Panel32.Controls.Add(Me._applicant6AddressTextbox2)
        Me.Panel32.Location = New System.Drawing.Point(250, 464)
        Me.Panel32.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(300, 39)
        Me.Panel32.TabIndex = 39
        '
        '_applicant6AddressTextbox1
        '
        Me._applicant6AddressTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant6AddressTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant6AddressTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant6AddressTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._applicant6AddressTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant6AddressTextbox1.MaxLength = 80
        Me._applicant6AddressTextbox1.Name = "_applicant6AddressTextbox1"
        Me._applicant6AddressTextbox1.Size = New System.Drawing.Size(300, 20)
        Me._applicant6AddressTextbox1.TabIndex = 40
        Me._applicant6AddressTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_applicant6AddressTextbox2
        '
        Me._applicant6AddressTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant6AddressTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant6AddressTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant6AddressTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._applicant6AddressTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant6AddressTextbox2.MaxLength = 80
        Me._applicant6AddressTextbox2.Name = "_applicant6AddressTextbox2"
        Me._applicant6AddressTextbox2.Size = New System.Drawing.Size(300, 20)
        Me._applicant6AddressTextbox2.TabIndex = 41
        Me._applicant6AddressTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Panel31
        '
        Me.Panel31.Controls.Add(Me._applicant5NameTextbox1)
        Me.Panel31.Controls.Add(Me._applicant5NameTextbox2)
        Me.Panel31.Location = New System.Drawing.Point(250, 401)
        Me.Panel31.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(300, 39)
        Me.Panel31.TabIndex = 34
        '
        '_applicant5NameTextbox1
        '
        Me._applicant5NameTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant5NameTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant5NameTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant5NameTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._applicant5NameTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant5NameTextbox1.MaxLength = 80
        Me._applicant5NameTextbox1.Name = "_applicant5NameTextbox1"
        Me._applicant5NameTextbox1.Size = New System.Drawing.Size(300, 20)
        Me._applicant5NameTextbox1.TabIndex = 35
        Me._applicant5NameTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_applicant5NameTextbox2
        '
        Me._applicant5NameTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant5NameTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant5NameTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant5NameTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._applicant5NameTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant5NameTextbox2.MaxLength = 80
        Me._applicant5NameTextbox2.Name = "_applicant5NameTextbox2"
        Me._applicant5NameTextbox2.Size = New System.Drawing.Size(300, 20)
        Me._applicant5NameTextbox2.TabIndex = 36
        Me._applicant5NameTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Panel30
        '
        Me.Panel30.Controls.Add(Me._applicant5AddressTextbox1)
        Me.Panel30.Controls.Add(Me._applicant5AddressTextbox2)
        Me.Panel30.Location = New System.Drawing.Point(250, 358)
        Me.Panel30.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(300, 39)
        Me.Panel30.TabIndex = 30
        '
        '_applicant5AddressTextbox1
        '
        Me._applicant5AddressTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant5AddressTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant5AddressTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant5AddressTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._applicant5AddressTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant5AddressTextbox1.MaxLength = 80
        Me._applicant5AddressTextbox1.Name = "_applicant5AddressTextbox1"
        Me._applicant5AddressTextbox1.Size = New System.Drawing.Size(300, 20)
        Me._applicant5AddressTextbox1.TabIndex = 31
        Me._applicant5AddressTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_applicant5AddressTextbox2
        '
        Me._applicant5AddressTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant5AddressTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant5AddressTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant5AddressTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._applicant5AddressTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant5AddressTextbox2.MaxLength = 80
        Me._applicant5AddressTextbox2.Name = "_applicant5AddressTextbox2"
        Me._applicant5AddressTextbox2.Size = New System.Drawing.Size(300, 20)
        Me._applicant5AddressTextbox2.TabIndex = 32
        Me._applicant5AddressTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Panel28
        '
        Me.Panel28.Controls.Add(Me._applicant4NameTextbox1)
        Me.Panel28.Controls.Add(Me._applicant4NameTextbox2)
        Me.Panel28.Location = New System.Drawing.Point(250, 295)
        Me.Panel28.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(300, 39)
        Me.Panel28.TabIndex = 25
        '
        '_applicant4NameTextbox1
        '
        Me._applicant4NameTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant4NameTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant4NameTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant4NameTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._applicant4NameTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant4NameTextbox1.MaxLength = 80
        Me._applicant4NameTextbox1.Name = "_applicant4NameTextbox1"
        Me._applicant4NameTextbox1.Size = New System.Drawing.Size(300, 20)
        Me._applicant4NameTextbox1.TabIndex = 26
        Me._applicant4NameTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_applicant4NameTextbox2
        '
        Me._applicant4NameTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant4NameTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant4NameTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant4NameTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._applicant4NameTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant4NameTextbox2.MaxLength = 80
        Me._applicant4NameTextbox2.Name = "_applicant4NameTextbox2"
        Me._applicant4NameTextbox2.Size = New System.Drawing.Size(300, 20)
        Me._applicant4NameTextbox2.TabIndex = 27
        Me._applicant4NameTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me._applicant4AddressTextbox1)
        Me.Panel27.Controls.Add(Me._applicant4AddressTextbox2)
        Me.Panel27.Location = New System.Drawing.Point(250, 252)
        Me.Panel27.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(300, 39)
        Me.Panel27.TabIndex = 21
        '
        '_applicant4AddressTextbox1
        '
        Me._applicant4AddressTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant4AddressTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant4AddressTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant4AddressTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._applicant4AddressTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant4AddressTextbox1.MaxLength = 80
        Me._applicant4AddressTextbox1.Name = "_applicant4AddressTextbox1"
        Me._applicant4AddressTextbox1.Size = New System.Drawing.Size(300, 20)
        Me._applicant4AddressTextbox1.TabIndex = 22
        Me._applicant4AddressTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_applicant4AddressTextbox2
        '
        Me._applicant4AddressTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant4AddressTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant4AddressTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant4AddressTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._applicant4AddressTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant4AddressTextbox2.MaxLength = 80
        Me._applicant4AddressTextbox2.Name = "_applicant4AddressTextbox2"
        Me._applicant4AddressTextbox2.Size = New System.Drawing.Size(300, 20)
        Me._applicant4AddressTextbox2.TabIndex = 23
        Me._applicant4AddressTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me._applicant3NameTextbox1)
        Me.Panel26.Controls.Add(Me._applicant3NameTextbox2)
        Me.Panel26.Location = New System.Drawing.Point(250, 189)
        Me.Panel26.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(300, 39)
        Me.Panel26.TabIndex = 16
        '
        '_applicant3NameTextbox1
        '
        Me._applicant3NameTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant3NameTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant3NameTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant3NameTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._applicant3NameTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant3NameTextbox1.MaxLength = 80
        Me._applicant3NameTextbox1.Name = "_applicant3NameTextbox1"
        Me._applicant3NameTextbox1.Size = New System.Drawing.Size(300, 20)
        Me._applicant3NameTextbox1.TabIndex = 17
        Me._applicant3NameTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_applicant3NameTextbox2
        '
        Me._applicant3NameTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant3NameTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant3NameTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant3NameTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._applicant3NameTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant3NameTextbox2.MaxLength = 80
        Me._applicant3NameTextbox2.Name = "_applicant3NameTextbox2"
        Me._applicant3NameTextbox2.Size = New System.Drawing.Size(300, 20)
        Me._applicant3NameTextbox2.TabIndex = 18
        Me._applicant3NameTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me._applicant3AddressTextbox1)
        Me.Panel25.Controls.Add(Me._applicant3AddressTextbox2)
        Me.Panel25.Location = New System.Drawing.Point(250, 146)
        Me.Panel25.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(300, 39)
        Me.Panel25.TabIndex = 12
        '
        '_applicant3AddressTextbox1
        '
        Me._applicant3AddressTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant3AddressTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant3AddressTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant3AddressTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._applicant3AddressTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant3AddressTextbox1.MaxLength = 80
        Me._applicant3AddressTextbox1.Name = "_applicant3AddressTextbox1"
        Me._applicant3AddressTextbox1.Size = New System.Drawing.Size(300, 20)
        Me._applicant3AddressTextbox1.TabIndex = 13
        Me._applicant3AddressTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_applicant3AddressTextbox2
        '
        Me._applicant3AddressTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant3AddressTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant3AddressTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant3AddressTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._applicant3AddressTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant3AddressTextbox2.MaxLength = 80
        Me._applicant3AddressTextbox2.Name = "_applicant3AddressTextbox2"
        Me._applicant3AddressTextbox2.Size = New System.Drawing.Size(300, 20)
        Me._applicant3AddressTextbox2.TabIndex = 14
        Me._applicant3AddressTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Label181
        '
        Me.Label181.BackColor = System.Drawing.Color.Transparent
        Me.Label181.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label181.Location = New System.Drawing.Point(80, 507)
        Me.Label181.Margin = New System.Windows.Forms.Padding(0)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(160, 39)
        Me.Label181.TabIndex = 42
        Me.Label181.Text = "申請者の氏名又は名称"
        Me.Label181.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label177
        '
        Me.Label177.BackColor = System.Drawing.Color.Transparent
        Me.Label177.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label177.Location = New System.Drawing.Point(80, 401)
        Me.Label177.Margin = New System.Windows.Forms.Padding(0)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(160, 39)
        Me.Label177.TabIndex = 33
        Me.Label177.Text = "申請者の氏名又は名称"
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label174
        '
        Me.Label174.BackColor = System.Drawing.Color.Transparent
        Me.Label174.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label174.Location = New System.Drawing.Point(80, 295)
        Me.Label174.Margin = New System.Windows.Forms.Padding(0)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(160, 39)
        Me.Label174.TabIndex = 24
        Me.Label174.Text = "申請者の氏名又は名称"
        Me.Label174.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label173
        '
        Me.Label173.BackColor = System.Drawing.Color.Transparent
        Me.Label173.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label173.Location = New System.Drawing.Point(80, 189)
        Me.Label173.Margin = New System.Windows.Forms.Padding(0)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(160, 39)
        Me.Label173.TabIndex = 15
        Me.Label173.Text = "申請者の氏名又は名称"
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label172
        '
        Me.Label172.BackColor = System.Drawing.Color.Transparent
        Me.Label172.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label172.Location = New System.Drawing.Point(80, 464)
        Me.Label172.Margin = New System.Windows.Forms.Padding(0)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(160, 39)
        Me.Label172.TabIndex = 38
        Me.Label172.Text = "申請者の住所又は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "主たる事業所の所在地"
        Me.Label172.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label171
        '
        Me.Label171.BackColor = System.Drawing.Color.Transparent
        Me.Label171.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label171.Location = New System.Drawing.Point(80, 358)
        Me.Label171.Margin = New System.Windows.Forms.Padding(0)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(160, 39)
        Me.Label171.TabIndex = 29
        Me.Label171.Text = "申請者の住所又は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "主たる事業所の所在地"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label170
        '
        Me.Label170.BackColor = System.Drawing.Color.Transparent
        Me.Label170.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label170.Location = New System.Drawing.Point(80, 252)
        Me.Label170.Margin = New System.Windows.Forms.Padding(0)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(160, 39)
        Me.Label170.TabIndex = 20
        Me.Label170.Text = "申請者の住所又は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "主たる事業所の所在地"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label168
        '
        Me.Label168.BackColor = System.Drawing.Color.Transparent
        Me.Label168.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label168.Location = New System.Drawing.Point(80, 146)
        Me.Label168.Margin = New System.Windows.Forms.Padding(0)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(160, 39)
        Me.Label168.TabIndex = 11
        Me.Label168.Text = "申請者の住所又は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "主たる事業所の所在地"
        Me.Label168.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label167
        '
        Me.Label167.BackColor = System.Drawing.Color.Transparent
        Me.Label167.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label167.Location = New System.Drawing.Point(4, 464)
        Me.Label167.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(65, 39)
        Me.Label167.TabIndex = 37
        Me.Label167.Text = "申請者６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label167.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label163
        '
        Me.Label163.BackColor = System.Drawing.Color.Transparent
        Me.Label163.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label163.Location = New System.Drawing.Point(4, 358)
        Me.Label163.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(65, 39)
        Me.Label163.TabIndex = 28
        Me.Label163.Text = "申請者５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label153
        '
        Me.Label153.BackColor = System.Drawing.Color.Transparent
        Me.Label153.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label153.Location = New System.Drawing.Point(4, 252)
        Me.Label153.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(65, 39)
        Me.Label153.TabIndex = 19
        Me.Label153.Text = "申請者４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label135
        '
        Me.Label135.BackColor = System.Drawing.Color.Transparent
        Me.Label135.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label135.Location = New System.Drawing.Point(4, 146)
        Me.Label135.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(65, 39)
        Me.Label135.TabIndex = 10
        Me.Label135.Text = "申請者３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel11.SetColumnSpan(Me.Panel24, 3)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel24.Enabled = False
        Me.Panel24.Location = New System.Drawing.Point(0, 550)
        Me.Panel24.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(555, 1)
        Me.Panel24.TabIndex = 216
        '
        'Panel23
        '
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel11.SetColumnSpan(Me.Panel23, 3)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel23.Enabled = False
        Me.Panel23.Location = New System.Drawing.Point(0, 444)
        Me.Panel23.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(555, 1)
        Me.Panel23.TabIndex = 215
        '
        'Panel22
        '
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel11.SetColumnSpan(Me.Panel22, 3)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel22.Enabled = False
        Me.Panel22.Location = New System.Drawing.Point(0, 338)
        Me.Panel22.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(555, 1)
        Me.Panel22.TabIndex = 214
        '
        'Panel21
        '
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel11.SetColumnSpan(Me.Panel21, 3)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel21.Enabled = False
        Me.Panel21.Location = New System.Drawing.Point(0, 232)
        Me.Panel21.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(555, 1)
        Me.Panel21.TabIndex = 213
        '
        'Panel29
        '
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel11.SetColumnSpan(Me.Panel29, 3)
        Me.Panel29.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel29.Enabled = False
        Me.Panel29.Location = New System.Drawing.Point(0, 126)
        Me.Panel29.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(555, 1)
        Me.Panel29.TabIndex = 212
        '
        'Label129
        '
        Me.Label129.BackColor = System.Drawing.Color.Transparent
        Me.Label129.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label129.Location = New System.Drawing.Point(4, 40)
        Me.Label129.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(65, 39)
        Me.Label129.TabIndex = 1
        Me.Label129.Text = "申請者２" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me._applicant2NameTextbox1)
        Me.Panel20.Controls.Add(Me._applicant2NameTextbox2)
        Me.Panel20.Location = New System.Drawing.Point(250, 83)
        Me.Panel20.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(300, 39)
        Me.Panel20.TabIndex = 7
        '
        '_applicant2NameTextbox1
        '
        Me._applicant2NameTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant2NameTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant2NameTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant2NameTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._applicant2NameTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant2NameTextbox1.MaxLength = 80
        Me._applicant2NameTextbox1.Name = "_applicant2NameTextbox1"
        Me._applicant2NameTextbox1.Size = New System.Drawing.Size(300, 20)
        Me._applicant2NameTextbox1.TabIndex = 8
        Me._applicant2NameTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_applicant2NameTextbox2
        '
        Me._applicant2NameTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant2NameTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant2NameTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant2NameTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._applicant2NameTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant2NameTextbox2.MaxLength = 80
        Me._applicant2NameTextbox2.Name = "_applicant2NameTextbox2"
        Me._applicant2NameTextbox2.Size = New System.Drawing.Size(300, 20)
        Me._applicant2NameTextbox2.TabIndex = 9
        Me._applicant2NameTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me._applicant2AddressTextbox1)
        Me.Panel16.Controls.Add(Me._applicant2AddressTextbox2)
        Me.Panel16.Location = New System.Drawing.Point(250, 40)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(300, 39)
        Me.Panel16.TabIndex = 3
        '
        '_applicant2AddressTextbox1
        '
        Me._applicant2AddressTextbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant2AddressTextbox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant2AddressTextbox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant2AddressTextbox1.Location = New System.Drawing.Point(0, 0)
        Me._applicant2AddressTextbox1.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant2AddressTextbox1.MaxLength = 80
        Me._applicant2AddressTextbox1.Name = "_applicant2AddressTextbox1"
        Me._applicant2AddressTextbox1.Size = New System.Drawing.Size(300, 20)
        Me._applicant2AddressTextbox1.TabIndex = 4
        Me._applicant2AddressTextbox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        '_applicant2AddressTextbox2
        '
        Me._applicant2AddressTextbox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._applicant2AddressTextbox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._applicant2AddressTextbox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._applicant2AddressTextbox2.Location = New System.Drawing.Point(0, 19)
        Me._applicant2AddressTextbox2.Margin = New System.Windows.Forms.Padding(0)
        Me._applicant2AddressTextbox2.MaxLength = 80
        Me._applicant2AddressTextbox2.Name = "_applicant2AddressTextbox2"
        Me._applicant2AddressTextbox2.Size = New System.Drawing.Size(300, 20)
        Me._applicant2AddressTextbox2.TabIndex = 5
        Me._applicant2AddressTextbox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0"
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label114.Location = New System.Drawing.Point(80, 83)
        Me.Label114.Margin = New System.Windows.Forms.Padding(0)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(160, 39)
        Me.Label114.TabIndex = 6
        Me.Label114.Text = "申請者の氏名又は名称"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label132
        '
        Me.Label132.BackColor = System.Drawing.Color.Transparent
        Me.Label132.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label132.Location = New System.Drawing.Point(80, 40)
        Me.Label132.Margin = New System.Windows.Forms.Padding(0)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(160, 39)
        Me.Label132.TabIndex = 2
        Me.Label132.Text = "申請者の住所又は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "主たる事業所の所在地"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_powerOfAttorneyTabPage
        '
        Me._powerOfAttorneyTabPage.AutoScroll = True
        Me._powerOfAttorneyTabPage.Controls.Add(Me.Panel1)
        Me._powerOfAttorneyTabPage.Location = New System.Drawing.Point(4, 22)
        Me._powerOfAttorneyTabPage.Margin = New System.Windows.Forms.Padding(0)
        Me._powerOfAttorneyTabPage.Name = "_powerOfAttorneyTabPage"
        Me._powerOfAttorneyTabPage.Size = New System.Drawing.Size(684, 564)
        Me._powerOfAttorneyTabPage.TabIndex = 6
        Me._powerOfAttorneyTabPage.Text = "委任状"
        Me._powerOfAttorneyTabPage.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.TableLayoutPanel9)
        Me.Panel1.Controls.Add(Me._poaDate)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel10)
        Me.Panel1.Controls.Add(Me.Label109)
        Me.Panel1.Controls.Add(Me.Label86)
        Me.Panel1.Controls.Add(Me.Label148)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(654, 568)
        Me.Panel1.TabIndex = 145
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Panel10, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label105, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel15, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label126, 0, 0)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(221, 469)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(400, 86)
        Me.TableLayoutPanel9.TabIndex = 283
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me._poaNameTextBox1)
        Me.Panel10.Controls.Add(Me._poaNameTextBox2)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(50, 43)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(350, 43)
        Me.Panel10.TabIndex = 111
        '
        '_poaNameTextBox1
        '
        Me._poaNameTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._poaNameTextBox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._poaNameTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._poaNameTextBox1.Location = New System.Drawing.Point(0, 0)
        Me._poaNameTextBox1.Margin = New System.Windows.Forms.Padding(0)
        Me._poaNameTextBox1.MaxLength = 80
        Me._poaNameTextBox1.Name = "_poaNameTextBox1"
        Me._poaNameTextBox1.Size = New System.Drawing.Size(350, 20)
        Me._poaNameTextBox1.TabIndex = 112
        Me._poaNameTextBox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0" & _
                                   ""
        '
        '_poaNameTextBox2
        '
        Me._poaNameTextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._poaNameTextBox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._poaNameTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._poaNameTextBox2.Location = New System.Drawing.Point(0, 19)
        Me._poaNameTextBox2.Margin = New System.Windows.Forms.Padding(0)
        Me._poaNameTextBox2.MaxLength = 80
        Me._poaNameTextBox2.Name = "_poaNameTextBox2"
        Me._poaNameTextBox2.Size = New System.Drawing.Size(350, 20)
        Me._poaNameTextBox2.TabIndex = 113
        Me._poaNameTextBox2.Tag = "所管行政庁　　　殿"
        Me._poaNameTextBox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0" & _
                                   ""
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label105.Location = New System.Drawing.Point(0, 47)
        Me.Label105.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(49, 13)
        Me.Label105.TabIndex = 11
        Me.Label105.Text = "氏　名"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me._poaAdressTextBox1)
        Me.Panel15.Controls.Add(Me._poaAdressTextBox2)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(50, 0)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(350, 43)
        Me.Panel15.TabIndex = 108
        '
        '_poaAdressTextBox1
        '
        Me._poaAdressTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._poaAdressTextBox1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._poaAdressTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._poaAdressTextBox1.Location = New System.Drawing.Point(0, 0)
        Me._poaAdressTextBox1.Margin = New System.Windows.Forms.Padding(0)
        Me._poaAdressTextBox1.MaxLength = 80
        Me._poaAdressTextBox1.Name = "_poaAdressTextBox1"
        Me._poaAdressTextBox1.Size = New System.Drawing.Size(350, 20)
        Me._poaAdressTextBox1.TabIndex = 109
        Me._poaAdressTextBox1.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0" & _
                                     ""
        '
        '_poaAdressTextBox2
        '
        Me._poaAdressTextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._poaAdressTextBox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._poaAdressTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._poaAdressTextBox2.Location = New System.Drawing.Point(0, 19)
        Me._poaAdressTextBox2.Margin = New System.Windows.Forms.Padding(0)
        Me._poaAdressTextBox2.MaxLength = 80
        Me._poaAdressTextBox2.Name = "_poaAdressTextBox2"
        Me._poaAdressTextBox2.Size = New System.Drawing.Size(350, 20)
        Me._poaAdressTextBox2.TabIndex = 110
        Me._poaAdressTextBox2.Tag = "所管行政庁　　　殿"
        Me._poaAdressTextBox2.Text = "XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0XXXXXXXXX0" & _
                                     ""
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label126.Location = New System.Drawing.Point(0, 4)
        Me.Label126.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(49, 13)
        Me.Label126.TabIndex = 7
        Me.Label126.Text = "住　所"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_poaDate
        '
        Me._poaDate.CustomFormat = " "
        Me._poaDate.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._poaDate.Location = New System.Drawing.Point(267, 428)
        Me._poaDate.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me._poaDate.Name = "_poaDate"
        Me._poaDate.Size = New System.Drawing.Size(137, 20)
        Me._poaDate.TabIndex = 107
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel10.ColumnCount = 3
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Panel9, 2, 4)
        Me.TableLayoutPanel10.Controls.Add(Me._proxyNameTextBox, 2, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label110, 1, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.Panel14, 2, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label150, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label156, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label160, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me._HAdress, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label166, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me._HName, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label169, 0, 0)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(18, 198)
    End Sub

End Class

End Namespace
