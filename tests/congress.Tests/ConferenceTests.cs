/*
 * Checks a conference through its list CallCon and its edit screen frmConFl: created from the
 * list's new-record dialog, reloaded and edited in frmConFl, found by name and deleted. A category
 * text not in the combo's list must stop the save.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using BOCongress;
using congress.CallForms;
using congress.MForms;
using templates.UserControls;
using Xunit;

namespace congress.Tests
{
    public class ConferenceTests
    {
        [Fact]
        public void ConferenceIsCreatedEditedAndDeletedFromItsList()
        {
            string name = "Συνέδριο " + Guid.NewGuid().ToString("N").Substring(0, 8);
            // The dialog opened by the new-record click is filled and saved inside this handler.
            CallCon list = Ui.Open(new CallCon());
            Ui.OnDialog = f =>
            {
                Ui.Get<megaText>(f, "megaText_Name").megaTextBox.Text = name;
                Ui.Get<megaText>(f, "megaText_Venue").megaTextBox.Text = "Αθήνα";
                Ui.Click(f, "Αποθήκευση");
            };
            Ui.Click(list, "Νέα εγγραφή");
            // The test takes the new record's id from Program.global.InputBoxText after the save.
            string id = Program.global.InputBoxText;
            ConFl saved = new ConFl();
            Assert.Equal("", saved.Read(id));
            Assert.Equal("Αθήνα", saved.Fields.Venue);

            frmConFl edit = Ui.Open(new frmConFl(id));
            Assert.Equal(name, Ui.Get<megaText>(edit, "megaText_Name").megaTextBox.Text);
            Ui.Get<megaText>(edit, "megaText_Venue").megaTextBox.Text = "Πάτρα";
            Ui.Click(edit, "Αποθήκευση");
            saved.Read(id);
            Assert.Equal("Πάτρα", saved.Fields.Venue);

            // Searching by the unique name leaves this one row, so the delete acts on it.
            Ui.Get<ToolStripComboBox>(list, "search").Text = name;
            Ui.Click(list, "Αναζήτηση");
            Ui.Click(list, "Διαγραφή");
            // Read returns non-empty text once the record is gone.
            Assert.NotEqual("", new ConFl().Read(id));
            list.Close();
        }

        [Fact]
        public void UnknownCategoryIsRefused()
        {
            frmConFl edit = Ui.Open(new frmConFl("new"));
            string name = "Χωρίς κατηγορία " + Guid.NewGuid().ToString("N").Substring(0, 8);
            Ui.Get<megaText>(edit, "megaText_Name").megaTextBox.Text = name;
            // Text that matches no category must give the error message and store nothing under
            // this name.
            Ui.Get<megaCombo>(edit, "megaCombo_Category").megaComboBox.Text = "δεν υπάρχει";
            Ui.Click(edit, "Αποθήκευση");
            Assert.Contains("Προσοχή σφάλμα !: Πρέπει να επιλέξετε μια σωστή Κατηγορία", Ui.Messages);
            Assert.Equal(0, new ConFl(name).ReadZoom().Rows.Count);
            edit.Close();
        }
    }
}
