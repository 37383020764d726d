/*
 * Drives the filter form for a contact-details report. LoadDefaults fills each combo with a lookup
 * table topped by a "%" row meaning no filter, and fills the two checked lists, each paired with a
 * list of values kept in the same order. Execute turns the combo values and the checked items into
 * a ParFl_0 query, picks the data source and layout from the radio buttons, and builds a header
 * text from the visible choices before calling the base Execute. The radio handler switches
 * between the congress/customer combos and the area list to match the chosen source.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data;
using static BOCongress.reports;
using templates.Forms;

namespace congress.reports
{
    public partial class FrmFiltroParFl_0 : FrmFiltro
    {
        /// <summary>
        /// Specialty ids in the same order as checkedListBox1's items; Execute reads Eidi[j] for
        /// item j, so both are rebuilt together in seteidi.
        /// </summary>
        List<string> Eidi;
        /// <summary>
        /// Area names in the same order as checkedListBox2's items; each value equals its displayed
        /// text.
        /// </summary>
        List<string> Area;

        public FrmFiltroParFl_0()
        {
            InitializeComponent();

            this.Text = "Αναφορά - Στοιχεία επικοινωνίας !";
        }


        public override void LoadOrderData()
        {
            // The only sort choice handed to the base is the Name column.
            List<OrderRec> Or = new List<OrderRec>();
            OrderRec o0 = new OrderRec(); o0.id = "[Name]"; o0.description = "Όνομα"; Or.Add(o0);
            base.LoadOrderData(Or);
        }
        public override void LoadDefaults()
        {
            this.Name = "Στοιχεία επικοινωνίας !";

            DataTable dtS = new BOCongress.ConFl("%").ReadZoom();
            // The "%" row inserted at index 0 is the no-filter entry; Execute passes its id "%"
            // on, and the header text drops its label "Όλα".
            DataRow Ars0 = dtS.NewRow();
            Ars0["id"] = "%";
            Ars0["Name"] = "Όλα";
            dtS.Rows.InsertAt(Ars0, 0);
            megaCombo_Synedrio.DataSource = dtS;

            DataTable dt = new BOCongress.FilPin("%").ReadZoom(BOCongress.FilPin.TypeOfPin.Idiotita);
            DataRow row = dt.NewRow();
            row["id"] = "%";
            row["Name"] = "Όλες";
            dt.Rows.InsertAt(row, 0);
            megaCombo_Idiotita.DataSource = dt;

            // Execute indexes Eidi and Area, so both lists must be filled here before any report
            // runs.
            seteidi();
            setarea();

            DataTable dt1 = new BOCongress.FilPin("%").ReadZoom(BOCongress.FilPin.TypeOfPin.Foreas);
            DataRow row1 = dt1.NewRow();
            row1["id"] = "%";
            row1["Name"] = "Όλοι";
            dt1.Rows.InsertAt(row1, 0);
            megaCombo_Ergodotis.DataSource = dt1;

            DataTable dt3 = new BOCongress.SynFl("%").ReadZoom(BOCongress.SynFl.TypeOfReadZoom.Select, BOCongress.SynFl.TypeOfSynFl.CustomerOnly, "%", true, "");
            DataRow row3 = dt3.NewRow();
            row3["id"] = "%";
            row3["Name"] = "Όλοι";
            dt3.Rows.InsertAt(row3, 0);
            megaCombo_Customer.DataSource = dt3;

            DataTable dt4 = new BOCongress.FilPin("%").ReadZoom(BOCongress.FilPin.TypeOfPin.Map);
            DataRow row4 = dt4.NewRow();
            row4["id"] = "%";
            row4["Name"] = "Όλες";
            dt4.Rows.InsertAt(row4, 0);
            megaCombo_Map.DataSource = dt4;

            DataTable dt5 = new BOCongress.FilPin("%").ReadZoom(BOCongress.FilPin.TypeOfPin.Map1);
            DataRow row5 = dt5.NewRow();
            row5["id"] = "%";
            row5["Name"] = "Όλες";
            dt5.Rows.InsertAt(row5, 0);
            megaCombo_Map1.DataSource = dt5;

        }
        public override void Execute()
        {
            List<string> le = new List<string>();
            // For each checked item, every item with equal text adds its id, so duplicate names
            // add extra ids: with items "A","B","A" and ids 1,2,3, checking the first "A" alone
            // adds 1 and 3.
            for (int i = 0; i < checkedListBox1.CheckedItems.Count; i++)
            {
                for (int j = 0; j < checkedListBox1.Items.Count; j++)
                {
                    if (checkedListBox1.CheckedItems[i].ToString().Equals(checkedListBox1.Items[j].ToString()))
                        le.Add(Eidi[j]);
                }
            }

            List<string> lc = new List<string>();
            // Area values equal their text, so lc ends up holding the checked area names.
            for (int i = 0; i < checkedListBox2.CheckedItems.Count; i++)
            {
                for (int j = 0; j < checkedListBox2.Items.Count; j++)
                {
                    if (checkedListBox2.CheckedItems[i].ToString().Equals(checkedListBox2.Items[j].ToString()))
                        lc.Add(Area[j]);
                }
            }

            // lc is passed whatever source is chosen, including areas checked before the list was
            // disabled.
            ParFl_0 reports = new ParFl_0(
                        megaCombo_Synedrio.megaComboBox.SelectedValue.ToString(),
                        megaText_Name.megaTextBox.Text,
                        megaCombo_Idiotita.megaComboBox.SelectedValue.ToString(),
                        megaCombo_Ergodotis.megaComboBox.SelectedValue.ToString(),
                        megaCombo_Customer.megaComboBox.SelectedValue.ToString(),
                        megaCombo_Map.megaComboBox.SelectedValue.ToString(),
                        megaCombo_Map1.megaComboBox.SelectedValue.ToString(),
                        megaText_Map2.megaTextBox.Text,
                        megaCombo_Order.megaComboBox.SelectedValue.ToString(),
                        le, lc); 

            // The company name for the report header comes from the FilPin record "xr001". It is
            // kept apart, because the same object f is then reused to look up each specialty name.
            BOCongress.FilPin f = new BOCongress.FilPin("%"); f.Read("xr001"); string company = f.Fields.Name;

            // AS selects both the query and the report layout through getData and ReportPath; it
            // stays "ParFl" unless the contacts radio is checked.
            string AS = "ParFl";
            string texta = "Στοιχεια απο τις συμμετοχές !";
            if (radioButton_FromSynFl.Checked)
            {
                AS = "SynFl";
                texta = "Στοιχεια απο τις επαφές !";
            }


            string eidiNames = "";
            for (int i = 0; i < le.Count; i++)
            {
                // f is reused for each specialty name; company was captured from it earlier, so
                // those later reads don't affect the header.
                f.Read(le[i]);
                eidiNames += f.Fields.Name + " ";
            }
            string areaNames = "";
            for (int i = 0; i < lc.Count; i++)
                areaNames += lc[i] + " ";

            // Each combo's text gets a trailing comma, and then its "all" label plus comma is
            // removed, so unset filters vanish and chosen ones stay comma-separated. For example,
            // congress "Σ1" and specialty "Όλες" give "Σ1,". For the text boxes and name lists,
            // Replace(",", "") strips the added comma along with any comma the user typed.
            string text = (megaCombo_Synedrio.megaComboBox.Text + ",").Replace("Όλα,", "") +
                                              (megaText_Name.megaTextBox.Text + ",").Replace(",", "") +
                                              (megaCombo_Idiotita.megaComboBox.Text + ",").Replace("Όλες,", "") +
                                              (megaCombo_Ergodotis.megaComboBox.Text + ",").Replace("Όλοι,", "") +
                                              (megaCombo_Customer.megaComboBox.Text + ",").Replace("Όλοι,", "") +
                                              (megaCombo_Map.megaComboBox.Text + ",").Replace("Όλες,", "") +
                                              (megaCombo_Map1.megaComboBox.Text + ",").Replace("Όλες,", "") +
                                              (megaText_Map2.megaTextBox.Text + ",").Replace(",", "") +
                                              "\n" + (eidiNames + ",").Replace(",", "") + "\n" + (areaNames + ",").Replace(",", "") + "\n" + texta;

            // Cutting at 200 characters can drop texta, so it is appended again: a 250-character
            // text becomes its first 200 characters, then "...\n" and texta.
            if (text.Length > 200)
                text = text.Substring(0, 200) + "...\n" + texta;

            base.Execute(reports.getData(AS), reports.ReportPath(AS), company, text);
        }
        public override void CustomizeMenu()
        {
        }

        /// <summary>
        /// Both radio buttons share this handler; the enabled controls follow the source chosen in
        /// Execute.
        /// </summary>
        private void radioButton_Click(object sender, EventArgs e)
        {
            if (radioButton_FromParFl.Checked)
            {
                megaCombo_Synedrio.Enabled =
                megaCombo_Customer.Enabled = true;
                checkedListBox2.Enabled = false;
            }
            if (radioButton_FromSynFl.Checked)
            {
                megaCombo_Synedrio.Enabled =
                megaCombo_Customer.Enabled = false;
                checkedListBox2.Enabled = true;
            }
        }

        private void button_eidi_Click(object sender, EventArgs e)
        {
            // With the clear box ticked, the list is reloaded first, which unchecks everything;
            // otherwise matches add to the existing checks. Matching is a case-insensitive
            // substring test, and an empty search box matches every item.
            if (checkBox_Eidi.Checked) seteidi();
            for (int i = 0; i < checkedListBox1.Items.Count; i++)
                if (checkedListBox1.Items[i].ToString().ToUpper().Contains(textBox_Eidi.Text.Trim().ToUpper()))
                    checkedListBox1.SetItemCheckState(i, CheckState.Checked);
        }

        private void button_Area_Click(object sender, EventArgs e)
        {
            // Same as the specialty search: reload if the clear box is ticked, then check each
            // case-insensitive substring match.
            if (checkBox_Area.Checked) setarea();
            for (int i = 0; i < checkedListBox2.Items.Count; i++)
                if (checkedListBox2.Items[i].ToString().ToUpper().Contains(textBox_Area.Text.Trim().ToUpper()))
                    checkedListBox2.SetItemCheckState(i, CheckState.Checked);
        }

        private void seteidi()
        {
            // Clearing the items and replacing Eidi together keeps item positions and ids aligned.
            checkedListBox1.Items.Clear();
            DataTable dt = new BOCongress.FilPin("%").ReadZoom(BOCongress.FilPin.TypeOfPin.Eidikotita);
            Eidi = new List<string>();

            for (int j = 0; j < dt.Rows.Count; j++)
            {
                checkedListBox1.Items.Add(dt.Rows[j]["Name"].ToString());
                Eidi.Add(dt.Rows[j]["id"].ToString());
            }
        }

        private void setarea()
        {
            checkedListBox2.Items.Clear();
            Area = new List<string>();
            // The distinct areas come from a fresh ParFl_0, and the "Area" column serves as both
            // text and value.
            DataTable dt = new ParFl_0().ReadAreas();

            for (int j = 0; j < dt.Rows.Count; j++)
            {
                checkedListBox2.Items.Add(dt.Rows[j]["Area"].ToString());
                Area.Add(dt.Rows[j]["Area"].ToString());
            }
        }

        private void button_EidiAll_Click(object sender, EventArgs e)
        {
            // Checks every item; unchecking is only possible by hand or through a clearing reload.
            for (int i = 0; i < checkedListBox1.Items.Count; i++)
                checkedListBox1.SetItemCheckState(i, CheckState.Checked);
        }

        private void button_CityAll_Click(object sender, EventArgs e)
        {
            for (int i = 0; i < checkedListBox2.Items.Count; i++)
                checkedListBox2.SetItemCheckState(i, CheckState.Checked);
        }
    }
}
