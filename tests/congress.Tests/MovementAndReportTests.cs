/*
 * Drives the movement list and edit screens and two reports through Ui, and checks both what the
 * screens show and what ends up stored. Helpers insert contacts, participations and movements
 * directly through the business objects, tagged so each run's records stay apart. Each test opens
 * a screen with Ui.Open and sets Ui.OnDialog before the click that opens a modal window. It then
 * reads results back through fresh business objects. The report tests reach their filter forms
 * through the main menu with Screen and run them with Run, which captures the report window's grid
 * and labels before closing it.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using BOCongress;
using congress.CallForms;
using congress.MForms;
using templates.UserControls;
using Xunit;

namespace congress.Tests
{
    /// <summary>Movements (CallKinListFrm, frmKSy), the trial balance and the contact-details report.</summary>
    public class MovementAndReportTests
    {
        /// <summary>
        /// Ten hex characters of a fresh GUID; suffixing ids and names with it keeps this run's
        /// records apart from data left by earlier runs, and lets assertions filter on it.
        /// </summary>
        static string Tag() { return Guid.NewGuid().ToString("N").Substring(0, 10); }

        /// <summary>
        /// Reads the stored kind record for the enum value and gives its id, which KinFl and the
        /// screens take in place of the enum.
        /// </summary>
        static string Kind(KoKiKin.TypeOfKin type) { KoKiKin k = new KoKiKin(); k.Read(type); return k.Fields.id; }

        static string Contact(string id, string name, string eidikotita = "", string area = "")
        {
            // Inserts a contact of Kind "0"; Insert must return an empty string, so a failed
            // insert stops the test during setup instead of showing up later as a wrong screen
            // value.
            SynFl s = new SynFl();
            s.Fields.id = id; s.Fields.Name = name; s.Fields.Kind.id = "0"; s.Fields.Eidikotita.id = eidikotita; s.Fields.Area = area;
            Assert.Equal("", s.Insert());
            return id;
        }

        static string Participation(string contact, string conference, decimal summary)
        {
            ParFl p = new ParFl();
            // The contact is set as both participant and payer; the first test later sees this
            // summary of 10 as the contact's balance.
            p.Fields.idSynFl.id = p.Fields.idSynKin.id = contact; p.Fields.idConFl.id = conference; p.Fields.Summary = summary;
            Assert.Equal("", p.Insert());
            return p.Fields.id;
        }

        static void Movement(string id, KoKiKin.TypeOfKin type, string contact, DateTime date, decimal summary)
        {
            KinFl k = new KinFl();
            // Every helper movement goes into series se1 under the caller's id, so tag-based ids
            // keep the full key unique per run.
            k.Fields.KoKiKin.id = Kind(type); k.Fields.Seira.id = "se1"; k.Fields.id = id;
            k.Fields.idSyn.id = contact; k.Fields.RegistryDate = date; k.Fields.Summary = summary;
            Assert.Equal("", k.Insert());
        }

        static void Select(DataGridView grid, string seira)
        {
            // Single throws unless exactly one row has that series, so a missing or duplicated row
            // fails here; the list's Open and Delete items are then clicked against this row.
            grid.CurrentCell = grid.Rows.Cast<DataGridViewRow>().Single(r => r.Cells["Seira"].Value.ToString() == seira).Cells["RegistryDate"];
        }

        [Fact]
        public void MovementIsCreatedReopenedWithItsSeriesAndDeletedBesideAParticipation()
        {
            // The search text is the contact's unique name, so the list holds only this contact's
            // rows: the participation and the movement created below.
            string tag = Tag(), name = "Κίνηση " + tag, contact = Contact("k" + tag, name);
            string par = Participation(contact, "", 10m);
            CallKinListFrm list = Ui.Open(new CallKinListFrm(KoKiKin.TypeOfKin.Xreosi_Paraggelias));
            Ui.Get<ToolStripComboBox>(list, "search").Text = name;
            string balance = null;
            // Runs on the timer tick once the new-movement form is shown modally; the balance is
            // read after the contact is set and before the summary is typed, so it reflects only
            // the participation's 10.
            Ui.OnDialog = f =>
            {
                Ui.Get<megaCombo>(f, "megaCombo_Seira").megaComboBox.SelectedValue = "se2";
                Ui.Get<megaFind>(f, "megaFind_idSyn").megaTextBox.Text = contact;
                balance = Ui.Get<megaText>(f, "megaText_Ypoloipo").megaTextBox.Text;
                Ui.Get<megaText>(f, "megaText_Summary").megaTextBox.Text = "40";
                Ui.Click(f, "Αποθήκευση");
            };
            Ui.Click(list, "Νέα εγγραφή");
            Assert.Equal("10.00", balance);
            DataGridView grid = Ui.Get<DataGridView>(list, "DataGrid");
            // Two rows: the participation and the new movement in series se2.
            Assert.Equal(2, grid.Rows.Count);
            string id = grid.Rows.Cast<DataGridViewRow>().Single(r => r.Cells["Seira"].Value.ToString() == "se2").Cells["id"].Value.ToString();

            string kind = Kind(KoKiKin.TypeOfKin.Xreosi_Paraggelias);
            // The edit constructor takes kind, series and id, while a new form in the next test
            // passes "new" first.
            frmKSy edit = Ui.Open(new frmKSy(kind, "se2", id));
            Assert.Equal("se2", Ui.Get<megaCombo>(edit, "megaCombo_Seira").megaComboBox.SelectedValue);
            // 50.00 is the participation's 10 plus the saved movement's 40: a reopened movement
            // counts its own amount in the balance it shows.
            Assert.Equal("50.00", Ui.Get<megaText>(edit, "megaText_Ypoloipo").megaTextBox.Text);
            Ui.Get<megaText>(edit, "megaText_Summary").megaTextBox.Text = "45";
            Ui.Click(edit, "Αποθήκευση");
            // Reading back by the full key of kind, series and id shows the edit replaced the
            // amount with 45 rather than adding a row.
            KinFl saved = new KinFl();
            saved.Fields.KoKiKin.id = kind; saved.Fields.Seira.id = "se2"; saved.Fields.id = id;
            Assert.Equal("", saved.Read());
            Assert.Equal(45m, saved.Fields.Summary);

            // Searching again reloads the grid so the total uses the saved amount: 10 + 45 = 55
            // over 2 rows.
            Ui.Click(list, "Αναζήτηση");
            grid.SelectAll();
            Ui.Click(list, "Σύνολο επιλεγμένων εγγραφών");
            Assert.Contains("Επεξεργασία !: Το σύνολο των επιλεγμένων εγγραφών είναι : 2\nΜε σύνολο αξίας : 55", Ui.Messages);

            // From here modal windows are only recorded and closed; confirmation boxes still get
            // the Yes answer that Ui.Open set.
            Form opened = null;
            Ui.OnDialog = f => { opened = f; f.Close(); };
            // The se998 row is the participation's: opening it brings up frmParticipations, not
            // the movement form.
            Select(grid, "se998");
            Ui.Click(list, "Άνοιγμα");
            Assert.IsType<frmParticipations>(opened);
            Select(grid, "se998");
            Ui.Click(list, "Διαγραφή");
            // Read returning a non-empty result shows that deleting this row from the movement
            // list removed the participation itself.
            Assert.NotEqual("", new ParFl().Read(par));
            Select(grid, "se2");
            Ui.Click(list, "Διαγραφή");
            Assert.NotEqual("", saved.Read());
            list.Close();
        }

        [Fact]
        public void OpeningAndCallKindsFixTheCashAndOfferTheEntrySeries()
        {
            // The two series lists the form switches between, read straight from the lookup table
            // to compare against the combo.
            List<string> entry = new FilPin("%").ReadZoom(FilPin.TypeOfPin.ISOZ_Engegrafhs).Rows.Cast<DataRow>().Select(r => r["id"].ToString()).ToList();
            List<string> other = new FilPin("%").ReadZoom(FilPin.TypeOfPin.Isoz_Omad_Ant_Dikaiou).Rows.Cast<DataRow>().Select(r => r["id"].ToString()).ToList();
            foreach (KoKiKin.TypeOfKin type in new[] { KoKiKin.TypeOfKin.Arxiko_klisiko, KoKiKin.TypeOfKin.Call })
            {
                // A new form takes "new" first, then the kind id and an empty series.
                frmKSy f = Ui.Open(new frmKSy("new", Kind(type), ""));
                ComboBox cash = Ui.Get<megaCombo>(f, "megaCombo_Cash").megaComboBox;
                ComboBox series = Ui.Get<megaCombo>(f, "megaCombo_Seira").megaComboBox;
                Func<List<string>> ids = () => ((DataTable)series.DataSource).Rows.Cast<DataRow>().Select(r => r["id"].ToString()).ToList();
                // For these kinds the cash choice is fixed at index 1 and locked, and the series
                // combo offers only the entry series.
                Assert.False(cash.Enabled);
                Assert.Equal(1, cash.SelectedIndex);
                Assert.Equal(entry, ids());

                // Switching to a credit-invoice kind unlocks the cash choice and swaps the series
                // list to the other group.
                Ui.Get<megaCombo>(f, "megaCombo_KoKiKin").megaComboBox.SelectedValue = Kind(KoKiKin.TypeOfKin.Pistosi_Timologiou);
                Assert.True(cash.Enabled);
                Assert.Equal(other, ids());
                // The window this menu item opens is closed by the default OnDialog; afterwards
                // the series combo must still offer the other group, not reload the entry series.
                Ui.Click(f, new FilPin().ReadTitle(FilPin.TypeOfPin.ISOZ_Engegrafhs));
                Assert.Equal(other, ids());
                f.Close();

                // A stored entry of these kinds shows the cash and series it was saved with.
                KinFl stored = new KinFl();
                // Stored with the last entry series and cash id "1", so the reopened form can be
                // checked against known values.
                stored.Fields.KoKiKin.id = Kind(type); stored.Fields.Seira.id = entry.Last(); stored.Fields.Cash.id = "1";
                Assert.Equal("", stored.Insert());
                f = Ui.Open(new frmKSy(Kind(type), entry.Last(), stored.Fields.id));
                cash = Ui.Get<megaCombo>(f, "megaCombo_Cash").megaComboBox;
                series = Ui.Get<megaCombo>(f, "megaCombo_Seira").megaComboBox;
                // Compared as one tuple so a failure shows all three values at once.
                Assert.Equal(("1", false, entry.Last()), ((string)cash.SelectedValue, cash.Enabled, (string)series.SelectedValue));
                f.Close();
            }
        }

        /// <summary>Runs the report of the filter form; gives its rows and the texts over them.</summary>
        static DataTable Run(Form filter, out List<string> heads)
        {
            // Filled by OnDialog while the report window is modal; PerformClick inside Ui.Click
            // blocks until that window closes, so both are set when Click returns.
            DataTable rows = null;
            List<string> texts = null;
            Ui.OnDialog = f =>
            {
                // Single requires exactly one grid directly among the report window's controls;
                // labels are collected from that same level only.
                rows = (DataTable)f.Controls.OfType<DataGridView>().Single().DataSource;
                texts = f.Controls.OfType<Label>().Select(l => l.Text).ToList();
                f.Close();
            };
            Ui.Click(filter, "Εκτέλεση");
            heads = texts;
            return rows;
        }

        static T Screen<T>(string menu) where T : Form
        {
            // Every call opens a new main window; each test closes it through MdiParent at its
            // end.
            frmMain main = Ui.Open(new frmMain());
            Ui.Click(main, menu);
            // The menu item must open exactly one MDI child, or Single throws.
            return (T)main.MdiChildren.Single();
        }

        [Fact]
        public void TrialBalanceGivesEachContactsBalancesInTheChosenOrder()
        {
            string tag = Tag();
            // The Β contact is created first, so the expected Α-before-Β order does not come from
            // insertion order.
            string later = Contact("iB" + tag, "Ισοζ Β " + tag), first = Contact("iA" + tag, "Ισοζ Α " + tag);
            // Β gets a charge of 100 dated before the range, a charge of 40 on its first day and a
            // receipt of 15 on its last day; Α gets one receipt of 25 inside the range.
            Movement(tag + "1", KoKiKin.TypeOfKin.Xreosi_Paraggelias, later, new DateTime(2090, 1, 10), 100m);
            Movement(tag + "2", KoKiKin.TypeOfKin.Xreosi_Paraggelias, later, new DateTime(2090, 2, 1), 40m);
            Movement(tag + "3", KoKiKin.TypeOfKin.Eisprax_Misthodosias, later, new DateTime(2090, 2, 28), 15m);
            Movement(tag + "4", KoKiKin.TypeOfKin.Eisprax_Misthodosias, first, new DateTime(2090, 2, 10), 25m);

            congress.reports.FrmFiltroIso iso = Screen<congress.reports.FrmFiltroIso>("Ισοζύγιο");
            Ui.Get<megaDate>(iso, "megaDate_Fst").megaDateBox.Value = new DateTime(2090, 2, 1);
            Ui.Get<megaDate>(iso, "megaDate_Lst").megaDateBox.Value = new DateTime(2090, 2, 28);
            Ui.Get<megaCombo>(iso, "megaCombo_Order").megaComboBox.SelectedIndex = 1;
            // Keeps only this run's contacts and writes each row as name: prior balance, debit,
            // credit, balance.
            Func<DataTable, string> mine = t => string.Join(" | ", t.Rows.Cast<DataRow>().Where(r => r["idSyn"].ToString().EndsWith(tag))
                .Select(r => r["DescSyn"] + ": " + r["prYpoloipo"] + " " + r["xreosi"] + " " + r["pistosi"] + " " + r["ypoloipo"]));
            // Α: 0 prior and 25 credit, so 0 + 0 - 25 = -25. Β: the 100 falls before the range
            // into the prior balance and both boundary days count, so 100 + 40 - 15 = 125.
            Assert.Equal("Ισοζ Α " + tag + ": 0 0 25 -25 | Ισοζ Β " + tag + ": 100 40 15 125", mine(Run(iso, out List<string> heads)));
            FilPin company = new FilPin(); company.Read("xr001");
            // The report's labels must include the name of the FilPin record read as xr001.
            Assert.Contains(company.Fields.Name, heads);

            // Restricting the report to the receipt kind drops both charges, including the 100
            // from the prior balance, so Β becomes 0 + 0 - 15 = -15.
            Ui.Get<megaCombo>(iso, "megaCombo_KoKi").megaComboBox.SelectedValue = Kind(KoKiKin.TypeOfKin.Eisprax_Misthodosias);
            Assert.Equal("Ισοζ Α " + tag + ": 0 0 25 -25 | Ισοζ Β " + tag + ": 0 0 15 -15", mine(Run(iso, out heads)));
            iso.MdiParent.Close();
        }

        [Fact]
        public void ContactDetailsComeFromParticipationsAndFromContactsUnderTheCompanyName()
        {
            string tag = Tag();
            // A specialty lookup with a tagged name, so the filter below can match it alone.
            FilPin eid = new FilPin(); eid.Fields.id = "ep" + tag; eid.Fields.Name = "Ειδ " + tag;
            Assert.Equal("", eid.Insert(FilPin.TypeOfPin.Eidikotita));
            string contact = Contact("c" + tag, "Επαφή " + tag, eid.Fields.id, "Πόλη " + tag);
            ConFl con = new ConFl(); con.Fields.id = "s" + tag; con.Fields.Name = "Συνέδριο " + tag;
            Assert.Equal("", con.Insert());
            // A fee-less participation in the new conference, which is the report's first source.
            Participation(contact, con.Fields.id, 0m);
            FilPin company = new FilPin(); company.Read("xr001");

            congress.reports.FrmFiltroParFl_0 rep = Screen<congress.reports.FrmFiltroParFl_0>("Στοιχεία επαφών");
            Ui.Get<megaCombo>(rep, "megaCombo_Synedrio").megaComboBox.SelectedValue = con.Fields.id;
            TabControl tabs = Ui.Get<TabControl>(rep, "tabControl1");
            // The specialty filter sits on tab 1; its text is typed in lower case while the stored
            // name starts upper case, and the contact is still expected.
            tabs.SelectedIndex = 1;
            Ui.Get<TextBox>(rep, "textBox_Eidi").Text = "ειδ " + tag;
            Ui.Get<Button>(rep, "button_eidi").PerformClick();
            DataTable rows = Run(rep, out List<string> heads);
            Assert.Equal("Επαφή " + tag + " Ειδ " + tag, string.Join(",", rows.Rows.Cast<DataRow>().Select(r => r["Name"] + " " + r["Eidikotita"])));
            Assert.Contains(company.Fields.Name, heads);
            // The heading joins the conference name and the chosen specialty and ends with the
            // text naming participations as the source.
            Assert.Contains(heads, h => h.StartsWith("Συνέδριο " + tag) && h.Contains("Ειδ " + tag) && h.EndsWith("Στοιχεια απο τις συμμετοχές !"));

            tabs.SelectedIndex = 0;
            // Switching the source to contacts must disable the conference choice.
            Ui.Get<RadioButton>(rep, "radioButton_FromSynFl").PerformClick();
            Assert.False(Ui.Get<megaCombo>(rep, "megaCombo_Synedrio").Enabled);
            tabs.SelectedIndex = 2;
            Ui.Get<TextBox>(rep, "textBox_Area").Text = "Πόλη " + tag;
            Ui.Get<Button>(rep, "button_Area").PerformClick();
            rows = Run(rep, out heads);
            // With contacts as the source, the area filter must give exactly this contact, read
            // from the Id column.
            Assert.Equal("c" + tag, string.Join(",", rows.Rows.Cast<DataRow>().Select(r => r["Id"])));
            Assert.Contains(company.Fields.Name, heads);
            Assert.Contains(heads, h => h.Contains("Πόλη " + tag) && h.EndsWith("Στοιχεια απο τις επαφές !"));
            // The All buttons must check every item of both checked lists; comparing counts also
            // passes for an empty list.
            Ui.Get<Button>(rep, "button_CityAll").PerformClick();
            tabs.SelectedIndex = 1;
            Ui.Get<Button>(rep, "button_EidiAll").PerformClick();
            foreach (string box in new[] { "checkedListBox1", "checkedListBox2" })
                Assert.Equal(Ui.Get<CheckedListBox>(rep, box).Items.Count, Ui.Get<CheckedListBox>(rep, box).CheckedItems.Count);
            rep.MdiParent.Close();
        }
    }
}
