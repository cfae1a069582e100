Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.GroupControl3.Controls.Add(Me.txtGDInternal)
        Me.GroupControl3.Controls.Add(Me.LabelControl131)
        Me.GroupControl3.Controls.Add(Me.txtNamaGDUtama)
        Me.GroupControl3.Controls.Add(Me.txtGDUtama)
        Me.GroupControl3.Controls.Add(Me.LabelControl132)
        Me.GroupControl3.Controls.Add(Me.LabelControl110)
        Me.GroupControl3.Controls.Add(Me.LabelControl109)
        Me.GroupControl3.Controls.Add(Me.LabelControl108)
        Me.GroupControl3.Controls.Add(Me.LabelControl107)
        Me.GroupControl3.Controls.Add(Me.LabelControl106)
        Me.GroupControl3.Controls.Add(Me.LabelControl105)
        Me.GroupControl3.Controls.Add(Me.LabelControl104)
        Me.GroupControl3.Controls.Add(Me.LabelControl103)
        Me.GroupControl3.Controls.Add(Me.LabelControl102)
        Me.GroupControl3.Controls.Add(Me.txtNamaTipeBayar)
        Me.GroupControl3.Controls.Add(Me.txtNamaGD9)
        Me.GroupControl3.Controls.Add(Me.txtTipeBayar)
        Me.GroupControl3.Controls.Add(Me.LabelControl46)
        Me.GroupControl3.Controls.Add(Me.LabelControl43)
        Me.GroupControl3.Controls.Add(Me.txtGD9)
        Me.GroupControl3.Controls.Add(Me.LabelControl48)
        Me.GroupControl3.Controls.Add(Me.txtLevelHBeli)
        Me.GroupControl3.Controls.Add(Me.txtNamaGD7)
        Me.GroupControl3.Controls.Add(Me.txtGD7)
        Me.GroupControl3.Controls.Add(Me.txtNamaGD6)
        Me.GroupControl3.Controls.Add(Me.txtGD6)
        Me.GroupControl3.Controls.Add(Me.txtNamaGD5)
        Me.GroupControl3.Controls.Add(Me.txtGD5)
        Me.GroupControl3.Controls.Add(Me.txtNamaGD4)
        Me.GroupControl3.Controls.Add(Me.txtGD4)
        Me.GroupControl3.Controls.Add(Me.txtNamaGD3)
        Me.GroupControl3.Controls.Add(Me.txtGD3)
        Me.GroupControl3.Controls.Add(Me.txtNamaGD2)
        Me.GroupControl3.Controls.Add(Me.txtGD2)
        Me.GroupControl3.Controls.Add(Me.txtNamaGD1)
        Me.GroupControl3.Controls.Add(Me.txtGD1)
        Me.GroupControl3.Controls.Add(Me.LabelControl33)
        Me.GroupControl3.Controls.Add(Me.LabelControl34)
        Me.GroupControl3.Controls.Add(Me.LabelControl35)
        Me.GroupControl3.Controls.Add(Me.LabelControl36)
        Me.GroupControl3.Controls.Add(Me.LabelControl37)
        Me.GroupControl3.Controls.Add(Me.LabelControl38)
        Me.GroupControl3.Controls.Add(Me.LabelControl39)
        Me.GroupControl3.Location = New System.Drawing.Point(7, 6)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(471, 343)
        Me.GroupControl3.TabIndex = 1
        Me.GroupControl3.Text = "Gudang Default "
        '
        'LabelControl295
        '
        Me.LabelControl295.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl295.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl295.Appearance.Options.UseFont = True
        Me.LabelControl295.Appearance.Options.UseForeColor = True
        Me.LabelControl295.Location = New System.Drawing.Point(115, 30)
        Me.LabelControl295.Name = "LabelControl295"
        Me.LabelControl295.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl295.TabIndex = 112
        Me.LabelControl295.Text = ":"
        '
        'txtNamaGD0
        '
        Me.txtNamaGD0.Location = New System.Drawing.Point(180, 27)
        Me.txtNamaGD0.Name = "txtNamaGD0"
        Me.txtNamaGD0.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD0.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD0.Properties.MaxLength = 20
        Me.txtNamaGD0.Properties.ReadOnly = True
        Me.txtNamaGD0.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGD0.TabIndex = 111
        Me.txtNamaGD0.TabStop = False
        '
        'txtGD0
        '
        Me.txtGD0.Location = New System.Drawing.Point(125, 27)
        Me.txtGD0.Name = "txtGD0"
        Me.txtGD0.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD0.Properties.Appearance.Options.UseFont = True
        Me.txtGD0.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD0.Properties.MaxLength = 20
        Me.txtGD0.Size = New System.Drawing.Size(51, 20)
        Me.txtGD0.TabIndex = 109
        '
        'LabelControl296
        '
        Me.LabelControl296.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl296.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl296.Appearance.Options.UseFont = True
        Me.LabelControl296.Appearance.Options.UseForeColor = True
        Me.LabelControl296.Appearance.Options.UseTextOptions = True
        Me.LabelControl296.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl296.Location = New System.Drawing.Point(13, 30)
        Me.LabelControl296.Name = "LabelControl296"
        Me.LabelControl296.Size = New System.Drawing.Size(79, 13)
        Me.LabelControl296.TabIndex = 110
        Me.LabelControl296.Text = "Persediaan Awal"
        '
        'LabelControl125
        '
        Me.LabelControl125.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl125.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl125.Appearance.Options.UseFont = True
        Me.LabelControl125.Appearance.Options.UseForeColor = True
        Me.LabelControl125.Location = New System.Drawing.Point(115, 397)
        Me.LabelControl125.Name = "LabelControl125"
        Me.LabelControl125.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl125.TabIndex = 108
        Me.LabelControl125.Text = ":"
        '
        'LabelControl126
        '
        Me.LabelControl126.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl126.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl126.Appearance.Options.UseFont = True
        Me.LabelControl126.Appearance.Options.UseForeColor = True
        Me.LabelControl126.Location = New System.Drawing.Point(115, 318)
        Me.LabelControl126.Name = "LabelControl126"
        Me.LabelControl126.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl126.TabIndex = 107
        Me.LabelControl126.Text = ":"
        '
        'LabelControl127
        '
        Me.LabelControl127.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl127.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl127.Appearance.Options.UseFont = True
        Me.LabelControl127.Appearance.Options.UseForeColor = True
        Me.LabelControl127.Location = New System.Drawing.Point(115, 294)
        Me.LabelControl127.Name = "LabelControl127"
        Me.LabelControl127.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl127.TabIndex = 106
        Me.LabelControl127.Text = ":"
        '
        'LabelControl128
        '
        Me.LabelControl128.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl128.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl128.Appearance.Options.UseFont = True
        Me.LabelControl128.Appearance.Options.UseForeColor = True
        Me.LabelControl128.Location = New System.Drawing.Point(115, 270)
        Me.LabelControl128.Name = "LabelControl128"
        Me.LabelControl128.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl128.TabIndex = 105
        Me.LabelControl128.Text = ":"
        '
        'txtNamaGDSelesai
        '
        Me.txtNamaGDSelesai.Location = New System.Drawing.Point(180, 394)
        Me.txtNamaGDSelesai.Name = "txtNamaGDSelesai"
        Me.txtNamaGDSelesai.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGDSelesai.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGDSelesai.Properties.MaxLength = 20
        Me.txtNamaGDSelesai.Properties.ReadOnly = True
        Me.txtNamaGDSelesai.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGDSelesai.TabIndex = 104
        '
        'txtGDSelesai
        '
        Me.txtGDSelesai.Location = New System.Drawing.Point(125, 394)
        Me.txtGDSelesai.Name = "txtGDSelesai"
        Me.txtGDSelesai.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGDSelesai.Properties.Appearance.Options.UseFont = True
        Me.txtGDSelesai.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGDSelesai.Properties.MaxLength = 20
        Me.txtGDSelesai.Size = New System.Drawing.Size(51, 20)
        Me.txtGDSelesai.TabIndex = 96
        Me.txtGDSelesai.TabStop = False
        '
        'LabelControl129
        '
        Me.LabelControl129.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl129.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl129.Appearance.Options.UseFont = True
        Me.LabelControl129.Appearance.Options.UseForeColor = True
        Me.LabelControl129.Appearance.Options.UseTextOptions = True
        Me.LabelControl129.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl129.Location = New System.Drawing.Point(14, 397)
        Me.LabelControl129.Name = "LabelControl129"
        Me.LabelControl129.Size = New System.Drawing.Size(73, 13)
        Me.LabelControl129.TabIndex = 103
        Me.LabelControl129.Text = "Gudang Selesai"
        '
        'txtNamaGDExternal
        '
        Me.txtNamaGDExternal.Location = New System.Drawing.Point(180, 315)
        Me.txtNamaGDExternal.Name = "txtNamaGDExternal"
        Me.txtNamaGDExternal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGDExternal.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGDExternal.Properties.MaxLength = 20
        Me.txtNamaGDExternal.Properties.ReadOnly = True
        Me.txtNamaGDExternal.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGDExternal.TabIndex = 102
        '
        'txtGDExternal
        '
        Me.txtGDExternal.Location = New System.Drawing.Point(125, 315)
        Me.txtGDExternal.Name = "txtGDExternal"
        Me.txtGDExternal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGDExternal.Properties.Appearance.Options.UseFont = True
        Me.txtGDExternal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGDExternal.Properties.MaxLength = 20
        Me.txtGDExternal.Size = New System.Drawing.Size(51, 20)
        Me.txtGDExternal.TabIndex = 95
        Me.txtGDExternal.TabStop = False
        '
        'LabelControl130
        '
        Me.LabelControl130.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl130.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl130.Appearance.Options.UseFont = True
        Me.LabelControl130.Appearance.Options.UseForeColor = True
        Me.LabelControl130.Appearance.Options.UseTextOptions = True
        Me.LabelControl130.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl130.Location = New System.Drawing.Point(14, 318)
        Me.LabelControl130.Name = "LabelControl130"
        Me.LabelControl130.Size = New System.Drawing.Size(80, 13)
        Me.LabelControl130.TabIndex = 101
        Me.LabelControl130.Text = "Gudang External"
        '
        'txtNamaGDInternal
        '
        Me.txtNamaGDInternal.Location = New System.Drawing.Point(180, 291)
        Me.txtNamaGDInternal.Name = "txtNamaGDInternal"
        Me.txtNamaGDInternal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGDInternal.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGDInternal.Properties.MaxLength = 20
        Me.txtNamaGDInternal.Properties.ReadOnly = True
        Me.txtNamaGDInternal.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGDInternal.TabIndex = 100
        '
        'txtGDInternal
        '
        Me.txtGDInternal.Location = New System.Drawing.Point(125, 291)
        Me.txtGDInternal.Name = "txtGDInternal"
        Me.txtGDInternal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGDInternal.Properties.Appearance.Options.UseFont = True
        Me.txtGDInternal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGDInternal.Properties.MaxLength = 20
        Me.txtGDInternal.Size = New System.Drawing.Size(51, 20)
        Me.txtGDInternal.TabIndex = 94
        Me.txtGDInternal.TabStop = False
        '
        'LabelControl131
        '
        Me.LabelControl131.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl131.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl131.Appearance.Options.UseFont = True
        Me.LabelControl131.Appearance.Options.UseForeColor = True
        Me.LabelControl131.Appearance.Options.UseTextOptions = True
        Me.LabelControl131.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl131.Location = New System.Drawing.Point(14, 294)
        Me.LabelControl131.Name = "LabelControl131"
        Me.LabelControl131.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl131.TabIndex = 99
        Me.LabelControl131.Text = "Gudang Internal"
        '
        'txtNamaGDUtama
        '
        Me.txtNamaGDUtama.Location = New System.Drawing.Point(180, 267)
        Me.txtNamaGDUtama.Name = "txtNamaGDUtama"
        Me.txtNamaGDUtama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGDUtama.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGDUtama.Properties.MaxLength = 20
        Me.txtNamaGDUtama.Properties.ReadOnly = True
        Me.txtNamaGDUtama.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGDUtama.TabIndex = 98
        '
        'txtGDUtama
        '
        Me.txtGDUtama.Location = New System.Drawing.Point(125, 267)
        Me.txtGDUtama.Name = "txtGDUtama"
        Me.txtGDUtama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGDUtama.Properties.Appearance.Options.UseFont = True
        Me.txtGDUtama.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGDUtama.Properties.MaxLength = 20
        Me.txtGDUtama.Size = New System.Drawing.Size(51, 20)
        Me.txtGDUtama.TabIndex = 93
        Me.txtGDUtama.TabStop = False
        '
        'LabelControl132
        '
        Me.LabelControl132.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl132.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl132.Appearance.Options.UseFont = True
        Me.LabelControl132.Appearance.Options.UseForeColor = True
        Me.LabelControl132.Appearance.Options.UseTextOptions = True
        Me.LabelControl132.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl132.Location = New System.Drawing.Point(14, 270)
        Me.LabelControl132.Name = "LabelControl132"
        Me.LabelControl132.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl132.TabIndex = 97
        Me.LabelControl132.Text = "Gudang Utama"
        '
        'LabelControl110
        '
        Me.LabelControl110.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl110.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl110.Appearance.Options.UseFont = True
        Me.LabelControl110.Appearance.Options.UseForeColor = True
        Me.LabelControl110.Location = New System.Drawing.Point(115, 246)
        Me.LabelControl110.Name = "LabelControl110"
        Me.LabelControl110.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl110.TabIndex = 92
        Me.LabelControl110.Text = ":"
        '
        'LabelControl109
        '
        Me.LabelControl109.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl109.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl109.Appearance.Options.UseFont = True
        Me.LabelControl109.Appearance.Options.UseForeColor = True
        Me.LabelControl109.Location = New System.Drawing.Point(115, 198)
        Me.LabelControl109.Name = "LabelControl109"
        Me.LabelControl109.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl109.TabIndex = 91
        Me.LabelControl109.Text = ":"
        '
        'LabelControl108
        '
        Me.LabelControl108.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl108.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl108.Appearance.Options.UseFont = True
        Me.LabelControl108.Appearance.Options.UseForeColor = True
        Me.LabelControl108.Location = New System.Drawing.Point(115, 174)
        Me.LabelControl108.Name = "LabelControl108"
        Me.LabelControl108.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl108.TabIndex = 90
        Me.LabelControl108.Text = ":"
        '
        'LabelControl107
        '
        Me.LabelControl107.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl107.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl107.Appearance.Options.UseFont = True
        Me.LabelControl107.Appearance.Options.UseForeColor = True
        Me.LabelControl107.Location = New System.Drawing.Point(115, 222)
        Me.LabelControl107.Name = "LabelControl107"
        Me.LabelControl107.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl107.TabIndex = 90
        Me.LabelControl107.Text = ":"
        '
        'LabelControl106
        '
        Me.LabelControl106.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl106.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl106.Appearance.Options.UseFont = True
        Me.LabelControl106.Appearance.Options.UseForeColor = True
        Me.LabelControl106.Location = New System.Drawing.Point(115, 150)
        Me.LabelControl106.Name = "LabelControl106"
        Me.LabelControl106.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl106.TabIndex = 89
        Me.LabelControl106.Text = ":"
        '
        'LabelControl105
        '
        Me.LabelControl105.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl105.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl105.Appearance.Options.UseFont = True
        Me.LabelControl105.Appearance.Options.UseForeColor = True
        Me.LabelControl105.Location = New System.Drawing.Point(115, 126)
        Me.LabelControl105.Name = "LabelControl105"
        Me.LabelControl105.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl105.TabIndex = 88
        Me.LabelControl105.Text = ":"
        '
        'LabelControl104
        '
        Me.LabelControl104.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl104.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl104.Appearance.Options.UseFont = True
        Me.LabelControl104.Appearance.Options.UseForeColor = True
        Me.LabelControl104.Location = New System.Drawing.Point(115, 102)
        Me.LabelControl104.Name = "LabelControl104"
        Me.LabelControl104.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl104.TabIndex = 87
        Me.LabelControl104.Text = ":"
        '
        'LabelControl103
        '
        Me.LabelControl103.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl103.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl103.Appearance.Options.UseFont = True
        Me.LabelControl103.Appearance.Options.UseForeColor = True
        Me.LabelControl103.Location = New System.Drawing.Point(115, 78)
        Me.LabelControl103.Name = "LabelControl103"
        Me.LabelControl103.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl103.TabIndex = 86
        Me.LabelControl103.Text = ":"
        '
        'LabelControl102
        '
        Me.LabelControl102.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl102.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl102.Appearance.Options.UseFont = True
        Me.LabelControl102.Appearance.Options.UseForeColor = True
        Me.LabelControl102.Location = New System.Drawing.Point(115, 54)
        Me.LabelControl102.Name = "LabelControl102"
        Me.LabelControl102.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl102.TabIndex = 85
        Me.LabelControl102.Text = ":"
        '
        'txtNamaTipeBayar
        '
        Me.txtNamaTipeBayar.Location = New System.Drawing.Point(180, 243)
        Me.txtNamaTipeBayar.Name = "txtNamaTipeBayar"
        Me.txtNamaTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar.Properties.MaxLength = 20
        Me.txtNamaTipeBayar.Properties.ReadOnly = True
        Me.txtNamaTipeBayar.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaTipeBayar.TabIndex = 59
        '
        'txtNamaGD9
        '
        Me.txtNamaGD9.Location = New System.Drawing.Point(180, 219)
        Me.txtNamaGD9.Name = "txtNamaGD9"
        Me.txtNamaGD9.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD9.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD9.Properties.MaxLength = 20
        Me.txtNamaGD9.Properties.ReadOnly = True
        Me.txtNamaGD9.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGD9.TabIndex = 67
        '
        'txtTipeBayar
        '
        Me.txtTipeBayar.Location = New System.Drawing.Point(125, 243)
        Me.txtTipeBayar.Name = "txtTipeBayar"
        Me.txtTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar.Properties.MaxLength = 20
        Me.txtTipeBayar.Size = New System.Drawing.Size(51, 20)
        Me.txtTipeBayar.TabIndex = 58
        Me.txtTipeBayar.TabStop = False
        '
        'LabelControl46
        '
        Me.LabelControl46.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl46.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl46.Appearance.Options.UseFont = True
        Me.LabelControl46.Appearance.Options.UseForeColor = True
        Me.LabelControl46.Appearance.Options.UseTextOptions = True
        Me.LabelControl46.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl46.Location = New System.Drawing.Point(1008, 69)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(159, 18)
        Me.LabelControl46.TabIndex = 60
        Me.LabelControl46.Text = "Level Tanpa Harga Beli :"
        Me.LabelControl46.Visible = False
        '
        'LabelControl43
        '
        Me.LabelControl43.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl43.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl43.Appearance.Options.UseFont = True
        Me.LabelControl43.Appearance.Options.UseForeColor = True
        Me.LabelControl43.Appearance.Options.UseTextOptions = True
        Me.LabelControl43.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl43.Location = New System.Drawing.Point(14, 246)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(80, 13)
        Me.LabelControl43.TabIndex = 57
        Me.LabelControl43.Text = "Tipe Bayar Tunai"
        '
        'txtGD9
        '
        Me.txtGD9.Location = New System.Drawing.Point(125, 219)
        Me.txtGD9.Name = "txtGD9"
        Me.txtGD9.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD9.Properties.Appearance.Options.UseFont = True
        Me.txtGD9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD9.Properties.MaxLength = 20
        Me.txtGD9.Size = New System.Drawing.Size(51, 20)
        Me.txtGD9.TabIndex = 66
        Me.txtGD9.TabStop = False
        '
        'LabelControl48
        '
        Me.LabelControl48.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl48.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl48.Appearance.Options.UseFont = True
        Me.LabelControl48.Appearance.Options.UseForeColor = True
        Me.LabelControl48.Appearance.Options.UseTextOptions = True
        Me.LabelControl48.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl48.Location = New System.Drawing.Point(14, 222)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl48.TabIndex = 65
        Me.LabelControl48.Text = "Point Of Sales"
        '
        'txtLevelHBeli
        '
        Me.txtLevelHBeli.Location = New System.Drawing.Point(1008, 93)
        Me.txtLevelHBeli.Name = "txtLevelHBeli"
        Me.txtLevelHBeli.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLevelHBeli.Properties.Appearance.Options.UseFont = True
        Me.txtLevelHBeli.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLevelHBeli.Properties.MaxLength = 20
        Me.txtLevelHBeli.Size = New System.Drawing.Size(173, 24)
        Me.txtLevelHBeli.TabIndex = 61
        Me.txtLevelHBeli.TabStop = False
        Me.txtLevelHBeli.Visible = False
        '
        'txtNamaGD7
        '
        Me.txtNamaGD7.Location = New System.Drawing.Point(180, 195)
        Me.txtNamaGD7.Name = "txtNamaGD7"
        Me.txtNamaGD7.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD7.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD7.Properties.MaxLength = 20
        Me.txtNamaGD7.Properties.ReadOnly = True
        Me.txtNamaGD7.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGD7.TabIndex = 53
        Me.txtNamaGD7.TabStop = False
        '
        'txtGD7
        '
        Me.txtGD7.Location = New System.Drawing.Point(125, 195)
        Me.txtGD7.Name = "txtGD7"
        Me.txtGD7.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD7.Properties.Appearance.Options.UseFont = True
        Me.txtGD7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD7.Properties.MaxLength = 20
        Me.txtGD7.Size = New System.Drawing.Size(51, 20)
        Me.txtGD7.TabIndex = 6
        '
        'txtNamaGD6
        '
        Me.txtNamaGD6.Location = New System.Drawing.Point(180, 171)
        Me.txtNamaGD6.Name = "txtNamaGD6"
        Me.txtNamaGD6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD6.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD6.Properties.MaxLength = 20
        Me.txtNamaGD6.Properties.ReadOnly = True
        Me.txtNamaGD6.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGD6.TabIndex = 51
        Me.txtNamaGD6.TabStop = False
        '
        'txtGD6
        '
        Me.txtGD6.Location = New System.Drawing.Point(125, 171)
        Me.txtGD6.Name = "txtGD6"
        Me.txtGD6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD6.Properties.Appearance.Options.UseFont = True
        Me.txtGD6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD6.Properties.MaxLength = 20
        Me.txtGD6.Size = New System.Drawing.Size(51, 20)
        Me.txtGD6.TabIndex = 5
        '
        'txtNamaGD5
        '
        Me.txtNamaGD5.Location = New System.Drawing.Point(180, 147)
        Me.txtNamaGD5.Name = "txtNamaGD5"
        Me.txtNamaGD5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD5.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD5.Properties.MaxLength = 20
        Me.txtNamaGD5.Properties.ReadOnly = True
        Me.txtNamaGD5.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGD5.TabIndex = 49
        Me.txtNamaGD5.TabStop = False
        '
        'txtGD5
        '
        Me.txtGD5.Location = New System.Drawing.Point(125, 147)
        Me.txtGD5.Name = "txtGD5"
        Me.txtGD5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD5.Properties.Appearance.Options.UseFont = True
        Me.txtGD5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD5.Properties.MaxLength = 20
        Me.txtGD5.Size = New System.Drawing.Size(51, 20)
        Me.txtGD5.TabIndex = 4
        '
        'txtNamaGD4
        '
        Me.txtNamaGD4.Location = New System.Drawing.Point(180, 123)
        Me.txtNamaGD4.Name = "txtNamaGD4"
        Me.txtNamaGD4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD4.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD4.Properties.MaxLength = 20
        Me.txtNamaGD4.Properties.ReadOnly = True
        Me.txtNamaGD4.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGD4.TabIndex = 47
        Me.txtNamaGD4.TabStop = False
        '
        'txtGD4
        '
        Me.txtGD4.Location = New System.Drawing.Point(125, 123)
        Me.txtGD4.Name = "txtGD4"
        Me.txtGD4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD4.Properties.Appearance.Options.UseFont = True
        Me.txtGD4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD4.Properties.MaxLength = 20
        Me.txtGD4.Size = New System.Drawing.Size(51, 20)
        Me.txtGD4.TabIndex = 3
        '
        'txtNamaGD3
        '
        Me.txtNamaGD3.Location = New System.Drawing.Point(180, 99)
        Me.txtNamaGD3.Name = "txtNamaGD3"
        Me.txtNamaGD3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD3.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD3.Properties.MaxLength = 20
        Me.txtNamaGD3.Properties.ReadOnly = True
        Me.txtNamaGD3.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGD3.TabIndex = 45
        Me.txtNamaGD3.TabStop = False
        '
        'txtGD3
        '
        Me.txtGD3.Location = New System.Drawing.Point(125, 99)
        Me.txtGD3.Name = "txtGD3"
        Me.txtGD3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD3.Properties.Appearance.Options.UseFont = True
        Me.txtGD3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD3.Properties.MaxLength = 20
        Me.txtGD3.Size = New System.Drawing.Size(51, 20)
        Me.txtGD3.TabIndex = 2
        '
        'txtNamaGD2
        '
        Me.txtNamaGD2.Location = New System.Drawing.Point(180, 75)
        Me.txtNamaGD2.Name = "txtNamaGD2"
        Me.txtNamaGD2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD2.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD2.Properties.MaxLength = 20
        Me.txtNamaGD2.Properties.ReadOnly = True
        Me.txtNamaGD2.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGD2.TabIndex = 43
        Me.txtNamaGD2.TabStop = False
        '
        'txtGD2
        '
        Me.txtGD2.Location = New System.Drawing.Point(125, 75)
        Me.txtGD2.Name = "txtGD2"
        Me.txtGD2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD2.Properties.Appearance.Options.UseFont = True
        Me.txtGD2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD2.Properties.MaxLength = 20
        Me.txtGD2.Size = New System.Drawing.Size(51, 20)
        Me.txtGD2.TabIndex = 1
        '
        'txtNamaGD1
        '
        Me.txtNamaGD1.Location = New System.Drawing.Point(180, 51)
        Me.txtNamaGD1.Name = "txtNamaGD1"
        Me.txtNamaGD1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD1.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD1.Properties.MaxLength = 20
        Me.txtNamaGD1.Properties.ReadOnly = True
        Me.txtNamaGD1.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGD1.TabIndex = 41
        Me.txtNamaGD1.TabStop = False
        '
        'txtGD1
        '
        Me.txtGD1.Location = New System.Drawing.Point(125, 51)
        Me.txtGD1.Name = "txtGD1"
        Me.txtGD1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD1.Properties.Appearance.Options.UseFont = True
        Me.txtGD1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD1.Properties.MaxLength = 20
        Me.txtGD1.Size = New System.Drawing.Size(51, 20)
        Me.txtGD1.TabIndex = 0
        '
        'LabelControl33
        '
        Me.LabelControl33.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl33.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl33.Appearance.Options.UseFont = True
        Me.LabelControl33.Appearance.Options.UseForeColor = True
        Me.LabelControl33.Appearance.Options.UseTextOptions = True
        Me.LabelControl33.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl33.Location = New System.Drawing.Point(12, 198)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl33.TabIndex = 39
        Me.LabelControl33.Text = "Transfer Gudang"
        '
        'LabelControl34
        '
        Me.LabelControl34.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl34.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl34.Appearance.Options.UseFont = True
        Me.LabelControl34.Appearance.Options.UseForeColor = True
        Me.LabelControl34.Appearance.Options.UseTextOptions = True
        Me.LabelControl34.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl34.Location = New System.Drawing.Point(13, 54)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(85, 13)
        Me.LabelControl34.TabIndex = 33
        Me.LabelControl34.Text = "Faktur Pembelian "
        '
        'LabelControl35
        '
        Me.LabelControl35.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl35.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl35.Appearance.Options.UseFont = True
        Me.LabelControl35.Appearance.Options.UseForeColor = True
        Me.LabelControl35.Appearance.Options.UseTextOptions = True
        Me.LabelControl35.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl35.Location = New System.Drawing.Point(12, 174)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(88, 13)
        Me.LabelControl35.TabIndex = 38
        Me.LabelControl35.Text = "Refund Penjualan "
        '
        'LabelControl36
        '
        Me.LabelControl36.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl36.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl36.Appearance.Options.UseFont = True
        Me.LabelControl36.Appearance.Options.UseForeColor = True
        Me.LabelControl36.Appearance.Options.UseTextOptions = True
        Me.LabelControl36.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl36.Location = New System.Drawing.Point(13, 150)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(86, 13)
        Me.LabelControl36.TabIndex = 37
        Me.LabelControl36.Text = "Refund Pembelian"
        '
        'LabelControl37
        '
        Me.LabelControl37.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl37.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl37.Appearance.Options.UseFont = True
        Me.LabelControl37.Appearance.Options.UseForeColor = True
        Me.LabelControl37.Appearance.Options.UseTextOptions = True
        Me.LabelControl37.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl37.Location = New System.Drawing.Point(13, 102)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl37.TabIndex = 34
        Me.LabelControl37.Text = "Faktur Penjualan"
    End Sub
End Class
