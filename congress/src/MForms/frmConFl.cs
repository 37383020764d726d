/*
 * Edits one congress record and the table of prices per role that belongs to it. The id field
 * holds the record key, or the text "new" for a record not yet stored, and LoadData, UpdateBtn,
 * the price methods and the participation menu all branch on it. LoadDefaults fills the three
 * combo lists. LoadData fills the controls from dataclass.Fields, and UpdateBtn copies the edited
 * values back and inserts or updates the record. Prices are Times rows keyed by congress id and
 * role id: InsertPrices creates them, UpdatePrices writes grid edits back, and LoadTimes rebinds
 * the grid from storage.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using BOCongress;

namespace congress.MForms
{
    public partial class frmConFl : templates.Forms.frmMaster
    {
        /// <summary>
        /// Record key, or "new"; after a successful save UpdateBtn replaces it with the key stored
        /// in dataclass.Fields.id.
        /// </summary>
        private string id;
        /// <summary>
        /// Reset at the start of UpdateBtn and set by ErrTrapping; UpdateBtn checks it after
        /// base.UpdateBtn returns, so an error reported during that call stops the save.
        /// </summary>
        private bool ErrCtrl;
        /// <summary>
        /// Holds the fields of the edited record: read in LoadData, overwritten and saved in
        /// UpdateBtn.
        /// </summary>
        private ConFl dataclass = new ConFl();

        /// <summary>
        /// Leaves id unset; setFormsGlobals runs after InitializeComponent so the designer values
        /// are already in place.
        /// </summary>
        public frmConFl()
        {
            InitializeComponent();
            setFormsGlobals();
        }

        /// <summary>
        /// The key is stored before setFormsGlobals, so it is available to everything that runs
        /// afterwards.
        /// </summary>
        public frmConFl(string id_)
        {
            InitializeComponent();
            id = id_;
            setFormsGlobals();
        }

        public override void LoadDefaults()
        {
            // Customer and Category accept typed text as well as picks from the list.
            megaCombo_Customer.megaComboBox.DropDownStyle = ComboBoxStyle.DropDown;
            megaCombo_Category.megaComboBox.DropDownStyle = ComboBoxStyle.DropDown;

            FilPin fpin = new FilPin("%");
            megaCombo_Category.DataSource = fpin.ReadZoom(FilPin.TypeOfPin.Congress_Category);

            ParPin para = new ParPin();
            megaCombo_Status.DataSource = para.ReadZoom();

            SynFl c = new SynFl("%");
            megaCombo_Customer.DataSource = c.ReadZoom(SynFl.TypeOfReadZoom.Spoudi, SynFl.TypeOfSynFl.Trapeza);
        }

        public override void LoadData()
        {
            // For a stored record the title shows its name, the controls and price grid are
            // filled, and the key box is disabled so the key cannot be changed.
            if (id != "new")
            {
                dataclass.Read(id);
                Text = "Συνέδρια - " + dataclass.Fields.Name;
                base.LoadData(dataclass.Fields);
                LoadTimes();
                megaText_id.Enabled = false;
            }
            else
            {
                // A new record starts with all four dates set to the current time.
                Text = "Συνέδρια - (Νέα εγγραφή !)";
                megaDate_FromDate.megaDateBox.Value = System.DateTime.Now;
                megaDate_ToDate.megaDateBox.Value = System.DateTime.Now;
                megaDate_StartReg.megaDateBox.Value = System.DateTime.Now;
                megaDate_EndReg.megaDateBox.Value = System.DateTime.Now;
            }
        }

        public override void UpdateBtn()
        {
            ErrCtrl = false;

            // The base call returns an object with the edited values; it is copied onto
            // dataclass.Fields property by property, matching by name.
            var updatedFields = base.UpdateBtn(dataclass.Fields);

            if (!ErrCtrl)
            {
                foreach (PropertyInfo propertyInfo in updatedFields.GetType().GetProperties())
                {
                    // Each property name of the returned object must also exist on
                    // dataclass.Fields; otherwise GetProperty returns null and SetValue throws.
                    dataclass.Fields.GetType().GetProperty(propertyInfo.Name).SetValue(dataclass.Fields, propertyInfo.GetValue(updatedFields));
                }

                string strRes = "";
                if (id.Equals("new"))
                    strRes = dataclass.Insert();
                else
                    strRes = dataclass.Update();

                // An empty result means success; any other text is the error message, and the form
                // stays open.
                if (strRes.Length == 0)
                {
                    // The stored key is written back to the box and to id, so a new record
                    // switches to the stored key, and it is handed to Program.global.InputBoxText
                    // before closing.
                    megaText_id.megaTextBox.Text = dataclass.Fields.id;
                    id = megaText_id.megaTextBox.Text;
                    megaText_id.megaTextBox.Enabled = false;
                    Program.global.InputBoxText = id;
                    Close();
                }
                else
                    MessageBox.Show(strRes, "Σφάλμα !");
            }
        }

        /// <summary>
        /// Sets the error flag and names the failing combo by its label. For example, ctrl
        /// "megaCombo_Customer" gives "Κάλυψη από (πελάτη)"; any other control name keeps the
        /// generic "ΣΦΑΛΜΑ".
        /// </summary>
        public override void ErrTrapping(string err, string ctrl)
        {
            ErrCtrl = true;
            string msg = "ΣΦΑΛΜΑ";
            if (ctrl.Equals(megaCombo_Category.Name))
                msg = megaCombo_Category.megaLabel.Text;
            if (ctrl.Equals(megaCombo_Customer.Name))
                msg = megaCombo_Customer.megaLabel.Text;
            MessageBox.Show("Πρέπει να επιλέξετε μια σωστή " + msg, "Προσοχή σφάλμα !");
        }

        public override void CustomizeMenu()
        {
            /*Ρυθμίσεις*/
            ToolStripMenuItem ts1_5_6_1 = new ToolStripMenuItem("Κατηγορίες");
            // Opens the category list editor, then rebinds the category combo and tries to keep
            // its selection.
            ts1_5_6_1.Click += delegate
            {
                CallfrmPinFl(FilPin.TypeOfPin.Congress_Category, megaCombo_Category.megaComboBox);
            };
            ToolStripMenuItem ts1_5_6_2 = new ToolStripMenuItem("Ιδιότητα (με προσδιορισμό τιμής συμμετοχής)");
            ts1_5_6_2.Click += delegate
            {
                // Opens the role editor without refreshing anything on this form; new roles reach
                // the grid only through "Δημιουργία τιμών".
                congress.CallForms.CallPinFrm f = new congress.CallForms.CallPinFrm(FilPin.TypeOfPin.Congress_Character);
                f.ShowDialog();
            };

            ToolStripDropDownButton ts1_5_6 = new ToolStripDropDownButton("Ρυθμίσεις");
            ts1_5_6.DropDownItems.AddRange(new ToolStripItem[] { ts1_5_6_1, new ToolStripSeparator(), ts1_5_6_2 });
            this.menu.Items.AddRange(new ToolStripItem[] { ts1_5_6 });

            ToolStripMenuItem ts1_5_7_1 = new ToolStripMenuItem("Δημιουργία τιμών");
            ts1_5_7_1.Click += delegate
            {
                InsertPrices();
            };
            ToolStripMenuItem ts1_5_7_2 = new ToolStripMenuItem("Αποθήκευση τιμών");
            ts1_5_7_2.Click += delegate
            {
                UpdatePrices();
            };
            ToolStripMenuItem ts1_5_7_3 = new ToolStripMenuItem("Ακύρωση - Αναναίωση");
            // Reloads the grid from storage, which discards unsaved price edits.
            ts1_5_7_3.Click += delegate
            {
                LoadTimes();
            };

            ToolStripDropDownButton ts1_5_7 = new ToolStripDropDownButton("Τιμές");
            ts1_5_7.DropDownItems.AddRange(new ToolStripItem[] { ts1_5_7_1, new ToolStripSeparator(), ts1_5_7_2, new ToolStripSeparator(), ts1_5_7_3 });
            this.menu.Items.AddRange(new ToolStripItem[] { ts1_5_7 });


            /*Συμμετοχές*/
            ToolStripMenuItem ts1_5_8_1 = new ToolStripMenuItem("Συμμετέχοντες");
            // F2 opens the participants of this record.
            ts1_5_8_1.ShortcutKeys = System.Windows.Forms.Keys.F2;
            ts1_5_8_1.Click += delegate
            {
                congress.CallForms.CallParticipations f = new congress.CallForms.CallParticipations(id);
                f.ShowDialog();
            };
            ToolStripMenuItem ts1_5_8_2 = new ToolStripMenuItem("Εργασίες");
            ts1_5_8_2.Click += delegate
            {
                congress.CallForms.CallErg f = new congress.CallForms.CallErg(id);
                f.ShowDialog();
            };

            ToolStripMenuItem ts1_5_8_3 = new ToolStripMenuItem("Index");
            ts1_5_8_3.Click += delegate
            {
                try
                {
                    // The index text goes to the clipboard and to index_<id>.xls on the desktop,
                    // encoded as UTF-16. For example, id "C7" gives index_C7.xls. Any exception
                    // shows the no-file message instead.
                    var strReturn = new ConFl().Index(id);
                    Clipboard.Clear();
                    Clipboard.SetText(strReturn);
                    string path = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + @"\" + "index_" + id + @".xls";
                    System.IO.File.WriteAllText(path, strReturn, System.Text.Encoding.Unicode);
                    MessageBox.Show("Το αρχειο δημιουργήθηκε !", "Προσοχή");
                }
                catch
                {
                    MessageBox.Show("Δεν δημιουργήθηκε αρχείο !", "Μήπως δεν υπάρχουν δεδομένα ;");
                }
            };

            ToolStripMenuItem ts1_5_8_4 = new ToolStripMenuItem("Παρουσίες");
            ts1_5_8_4.Enabled = false;
            ts1_5_8_4.Click += delegate
            {
            };

            ToolStripMenuItem ts1_5_8_5_1 = new ToolStripMenuItem("Στατιστική ανάλυση");
            ts1_5_8_5_1.Click += delegate
            {
                congress.reportForms.ConView f = new congress.reportForms.ConView(id);
                f.ShowDialog();
            };

            ToolStripMenuItem ts1_5_8_5_2 = new ToolStripMenuItem("Αναφορά συμμετοχών");
            ts1_5_8_5_2.Click += delegate
            {
                congress.reportForms.ReportParticipants f = new congress.reportForms.ReportParticipants(id);
                f.ShowDialog();
            };

            ToolStripMenuItem ts1_5_8_5_3 = new ToolStripMenuItem("Γενικά στατιστικά");
            ts1_5_8_5_3.Click += delegate
            {
                BOCongress.reports.ParStat f = new BOCongress.reports.ParStat();
                // The report uses the key and name currently shown in the text boxes.
                System.Windows.Forms.Form report = new templates.Forms.frmReport(f.ReportPath, f.getDataReport(megaText_id.megaTextBox.Text), megaText_Name.megaTextBox.Text, CompanyName);
                report.ShowDialog();
            };

            ToolStripDropDownButton ts1_5_8 = new ToolStripDropDownButton("Συμμετοχές");
            ts1_5_8.DropDownItems.AddRange(new ToolStripItem[] { ts1_5_8_1, ts1_5_8_2, ts1_5_8_3, ts1_5_8_4, new ToolStripSeparator(), ts1_5_8_5_1, ts1_5_8_5_2, ts1_5_8_5_3 });

            // Participation items act on this record's key, so they are added only for a stored
            // record.
            if (id != "new")
                menu.Items.AddRange(new ToolStripItem[] { ts1_5_8 });
        }

        /// <summary>
        /// Shows the list editor for MyType, then rebinds MyCombo and passes it the value selected
        /// beforehand; any exception leaves the combo as it was.
        /// </summary>
        private void CallfrmPinFl(BOCongress.FilPin.TypeOfPin MyType, ComboBox MyCombo)
        {
            try
            {
                // The current value is read before the dialog opens, so it can be reselected after
                // the list is rebound. With nothing selected it is empty.
                String MyLastElement = Convert.ToString(MyCombo.SelectedValue);

                congress.CallForms.CallPinFrm f = new congress.CallForms.CallPinFrm(MyType);
                f.ShowDialog();

                FilPin fin = new FilPin("%");

                MyCombo.DataSource = fin.ReadZoom(MyType);

                new alphaFrameWork.AlphaFramework().setSI_Combos(MyCombo, MyLastElement);
            }
            catch { }
        }

        private void setFormsGlobals()
        {
            // Copies BO and EXE from Program.global into the base form.
            this.Name = "frmConFl";
            this.BO = Program.global.BO_Global;
            this.EXE = Program.global.Exe_Global;
        }

        private void UpdatePrices()
        {
            // Prices are written only for a stored record, because each row is keyed by its id.
            if (id != "new")
            {
                Cursor.Current = Cursors.WaitCursor;
                Times t = new Times();
                // AllowUserToAddRows is false, so every row is a data row with a role id in the
                // hidden Idiothta column.
                for (int i = 0; i < dataGridView1.Rows.Count; i++)
                {
                    // One Times object is reused: its fields are overwritten before each Update.
                    t.Fields.Congress.id = id;
                    t.Fields.Idiothta.id = dataGridView1.Rows[i].Cells["Idiothta"].Value.ToString();
                    t.Fields.Price = Convert.ToDouble(dataGridView1.Rows[i].Cells["Price"].Value);
                    t.Update();
                }
                // Reloading shows the values as stored.
                LoadTimes();
                Cursor.Current = Cursors.Default;
            }
            else
            {
                MessageBox.Show("Πρέπει να καταχωρήσετε πρωτα την εγγραφή και μετά να καταχωρήσετε αλλαγές τις τιμές !", "Προσοχή η καταχώρηση δεν έγινε !");
            }
        }

        private void LoadTimes()
        {
            // Rebinds the grid to the price rows of the current key.
            dataGridView1.DataSource = new Times().ReadZoom(id);
        }

        private void InsertPrices()
        {
            if (id != "new")
            {
                Cursor.Current = Cursors.WaitCursor;
                // First pass removes price rows whose role is gone; second pass adds a zero price
                // for every role that lacks one.
                Times t = new Times("%");
                FilPin fpin = new FilPin("%");
                System.Data.DataTable dtXP = t.ReadZoom(id);
                for (int i = 0; i < dtXP.Rows.Count; i++)
                {
                    // Read returns "" when the role is found, so a price row is deleted only when
                    // its role no longer exists; the prices of existing roles are left in place.
                    if (fpin.Read(dtXP.Rows[i]["Idiothta"].ToString()) != "")
                    {
                        t.Fields.Congress.id = id;
                        t.Fields.Idiothta.id = dtXP.Rows[i]["Idiothta"].ToString();
                        t.Delete();
                    }
                }

                // All roles of type Congress_Character; their Id column matches the Idiothta
                // column of the price rows.
                System.Data.DataTable dt = fpin.ReadZoom(FilPin.TypeOfPin.Congress_Character);
                for (int i = 0; i < dt.Rows.Count; i++)
                {
                    t.Fields.Congress.id = id;
                    t.Fields.Idiothta.id = dt.Rows[i]["Id"].ToString();

                    // A zero price is inserted only when this Read returns a non-empty string, that
                    // is when the pair has no price yet, so an existing price is kept.
                    if (t.Read(id, dt.Rows[i]["Id"].ToString()).Length > 0)
                    {
                        t.Fields.Price = 0.00;
                        t.Insert();
                    }
                }
                // The grid is reloaded so deleted and added rows both show.
                LoadTimes();
                Cursor.Current = Cursors.Default;
            }
            else
            {
                MessageBox.Show("Πρέπει να καταχωρήσετε πρωτα την εγγραφή και μετά να δημιουργήσετε τις τιμές !", "Προσοχή η δημιουργία δεν έγινε !");
            }
        }
    }
}
