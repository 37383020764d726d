/*
 * Edit form for one contact record (SynFl) of a type fixed at construction, laid out on three tab
 * pages: identity and notes, tax details, and categorisation. The constructors store the id, type
 * and focus field, then setFormsGlobals names the form, clears the shared InputBoxText and queues
 * focus moves. LoadDefaults fills the lookup combos, and LoadData then reads the record or sets
 * defaults for a new one, so the data sources must already be in place when LoadData selects
 * values in them. CustomizeMenu builds menus that read the form's fields at click time. UpdateBtn
 * copies the edited values into the shared dataclass.Fields, writes them, and closes the form on
 * success.
 */
namespace congress.MForms
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Reflection;
    using System.Windows.Forms;
    using alphaFrameWork;
    using BOCongress;
    using congress.CallForms;
    using congress.iForms;
    using congress.reportForms;
    using templates.Forms;
    using templates.UserControls;

    /// <summary>
    /// Edit form for one SynFl record of the type given at construction. An id of "new" means the
    /// form inserts on save; any other id is read, updated and has its code field locked.
    /// </summary>
    public class frmSynFl : frmMaster
    {
        /// <summary>
        /// Stays "new" until the first successful save, then holds the stored id. The action menus
        /// and the document action test it.
        /// </summary>
        private string id;
        /// <summary>
        /// Fixed by the constructor. It picks the window title, the default kind, the form Name and
        /// whether the customer-only menus and items appear.
        /// </summary>
        private SynFl.TypeOfSynFl mytype;
        /// <summary>
        /// The one record object that LoadData reads into and UpdateBtn inserts or updates from;
        /// its Fields carries the values both ways.
        /// </summary>
        private SynFl dataclass = new SynFl();
        /// <summary>
        /// Save-failure flag. UpdateBtn clears it, ErrTrapping sets it, and UpdateBtn checks it
        /// after the base save has run.
        /// </summary>
        private bool ErrCtrl;
        /// <summary>
        /// Name of the field to focus on open. The empty default matches none of the names tested
        /// in setFormsGlobals.
        /// </summary>
        private string fieldname = "";
        /// <summary>
        /// Extra tab pages added to the base tab control; LoadData may remove Page3 again.
        /// </summary>
        private TabPage Page2;
        private TabPage Page3;
        private TableLayoutPanel tableLayoutPanel4;
        private TableLayoutPanel tableLayoutPanel3;
        private megaCombo megaCombo_Idiotita;
        private megaCombo megaCombo_Eidikotita;
        private megaCombo megaCombo_Map;
        private megaText megaText_Occupation;
        private megaText megaText_AFM;
        private megaText megaText_DOY;
        private megaCombo megaCombo_KindOfTax;
        /// <summary>
        /// Never filled in this form; Dispose tests it for null before disposing.
        /// </summary>
        private IContainer components = null;
        private TableLayoutPanel tableLayoutPanel1;
        private TableLayoutPanel tableLayoutPanel2;
        private megaText megaText_id;
        private megaText megaText_Name;
        private megaText megaText_Address;
        private megaText megaText_WebSite;
        private megaText megaText_eMail;
        private megaCombo megaCombo_Status;
        private megaText megaText_Memo;
        private megaText megaText_Map2;
        private megaCombo megaCombo_Map1;
        /// <summary>
        /// Holds an employer code in a read-only box; its text-changed handler shows the matching
        /// name in the display part.
        /// </summary>
        private megaFind megaFind_idErgodotis;
        private megaText megaText_PhoneNoJob;
        private megaText megaText_PhoneNo;
        private megaText megaText_AddressJob;
        private megaText megaText_LastName;
        private megaText megaText_FirstName;
        private megaCombo megaCombo_Kind;
        private megaText megaText_Area;

        /// <summary>
        /// Leaves id null and mytype at the enum's default, and skips setFormsGlobals, so the form
        /// Name and the shared globals are not set.
        /// </summary>
        public frmSynFl()
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// Same as the three-argument constructor with an empty field name, so focus is not moved.
        /// </summary>
        public frmSynFl(string id_, SynFl.TypeOfSynFl MyType)
        {
            this.InitializeComponent();
            this.id = id_;
            this.mytype = MyType;
            this.fieldname = "";
            // Runs last because it builds the form Name from mytype and reads fieldname, so both
            // fields must be assigned first.
            this.setFormsGlobals();
        }

        /// <summary>
        /// FieldName chooses which field gets focus on open (see setFormsGlobals). An empty name
        /// leaves focus where it is.
        /// </summary>
        public frmSynFl(string id_, SynFl.TypeOfSynFl MyType, string FieldName)
        {
            this.InitializeComponent();
            this.id = id_;
            this.mytype = MyType;
            this.fieldname = FieldName;
            this.setFormsGlobals();
        }

        /// <summary>
        /// Opens a new movement of the given kind for this contact.
        /// </summary>
        private void CallfrmKinFl(KoKiKin.TypeOfKin MyType)
        {
            // The kind record is read only to obtain its id, which the movement form receives
            // together with "new" and this contact's id.
            KoKiKin kin = new KoKiKin();
            kin.Read(MyType);
            frmKSy edit = new frmKSy("new", kin.Fields.id, this.id);
            // The new window gets the same MDI parent as this form, so it stays open after this
            // form closes.
            edit.MdiParent = base.MdiParent;
            edit.Show();
        }

        private static bool TryGetWebAddress(string text, out string address)
        {
            address = null;
            string value = text.Trim();
            if (value.IndexOf("://", StringComparison.Ordinal) < 0)
            {
                value = "http://" + value;
            }
            Uri uri;
            if (Uri.TryCreate(value, UriKind.Absolute, out uri) && ((uri.Scheme == Uri.UriSchemeHttp) || (uri.Scheme == Uri.UriSchemeHttps)))
            {
                address = uri.AbsoluteUri;
                return true;
            }
            return false;
        }

        /// <summary>
        /// Keeps the current selection, lets the user edit the lookup list modally, reloads the
        /// list and reselects the kept value. Any exception is swallowed, and the combo is left as
        /// it was at that point.
        /// </summary>
        private void CallfrmPinFl(FilPin.TypeOfPin MyType, ComboBox MyCombo)
        {
            try
            {
                // Read before the dialog, because replacing DataSource below resets the selection;
                // a null SelectedValue becomes "".
                string val = Convert.ToString(MyCombo.SelectedValue);
                new CallPinFrm(MyType).ShowDialog();
                // Reloads the whole list with the "%" filter, so entries added or renamed in the
                // dialog appear.
                MyCombo.DataSource = new FilPin("%").ReadZoom(MyType);
                new AlphaFramework().setSI_Combos(MyCombo, val);
            }
            catch
            {
            }
        }

        /// <summary>
        /// The action, movement and report menus appear only for a stored record, because they use
        /// its id. The settings menu depends only on the type and appears for customers even on a
        /// new record.
        /// </summary>
        public override void CustomizeMenu()
        {
            // In this handler shmell acts as a status: 0 means the address is usable, -1 means epe
            // holds the message to show.
            ToolStripMenuItem webSiteItem = new ToolStripMenuItem("Παρουσίαση του web site");
            webSiteItem.Click += delegate (object sender, EventArgs e) {
                int shmell = 0;
                string epe = "";
                string webAddress = null;
                if (this.megaText_WebSite.Text_Textbox.Length == 0)
                {
                    epe = "Δεν έχετε γράψει διέυθυνση site για να καλέσω !\n";
                    shmell = -1;
                }
                else if (!TryGetWebAddress(this.megaText_WebSite.Text_Textbox, out webAddress))
                {
                    epe = "Η διέυθυνση site δεν είναι έγκυρη !\n";
                    shmell = -1;
                }
                // webAddress is non-null only when both checks passed.
                if (shmell == 0)
                {
                    // Under Mono, shell execute of an address throws; the desktop's opener takes it.
                    if (Environment.OSVersion.Platform == PlatformID.Unix)
                    {
                        // Hands the address to the desktop's default opener as a separate process.
                        Process.Start("xdg-open", webAddress);
                    }
                    else
                    {
                        // On other platforms the address itself is started, which opens it in the
                        // default browser.
                        Process.Start(webAddress);
                    }
                }
                else
                {
                    MessageBox.Show(epe, "Παρουσίαση Web Site !");
                }
            };
            ToolStripMenuItem eMailItem = new ToolStripMenuItem("Αποστολή eMail");
            eMailItem.Click += delegate (object sender, EventArgs e) {
                // The sender address, SMTP server, password and port are each read as the Name of
                // a FilPin setting under a fixed code, in that order.
                AlphaFramework framework = new AlphaFramework();
                FilPin pin = new FilPin();
                pin.Read("xr007");
                string senderEmail = pin.Fields.Name;
                pin.Read("xr008");
                string smtpServer = pin.Fields.Name;
                pin.Read("xr009");
                string smtpPassword = pin.Fields.Name;
                pin.Read("xr010");
                // A stored value that is not a whole number falls back to 25.
                int smtpPort = 0;
                try
                {
                    // Example: a stored "587" gives port 587, while an empty or non-numeric value
                    // throws and the catch sets 25.
                    smtpPort = int.Parse(pin.Fields.Name);
                }
                catch
                {
                    smtpPort = 25;
                }
                int shmell = 0;
                string epe = "";
                // All checks run before deciding, so the message lists every missing item at once
                // rather than only the first.
                if (this.megaText_Memo.Text_Textbox.Length == 0)
                {
                    epe = "Δεν έχετε γράψει κάτι στις σημειώσεις για να στείλω !\n";
                    shmell = -1;
                }
                if (this.megaText_eMail.Text_Textbox.Length == 0)
                {
                    epe = epe + "Ο Συναλλασσόμενος δεν έχει eMail !\n";
                    shmell = -1;
                }
                if (senderEmail.Length == 0)
                {
                    epe = epe + "Δεν έχει οριστεί eMail αποστολής !\n";
                    shmell = -1;
                }
                if (smtpServer.Length == 0)
                {
                    epe = epe + "Δεν έχει οριστεί outgoing server (smtp) !\n";
                    shmell = -1;
                }
                if (smtpPassword.Length == 0)
                {
                    epe = epe + "Δεν έχει οριστεί password για τον outgoing server (smtp) !\n";
                    shmell = -1;
                }
                if (shmell == 0)
                {
                    FilPin pin2 = new FilPin();
                    // The Name stored under this code becomes the start of the subject line.
                    pin2.Read("xr001");
                    // Sending needs the user's confirmation. The prompt shows the recipient and
                    // the notes text that becomes the body.
                    if (MessageBox.Show("Ένα αυτόματο email θα σταλεί στην διέυθυνση " + this.megaText_eMail.Text_Textbox + "\n\n" + this.megaText_Memo.Text_Textbox, "Αποστολή email !", MessageBoxButtons.YesNo) == DialogResult.Yes)
                    {
                        // Arguments are recipient, subject, body, sender address, password, server
                        // and port; the result decides which message is shown.
                        if (framework.SendEmail(this.megaText_eMail.Text_Textbox, pin2.Fields.Name + " email automation system !", this.megaText_Memo.Text_Textbox, senderEmail, smtpPassword, smtpServer, smtpPort))
                        {
                            MessageBox.Show("Email sended !", "Αποστολή email !");
                        }
                        else
                        {
                            MessageBox.Show("Fail to send the eMail !", "Αποστολή email !");
                        }
                    }
                }
                else
                {
                    MessageBox.Show(epe, "Αποστολή email !");
                }
            };
            ToolStripMenuItem locateItem = new ToolStripMenuItem("Εντοπισμός στον χάρτη");
            locateItem.Click += delegate (object sender, EventArgs e) {
                // frmMap takes parallel lists of ids, names and addresses, so this single contact
                // is wrapped as one-element lists.
                List<string> id_ = new List<string> {
                    this.megaText_id.Text_Textbox
                };
                List<string> name = new List<string> {
                    this.megaText_Name.Text_Textbox
                };
                List<string> address = new List<string> {
                    this.megaText_Address.Text_Textbox
                };
                // The map window is titled with the contact's name. The values are read when the
                // item is clicked, so unsaved edits are used.
                frmMap map = new frmMap(id_, name, address) {
                    MdiParent = base.ParentForm,
                    Text = this.megaText_Name.Text_Textbox
                };
                map.Show();
            };
            ToolStripMenuItem documentsItem = new ToolStripMenuItem("Έγγραφα");
            documentsItem.Click += delegate (object sender, EventArgs e) {
                // Documents are keyed by the stored code, so a record that was never saved has
                // none to attach to.
                if (this.id.Equals("new"))
                {
                    MessageBox.Show("Πρέπει πρώτα να καταχωρήσετε την εγγραφή και μετά να διαχειριστείτε τα έγγραφα !", "Προσοχή !");
                }
                else
                {
                    // The document window gets the code and name currently shown on the form and
                    // opens modally.
                    frmDocs docs = new frmDocs(this.megaText_id.Text_Textbox, this.megaText_Name.Text_Textbox);
                    docs.ShowDialog();
                }
            };
            // The item is always built, but only a stored record gets the button added to the menu
            // strip.
            ToolStripDropDownButton MyDD = new ToolStripDropDownButton("Ενέργειες");
            MyDD.DropDownItems.AddRange(new ToolStripItem[] { webSiteItem, eMailItem, locateItem, documentsItem });
            if (this.id != "new")
            {
                base.menu.Items.AddRange(new ToolStripItem[] { MyDD });
            }
            // Each of the four movement items passes a different movement kind to CallfrmKinFl,
            // which opens a new movement for this contact.
            ToolStripMenuItem ViewMenuItem101 = new ToolStripMenuItem("Νέα είσπραξη");
            ViewMenuItem101.Click += delegate (object sender, EventArgs e) {
                this.CallfrmKinFl(KoKiKin.TypeOfKin.Eisprax_Misthodosias);
            };
            ToolStripMenuItem ViewMenuItem102 = new ToolStripMenuItem("Νέα χρέωση");
            ViewMenuItem102.Click += delegate (object sender, EventArgs e) {
                this.CallfrmKinFl(KoKiKin.TypeOfKin.Xreosi_Paraggelias);
            };
            ToolStripMenuItem ViewMenuItem103 = new ToolStripMenuItem("Νέα πίστωση");
            ViewMenuItem103.Click += delegate (object sender, EventArgs e) {
                this.CallfrmKinFl(KoKiKin.TypeOfKin.Pistosi_Timologiou);
            };
            ToolStripMenuItem ViewMenuItem104 = new ToolStripMenuItem("Νέα πληρωμή");
            ViewMenuItem104.Click += delegate (object sender, EventArgs e) {
                this.CallfrmKinFl(KoKiKin.TypeOfKin.Pliromi_Xreou);
            };
            ToolStripDropDownButton menuView_Kinisis = new ToolStripDropDownButton("Κινήσεις");
            menuView_Kinisis.DropDownItems.AddRange(new ToolStripItem[] { ViewMenuItem101, ViewMenuItem102, ViewMenuItem103, ViewMenuItem104 });
            if (this.id != "new")
            {
                base.menu.Items.AddRange(new ToolStripItem[] { menuView_Kinisis });
            }
            ToolStripMenuItem cardItem = new ToolStripMenuItem("Καρτέλλα");
            cardItem.Click += delegate (object sender, EventArgs e) {
                // The ledger card window is opened for the stored id, not for the text in the code
                // box.
                CallKinKartFrm card = new CallKinKartFrm(this.id) {
                    MdiParent = base.ParentForm
                };
                card.Show();
            };
            ToolStripMenuItem monthlyItem = new ToolStripMenuItem("Κινήσεις ανα μήνα");
            monthlyItem.Click += delegate (object sender, EventArgs e) {
                // As with the map, the report takes lists, so this record's id and name are
                // wrapped as one-element lists.
                List<string> msg_id = new List<string> {
                    this.id
                };
                List<string> msg_senderName = new List<string> {
                    this.megaText_Name.Text_Textbox
                };
                ksynRepFrm monthly = new ksynRepFrm(msg_id, msg_senderName) {
                    MdiParent = base.ParentForm
                };
                monthly.Show();
            };
            // The item stays disabled in every case; for customers it is only made visible.
            ToolStripMenuItem MenuIcon = new ToolStripMenuItem("Συμμετοχές σε συνέδρια !") {
                Enabled = false,
                Visible = false
            };
            if (this.mytype == SynFl.TypeOfSynFl.Pelatis)
            {
                MenuIcon.Visible = true;
            }
            // The handler is empty, so the item would do nothing even if enabled.
            MenuIcon.Click += delegate (object sender, EventArgs e) {
            };
            ToolStripDropDownButton MyDD2 = new ToolStripDropDownButton("Παρουσιάσεις");
            MyDD2.DropDownItems.AddRange(new ToolStripItem[] { cardItem, monthlyItem, MenuIcon });
            if (this.id != "new")
            {
                base.menu.Items.AddRange(new ToolStripItem[] { MyDD2 });
            }
            // Unlike the menus above, this one does not test id, so a new customer record also
            // gets it.
            if (this.mytype == SynFl.TypeOfSynFl.Pelatis)
            {
                ToolStripMenuItem idiotitaItem = new ToolStripMenuItem("Ιδιότητα");
                idiotitaItem.Click += delegate (object sender, EventArgs e) {
                    // Each settings item edits one lookup list and refreshes the combo that shows
                    // it, keeping the current choice.
                    this.CallfrmPinFl(FilPin.TypeOfPin.Idiotites, this.megaCombo_Idiotita.megaComboBox);
                };
                ToolStripMenuItem eidikotitaItem = new ToolStripMenuItem("Ειδικότητα");
                eidikotitaItem.Click += delegate (object sender, EventArgs e) {
                    this.CallfrmPinFl(FilPin.TypeOfPin.Eidikotites, this.megaCombo_Eidikotita.megaComboBox);
                };
                ToolStripMenuItem mapItem = new ToolStripMenuItem("Θέση");
                mapItem.Click += delegate (object sender, EventArgs e) {
                    this.CallfrmPinFl(FilPin.TypeOfPin.Thesis, this.megaCombo_Map.megaComboBox);
                };
                ToolStripMenuItem map1Item = new ToolStripMenuItem("Θέση 2");
                map1Item.Click += delegate (object sender, EventArgs e) {
                    this.CallfrmPinFl(FilPin.TypeOfPin.Enotites, this.megaCombo_Map1.megaComboBox);
                };
                ToolStripMenuItem foreasItem = new ToolStripMenuItem("Φορέας");
                foreasItem.Click += delegate (object sender, EventArgs e) {
                    // Only the dialog is opened here; the employer field is a find box, not a
                    // combo, so there is no list to reload.
                    new CallPinFrm(FilPin.TypeOfPin.Ergodotis).ShowDialog();
                };
                ToolStripDropDownButton settingsMenu = new ToolStripDropDownButton("Ρυθμίσεις");
                settingsMenu.DropDownItems.AddRange(new ToolStripItem[] { idiotitaItem, eidikotitaItem, mapItem, map1Item, foreasItem });
                base.menu.Items.AddRange(new ToolStripItem[] { settingsMenu });
            }
        }

        /// <summary>
        /// Marks the save as failed and names the faulty combo. A control not listed here still
        /// blocks the save, but the message ends without a field name.
        /// </summary>
        public override void ErrTrapping(string err, string ctrl)
        {
            // Set before the name lookup, so any call blocks the save no matter which control is
            // reported.
            this.ErrCtrl = true;
            string Field = "";
            // Compared against each combo's Name; the names are distinct, so at most one test
            // matches.
            if (ctrl.Equals(this.megaCombo_Eidikotita.Name))
            {
                Field = "ειδικότητα !";
            }
            if (ctrl.Equals(this.megaCombo_Idiotita.Name))
            {
                Field = "ιδιότητα";
            }
            if (ctrl.Equals(this.megaCombo_Map.Name))
            {
                Field = "θέση";
            }
            if (ctrl.Equals(this.megaCombo_Map1.Name))
            {
                Field = "θέση 1";
            }
            // The field name is appended to a fixed prefix; with no match the message ends after
            // the prefix.
            MessageBox.Show("Πρέπει να επιλέξετε μια σωστή " + Field, "Προσοχή σφάλμα !");
        }

        /// <summary>
        /// Designer layout. Each datafield holds a field name of the record, such as "id" and
        /// "Name", which other code here also reads from Fields.
        /// </summary>
        private void InitializeComponent()
        {
            this.Page2 = new TabPage();
            this.tableLayoutPanel4 = new TableLayoutPanel();
            this.megaCombo_KindOfTax = new megaCombo();
            this.megaText_DOY = new megaText();
            this.megaText_AFM = new megaText();
            this.megaText_Occupation = new megaText();
            this.tableLayoutPanel3 = new TableLayoutPanel();
            this.megaCombo_Kind = new megaCombo();
            this.megaFind_idErgodotis = new megaFind();
            this.megaText_Map2 = new megaText();
            this.megaCombo_Map1 = new megaCombo();
            this.megaCombo_Idiotita = new megaCombo();
            this.megaCombo_Eidikotita = new megaCombo();
            this.megaCombo_Map = new megaCombo();
            this.Page3 = new TabPage();
            this.megaText_Memo = new megaText();
            this.tableLayoutPanel2 = new TableLayoutPanel();
            this.megaText_AddressJob = new megaText();
            this.megaText_PhoneNo = new megaText();
            this.megaText_PhoneNoJob = new megaText();
            this.megaText_id = new megaText();
            this.megaText_Name = new megaText();
            this.megaText_Address = new megaText();
            this.megaText_WebSite = new megaText();
            this.megaText_eMail = new megaText();
            this.megaCombo_Status = new megaCombo();
            this.megaText_LastName = new megaText();
            this.megaText_FirstName = new megaText();
            this.megaText_Area = new megaText();
            this.tableLayoutPanel1 = new TableLayoutPanel();
            base.tabControl1.SuspendLayout();
            base.Page1.SuspendLayout();
            this.Page2.SuspendLayout();
            this.tableLayoutPanel4.SuspendLayout();
            this.tableLayoutPanel3.SuspendLayout();
            this.Page3.SuspendLayout();
            this.tableLayoutPanel2.SuspendLayout();
            this.tableLayoutPanel1.SuspendLayout();
            base.SuspendLayout();
            base.tabControl1.Controls.Add(this.Page3);
            base.tabControl1.Controls.Add(this.Page2);
            base.tabControl1.Size = new System.Drawing.Size(701, 559);
            base.tabControl1.Controls.SetChildIndex(this.Page2, 0);
            base.tabControl1.Controls.SetChildIndex(this.Page3, 0);
            base.tabControl1.Controls.SetChildIndex(base.Page1, 0);
            base.Page1.Controls.Add(this.tableLayoutPanel1);
            base.Page1.Size = new System.Drawing.Size(693, 533);
            base.Page1.Text = "ταυτότητα εγγραφής";
            this.Page2.Controls.Add(this.tableLayoutPanel4);
            this.Page2.Location = new System.Drawing.Point(4, 22);
            this.Page2.Name = "Page2";
            this.Page2.Size = new System.Drawing.Size(690, 442);
            this.Page2.TabIndex = 1;
            this.Page2.Text = "φορολογικα στοιχεία";
            this.Page2.UseVisualStyleBackColor = true;
            this.tableLayoutPanel4.ColumnCount = 2;
            this.tableLayoutPanel4.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel4.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel4.Controls.Add(this.megaCombo_KindOfTax, 0, 0);
            this.tableLayoutPanel4.Controls.Add(this.megaText_DOY, 0, 1);
            this.tableLayoutPanel4.Controls.Add(this.megaText_AFM, 1, 0);
            this.tableLayoutPanel4.Controls.Add(this.megaText_Occupation, 1, 1);
            this.tableLayoutPanel4.Dock = DockStyle.Top;
            this.tableLayoutPanel4.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel4.Name = "tableLayoutPanel4";
            this.tableLayoutPanel4.RowCount = 2;
            this.tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Absolute, 20f));
            this.tableLayoutPanel4.Size = new System.Drawing.Size(690, 113);
            this.tableLayoutPanel4.TabIndex = 202;
            this.megaCombo_KindOfTax.AutoSize = true;
            this.megaCombo_KindOfTax.datafield = "KindOfTax";
            this.megaCombo_KindOfTax.DataSource = null;
            this.megaCombo_KindOfTax.DisplayMember = "Name";
            this.megaCombo_KindOfTax.Dock = DockStyle.Top;
            this.megaCombo_KindOfTax.Location = new System.Drawing.Point(3, 3);
            this.megaCombo_KindOfTax.Name = "megaCombo_KindOfTax";
            this.megaCombo_KindOfTax.Size = new System.Drawing.Size(339, 47);
            this.megaCombo_KindOfTax.TabIndex = 0;
            this.megaCombo_KindOfTax.Text_Label = "ΦΠΑ";
            this.megaCombo_KindOfTax.Text_Textbox = "";
            this.megaCombo_KindOfTax.ValueMember = "id";
            this.megaText_DOY.AutoSize = true;
            this.megaText_DOY.datafield = "DOY";
            this.megaText_DOY.Dock = DockStyle.Top;
            this.megaText_DOY.Location = new System.Drawing.Point(3, 59);
            this.megaText_DOY.Name = "megaText_DOY";
            this.megaText_DOY.Size = new System.Drawing.Size(339, 46);
            this.megaText_DOY.TabIndex = 2;
            this.megaText_DOY.Text_Default = null;
            this.megaText_DOY.Text_Height = 20;
            this.megaText_DOY.Text_IsNumber = false;
            this.megaText_DOY.Text_Label = "ΔΟΥ";
            this.megaText_DOY.Text_MaxLength = 60;
            this.megaText_DOY.Text_Multiline = false;
            this.megaText_DOY.Text_ScrollBars = ScrollBars.None;
            this.megaText_DOY.Text_Textbox = "";
            this.megaText_AFM.AutoSize = true;
            this.megaText_AFM.datafield = "AFM";
            this.megaText_AFM.Dock = DockStyle.Top;
            this.megaText_AFM.Location = new System.Drawing.Point(348, 3);
            this.megaText_AFM.Name = "megaText_AFM";
            this.megaText_AFM.Size = new System.Drawing.Size(339, 46);
            this.megaText_AFM.TabIndex = 1;
            this.megaText_AFM.Text_Default = null;
            this.megaText_AFM.Text_Height = 20;
            this.megaText_AFM.Text_IsNumber = false;
            this.megaText_AFM.Text_Label = "ΑΦΜ";
            this.megaText_AFM.Text_MaxLength = 20;
            this.megaText_AFM.Text_Multiline = false;
            this.megaText_AFM.Text_ScrollBars = ScrollBars.None;
            this.megaText_AFM.Text_Textbox = "";
            this.megaText_Occupation.AutoSize = true;
            this.megaText_Occupation.datafield = "Occupation";
            this.megaText_Occupation.Dock = DockStyle.Top;
            this.megaText_Occupation.Location = new System.Drawing.Point(348, 59);
            this.megaText_Occupation.Name = "megaText_Occupation";
            this.megaText_Occupation.Size = new System.Drawing.Size(339, 46);
            this.megaText_Occupation.TabIndex = 3;
            this.megaText_Occupation.Text_Default = null;
            this.megaText_Occupation.Text_Height = 20;
            this.megaText_Occupation.Text_IsNumber = false;
            this.megaText_Occupation.Text_Label = "Επάγγελμα";
            this.megaText_Occupation.Text_MaxLength = 60;
            this.megaText_Occupation.Text_Multiline = false;
            this.megaText_Occupation.Text_ScrollBars = ScrollBars.None;
            this.megaText_Occupation.Text_Textbox = "";
            this.tableLayoutPanel3.ColumnCount = 2;
            this.tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel3.Controls.Add(this.megaCombo_Kind, 1, 3);
            this.tableLayoutPanel3.Controls.Add(this.megaFind_idErgodotis, 0, 3);
            this.tableLayoutPanel3.Controls.Add(this.megaText_Map2, 1, 2);
            this.tableLayoutPanel3.Controls.Add(this.megaCombo_Map1, 0, 2);
            this.tableLayoutPanel3.Controls.Add(this.megaCombo_Idiotita, 0, 0);
            this.tableLayoutPanel3.Controls.Add(this.megaCombo_Eidikotita, 0, 1);
            this.tableLayoutPanel3.Controls.Add(this.megaCombo_Map, 1, 1);
            this.tableLayoutPanel3.Dock = DockStyle.Top;
            this.tableLayoutPanel3.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel3.Name = "tableLayoutPanel3";
            this.tableLayoutPanel3.RowCount = 4;
            this.tableLayoutPanel3.RowStyles.Add(new RowStyle(SizeType.Percent, 25f));
            this.tableLayoutPanel3.RowStyles.Add(new RowStyle(SizeType.Percent, 25f));
            this.tableLayoutPanel3.RowStyles.Add(new RowStyle(SizeType.Percent, 25f));
            this.tableLayoutPanel3.RowStyles.Add(new RowStyle(SizeType.Percent, 25f));
            this.tableLayoutPanel3.Size = new System.Drawing.Size(690, 226);
            this.tableLayoutPanel3.TabIndex = 201;
            this.megaCombo_Kind.AutoSize = true;
            this.megaCombo_Kind.datafield = "Kind";
            this.megaCombo_Kind.DataSource = null;
            this.megaCombo_Kind.DisplayMember = "Name";
            this.megaCombo_Kind.Dock = DockStyle.Top;
            this.megaCombo_Kind.Enabled = false;
            this.megaCombo_Kind.Location = new System.Drawing.Point(348, 171);
            this.megaCombo_Kind.Name = "megaCombo_Kind";
            this.megaCombo_Kind.Size = new System.Drawing.Size(339, 47);
            this.megaCombo_Kind.TabIndex = 11;
            this.megaCombo_Kind.Text_Label = "Τύπος";
            this.megaCombo_Kind.Text_Textbox = "";
            this.megaCombo_Kind.ValueMember = "id";
            this.megaFind_idErgodotis.CallForm = null;
            this.megaFind_idErgodotis.datafield = "Ergodotis";
            this.megaFind_idErgodotis.DisplayMember = "Name";
            this.megaFind_idErgodotis.Dock = DockStyle.Top;
            this.megaFind_idErgodotis.Location = new System.Drawing.Point(3, 171);
            this.megaFind_idErgodotis.Name = "megaFind_idErgodotis";
            this.megaFind_idErgodotis.Size = new System.Drawing.Size(339, 46);
            this.megaFind_idErgodotis.TabIndex = 5;
            this.megaFind_idErgodotis.Text_Default = null;
            this.megaFind_idErgodotis.Text_Height = 20;
            this.megaFind_idErgodotis.Text_Label = "Φορέας";
            this.megaFind_idErgodotis.Text_MaxLength = 60;
            this.megaFind_idErgodotis.Text_Multiline = false;
            this.megaFind_idErgodotis.Text_ScrollBars = ScrollBars.None;
            this.megaFind_idErgodotis.Text_Textbox = "";
            this.megaFind_idErgodotis.ValueMember = "id";
            this.megaFind_idErgodotis.megaTextBox_textChanged += new EventHandler(this.megaFind_idErgodotis_megaTextBox_textChanged);
            this.megaText_Map2.AutoSize = true;
            this.megaText_Map2.datafield = "Map2";
            this.megaText_Map2.Dock = DockStyle.Top;
            this.megaText_Map2.Location = new System.Drawing.Point(348, 115);
            this.megaText_Map2.Name = "megaText_Map2";
            this.megaText_Map2.Size = new System.Drawing.Size(339, 46);
            this.megaText_Map2.TabIndex = 4;
            this.megaText_Map2.Text_Default = null;
            this.megaText_Map2.Text_Height = 20;
            this.megaText_Map2.Text_IsNumber = false;
            this.megaText_Map2.Text_Label = "Τμήμα";
            this.megaText_Map2.Text_MaxLength = 100;
            this.megaText_Map2.Text_Multiline = false;
            this.megaText_Map2.Text_ScrollBars = ScrollBars.None;
            this.megaText_Map2.Text_Textbox = "";
            this.megaCombo_Map1.AutoSize = true;
            this.megaCombo_Map1.datafield = "Map1";
            this.megaCombo_Map1.DataSource = null;
            this.megaCombo_Map1.DisplayMember = "Name";
            this.megaCombo_Map1.Dock = DockStyle.Top;
            this.megaCombo_Map1.Location = new System.Drawing.Point(3, 115);
            this.megaCombo_Map1.Name = "megaCombo_Map1";
            this.megaCombo_Map1.Size = new System.Drawing.Size(339, 47);
            this.megaCombo_Map1.TabIndex = 3;
            this.megaCombo_Map1.Text_Label = "Θέση 1";
            this.megaCombo_Map1.Text_Textbox = "";
            this.megaCombo_Map1.ValueMember = "id";
            this.megaCombo_Idiotita.AutoSize = true;
            this.megaCombo_Idiotita.datafield = "Idiotita";
            this.megaCombo_Idiotita.DataSource = null;
            this.megaCombo_Idiotita.DisplayMember = "Name";
            this.megaCombo_Idiotita.Dock = DockStyle.Top;
            this.megaCombo_Idiotita.Location = new System.Drawing.Point(3, 3);
            this.megaCombo_Idiotita.Name = "megaCombo_Idiotita";
            this.megaCombo_Idiotita.Size = new System.Drawing.Size(339, 47);
            this.megaCombo_Idiotita.TabIndex = 0;
            this.megaCombo_Idiotita.Text_Label = "Ιδιότητα (με προσδιορισμό τιμής συμμετοχής)";
            this.megaCombo_Idiotita.Text_Textbox = "";
            this.megaCombo_Idiotita.ValueMember = "id";
            this.megaCombo_Eidikotita.AutoSize = true;
            this.megaCombo_Eidikotita.datafield = "Eidikotita";
            this.megaCombo_Eidikotita.DataSource = null;
            this.megaCombo_Eidikotita.DisplayMember = "Name";
            this.megaCombo_Eidikotita.Dock = DockStyle.Top;
            this.megaCombo_Eidikotita.Location = new System.Drawing.Point(3, 59);
            this.megaCombo_Eidikotita.Name = "megaCombo_Eidikotita";
            this.megaCombo_Eidikotita.Size = new System.Drawing.Size(339, 47);
            this.megaCombo_Eidikotita.TabIndex = 1;
            this.megaCombo_Eidikotita.Text_Label = "Ειδικότητα";
            this.megaCombo_Eidikotita.Text_Textbox = "";
            this.megaCombo_Eidikotita.ValueMember = "id";
            this.megaCombo_Map.AutoSize = true;
            this.megaCombo_Map.datafield = "Map";
            this.megaCombo_Map.DataSource = null;
            this.megaCombo_Map.DisplayMember = "Name";
            this.megaCombo_Map.Dock = DockStyle.Top;
            this.megaCombo_Map.Location = new System.Drawing.Point(348, 59);
            this.megaCombo_Map.Name = "megaCombo_Map";
            this.megaCombo_Map.Size = new System.Drawing.Size(339, 47);
            this.megaCombo_Map.TabIndex = 2;
            this.megaCombo_Map.Text_Label = "Θέση";
            this.megaCombo_Map.Text_Textbox = "";
            this.megaCombo_Map.ValueMember = "id";
            this.Page3.Controls.Add(this.tableLayoutPanel3);
            this.Page3.Location = new System.Drawing.Point(4, 22);
            this.Page3.Name = "Page3";
            this.Page3.Size = new System.Drawing.Size(690, 442);
            this.Page3.TabIndex = 2;
            this.Page3.Text = "κατηγοριοποίηση";
            this.Page3.UseVisualStyleBackColor = true;
            this.megaText_Memo.AutoSize = true;
            this.megaText_Memo.datafield = "Memo";
            this.megaText_Memo.Dock = DockStyle.Fill;
            this.megaText_Memo.Location = new System.Drawing.Point(3, 353);
            this.megaText_Memo.Name = "megaText_Memo";
            this.megaText_Memo.Size = new System.Drawing.Size(681, 171);
            this.megaText_Memo.TabIndex = 12;
            this.megaText_Memo.Text_Default = null;
            this.megaText_Memo.Text_Height = 140;
            this.megaText_Memo.Text_IsNumber = false;
            this.megaText_Memo.Text_Label = "σημειώσεις";
            this.megaText_Memo.Text_MaxLength = 1800;
            this.megaText_Memo.Text_Multiline = true;
            this.megaText_Memo.Text_ScrollBars = ScrollBars.Both;
            this.megaText_Memo.Text_Textbox = "";
            this.tableLayoutPanel2.ColumnCount = 2;
            this.tableLayoutPanel2.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel2.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel2.Controls.Add(this.megaText_AddressJob, 1, 2);
            this.tableLayoutPanel2.Controls.Add(this.megaText_PhoneNo, 0, 3);
            this.tableLayoutPanel2.Controls.Add(this.megaText_PhoneNoJob, 0, 2);
            this.tableLayoutPanel2.Controls.Add(this.megaText_id, 0, 0);
            this.tableLayoutPanel2.Controls.Add(this.megaText_Name, 1, 0);
            this.tableLayoutPanel2.Controls.Add(this.megaText_Address, 1, 3);
            this.tableLayoutPanel2.Controls.Add(this.megaText_WebSite, 0, 5);
            this.tableLayoutPanel2.Controls.Add(this.megaText_eMail, 0, 4);
            this.tableLayoutPanel2.Controls.Add(this.megaCombo_Status, 1, 5);
            this.tableLayoutPanel2.Controls.Add(this.megaText_LastName, 1, 1);
            this.tableLayoutPanel2.Controls.Add(this.megaText_FirstName, 0, 1);
            this.tableLayoutPanel2.Controls.Add(this.megaText_Area, 1, 4);
            this.tableLayoutPanel2.Dock = DockStyle.Fill;
            this.tableLayoutPanel2.Location = new System.Drawing.Point(3, 3);
            this.tableLayoutPanel2.Name = "tableLayoutPanel2";
            this.tableLayoutPanel2.RowCount = 6;
            this.tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 55f));
            this.tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 55f));
            this.tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 55f));
            this.tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 55f));
            this.tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 55f));
            this.tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 55f));
            this.tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 20f));
            this.tableLayoutPanel2.Size = new System.Drawing.Size(681, 344);
            this.tableLayoutPanel2.TabIndex = 1;
            this.megaText_AddressJob.AutoSize = true;
            this.megaText_AddressJob.datafield = "AddressJob";
            this.megaText_AddressJob.Dock = DockStyle.Top;
            this.megaText_AddressJob.Location = new System.Drawing.Point(343, 113);
            this.megaText_AddressJob.Name = "megaText_AddressJob";
            this.megaText_AddressJob.Size = new System.Drawing.Size(335, 46);
            this.megaText_AddressJob.TabIndex = 5;
            this.megaText_AddressJob.Text_Default = null;
            this.megaText_AddressJob.Text_Height = 20;
            this.megaText_AddressJob.Text_IsNumber = false;
            this.megaText_AddressJob.Text_Label = "διεύθυνση εργασίας";
            this.megaText_AddressJob.Text_MaxLength = 100;
            this.megaText_AddressJob.Text_Multiline = false;
            this.megaText_AddressJob.Text_ScrollBars = ScrollBars.None;
            this.megaText_AddressJob.Text_Textbox = "";
            this.megaText_PhoneNo.AutoSize = true;
            this.megaText_PhoneNo.datafield = "PhoneNo";
            this.megaText_PhoneNo.Dock = DockStyle.Top;
            this.megaText_PhoneNo.Location = new System.Drawing.Point(3, 168);
            this.megaText_PhoneNo.Name = "megaText_PhoneNo";
            this.megaText_PhoneNo.Size = new System.Drawing.Size(334, 46);
            this.megaText_PhoneNo.TabIndex = 6;
            this.megaText_PhoneNo.Text_Default = null;
            this.megaText_PhoneNo.Text_Height = 20;
            this.megaText_PhoneNo.Text_IsNumber = false;
            this.megaText_PhoneNo.Text_Label = "τηλέφωνο";
            this.megaText_PhoneNo.Text_MaxLength = 50;
            this.megaText_PhoneNo.Text_Multiline = false;
            this.megaText_PhoneNo.Text_ScrollBars = ScrollBars.None;
            this.megaText_PhoneNo.Text_Textbox = "";
            this.megaText_PhoneNoJob.AutoSize = true;
            this.megaText_PhoneNoJob.datafield = "PhoneNoJob";
            this.megaText_PhoneNoJob.Dock = DockStyle.Top;
            this.megaText_PhoneNoJob.Location = new System.Drawing.Point(3, 113);
            this.megaText_PhoneNoJob.Name = "megaText_PhoneNoJob";
            this.megaText_PhoneNoJob.Size = new System.Drawing.Size(334, 46);
            this.megaText_PhoneNoJob.TabIndex = 4;
            this.megaText_PhoneNoJob.Text_Default = null;
            this.megaText_PhoneNoJob.Text_Height = 20;
            this.megaText_PhoneNoJob.Text_IsNumber = false;
            this.megaText_PhoneNoJob.Text_Label = "τηλέφωνο εργασίας";
            this.megaText_PhoneNoJob.Text_MaxLength = 50;
            this.megaText_PhoneNoJob.Text_Multiline = false;
            this.megaText_PhoneNoJob.Text_ScrollBars = ScrollBars.None;
            this.megaText_PhoneNoJob.Text_Textbox = "";
            this.megaText_id.AutoSize = true;
            this.megaText_id.datafield = "id";
            this.megaText_id.Dock = DockStyle.Top;
            this.megaText_id.Location = new System.Drawing.Point(3, 3);
            this.megaText_id.Name = "megaText_id";
            this.megaText_id.Size = new System.Drawing.Size(334, 46);
            this.megaText_id.TabIndex = 13;
            this.megaText_id.Text_Default = null;
            this.megaText_id.Text_Height = 20;
            this.megaText_id.Text_IsNumber = false;
            this.megaText_id.Text_Label = "κωδικός";
            this.megaText_id.Text_MaxLength = 60;
            this.megaText_id.Text_Multiline = false;
            this.megaText_id.Text_ScrollBars = ScrollBars.None;
            this.megaText_id.Text_Textbox = "";
            this.megaText_Name.AutoSize = true;
            this.megaText_Name.datafield = "Name";
            this.megaText_Name.Dock = DockStyle.Top;
            this.megaText_Name.Location = new System.Drawing.Point(343, 3);
            this.megaText_Name.Name = "megaText_Name";
            this.megaText_Name.Size = new System.Drawing.Size(335, 46);
            this.megaText_Name.TabIndex = 1;
            this.megaText_Name.Text_Default = null;
            this.megaText_Name.Text_Height = 20;
            this.megaText_Name.Text_IsNumber = false;
            this.megaText_Name.Text_Label = "όνομα ή επωνυμία";
            this.megaText_Name.Text_MaxLength = 100;
            this.megaText_Name.Text_Multiline = false;
            this.megaText_Name.Text_ScrollBars = ScrollBars.None;
            this.megaText_Name.Text_Textbox = "";
            this.megaText_Address.AutoSize = true;
            this.megaText_Address.datafield = "Address";
            this.megaText_Address.Dock = DockStyle.Top;
            this.megaText_Address.Location = new System.Drawing.Point(343, 168);
            this.megaText_Address.Name = "megaText_Address";
            this.megaText_Address.Size = new System.Drawing.Size(335, 46);
            this.megaText_Address.TabIndex = 7;
            this.megaText_Address.Text_Default = null;
            this.megaText_Address.Text_Height = 20;
            this.megaText_Address.Text_IsNumber = false;
            this.megaText_Address.Text_Label = "διεύθυνση";
            this.megaText_Address.Text_MaxLength = 100;
            this.megaText_Address.Text_Multiline = false;
            this.megaText_Address.Text_ScrollBars = ScrollBars.None;
            this.megaText_Address.Text_Textbox = "";
            this.megaText_WebSite.AutoSize = true;
            this.megaText_WebSite.datafield = "WebSite";
            this.megaText_WebSite.Dock = DockStyle.Top;
            this.megaText_WebSite.Location = new System.Drawing.Point(3, 278);
            this.megaText_WebSite.Name = "megaText_WebSite";
            this.megaText_WebSite.Size = new System.Drawing.Size(334, 46);
            this.megaText_WebSite.TabIndex = 9;
            this.megaText_WebSite.Text_Default = null;
            this.megaText_WebSite.Text_Height = 20;
            this.megaText_WebSite.Text_IsNumber = false;
            this.megaText_WebSite.Text_Label = "web site (facebook)";
            this.megaText_WebSite.Text_MaxLength = 100;
            this.megaText_WebSite.Text_Multiline = false;
            this.megaText_WebSite.Text_ScrollBars = ScrollBars.None;
            this.megaText_WebSite.Text_Textbox = "";
            this.megaText_eMail.AutoSize = true;
            this.megaText_eMail.datafield = "eMail";
            this.megaText_eMail.Dock = DockStyle.Top;
            this.megaText_eMail.Location = new System.Drawing.Point(3, 223);
            this.megaText_eMail.Name = "megaText_eMail";
            this.megaText_eMail.Size = new System.Drawing.Size(334, 46);
            this.megaText_eMail.TabIndex = 8;
            this.megaText_eMail.Text_Default = null;
            this.megaText_eMail.Text_Height = 20;
            this.megaText_eMail.Text_IsNumber = false;
            this.megaText_eMail.Text_Label = "eMail";
            this.megaText_eMail.Text_MaxLength = 100;
            this.megaText_eMail.Text_Multiline = false;
            this.megaText_eMail.Text_ScrollBars = ScrollBars.None;
            this.megaText_eMail.Text_Textbox = "";
            this.megaCombo_Status.AutoSize = true;
            this.megaCombo_Status.datafield = "Status";
            this.megaCombo_Status.DataSource = null;
            this.megaCombo_Status.DisplayMember = "Name";
            this.megaCombo_Status.Dock = DockStyle.Top;
            this.megaCombo_Status.Location = new System.Drawing.Point(343, 278);
            this.megaCombo_Status.Name = "megaCombo_Status";
            this.megaCombo_Status.Size = new System.Drawing.Size(335, 47);
            this.megaCombo_Status.TabIndex = 11;
            this.megaCombo_Status.Text_Label = "Status";
            this.megaCombo_Status.Text_Textbox = "";
            this.megaCombo_Status.ValueMember = "id";
            this.megaText_LastName.AutoSize = true;
            this.megaText_LastName.datafield = "LastName";
            this.megaText_LastName.Dock = DockStyle.Top;
            this.megaText_LastName.Location = new System.Drawing.Point(343, 58);
            this.megaText_LastName.Name = "megaText_LastName";
            this.megaText_LastName.Size = new System.Drawing.Size(335, 46);
            this.megaText_LastName.TabIndex = 3;
            this.megaText_LastName.Text_Default = null;
            this.megaText_LastName.Text_Height = 20;
            this.megaText_LastName.Text_IsNumber = false;
            this.megaText_LastName.Text_Label = "Επίθετο";
            this.megaText_LastName.Text_MaxLength = 32767;
            this.megaText_LastName.Text_Multiline = false;
            this.megaText_LastName.Text_ScrollBars = ScrollBars.None;
            this.megaText_LastName.Text_Textbox = "";
            this.megaText_FirstName.AutoSize = true;
            this.megaText_FirstName.datafield = "FirstName";
            this.megaText_FirstName.Dock = DockStyle.Top;
            this.megaText_FirstName.Location = new System.Drawing.Point(3, 58);
            this.megaText_FirstName.Name = "megaText_FirstName";
            this.megaText_FirstName.Size = new System.Drawing.Size(334, 46);
            this.megaText_FirstName.TabIndex = 2;
            this.megaText_FirstName.Text_Default = null;
            this.megaText_FirstName.Text_Height = 20;
            this.megaText_FirstName.Text_IsNumber = false;
            this.megaText_FirstName.Text_Label = "Όνομα";
            this.megaText_FirstName.Text_MaxLength = 32767;
            this.megaText_FirstName.Text_Multiline = false;
            this.megaText_FirstName.Text_ScrollBars = ScrollBars.None;
            this.megaText_FirstName.Text_Textbox = "";
            this.megaText_Area.AutoSize = true;
            this.megaText_Area.datafield = "Area";
            this.megaText_Area.Dock = DockStyle.Top;
            this.megaText_Area.Location = new System.Drawing.Point(343, 223);
            this.megaText_Area.Name = "megaText_Area";
            this.megaText_Area.Size = new System.Drawing.Size(335, 46);
            this.megaText_Area.TabIndex = 12;
            this.megaText_Area.Text_Default = null;
            this.megaText_Area.Text_Height = 20;
            this.megaText_Area.Text_IsNumber = false;
            this.megaText_Area.Text_Label = "περιοχή (πόλη)";
            this.megaText_Area.Text_MaxLength = 32767;
            this.megaText_Area.Text_Multiline = false;
            this.megaText_Area.Text_ScrollBars = ScrollBars.None;
            this.megaText_Area.Text_Textbox = "";
            this.tableLayoutPanel1.ColumnCount = 1;
            this.tableLayoutPanel1.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100f));
            this.tableLayoutPanel1.Controls.Add(this.tableLayoutPanel2, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.megaText_Memo, 0, 1);
            this.tableLayoutPanel1.Dock = DockStyle.Fill;
            this.tableLayoutPanel1.Location = new System.Drawing.Point(3, 3);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 2;
            this.tableLayoutPanel1.RowStyles.Add(new RowStyle(SizeType.Absolute, 350f));
            this.tableLayoutPanel1.RowStyles.Add(new RowStyle());
            this.tableLayoutPanel1.Size = new System.Drawing.Size(687, 527);
            this.tableLayoutPanel1.TabIndex = 0;
            base.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            base.AutoScaleMode = AutoScaleMode.Font;
            base.ClientSize = new System.Drawing.Size(701, 581);
            base.Name = "frmSynFl";
            this.Text = "συναλλασσόμενοι";
            base.tabControl1.ResumeLayout(false);
            base.Page1.ResumeLayout(false);
            this.Page2.ResumeLayout(false);
            this.tableLayoutPanel4.ResumeLayout(false);
            this.tableLayoutPanel4.PerformLayout();
            this.tableLayoutPanel3.ResumeLayout(false);
            this.tableLayoutPanel3.PerformLayout();
            this.Page3.ResumeLayout(false);
            this.tableLayoutPanel2.ResumeLayout(false);
            this.tableLayoutPanel2.PerformLayout();
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            base.ResumeLayout(false);
            base.PerformLayout();
        }

        /// <summary>
        /// New records get the default kind for this form's type, tax kind "1" and employer code
        /// "ks5". Existing records are read and their code field is locked.
        /// </summary>
        public override void LoadData()
        {
            // The record is read by id before its values are pushed into the controls, and the
            // code box is locked because the code identifies the stored record.
            if (this.id != "new")
            {
                this.dataclass.Read(this.id);
                base.LoadData(this.dataclass.Fields);
                this.megaText_id.Enabled = false;
                // The title joins the type's title with the stored name.
                this.Text = this.dataclass.ReadTitle(this.mytype) + " - " + this.dataclass.Fields.Name;
            }
            else
            {
                this.Text = this.dataclass.ReadTitle(this.mytype) + " (Νέα εγγραφή !)";
                AlphaFramework framework = new AlphaFramework();
                // ReadProhema gives the default kind value for this form's type, and setSI_Combos
                // selects it in the kind combo.
                framework.setSI_Combos(this.megaCombo_Kind.megaComboBox, new SynFl().ReadProhema(this.mytype));
                framework.setSI_Combos(this.megaCombo_KindOfTax.megaComboBox, "1");
                // Writing the text through the inner text box is what the find box's text-changed
                // handler listens to.
                this.megaFind_idErgodotis.megaTextBox.Text = "ks5";
                // Left empty for a new record. UpdateBtn later copies the id back from Fields
                // after Insert.
                this.megaText_id.megaTextBox.Text = "";
            }
            // This needs megaCombo_Kind to have a selected value; with none, ToString throws.
            // Kinds other than the customer kind lose the categorisation tab and the first/last
            // name fields. The customer kind hides the single name field instead.
            if (this.megaCombo_Kind.megaComboBox.SelectedValue.ToString() != new SynFl().ReadProhema(SynFl.TypeOfSynFl.Pelatis))
            {
                base.tabControl1.TabPages.Remove(this.Page3);
                this.megaText_FirstName.Visible = false;
                this.megaText_LastName.Visible = false;
            }
            else
            {
                this.megaText_Name.Visible = false;
            }
        }

        /// <summary>
        /// Shows the name stored under the typed code next to the code. An unknown code shows
        /// whatever Read leaves in Fields.Name.
        /// </summary>
        private void megaFind_idErgodotis_megaTextBox_textChanged(object sender, EventArgs e)
        {
            // The typed text is used directly as the FilPin code to read.
            FilPin pin = new FilPin();
            pin.Read(this.megaFind_idErgodotis.megaTextBox.Text);
            this.megaFind_idErgodotis.megaDisplay.Text = pin.Fields.Name;
        }

        /// <summary>
        /// DropDown style lets the user type into these four combos rather than only pick from the
        /// list. The employer code is read-only, so it can change only through the lookup form set
        /// as CallForm.
        /// </summary>
        public override void LoadDefaults()
        {
            this.megaCombo_Idiotita.megaComboBox.DropDownStyle = ComboBoxStyle.DropDown;
            this.megaCombo_Eidikotita.megaComboBox.DropDownStyle = ComboBoxStyle.DropDown;
            this.megaCombo_Map.megaComboBox.DropDownStyle = ComboBoxStyle.DropDown;
            this.megaCombo_Map1.megaComboBox.DropDownStyle = ComboBoxStyle.DropDown;
            // One FilPin object created with the "%" filter serves all four lookup lists; ReadZoom
            // picks each list by type.
            FilPin pin = new FilPin("%");
            this.megaCombo_Eidikotita.DataSource = pin.ReadZoom(FilPin.TypeOfPin.Eidikotites);
            this.megaCombo_Idiotita.DataSource = pin.ReadZoom(FilPin.TypeOfPin.Idiotites);
            this.megaCombo_Map.DataSource = pin.ReadZoom(FilPin.TypeOfPin.Thesis);
            this.megaCombo_Map1.DataSource = pin.ReadZoom(FilPin.TypeOfPin.Enotites);
            ParPin pin2 = new ParPin();
            // Tax kind, record kind and status come from ParPin lists, not from FilPin.
            this.megaCombo_KindOfTax.DataSource = pin2.ReadZoom(ParPin.TypeOfPar.KindOfTax);
            this.megaCombo_Kind.DataSource = pin2.ReadZoom(ParPin.TypeOfPar.SynFl);
            this.megaCombo_Status.DataSource = pin2.ReadZoom(ParPin.TypeOfPar.Status);
            // The find box gets a lookup dialog for employers; this is its only way to change the
            // code, since the text box is read-only.
            this.megaFind_idErgodotis.CallForm = new CallPinFrm(FilPin.TypeOfPin.Ergodotis, true);
            this.megaFind_idErgodotis.megaTextBox.ReadOnly = true;
        }

        /// <summary>
        /// Releases designer components, then lets the base form dispose the controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The form Name includes the type, so forms of different types get different names.
        /// InputBoxText is cleared here, and UpdateBtn sets it to the saved id on success. A caller
        /// can therefore read it after the form closes, and an empty value means nothing was saved.
        /// </summary>
        private void setFormsGlobals()
        {
            // Example: a Pelatis form is named "frmSynFl_Pelatis".
            base.Name = "frmSynFl_" + this.mytype.ToString();
            BO = Program.global.BO_Global;
            EXE = Program.global.Exe_Global;
            Program.global.InputBoxText = "";
            // Focus is moved by queued TAB keystrokes counted against the current tab order.
            // Changing any TabIndex, or adding or removing a control, shifts where each of these
            // lands.
            if (this.fieldname.Equals("Idiotita"))
            {
                // Idiotita has TabIndex 0 on the categorisation page, so selecting the page is
                // enough and no TAB is sent.
                base.tabControl1.SelectedIndex = 1;
            }
            if (this.fieldname.Equals("Eidikotita"))
            {
                base.tabControl1.SelectedIndex = 1;
                // On the categorisation page the TAB count equals the target's TabIndex:
                // Eidikotita 1, Map 2, Map1 3, Map2 4, Ergodotis 5.
                SendKeys.Send("{TAB}");
            }
            if (this.fieldname.Equals("Map"))
            {
                base.tabControl1.SelectedIndex = 1;
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
            }
            if (this.fieldname.Equals("Map1"))
            {
                base.tabControl1.SelectedIndex = 1;
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
            }
            if (this.fieldname.Equals("Map2"))
            {
                base.tabControl1.SelectedIndex = 1;
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
            }
            if (this.fieldname.Equals("Ergodotis"))
            {
                base.tabControl1.SelectedIndex = 1;
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
            }
            if (this.fieldname.Equals("eMail"))
            {
                // On the first page each count is two less than the target's TabIndex: eMail has 8
                // and gets 6 TABs, PhoneNoJob 4 gets 2, AddressJob 5 gets 3, PhoneNo 6 gets 4,
                // Address 7 gets 5.
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
            }
            if (this.fieldname.Equals("PhoneNoJob"))
            {
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
            }
            if (this.fieldname.Equals("AddressJob"))
            {
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
            }
            if (this.fieldname.Equals("PhoneNo"))
            {
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
            }
            if (this.fieldname.Equals("Address"))
            {
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
                SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// Save. ErrCtrl is cleared first, so ErrTrapping calls made while base.UpdateBtn runs
        /// block the write.
        /// </summary>
        public override void UpdateBtn()
        {
            this.ErrCtrl = false;
            // The base save builds an object of the edited control values from Fields and may call
            // ErrTrapping while it runs.
            object MyFields = base.UpdateBtn(this.dataclass.Fields);
            if (!this.ErrCtrl)
            {
                // Copies every property of the returned object onto Fields by name. Each property
                // must also exist on Fields with an assignable type, or the copy throws.
                foreach (PropertyInfo info in MyFields.GetType().GetProperties())
                {
                    this.dataclass.Fields.GetType().GetProperty(info.Name).SetValue(this.dataclass.Fields, info.GetValue(MyFields));
                }
                string str = "";
                if (this.id.Equals("new"))
                {
                    // The id field, not the code box, decides between insert and update, so a new
                    // record whose code has been typed is still inserted.
                    str = this.dataclass.Insert();
                }
                else
                {
                    str = this.dataclass.Update();
                }
                // Insert and Update return an empty string on success, otherwise the message to
                // show.
                if (str.Length == 0)
                {
                    // The id is taken back from Fields after the write. Keeping this.id in step
                    // stops a second save from inserting again.
                    this.megaText_id.megaTextBox.Text = this.dataclass.Fields.id;
                    // Read back from the box just set, so this.id equals the id stored in Fields
                    // after the write.
                    this.id = this.megaText_id.megaTextBox.Text;
                    this.megaText_id.megaTextBox.Enabled = false;
                    Program.global.InputBoxText = this.id;
                    // The form closes only on success; on failure it stays open with the message,
                    // so the user can correct and save again.
                    base.Close();
                }
                else
                {
                    MessageBox.Show(str, "Σφάλμα !");
                }
            }
        }
    }
}
