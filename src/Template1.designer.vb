Partial Class Template1
    Inherits GrapeCity.Win.MultiRow.Template

    '''<summary>
    '''InitializeComponent メソッド
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Dim border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim cellstyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell14 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell15 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell16 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell17 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell18 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell19 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell20 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell21 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell22 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell23 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell24 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell25 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell26 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell27 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell28 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell29 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell30 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell31 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell32 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell33 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell34 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell35 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell36 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell37 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell38 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell39 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell40 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell41 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell42 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.SIIRE = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.SIIRE_KOSU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK0 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.WEEK0_URIAGE = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK0_ZAIKO = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK0_SYOKARITU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.TONYUBI = New GrapeCity.Win.MultiRow.DateTimePickerCell()
        Me.TOSYO_UKIN = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.URIAGE_KINGAKU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.HINBAN = New GrapeCity.Win.MultiRow.LabelCell()
        Me.URIAGE_KOSU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK1 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.WEEK1_URIAGE = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK1_ZAIKO = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK1_SYOKARITU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.ZAIRYU_NISSU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.BAIHENBI = New GrapeCity.Win.MultiRow.DateTimePickerCell()
        Me.ARARIEKI = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.JAN_NM = New GrapeCity.Win.MultiRow.LabelCell()
        Me.ZAIKO_KOSU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK2 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.WEEK2_URIAGE = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK2_ZAIKO = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK2_SYOKARITU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.DKIN = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.BAIHEN_UKIN = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.SYOKARITU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK3 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.WEEK3_URIAGE = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK3_ZAIKO = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK3_SYOKARITU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.SEQ = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.MAKER = New GrapeCity.Win.MultiRow.LabelCell()
        Me.DMY = New GrapeCity.Win.MultiRow.LabelCell()
        Me.BUMON = New GrapeCity.Win.MultiRow.LabelCell()
        Me.KISETU = New GrapeCity.Win.MultiRow.LabelCell()
        Me.TANTO = New GrapeCity.Win.MultiRow.LabelCell()
        Me.CLAS = New GrapeCity.Win.MultiRow.LabelCell()
        Me.REPORT = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell6 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.WEEK0_ZAIKO_NISSU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK1_ZAIKO_NISSU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK2_ZAIKO_NISSU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.WEEK3_ZAIKO_NISSU = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.CheckBoxCell1 = New GrapeCity.Win.MultiRow.CheckBoxCell()
        border1.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Black)
        Me.Row.Border = border1
        Me.Row.Cells.Add(Me.SIIRE)
        Me.Row.Cells.Add(Me.SIIRE_KOSU)
        Me.Row.Cells.Add(Me.WEEK0)
        Me.Row.Cells.Add(Me.WEEK0_URIAGE)
        Me.Row.Cells.Add(Me.WEEK0_ZAIKO)
        Me.Row.Cells.Add(Me.WEEK0_SYOKARITU)
        Me.Row.Cells.Add(Me.TONYUBI)
        Me.Row.Cells.Add(Me.TOSYO_UKIN)
        Me.Row.Cells.Add(Me.URIAGE_KINGAKU)
        Me.Row.Cells.Add(Me.HINBAN)
        Me.Row.Cells.Add(Me.URIAGE_KOSU)
        Me.Row.Cells.Add(Me.WEEK1)
        Me.Row.Cells.Add(Me.WEEK1_URIAGE)
        Me.Row.Cells.Add(Me.WEEK1_ZAIKO)
        Me.Row.Cells.Add(Me.WEEK1_SYOKARITU)
        Me.Row.Cells.Add(Me.ZAIRYU_NISSU)
        Me.Row.Cells.Add(Me.BAIHENBI)
        Me.Row.Cells.Add(Me.ARARIEKI)
        Me.Row.Cells.Add(Me.JAN_NM)
        Me.Row.Cells.Add(Me.ZAIKO_KOSU)
        Me.Row.Cells.Add(Me.WEEK2)
        Me.Row.Cells.Add(Me.WEEK2_URIAGE)
        Me.Row.Cells.Add(Me.WEEK2_ZAIKO)
        Me.Row.Cells.Add(Me.WEEK2_SYOKARITU)
        Me.Row.Cells.Add(Me.DKIN)
        Me.Row.Cells.Add(Me.BAIHEN_UKIN)
        Me.Row.Cells.Add(Me.SYOKARITU)
        Me.Row.Cells.Add(Me.WEEK3)
        Me.Row.Cells.Add(Me.WEEK3_URIAGE)
        Me.Row.Cells.Add(Me.WEEK3_ZAIKO)
        Me.Row.Cells.Add(Me.WEEK3_SYOKARITU)
        Me.Row.Cells.Add(Me.SEQ)
        Me.Row.Cells.Add(Me.MAKER)
        Me.Row.Cells.Add(Me.DMY)
        Me.Row.Cells.Add(Me.BUMON)
        Me.Row.Cells.Add(Me.KISETU)
        Me.Row.Cells.Add(Me.TANTO)
        Me.Row.Cells.Add(Me.CLAS)
        Me.Row.Cells.Add(Me.REPORT)
        Me.Row.Cells.Add(Me.LabelCell6)
        Me.Row.Cells.Add(Me.WEEK0_ZAIKO_NISSU)
        Me.Row.Cells.Add(Me.WEEK1_ZAIKO_NISSU)
        Me.Row.Cells.Add(Me.WEEK2_ZAIKO_NISSU)
        Me.Row.Cells.Add(Me.WEEK3_ZAIKO_NISSU)
        Me.Row.Cells.Add(Me.CheckBoxCell1)
        Me.Row.Height = 80
        Me.Row.Width = 1200
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell8)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell10)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell11)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell12)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell13)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell14)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell15)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell16)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell17)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell18)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell19)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell20)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell21)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell22)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell23)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell24)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell25)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell26)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell27)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell28)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell29)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell30)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell31)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell32)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell33)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell34)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell35)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell36)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell37)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell38)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell39)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell40)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell41)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell42)
        Me.ColumnHeaderSection1.Height = 77
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderSection1.Width = 1200
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell1.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(58, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(191, 19)
        Me.ColumnHeaderCell1.SortCellName = "SIIRE"
        cellstyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle1.Border = border2
        cellstyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle1.ForeColor = System.Drawing.SystemColors.Info
        cellstyle1.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle1.TextAngle = 0!
        cellstyle1.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle1.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle1.TextIndent = 0
        cellstyle1.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell1.Style = cellstyle1
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell1.Value = "仕入先"
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell2.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(249, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(105, 19)
        Me.ColumnHeaderCell2.SortCellName = "SIIRE_KOSU"
        cellstyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle2.Border = border3
        cellstyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle2.ForeColor = System.Drawing.SystemColors.Info
        cellstyle2.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle2.TextAngle = 0!
        cellstyle2.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle2.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle2.TextIndent = 0
        cellstyle2.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell2.Style = cellstyle2
        Me.ColumnHeaderCell2.TabIndex = 0
        Me.ColumnHeaderCell2.Value = "導入数"
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(354, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(61, 77)
        cellstyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle3.Border = border4
        cellstyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle3.ForeColor = System.Drawing.SystemColors.Info
        cellstyle3.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle3.TextAngle = 0!
        cellstyle3.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle3.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle3.TextIndent = 0
        cellstyle3.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell3.Style = cellstyle3
        Me.ColumnHeaderCell3.TabIndex = 0
        Me.ColumnHeaderCell3.Value = "週"
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell4.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(415, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(100, 19)
        Me.ColumnHeaderCell4.SortCellName = "WEEK0_URIAGE"
        cellstyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle4.Border = border5
        cellstyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle4.ForeColor = System.Drawing.SystemColors.Info
        cellstyle4.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle4.TextAngle = 0!
        cellstyle4.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle4.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle4.TextIndent = 0
        cellstyle4.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell4.Style = cellstyle4
        Me.ColumnHeaderCell4.TabIndex = 0
        Me.ColumnHeaderCell4.Value = "売上数"
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell5.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(515, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(92, 19)
        Me.ColumnHeaderCell5.SortCellName = "WEEK0_ZAIKO"
        cellstyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle5.Border = border6
        cellstyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle5.ForeColor = System.Drawing.SystemColors.Info
        cellstyle5.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle5.TextAngle = 0!
        cellstyle5.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle5.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle5.TextIndent = 0
        cellstyle5.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell5.Style = cellstyle5
        Me.ColumnHeaderCell5.TabIndex = 0
        Me.ColumnHeaderCell5.Value = "在庫数"
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell6.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(690, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(83, 19)
        Me.ColumnHeaderCell6.SortCellName = "WEEK0_SYOKARITU"
        cellstyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle6.Border = border7
        cellstyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle6.ForeColor = System.Drawing.SystemColors.Info
        cellstyle6.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle6.TextAngle = 0!
        cellstyle6.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle6.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle6.TextIndent = 0
        cellstyle6.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell6.Style = cellstyle6
        Me.ColumnHeaderCell6.TabIndex = 0
        Me.ColumnHeaderCell6.Value = "消化率"
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell7.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(773, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(105, 19)
        Me.ColumnHeaderCell7.SortCellName = "TONYUBI"
        cellstyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle7.Border = border8
        cellstyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle7.ForeColor = System.Drawing.SystemColors.Info
        cellstyle7.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle7.TextAngle = 0!
        cellstyle7.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle7.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle7.TextIndent = 0
        cellstyle7.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell7.Style = cellstyle7
        Me.ColumnHeaderCell7.TabIndex = 0
        Me.ColumnHeaderCell7.Value = "投入日"
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell8.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(878, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(118, 19)
        Me.ColumnHeaderCell8.SortCellName = "TOSYO_UKIN"
        cellstyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle8.Border = border9
        cellstyle8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle8.ForeColor = System.Drawing.SystemColors.Info
        cellstyle8.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle8.TextAngle = 0!
        cellstyle8.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle8.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle8.TextIndent = 0
        cellstyle8.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell8.Style = cellstyle8
        Me.ColumnHeaderCell8.TabIndex = 0
        Me.ColumnHeaderCell8.Value = "当初売単価"
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell9.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(878, 38)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(118, 20)
        Me.ColumnHeaderCell9.SortCellName = "URIAGE_KINGAKU"
        cellstyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle9.Border = border10
        cellstyle9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle9.ForeColor = System.Drawing.SystemColors.Info
        cellstyle9.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle9.TextAngle = 0!
        cellstyle9.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle9.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle9.TextIndent = 0
        cellstyle9.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell9.Style = cellstyle9
        Me.ColumnHeaderCell9.TabIndex = 0
        Me.ColumnHeaderCell9.Value = "売上金額"
        Me.ColumnHeaderCell10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell10.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(58, 19)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(191, 19)
        Me.ColumnHeaderCell10.SortCellName = "HINBAN"
        cellstyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle10.Border = border11
        cellstyle10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle10.ForeColor = System.Drawing.SystemColors.Info
        cellstyle10.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle10.TextAngle = 0!
        cellstyle10.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle10.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle10.TextIndent = 0
        cellstyle10.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell10.Style = cellstyle10
        Me.ColumnHeaderCell10.TabIndex = 0
        Me.ColumnHeaderCell10.Value = "品番"
        Me.ColumnHeaderCell11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell11.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(249, 19)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(105, 19)
        Me.ColumnHeaderCell11.SortCellName = "URIAGE_KOSU"
        cellstyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle11.Border = border12
        cellstyle11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle11.ForeColor = System.Drawing.SystemColors.Info
        cellstyle11.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle11.TextAngle = 0!
        cellstyle11.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle11.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle11.TextIndent = 0
        cellstyle11.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell11.Style = cellstyle11
        Me.ColumnHeaderCell11.TabIndex = 0
        Me.ColumnHeaderCell11.Value = "売上数"
        Me.ColumnHeaderCell12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell12.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(415, 19)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(100, 19)
        Me.ColumnHeaderCell12.SortCellName = "WEEK1_URIAGE"
        cellstyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle12.Border = border13
        cellstyle12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle12.ForeColor = System.Drawing.SystemColors.Info
        cellstyle12.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle12.TextAngle = 0!
        cellstyle12.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle12.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle12.TextIndent = 0
        cellstyle12.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell12.Style = cellstyle12
        Me.ColumnHeaderCell12.TabIndex = 0
        Me.ColumnHeaderCell12.Value = "売上数"
        Me.ColumnHeaderCell13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell13.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(515, 19)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(92, 19)
        Me.ColumnHeaderCell13.SortCellName = "WEEK1_ZAIKO"
        cellstyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle13.Border = border14
        cellstyle13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle13.ForeColor = System.Drawing.SystemColors.Info
        cellstyle13.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle13.TextAngle = 0!
        cellstyle13.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle13.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle13.TextIndent = 0
        cellstyle13.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell13.Style = cellstyle13
        Me.ColumnHeaderCell13.TabIndex = 0
        Me.ColumnHeaderCell13.Value = "在庫数"
        Me.ColumnHeaderCell14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell14.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell14.Location = New System.Drawing.Point(690, 19)
        Me.ColumnHeaderCell14.Name = "ColumnHeaderCell14"
        Me.ColumnHeaderCell14.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell14.Size = New System.Drawing.Size(83, 19)
        Me.ColumnHeaderCell14.SortCellName = "WEEK1_SYOKARITU"
        cellstyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle14.Border = border15
        cellstyle14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle14.ForeColor = System.Drawing.SystemColors.Info
        cellstyle14.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle14.TextAngle = 0!
        cellstyle14.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle14.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle14.TextIndent = 0
        cellstyle14.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell14.Style = cellstyle14
        Me.ColumnHeaderCell14.TabIndex = 0
        Me.ColumnHeaderCell14.Value = "消化率"
        Me.ColumnHeaderCell15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell15.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell15.Location = New System.Drawing.Point(773, 19)
        Me.ColumnHeaderCell15.Name = "ColumnHeaderCell15"
        Me.ColumnHeaderCell15.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell15.Size = New System.Drawing.Size(105, 19)
        Me.ColumnHeaderCell15.SortCellName = "ZAIRYU_NISSU"
        cellstyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle15.Border = border16
        cellstyle15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle15.ForeColor = System.Drawing.SystemColors.Info
        cellstyle15.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle15.TextAngle = 0!
        cellstyle15.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle15.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle15.TextIndent = 0
        cellstyle15.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell15.Style = cellstyle15
        Me.ColumnHeaderCell15.TabIndex = 0
        Me.ColumnHeaderCell15.Value = "経過日数"
        Me.ColumnHeaderCell16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell16.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell16.Location = New System.Drawing.Point(773, 38)
        Me.ColumnHeaderCell16.Name = "ColumnHeaderCell16"
        Me.ColumnHeaderCell16.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell16.Size = New System.Drawing.Size(105, 20)
        Me.ColumnHeaderCell16.SortCellName = "BAIHENBI"
        cellstyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle16.Border = border17
        cellstyle16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle16.ForeColor = System.Drawing.SystemColors.Info
        cellstyle16.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle16.TextAngle = 0!
        cellstyle16.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle16.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle16.TextIndent = 0
        cellstyle16.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell16.Style = cellstyle16
        Me.ColumnHeaderCell16.TabIndex = 0
        Me.ColumnHeaderCell16.Value = "売変日"
        Me.ColumnHeaderCell17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell17.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell17.Location = New System.Drawing.Point(878, 58)
        Me.ColumnHeaderCell17.Name = "ColumnHeaderCell17"
        Me.ColumnHeaderCell17.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.Cell
        Me.ColumnHeaderCell17.Size = New System.Drawing.Size(118, 19)
        Me.ColumnHeaderCell17.SortCellName = "ARARIEKI"
        cellstyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        cellstyle17.Border = border18
        cellstyle17.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cellstyle17.ForeColor = System.Drawing.SystemColors.Info
        cellstyle17.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        cellstyle17.TextAngle = 0!
        cellstyle17.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Inset
        cellstyle17.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        cellstyle17.TextIndent = 0
        cellstyle17.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.True
        Me.ColumnHeaderCell17.Style = cellstyle17
        Me.ColumnHeaderCell17.TabIndex = 0
        Me.ColumnHeaderCell17.Value = "粗利益"
        Call Me.Initialize見出しセル()
        Call Me.Initialize当週1週セル()
        Call Me.Initialize2週3週セル()
        Call Me.Initialize在庫日数セル()

    End Sub

End Class
