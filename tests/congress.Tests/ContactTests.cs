/*
 * Checks contacts (SynFl) through the list CallSynFrm and the edit screen frmSynFl. It covers
 * person and organisation layouts, editing, picking in a megaFind, the buttons of a stored contact
 * and deletion. New is the shared path: open the list, fill and save the new-record dialog, and
 * return the id left in Program.global.InputBoxText. Openers and mail are caught locally: a fake
 * xdg-open first on PATH logs what would open, and a loopback TcpListener answers as the SMTP
 * server. Changed PATH, folders and mail settings are restored in finally blocks.
 */
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using System.Windows.Forms;
using BOCongress;
using congress.CallForms;
using congress.MForms;
using congress.reportForms;
using templates.Forms;
using templates.UserControls;
using Xunit;

namespace congress.Tests
{
    public class ContactTests
    {
        /// <summary>
        /// Appends a space and eight GUID hex characters, so searches by name find only this
        /// record.
        /// </summary>
        static string Unique(string text) => text + " " + Guid.NewGuid().ToString("N").Substring(0, 8);

        /// <summary>A new record of the type through its list; the layout follows the kind.</summary>
        static string New(SynFl.TypeOfSynFl type, bool person, string name)
        {
            CallSynFrm list = Ui.Open(new CallSynFrm(type));
            bool[] layout = null;
            Ui.OnDialog = f =>
            {
                // For a person, Page3 is shown, LastName is visible and Name is hidden, so all
                // three flags are true; for an organisation all three are false.
                layout = new[] { Ui.Get<TabControl>(f, "tabControl1").TabPages.Contains(Ui.Get<TabPage>(f, "Page3")),
                    Ui.Get<megaText>(f, "megaText_LastName").Visible, !Ui.Get<megaText>(f, "megaText_Name").Visible };
                Ui.Get<megaText>(f, person ? "megaText_LastName" : "megaText_Name").megaTextBox.Text = name;
                // A person's stored Name becomes "<last> Άννα" and Kind "0"; an organisation keeps
                // its name and gets Kind "1".
                Ui.Get<megaText>(f, "megaText_FirstName").megaTextBox.Text = person ? "Άννα" : "";
                Ui.Click(f, "Αποθήκευση");
            };
            Ui.Click(list, "Νέα εγγραφή");
            // The dialog ran inside the click, so the list can close before the layout is checked.
            list.Close();
            Assert.Equal(new[] { person, person, person }, layout);
            return Program.global.InputBoxText;
        }

        [Fact]
        public void PersonAndOrganisationAreCreatedEditedAndPicked()
        {
            string last = Unique("Παππάς"), org = Unique("Φορέας");
            string person = New(SynFl.TypeOfSynFl.Sxetizomenos, true, last);
            string foreas = New(SynFl.TypeOfSynFl.CustomerOnly, false, org);
            SynFl saved = new SynFl();
            Assert.Equal("", saved.Read(person));
            Assert.Equal((last + " Άννα", "0"), (saved.Fields.Name, saved.Fields.Kind.id));
            saved.Read(foreas);
            Assert.Equal((org, "1"), (saved.Fields.Name, saved.Fields.Kind.id));

            frmSynFl edit = Ui.Open(new frmSynFl(person, SynFl.TypeOfSynFl.Sxetizomenos));
            Ui.Get<megaText>(edit, "megaText_Address").megaTextBox.Text = "Πατησίων 1";
            Ui.Click(edit, "Αποθήκευση");
            saved.Read(person);
            Assert.Equal("Πατησίων 1", saved.Fields.Address);

            frmKSy movement = Ui.Open(new frmKSy("new", "", ""));
            megaFind party = Ui.Get<megaFind>(movement, "megaFind_idSyn");
            Ui.OnDialog = f =>
            {
                Ui.Get<ToolStripComboBox>(f, "search").Text = org;
                Ui.Click(f, "Αναζήτηση");
                Ui.Click(f, "Επιλογή");
            };
            // The lookup button opens the contact list as a picker. The handler searches the
            // unique organisation name and picks it, which must put its id in the key box and its
            // name in the display box.
            Ui.Get<Button>(party, "find").PerformClick();
            Assert.Equal((foreas, org), (party.megaTextBox.Text, party.megaDisplay.Text));
            movement.Close();
        }

        [Fact]
        public void ActionsOfAStoredContact()
        {
            string last = Unique("Ζήσης");
            string id = New(SynFl.TypeOfSynFl.Pelatis, true, last);
            frmSynFl edit = Ui.Open(new frmSynFl(id, SynFl.TypeOfSynFl.Pelatis));
            megaText site = Ui.Get<megaText>(edit, "megaText_WebSite");
            // First with no site, then with a malformed one; each click must add its own message,
            // in order.
            Ui.Click(edit, "Παρουσίαση του web site");
            site.megaTextBox.Text = "http://κακή διεύθυνση";
            Ui.Click(edit, "Παρουσίαση του web site");
            Assert.Equal(new[] { "Παρουσίαση Web Site !: Δεν έχετε γράψει διέυθυνση site για να καλέσω !\n",
                "Παρουσίαση Web Site !: Η διέυθυνση site δεν είναι έγκυρη !\n" }, Ui.Messages);

            Ui.Click(edit, "Εντοπισμός στον χάρτη");
            Form map = Application.OpenForms.OfType<congress.iForms.frmMap>().Single();
            // The map form's title is the contact's full name.
            Assert.Equal(last + " Άννα", map.Text);
            map.Close();

            // The movement items stand in their list before the button is ever clicked.
            Ui.Click(edit, "Νέα είσπραξη");
            // The receipt form opens non-modally with this contact already in megaFind_idSyn.
            // Saving an amount must close it.
            frmKSy receipt = Application.OpenForms.OfType<frmKSy>().Single();
            Assert.Equal(id, Ui.Get<megaFind>(receipt, "megaFind_idSyn").megaTextBox.Text);
            Ui.Get<megaText>(receipt, "megaText_Summary").megaTextBox.Text = "40";
            Ui.Click(receipt, "Αποθήκευση");
            Assert.Empty(Application.OpenForms.OfType<frmKSy>());

            Ui.Click(edit, "Καρτέλλα");
            CallKinKartFrm card = Application.OpenForms.OfType<CallKinKartFrm>().Single();
            // One row: the receipt just saved.
            Assert.Equal(1, Ui.Get<DataGridView>(card, "DataGrid").Rows.Count);
            (string kind, string party) started = (null, null);
            Ui.OnDialog = f =>
            {
                started = (Ui.Get<megaCombo>(f, "megaCombo_KoKiKin").megaComboBox.Text, Ui.Get<megaFind>(f, "megaFind_idSyn").megaTextBox.Text);
                f.Close();
            };
            Ui.Click(card, "Νέα εγγραφή");
            // A new movement from the card must start with a movement kind set and this contact
            // filled in.
            Assert.NotEqual("", started.kind);
            Assert.Equal(id, started.party);
            card.Close();
            Ui.Click(edit, "Κινήσεις ανα μήνα");
            ksynRepFrm months = Application.OpenForms.OfType<ksynRepFrm>().Single();
            // One row in the monthly report, again from the single receipt.
            Assert.Equal(1, Ui.Get<DataGridView>(months, "dataGridView1").Rows.Count);
            months.Close();

            Form pins = null;
            Ui.OnDialog = f => { pins = f; f.Close(); };
            Ui.Click(edit, "Ιδιότητα");
            Assert.IsType<CallPinFrm>(pins);
            edit.Close();

            CallSynFrm list = Ui.Open(new CallSynFrm(SynFl.TypeOfSynFl.Pelatis));
            Ui.Get<ToolStripComboBox>(list, "search").Text = last;
            Ui.Click(list, "Αναζήτηση");
            // All found rows are selected; the report of selected rows must hold exactly this
            // contact.
            Ui.Get<DataGridView>(list, "DataGrid").SelectAll();
            DataGridView rows = null;
            Ui.OnDialog = f => { rows = f.Controls.OfType<DataGridView>().Single(); f.Close(); };
            Ui.Click(list, "Αναφορά επιλεγμένων εγγραφών");
            Assert.Equal(id, ((System.Data.DataTable)rows.DataSource).Rows.Cast<System.Data.DataRow>().Single()["id"].ToString());
            list.Close();
        }

        [Fact]
        public void WebSiteAndDocumentGoToTheDesktopOpener()
        {
            string bin = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")), opened = Path.Combine(bin, "opened");
            Directory.CreateDirectory(bin);
            // The script appends its first argument to the file "opened" next to itself. Putting
            // its folder first on PATH (":" separator) makes it the opener that runs.
            File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh\nprintf '%s\\n' \"$1\" >> \"$(dirname \"$0\")/opened\"\n");
            System.Diagnostics.Process.Start("chmod", "+x " + Path.Combine(bin, "xdg-open")).WaitForExit();
            string path = Environment.GetEnvironmentVariable("PATH");
            Environment.SetEnvironmentVariable("PATH", bin + ":" + path);
            string id = New(SynFl.TypeOfSynFl.Pelatis, true, Unique("Λάμπρου"));
            string folder = Path.Combine("docs", id);
            Directory.CreateDirectory(folder);
            // The space in the name checks that the path reaches the opener as a single argument.
            File.WriteAllText(Path.Combine(folder, "cv 1.txt"), "");
            try
            {
                frmSynFl edit = Ui.Open(new frmSynFl(id, SynFl.TypeOfSynFl.Pelatis));
                Ui.Get<megaText>(edit, "megaText_WebSite").megaTextBox.Text = "example.org";
                Ui.Click(edit, "Παρουσίαση του web site");
                Ui.OnDialog = f =>
                {
                    Ui.Get<ListBox>(f, "listBox_Docs").SelectedIndex = 0;
                    Ui.Click(f, "Άνοιγμα");
                    f.Close();
                };
                Ui.Click(edit, "Έγγραφα");
                // The opener runs as a separate process, so the test polls up to 100 × 100 ms,
                // about 10 s, for both lines.
                for (int i = 0; i < 100 && (!File.Exists(opened) || File.ReadAllLines(opened).Length < 2); i++)
                    System.Threading.Thread.Sleep(100);
                // The bare host name comes out with an http scheme and a trailing slash, followed
                // by the document's relative path.
                Assert.Equal(new[] { "http://example.org/", Path.Combine(folder, "cv 1.txt") }, File.ReadAllLines(opened));
                Assert.Empty(Ui.Messages);
                // Neither action may show a message or hide the edit screen.
                Assert.True(edit.Visible);
                edit.Close();
            }
            finally
            {
                // Restores PATH and removes both folders even when an assertion fails.
                Environment.SetEnvironmentVariable("PATH", path);
                Directory.Delete(bin, true);
                Directory.Delete(folder, true);
            }
        }

        [Fact]
        public void ContactIsDeletedFromItsList()
        {
            string last = Unique("Δήμου");
            string id = New(SynFl.TypeOfSynFl.Sxetizomenos, true, last);
            CallSynFrm list = Ui.Open(new CallSynFrm(SynFl.TypeOfSynFl.Sxetizomenos));
            Ui.Get<ToolStripComboBox>(list, "search").Text = last;
            Ui.Click(list, "Αναζήτηση");
            Ui.Click(list, "Διαγραφή");
            // The delete asks for confirmation, and the row must then vanish from the grid and
            // from storage.
            Assert.Equal(new[] { "Διαγραφή: Να διαγραφεί η εγγραφή ;" }, Ui.Messages);
            Assert.Equal(0, Ui.Get<DataGridView>(list, "DataGrid").Rows.Count);
            Assert.NotEqual("", new SynFl().Read(id));
            list.Close();
        }

        [Fact]
        public void EmailGoesToTheServerOfTheSettings()
        {
            // Settings records for the mail; the values written below show their order: sender,
            // server, password, port.
            string[] keys = { "xr007", "xr008", "xr009", "xr010" };
            // Current names, written back in the finally block.
            string[] kept = keys.Select(k => { FilPin p = new FilPin(); p.Read(k); return p.Fields.Name; }).ToArray();
            Action<string[]> set = values =>
            {
                for (int i = 0; i < keys.Length; i++)
                    Assert.Equal("", new FilPin { Fields = { id = keys[i], Name = values[i] } }.Update());
            };
            // Loopback port 25; Start is called only after the first, failing send.
            TcpListener smtp = new TcpListener(IPAddress.Loopback, 25);
            try
            {
                set(new[] { "", "", "", "25" });
                frmSynFl edit = Ui.Open(new frmSynFl(New(SynFl.TypeOfSynFl.Sxetizomenos, true, Unique("Ράλλης")), SynFl.TypeOfSynFl.Sxetizomenos));
                Ui.Click(edit, "Αποστολή eMail");
                // With the settings empty and the contact lacking address and notes, one message
                // must list all five missing items, each ending in a newline.
                Assert.Equal("Αποστολή email !: Δεν έχετε γράψει κάτι στις σημειώσεις για να στείλω !\nΟ Συναλλασσόμενος δεν έχει eMail !\n"
                    + "Δεν έχει οριστεί eMail αποστολής !\nΔεν έχει οριστεί outgoing server (smtp) !\n"
                    + "Δεν έχει οριστεί password για τον outgoing server (smtp) !\n", Ui.Messages.Single());

                smtp.Start();
                // AcceptTcpClient blocks, so the server side runs on another task while the click
                // sends.
                Task<string> received = Task.Run(() => Receive(smtp));
                set(new[] { "office@example.gr", "127.0.0.1", "secret", "25" });
                Ui.Get<megaText>(edit, "megaText_eMail").megaTextBox.Text = "guest@example.gr";
                Ui.Get<megaText>(edit, "megaText_Memo").megaTextBox.Text = "Καλώς ήρθατε";
                // Cleared so that Last is the result of this send.
                Ui.Messages.Clear();
                Ui.Click(edit, "Αποστολή eMail");
                Assert.Equal("Αποστολή email !: Email sended !", Ui.Messages.Last());
                // Result waits for Receive to return, which happens after QUIT, so the whole
                // dialogue is in the log.
                Assert.Contains("RCPT TO:<guest@example.gr>", received.Result);
                edit.Close();
            }
            finally
            {
                smtp.Stop();
                set(kept);
            }
        }

        /// <summary>Takes one message as an SMTP server would and returns the dialogue.</summary>
        static string Receive(TcpListener server)
        {
            // Plays the server's side of one session. It greets with 220 and logs every line.
            // After DATA it answers 354 and logs the body up to the lone ".". It answers 250 to
            // each command and to the ending dot, and 221 to QUIT, which ends the loop.
            using (TcpClient client = server.AcceptTcpClient())
            using (NetworkStream net = client.GetStream())
            using (StreamReader reader = new StreamReader(net, Encoding.ASCII))
            using (StreamWriter writer = new StreamWriter(net, Encoding.ASCII) { AutoFlush = true, NewLine = "\r\n" })
            {
                // A silent client makes ReadLine throw after 10 s instead of hanging the test.
                client.ReceiveTimeout = 10000;
                StringBuilder log = new StringBuilder();
                writer.WriteLine("220 localhost");
                for (string line; (line = reader.ReadLine()) != null; )
                {
                    log.AppendLine(line);
                    if (line.StartsWith("DATA"))
                    {
                        writer.WriteLine("354 go on");
                        while ((line = reader.ReadLine()) != null && line != ".") log.AppendLine(line);
                    }
                    writer.WriteLine(line.StartsWith("QUIT") ? "221 bye" : "250 ok");
                    if (line.StartsWith("QUIT")) break;
                }
                return log.ToString();
            }
        }
    }
}
