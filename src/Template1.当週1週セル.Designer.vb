Partial Public Class Template1
    Inherits GrapeCity.Win.MultiRow.Template

    '''<summary>
    '''InitializeComponent のデザイナー サポートに必要なメソッドです。
    '''このメソッドの内容をコード エディターで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub Initialize当週1週セル()
        Dim cellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border20 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border21 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border22 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border23 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border24 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border25 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border26 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border27 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border28 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border29 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border30 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border31 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        '
        'cellStyle13
        '
        cellStyle13.BackColor = System.Drawing.SystemColors.Window
        border13.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border13.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border13.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border13.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle13.Border = border13
        cellStyle13.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle13.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        cellStyle13.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.SIIRE.Style = cellStyle13
        Me.SIIRE.TabIndex = 0
        Me.SIIRE.Value = 12345678901234.0R
        '
        'SIIRE_KOSU
        '
        Me.SIIRE_KOSU.DataField = "SIIRE_KOSU"
        Me.SIIRE_KOSU.InterceptArrowKeys = False
        Me.SIIRE_KOSU.Location = New System.Drawing.Point(249, 0)
        Me.SIIRE_KOSU.Name = "SIIRE_KOSU"
        Me.SIIRE_KOSU.ReadOnly = True
        Me.SIIRE_KOSU.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.SIIRE_KOSU.ShowSpinButtonInEditState = False
        Me.SIIRE_KOSU.Size = New System.Drawing.Size(105, 20)
        '
        'cellStyle14
        '
        cellStyle14.BackColor = System.Drawing.SystemColors.Window
        border14.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border14.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border14.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border14.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle14.Border = border14
        cellStyle14.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle14.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle14.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellStyle14.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.SIIRE_KOSU.Style = cellStyle14
        Me.SIIRE_KOSU.TabIndex = 0
        Me.SIIRE_KOSU.ThousandsSeparator = True
        Me.SIIRE_KOSU.Value = 12345678.0R
        '
        'WEEK0
        '
        Me.WEEK0.DataField = "WEEK0"
        Me.WEEK0.Location = New System.Drawing.Point(354, 0)
        Me.WEEK0.Name = "WEEK0"
        Me.WEEK0.Size = New System.Drawing.Size(61, 20)
        '
        'cellStyle15
        '
        cellStyle15.BackColor = System.Drawing.SystemColors.Window
        border15.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border15.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border15.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border15.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle15.Border = border15
        cellStyle15.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle15.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellStyle15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle15.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellStyle15.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        cellStyle15.TextImageRelation = CType(4, GrapeCity.Win.MultiRow.MultiRowTextImageRelation)
        cellStyle15.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.WEEK0.Style = cellStyle15
        Me.WEEK0.TabIndex = 0
        Me.WEEK0.Value = "当週"
        '
        'WEEK0_URIAGE
        '
        Me.WEEK0_URIAGE.DataField = "WEEK0_URIAGE"
        Me.WEEK0_URIAGE.InterceptArrowKeys = False
        Me.WEEK0_URIAGE.Location = New System.Drawing.Point(415, 0)
        Me.WEEK0_URIAGE.Name = "WEEK0_URIAGE"
        Me.WEEK0_URIAGE.ReadOnly = True
        Me.WEEK0_URIAGE.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.WEEK0_URIAGE.ShowSpinButtonInEditState = False
        Me.WEEK0_URIAGE.Size = New System.Drawing.Size(100, 20)
        '
        'cellStyle16
        '
        cellStyle16.BackColor = System.Drawing.SystemColors.Window
        border16.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border16.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border16.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border16.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle16.Border = border16
        cellStyle16.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle16.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellStyle16.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.WEEK0_URIAGE.Style = cellStyle16
        Me.WEEK0_URIAGE.TabIndex = 0
        Me.WEEK0_URIAGE.ThousandsSeparator = True
        Me.WEEK0_URIAGE.Value = 12345.0R
        '
        'WEEK0_ZAIKO
        '
        Me.WEEK0_ZAIKO.DataField = "WEEK0_ZAIKO"
        Me.WEEK0_ZAIKO.InterceptArrowKeys = False
        Me.WEEK0_ZAIKO.Location = New System.Drawing.Point(515, 0)
        Me.WEEK0_ZAIKO.Name = "WEEK0_ZAIKO"
        Me.WEEK0_ZAIKO.ReadOnly = True
        Me.WEEK0_ZAIKO.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.WEEK0_ZAIKO.ShowSpinButtonInEditState = False
        Me.WEEK0_ZAIKO.Size = New System.Drawing.Size(92, 20)
        '
        'cellStyle17
        '
        cellStyle17.BackColor = System.Drawing.SystemColors.Window
        border17.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border17.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border17.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border17.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle17.Border = border17
        cellStyle17.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle17.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle17.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellStyle17.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.WEEK0_ZAIKO.Style = cellStyle17
        Me.WEEK0_ZAIKO.TabIndex = 0
        Me.WEEK0_ZAIKO.ThousandsSeparator = True
        Me.WEEK0_ZAIKO.Value = 12345.0R
        '
        'WEEK0_SYOKARITU
        '
        Me.WEEK0_SYOKARITU.DataField = "WEEK0_SYOKARITU"
        Me.WEEK0_SYOKARITU.DecimalPlaces = 1
        Me.WEEK0_SYOKARITU.InterceptArrowKeys = False
        Me.WEEK0_SYOKARITU.Location = New System.Drawing.Point(690, 0)
        Me.WEEK0_SYOKARITU.Name = "WEEK0_SYOKARITU"
        Me.WEEK0_SYOKARITU.ReadOnly = True
        Me.WEEK0_SYOKARITU.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.WEEK0_SYOKARITU.ShowSpinButtonInEditState = False
        Me.WEEK0_SYOKARITU.Size = New System.Drawing.Size(83, 20)
        '
        'cellStyle18
        '
        cellStyle18.BackColor = System.Drawing.SystemColors.Window
        border18.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border18.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border18.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border18.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle18.Border = border18
        cellStyle18.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle18.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellStyle18.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.WEEK0_SYOKARITU.Style = cellStyle18
        Me.WEEK0_SYOKARITU.TabIndex = 0
        Me.WEEK0_SYOKARITU.Value = 123.0R
        '
        'TONYUBI
        '
        Me.TONYUBI.DataField = "TONYUBI"
        Me.TONYUBI.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.TONYUBI.Location = New System.Drawing.Point(773, 0)
        Me.TONYUBI.Name = "TONYUBI"
        Me.TONYUBI.ReadOnly = True
        Me.TONYUBI.ShowDropDownButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.TONYUBI.ShowSpinButtonInEditState = False
        Me.TONYUBI.Size = New System.Drawing.Size(105, 20)
        '
        'cellStyle19
        '
        cellStyle19.BackColor = System.Drawing.SystemColors.Window
        border19.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border19.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border19.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border19.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle19.Border = border19
        cellStyle19.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle19.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle19.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellStyle19.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.TONYUBI.Style = cellStyle19
        Me.TONYUBI.TabIndex = 0
        Me.TONYUBI.Value = New Date(2011, 1, 1, 0, 0, 0, 0)
        '
        'TOSYO_UKIN
        '
        Me.TOSYO_UKIN.DataField = "TOSYO_UKIN"
        Me.TOSYO_UKIN.InterceptArrowKeys = False
        Me.TOSYO_UKIN.Location = New System.Drawing.Point(878, 0)
        Me.TOSYO_UKIN.Name = "TOSYO_UKIN"
        Me.TOSYO_UKIN.ReadOnly = True
        Me.TOSYO_UKIN.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.TOSYO_UKIN.ShowSpinButtonInEditState = False
        Me.TOSYO_UKIN.Size = New System.Drawing.Size(118, 20)
        '
        'cellStyle20
        '
        cellStyle20.BackColor = System.Drawing.SystemColors.Window
        border20.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border20.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border20.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border20.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle20.Border = border20
        cellStyle20.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle20.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle20.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellStyle20.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.TOSYO_UKIN.Style = cellStyle20
        Me.TOSYO_UKIN.TabIndex = 0
        Me.TOSYO_UKIN.ThousandsSeparator = True
        Me.TOSYO_UKIN.Value = 123456.0R
        '
        'URIAGE_KINGAKU
        '
        Me.URIAGE_KINGAKU.DataField = "URIAGE_KINGAKU"
        Me.URIAGE_KINGAKU.InterceptArrowKeys = False
        Me.URIAGE_KINGAKU.Location = New System.Drawing.Point(878, 40)
        Me.URIAGE_KINGAKU.Name = "URIAGE_KINGAKU"
        Me.URIAGE_KINGAKU.ReadOnly = True
        Me.URIAGE_KINGAKU.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.URIAGE_KINGAKU.ShowSpinButtonInEditState = False
        Me.URIAGE_KINGAKU.Size = New System.Drawing.Size(118, 20)
        '
        'cellStyle21
        '
        cellStyle21.BackColor = System.Drawing.SystemColors.Window
        border21.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border21.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border21.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border21.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle21.Border = border21
        cellStyle21.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle21.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle21.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellStyle21.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.URIAGE_KINGAKU.Style = cellStyle21
        Me.URIAGE_KINGAKU.TabIndex = 0
        Me.URIAGE_KINGAKU.ThousandsSeparator = True
        Me.URIAGE_KINGAKU.Value = 12345.0R
        '
        'HINBAN
        '
        Me.HINBAN.DataField = "HINBAN"
        Me.HINBAN.Location = New System.Drawing.Point(58, 20)
        Me.HINBAN.Name = "HINBAN"
        Me.HINBAN.Size = New System.Drawing.Size(191, 20)
        '
        'cellStyle22
        '
        cellStyle22.BackColor = System.Drawing.SystemColors.Window
        border22.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border22.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border22.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border22.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle22.Border = border22
        cellStyle22.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle22.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle22.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellStyle22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle22.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        cellStyle22.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        cellStyle22.TextImageRelation = CType(4, GrapeCity.Win.MultiRow.MultiRowTextImageRelation)
        cellStyle22.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.HINBAN.Style = cellStyle22
        Me.HINBAN.TabIndex = 0
        Me.HINBAN.Value = "123456789012345"
        '
        'URIAGE_KOSU
        '
        Me.URIAGE_KOSU.DataField = "URIAGE_KOSU"
        Me.URIAGE_KOSU.InterceptArrowKeys = False
        Me.URIAGE_KOSU.Location = New System.Drawing.Point(249, 20)
        Me.URIAGE_KOSU.Name = "URIAGE_KOSU"
        Me.URIAGE_KOSU.ReadOnly = True
        Me.URIAGE_KOSU.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.URIAGE_KOSU.ShowSpinButtonInEditState = False
        Me.URIAGE_KOSU.Size = New System.Drawing.Size(105, 20)
        '
        'cellStyle23
        '
        cellStyle23.BackColor = System.Drawing.SystemColors.Window
        border23.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border23.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border23.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border23.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle23.Border = border23
        cellStyle23.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle23.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle23.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellStyle23.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.URIAGE_KOSU.Style = cellStyle23
        Me.URIAGE_KOSU.TabIndex = 0
        Me.URIAGE_KOSU.ThousandsSeparator = True
        Me.URIAGE_KOSU.Value = 12345678.0R
        '
        'WEEK1
        '
        Me.WEEK1.DataField = "WEEK1"
        Me.WEEK1.Location = New System.Drawing.Point(354, 20)
        Me.WEEK1.Name = "WEEK1"
        Me.WEEK1.Size = New System.Drawing.Size(61, 20)
        '
        'cellStyle24
        '
        cellStyle24.BackColor = System.Drawing.SystemColors.Window
        border24.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border24.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border24.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border24.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle24.Border = border24
        cellStyle24.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle24.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellStyle24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle24.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellStyle24.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        cellStyle24.TextImageRelation = CType(4, GrapeCity.Win.MultiRow.MultiRowTextImageRelation)
        cellStyle24.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.WEEK1.Style = cellStyle24
        Me.WEEK1.TabIndex = 0
        Me.WEEK1.Value = "１週目"
        '
        'WEEK1_URIAGE
        '
        Me.WEEK1_URIAGE.DataField = "WEEK1_URIAGE"
        Me.WEEK1_URIAGE.InterceptArrowKeys = False
        Me.WEEK1_URIAGE.Location = New System.Drawing.Point(415, 20)
        Me.WEEK1_URIAGE.Name = "WEEK1_URIAGE"
        Me.WEEK1_URIAGE.ReadOnly = True
        Me.WEEK1_URIAGE.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.WEEK1_URIAGE.ShowSpinButtonInEditState = False
        Me.WEEK1_URIAGE.Size = New System.Drawing.Size(100, 20)
        '
        'cellStyle25
        '
        cellStyle25.BackColor = System.Drawing.SystemColors.Window
        border25.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border25.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border25.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border25.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle25.Border = border25
        cellStyle25.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle25.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellStyle25.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.WEEK1_URIAGE.Style = cellStyle25
        Me.WEEK1_URIAGE.TabIndex = 0
        Me.WEEK1_URIAGE.ThousandsSeparator = True
        Me.WEEK1_URIAGE.Value = 12345.0R
        '
        'WEEK1_ZAIKO
        '
        Me.WEEK1_ZAIKO.DataField = "WEEK1_ZAIKO"
        Me.WEEK1_ZAIKO.InterceptArrowKeys = False
        Me.WEEK1_ZAIKO.Location = New System.Drawing.Point(515, 20)
        Me.WEEK1_ZAIKO.Name = "WEEK1_ZAIKO"
        Me.WEEK1_ZAIKO.ReadOnly = True
        Me.WEEK1_ZAIKO.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.WEEK1_ZAIKO.ShowSpinButtonInEditState = False
        Me.WEEK1_ZAIKO.Size = New System.Drawing.Size(92, 20)
        '
        'cellStyle26
        '
        cellStyle26.BackColor = System.Drawing.SystemColors.Window
        border26.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border26.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border26.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border26.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle26.Border = border26
        cellStyle26.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle26.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle26.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellStyle26.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.WEEK1_ZAIKO.Style = cellStyle26
        Me.WEEK1_ZAIKO.TabIndex = 0
        Me.WEEK1_ZAIKO.ThousandsSeparator = True
        Me.WEEK1_ZAIKO.Value = 12345.0R
        '
        'WEEK1_SYOKARITU
        '
        Me.WEEK1_SYOKARITU.DataField = "WEEK1_SYOKARITU"
        Me.WEEK1_SYOKARITU.DecimalPlaces = 1
        Me.WEEK1_SYOKARITU.InterceptArrowKeys = False
        Me.WEEK1_SYOKARITU.Location = New System.Drawing.Point(690, 20)
        Me.WEEK1_SYOKARITU.Name = "WEEK1_SYOKARITU"
        Me.WEEK1_SYOKARITU.ReadOnly = True
        Me.WEEK1_SYOKARITU.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.WEEK1_SYOKARITU.ShowSpinButtonInEditState = False
        Me.WEEK1_SYOKARITU.Size = New System.Drawing.Size(83, 20)
        '
        'cellStyle27
        '
        cellStyle27.BackColor = System.Drawing.SystemColors.Window
        border27.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border27.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border27.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border27.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle27.Border = border27
        cellStyle27.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle27.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle27.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellStyle27.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.WEEK1_SYOKARITU.Style = cellStyle27
        Me.WEEK1_SYOKARITU.TabIndex = 0
        Me.WEEK1_SYOKARITU.Value = 123.0R
        '
        'ZAIRYU_NISSU
        '
        Me.ZAIRYU_NISSU.DataField = "ZAIRYU_NISSU"
        Me.ZAIRYU_NISSU.InterceptArrowKeys = False
        Me.ZAIRYU_NISSU.Location = New System.Drawing.Point(773, 20)
        Me.ZAIRYU_NISSU.Name = "ZAIRYU_NISSU"
        Me.ZAIRYU_NISSU.ReadOnly = True
        Me.ZAIRYU_NISSU.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.ZAIRYU_NISSU.ShowSpinButtonInEditState = False
        Me.ZAIRYU_NISSU.Size = New System.Drawing.Size(105, 20)
        '
        'cellStyle28
        '
        cellStyle28.BackColor = System.Drawing.SystemColors.Window
        border28.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border28.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border28.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border28.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle28.Border = border28
        cellStyle28.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle28.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle28.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellStyle28.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.ZAIRYU_NISSU.Style = cellStyle28
        Me.ZAIRYU_NISSU.TabIndex = 0
        Me.ZAIRYU_NISSU.ThousandsSeparator = True
        Me.ZAIRYU_NISSU.Value = 12345.0R
        '
        'BAIHENBI
        '
        Me.BAIHENBI.DataField = "BAIHENBI"
        Me.BAIHENBI.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.BAIHENBI.Location = New System.Drawing.Point(773, 40)
        Me.BAIHENBI.Name = "BAIHENBI"
        Me.BAIHENBI.ReadOnly = True
        Me.BAIHENBI.ShowDropDownButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.BAIHENBI.ShowSpinButtonInEditState = False
        Me.BAIHENBI.Size = New System.Drawing.Size(105, 20)
        '
        'cellStyle29
        '
        cellStyle29.BackColor = System.Drawing.SystemColors.Window
        border29.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border29.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border29.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border29.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle29.Border = border29
        cellStyle29.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle29.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle29.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellStyle29.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.BAIHENBI.Style = cellStyle29
        Me.BAIHENBI.TabIndex = 1
        Me.BAIHENBI.Value = New Date(2011, 1, 1, 0, 0, 0, 0)
        '
        'ARARIEKI
        '
        Me.ARARIEKI.DataField = "ARARIEKI"
        Me.ARARIEKI.InterceptArrowKeys = False
        Me.ARARIEKI.Location = New System.Drawing.Point(878, 60)
        Me.ARARIEKI.Name = "ARARIEKI"
        Me.ARARIEKI.ReadOnly = True
        Me.ARARIEKI.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.ARARIEKI.ShowSpinButtonInEditState = False
        Me.ARARIEKI.Size = New System.Drawing.Size(118, 20)
        '
        'cellStyle30
        '
        cellStyle30.BackColor = System.Drawing.SystemColors.Window
        border30.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border30.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border30.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border30.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle30.Border = border30
        cellStyle30.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle30.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle30.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle30.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        cellStyle30.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Me.ARARIEKI.Style = cellStyle30
        Me.ARARIEKI.TabIndex = 2
        Me.ARARIEKI.ThousandsSeparator = True
        Me.ARARIEKI.Value = 12345.0R
        '
        'JAN_NM
        '
        Me.JAN_NM.DataField = "JAN_NM"
        Me.JAN_NM.Location = New System.Drawing.Point(58, 40)
        Me.JAN_NM.Name = "JAN_NM"
        Me.JAN_NM.Size = New System.Drawing.Size(191, 40)
        '
        'cellStyle31
        '
        cellStyle31.BackColor = System.Drawing.SystemColors.Window
        border31.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border31.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        border31.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        cellStyle31.Border = border31
        cellStyle31.DisabledForeColor = System.Drawing.SystemColors.GrayText
        cellStyle31.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        cellStyle31.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellStyle31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cellStyle31.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        cellStyle31.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        cellStyle31.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        cellStyle31.TextImageRelation = CType(4, GrapeCity.Win.MultiRow.MultiRowTextImageRelation)
        cellStyle31.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.JAN_NM.Style = cellStyle31
        Me.JAN_NM.TabIndex = 9
        Me.JAN_NM.Value = "商品名 カラー サイズ"
        '
        'ZAIKO_KOSU
        '
        Me.ZAIKO_KOSU.DataField = "ZAIKO_KOSU"
        Me.ZAIKO_KOSU.InterceptArrowKeys = False
        Me.ZAIKO_KOSU.Location = New System.Drawing.Point(249, 40)
        Me.ZAIKO_KOSU.Name = "ZAIKO_KOSU"
        Me.ZAIKO_KOSU.ReadOnly = True
        Me.ZAIKO_KOSU.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.ZAIKO_KOSU.ShowSpinButtonInEditState = False
        Me.ZAIKO_KOSU.Size = New System.Drawing.Size(105, 20)
    End Sub

End Class
