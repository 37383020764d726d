/*
 * Shows a conference's participation statistics in two grids. The upper grid groups participations
 * by the category picked in the combo, as counts or, with the checkbox, as values. The lower grid
 * shows general figures for the selected group, or for all groups when no row is selected.
 * Changing the category or the checkbox rebinds the groups and clears the selection, which resets
 * the figures to all; picking a row reloads them for that group.
 */
using System;
using System.Data;
using System.Windows.Forms;
using BOCongress;
using static BOCongress.reports;

namespace congress.reportForms
{
    /// <summary>
    /// The statistics of one conference: its participations counted (or their value summed) by the
    /// chosen category, and the general figures of the chosen group, or of all when none is chosen.
    /// </summary>
    public class ConView : templates.Forms.def
    {
        string id;
        ComboBox comboBox_Type = new ComboBox() { Dock = DockStyle.Top, DropDownStyle = ComboBoxStyle.DropDownList };
        CheckBox checkBox_Ajia = new CheckBox() { Dock = DockStyle.Top, Text = "Αξία (αντί για πλήθος)" };
        DataGridView dataGridView1 = new DataGridView() { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, SelectionMode = DataGridViewSelectionMode.FullRowSelect, MultiSelect = false };
        DataGridView dataGridView2 = new DataGridView() { Dock = DockStyle.Bottom, Height = 170, ReadOnly = true, AllowUserToAddRows = false };

        public ConView(string idCon)
        {
            id = idCon;
            Width = 700;
            Height = 560;
            // The order of these four entries matters, because the selected index is cast to
            // ParStat.TypePin.
            comboBox_Type.Items.AddRange(new object[] { "Ιδιότητα", "Ειδικότητα", "Θέση", "Θέση 1" });
            Controls.AddRange(new Control[] { dataGridView1, dataGridView2, checkBox_Ajia, comboBox_Type });
            comboBox_Type.SelectedIndexChanged += (s, e) => LoadGroups();
            checkBox_Ajia.CheckedChanged += (s, e) => LoadGroups();
            dataGridView1.SelectionChanged += (s, e) => LoadGeneral();
            BO = Program.global.BO_Global;
            EXE = Program.global.Exe_Global;
        }

        protected override void OnLoad(EventArgs e)
        {
            ConFl c = new ConFl();
            c.Read(id);
            Text = "Στατιστική ανάλυση - " + c.Fields.Name;
            // The index starts at -1, so setting it to 0 fires SelectedIndexChanged and loads both
            // grids for the first category.
            comboBox_Type.SelectedIndex = 0;
            base.OnLoad(e);
        }

        private void LoadGroups()
        {
            dataGridView1.DataSource = new ParStat().getData(id, checkBox_Ajia.Checked, (ParStat.TypePin)comboBox_Type.SelectedIndex, true, "%");
            // Clearing the selection that binding may leave makes the general figures start from
            // all groups.
            dataGridView1.ClearSelection();
            LoadGeneral();
        }

        private void LoadGeneral()
        {
            // With no selected row the code is "%" for all groups; otherwise it is taken from the
            // Idiotita column, whichever category is chosen.
            string idPin = dataGridView1.SelectedRows.Count == 0 ? "%" : dataGridView1.SelectedRows[0].Cells["Idiotita"].Value.ToString();
            ParStat.GeneralData.Fields g = new ParStat.GeneralData().Read(id, idPin);
            DataTable dt = new DataTable();
            dt.Columns.Add("Περιγραφή");
            dt.Columns.Add("Πλήθος", typeof(double));
            dt.Columns.Add("Ποσοστό", typeof(double));
            // Five fixed figures, one row each, with description, quantity and percentage.
            foreach (ParStat.GeneralData.Detail d in new[] { g.OMI, g.YLI, g.PIS, g.PAR, g.PRO })
                dt.Rows.Add(d.Description, d.Posothta, d.Pososto);
            dataGridView2.DataSource = dt;
        }
    }
}
