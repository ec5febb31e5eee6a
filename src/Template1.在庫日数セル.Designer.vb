Partial Class Template1
    Inherits GrapeCity.Win.MultiRow.Template

    '''<summary>
    ''' デザイナ サポートに必要なメソッドです。このメソッドの内容を
    ''' コード エディタで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub Initialize在庫日数セル()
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
        '
        'CellStyle65
        '
        CellStyle65.BackColor = System.Drawing.SystemColors.Window
        Border65.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border65.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border65.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border65.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle65.Border = Border65
        CellStyle65.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle65.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle65.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle65.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle65.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle65.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        CellStyle65.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle65.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Embed
        CellStyle65.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.LabelCell6.Style = CellStyle65
        Me.LabelCell6.TabIndex = 17
        '
        'WEEK0_ZAIKO_NISSU
        '
        Me.WEEK0_ZAIKO_NISSU.DataField = "WEEK0_ZAIKO_NISSU"
        Me.WEEK0_ZAIKO_NISSU.DecimalPlaces = 1
        Me.WEEK0_ZAIKO_NISSU.InterceptArrowKeys = False
        Me.WEEK0_ZAIKO_NISSU.Location = New System.Drawing.Point(607, 0)
        Me.WEEK0_ZAIKO_NISSU.Name = "WEEK0_ZAIKO_NISSU"
        Me.WEEK0_ZAIKO_NISSU.ReadOnly = True
        Me.WEEK0_ZAIKO_NISSU.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.WEEK0_ZAIKO_NISSU.ShowSpinButtonInEditState = False
        Me.WEEK0_ZAIKO_NISSU.Size = New System.Drawing.Size(83, 20)
        CellStyle66.BackColor = System.Drawing.SystemColors.Window
        Border66.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border66.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border66.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border66.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle66.Border = Border66
        CellStyle66.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle66.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle66.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle66.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle66.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        CellStyle66.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle66.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Embed
        Me.WEEK0_ZAIKO_NISSU.Style = CellStyle66
        Me.WEEK0_ZAIKO_NISSU.TabIndex = 18
        Me.WEEK0_ZAIKO_NISSU.Value = 123.0R
        '
        'WEEK1_ZAIKO_NISSU
        '
        Me.WEEK1_ZAIKO_NISSU.DataField = "WEEK1_ZAIKO_NISSU"
        Me.WEEK1_ZAIKO_NISSU.DecimalPlaces = 1
        Me.WEEK1_ZAIKO_NISSU.InterceptArrowKeys = False
        Me.WEEK1_ZAIKO_NISSU.Location = New System.Drawing.Point(607, 20)
        Me.WEEK1_ZAIKO_NISSU.Name = "WEEK1_ZAIKO_NISSU"
        Me.WEEK1_ZAIKO_NISSU.ReadOnly = True
        Me.WEEK1_ZAIKO_NISSU.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.WEEK1_ZAIKO_NISSU.ShowSpinButtonInEditState = False
        Me.WEEK1_ZAIKO_NISSU.Size = New System.Drawing.Size(83, 20)
        CellStyle67.BackColor = System.Drawing.SystemColors.Window
        Border67.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border67.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border67.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border67.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle67.Border = Border67
        CellStyle67.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle67.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle67.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle67.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle67.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        CellStyle67.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle67.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Embed
        Me.WEEK1_ZAIKO_NISSU.Style = CellStyle67
        Me.WEEK1_ZAIKO_NISSU.TabIndex = 19
        Me.WEEK1_ZAIKO_NISSU.Value = 123.0R
        '
        'WEEK2_ZAIKO_NISSU
        '
        Me.WEEK2_ZAIKO_NISSU.DataField = "WEEK2_ZAIKO_NISSU"
        Me.WEEK2_ZAIKO_NISSU.DecimalPlaces = 1
        Me.WEEK2_ZAIKO_NISSU.InterceptArrowKeys = False
        Me.WEEK2_ZAIKO_NISSU.Location = New System.Drawing.Point(607, 40)
        Me.WEEK2_ZAIKO_NISSU.Name = "WEEK2_ZAIKO_NISSU"
        Me.WEEK2_ZAIKO_NISSU.ReadOnly = True
        Me.WEEK2_ZAIKO_NISSU.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.WEEK2_ZAIKO_NISSU.ShowSpinButtonInEditState = False
        Me.WEEK2_ZAIKO_NISSU.Size = New System.Drawing.Size(83, 20)
        CellStyle68.BackColor = System.Drawing.SystemColors.Window
        Border68.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border68.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border68.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border68.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle68.Border = Border68
        CellStyle68.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle68.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle68.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle68.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle68.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        CellStyle68.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle68.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Embed
        Me.WEEK2_ZAIKO_NISSU.Style = CellStyle68
        Me.WEEK2_ZAIKO_NISSU.TabIndex = 20
        Me.WEEK2_ZAIKO_NISSU.Value = 123.0R
        '
        'WEEK3_ZAIKO_NISSU
        '
        Me.WEEK3_ZAIKO_NISSU.DataField = "WEEK3_ZAIKO_NISSU"
        Me.WEEK3_ZAIKO_NISSU.DecimalPlaces = 1
        Me.WEEK3_ZAIKO_NISSU.InterceptArrowKeys = False
        Me.WEEK3_ZAIKO_NISSU.Location = New System.Drawing.Point(607, 60)
        Me.WEEK3_ZAIKO_NISSU.Name = "WEEK3_ZAIKO_NISSU"
        Me.WEEK3_ZAIKO_NISSU.ReadOnly = True
        Me.WEEK3_ZAIKO_NISSU.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.WEEK3_ZAIKO_NISSU.ShowSpinButtonInEditState = False
        Me.WEEK3_ZAIKO_NISSU.Size = New System.Drawing.Size(83, 20)
        CellStyle69.BackColor = System.Drawing.SystemColors.Window
        Border69.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border69.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border69.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        Border69.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Hair, System.Drawing.Color.LightGray)
        CellStyle69.Border = Border69
        CellStyle69.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle69.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle69.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle69.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle69.ImeSentenceMode = CType(2, GrapeCity.Win.MultiRow.ImeSentenceMode)
        CellStyle69.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle69.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Embed
        Me.WEEK3_ZAIKO_NISSU.Style = CellStyle69
        Me.WEEK3_ZAIKO_NISSU.TabIndex = 21
        Me.WEEK3_ZAIKO_NISSU.Value = 123.0R
        '
        'CheckBoxCell1
        '
        Me.CheckBoxCell1.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxCell1.DataField = "SELECTED"
        Me.CheckBoxCell1.Location = New System.Drawing.Point(24, 0)
        Me.CheckBoxCell1.Name = "CheckBoxCell1"
        Me.CheckBoxCell1.Size = New System.Drawing.Size(34, 80)
        Me.CheckBoxCell1.TabIndex = 22
        '
        'ColumnHeaders
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        '
        'Template1
        '
        Me.Height = 157
        Me.Width = 1200

    End Sub

End Class
