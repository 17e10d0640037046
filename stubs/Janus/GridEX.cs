// Stand-in for Janus.Windows.GridEX, a commercial WinForms grid that no registry serves: a
// DataGridView with a group-by box, a filter row and a total row (the number of records) above and
// below it, and only the members that PGGeneralUI and SelleLio use.
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;

namespace Janus.Windows.GridEX
{
    public enum InheritableBoolean { Default, True, False }
    public enum FilterMode { None, Automatic }
    public enum FilterRowButtonStyle { DropDown, ConditionOperatorDropDown }
    public enum FilterRowUpdateMode { WhenValueChanges }
    public enum RowHeaderContent { CurrentRecord, RecordPosition }
    public enum TotalRowPosition { BottomFixed }
    public enum VisualStyle { Office2007, Office2010 }
    public enum HideSelection { Highlight }
    public enum FitColumnsMode { SizingColumns }

    public class GridEXLayout
    {
        public string LayoutString { get; set; }
    }

    public class GridEXFormatStyle
    {
        readonly Control target;

        internal GridEXFormatStyle(Control target)
        {
            this.target = target;
        }

        public Color BackColor
        {
            get { return target.BackColor; }
            set { target.BackColor = value; }
        }
    }

    public class GridEXTable
    {
        readonly DataGridView grid;

        internal GridEXTable(DataGridView grid)
        {
            this.grid = grid;
        }

        /// <summary>Columns("key") is the column of that name, or Nothing.</summary>
        public DataGridViewColumnCollection Columns
        {
            get { return grid.Columns; }
        }
    }

    public class GridEX : UserControl, ISupportInitialize
    {
        internal readonly DataGridView Grid = new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false };
        /// <summary>
        /// In this stub the group-by box is only a label that shows or hides. In Janus, dragging a
        /// column header into it groups the rows by that column.
        /// </summary>
        readonly Label groupByBox = new Label { Dock = DockStyle.Top, Text = "Group by box", Visible = false, BorderStyle = BorderStyle.FixedSingle };
        /// <summary>
        /// One text box here matches its text against every bound column. The Janus filter row has
        /// a cell under each column, and each cell filters its own column.
        /// </summary>
        readonly TextBox filterRow = new TextBox { Dock = DockStyle.Top };
        readonly Label totalRow = new Label { Dock = DockStyle.Bottom };
        FilterMode filterMode = FilterMode.Automatic;
        IBindingList boundList;
        InheritableBoolean totalRowShown = InheritableBoolean.True;
        bool groupByBoxShown;

        public GridEX()
        {
            Controls.AddRange(new Control[] { Grid, filterRow, groupByBox, totalRow });
            RootTable = new GridEXTable(Grid);
            TotalRowFormatStyle = new GridEXFormatStyle(totalRow);
            filterRow.TextChanged += delegate { ApplyFilter(FilterRowExpression()); };
        }

        public GridEXTable RootTable { get; }
        public GridEXFormatStyle TotalRowFormatStyle { get; }
        public GridEXLayout DesignTimeLayout { get; set; }
        public Common.VisualStyleManager VisualStyleManager { get; set; }
        /// <summary>
        /// Like the other auto-properties around it, this one only holds its value and changes
        /// nothing on screen, whereas the Janus grid draws itself in the chosen visual style.
        /// </summary>
        public VisualStyle VisualStyle { get; set; }
        public string BuiltInTextsData { get; set; }
        public InheritableBoolean AllowRemoveColumns { get; set; }
        public FilterRowButtonStyle FilterRowButtonStyle { get; set; }
        public FilterRowUpdateMode FilterRowUpdateMode { get; set; }
        public RowHeaderContent RowHeaderContent { get; set; }
        public TotalRowPosition TotalRowPosition { get; set; }
        public HideSelection HideSelection { get; set; }
        public bool RecordNavigator { get; set; }
        public bool UseGroupRowSelector { get; set; }

        public InheritableBoolean AllowEdit
        {
            get { return Grid.ReadOnly ? InheritableBoolean.False : InheritableBoolean.True; }
            set { Grid.ReadOnly = value != InheritableBoolean.True; }
        }

        public bool AlternatingColors
        {
            get { return !Grid.AlternatingRowsDefaultCellStyle.BackColor.IsEmpty; }
            set { Grid.AlternatingRowsDefaultCellStyle.BackColor = value ? Color.AliceBlue : Color.Empty; }
        }

        public InheritableBoolean RowHeaders
        {
            get { return Grid.RowHeadersVisible ? InheritableBoolean.True : InheritableBoolean.False; }
            set { Grid.RowHeadersVisible = value == InheritableBoolean.True; }
        }

        public bool GroupByBoxVisible
        {
            get { return groupByBoxShown; }
            set { groupByBoxShown = value; groupByBox.Visible = value; }
        }

        /// <summary>Automatic shows the filter row, a text box that keeps the rows holding its text.</summary>
        public FilterMode FilterMode
        {
            get { return filterMode; }
            set { filterMode = value; filterRow.Visible = value == FilterMode.Automatic; }
        }

        public InheritableBoolean TotalRow
        {
            get { return totalRowShown; }
            set { totalRowShown = value; totalRow.Visible = value == InheritableBoolean.True; }
        }

        public object DataSource
        {
            get { return Grid.DataSource; }
            set { SetDataBinding(value, ""); }
        }

        /// <summary>Shows the rows of the list, and their number in the total row.</summary>
        public void SetDataBinding(object dataSource, string dataMember)
        {
            Grid.DataMember = dataMember;
            Grid.DataSource = dataSource;
            if (boundList != null)
                boundList.ListChanged -= ShowTotal;
            boundList = ListBindingHelper.GetList(dataSource, dataMember) as IBindingList;
            if (boundList != null)
                boundList.ListChanged += ShowTotal;
            ShowTotal(null, null);
        }

        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>Filters a bound DataTable or DataView by a DataView RowFilter expression; false when the expression is not valid.</summary>
        internal bool ApplyFilter(string expression)
        {
            DataView view = Grid.DataSource as DataView ?? (Grid.DataSource as DataTable)?.DefaultView;
            if (view == null)
                return true;
            try
            {
                view.RowFilter = expression;
                return true;
            }
            catch (Exception e) when (e is EvaluateException || e is SyntaxErrorException)
            {
                return false;
            }
        }

        string FilterRowExpression()
        {
            string text = filterRow.Text.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]");
            return text.Length == 0 ? "" : string.Join(" OR ", Grid.Columns.Cast<DataGridViewColumn>()
                .Where(c => c.DataPropertyName.Length > 0)
                .Select(c => "Convert([" + c.DataPropertyName + "], 'System.String') LIKE '%" + text + "%'"));
        }

        void ShowTotal(object sender, ListChangedEventArgs e)
        {
            // The stub's total row shows only the row count. In Janus the total row shows each
            // column's aggregate, such as a sum or a count, as set on that column.
            totalRow.Text = (ListBindingHelper.GetList(Grid.DataSource, Grid.DataMember) as ICollection)?.Count.ToString();
        }
    }

    /// <summary>Lists the grid's columns; ticking one shows it, unticking hides it.</summary>
    public class GridEXFieldChooserControl : CheckedListBox
    {
        GridEX gridEX;

        public GridEXFieldChooserControl()
        {
            CheckOnClick = true;
            ItemCheck += (sender, e) => gridEX.Grid.Columns[e.Index].Visible = e.NewValue == CheckState.Checked;
        }

        public GridEX GridEX
        {
            get { return gridEX; }
            set
            {
                gridEX = value;
                Items.Clear();
                foreach (DataGridViewColumn column in value.Grid.Columns)
                    Items.Add(column.HeaderText, column.Visible);
            }
        }
    }

    /// <summary>Prints the grid as it is shown.</summary>
    public class GridEXPrintDocument : PrintDocument
    {
        public GridEX GridEX { get; set; }
        public FitColumnsMode FitColumns { get; set; }
        public int FooterDistance { get; set; }

        /// <summary>
        /// This prints one snapshot of the control as it stands on screen and ignores FitColumns
        /// and FooterDistance. Janus's print document lays out the grid's rows itself, over as many
        /// pages as they need.
        /// </summary>
        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            using (var image = new Bitmap(GridEX.Width, GridEX.Height))
            {
                GridEX.DrawToBitmap(image, new Rectangle(Point.Empty, image.Size));
                e.Graphics.DrawImage(image, e.MarginBounds.Location);
            }
            base.OnPrintPage(e);
        }
    }
}
