/*
 * Drives the conference edit screen frmConFl against stored data. Helpers insert a conference, a
 * FilPin value or a participation with its contact, and treat an empty string from Insert as
 * success. Each name gets a random suffix so runs and tests don't collide. One test covers the
 * per-role price grid through create, save and cancel-reload. One covers the Index export to a
 * UTF-16 tab-separated desktop file and the clipboard, and one the three statistics screens. Those
 * screens are read inside a Ui.OnDialog handler, which closes them in a finally block.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using BOCongress;
using congress.MForms;
using Xunit;

namespace congress.Tests
{
    public class ConferencePricesIndexStatisticsTests
    {
        /// <summary>
        /// Eight hex characters of a fresh GUID, for example "3f9a0c1b", appended to every name so
        /// lookups by name find only this test's record.
        /// </summary>
        static string Key() => Guid.NewGuid().ToString("N").Substring(0, 8);

        static string Conference()
        {
            ConFl c = new ConFl();
            c.Fields.Name = "Συνέδριο " + Key();
            // Insert fills c.Fields.id, which is then returned; any text other than "" fails the
            // test here instead of later.
            Assert.Equal("", c.Insert());
            return c.Fields.id;
        }

        static string Pin(FilPin.TypeOfPin type, string name)
        {
            FilPin f = new FilPin();
            f.Fields.Name = name + " " + Key();
            Assert.Equal("", f.Insert(type));
            return f.Fields.id;
        }

        /// <summary>
        /// Inserts a contact whose Idiotita is role (an empty role leaves it without one), then
        /// links it to the conference through a ParFl carrying OMI and Summary. Returns the
        /// contact's name, since the Index file and the reports show names.
        /// </summary>
        static string Participation(string con, string role, short omi, decimal summary)
        {
            SynFl s = new SynFl();
            s.Fields.Name = "Επαφή " + Key();
            s.Fields.Idiotita.id = role;
            Assert.Equal("", s.Insert());
            ParFl p = new ParFl();
            p.Fields.idConFl.id = con;
            p.Fields.idSynFl.id = s.Fields.id;
            p.Fields.OMI = omi;
            p.Fields.Summary = summary;
            Assert.Equal("", p.Insert());
            return s.Fields.Name;
        }

        /// <summary>
        /// Calls the non-public instance method of that name declared on owner, passing e, to
        /// simulate input the control would normally get from the mouse. GetMethod gives null for a
        /// wrong name, so the call then throws NullReferenceException. DoEvents lets posted work
        /// finish before the test reads the control.
        /// </summary>
        static void Raise(object target, Type owner, string method, EventArgs e)
        {
            owner.GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(target, new object[] { e });
            Application.DoEvents();
        }

        [Fact]
        public void PricesAreCreatedPerRoleSavedAndReloaded()
        {
            string id = Conference();
            string role = Pin(FilPin.TypeOfPin.Congress_Character, "Ρόλος");
            // A price row whose role id is not one of the Congress_Character values, so creating
            // prices must not show it.
            Times orphan = new Times();
            orphan.Fields.Congress.id = id;
            orphan.Fields.Idiothta.id = "χχ" + Key();
            Assert.Equal("", orphan.Insert());
            // Every Congress_Character id ("%" reads them all); the created grid must hold at
            // least these.
            var roles = new FilPin("%").ReadZoom(FilPin.TypeOfPin.Congress_Character).Rows.Cast<DataRow>().Select(r => r["id"].ToString()).ToList();

            frmConFl edit = Ui.Open(new frmConFl(id));
            DataGridView grid = Ui.Get<DataGridView>(edit, "dataGridView1");
            // Looks the row up again at each use because the buttons can rebuild the grid. Single
            // also fails if the role shows twice.
            Func<DataGridViewRow> mine = () => grid.Rows.Cast<DataGridViewRow>().Single(r => r.Cells["Idiothta"].Value.ToString() == role);
            Ui.Click(edit, "Δημιουργία τιμών");
            var shown = grid.Rows.Cast<DataGridViewRow>().Select(r => r.Cells["Idiothta"].Value.ToString()).ToList();
            // Except being empty means no role is missing; the new role starts at 0m.
            Assert.Empty(roles.Except(shown));
            Assert.DoesNotContain(orphan.Fields.Idiothta.id, shown);
            Assert.Equal(0m, mine().Cells["Price"].Value);

            mine().Cells["Price"].Value = 45.5m;
            Ui.Click(edit, "Αποθήκευση τιμών");
            Times saved = new Times();
            Assert.Equal("", saved.Read(id, role));
            // The stored Price compares to the double 45.5, while the grid cell holds the decimal
            // 45.5m.
            Assert.Equal(45.5, saved.Fields.Price);

            mine().Cells["Price"].Value = 99m;
            // Cancel-reload must drop the unsaved 99 and show the stored 45.5.
            Ui.Click(edit, "Ακύρωση - Αναναίωση");
            Assert.Equal(45.5m, mine().Cells["Price"].Value);
            // Creating prices again must keep existing prices, not reset them to 0.
            Ui.Click(edit, "Δημιουργία τιμών");
            Assert.Equal(45.5m, mine().Cells["Price"].Value);
            edit.Close();
        }

        [Fact]
        public void IndexGoesToTheDesktopFileAndTheClipboard()
        {
            string id = Conference();
            string name = Participation(id, "", 0, 40m);
            // The export goes to index_<id>.xls on the desktop. The folder is created in case it
            // is missing, and any old file is deleted so the read below proves this click wrote
            // it.
            string desktop = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory);
            Directory.CreateDirectory(desktop);
            string file = Path.Combine(desktop, "index_" + id + ".xls");
            File.Delete(file);

            frmConFl edit = Ui.Open(new frmConFl(id));
            Ui.Click(edit, "Index");
            // The list holds this one message and nothing else, so no error box appeared.
            Assert.Equal(new[] { "Προσοχή: Το αρχειο δημιουργήθηκε !" }, Ui.Messages);
            byte[] bytes = File.ReadAllBytes(file);
            // FF FE is the UTF-16 little-endian byte order mark, matching the Encoding.Unicode
            // read that follows.
            Assert.Equal(new byte[] { 0xFF, 0xFE }, bytes.Take(2));
            string text = File.ReadAllText(file, System.Text.Encoding.Unicode);
            Assert.Equal(Clipboard.GetText(), text);
            // The name stands between tabs because the file is tab-separated with a code column
            // first, as the header check shows.
            Assert.Contains("\t" + name + "\t", text);
            Assert.StartsWith("Κωδικός\tΌνομα", text);
            edit.Close();
            File.Delete(file);

            // A conference without participants has nothing to write.
            edit = Ui.Open(new frmConFl(Conference()));
            Ui.Click(edit, "Index");
            // Without participants, the only message is the no-data one and no file is claimed.
            Assert.Equal(new[] { "Μήπως δεν υπάρχουν δεδομένα ;: Δεν δημιουργήθηκε αρχείο !" }, Ui.Messages);
            edit.Close();
        }

        [Fact]
        public void StatisticsGeneralReportAndFilteredParticipants()
        {
            string id = Conference();
            string doctor = Pin(FilPin.TypeOfPin.Idiotites, "Ιατρός");
            string nurse = Pin(FilPin.TypeOfPin.Idiotites, "Νοσηλευτής");
            // Four participations: one doctor with OMI 1 and Summary 0, one doctor with 50, and
            // two nurses with 50 and 30.
            Participation(id, doctor, 1, 0m);
            Participation(id, doctor, 0, 50m);
            Participation(id, nurse, 0, 50m);
            Participation(id, nurse, 0, 30m);
            FilPin company = new FilPin();
            // The general statistics form must show this record's Name among its labels.
            company.Read("xr001");
            frmConFl edit = Ui.Open(new frmConFl(id));

            // Stays null if the handler throws before filling it, so the assertion below fails
            // instead of the error being lost.
            object[] seen = null;
            Ui.OnDialog = f =>
            {
                try
                {
                    DataGridView groups = Ui.Get<DataGridView>(f, "dataGridView1");
                    DataGridView general = Ui.Get<DataGridView>(f, "dataGridView2");
                    Func<string, object> sum = g => groups.Rows.Cast<DataGridViewRow>().Single(r => r.Cells["Idiotita"].Value.ToString() == g).Cells["SumOfPersons"].Value;
                    // Read before any row is selected: 25.0, which fits one OMI-1 participant
                    // among four.
                    object all = general.Rows[0].Cells["Ποσοστό"].Value;
                    groups.Rows.Cast<DataGridViewRow>().Single(r => r.Cells["Idiotita"].Value.ToString() == doctor).Selected = true;
                    // With the doctors' row selected the figure changes to 50.0, which fits one of
                    // the two doctors.
                    object doctors = general.Rows[0].Cells["Ποσοστό"].Value;
                    object count = sum(nurse);
                    // Checking checkBox_Ajia turns the nurse sum from a head count (2L, a long)
                    // into the value sum, 50 + 30 = 80m.
                    Ui.Get<CheckBox>(f, "checkBox_Ajia").Checked = true;
                    seen = new[] { count, all, doctors, sum(nurse) };
                }
                finally { f.Close(); }
            };
            Ui.Click(edit, "Στατιστική ανάλυση");
            // In order: the nurse count, the overall figure, the doctors' figure and the nurse
            // value sum.
            Assert.Equal(new object[] { 2L, 25.0, 50.0, 80m }, seen);

            DataTable report = null;
            Ui.OnDialog = f =>
            {
                seen = f.Controls.OfType<Label>().Select(l => (object)l.Text).ToArray();
                // The grid's source is a DataTable, so the report can be queried with Select.
                report = (DataTable)f.Controls.OfType<DataGridView>().Single().DataSource;
                f.Close();
            };
            Ui.Click(edit, "Γενικά στατιστικά");
            Assert.Contains(company.Fields.Name, seen);
            Assert.Equal(new object[] { "ΓΕΝΙΚΑ", "Ομιλητής", 25.0 }, new[] { report.Rows[0]["Idiotita"], report.Rows[0]["IdiotitaDesc"], Convert.ToDouble(report.Rows[0]["pososto"]) });
            // LIKE with a trailing " *" matches the nurse role despite its random suffix; two
            // nurses were inserted.
            Assert.Equal(2.0, Convert.ToDouble(report.Select("IdiotitaDesc LIKE 'Νοσηλευτής *'").Single()["SumOfPersons"]));

            Ui.OnDialog = f =>
            {
                try
                {
                    DataGridView grid = Ui.Get<DataGridView>(f, "dataGridView1");
                    // A click on the header's drop-down button lists the values, elsewhere on the header it sorts.
                    Action<string, int> click = (name, x) =>
                    {
                        // Header cell rectangle (row -1), used to turn an offset into a point on
                        // the header.
                        System.Drawing.Rectangle h = grid.GetCellDisplayRectangle(grid.Columns[name].Index, -1, false);
                        Raise(grid, typeof(DataGridView), "OnColumnHeaderMouseClick", new DataGridViewCellMouseEventArgs(grid.Columns[name].Index, -1,
                            x < 0 ? h.Width + x : x, h.Height / 2, new MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)));
                    };
                    // Two sort clicks near the header's left edge leave names in descending order.
                    click("NameSym", 4);
                    click("NameSym", 4);
                    var names = grid.Rows.Cast<DataGridViewRow>().Select(r => r.Cells["NameSym"].Value.ToString()).ToList();
                    // A negative x counts from the right edge: -8 gives h.Width - 8, on the
                    // drop-down button, which opens a ListBox inside the grid.
                    click("IdiotitaName", -8);
                    ListBox list = grid.Controls.OfType<ListBox>().Single();
                    list.SelectedItem = list.Items.Cast<string>().Single(i => i.StartsWith("Νοσηλευτής"));
                    // Control.OnClick is protected, so it is raised by reflection to apply the
                    // chosen nurse filter.
                    Raise(list, typeof(Control), "OnClick", EventArgs.Empty);
                    int filtered = grid.Rows.Count;
                    string status = Ui.Get<ToolStripStatusLabel>(f, "filterStatusLabel").Text;
                    // Show &All must restore every row and hide showAllLabel.
                    Ui.Click(f, "Show &All");
                    seen = new object[] { names.SequenceEqual(names.OrderByDescending(n => n)), filtered, status, grid.Rows.Count, Ui.Get<ToolStripStatusLabel>(f, "showAllLabel").Visible };
                }
                finally { f.Close(); }
            };
            Ui.Click(edit, "Αναφορά συμμετοχών");
            // Descending order held, the filter kept 2 of 4 rows with a matching status text, and
            // Show All returned to 4 with the label hidden.
            Assert.Equal(new object[] { true, 2, "Φίλτρο: 2 από 4 εγγραφές", 4, false }, seen);
            edit.Close();
        }
    }
}
