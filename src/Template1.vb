''' <summary>
''' Template1 のセル宣言とコンストラクタ。レイアウトは Template1*.Designer.vb の InitializeComponent。
''' </summary>
Partial Public Class Template1

    ''' <summary>
    ''' The header section holds the 42 ColumnHeaderCell fields below; their text and placement come
    ''' from InitializeComponent.
    ''' </summary>
    Friend WithEvents ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    ''' <summary>
    ''' ColumnHeaderCell1 to ColumnHeaderCell42 are numbered rather than named, so which column each
    ''' one heads is set only in InitializeComponent.
    ''' </summary>
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell12 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell14 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell15 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell16 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell17 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell18 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell19 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell20 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell21 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell22 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell23 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell24 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell25 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell26 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell27 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell28 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell29 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell30 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell31 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell32 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell33 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell34 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell35 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell36 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell37 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell38 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell39 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell40 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell41 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell42 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    ''' <summary>
    ''' The row cells below are named after columns of the MAIN DataTable from subMainDataTable_Set;
    ''' number columns mostly use NumericUpDownCell, text uses LabelCell, and the two Date columns
    ''' use DateTimePickerCell.
    ''' </summary>
    Friend WithEvents SIIRE As GrapeCity.Win.MultiRow.NumericUpDownCell
    ''' <summary>
    ''' SIIRE_KOSU, URIAGE_KOSU and ZAIKO_KOSU are Decimal columns in MAIN, so quantities can carry
    ''' fractions.
    ''' </summary>
    Friend WithEvents SIIRE_KOSU As GrapeCity.Win.MultiRow.NumericUpDownCell
    ''' <summary>
    ''' Each week 0 to 3 gets a LabelCell for the String column WEEKn plus URIAGE, ZAIKO and
    ''' SYOKARITU number cells; the matching ZAIKO_NISSU cells are declared further down.
    ''' </summary>
    Friend WithEvents WEEK0 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents WEEK0_URIAGE As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK0_ZAIKO As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK0_SYOKARITU As GrapeCity.Win.MultiRow.NumericUpDownCell
    ''' <summary>
    ''' Date column TONYUBI is shown as a date picker cell; BAIHENBI is handled the same way.
    ''' </summary>
    Friend WithEvents TONYUBI As GrapeCity.Win.MultiRow.DateTimePickerCell
    ''' <summary>
    ''' TOSYO_UKIN, BAIHEN_UKIN, DKIN, URIAGE_KINGAKU and ARARIEKI are Decimal columns in MAIN, each
    ''' shown as a number cell.
    ''' </summary>
    Friend WithEvents TOSYO_UKIN As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents URIAGE_KINGAKU As GrapeCity.Win.MultiRow.NumericUpDownCell
    ''' <summary>
    ''' HINBAN and JAN_NM hold text, so they are plain label cells.
    ''' </summary>
    Friend WithEvents HINBAN As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents URIAGE_KOSU As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK1 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents WEEK1_URIAGE As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK1_ZAIKO As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK1_SYOKARITU As GrapeCity.Win.MultiRow.NumericUpDownCell
    ''' <summary>
    ''' ZAIRYU_NISSU is a Long column, the only Long in MAIN.
    ''' </summary>
    Friend WithEvents ZAIRYU_NISSU As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents BAIHENBI As GrapeCity.Win.MultiRow.DateTimePickerCell
    Friend WithEvents ARARIEKI As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents JAN_NM As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ZAIKO_KOSU As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK2 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents WEEK2_URIAGE As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK2_ZAIKO As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK2_SYOKARITU As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents DKIN As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents BAIHEN_UKIN As GrapeCity.Win.MultiRow.NumericUpDownCell
    ''' <summary>
    ''' The overall SYOKARITU column, separate from the four per-week SYOKARITU cells.
    ''' </summary>
    Friend WithEvents SYOKARITU As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK3 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents WEEK3_URIAGE As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK3_ZAIKO As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK3_SYOKARITU As GrapeCity.Win.MultiRow.NumericUpDownCell
    ''' <summary>
    ''' SEQ is the row header cell, matching the Integer SEQ column.
    ''' </summary>
    Friend WithEvents SEQ As GrapeCity.Win.MultiRow.RowHeaderCell
    ''' <summary>
    ''' Unlike SIIRE, the Integer code columns MAKER, BUMON, KISETU, TANTO and REPORT use label
    ''' cells.
    ''' </summary>
    Friend WithEvents MAKER As GrapeCity.Win.MultiRow.LabelCell
    ''' <summary>
    ''' No MAIN column carries the name DMY.
    ''' </summary>
    Friend WithEvents DMY As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents BUMON As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents KISETU As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents TANTO As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents CLAS As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents REPORT As GrapeCity.Win.MultiRow.LabelCell
    ''' <summary>
    ''' LabelCell6 likewise matches no MAIN column name.
    ''' </summary>
    Friend WithEvents LabelCell6 As GrapeCity.Win.MultiRow.LabelCell
    ''' <summary>
    ''' These four complete each week group, matching the five WEEKn columns per week.
    ''' </summary>
    Friend WithEvents WEEK0_ZAIKO_NISSU As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK1_ZAIKO_NISSU As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK2_ZAIKO_NISSU As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WEEK3_ZAIKO_NISSU As GrapeCity.Win.MultiRow.NumericUpDownCell
    ''' <summary>
    ''' The only check-box cell; SELECTED is MAIN's only Boolean column.
    ''' </summary>
    Friend WithEvents CheckBoxCell1 As GrapeCity.Win.MultiRow.CheckBoxCell

    ''' <summary>
    ''' InitializeComponent creates the cells and assigns these WithEvents fields, so any Handles
    ''' clauses on them attach at that point; before it runs every field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
