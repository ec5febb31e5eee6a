<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mFrm店舗選択
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.pnlFoot = New System.Windows.Forms.Panel()
        Me.cmdＧ全解除 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdＧ全選択 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmd店舗全解除 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd選択 = New System.Windows.Forms.Button()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.cmd店舗全選択 = New System.Windows.Forms.Button()
        Me.lblCancel = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.dgvGRUP = New System.Windows.Forms.DataGridView()
        Me.dgvTENPO = New System.Windows.Forms.DataGridView()
        Me.lblVer = New System.Windows.Forms.Label()
        Me.GRUP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GNM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GSEL = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TNM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TSEL = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd在庫有全選択 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmd在庫有全解除 = New System.Windows.Forms.Button()
        Me.pnlFoot.SuspendLayout()
        CType(Me.dgvGRUP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTENPO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTITLE
        '
        Me.lblTITLE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTITLE.BackColor = System.Drawing.Color.Blue
        Me.lblTITLE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTITLE.ForeColor = System.Drawing.Color.Yellow
        Me.lblTITLE.Location = New System.Drawing.Point(4, 4)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(665, 32)
        Me.lblTITLE.TabIndex = 78
        Me.lblTITLE.Text = "店 舗 選 択"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlFoot
        '
        Me.pnlFoot.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFoot.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlFoot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFoot.Controls.Add(Me.cmdＧ全解除)
        Me.pnlFoot.Controls.Add(Me.Label2)
        Me.pnlFoot.Controls.Add(Me.cmdＧ全選択)
        Me.pnlFoot.Controls.Add(Me.Label3)
        Me.pnlFoot.Controls.Add(Me.cmd在庫有全解除)
        Me.pnlFoot.Controls.Add(Me.cmd店舗全解除)
        Me.pnlFoot.Controls.Add(Me.Label5)
        Me.pnlFoot.Controls.Add(Me.Label1)
        Me.pnlFoot.Controls.Add(Me.cmd選択)
        Me.pnlFoot.Controls.Add(Me.cmd在庫有全選択)
        Me.pnlFoot.Controls.Add(Me.lblSelect)
        Me.pnlFoot.Controls.Add(Me.Label4)
        Me.pnlFoot.Controls.Add(Me.cmd店舗全選択)
        Me.pnlFoot.Controls.Add(Me.lblCancel)
        Me.pnlFoot.Controls.Add(Me.cmdExit)
        Me.pnlFoot.Controls.Add(Me.lbl01)
        Me.pnlFoot.Location = New System.Drawing.Point(2, 488)
        Me.pnlFoot.Name = "pnlFoot"
        Me.pnlFoot.Size = New System.Drawing.Size(669, 60)
        Me.pnlFoot.TabIndex = 82
        '
        'cmdＧ全解除
        '
        Me.cmdＧ全解除.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.cmdＧ全解除.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdＧ全解除.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdＧ全解除.Location = New System.Drawing.Point(166, 22)
        Me.cmdＧ全解除.Name = "cmdＧ全解除"
        Me.cmdＧ全解除.Size = New System.Drawing.Size(68, 30)
        Me.cmdＧ全解除.TabIndex = 15
        Me.cmdＧ全解除.TabStop = False
        Me.cmdＧ全解除.Tag = "1"
        Me.cmdＧ全解除.Text = "全解除"
        Me.cmdＧ全解除.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(166, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "F4"
        '
        'cmdＧ全選択
        '
        Me.cmdＧ全選択.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.cmdＧ全選択.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdＧ全選択.ForeColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmdＧ全選択.Location = New System.Drawing.Point(94, 22)
        Me.cmdＧ全選択.Name = "cmdＧ全選択"
        Me.cmdＧ全選択.Size = New System.Drawing.Size(68, 30)
        Me.cmdＧ全選択.TabIndex = 13
        Me.cmdＧ全選択.TabStop = False
        Me.cmdＧ全選択.Tag = "1"
        Me.cmdＧ全選択.Text = "全選択"
        Me.cmdＧ全選択.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(94, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 16)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "F3"
        '
        'cmd店舗全解除
        '
        Me.cmd店舗全解除.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.cmd店舗全解除.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd店舗全解除.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd店舗全解除.Location = New System.Drawing.Point(351, 22)
        Me.cmd店舗全解除.Name = "cmd店舗全解除"
        Me.cmd店舗全解除.Size = New System.Drawing.Size(68, 30)
        Me.cmd店舗全解除.TabIndex = 11
        Me.cmd店舗全解除.TabStop = False
        Me.cmd店舗全解除.Tag = "1"
        Me.cmd店舗全解除.Text = "全解除"
        Me.cmd店舗全解除.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(351, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "F7"
        '
        'cmd選択
        '
        Me.cmd選択.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd選択.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmd選択.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd選択.ForeColor = System.Drawing.Color.DarkGreen
        Me.cmd選択.Location = New System.Drawing.Point(577, 22)
        Me.cmd選択.Name = "cmd選択"
        Me.cmd選択.Size = New System.Drawing.Size(68, 30)
        Me.cmd選択.TabIndex = 9
        Me.cmd選択.TabStop = False
        Me.cmd選択.Tag = "1"
        Me.cmd選択.Text = "選択"
        Me.cmd選択.UseVisualStyleBackColor = False
        '
        'lblSelect
        '
        Me.lblSelect.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblSelect.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSelect.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSelect.Location = New System.Drawing.Point(577, 6)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(68, 16)
        Me.lblSelect.TabIndex = 10
        Me.lblSelect.Text = "F12"
        '
        'cmd店舗全選択
        '
        Me.cmd店舗全選択.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.cmd店舗全選択.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd店舗全選択.ForeColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmd店舗全選択.Location = New System.Drawing.Point(279, 22)
        Me.cmd店舗全選択.Name = "cmd店舗全選択"
        Me.cmd店舗全選択.Size = New System.Drawing.Size(68, 30)
        Me.cmd店舗全選択.TabIndex = 7
        Me.cmd店舗全選択.TabStop = False
        Me.cmd店舗全選択.Tag = "1"
        Me.cmd店舗全選択.Text = "全選択"
        Me.cmd店舗全選択.UseVisualStyleBackColor = False
        '
        'lblCancel
        '
        Me.lblCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCancel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCancel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCancel.Location = New System.Drawing.Point(279, 6)
        Me.lblCancel.Name = "lblCancel"
        Me.lblCancel.Size = New System.Drawing.Size(68, 16)
        Me.lblCancel.TabIndex = 8
        Me.lblCancel.Text = "F6"
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.LightCoral
        Me.cmdExit.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.Black
        Me.cmdExit.Location = New System.Drawing.Point(6, 22)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(68, 30)
        Me.cmdExit.TabIndex = 5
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
        Me.lbl01.Location = New System.Drawing.Point(6, 6)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(68, 16)
        Me.lbl01.TabIndex = 6
        Me.lbl01.Text = "F1"
        '
        'dgvGRUP
        '
        Me.dgvGRUP.AllowUserToAddRows = False
        Me.dgvGRUP.AllowUserToDeleteRows = False
        Me.dgvGRUP.AllowUserToResizeColumns = False
        Me.dgvGRUP.AllowUserToResizeRows = False
        Me.dgvGRUP.BackgroundColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGRUP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvGRUP.ColumnHeadersHeight = 24
        Me.dgvGRUP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvGRUP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GRUP, Me.GNM, Me.GSEL})
        Me.dgvGRUP.Location = New System.Drawing.Point(4, 38)
        Me.dgvGRUP.MultiSelect = False
        Me.dgvGRUP.Name = "dgvGRUP"
        Me.dgvGRUP.RowHeadersVisible = False
        Me.dgvGRUP.RowTemplate.Height = 21
        Me.dgvGRUP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRUP.Size = New System.Drawing.Size(279, 446)
        Me.dgvGRUP.TabIndex = 7
        '
        'dgvTENPO
        '
        Me.dgvTENPO.AllowUserToAddRows = False
        Me.dgvTENPO.AllowUserToDeleteRows = False
        Me.dgvTENPO.AllowUserToResizeColumns = False
        Me.dgvTENPO.AllowUserToResizeRows = False
        Me.dgvTENPO.BackgroundColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTENPO.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTENPO.ColumnHeadersHeight = 24
        Me.dgvTENPO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvTENPO.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CD, Me.TNM, Me.TSEL, Me.Column1})
        Me.dgvTENPO.GridColor = System.Drawing.SystemColors.Control
        Me.dgvTENPO.Location = New System.Drawing.Point(289, 39)
        Me.dgvTENPO.Name = "dgvTENPO"
        Me.dgvTENPO.RowHeadersVisible = False
        Me.dgvTENPO.RowTemplate.Height = 21
        Me.dgvTENPO.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTENPO.Size = New System.Drawing.Size(380, 446)
        Me.dgvTENPO.TabIndex = 83
        '
        'lblVer
        '
        Me.lblVer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVer.BackColor = System.Drawing.Color.Blue
        Me.lblVer.ForeColor = System.Drawing.Color.White
        Me.lblVer.Location = New System.Drawing.Point(602, 22)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(67, 13)
        Me.lblVer.TabIndex = 85
        Me.lblVer.Text = "Ver 10.0.0.0"
        '
        'GRUP
        '
        Me.GRUP.DataPropertyName = "Cd"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GRUP.DefaultCellStyle = DataGridViewCellStyle2
        Me.GRUP.Frozen = True
        Me.GRUP.HeaderText = "ｺｰﾄﾞ*"
        Me.GRUP.Name = "GRUP"
        Me.GRUP.ReadOnly = True
        Me.GRUP.Width = 50
        '
        'GNM
        '
        Me.GNM.DataPropertyName = "Name"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GNM.DefaultCellStyle = DataGridViewCellStyle3
        Me.GNM.Frozen = True
        Me.GNM.HeaderText = "グループ名称*"
        Me.GNM.Name = "GNM"
        Me.GNM.ReadOnly = True
        Me.GNM.Width = 150
        '
        'GSEL
        '
        Me.GSEL.DataPropertyName = "Selected"
        Me.GSEL.FalseValue = "false"
        Me.GSEL.Frozen = True
        Me.GSEL.HeaderText = "選択*"
        Me.GSEL.Name = "GSEL"
        Me.GSEL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.GSEL.TrueValue = "true"
        Me.GSEL.Width = 75
        '
        'CD
        '
        Me.CD.DataPropertyName = "Cd"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CD.DefaultCellStyle = DataGridViewCellStyle4
        Me.CD.Frozen = True
        Me.CD.HeaderText = "ｺｰﾄﾞ*"
        Me.CD.Name = "CD"
        Me.CD.ReadOnly = True
        Me.CD.Width = 50
        '
        'TNM
        '
        Me.TNM.DataPropertyName = "Name"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TNM.DefaultCellStyle = DataGridViewCellStyle5
        Me.TNM.Frozen = True
        Me.TNM.HeaderText = "店舗名称*"
        Me.TNM.Name = "TNM"
        Me.TNM.ReadOnly = True
        Me.TNM.Width = 202
        '
        'TSEL
        '
        Me.TSEL.DataPropertyName = "Selected"
        Me.TSEL.FalseValue = "false"
        Me.TSEL.Frozen = True
        Me.TSEL.HeaderText = "選択*"
        Me.TSEL.Name = "TSEL"
        Me.TSEL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.TSEL.TrueValue = "true"
        Me.TSEL.Width = 50
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "Zaiko"
        Me.Column1.FalseValue = "false"
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "在庫有*  "
        Me.Column1.Name = "Column1"
        Me.Column1.TrueValue = "true"
        Me.Column1.Width = 75
        '
        'Label4
        '
        Me.Label4.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(425, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "F8"
        '
        'cmd在庫有全選択
        '
        Me.cmd在庫有全選択.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.cmd在庫有全選択.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd在庫有全選択.ForeColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmd在庫有全選択.Location = New System.Drawing.Point(425, 22)
        Me.cmd在庫有全選択.Name = "cmd在庫有全選択"
        Me.cmd在庫有全選択.Size = New System.Drawing.Size(68, 30)
        Me.cmd在庫有全選択.TabIndex = 7
        Me.cmd在庫有全選択.TabStop = False
        Me.cmd在庫有全選択.Tag = "1"
        Me.cmd在庫有全選択.Text = "全選択"
        Me.cmd在庫有全選択.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(497, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "F9"
        '
        'cmd在庫有全解除
        '
        Me.cmd在庫有全解除.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.cmd在庫有全解除.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd在庫有全解除.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd在庫有全解除.Location = New System.Drawing.Point(497, 22)
        Me.cmd在庫有全解除.Name = "cmd在庫有全解除"
        Me.cmd在庫有全解除.Size = New System.Drawing.Size(68, 30)
        Me.cmd在庫有全解除.TabIndex = 11
        Me.cmd在庫有全解除.TabStop = False
        Me.cmd在庫有全解除.Tag = "1"
        Me.cmd在庫有全解除.Text = "全解除"
        Me.cmd在庫有全解除.UseVisualStyleBackColor = False
        '
        'mFrm店舗選択
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 550)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.dgvTENPO)
        Me.Controls.Add(Me.dgvGRUP)
        Me.Controls.Add(Me.pnlFoot)
        Me.Controls.Add(Me.lblTITLE)
        Me.Name = "mFrm店舗選択"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.pnlFoot.ResumeLayout(False)
        CType(Me.dgvGRUP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTENPO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTITLE As System.Windows.Forms.Label
    Friend WithEvents pnlFoot As System.Windows.Forms.Panel
    Friend WithEvents dgvGRUP As System.Windows.Forms.DataGridView
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents cmd店舗全選択 As System.Windows.Forms.Button
    Friend WithEvents lblCancel As System.Windows.Forms.Label
    Friend WithEvents cmd選択 As System.Windows.Forms.Button
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents cmd店舗全解除 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvTENPO As System.Windows.Forms.DataGridView
    Friend WithEvents cmdＧ全解除 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdＧ全選択 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents GRUP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GNM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GSEL As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TNM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TSEL As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cmd在庫有全解除 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmd在庫有全選択 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
