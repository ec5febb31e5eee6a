Partial Class Template1
    Inherits GrapeCity.Win.MultiRow.Template

    'メモ: 以下のプロシージャは MultiRowTemplate デザイナで必要です。
    'MultiRowTemplate デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub Initialize2週3週セル()
        Dim CellStyle53 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border53 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle54 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border54 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle55 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border55 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle56 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border56 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle57 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border57 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle58 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border58 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle59 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border59 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle60 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border60 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle61 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border61 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle62 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border62 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle63 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border63 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle64 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border64 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle65 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border65 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle66 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border66 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle67 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border67 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle68 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border68 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle69 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border69 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle70 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border70 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle71 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border71 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle72 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border72 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        CellStyle53.BackColor = System.Drawing.SystemColors.Window
        Border53.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border53.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border53.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border53.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle53.Border = Border53
        CellStyle53.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle53.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle53.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle53.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle53.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle53.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle53.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.ZAIKO_KOSU.Style = CellStyle53
        Me.ZAIKO_KOSU.TabIndex = 0
        Me.ZAIKO_KOSU.ThousandsSeparator = True
        Me.ZAIKO_KOSU.Value = 12345678.0R
        '
        'WEEK2
        '
        Me.WEEK2.DataField = "WEEK2"
        Me.WEEK2.Location = New System.Drawing.Point(354, 40)
        Me.WEEK2.Name = "WEEK2"
        Me.WEEK2.Size = New System.Drawing.Size(61, 20)
        CellStyle54.BackColor = System.Drawing.SystemColors.Window
        Border54.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border54.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border54.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border54.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle54.Border = Border54
        CellStyle54.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle54.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle54.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle54.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle54.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle54.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle54.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle54.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle54.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.Overlay
        CellStyle54.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.WEEK2.Style = CellStyle54
        Me.WEEK2.TabIndex = 0
        Me.WEEK2.Value = "２週目"
        '
        'WEEK2_URIAGE
        '
        Me.WEEK2_URIAGE.DataField = "WEEK2_URIAGE"
        Me.WEEK2_URIAGE.InterceptArrowKeys = False
        Me.WEEK2_URIAGE.Location = New System.Drawing.Point(415, 40)
        Me.WEEK2_URIAGE.Name = "WEEK2_URIAGE"
        Me.WEEK2_URIAGE.ReadOnly = True
        Me.WEEK2_URIAGE.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.WEEK2_URIAGE.ShowSpinButtonInEditState = False
        Me.WEEK2_URIAGE.Size = New System.Drawing.Size(100, 20)
        CellStyle55.BackColor = System.Drawing.SystemColors.Window
        Border55.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border55.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border55.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border55.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle55.Border = Border55
        CellStyle55.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle55.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle55.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle55.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle55.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle55.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle55.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.WEEK2_URIAGE.Style = CellStyle55
        Me.WEEK2_URIAGE.TabIndex = 0
        Me.WEEK2_URIAGE.ThousandsSeparator = True
        Me.WEEK2_URIAGE.Value = 12345.0R
        '
        'WEEK2_ZAIKO
        '
        Me.WEEK2_ZAIKO.DataField = "WEEK2_ZAIKO"
        Me.WEEK2_ZAIKO.InterceptArrowKeys = False
        Me.WEEK2_ZAIKO.Location = New System.Drawing.Point(515, 40)
        Me.WEEK2_ZAIKO.Name = "WEEK2_ZAIKO"
        Me.WEEK2_ZAIKO.ReadOnly = True
        Me.WEEK2_ZAIKO.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.WEEK2_ZAIKO.ShowSpinButtonInEditState = False
        Me.WEEK2_ZAIKO.Size = New System.Drawing.Size(92, 20)
        CellStyle56.BackColor = System.Drawing.SystemColors.Window
        Border56.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border56.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border56.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border56.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle56.Border = Border56
        CellStyle56.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle56.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle56.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle56.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle56.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle56.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle56.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.WEEK2_ZAIKO.Style = CellStyle56
        Me.WEEK2_ZAIKO.TabIndex = 0
        Me.WEEK2_ZAIKO.ThousandsSeparator = True
        Me.WEEK2_ZAIKO.Value = 12345.0R
        '
        'WEEK2_SYOKARITU
        '
        Me.WEEK2_SYOKARITU.DataField = "WEEK2_SYOKARITU"
        Me.WEEK2_SYOKARITU.DecimalPlaces = 1
        Me.WEEK2_SYOKARITU.InterceptArrowKeys = False
        Me.WEEK2_SYOKARITU.Location = New System.Drawing.Point(690, 40)
        Me.WEEK2_SYOKARITU.Name = "WEEK2_SYOKARITU"
        Me.WEEK2_SYOKARITU.ReadOnly = True
        Me.WEEK2_SYOKARITU.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.WEEK2_SYOKARITU.ShowSpinButtonInEditState = False
        Me.WEEK2_SYOKARITU.Size = New System.Drawing.Size(83, 20)
        CellStyle57.BackColor = System.Drawing.SystemColors.Window
        Border57.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border57.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border57.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border57.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle57.Border = Border57
        CellStyle57.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle57.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle57.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle57.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle57.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle57.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle57.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.WEEK2_SYOKARITU.Style = CellStyle57
        Me.WEEK2_SYOKARITU.TabIndex = 0
        Me.WEEK2_SYOKARITU.Value = 123.0R
        '
        'DKIN
        '
        Me.DKIN.DataField = "DKIN"
        Me.DKIN.InterceptArrowKeys = False
        Me.DKIN.Location = New System.Drawing.Point(878, 20)
        Me.DKIN.Name = "DKIN"
        Me.DKIN.ReadOnly = True
        Me.DKIN.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.DKIN.ShowSpinButtonInEditState = False
        Me.DKIN.Size = New System.Drawing.Size(118, 20)
        CellStyle58.BackColor = System.Drawing.SystemColors.Window
        Border58.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border58.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border58.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border58.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle58.Border = Border58
        CellStyle58.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle58.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle58.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle58.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle58.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle58.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle58.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.DKIN.Style = CellStyle58
        Me.DKIN.TabIndex = 3
        Me.DKIN.ThousandsSeparator = True
        Me.DKIN.Value = 12345.0R
        '
        'BAIHEN_UKIN
        '
        Me.BAIHEN_UKIN.DataField = "BAIHEN_UKIN"
        Me.BAIHEN_UKIN.InterceptArrowKeys = False
        Me.BAIHEN_UKIN.Location = New System.Drawing.Point(773, 60)
        Me.BAIHEN_UKIN.Name = "BAIHEN_UKIN"
        Me.BAIHEN_UKIN.ReadOnly = True
        Me.BAIHEN_UKIN.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.BAIHEN_UKIN.ShowSpinButtonInEditState = False
        Me.BAIHEN_UKIN.Size = New System.Drawing.Size(105, 20)
        CellStyle59.BackColor = System.Drawing.SystemColors.Window
        Border59.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border59.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border59.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border59.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle59.Border = Border59
        CellStyle59.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle59.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle59.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle59.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle59.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle59.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle59.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.BAIHEN_UKIN.Style = CellStyle59
        Me.BAIHEN_UKIN.TabIndex = 4
        Me.BAIHEN_UKIN.ThousandsSeparator = True
        Me.BAIHEN_UKIN.Value = 123456.0R
        '
        'SYOKARITU
        '
        Me.SYOKARITU.DataField = "SYOKARITU"
        Me.SYOKARITU.DecimalPlaces = 1
        Me.SYOKARITU.InterceptArrowKeys = False
        Me.SYOKARITU.Location = New System.Drawing.Point(249, 60)
        Me.SYOKARITU.Name = "SYOKARITU"
        Me.SYOKARITU.ReadOnly = True
        Me.SYOKARITU.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.SYOKARITU.ShowSpinButtonInEditState = False
        Me.SYOKARITU.Size = New System.Drawing.Size(105, 20)
        CellStyle60.BackColor = System.Drawing.SystemColors.Window
        Border60.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border60.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border60.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border60.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle60.Border = Border60
        CellStyle60.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle60.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle60.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle60.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle60.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle60.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle60.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.SYOKARITU.Style = CellStyle60
        Me.SYOKARITU.TabIndex = 0
        Me.SYOKARITU.Value = 123.0R
        '
        'WEEK3
        '
        Me.WEEK3.DataField = "WEEK3"
        Me.WEEK3.Location = New System.Drawing.Point(354, 60)
        Me.WEEK3.Name = "WEEK3"
        Me.WEEK3.Size = New System.Drawing.Size(61, 20)
        CellStyle61.BackColor = System.Drawing.SystemColors.Window
        Border61.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border61.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border61.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border61.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle61.Border = Border61
        CellStyle61.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle61.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle61.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle61.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle61.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle61.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle61.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle61.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle61.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.Overlay
        CellStyle61.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.WEEK3.Style = CellStyle61
        Me.WEEK3.TabIndex = 0
        Me.WEEK3.Value = "３週目"
        '
        'WEEK3_URIAGE
        '
        Me.WEEK3_URIAGE.DataField = "WEEK3_URIAGE"
        Me.WEEK3_URIAGE.InterceptArrowKeys = False
        Me.WEEK3_URIAGE.Location = New System.Drawing.Point(415, 60)
        Me.WEEK3_URIAGE.Name = "WEEK3_URIAGE"
        Me.WEEK3_URIAGE.ReadOnly = True
        Me.WEEK3_URIAGE.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.WEEK3_URIAGE.ShowSpinButtonInEditState = False
        Me.WEEK3_URIAGE.Size = New System.Drawing.Size(100, 20)
        CellStyle62.BackColor = System.Drawing.SystemColors.Window
        Border62.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border62.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border62.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border62.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle62.Border = Border62
        CellStyle62.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle62.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle62.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle62.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle62.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle62.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle62.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.WEEK3_URIAGE.Style = CellStyle62
        Me.WEEK3_URIAGE.TabIndex = 0
        Me.WEEK3_URIAGE.ThousandsSeparator = True
        Me.WEEK3_URIAGE.Value = 12345.0R
        '
        'WEEK3_ZAIKO
        '
        Me.WEEK3_ZAIKO.DataField = "WEEK3_ZAIKO"
        Me.WEEK3_ZAIKO.InterceptArrowKeys = False
        Me.WEEK3_ZAIKO.Location = New System.Drawing.Point(515, 60)
        Me.WEEK3_ZAIKO.Name = "WEEK3_ZAIKO"
        Me.WEEK3_ZAIKO.ReadOnly = True
        Me.WEEK3_ZAIKO.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.WEEK3_ZAIKO.ShowSpinButtonInEditState = False
        Me.WEEK3_ZAIKO.Size = New System.Drawing.Size(92, 20)
        CellStyle63.BackColor = System.Drawing.SystemColors.Window
        Border63.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border63.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border63.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border63.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle63.Border = Border63
        CellStyle63.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle63.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle63.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle63.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle63.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle63.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle63.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.WEEK3_ZAIKO.Style = CellStyle63
        Me.WEEK3_ZAIKO.TabIndex = 0
        Me.WEEK3_ZAIKO.ThousandsSeparator = True
        Me.WEEK3_ZAIKO.Value = 12345.0R
        '
        'WEEK3_SYOKARITU
        '
        Me.WEEK3_SYOKARITU.DataField = "WEEK3_SYOKARITU"
        Me.WEEK3_SYOKARITU.DecimalPlaces = 1
        Me.WEEK3_SYOKARITU.InterceptArrowKeys = False
        Me.WEEK3_SYOKARITU.Location = New System.Drawing.Point(690, 60)
        Me.WEEK3_SYOKARITU.Name = "WEEK3_SYOKARITU"
        Me.WEEK3_SYOKARITU.ReadOnly = True
        Me.WEEK3_SYOKARITU.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.WEEK3_SYOKARITU.ShowSpinButtonInEditState = False
        Me.WEEK3_SYOKARITU.Size = New System.Drawing.Size(83, 20)
        CellStyle64.BackColor = System.Drawing.SystemColors.Window
        Border64.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border64.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border64.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border64.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle64.Border = Border64
        CellStyle64.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle64.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle64.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle64.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle64.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle64.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle64.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.WEEK3_SYOKARITU.Style = CellStyle64
        Me.WEEK3_SYOKARITU.TabIndex = 0
        Me.WEEK3_SYOKARITU.Value = 123.0R
        '
        'SEQ
        '
        Me.SEQ.DataField = "SEQ"
        Me.SEQ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.SEQ.Location = New System.Drawing.Point(0, 0)
        Me.SEQ.Name = "SEQ"
        Me.SEQ.ShowIndicator = False
        Me.SEQ.Size = New System.Drawing.Size(24, 80)
        CellStyle65.BackColor = System.Drawing.SystemColors.Control
        CellStyle65.Border = Border65
        CellStyle65.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle65.ForeColor = System.Drawing.SystemColors.ControlText
        CellStyle65.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle65.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle65.TextAngle = 0.0!
        CellStyle65.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle65.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.Overlay
        CellStyle65.TextIndent = 0
        CellStyle65.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        Me.SEQ.Style = CellStyle65
        Me.SEQ.TabIndex = 0
        Me.SEQ.Value = "1"
        '
        'MAKER
        '
        Me.MAKER.DataField = "MAKER"
        Me.MAKER.Location = New System.Drawing.Point(996, 20)
        Me.MAKER.Name = "MAKER"
        Me.MAKER.Size = New System.Drawing.Size(102, 20)
        CellStyle66.BackColor = System.Drawing.SystemColors.Window
        Border66.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border66.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border66.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border66.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle66.Border = Border66
        CellStyle66.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle66.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle66.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle66.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle66.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle66.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle66.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle66.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle66.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.MAKER.Style = CellStyle66
        Me.MAKER.TabIndex = 10
        Me.MAKER.Value = "123456789"
        '
        'DMY
        '
        Me.DMY.Location = New System.Drawing.Point(1098, 40)
        Me.DMY.Name = "DMY"
        Me.DMY.Size = New System.Drawing.Size(102, 20)
        CellStyle67.BackColor = System.Drawing.SystemColors.Window
        Border67.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border67.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border67.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border67.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle67.Border = Border67
        CellStyle67.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle67.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle67.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle67.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle67.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle67.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle67.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle67.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle67.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.DMY.Style = CellStyle67
        Me.DMY.TabIndex = 11
        '
        'BUMON
        '
        Me.BUMON.DataField = "BUMON"
        Me.BUMON.Location = New System.Drawing.Point(996, 40)
        Me.BUMON.Name = "BUMON"
        Me.BUMON.Size = New System.Drawing.Size(102, 20)
        CellStyle68.BackColor = System.Drawing.SystemColors.Window
        Border68.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border68.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border68.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border68.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle68.Border = Border68
        CellStyle68.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle68.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle68.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle68.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle68.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle68.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle68.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle68.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle68.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.BUMON.Style = CellStyle68
        Me.BUMON.TabIndex = 12
        Me.BUMON.Value = "123456789"
        '
        'KISETU
        '
        Me.KISETU.DataField = "KISETU"
        Me.KISETU.Location = New System.Drawing.Point(996, 60)
        Me.KISETU.Name = "KISETU"
        Me.KISETU.Size = New System.Drawing.Size(102, 20)
        CellStyle69.BackColor = System.Drawing.SystemColors.Window
        Border69.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border69.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border69.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border69.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle69.Border = Border69
        CellStyle69.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle69.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle69.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle69.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle69.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle69.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle69.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle69.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle69.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.KISETU.Style = CellStyle69
        Me.KISETU.TabIndex = 13
        Me.KISETU.Value = "123456789"
        '
        'TANTO
        '
        Me.TANTO.DataField = "TANTO"
        Me.TANTO.Location = New System.Drawing.Point(996, 0)
        Me.TANTO.Name = "TANTO"
        Me.TANTO.Size = New System.Drawing.Size(102, 20)
        CellStyle70.BackColor = System.Drawing.SystemColors.Window
        Border70.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border70.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border70.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border70.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle70.Border = Border70
        CellStyle70.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle70.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle70.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle70.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle70.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle70.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle70.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle70.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle70.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.TANTO.Style = CellStyle70
        Me.TANTO.TabIndex = 14
        Me.TANTO.Value = "123456789"
        '
        'CLAS
        '
        Me.CLAS.DataField = "CLASS"
        Me.CLAS.Location = New System.Drawing.Point(1098, 0)
        Me.CLAS.Name = "CLAS"
        Me.CLAS.Size = New System.Drawing.Size(102, 20)
        CellStyle71.BackColor = System.Drawing.SystemColors.Window
        Border71.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border71.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border71.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border71.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle71.Border = Border71
        CellStyle71.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle71.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle71.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle71.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle71.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle71.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle71.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle71.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle71.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.CLAS.Style = CellStyle71
        Me.CLAS.TabIndex = 15
        Me.CLAS.Value = "123456789"
        '
        'REPORT
        '
        Me.REPORT.DataField = "REPORT"
        Me.REPORT.Location = New System.Drawing.Point(1098, 20)
        Me.REPORT.Name = "REPORT"
        Me.REPORT.Size = New System.Drawing.Size(102, 20)
        CellStyle72.BackColor = System.Drawing.SystemColors.Window
        Border72.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border72.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border72.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border72.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle72.Border = Border72
        CellStyle72.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle72.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle72.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle72.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle72.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle72.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.[On]
        CellStyle72.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle72.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle72.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.REPORT.Style = CellStyle72
        Me.REPORT.TabIndex = 16
        Me.REPORT.Value = "123456789"
        '
        'LabelCell6
        '
        Me.LabelCell6.Location = New System.Drawing.Point(1098, 60)
        Me.LabelCell6.Name = "LabelCell6"
        Me.LabelCell6.Size = New System.Drawing.Size(102, 20)

    End Sub

End Class
