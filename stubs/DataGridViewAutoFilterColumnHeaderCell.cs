// Stand-in for DataGridViewAutoFilter.DataGridViewAutoFilterColumnHeaderCell of the grid-filter
// library the program was written on (not in this repository): a column header with a drop-down
// button listing the column's distinct values; choosing one filters the grid's BindingSource.
// A click elsewhere on the header sorts by the column.
namespace DataGridViewAutoFilter
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Data;
    using System.Drawing;
    using System.Globalization;
    using System.Reflection;
    using System.Windows.Forms;

    public class DataGridViewAutoFilterColumnHeaderCell : DataGridViewColumnHeaderCell
    {
        private const string All = "(Όλα)", Blanks = "(Κενά)";
        /// <summary>This column's part of the BindingSource filter, or null.</summary>
        private string filter;

        public DataGridViewAutoFilterColumnHeaderCell() { }

        /// <summary>Takes over the state of the header cell it replaces (its filter too, if it had one).</summary>
        public DataGridViewAutoFilterColumnHeaderCell(DataGridViewColumnHeaderCell oldHeaderCell)
        {
            ContextMenuStrip = oldHeaderCell.ContextMenuStrip;
            ErrorText = oldHeaderCell.ErrorText;
            Tag = oldHeaderCell.Tag;
            ToolTipText = oldHeaderCell.ToolTipText;
            Value = oldHeaderCell.Value;
            ValueType = oldHeaderCell.ValueType;
            if (oldHeaderCell.HasStyle)
                Style = oldHeaderCell.Style;
            if (oldHeaderCell is DataGridViewAutoFilterColumnHeaderCell)
                filter = ((DataGridViewAutoFilterColumnHeaderCell)oldHeaderCell).filter;
        }

        public override object Clone()
        {
            return new DataGridViewAutoFilterColumnHeaderCell(this);
        }

        /// <summary>The filter status ("" with no filter): how many rows of how many show.</summary>
        public static string GetFilterStatus(DataGridView dataGridView)
        {
            BindingSource bs = dataGridView.DataSource as BindingSource;
            if (bs == null || string.IsNullOrEmpty(bs.Filter))
                return "";
            DataView view = bs.List as DataView;
            return string.Format("Φίλτρο: {0} από {1} εγγραφές", bs.Count, view != null ? view.Table.Rows.Count : bs.Count);
        }

        /// <summary>Clears every column's filter.</summary>
        public static void RemoveFilter(DataGridView dataGridView)
        {
            foreach (DataGridViewColumn c in dataGridView.Columns)
                if (c.HeaderCell is DataGridViewAutoFilterColumnHeaderCell)
                    ((DataGridViewAutoFilterColumnHeaderCell)c.HeaderCell).filter = null;
            BindingSource bs = dataGridView.DataSource as BindingSource;
            if (bs != null)
                SetFilter(dataGridView, bs, null);
        }

        /// <summary>
        /// Sets the filter; the grid rebinds and raises DataBindingComplete. A runtime whose grid
        /// does not raise it on a list reset (Mono's) gets it raised here.
        /// </summary>
        private static void SetFilter(DataGridView grid, BindingSource bs, string value)
        {
            bool raised = false;
            DataGridViewBindingCompleteEventHandler h = (s, e) => raised = true;
            grid.DataBindingComplete += h;
            try { bs.Filter = value; }
            finally { grid.DataBindingComplete -= h; }
            if (!raised)
                typeof(DataGridView).GetMethod("OnDataBindingComplete", BindingFlags.Instance | BindingFlags.NonPublic)
                    .Invoke(grid, new object[] { new DataGridViewBindingCompleteEventArgs(ListChangedType.Reset) });
        }

        /// <summary>Opens this column's list of values under its header.</summary>
        public void ShowDropDownList()
        {
            DataGridView grid = DataGridView;
            BindingSource bs = grid == null ? null : grid.DataSource as BindingSource;
            DataView view = bs == null ? null : bs.List as DataView;
            string col = OwningColumn.DataPropertyName;
            if (view == null || string.IsNullOrEmpty(col) || !view.Table.Columns.Contains(col))
                return;

            // The values of the rows that the other columns' filters let through.
            DataColumn dc = view.Table.Columns[col];
            SortedDictionary<string, string> values = new SortedDictionary<string, string>(StringComparer.CurrentCulture);
            bool blanks = false;
            foreach (DataRowView r in new DataView(view.Table, Combined(grid, this), null, DataViewRowState.CurrentRows))
            {
                object v = r[col];
                if (v == null || v == DBNull.Value || v.ToString().Length == 0) { blanks = true; continue; }
                string text = string.IsNullOrEmpty(OwningColumn.DefaultCellStyle.Format) ? v.ToString()
                    : string.Format(CultureInfo.CurrentCulture, "{0:" + OwningColumn.DefaultCellStyle.Format + "}", v);
                values[text] = Literal(dc, v);
            }

            ListBox list = new ListBox { IntegralHeight = false };
            list.Items.Add(All);
            if (blanks) list.Items.Add(Blanks);
            foreach (string t in values.Keys) list.Items.Add(t);
            Rectangle cell = grid.GetCellDisplayRectangle(OwningColumn.Index, -1, false);
            list.Bounds = new Rectangle(cell.Left, cell.Bottom, Math.Max(cell.Width, 160), Math.Min(300, list.ItemHeight * (list.Items.Count + 1) + 4));
            grid.Controls.Add(list);
            list.BringToFront();
            list.Focus();

            bool done = false;
            Action close = () =>
            {
                if (done) return;
                done = true;
                grid.Controls.Remove(list);
                list.Dispose();
                grid.Focus();
            };
            Action apply = () =>
            {
                string chosen = list.SelectedItem as string;
                if (chosen == null) return;
                string name = "[" + col.Replace("]", "\\]") + "]";
                filter = chosen == All ? null
                    : chosen == Blanks ? (dc.DataType == typeof(string) ? "(" + name + " IS NULL OR " + name + " = '')" : name + " IS NULL")
                    : name + " = " + values[chosen];
                close();
                SetFilter(grid, bs, Combined(grid, null));
            };
            list.Click += (s, e) => apply();
            list.KeyDown += (s, e) =>
            {
                if (e.KeyCode == Keys.Enter) { e.Handled = true; apply(); }
                else if (e.KeyCode == Keys.Escape) { e.Handled = true; close(); }
            };
            list.Leave += (s, e) => close();
        }

        /// <summary>The filters of the grid's columns joined with AND, leaving out one cell's.</summary>
        private static string Combined(DataGridView grid, DataGridViewAutoFilterColumnHeaderCell except)
        {
            List<string> parts = new List<string>();
            foreach (DataGridViewColumn c in grid.Columns)
            {
                DataGridViewAutoFilterColumnHeaderCell h = c.HeaderCell as DataGridViewAutoFilterColumnHeaderCell;
                if (h != null && h != except && h.filter != null)
                    parts.Add(h.filter);
            }
            return string.Join(" AND ", parts.ToArray());
        }

        /// <summary>A value written as a literal of the DataView filter syntax.</summary>
        private static string Literal(DataColumn dc, object v)
        {
            if (v is DateTime)
                return "#" + ((DateTime)v).ToString("MM/dd/yyyy HH:mm:ss.fff", CultureInfo.InvariantCulture) + "#";
            if (v is bool)
                return (bool)v ? "true" : "false";
            if (v is decimal || (dc.DataType.IsPrimitive && dc.DataType != typeof(char)))
                return Convert.ToString(v, CultureInfo.InvariantCulture);
            return "'" + v.ToString().Replace("'", "''") + "'";
        }

        /// <summary>The drop-down button at the right end of the header, in the cell's own coordinates.</summary>
        private Rectangle Button(Size cell)
        {
            int h = Math.Min(cell.Height - 4, 18);
            return new Rectangle(cell.Width - h - 3, (cell.Height - h) / 2, h, h);
        }

        protected override void Paint(Graphics graphics, Rectangle clipBounds, Rectangle cellBounds, int rowIndex,
            DataGridViewElementStates dataGridViewElementState, object value, object formattedValue, string errorText,
            DataGridViewCellStyle cellStyle, DataGridViewAdvancedBorderStyle advancedBorderStyle, DataGridViewPaintParts paintParts)
        {
            base.Paint(graphics, clipBounds, cellBounds, rowIndex, dataGridViewElementState, value, formattedValue,
                errorText, cellStyle, advancedBorderStyle, paintParts);
            Rectangle b = Button(cellBounds.Size);
            b.Offset(cellBounds.Location);
            ControlPaint.DrawComboButton(graphics, b, filter == null ? ButtonState.Normal : ButtonState.Checked);
        }

        private DataGridView hooked;

        /// <summary>
        /// Mono's grid does not pass header clicks to the header cell, so the cell listens to the
        /// grid's ColumnHeaderMouseClick (raised on both runtimes) instead of overriding OnMouseDown.
        /// </summary>
        protected override void OnDataGridViewChanged()
        {
            if (hooked != null) hooked.ColumnHeaderMouseClick -= HeaderClick;
            hooked = DataGridView;
            if (hooked != null) hooked.ColumnHeaderMouseClick += HeaderClick;
            base.OnDataGridViewChanged();
        }

        private void HeaderClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            if (DataGridView == null || e.Button != MouseButtons.Left || OwningColumn == null
                || e.ColumnIndex != OwningColumn.Index || OwningColumn.HeaderCell != this)
                return;
            Rectangle cell = DataGridView.GetCellDisplayRectangle(e.ColumnIndex, -1, false);
            if (Button(cell.Size).Contains(e.X, e.Y))
                ShowDropDownList();
            else
                Sort();
        }

        /// <summary>Sorts the BindingSource by the column, ascending first, then the other way on each click.</summary>
        private void Sort()
        {
            BindingSource bs = DataGridView.DataSource as BindingSource;
            string col = OwningColumn.DataPropertyName;
            if (bs == null || string.IsNullOrEmpty(col) || OwningColumn.SortMode != DataGridViewColumnSortMode.Programmatic)
                return;
            bool asc = SortGlyphDirection != SortOrder.Ascending;
            foreach (DataGridViewColumn c in DataGridView.Columns)
                c.HeaderCell.SortGlyphDirection = SortOrder.None;
            // No brackets round the name: Mono's BindingSource takes the sort string as property names.
            bs.Sort = col + (asc ? " ASC" : " DESC");
            SortGlyphDirection = asc ? SortOrder.Ascending : SortOrder.Descending;
        }
    }
}
