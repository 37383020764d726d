// Stand-in for templates.Forms.CallFrm of the framework the program was written on (not in this
// repository): the list screen. A search box and the actions New, Open, Delete (and Pick when the
// screen is a picker) sit in the menu over the grid that the subclass binds in GetData.
namespace templates.Forms
{
    using System;
    using System.Collections.Generic;
    using System.Windows.Forms;
    using templates.UserControls;

    public class CallFrm : def
    {
        protected ToolStrip menu = new ToolStrip();
        protected DataGridView DataGrid = new DataGridView
        {
            Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
            SelectionMode = DataGridViewSelectionMode.FullRowSelect, MultiSelect = true, AutoGenerateColumns = false
        };
        /// <summary>True: the screen is a picker that hands the chosen row back to its megaFind.</summary>
        protected bool myModal;
        /// <summary>True while GetData refreshes the selected rows after their edit form closed.</summary>
        protected bool updatestatus;

        private readonly ToolStripComboBox search = new ToolStripComboBox { DropDownStyle = ComboBoxStyle.DropDown, AutoSize = false, Width = 180 };
        private readonly ToolStripButton pick = new ToolStripButton("Επιλογή");
        private List<string> keys = new List<string>();
        private megaFind finder;
        private bool loaded;

        public CallFrm()
        {
            Width = 800;
            Height = 500;
            Controls.Add(DataGrid);
            Controls.Add(menu);
            ToolStripButton find = new ToolStripButton("Αναζήτηση"), add = new ToolStripButton("Νέα εγγραφή"),
                open = new ToolStripButton("Άνοιγμα"), delete = new ToolStripButton("Διαγραφή");
            menu.Items.AddRange(new ToolStripItem[] { search, find, pick, add, open, delete, new ToolStripSeparator() });
            find.Click += (s, e) => Reload();
            search.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) { e.SuppressKeyPress = true; Reload(); } };
            search.SelectedIndexChanged += (s, e) => Reload();
            pick.Click += (s, e) => PickCurrent();
            add.Click += (s, e) => Edit(new List<string> { "new" }, null);
            open.Click += (s, e) => Edit(null, DataGrid.CurrentRow);
            delete.Click += (s, e) => DeleteCurrent();
            DataGrid.CellDoubleClick += (s, e) => { if (e.RowIndex >= 0 && e.ColumnIndex >= 0) dataGrid_CellContentDoubleClick(s, e); };
            DataGrid.CellFormatting += (s, e) => { if (e.RowIndex >= 0 && e.ColumnIndex >= 0) DataGrid_CellFormatting(s, e); };
            DataGrid.KeyDown += (s, e) =>
            {
                if (e.KeyCode != Keys.Enter || DataGrid.CurrentRow == null) return;
                e.SuppressKeyPress = true;
                OpenOrPick(DataGrid.CurrentRow);
            };
        }

        /// <summary>Binds the grid for the search text and returns the names of the key columns.</summary>
        public virtual List<string> GetData(string strFind) { return new List<string>(); }

        /// <summary>Deletes the record of the given key values: "" on success, else the message to show.</summary>
        public virtual string Delete(List<string> id) { return ""; }

        /// <summary>The edit form of the record with the given key values ({"new"} for a new one).</summary>
        public virtual Form CallForm(List<string> id) { return null; }

        public virtual void CustomizeMenu() { }

        /// <summary>Adds preset search texts to the search box.</summary>
        public virtual void LoadDefaultCombos(ComboBox searchBox) { }

        /// <summary>Opens the double-clicked row's record, or picks it on a picker.</summary>
        public virtual void dataGrid_CellContentDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            OpenOrPick(DataGrid.Rows[e.RowIndex]);
        }

        public virtual void DataGrid_CellFormatting(object sender, DataGridViewCellFormattingEventArgs e) { }

        protected override void OnLoad(EventArgs e)
        {
            pick.Visible = myModal;
            LoadDefaultCombos(search.ComboBox);
            CustomizeMenu();
            loaded = true;
            Reload();
            base.OnLoad(e);
        }

        /// <summary>Opened by a megaFind: shows this screen modally; a pick goes into the megaFind's key box.</summary>
        internal void PickFor(megaFind f)
        {
            finder = f;
            if (loaded)
                Reload();
            ShowDialog(f.FindForm());
            finder = null;
        }

        private string SearchText()
        {
            string s = search.Text.Trim();
            return s.Length == 0 ? "%" : s;
        }

        private void Reload()
        {
            updatestatus = false;
            keys = GetData(SearchText()) ?? new List<string>();
        }

        /// <summary>The row's cell of the named column; names are matched exactly first, then ignoring case.</summary>
        private static object Cell(DataGridViewRow row, string name)
        {
            DataGridViewColumn col = null;
            foreach (DataGridViewColumn c in row.DataGridView.Columns)
            {
                if (c.Name == name) { col = c; break; }
                if (col == null && string.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase)) col = c;
            }
            return col == null ? null : row.Cells[col.Index].Value;
        }

        private List<string> KeyValues(DataGridViewRow row)
        {
            List<string> id = new List<string>();
            foreach (string k in keys)
            {
                object v = Cell(row, k);
                id.Add(v == null || v == DBNull.Value ? "" : v.ToString());
            }
            return id;
        }

        private void OpenOrPick(DataGridViewRow row)
        {
            if (myModal)
                PickCurrent();
            else
                Edit(null, row);
        }

        private void PickCurrent()
        {
            DataGridViewRow row = DataGrid.CurrentRow;
            if (row == null) return;
            if (finder != null)
            {
                object v = Cell(row, finder.ValueMember);
                if (v == null && keys.Count > 0) v = Cell(row, keys[0]);
                finder.megaTextBox.Text = v == null || v == DBNull.Value ? "" : v.ToString();
            }
            DialogResult = DialogResult.OK;
        }

        /// <summary>Shows the edit form of a new record (row null) or of the row, then refreshes the list.</summary>
        private void Edit(List<string> id, DataGridViewRow row)
        {
            if (id == null)
            {
                if (row == null || keys.Count == 0) return;
                id = KeyValues(row);
            }
            Form f = CallForm(id);
            if (f == null) return;
            using (f)
                f.ShowDialog(this);
            if (row == null || row.Index < 0)
            {
                Reload();
                return;
            }
            // Only the edited row is reread in place by the screens that honour updatestatus.
            DataGrid.ClearSelection();
            row.Selected = true;
            updatestatus = true;
            try { keys = GetData(SearchText()) ?? keys; }
            finally { updatestatus = false; }
        }

        private void DeleteCurrent()
        {
            DataGridViewRow row = DataGrid.CurrentRow;
            if (row == null || keys.Count == 0) return;
            if (MessageBox.Show("Να διαγραφεί η εγγραφή ;", "Διαγραφή", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
                return;
            string s = Delete(KeyValues(row));
            if (!string.IsNullOrEmpty(s))
                MessageBox.Show(s, "Σφάλμα !");
            else
                Reload();
        }
    }
}
