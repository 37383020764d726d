/*
 * Tests a conference's participation list and participation form through Ui. Each test gets fresh
 * data from the constructor: a role, a conference that prices that role at 150, a contact holding
 * the role, and an organisation of another kind. The list test adds a participation through the
 * form, then checks search, row styling, the double-click mark, totals, the map and deletion. The
 * form test checks what picking a contact fills in, which records the menu items open, and what a
 * saved participation stores. Pick and NameStyle stand in for a user's pick from a list and for a
 * grid repaint.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using BOCongress;
using congress.CallForms;
using congress.MForms;
using templates.UserControls;
using Xunit;

namespace congress.Tests
{
    public class ParticipationTests
    {
        /// <summary>
        /// Instance fields, so each test, which runs on its own instance, builds its own tagged
        /// data.
        /// </summary>
        readonly string key = Guid.NewGuid().ToString("N").Substring(0, 8);
        readonly string con, contact, org;

        /// <summary>A conference that prices a role at 150, a contact in that role and a paying organisation.</summary>
        public ParticipationTests()
        {
            FilPin role = new FilPin();
            role.Fields.Name = "Ρόλος " + key;
            role.Insert(FilPin.TypeOfPin.Idiotites);
            ConFl c = new ConFl();
            c.Fields.Name = "Συνέδριο " + key;
            c.Insert();
            con = c.Fields.id;
            Times t = new Times();
            t.Fields.Congress.id = con;
            t.Fields.Idiothta.id = role.Fields.id;
            // The price for this role at this conference; the form takes it as a participation's
            // summary.
            t.Fields.Price = 150;
            t.Insert();
            contact = AddSynFl("0", "Επαφή " + key, role.Fields.id);
            org = AddSynFl("1", "ΦΑΡΜΑΚΕΥΤΙΚΗ " + key, "");
        }

        static string AddSynFl(string kind, string name, string role)
        {
            SynFl s = new SynFl();
            s.Fields.Kind.id = kind;
            s.Fields.Name = name;
            s.Fields.Idiotita.id = role;
            // The job address is built from the name, so tests can predict the addresses shown in
            // the form and on the map.
            s.Fields.AddressJob = "Οδός " + name;
            s.Insert();
            return s.Fields.id;
        }

        [Fact]
        public void ParticipationsAreListedSearchedMarkedAndDeleted()
        {
            ParFl paid = new ParFl();
            paid.Fields.idConFl.id = con;
            paid.Fields.idSynFl.id = contact;
            paid.Fields.idSynKin.id = org;
            paid.Fields.Paid = 1;
            paid.Fields.PAR = 1;
            // Inserted directly as paid and with PAR set, with the organisation as payer.
            paid.Insert();
            CallParticipations list = Ui.Open(new CallParticipations(con));
            Ui.OnDialog = f =>
            {
                Ui.Get<megaFind>(f, "megaFind_idSynFl").megaTextBox.Text = contact;
                Ui.Get<CheckBox>(f, "checkBox_OMI").Checked = true;
                Ui.Click(f, "Αποθήκευση");
            };
            // The participation added through the dialog has OMI set and no payer chosen.
            Ui.Click(list, "Νέα εγγραφή");
            string speaker = Program.global.InputBoxText;
            DataGridView grid = Ui.Get<DataGridView>(list, "DataGrid");
            Assert.Equal(2, grid.Rows.Count);

            ToolStripComboBox search = Ui.Get<ToolStripComboBox>(list, "search");
            // Choosing this item filters the grid at once, with no search click, to the
            // participation paid by the organisation.
            search.SelectedItem = "ΦΑΡΜΑΚΕΥΤΙΚΗ";
            Assert.Equal(paid.Fields.id, grid.Rows.Cast<DataGridViewRow>().Single().Cells["id"].Value);
            search.Text = "";
            // Clearing the text and searching brings both rows back.
            Ui.Click(list, "Αναζήτηση");
            DataGridViewRow first = grid.Rows.Cast<DataGridViewRow>().Single(r => (string)r.Cells["id"].Value == speaker);
            DataGridViewRow second = grid.Rows.Cast<DataGridViewRow>().Single(r => r != first);
            // The OMI participation must be styled red and italic, and the paid one green and
            // upright.
            Assert.Equal(Tuple.Create(Color.Red, true), NameStyle(list, first));
            Assert.Equal(Tuple.Create(Color.Green, false), NameStyle(list, second));

            // Calls the list's handler directly, as a double-click on the PIS cell would.
            list.dataGrid_CellContentDoubleClick(grid, new DataGridViewCellEventArgs(grid.Columns["PIS"].Index, first.Index));
            Assert.Equal("X", first.Cells["PIS"].Value);
            ParFl stored = new ParFl();
            stored.Read(speaker);
            Assert.Equal(1, stored.Fields.PIS);

            grid.SelectAll();
            Ui.Click(list, "Σύνολο επιλεγμένων εγγραφών");
            // The total value is 150: the form gave its participation the role price of 150, while
            // the directly inserted one sets no summary.
            Assert.Contains("Επεξεργασία !: Το σύνολο των επιλεγμένων εγγραφών είναι : 2\nΜε σύνολο αξίας : 150", Ui.Messages);
            string[] points = null;
            Ui.OnDialog = f =>
            {
                // The map window's third grid column holds each row's address.
                points = f.Controls.OfType<DataGridView>().Single().Rows.Cast<DataGridViewRow>().Select(r => (string)r.Cells[2].Value).ToArray();
                f.Close();
            };
            Ui.Click(list, "Επαφές στον χάρτη");
            // Both rows show the contact's address, even though one participation is paid by the
            // organisation.
            Assert.Equal(new[] { "Οδός Επαφή " + key, "Οδός Επαφή " + key }, points);

            // Delete acts on the current row, so the OMI participation is made current first.
            grid.CurrentCell = first.Cells["Name"];
            Ui.Click(list, "Διαγραφή");
            Assert.NotEqual("", new ParFl().Read(speaker));
            Assert.Equal(1, grid.Rows.Count);
            list.Close();
        }

        static Tuple<Color, bool> NameStyle(CallParticipations list, DataGridViewRow row)
        {
            // Builds the event for the row's Name cell with a blank style and runs the list's
            // formatting handler on it, as a repaint would; a null font counts as not italic.
            DataGridViewCellFormattingEventArgs e = new DataGridViewCellFormattingEventArgs(row.Cells["Name"].ColumnIndex, row.Index, null, typeof(string), new DataGridViewCellStyle());
            list.DataGrid_CellFormatting(row.DataGridView, e);
            return Tuple.Create(e.CellStyle.ForeColor, e.CellStyle.Font != null && e.CellStyle.Font.Italic);
        }

        [Fact]
        public void ParticipationTakesFeeAndPayerFromItsContactAndOpensTheirRecords()
        {
            frmParticipations form = Ui.Open(new frmParticipations("new", con));
            megaFind person = Ui.Get<megaFind>(form, "megaFind_idSynFl"), payer = Ui.Get<megaFind>(form, "megaFind_IdSynKin");
            // Picking the contact must fill its job address, make it the payer as well, and take
            // the summary of 150 from the role's price.
            Pick(form, person, "Επαφή " + key);
            Assert.Equal(contact, person.megaTextBox.Text);
            Assert.Equal("Οδός Επαφή " + key, Ui.Get<megaText>(form, "megaText_AddressJob").megaTextBox.Text);
            Assert.Equal(contact, payer.megaTextBox.Text);
            Assert.Equal("150", Ui.Get<megaText>(form, "megaText_Summary").megaTextBox.Text);

            string opened = "";
            // Records the title and selected tab of the window that the role field opens.
            Ui.OnDialog = f => { opened = f.Text + " " + Ui.Get<TabControl>(f, "tabControl1").SelectedIndex; f.Close(); };
            Ui.DoubleClick(Ui.Get<megaText>(form, "megaText_Idiotita1"));
            Assert.Equal("Επαφές - Επαφή " + key + " 1", opened);
            Ui.Click(form, "Διαχείριση πελάτη (Φορέας)");
            // While the payer is the contact itself, the customer item only warns.
            Assert.Contains("Προσοχή !: Δεν υπάρχει πελάτης στο πεδίο !", Ui.Messages);

            // The F2 item is clicked before the organisation is picked as payer.
            Ui.Click(form, "F2");
            Pick(form, payer, "ΦΑΡΜΑΚΕΥΤΙΚΗ " + key);
            Assert.Equal(org, payer.megaTextBox.Text);
            Ui.OnDialog = f => { opened = f.Text; f.Close(); };
            Ui.Click(form, "Διαχείριση πελάτη (Φορέας)");
            Assert.Equal("Πελάτες - ΦΑΡΜΑΚΕΥΤΙΚΗ " + key, opened);
            Ui.Click(form, "Διαχείριση επαφής");
            Assert.Equal("Επαφές - Επαφή " + key, opened);
            Ui.Click(form, "Νέος πελάτης");
            // The new-customer item opens an empty customer form.
            Assert.Equal("Πελάτες (Νέα εγγραφή !)", opened);

            Ui.OnDialog = f =>
            {
                Ui.Get<megaText>(f, "megaText_LastName").megaTextBox.Text = "Νέα " + key;
                Ui.Click(f, "Αποθήκευση");
            };
            Ui.Click(form, "Νέα επαφή");
            string newContact = Program.global.InputBoxText;
            Assert.Equal(newContact, person.megaTextBox.Text);
            // A contact added from the form becomes both participant and payer.
            Assert.Equal(newContact, payer.megaTextBox.Text);
            Ui.Click(form, "Αυτόνομη εγγραφή");
            Ui.Get<CheckBox>(form, "checkBox_PAR").Checked = true;
            Ui.Click(form, "Αποθήκευση");

            ParFl saved = new ParFl();
            Assert.Equal("", saved.Read(Program.global.InputBoxText));
            Assert.Equal(newContact, saved.Fields.idSynKin.id);
            // Only PAR was ticked on the form, so OMI and Paid stay 0.
            Assert.Equal(new short[] { 1, 0, 0 }, new[] { saved.Fields.PAR, saved.Fields.OMI, saved.Fields.Paid });
        }

        /// <summary>Picks the record named so through the field's list screen, as a user would.</summary>
        static void Pick(Form form, megaFind field, string name)
        {
            // Searches, selects and closes the list itself after Επιλογή.
            Ui.OnDialog = f =>
            {
                Ui.Get<ToolStripComboBox>(f, "search").Text = name;
                Ui.Click(f, "Αναζήτηση");
                Ui.Click(f, "Επιλογή");
                f.Close();
            };
            Ui.Get<Button>(field, "find").PerformClick();
            // Lets the form handle what the pick queued before the caller's assertions run.
            Application.DoEvents();
        }
    }
}
