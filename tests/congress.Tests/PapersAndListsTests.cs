/*
 * Tests the paper screens with their author grid, the lookup lists opened from a combo's menu
 * item, and a contact's employer field. Each test drives the forms through Ui and checks the
 * stored records. After a form saves a new record, the tests take its id from
 * Program.global.InputBoxText. AddEntry is the shared dialog handler for menu items that open a
 * lookup list: it adds an entry through the list's own edit form and closes the list. Ids then
 * reads back what the combo offers.
 */
using System;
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
    public class PapersAndListsTests
    {
        /// <summary>
        /// Static, so every test of this class shares one suffix within a run; their records differ
        /// by their name prefixes.
        /// </summary>
        static readonly string key = Guid.NewGuid().ToString("N").Substring(0, 8);

        [Fact]
        public void PaperIsCreatedGivenAuthorsEditedAndDeleted()
        {
            ConFl con = new ConFl();
            con.Fields.Name = "Συνέδριο " + key;
            // Insert results are not checked here; the test uses the ids the inserts assign.
            con.Insert();
            SynFl syn = new SynFl();
            syn.Fields.Name = "Συγγραφέας " + key;
            syn.Insert();
            ParFl par = new ParFl();
            par.Fields.idConFl.id = con.Fields.id;
            par.Fields.idSynFl.id = syn.Fields.id;
            // This participation is what makes the contact selectable as the paper's author.
            par.Insert();

            CallErg list = Ui.Open(new CallErg(con.Fields.id));
            Ui.OnDialog = f =>
            {
                Ui.Get<megaText>(f, "megaText_Title").megaTextBox.Text = "Εργασία " + key;
                Ui.Click(f, "Αποθήκευση");
            };
            Ui.Click(list, "Νέα εγγραφή");
            // The id of the paper the dialog just saved.
            string id = Program.global.InputBoxText;
            ErgFl paper = new ErgFl();
            Assert.Equal("", paper.Read(id));
            Assert.Equal(con.Fields.id, paper.Fields.idConFl.id);

            FrmErg edit = Ui.Open(new FrmErg(id, con.Fields.id));
            megaFind author = Ui.Get<megaFind>(edit, "megaFind_idParFl");
            // There is no Close here: the test relies on Επιλογή closing the list, since a list
            // left open would keep the click from returning.
            Ui.OnDialog = f => Ui.Click(f, "Επιλογή");
            Ui.Get<Button>(author, "find").PerformClick();
            Assert.Equal(syn.Fields.Name, author.megaDisplay.Text);
            Button add = Ui.Get<Button>(edit, "button_Set");
            // button_Set adds the picked author to the grid below.
            add.PerformClick();
            DataGridView authors = Ui.Get<DataGridView>(edit, "dataGridView2");
            Assert.Equal(1, authors.Rows.Count);
            // Double-clicking the author row asks for confirmation, which Ui answers Yes, so the
            // row goes; the author is then added back so the paper has one when it is deleted.
            Ui.DoubleClick(authors, 0, 1);
            Assert.Contains("<< Αφαίρεση: " + syn.Fields.Name, Ui.Messages);
            Assert.Equal(0, authors.Rows.Count);
            add.PerformClick();

            string conference = null;
            // The participation form opened from the paper must come prefilled with the paper's
            // conference.
            Ui.OnDialog = f => { conference = Ui.Get<megaFind>(f, "megaFind_idConFl").megaTextBox.Text; f.Close(); };
            Ui.Click(edit, "Νέα συμμετοχή !");
            Assert.Equal(con.Fields.id, conference);

            Ui.Get<megaText>(edit, "megaText_Title").megaTextBox.Text = "Τίτλος " + key;
            Ui.Click(edit, "Αποθήκευση");
            paper.Read(id);
            Assert.Equal("Τίτλος " + key, paper.Fields.Title);

            // The list's current row is the paper created above, the only one in this new
            // conference.
            Ui.Click(list, "Διαγραφή");
            Assert.NotEqual("", new ErgFl().Read(id));
            // A later paper may get the same code: it must not inherit these authors.
            Assert.Equal(0, new Writers().ReadZoom(id).Rows.Count);
            list.Close();
        }

        [Fact]
        public void LookupEntryAddedFromSettingsReachesTheComboAndIsRenamedAndDeleted()
        {
            string name = "Κατηγορία " + key;
            FrmErg paper = Ui.Open(new FrmErg("new", ""));
            ComboBox combo = Ui.Get<megaCombo>(paper, "megaCombo_Category").megaComboBox;
            // The selection held before the lookup is edited must survive the combo's reload.
            object kept = combo.SelectedValue;
            Ui.OnDialog = AddEntry(name);
            Ui.Click(paper, "Κατηγορίες");
            string id = Program.global.InputBoxText;
            Assert.Contains(id, Ids(combo));
            Assert.Equal(kept, combo.SelectedValue);
            paper.Close();

            // The same entry, reached through the category lookup list to rename and delete it.
            CallPinFrm list = Ui.Open(new CallPinFrm(FilPin.TypeOfPin.Category));
            Ui.Get<ToolStripComboBox>(list, "search").Text = name;
            Ui.Click(list, "Αναζήτηση");
            Ui.OnDialog = f =>
            {
                Ui.Get<megaText>(f, "megaText_Name").megaTextBox.Text = name + " β";
                Ui.Click(f, "Αποθήκευση");
            };
            Ui.Click(list, "Άνοιγμα");
            FilPin pin = new FilPin();
            pin.Read(id);
            Assert.Equal(name + " β", pin.Fields.Name);
            Ui.Click(list, "Διαγραφή");
            Assert.NotEqual("", new FilPin().Read(id));
            list.Close();
        }

        [Fact]
        public void SettingsOfAComboWithNothingSelectedStillEditTheList()
        {
            ConFl con = new ConFl();
            con.Fields.Name = "Χωρίς κατηγορία " + key;
            con.Insert();
            frmConFl edit = Ui.Open(new frmConFl(con.Fields.id));
            ComboBox combo = Ui.Get<megaCombo>(edit, "megaCombo_Category").megaComboBox;
            // The new conference has no category, so nothing is selected when the settings item is
            // used.
            Assert.Null(combo.SelectedValue);
            Ui.OnDialog = AddEntry("Κατηγορία συνεδρίου " + key);
            Ui.Click(edit, "Κατηγορίες");
            string id = Program.global.InputBoxText;
            Assert.Contains(id, Ids(combo));
            // Removes the added entry so it does not pile up in the lookup table.
            new FilPin().Delete(id);
            edit.Close();
        }

        [Fact]
        public void EmployerIsPickedFromItsList()
        {
            FilPin employer = new FilPin();
            employer.Fields.Name = "Φορέας " + key;
            employer.Insert(FilPin.TypeOfPin.Ergodotis);
            frmSynFl contact = Ui.Open(new frmSynFl("new", SynFl.TypeOfSynFl.Sxetizomenos));
            Ui.Get<megaText>(contact, "megaText_LastName").megaTextBox.Text = "Επαφή " + key;
            megaFind find = Ui.Get<megaFind>(contact, "megaFind_idErgodotis");
            // Walks up to the tab page holding the find field and selects it, as a user would
            // before reaching the field.
            Control page = find;
            while (!(page is TabPage)) page = page.Parent;
            ((TabControl)page.Parent).SelectedTab = (TabPage)page;
            Ui.OnDialog = f =>
            {
                Ui.Get<ToolStripComboBox>(f, "search").Text = employer.Fields.Name;
                Ui.Click(f, "Αναζήτηση");
                Ui.Click(f, "Επιλογή");
            };
            Ui.Get<Button>(find, "find").PerformClick();
            Assert.Equal(employer.Fields.Name, find.megaDisplay.Text);
            Ui.Click(contact, "Αποθήκευση");
            SynFl saved = new SynFl();
            // The saved contact's id also comes from InputBoxText.
            Assert.Equal("", saved.Read(Program.global.InputBoxText));
            Assert.Equal(employer.Fields.id, saved.Fields.Ergodotis.id);
        }

        /// <summary>Handles the list opened from a "Ρυθμίσεις" item: adds an entry of that name and closes it.</summary>
        static Action<Form> AddEntry(string name)
        {
            // The timer calls this once for each window not yet tagged as handled: first with the
            // list, then with the edit form that the list's New item opens.
            return f =>
            {
                if (f is CallPinFrm)
                {
                    // After this tick, so that the edit form it opens gets a tick of its own.
                    f.BeginInvoke((Action)(() => { Ui.Click(f, "Νέα εγγραφή"); f.Close(); }));
                    return;
                }
                // Any other window is treated as the edit form: it gets the name and is saved.
                Ui.Get<megaText>(f, "megaText_Name").megaTextBox.Text = name;
                Ui.Click(f, "Αποθήκευση");
            };
        }

        static string[] Ids(ComboBox combo)
        {
            // Assumes the combo is bound to a DataTable with an id column.
            return ((DataTable)combo.DataSource).Rows.Cast<DataRow>().Select(r => r["id"].ToString()).ToArray();
        }
    }
}
