' Stand-in for the MultiRow grid library: the grid control. It draws the Template's first column header section
' and, for each record of the bound DataTable/DataView, the Template's Row cells (rows stack at Row.Height),
' with scroll bars, a current row (click, Up/Down), header clicks and the check box cell.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms

Namespace GrapeCity.Win.MultiRow

    Public Enum CellScope
        Row
        ColumnHeader
    End Enum

    Public Class CellEventArgs
        Inherits EventArgs

        Public ReadOnly Property Scope As CellScope
        Public ReadOnly Property CellIndex As Integer

        Friend Sub New(ByVal scope As CellScope, ByVal cellIndex As Integer)
            Me.Scope = scope
            Me.CellIndex = cellIndex
        End Sub
    End Class

    Public Class GcMultiRow
        Inherits Control
        Implements ISupportInitialize

        Private mTemplate As Template
        Private mDataSource As Object
        Private mView As DataView
        Private mCurrent As Integer = -1
        Private ReadOnly mVBar As New VScrollBar With {.Dock = DockStyle.Right, .SmallChange = 1}
        Private ReadOnly mHBar As New HScrollBar With {.Dock = DockStyle.Bottom, .SmallChange = 20}

        Public Event CellClick As EventHandler(Of CellEventArgs)
        Public Event SelectionChanged As EventHandler

        ' 以下は保持のみ
        Public Property HorizontalAutoSizeMode As HorizontalAutoSizeMode
        Public Property AllowUserToAddRows As Boolean
        Public Property FreezeLeftCellIndex As Integer
        Public Property ViewMode As ViewMode
        Public Property MultiSelect As Boolean
        ' False のときチェックボックスセルを編集できる
        Public Property [ReadOnly] As Boolean
        Public ReadOnly Property AlternatingRowsDefaultCellStyle As New CellStyle()

        Public Sub New()
            DoubleBuffered = True
            Controls.Add(mVBar)
            Controls.Add(mHBar)
            AddHandler mVBar.ValueChanged, Sub() Invalidate()
            AddHandler mHBar.ValueChanged, Sub() Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property Template As Template
            Get
                Return mTemplate
            End Get
            Set(ByVal value As Template)
                mTemplate = value
                UpdateBars()
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property ColumnHeaders(ByVal index As Integer) As ColumnHeaderSection
            Get
                Return mTemplate.ColumnHeaders(index)
            End Get
        End Property

        ''' <summary>DataTable (その DefaultView)、DataView または Nothing。データの変更は再描画される。</summary>
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                ' 連結中のものを再設定しても何もしない (行の追加・削除は ListChanged で反映済み)
                If value IsNot Nothing AndAlso value Is mDataSource Then Return
                If mView IsNot Nothing Then RemoveHandler mView.ListChanged, AddressOf View_ListChanged
                mDataSource = value
                ' Any other source, such as a BindingSource or a list, leaves mView as Nothing and
                ' shows zero rows. The library binds those sources as well.
                mView = If(TypeOf value Is DataTable, DirectCast(value, DataTable).DefaultView, TryCast(value, DataView))
                If mView IsNot Nothing Then AddHandler mView.ListChanged, AddressOf View_ListChanged
                mCurrent = If(RowCount > 0, 0, -1)
                mVBar.Value = 0
                UpdateBars()
                Invalidate()
                RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ' 行数は DataSource の件数。0 の設定は連結解除
        Public Property RowCount As Integer
            Get
                Return If(mView Is Nothing, 0, mView.Count)
            End Get
            Set(ByVal value As Integer)
                If value = 0 Then DataSource = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Each enumeration, like CurrentRow, builds new Row objects whose cell Values are copied
        ''' when Cells is first read. Such a Row does not follow later edits to the data, whereas
        ''' the library's rows read the bound data live.
        ''' </summary>
        Public ReadOnly Iterator Property Rows As IEnumerable(Of Row)
            Get
                For i As Integer = 0 To RowCount - 1
                    Yield New Row(mTemplate.Row, mView(i))
                Next
            End Get
        End Property

        Public ReadOnly Property CurrentRow As Row
            Get
                If mCurrent < 0 OrElse mCurrent >= RowCount Then Return Nothing
                Return New Row(mTemplate.Row, mView(mCurrent))
            End Get
        End Property

        ' チェックボックスの値はクリック時に DataRow へ書き込み済みのため、確定待ちの編集はない
        Public Function EndEdit() As Boolean
            Return True
        End Function

        Private ReadOnly Property HeaderHeight As Integer
            Get
                If mTemplate Is Nothing OrElse mTemplate.ColumnHeaders.Count = 0 Then Return 0
                Return mTemplate.ColumnHeaders(0).Height
            End Get
        End Property

        Private ReadOnly Property RowHeight As Integer
            Get
                Return If(mTemplate Is Nothing, 1, Math.Max(1, mTemplate.Row.Height))
            End Get
        End Property

        Private ReadOnly Property VisibleRows As Integer
            Get
                Return Math.Max(1, (ClientSize.Height - HeaderHeight - mHBar.Height) \ RowHeight)
            End Get
        End Property

        Private Sub UpdateBars()
            Dim n As Integer = VisibleRows
            mVBar.Maximum = Math.Max(0, RowCount - 1)
            mVBar.LargeChange = n
            mVBar.Enabled = RowCount > n
            mVBar.Value = Math.Min(mVBar.Value, Math.Max(0, RowCount - n))
            Dim tw As Integer = If(mTemplate Is Nothing, 0, mTemplate.Width)
            Dim cw As Integer = Math.Max(1, ClientSize.Width - mVBar.Width)
            mHBar.Maximum = Math.Max(0, tw - 1)
            mHBar.LargeChange = cw
            mHBar.Enabled = tw > cw
            mHBar.Value = Math.Min(mHBar.Value, Math.Max(0, tw - cw))
        End Sub

        Private Sub View_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            UpdateBars()
            SetCurrent(Math.Min(Math.Max(mCurrent, 0), RowCount - 1))
            Invalidate()
        End Sub

        Private Sub SetCurrent(ByVal index As Integer)
            If index = mCurrent Then Return
            mCurrent = index
            If index >= 0 Then
                If index < mVBar.Value Then mVBar.Value = index
                If index >= mVBar.Value + VisibleRows Then mVBar.Value = index - VisibleRows + 1
            End If
            Invalidate()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            UpdateBars()
            Invalidate()
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Return keyData = Keys.Up OrElse keyData = Keys.Down OrElse MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Up AndAlso mCurrent > 0 Then SetCurrent(mCurrent - 1)
            If e.KeyCode = Keys.Down AndAlso mCurrent < RowCount - 1 Then SetCurrent(mCurrent + 1)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If mVBar.Enabled Then mVBar.Value = Math.Min(Math.Max(0, mVBar.Value - Math.Sign(e.Delta)), RowCount - VisibleRows)
        End Sub

        Private Shared Function IndexOfCell(ByVal cells As CellCollection, ByVal p As Point) As Integer
            For i As Integer = 0 To cells.Count - 1
                If New Rectangle(cells(i).Location, cells(i).Size).Contains(p) Then Return i
            Next
            Return -1
        End Function

        ' ヘッダーは CellScope.ColumnHeader とセル番号で CellClick。行は選択し、チェックボックスを反転して CellClick
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If mTemplate Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            Dim x As Integer = e.X + mHBar.Value
            Dim hh As Integer = HeaderHeight
            If e.Y < hh Then
                Dim hi As Integer = IndexOfCell(mTemplate.ColumnHeaders(0).Cells, New Point(x, e.Y))
                If hi >= 0 Then RaiseEvent CellClick(Me, New CellEventArgs(CellScope.ColumnHeader, hi))
                Return
            End If
            Dim r As Integer = mVBar.Value + (e.Y - hh) \ RowHeight
            If r >= RowCount Then Return
            SetCurrent(r)
            Dim ci As Integer = IndexOfCell(mTemplate.Row.Cells, New Point(x, (e.Y - hh) Mod RowHeight))
            If ci < 0 Then Return
            Dim c As Cell = mTemplate.Row.Cells(ci)
            If TypeOf c Is CheckBoxCell AndAlso Not Me.ReadOnly AndAlso Not c.ReadOnly AndAlso c.DataField <> "" Then
                Dim dr As DataRow = mView(r).Row
                dr(c.DataField) = Not IsChecked(dr(c.DataField))
            End If
            RaiseEvent CellClick(Me, New CellEventArgs(CellScope.Row, ci))
        End Sub

        Private Shared Function IsChecked(ByVal v As Object) As Boolean
            Return v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mTemplate Is Nothing Then Return
            Dim g As Graphics = e.Graphics
            Dim hh As Integer = HeaderHeight
            Dim x0 As Integer = -mHBar.Value
            g.SetClip(New Rectangle(0, hh, ClientSize.Width, Math.Max(0, ClientSize.Height - hh)))
            For i As Integer = mVBar.Value To RowCount - 1
                Dim y As Integer = hh + (i - mVBar.Value) * RowHeight
                If y >= ClientSize.Height Then Exit For
                For Each c As Cell In mTemplate.Row.Cells
                    DrawCell(g, c, New Rectangle(x0 + c.Location.X, y + c.Location.Y, c.Size.Width, c.Size.Height), c.BoundValue(mView(i)), i)
                Next
                Dim rb As Border = mTemplate.Row.Border
                If rb IsNot Nothing AndAlso rb.Outline IsNot Nothing Then
                    Using p As New Pen(rb.Outline.Color)
                        g.DrawRectangle(p, x0, y, mTemplate.Row.Width - 1, RowHeight - 1)
                    End Using
                End If
            Next
            g.ResetClip()
            If hh > 0 Then
                For Each c As Cell In mTemplate.ColumnHeaders(0).Cells
                    DrawCell(g, c, New Rectangle(x0 + c.Location.X, c.Location.Y, c.Size.Width, c.Size.Height), c.Value, -1)
                Next
            End If
        End Sub

        ' row: データ行番号 (ヘッダーは -1)。現在行は強調色、奇数行は交互行の色
        Private Sub DrawCell(ByVal g As Graphics, ByVal c As Cell, ByVal rc As Rectangle, ByVal v As Object, ByVal row As Integer)
            Dim st As CellStyle = c.Style
            Dim back As Color = If(st.BackColor.IsEmpty, If(row < 0, SystemColors.Control, SystemColors.Window), st.BackColor)
            Dim fore As Color = If(st.ForeColor.IsEmpty, SystemColors.WindowText, st.ForeColor)
            ' Only GradientColors(0) colours odd rows, and only for cells whose back colour
            ' resolves to Window. AlternatingRowsDefaultCellStyle.BackColor, which the library
            ' paints odd rows with, is ignored here.
            Dim alt As Color() = AlternatingRowsDefaultCellStyle.GradientColors
            If row >= 0 AndAlso row = mCurrent Then
                back = SystemColors.Highlight
                fore = SystemColors.HighlightText
            ElseIf row Mod 2 = 1 AndAlso back = SystemColors.Window AndAlso alt IsNot Nothing AndAlso alt.Length > 0 Then
                back = alt(0)
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rc)
            End Using
            If TypeOf c Is CheckBoxCell Then
                ControlPaint.DrawCheckBox(g, New Rectangle(rc.X + (rc.Width - 13) \ 2, rc.Y + (rc.Height - 13) \ 2, 13, 13),
                                          If(IsChecked(v), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
            Else
                Dim f As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix Or
                    If(st.TextAlign = MultiRowContentAlignment.MiddleRight, TextFormatFlags.Right,
                       If(st.TextAlign = MultiRowContentAlignment.MiddleCenter, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left)) Or
                    If(st.WordWrap = MultiRowTriState.True, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine)
                TextRenderer.DrawText(g, c.FormatValue(v), If(st.Font, Font), rc, fore, f)
            End If
            If TypeOf c Is HeaderCell Then ControlPaint.DrawBorder(g, rc, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            Dim bd As Border = st.Border
            If bd IsNot Nothing Then
                DrawLine(g, bd.Left, rc.Left, rc.Top, rc.Left, rc.Bottom - 1)
                DrawLine(g, bd.Top, rc.Left, rc.Top, rc.Right - 1, rc.Top)
                DrawLine(g, bd.Right, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                DrawLine(g, bd.Bottom, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            End If
        End Sub

        Private Shared Sub DrawLine(ByVal g As Graphics, ByVal ln As Line, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
            If ln Is Nothing Then Return
            Using p As New Pen(ln.Color)
                g.DrawLine(p, x1, y1, x2, y2)
            End Using
        End Sub

    End Class

End Namespace
