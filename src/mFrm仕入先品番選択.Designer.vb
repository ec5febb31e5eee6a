<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mFrm仕入先品番選択
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.pnlFoot = New System.Windows.Forms.Panel()
        Me.cmd削除 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd選択 = New System.Windows.Forms.Button()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvHinban = New System.Windows.Forms.DataGridView()
        Me.lblHinban = New System.Windows.Forms.Label()
        Me.lblSiire = New System.Windows.Forms.Label()
        Me.txtHinban = New NnsTextBox.NnsTextBox()
        Me.txtSiire = New NnsTextBox.NnsTextBox()
        Me.colSIIRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHINBAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSELECTED = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pnlFoot.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvHinban, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTITLE
        '
        Me.lblTITLE.BackColor = System.Drawing.Color.Blue
        Me.lblTITLE.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTITLE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTITLE.ForeColor = System.Drawing.Color.Yellow
        Me.lblTITLE.Location = New System.Drawing.Point(0, 0)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(402, 32)
        Me.lblTITLE.TabIndex = 78
        Me.lblTITLE.Text = "範囲指定"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlFoot
        '
        Me.pnlFoot.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlFoot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFoot.CausesValidation = False
        Me.pnlFoot.Controls.Add(Me.cmd削除)
        Me.pnlFoot.Controls.Add(Me.Label1)
        Me.pnlFoot.Controls.Add(Me.cmd選択)
        Me.pnlFoot.Controls.Add(Me.lblSelect)
        Me.pnlFoot.Controls.Add(Me.cmdExit)
        Me.pnlFoot.Controls.Add(Me.lbl01)
        Me.pnlFoot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFoot.Location = New System.Drawing.Point(0, 370)
        Me.pnlFoot.Name = "pnlFoot"
        Me.pnlFoot.Size = New System.Drawing.Size(402, 60)
        Me.pnlFoot.TabIndex = 82
        '
        'cmd削除
        '
        Me.cmd削除.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd削除.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.cmd削除.CausesValidation = False
        Me.cmd削除.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd削除.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd削除.Location = New System.Drawing.Point(172, 21)
        Me.cmd削除.Name = "cmd削除"
        Me.cmd削除.Size = New System.Drawing.Size(68, 30)
        Me.cmd削除.TabIndex = 3
        Me.cmd削除.TabStop = False
        Me.cmd削除.Tag = "1"
        Me.cmd削除.Text = "削除"
        Me.cmd削除.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(172, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "F10"
        '
        'cmd選択
        '
        Me.cmd選択.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd選択.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd選択.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd選択.ForeColor = System.Drawing.Color.DarkGreen
        Me.cmd選択.Location = New System.Drawing.Point(320, 21)
        Me.cmd選択.Name = "cmd選択"
        Me.cmd選択.Size = New System.Drawing.Size(68, 30)
        Me.cmd選択.TabIndex = 2
        Me.cmd選択.Tag = "1"
        Me.cmd選択.Text = "決定"
        Me.cmd選択.UseVisualStyleBackColor = False
        '
        'lblSelect
        '
        Me.lblSelect.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblSelect.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSelect.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSelect.Location = New System.Drawing.Point(320, 5)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(68, 16)
        Me.lblSelect.TabIndex = 10
        Me.lblSelect.Text = "F12"
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.LightCoral
        Me.cmdExit.CausesValidation = False
        Me.cmdExit.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.Black
        Me.cmdExit.Location = New System.Drawing.Point(10, 21)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(68, 30)
        Me.cmdExit.TabIndex = 4
        Me.cmdExit.TabStop = False
        Me.cmdExit.Tag = "1"
        Me.cmdExit.Text = "戻る"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'lbl01
        '
        Me.lbl01.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.Location = New System.Drawing.Point(10, 5)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(68, 16)
        Me.lbl01.TabIndex = 6
        Me.lbl01.Text = "F1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvHinban)
        Me.Panel1.Controls.Add(Me.lblHinban)
        Me.Panel1.Controls.Add(Me.lblSiire)
        Me.Panel1.Controls.Add(Me.txtHinban)
        Me.Panel1.Controls.Add(Me.txtSiire)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(402, 338)
        Me.Panel1.TabIndex = 0
        '
        'dgvHinban
        '
        Me.dgvHinban.AllowUserToAddRows = False
        Me.dgvHinban.AllowUserToDeleteRows = False
        Me.dgvHinban.AllowUserToResizeColumns = False
        Me.dgvHinban.AllowUserToResizeRows = False
        Me.dgvHinban.BackgroundColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHinban.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvHinban.ColumnHeadersHeight = 24
        Me.dgvHinban.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvHinban.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSIIRE, Me.colHINBAN, Me.colSELECTED})
        Me.dgvHinban.GridColor = System.Drawing.SystemColors.Control
        Me.dgvHinban.Location = New System.Drawing.Point(9, 56)
        Me.dgvHinban.Name = "dgvHinban"
        Me.dgvHinban.RowHeadersVisible = False
        Me.dgvHinban.RowTemplate.Height = 21
        Me.dgvHinban.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHinban.Size = New System.Drawing.Size(381, 276)
        Me.dgvHinban.TabIndex = 88
        '
        'lblHinban
        '
        Me.lblHinban.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHinban.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHinban.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHinban.Location = New System.Drawing.Point(9, 31)
        Me.lblHinban.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHinban.Name = "lblHinban"
        Me.lblHinban.Size = New System.Drawing.Size(89, 22)
        Me.lblHinban.TabIndex = 87
        Me.lblHinban.Text = "品番:"
        Me.lblHinban.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSiire
        '
        Me.lblSiire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSiire.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSiire.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSiire.Location = New System.Drawing.Point(9, 9)
        Me.lblSiire.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSiire.Name = "lblSiire"
        Me.lblSiire.Size = New System.Drawing.Size(89, 22)
        Me.lblSiire.TabIndex = 87
        Me.lblSiire.Text = "仕入先:"
        Me.lblSiire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHinban
        '
        Me.txtHinban.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHinban.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtHinban.Location = New System.Drawing.Point(98, 31)
        Me.txtHinban.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.txtHinban.MaxLength = 15
        Me.txtHinban.Name = "txtHinban"
        Me.txtHinban.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.Unrestricted
        Me.txtHinban.NnsDecimal = 0
        Me.txtHinban.NnsDefault = ""
        Me.txtHinban.NnsErrValue = False
        Me.txtHinban.NnsExitCheck = True
        Me.txtHinban.NnsFormat = ""
        Me.txtHinban.NnsMaxByte = 15
        Me.txtHinban.NnsMaxValue = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.txtHinban.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHinban.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Only
        Me.txtHinban.NnsMsg = "入力が正しくありません"
        Me.txtHinban.NnsNextFocus = False
        Me.txtHinban.NnsOnlyChar = ""
        Me.txtHinban.NnsSelAll = True
        Me.txtHinban.Nnsﾏｲﾅｽ = False
        Me.txtHinban.Size = New System.Drawing.Size(144, 22)
        Me.txtHinban.TabIndex = 1
        Me.txtHinban.Tag = "9"
        Me.txtHinban.Text = "123456789012345"
        '
        'txtSiire
        '
        Me.txtSiire.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSiire.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSiire.Location = New System.Drawing.Point(98, 9)
        Me.txtSiire.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.txtSiire.MaxLength = 6
        Me.txtSiire.Name = "txtSiire"
        Me.txtSiire.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.Unrestricted
        Me.txtSiire.NnsDecimal = 0
        Me.txtSiire.NnsDefault = ""
        Me.txtSiire.NnsErrValue = False
        Me.txtSiire.NnsExitCheck = False
        Me.txtSiire.NnsFormat = "0"
        Me.txtSiire.NnsMaxByte = 6
        Me.txtSiire.NnsMaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.txtSiire.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSiire.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Number
        Me.txtSiire.NnsMsg = "入力が正しくありません"
        Me.txtSiire.NnsNextFocus = False
        Me.txtSiire.NnsOnlyChar = ""
        Me.txtSiire.NnsSelAll = True
        Me.txtSiire.Nnsﾏｲﾅｽ = False
        Me.txtSiire.Size = New System.Drawing.Size(100, 22)
        Me.txtSiire.TabIndex = 0
        Me.txtSiire.Tag = "9"
        Me.txtSiire.Text = "123456789"
        Me.txtSiire.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colSIIRE
        '
        Me.colSIIRE.DataPropertyName = "SIIRE"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.colSIIRE.DefaultCellStyle = DataGridViewCellStyle4
        Me.colSIIRE.Frozen = True
        Me.colSIIRE.HeaderText = "仕入先"
        Me.colSIIRE.Name = "colSIIRE"
        Me.colSIIRE.ReadOnly = True
        Me.colSIIRE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHINBAN
        '
        Me.colHINBAN.DataPropertyName = "HINBAN"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.colHINBAN.DefaultCellStyle = DataGridViewCellStyle5
        Me.colHINBAN.Frozen = True
        Me.colHINBAN.HeaderText = "品番"
        Me.colHINBAN.Name = "colHINBAN"
        Me.colHINBAN.ReadOnly = True
        Me.colHINBAN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colHINBAN.Width = 202
        '
        'colSELECTED
        '
        Me.colSELECTED.DataPropertyName = "SELECTED"
        Me.colSELECTED.FalseValue = "0"
        Me.colSELECTED.Frozen = True
        Me.colSELECTED.HeaderText = "削除"
        Me.colSELECTED.Name = "colSELECTED"
        Me.colSELECTED.TrueValue = "1"
        Me.colSELECTED.Width = 75
        '
        'mFrm仕入先品番選択
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 430)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlFoot)
        Me.Controls.Add(Me.lblTITLE)
        Me.Name = "mFrm仕入先品番選択"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "範囲指定"
        Me.pnlFoot.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvHinban, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTITLE As System.Windows.Forms.Label
    Friend WithEvents pnlFoot As System.Windows.Forms.Panel
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents cmd選択 As System.Windows.Forms.Button
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents cmd削除 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtSiire As NnsTextBox.NnsTextBox
    Friend WithEvents lblSiire As System.Windows.Forms.Label
    Friend WithEvents lblHinban As System.Windows.Forms.Label
    Friend WithEvents txtHinban As NnsTextBox.NnsTextBox
    Friend WithEvents dgvHinban As System.Windows.Forms.DataGridView
    Friend WithEvents colSIIRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHINBAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSELECTED As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
