Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.txtNo16.Properties.Appearance.Options.UseFont = True
        Me.txtNo16.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo16.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo16.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo16.Properties.MaxLength = 5
        Me.txtNo16.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo16.Properties.NullText = "0"
        Me.txtNo16.Size = New System.Drawing.Size(79, 24)
        Me.txtNo16.TabIndex = 36
        Me.txtNo16.TabStop = False
        '
        'txtP13
        '
        Me.txtP13.Enabled = False
        Me.txtP13.Location = New System.Drawing.Point(205, 232)
        Me.txtP13.Name = "txtP13"
        Me.txtP13.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP13.Properties.Appearance.Options.UseFont = True
        Me.txtP13.Properties.MaxLength = 20
        Me.txtP13.Properties.ReadOnly = True
        Me.txtP13.Size = New System.Drawing.Size(79, 24)
        Me.txtP13.TabIndex = 31
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.Options.UseForeColor = True
        Me.LabelControl24.Appearance.Options.UseTextOptions = True
        Me.LabelControl24.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl24.Location = New System.Drawing.Point(27, 239)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(112, 18)
        Me.LabelControl24.TabIndex = 32
        Me.LabelControl24.Text = "Piutang Dagang :"
        '
        'txtNo13
        '
        Me.txtNo13.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo13.Location = New System.Drawing.Point(287, 232)
        Me.txtNo13.Name = "txtNo13"
        Me.txtNo13.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo13.Properties.Appearance.Options.UseFont = True
        Me.txtNo13.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo13.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo13.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo13.Properties.MaxLength = 5
        Me.txtNo13.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo13.Properties.NullText = "0"
        Me.txtNo13.Size = New System.Drawing.Size(79, 24)
        Me.txtNo13.TabIndex = 33
        Me.txtNo13.TabStop = False
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Appearance.Options.UseTextOptions = True
        Me.LabelControl16.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl16.Location = New System.Drawing.Point(27, 71)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(91, 18)
        Me.LabelControl16.TabIndex = 12
        Me.LabelControl16.Text = "Pembayaran :"
        '
        'txtP12
        '
        Me.txtP12.Enabled = False
        Me.txtP12.Location = New System.Drawing.Point(205, 204)
        Me.txtP12.Name = "txtP12"
        Me.txtP12.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP12.Properties.Appearance.Options.UseFont = True
        Me.txtP12.Properties.MaxLength = 20
        Me.txtP12.Properties.ReadOnly = True
        Me.txtP12.Size = New System.Drawing.Size(79, 24)
        Me.txtP12.TabIndex = 28
        '
        'txtNo7
        '
        Me.txtNo7.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo7.Location = New System.Drawing.Point(287, 64)
        Me.txtNo7.Name = "txtNo7"
        Me.txtNo7.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo7.Properties.Appearance.Options.UseFont = True
        Me.txtNo7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo7.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo7.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo7.Properties.MaxLength = 5
        Me.txtNo7.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo7.Properties.NullText = "0"
        Me.txtNo7.Size = New System.Drawing.Size(79, 24)
        Me.txtNo7.TabIndex = 15
        Me.txtNo7.TabStop = False
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Appearance.Options.UseTextOptions = True
        Me.LabelControl17.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl17.Location = New System.Drawing.Point(27, 211)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(110, 18)
        Me.LabelControl17.TabIndex = 29
        Me.LabelControl17.Text = "Hutang Dagang :"
        '
        'txtP7
        '
        Me.txtP7.Enabled = False
        Me.txtP7.Location = New System.Drawing.Point(205, 64)
        Me.txtP7.Name = "txtP7"
        Me.txtP7.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP7.Properties.Appearance.Options.UseFont = True
        Me.txtP7.Properties.MaxLength = 20
        Me.txtP7.Properties.ReadOnly = True
        Me.txtP7.Size = New System.Drawing.Size(79, 24)
        Me.txtP7.TabIndex = 11
        '
        'txtNo12
        '
        Me.txtNo12.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo12.Location = New System.Drawing.Point(287, 204)
        Me.txtNo12.Name = "txtNo12"
        Me.txtNo12.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo12.Properties.Appearance.Options.UseFont = True
        Me.txtNo12.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo12.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo12.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo12.Properties.MaxLength = 5
        Me.txtNo12.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo12.Properties.NullText = "0"
        Me.txtNo12.Size = New System.Drawing.Size(79, 24)
        Me.txtNo12.TabIndex = 30
        Me.txtNo12.TabStop = False
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Appearance.Options.UseTextOptions = True
        Me.LabelControl18.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl18.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl18.Location = New System.Drawing.Point(205, 38)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(79, 20)
        Me.LabelControl18.TabIndex = 13
        Me.LabelControl18.Text = "Prefiks"
        '
        'txtP11
        '
        Me.txtP11.Enabled = False
        Me.txtP11.Location = New System.Drawing.Point(205, 176)
        Me.txtP11.Name = "txtP11"
        Me.txtP11.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP11.Properties.Appearance.Options.UseFont = True
        Me.txtP11.Properties.MaxLength = 20
        Me.txtP11.Properties.ReadOnly = True
        Me.txtP11.Size = New System.Drawing.Size(79, 24)
        Me.txtP11.TabIndex = 25
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Appearance.Options.UseTextOptions = True
        Me.LabelControl19.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl19.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl19.Location = New System.Drawing.Point(287, 38)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(79, 20)
        Me.LabelControl19.TabIndex = 14
        Me.LabelControl19.Text = "No"
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Appearance.Options.UseTextOptions = True
        Me.LabelControl20.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl20.Location = New System.Drawing.Point(27, 183)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(133, 18)
        Me.LabelControl20.TabIndex = 26
        Me.LabelControl20.Text = "Persediaan Barang :"
        '
        'txtNo8
        '
        Me.txtNo8.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo8.Location = New System.Drawing.Point(287, 92)
        Me.txtNo8.Name = "txtNo8"
        Me.txtNo8.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo8.Properties.Appearance.Options.UseFont = True
        Me.txtNo8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo8.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo8.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo8.Properties.MaxLength = 5
        Me.txtNo8.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo8.Properties.NullText = "0"
        Me.txtNo8.Size = New System.Drawing.Size(79, 24)
        Me.txtNo8.TabIndex = 18
        Me.txtNo8.TabStop = False
        '
        'txtNo11
        '
        Me.txtNo11.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo11.Location = New System.Drawing.Point(287, 176)
        Me.txtNo11.Name = "txtNo11"
        Me.txtNo11.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo11.Properties.Appearance.Options.UseFont = True
        Me.txtNo11.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo11.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo11.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo11.Properties.MaxLength = 5
        Me.txtNo11.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo11.Properties.NullText = "0"
        Me.txtNo11.Size = New System.Drawing.Size(79, 24)
        Me.txtNo11.TabIndex = 27
        Me.txtNo11.TabStop = False
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Appearance.Options.UseTextOptions = True
        Me.LabelControl21.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl21.Location = New System.Drawing.Point(27, 127)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(87, 18)
        Me.LabelControl21.TabIndex = 17
        Me.LabelControl21.Text = "Penerimaan :"
        '
        'txtP10
        '
        Me.txtP10.Enabled = False
        Me.txtP10.Location = New System.Drawing.Point(205, 148)
        Me.txtP10.Name = "txtP10"
        Me.txtP10.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP10.Properties.Appearance.Options.UseFont = True
        Me.txtP10.Properties.MaxLength = 20
        Me.txtP10.Properties.ReadOnly = True
        Me.txtP10.Size = New System.Drawing.Size(79, 24)
        Me.txtP10.TabIndex = 22
        '
        'txtP8
        '
        Me.txtP8.Enabled = False
        Me.txtP8.Location = New System.Drawing.Point(205, 92)
        Me.txtP8.Name = "txtP8"
        Me.txtP8.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP8.Properties.Appearance.Options.UseFont = True
        Me.txtP8.Properties.MaxLength = 20
        Me.txtP8.Properties.ReadOnly = True
        Me.txtP8.Size = New System.Drawing.Size(79, 24)
        Me.txtP8.TabIndex = 16
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Appearance.Options.UseTextOptions = True
        Me.LabelControl22.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl22.Location = New System.Drawing.Point(27, 155)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(82, 18)
        Me.LabelControl22.TabIndex = 23
        Me.LabelControl22.Text = "Nota Kredit :"
        '
        'txtNo9
        '
        Me.txtNo9.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo9.Location = New System.Drawing.Point(287, 120)
        Me.txtNo9.Name = "txtNo9"
        Me.txtNo9.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo9.Properties.Appearance.Options.UseFont = True
        Me.txtNo9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo9.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo9.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo9.Properties.MaxLength = 5
        Me.txtNo9.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo9.Properties.NullText = "0"
        Me.txtNo9.Size = New System.Drawing.Size(79, 24)
        Me.txtNo9.TabIndex = 21
        Me.txtNo9.TabStop = False
        '
        'txtNo10
        '
        Me.txtNo10.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo10.Location = New System.Drawing.Point(287, 148)
        Me.txtNo10.Name = "txtNo10"
        Me.txtNo10.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo10.Properties.Appearance.Options.UseFont = True
        Me.txtNo10.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo10.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo10.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo10.Properties.MaxLength = 5
        Me.txtNo10.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo10.Properties.NullText = "0"
        Me.txtNo10.Size = New System.Drawing.Size(79, 24)
        Me.txtNo10.TabIndex = 24
        Me.txtNo10.TabStop = False
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Appearance.Options.UseTextOptions = True
        Me.LabelControl23.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl23.Location = New System.Drawing.Point(27, 99)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(83, 18)
        Me.LabelControl23.TabIndex = 20
        Me.LabelControl23.Text = "Nota Debet :"
        '
        'txtP9
        '
        Me.txtP9.Enabled = False
        Me.txtP9.Location = New System.Drawing.Point(205, 120)
        Me.txtP9.Name = "txtP9"
        Me.txtP9.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP9.Properties.Appearance.Options.UseFont = True
        Me.txtP9.Properties.MaxLength = 20
        Me.txtP9.Properties.ReadOnly = True
        Me.txtP9.Size = New System.Drawing.Size(79, 24)
        Me.txtP9.TabIndex = 19
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl1.Controls.Add(Me.txtP20)
        Me.GroupControl1.Controls.Add(Me.LabelControl12)
        Me.GroupControl1.Controls.Add(Me.txtNo20)
        Me.GroupControl1.Controls.Add(Me.txtP19)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.txtNo19)
        Me.GroupControl1.Controls.Add(Me.txtP18)
        Me.GroupControl1.Controls.Add(Me.LabelControl49)
        Me.GroupControl1.Controls.Add(Me.txtNo18)
        Me.GroupControl1.Controls.Add(Me.txtP15)
        Me.GroupControl1.Controls.Add(Me.LabelControl42)
        Me.GroupControl1.Controls.Add(Me.txtNo15)
        Me.GroupControl1.Controls.Add(Me.txtP14)
        Me.GroupControl1.Controls.Add(Me.LabelControl27)
        Me.GroupControl1.Controls.Add(Me.txtNo14)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.txtP6)
        Me.GroupControl1.Controls.Add(Me.txtNo1)
        Me.GroupControl1.Controls.Add(Me.LabelControl15)
        Me.GroupControl1.Controls.Add(Me.txtP1)
        Me.GroupControl1.Controls.Add(Me.txtNo6)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.txtP5)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.LabelControl14)
        Me.GroupControl1.Controls.Add(Me.txtNo2)
        Me.GroupControl1.Controls.Add(Me.txtNo5)
        Me.GroupControl1.Controls.Add(Me.LabelControl9)
        Me.GroupControl1.Controls.Add(Me.txtP4)
        Me.GroupControl1.Controls.Add(Me.txtP2)
        Me.GroupControl1.Controls.Add(Me.LabelControl11)
        Me.GroupControl1.Controls.Add(Me.txtNo3)
        Me.GroupControl1.Controls.Add(Me.txtNo4)
        Me.GroupControl1.Controls.Add(Me.LabelControl10)
        Me.GroupControl1.Controls.Add(Me.txtP3)
        Me.GroupControl1.Location = New System.Drawing.Point(17, 18)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(405, 382)
        Me.GroupControl1.TabIndex = 31
        Me.GroupControl1.Text = "TRADING :"
        '
        'txtP20
        '
        Me.txtP20.Enabled = False
        Me.txtP20.Location = New System.Drawing.Point(205, 344)
        Me.txtP20.Name = "txtP20"
        Me.txtP20.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP20.Properties.Appearance.Options.UseFont = True
        Me.txtP20.Properties.MaxLength = 20
        Me.txtP20.Properties.ReadOnly = True
        Me.txtP20.Size = New System.Drawing.Size(79, 24)
        Me.txtP20.TabIndex = 43
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Appearance.Options.UseTextOptions = True
        Me.LabelControl12.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl12.Location = New System.Drawing.Point(27, 351)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(145, 18)
        Me.LabelControl12.TabIndex = 44
        Me.LabelControl12.Text = "Tukar Imei Penjualan :"
        '
        'txtNo20
        '
        Me.txtNo20.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo20.Location = New System.Drawing.Point(287, 344)
        Me.txtNo20.Name = "txtNo20"
        Me.txtNo20.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo20.Properties.Appearance.Options.UseFont = True
        Me.txtNo20.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo20.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo20.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo20.Properties.MaxLength = 5
        Me.txtNo20.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo20.Properties.NullText = "0"
        Me.txtNo20.Size = New System.Drawing.Size(79, 24)
        Me.txtNo20.TabIndex = 45
        Me.txtNo20.TabStop = False
        '
        'txtP19
        '
        Me.txtP19.Enabled = False
        Me.txtP19.Location = New System.Drawing.Point(205, 316)
        Me.txtP19.Name = "txtP19"
        Me.txtP19.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP19.Properties.Appearance.Options.UseFont = True
        Me.txtP19.Properties.MaxLength = 20
        Me.txtP19.Properties.ReadOnly = True
        Me.txtP19.Size = New System.Drawing.Size(79, 24)
        Me.txtP19.TabIndex = 40
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Appearance.Options.UseTextOptions = True
        Me.LabelControl7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl7.Location = New System.Drawing.Point(27, 323)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(150, 18)
        Me.LabelControl7.TabIndex = 41
        Me.LabelControl7.Text = "Tukar Imei Pembelian :"
        '
        'txtNo19
        '
        Me.txtNo19.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo19.Location = New System.Drawing.Point(287, 316)
        Me.txtNo19.Name = "txtNo19"
        Me.txtNo19.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo19.Properties.Appearance.Options.UseFont = True
        Me.txtNo19.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo19.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo19.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo19.Properties.MaxLength = 5
        Me.txtNo19.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo19.Properties.NullText = "0"
        Me.txtNo19.Size = New System.Drawing.Size(79, 24)
        Me.txtNo19.TabIndex = 42
        Me.txtNo19.TabStop = False
        '
        'txtP18
        '
        Me.txtP18.Enabled = False
        Me.txtP18.Location = New System.Drawing.Point(205, 288)
        Me.txtP18.Name = "txtP18"
        Me.txtP18.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP18.Properties.Appearance.Options.UseFont = True
        Me.txtP18.Properties.MaxLength = 20
        Me.txtP18.Properties.ReadOnly = True
        Me.txtP18.Size = New System.Drawing.Size(79, 24)
        Me.txtP18.TabIndex = 37
        '
        'LabelControl49
        '
        Me.LabelControl49.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl49.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl49.Appearance.Options.UseFont = True
        Me.LabelControl49.Appearance.Options.UseForeColor = True
        Me.LabelControl49.Appearance.Options.UseTextOptions = True
        Me.LabelControl49.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl49.Location = New System.Drawing.Point(27, 295)
        Me.LabelControl49.Name = "LabelControl49"
        Me.LabelControl49.Size = New System.Drawing.Size(103, 18)
        Me.LabelControl49.TabIndex = 38
        Me.LabelControl49.Text = "Point Of Sales :"
        '
        'txtNo18
        '
        Me.txtNo18.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo18.Location = New System.Drawing.Point(287, 288)
        Me.txtNo18.Name = "txtNo18"
        Me.txtNo18.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo18.Properties.Appearance.Options.UseFont = True
        Me.txtNo18.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo18.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo18.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo18.Properties.MaxLength = 5
        Me.txtNo18.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo18.Properties.NullText = "0"
        Me.txtNo18.Size = New System.Drawing.Size(79, 24)
        Me.txtNo18.TabIndex = 39
        Me.txtNo18.TabStop = False
        '
        'txtP15
        '
        Me.txtP15.Enabled = False
        Me.txtP15.Location = New System.Drawing.Point(205, 260)
        Me.txtP15.Name = "txtP15"
        Me.txtP15.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP15.Properties.Appearance.Options.UseFont = True
        Me.txtP15.Properties.MaxLength = 20
        Me.txtP15.Properties.ReadOnly = True
        Me.txtP15.Size = New System.Drawing.Size(79, 24)
        Me.txtP15.TabIndex = 34
        '
        'LabelControl42
        '
        Me.LabelControl42.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl42.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl42.Appearance.Options.UseFont = True
        Me.LabelControl42.Appearance.Options.UseForeColor = True
        Me.LabelControl42.Appearance.Options.UseTextOptions = True
        Me.LabelControl42.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl42.Location = New System.Drawing.Point(27, 267)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Size = New System.Drawing.Size(104, 18)
        Me.LabelControl42.TabIndex = 35
        Me.LabelControl42.Text = "Tukar Tambah :"
        '
        'txtNo15
        '
        Me.txtNo15.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo15.Location = New System.Drawing.Point(287, 260)
        Me.txtNo15.Name = "txtNo15"
        Me.txtNo15.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo15.Properties.Appearance.Options.UseFont = True
        Me.txtNo15.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo15.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo15.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo15.Properties.MaxLength = 5
        Me.txtNo15.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo15.Properties.NullText = "0"
        Me.txtNo15.Size = New System.Drawing.Size(79, 24)
        Me.txtNo15.TabIndex = 36
        Me.txtNo15.TabStop = False
        '
        'txtP14
        '
        Me.txtP14.Enabled = False
        Me.txtP14.Location = New System.Drawing.Point(205, 232)
        Me.txtP14.Name = "txtP14"
        Me.txtP14.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP14.Properties.Appearance.Options.UseFont = True
        Me.txtP14.Properties.MaxLength = 20
        Me.txtP14.Properties.ReadOnly = True
        Me.txtP14.Size = New System.Drawing.Size(79, 24)
        Me.txtP14.TabIndex = 31
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl27.Appearance.Options.UseFont = True
        Me.LabelControl27.Appearance.Options.UseForeColor = True
        Me.LabelControl27.Appearance.Options.UseTextOptions = True
        Me.LabelControl27.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl27.Location = New System.Drawing.Point(27, 239)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(119, 18)
        Me.LabelControl27.TabIndex = 32
        Me.LabelControl27.Text = "Transfer Gudang :"
        '
        'txtNo14
        '
        Me.txtNo14.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo14.Location = New System.Drawing.Point(287, 232)
        Me.txtNo14.Name = "txtNo14"
        Me.txtNo14.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo14.Properties.Appearance.Options.UseFont = True
        Me.txtNo14.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo14.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo14.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo14.Properties.MaxLength = 5
        Me.txtNo14.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo14.Properties.NullText = "0"
        Me.txtNo14.Size = New System.Drawing.Size(79, 24)
        Me.txtNo14.TabIndex = 33
        Me.txtNo14.TabStop = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Appearance.Options.UseTextOptions = True
        Me.LabelControl4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl4.Location = New System.Drawing.Point(27, 71)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(123, 18)
        Me.LabelControl4.TabIndex = 12
        Me.LabelControl4.Text = "Faktur Pembelian :"
        '
        'txtP6
        '
        Me.txtP6.Enabled = False
        Me.txtP6.Location = New System.Drawing.Point(205, 204)
        Me.txtP6.Name = "txtP6"
        Me.txtP6.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP6.Properties.Appearance.Options.UseFont = True
        Me.txtP6.Properties.MaxLength = 20
        Me.txtP6.Properties.ReadOnly = True
        Me.txtP6.Size = New System.Drawing.Size(79, 24)
        Me.txtP6.TabIndex = 28
        '
        'txtNo1
        '
        Me.txtNo1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo1.Location = New System.Drawing.Point(287, 64)
        Me.txtNo1.Name = "txtNo1"
        Me.txtNo1.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo1.Properties.Appearance.Options.UseFont = True
        Me.txtNo1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo1.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo1.Properties.MaxLength = 5
        Me.txtNo1.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo1.Properties.NullText = "0"
        Me.txtNo1.Size = New System.Drawing.Size(79, 24)
        Me.txtNo1.TabIndex = 15
        Me.txtNo1.TabStop = False
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Appearance.Options.UseTextOptions = True
        Me.LabelControl15.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl15.Location = New System.Drawing.Point(27, 211)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(123, 18)
        Me.LabelControl15.TabIndex = 29
        Me.LabelControl15.Text = "Refund Penjualan :"
        '
        'txtP1
        '
        Me.txtP1.Enabled = False
        Me.txtP1.Location = New System.Drawing.Point(205, 64)
        Me.txtP1.Name = "txtP1"
        Me.txtP1.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP1.Properties.Appearance.Options.UseFont = True
        Me.txtP1.Properties.MaxLength = 20
        Me.txtP1.Properties.ReadOnly = True
        Me.txtP1.Size = New System.Drawing.Size(79, 24)
        Me.txtP1.TabIndex = 11
        '
        'txtNo6
        '
        Me.txtNo6.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo6.Location = New System.Drawing.Point(287, 204)
        Me.txtNo6.Name = "txtNo6"
        Me.txtNo6.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo6.Properties.Appearance.Options.UseFont = True
        Me.txtNo6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo6.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo6.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo6.Properties.MaxLength = 5
        Me.txtNo6.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo6.Properties.NullText = "0"
        Me.txtNo6.Size = New System.Drawing.Size(79, 24)
        Me.txtNo6.TabIndex = 30
        Me.txtNo6.TabStop = False
    End Sub
End Class
