/*
 * Edits one participation record, which links a contact and a conference to a fee, a paying
 * client, several yes/no flags and notes. LoadDefaults prepares the lookups and read-only fields.
 * LoadData then reads the record into dataclass and fills the controls, or sets defaults when id
 * is "new". UpdateBtn reads the controls back, copies them onto dataclass and inserts or updates.
 * Handlers share state through fields: sw decides whether a contact change copies into the paying
 * client, idiotita carries the role key into the fee lookup, and ErrCtrl lets ErrTrapping stop a
 * save. Each flag is a visible CheckBox paired with a hidden bound megaText holding "1" or "0".
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;

using System.Windows.Forms;
using System.Reflection;

using alphaFrameWork;
using alphaFrameWork.Tools;
using templates.Forms;
using templates.UserControls;
using templates.Data_Classes;

using lib;
using congress.CallForms;
using BOCongress;


namespace congress.MForms
{
    /// <summary>
    /// Form for one participation record. It binds controls to ParFl fields through each control's
    /// datafield name.
    /// </summary>
    public class frmParticipations : templates.Forms.frmMaster
    {
        /// <summary>
        /// id is either the text "new" or the key of the record being edited. UpdateBtn chooses
        /// between Insert and Update from it. defCon is the default conference key, and an empty
        /// string means none.
        /// </summary>
        string id, defCon;
        /// <summary>
        /// Being public, sw can also be set from outside the form. Inside the form, LoadData writes
        /// it and the contact textChanged handler reads it and sets it.
        /// </summary>
        public bool sw = false;
        /// <summary>
        /// One ParFl instance serves the whole form. LoadData reads into it, and UpdateBtn fills
        /// and saves it. After a successful Insert, its Fields.id supplies the new key.
        /// </summary>
        ParFl dataclass = new ParFl();
        bool ErrCtrl;

        /// <summary>
        /// The role key of the current contact. It stays empty until load_idSynFl has read a
        /// contact, so a fee lookup before that passes an empty role.
        /// </summary>
        string idiotita = "";
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.TabPage tabPage1;
        private System.Windows.Forms.TabPage tabPage2;
        private TableLayoutPanel tableLayoutPanel1;
        private megaText megaText_Memo;
        private TableLayoutPanel tableLayoutPanel6;
        private TableLayoutPanel tableLayoutPanel7;
        private megaText megaText_Ergodotis;
        private megaText megaText_eMail;
        private megaText megaText_PhoneNo;
        private megaText megaText_Address;
        private megaText megaText_PhoneNoJob;
        private megaText megaText_AddressJob;
        private megaFind megaFind_idSynFl;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel3;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel5;
        private megaDate megaDate_RegistryDate;
        private megaText megaText_PE;
        private System.Windows.Forms.CheckBox checkBox_PE;
        private megaText megaText_Idiotita;
        private megaText megaText_Paid;
        private megaDate megaDate_KinRegistryDate;
        private megaText megaText_Summary;
        private System.Windows.Forms.CheckBox checkBox_Paid;
        private megaFind megaFind_IdSynKin;
        private TableLayoutPanel tableLayoutPanel2;
        private megaCombo megaCombo_Status;
        private megaText megaText_id;
        private megaFind megaFind_idConFl;
        private megaText megaText_PIS;
        private megaText megaText_YLI;
        private megaText megaText_PAR;
        private megaText megaText_OMI;
        private System.Windows.Forms.CheckBox checkBox_PIS;
        private System.Windows.Forms.CheckBox checkBox_YLI;
        private System.Windows.Forms.CheckBox checkBox_PAR;
        private System.Windows.Forms.CheckBox checkBox_OMI;
        private megaText megaText_Thesi2;
        private megaText megaText_Thesi1;
        private megaText megaText_Thesi;
        private megaText megaText_ABSTR;
        private megaText megaText_Eidikotita;
        private megaText megaText_Idiotita1;
        private System.Windows.Forms.CheckBox checkBox_CD;
        private megaText megaText_CD;

        //*************************
        public frmParticipations(string id_)
        {
            InitializeComponent();
            id = id_;
            // An empty defCon leaves the conference field blank in LoadDefaults and makes
            // CustomizeMenu skip the settings drop-down.
            defCon = "";
            setFormsGlobals();
        }
        //*************************
        public frmParticipations(string id_, string defCon_)
        {
            InitializeComponent();
            id = id_;
            // LoadDefaults later writes this key into the conference field, which shows that
            // conference's name.
            defCon = defCon_;
            setFormsGlobals();

        }
        /// <summary>
        /// Keeps the hidden bound field OMI in step with its checkbox as "1" or "0", because saving
        /// reads the megaText and not the CheckBox. The handlers below do the same for their own
        /// fields.
        /// </summary>
        private void checkBox_OMI_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBox_OMI.Checked) megaText_OMI.megaTextBox.Text = "1"; else megaText_OMI.megaTextBox.Text = "0";
        }

        private void checkBox_YLI_CheckedChanged(object sender, EventArgs e)
        {
            // The YLI, PAR and PIS handlers below repeat the OMI pattern, each writing only to its
            // own hidden field, so a flag saves whatever its paired megaText holds.
            if (checkBox_YLI.Checked) megaText_YLI.megaTextBox.Text = "1"; else megaText_YLI.megaTextBox.Text = "0";
        }

        private void checkBox_PAR_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBox_PAR.Checked) megaText_PAR.megaTextBox.Text = "1"; else megaText_PAR.megaTextBox.Text = "0";
        }

        private void checkBox_PIS_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBox_PIS.Checked) megaText_PIS.megaTextBox.Text = "1"; else megaText_PIS.megaTextBox.Text = "0";
        }

        private void checkBox_PE_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBox_PE.Checked) megaText_PE.megaTextBox.Text = "1"; else megaText_PE.megaTextBox.Text = "0";
        }

        private void checkBox_Paid_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBox_Paid.Checked) megaText_Paid.megaTextBox.Text = "1"; else megaText_Paid.megaTextBox.Text = "0";
        }
        /// <summary>
        /// CD pairs with the checkbox labelled in the designer as keeping the record out of
        /// statistics. Like the others, it stores "1" or "0".
        /// </summary>
        private void checkBox_CD_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBox_CD.Checked) megaText_CD.megaTextBox.Text = "1"; else megaText_CD.megaTextBox.Text = "0";
        }

        /// <summary>
        /// Shows the client's name for the key in the client field. It runs on every text change,
        /// including the copy from the contact field.
        /// </summary>
        private void megaFind_IdSynKin_megaTextBox_textChanged(object sender, EventArgs e)
        {
            // A fresh SynFl is read on every text change, so the shown name follows each copy or
            // lookup result.
            SynFl dataclassSynFl = new SynFl();
            dataclassSynFl.Read(megaFind_IdSynKin.megaTextBox.Text);
            megaFind_IdSynKin.megaDisplay.Text = dataclassSynFl.Fields.Name;
        }
        private void megaFind_idSynFl_megaTextBox_textChanged(object sender, EventArgs e)
        {
            // Must run before the price lookup, because it sets idiotita, which Times.Read uses as
            // the role key.
            load_idSynFl();
            Times times = new Times();
            // Looks up the fee by conference and the contact's role. If the conference field is
            // still empty, or the role has not been loaded, the lookup uses those empty values.
            // The result overwrites any amount typed into Summary.
            times.Read(megaFind_idConFl.megaTextBox.Text, idiotita);
            megaText_Summary.megaTextBox.Text = times.Fields.Price.ToString();
            // Copies the contact into the paying client only when sw is set. Otherwise it consumes
            // the flag once and sets it, so only the change that LoadData makes is skipped.
            if (sw)
                megaFind_IdSynKin.megaTextBox.Text = megaFind_idSynFl.megaTextBox.Text;
            else
                sw = true;
        }
        /// <summary>
        /// Fills the read-only contact details from the SynFl record. It also stores the role key
        /// in idiotita for the fee lookup.
        /// </summary>
        void load_idSynFl()
        {
            // This is called from three places: the contact textChanged handler, the double-click
            // handler and the contact menu item. Each call re-reads the contact and overwrites
            // every detail field.
            SynFl dataclassSynFl = new SynFl();
            dataclassSynFl.Read(megaFind_idSynFl.megaTextBox.Text);
            megaFind_idSynFl.megaDisplay.Text = dataclassSynFl.Fields.Name;
            megaText_Address.megaTextBox.Text = dataclassSynFl.Fields.Address;
            megaText_AddressJob.megaTextBox.Text = dataclassSynFl.Fields.AddressJob;
            megaText_PhoneNo.megaTextBox.Text = dataclassSynFl.Fields.PhoneNo;
            megaText_PhoneNoJob.megaTextBox.Text = dataclassSynFl.Fields.PhoneNoJob;
            megaText_eMail.megaTextBox.Text = dataclassSynFl.Fields.eMail;
            // The role name goes into two boxes, one on the participation tab and one on the
            // contact tab, and both are read-only.
            megaText_Idiotita.megaTextBox.Text = dataclassSynFl.Fields.Idiotita.Name;
            megaText_Idiotita1.megaTextBox.Text = dataclassSynFl.Fields.Idiotita.Name;
            idiotita = dataclassSynFl.Fields.Idiotita.id;
            megaText_Eidikotita.megaTextBox.Text = dataclassSynFl.Fields.Eidikotita.Name;
            megaText_Ergodotis.megaTextBox.Text = dataclassSynFl.Fields.Ergodotis.Name;
            megaText_Thesi.megaTextBox.Text = dataclassSynFl.Fields.Map.Name;
            megaText_Thesi1.megaTextBox.Text = dataclassSynFl.Fields.Map1.Name;
            // Map2 is assigned directly as text, while Map and Map1 are read through their Name.
            megaText_Thesi2.megaTextBox.Text = dataclassSynFl.Fields.Map2;
        }
         /// <summary>
         /// Shows the conference name for the key in the conference field.
         /// </summary>
         private void megaFind_idConFl_megaTextBox_textChanged(object sender, EventArgs e)
        {
            // The key in the conference field also feeds the fee lookup in the contact handler.
            // Changing the conference alone does not recompute Summary.
            ConFl dataclassConFl = new ConFl();
            dataclassConFl.Read(megaFind_idConFl.megaTextBox.Text);
            megaFind_idConFl.megaDisplay.Text = dataclassConFl.Fields.Name;
        }
        private void megaText_DoubleClick(object sender, EventArgs e)
        {
            // Contact details can be edited only after a contact has been resolved to a name. The
            // display text is checked, not the key.
            if (megaFind_idSynFl.megaDisplay.Text.Trim().Length > 0)
            {
                string myname = (sender as megaText).Name;
                string MySettings = "";
                // Maps the double-clicked field to the setting name passed to frmSynFl. A control
                // with no match passes an empty string.
                if (myname.Equals(megaText_Idiotita1.Name)) MySettings = "Idiotita"; else
                    if (myname.Equals(megaText_Eidikotita.Name)) MySettings = "Eidikotita"; else
                        if (myname.Equals(megaText_Thesi.Name)) MySettings = "Map"; else
                            if (myname.Equals(megaText_Thesi1.Name)) MySettings = "Map1"; else
                                if (myname.Equals(megaText_Thesi2.Name)) MySettings = "Map2"; else
                                    if (myname.Equals(megaText_eMail.Name)) MySettings = "eMail"; else
                                        if (myname.Equals(megaText_Ergodotis.Name)) MySettings = "Ergodotis"; else
                                            if (myname.Equals(megaText_PhoneNoJob.Name)) MySettings = "PhoneNoJob"; else
                                                if (myname.Equals(megaText_AddressJob.Name)) MySettings = "AddressJob"; else
                                                    if (myname.Equals(megaText_PhoneNo.Name)) MySettings = "PhoneNo"; else
                                                        if (myname.Equals(megaText_Address.Name)) MySettings = "Address";

                // Opens the contact editor for the current contact key, with MySettings naming the
                // field that was double-clicked, for example "eMail" for megaText_eMail.
                new frmSynFl(megaFind_idSynFl.megaTextBox.Text, SynFl.TypeOfSynFl.Sxetizomenos, MySettings).ShowDialog();
                // Reloads after the dialog closes, so edits made to the contact show here.
                load_idSynFl();
            }
            else
                MessageBox.Show("Πρέπει να έχετε επιλέξει επαφή στο πεδίο όνομα !", "Προσοχή !");
        }

        /// <summary>
        /// Loads data for controls that need some source data.
        /// </summary>
        public override void LoadDefaults()
        {
            FilPin dataclassPinFil = new FilPin("%");
            ParPin dataclassParPins = new ParPin();

            // Fills the Status list. The designer sets the combo to show Name and store id.
            megaCombo_Status.DataSource = dataclassParPins.ReadZoom(ParPin.TypeOfPar.Status1);

            // The key is read-only, so a contact can be changed only through the lookup form set
            // as CallForm.
            megaFind_idSynFl.megaTextBox.ReadOnly = true;
            megaFind_idSynFl.CallForm = new CallSynFrm(SynFl.TypeOfSynFl.Sxetizomenos, true);

            // The contact detail fields are filled only by load_idSynFl. They can be edited only
            // through frmSynFl, opened by a double-click or from the menu.
            megaText_Address.megaTextBox.ReadOnly = true;
            megaText_AddressJob.megaTextBox.ReadOnly = true;
            megaText_PhoneNo.megaTextBox.ReadOnly = true;
            megaText_PhoneNoJob.megaTextBox.ReadOnly = true;
            megaText_eMail.megaTextBox.ReadOnly = true;

            // The conference key stays editable, unlike the contact key, and it can also be picked
            // through CallCon.
            megaFind_idConFl.CallForm = new CallCon(true);
            // Setting the text raises the conference field's textChanged handler, which shows the
            // conference name. An empty defCon leaves the field empty.
            megaFind_idConFl.megaTextBox.Text = defCon;
            megaText_Idiotita.megaTextBox.ReadOnly = true;
            megaText_Idiotita1.megaTextBox.ReadOnly = true;
            megaText_Eidikotita.megaTextBox.ReadOnly = true;
            megaText_Ergodotis.megaTextBox.ReadOnly = true;
            megaText_Thesi.megaTextBox.ReadOnly = true;
            megaText_Thesi1.megaTextBox.ReadOnly = true;
            megaText_Thesi2.megaTextBox.ReadOnly = true;

            // The paying client lookup opens the client type of SynFl, while the contact field
            // uses Sxetizomenos.
            megaFind_IdSynKin.CallForm = new CallSynFrm(SynFl.TypeOfSynFl.Pelatis, true);
            // The paying client key can change only through its lookup, the contact copy in the
            // contact handler, or the self-pay menu item.
            megaFind_IdSynKin.megaTextBox.ReadOnly = true;

            // ABSTR is shown but cannot be typed into.
            megaText_ABSTR.megaTextBox.ReadOnly = true;

        }
        /// <summary>
        /// Loads data for the specific WHERE condition.
        /// </summary>
        public override void LoadData()
        {
            // The string "new" marks an unsaved record; any other value is the key that is read
            // here and later passed to Update.
            if (id != "new")
            {
                // Cleared before base.LoadData fills the contact field, so the text change caused
                // by loading does not copy the contact into the paying client and overwrite the
                // stored idSynKin. The handler then sets sw, so later contact changes do copy.
                sw = false;
                // Reads the record for the key in id into dataclass.Fields. base.LoadData then
                // copies it into controls by their datafield names.
                dataclass.Read(id);

                base.LoadData(dataclass.Fields);
                // The key field of an existing record is disabled. UpdateBtn disables it again
                // after an insert.
                megaText_id.Enabled = false;

                // The caption is built from the Name of the contact and of the conference.
                this.Text = "Συμμετοχές - " + dataclass.Fields.idSynFl.Name + " - " + dataclass.Fields.idConFl.Name;

                // Each flag is stored as text in a hidden bound megaText. Only the exact text "0"
                // clears the box, so an empty or null-like value shows as checked.
                if (megaText_OMI.megaTextBox.Text == "0") checkBox_OMI.Checked = false;
                else checkBox_OMI.Checked = true;
                // Setting Checked raises its handler only when the value changes. For example, a
                // stored "" sets Checked to true, the handler writes "1", and the next save stores
                // "1".
                if (megaText_YLI.megaTextBox.Text == "0") checkBox_YLI.Checked = false;
                else checkBox_YLI.Checked = true;
                if (megaText_PAR.megaTextBox.Text == "0") checkBox_PAR.Checked = false;
                else checkBox_PAR.Checked = true;
                if (megaText_PIS.megaTextBox.Text == "0") checkBox_PIS.Checked = false;
                else checkBox_PIS.Checked = true;
                if (megaText_PE.megaTextBox.Text == "0") checkBox_PE.Checked = false;
                else checkBox_PE.Checked = true;

                if (megaText_Paid.megaTextBox.Text == "0") checkBox_Paid.Checked = false;
                else checkBox_Paid.Checked = true;
                if (megaText_CD.megaTextBox.Text == "0") checkBox_CD.Checked = false;
                else checkBox_CD.Checked = true;
            }
            else
            {
                // For a new record every contact change, the first one included, copies the
                // contact into the paying client field.
                sw = true;
                // The caption marks the form as a new record.
                this.Text = "Συμμετοχές (Νέα εγγραφή !)";

                // The checkboxes start unchecked, so writing "0" straight into the hidden fields
                // keeps each pair in step without raising the handlers.
                megaText_OMI.megaTextBox.Text = "0";
                megaText_YLI.megaTextBox.Text = "0";
                megaText_PAR.megaTextBox.Text = "0";
                megaText_PIS.megaTextBox.Text = "0";
                megaText_PE.megaTextBox.Text = "0";
                megaText_Paid.megaTextBox.Text = "0";
                // Summary starts at "0" until a contact is chosen, when the fee lookup replaces
                // it.
                megaText_Summary.megaTextBox.Text = "0";
                megaText_CD.megaTextBox.Text = "0";

                // Both the registration date and the payment date start as the current date and
                // time.
                megaDate_KinRegistryDate.megaDateBox.Value = DateTime.Now;
                megaDate_RegistryDate.megaDateBox.Value = DateTime.Now;

                // SendKeys queues the keys to whichever control has focus once the form processes
                // input. The new-record setup therefore ends by moving focus with Tab and pressing
                // Enter there.
                SendKeys.Send("{TAB}");
                SendKeys.Send("{ENTER}");
            }
        }

        /// <summary>
        /// Gets values from the controls into the data class fields and inserts or updates the record.
        /// On success closes the form, otherwise shows the error.
        /// </summary>
        public override void UpdateBtn()
        {
            // Must be reset before base.UpdateBtn, since ErrTrapping sets it while the controls
            // are read. A stale true value would block every later save.
            ErrCtrl = false;
            // base.UpdateBtn reads the controls by datafield and may call ErrTrapping while it
            // does. It returns an object whose properties hold the new values.
            object MyFields = base.UpdateBtn(dataclass.Fields); // has updated all Fields

            if (!ErrCtrl)
            {
                // Copies each property of the returned object onto the data class by name. The two
                // types must share property names, because GetProperty returns null for a missing
                // name and SetValue would then throw.
                foreach (PropertyInfo property in MyFields.GetType().GetProperties())
                {
                    // For example, the Memo property of MyFields is written to
                    // dataclass.Fields.Memo. This is done for each public property the returned
                    // type exposes.
                    dataclass.Fields.GetType().GetProperty(property.Name).SetValue(dataclass.Fields, property.GetValue(MyFields));
                }

                string mret = "";
                // The same "new" marker used in LoadData picks Insert here.
                if (id.Equals("new"))
                {
                    mret = dataclass.Insert();
                }
                else
                {
                    mret = dataclass.Update();
                }

                // An empty return string means the insert or update succeeded. Any other text is
                // the error shown to the user.
                if (mret.Length == 0)
                {
                    // After the save, the key is read back from dataclass.Fields.id. id then stops
                    // being "new", so another save in this form would call Update.
                    megaText_id.megaTextBox.Text = dataclass.Fields.id;
                    id = megaText_id.megaTextBox.Text;
                    megaText_id.megaTextBox.Enabled = false;
                    // Hands the saved key back through the shared InputBoxText so the caller that
                    // opened this form can pick up the record.
                    Program.global.InputBoxText = id;
                    // The form closes only when the save returned an empty string. On an error the
                    // form stays open with its values.
                    this.Close();
                }
                else
                    MessageBox.Show(mret, "Σφάλμα !");
            }
        }
        //*********************************************
        public override void ErrTrapping(string err, string ctrl)
        {
            // Sets the flag that makes UpdateBtn skip the save after base validation reports an
            // error.
            ErrCtrl = true;
            // The warning text is built from a fixed word and does not change with err or ctrl.
            string word = "Τιμή";
            MessageBox.Show("Πρέπει να επιλέξετε μια σωστή " + word, "Προσοχή σφάλμα !");
        }
        //*********************************************
        public override void CustomizeMenu()
        {
            // The settings drop-down is built only when the form was opened with a default
            // conference. The shortcut menu below is always added.
            if (defCon != "")
            {
                ToolStripMenuItem frmSynFl = new ToolStripMenuItem("Διαχείριση επαφής");
                // Unlike the double-click handler, this opens the contact editor without a setting
                // name. It then reloads the details in the same way.
                frmSynFl.Click += (object sender, EventArgs e) =>
                {
                    if (megaFind_idSynFl.megaDisplay.Text.Trim().Length > 0)
                    {
                        new frmSynFl(megaFind_idSynFl.megaTextBox.Text, SynFl.TypeOfSynFl.Sxetizomenos).ShowDialog();
                        load_idSynFl();
                    }
                    else
                        MessageBox.Show("Πρέπει να έχετε επιλέξει επαφή στο πεδίο όνομα !", "Προσοχή !");
                };

                ToolStripMenuItem frmPelatisFl = new ToolStripMenuItem("Διαχείριση πελάτη (Φορέας)");
                frmPelatisFl.Click += (object sender, EventArgs e) =>
                {
                    SynFl SynFlv = new SynFl();
                    // Reads the record whose key is in the paying client field, so that its Kind
                    // can be checked before the editor opens.
                    SynFlv.Read(this.megaFind_IdSynKin.megaTextBox.Text);
                    // The client form opens only when the record in the client field has Kind id
                    // "1". Any other kind, including an empty field, shows the warning instead.
                    if (SynFlv.Fields.Kind.id == "1")
                        new frmSynFl(megaFind_IdSynKin.megaTextBox.Text, SynFl.TypeOfSynFl.Pelatis).ShowDialog();
                    else
                        MessageBox.Show("Δεν υπάρχει πελάτης στο πεδίο !", "Προσοχή !");
                };


                // Setting the client key raises that field's textChanged handler, which shows the
                // client's name.
                ToolStripMenuItem frmAutonomos = new ToolStripMenuItem("Αυτόνομη εγγραφή");
                frmAutonomos.Click += (object sender, EventArgs e) =>
                {
                    // Makes the contact pay for its own participation by copying its key into the
                    // client field.
                    this.megaFind_IdSynKin.megaTextBox.Text = this.megaFind_idSynFl.megaTextBox.Text;
                };
                ToolStripMenuItem frmNewSyn = new ToolStripMenuItem("Νέα επαφή");
                frmNewSyn.Click += (object sender, EventArgs e) =>
                {
                    NewSynFl();
                };
                ToolStripMenuItem frmNewPelatis = new ToolStripMenuItem("Νέος πελάτης");
                frmNewPelatis.Click += (object sender, EventArgs e) =>
                {
                    // Unlike NewSynFl, this does not put the saved client's key into any field.
                    new frmSynFl("new", SynFl.TypeOfSynFl.Pelatis).ShowDialog();
                };
                // The drop-down groups contact and client editing, then the self-pay action, then
                // creating a new client or contact.
                ToolStripDropDownButton settings = new ToolStripDropDownButton("Ρυθμίσεις");
                settings.DropDownItems.AddRange(new ToolStripItem[]
                {
                    frmSynFl,
                    frmPelatisFl,
                    new ToolStripSeparator(),
                    frmAutonomos,
                    new ToolStripSeparator(),
                    frmNewPelatis,
                    frmNewSyn,
                });
                //end dropbutton

                menu.Items.AddRange(new ToolStripItem[] { settings });
            }
            //# Tab Menu IDEN-PEDIA (OLA TA SHORT CUTS) #
            ToolStripMenuItem frmF1 = new ToolStripMenuItem("F1");
            frmF1.ShortcutKeys = Keys.F1;
            frmF1.Click += (object sender, EventArgs e) =>
            {
                // After the designer's SetChildIndex calls, the tab order is Page1, tabPage1,
                // tabPage2. Indexes 0 to 2 therefore match the tabs labelled F1, F2 and F3.
                tabControl1.SelectedIndex = 0;
            };

            ToolStripMenuItem frmF2 = new ToolStripMenuItem("F2");
            frmF2.ShortcutKeys = Keys.F2;
            frmF2.Click += (object sender, EventArgs e) =>
            {
                tabControl1.SelectedIndex = 1;
            };

            ToolStripMenuItem frmF3 = new ToolStripMenuItem("F3");
            frmF3.ShortcutKeys = Keys.F3;
            frmF3.Click += (object sender, EventArgs e) =>
            {
                tabControl1.SelectedIndex = 2;
            };

            ToolStripMenuItem frmF4 = new ToolStripMenuItem("F4");
            frmF4.ShortcutKeys = Keys.F4;
            frmF4.Click += (object sender, EventArgs e) =>
            {
                tabControl1.SelectedIndex = 3;
            };

            ToolStripMenuItem frmF6 = new ToolStripMenuItem("F6");
            frmF6.ShortcutKeys = Keys.F6;
            frmF6.Click += (object sender, EventArgs e) =>
            {
                // F6 works even when the settings drop-down was not built, because this shortcut
                // menu is added in every case.
                NewSynFl();
            };

            // The drop-down is hidden, so these items are reached only through their F-key
            // shortcuts: F1 to F4 select tabs 0 to 3, and F6 creates a contact.
            ToolStripDropDownButton iden = new ToolStripDropDownButton("SK");
            iden.Visible = false;
            iden.DropDownItems.AddRange(new ToolStripItem[]
            {
                        frmF1,
                        frmF2,
                        frmF3,
                        frmF4,
                        frmF6,
            });
            menu.Items.AddRange(new ToolStripItem[] { iden });
            //#END IDEN-PEDIA # 
        }
        //------------------------------------------------------------------------
        public void NewSynFl()
        {
            // The new contact editor opens as a modal dialog, so the checks below run only after
            // it closes.
            new frmSynFl("new", SynFl.TypeOfSynFl.Sxetizomenos).ShowDialog();
            // Relies on frmSynFl leaving the new contact's key in InputBoxText. An empty value
            // means nothing was saved. An empty contact field is filled without asking; a filled
            // one is replaced only after the user confirms.
            if (Program.global.InputBoxText.Length > 0)
                if (megaFind_idSynFl.megaTextBox.Text.Length == 0)
                    megaFind_idSynFl.megaTextBox.Text = Program.global.InputBoxText;
                else
                {
                    // The new contact is read here only to show its name in the confirmation
                    // prompt.
                    SynFl SynFlv = new SynFl();
                    SynFlv.Read(Program.global.InputBoxText);
                    if (MessageBox.Show("Θέλετε να μεταφέρω τον " + SynFlv.Fields.Name +
                        " στο πεδίο επαφής της συμμετοχής ;", "Προσοχή !", MessageBoxButtons.YesNo) == DialogResult.Yes)
                        megaFind_idSynFl.megaTextBox.Text = Program.global.InputBoxText;
                }
        }
        /// <summary>
        /// Remembers the selected value, reopens the lookup editor, rebinds the list and restores
        /// the selection. Any exception, including a null SelectedValue, is caught and ignored,
        /// leaving the combo as it was.
        /// </summary>
        private void CallfrmPinFl(FilPin.TypeOfPin MyType, ComboBox MyCombo)
        {
            try
            {
                // The current selection is read before the editor opens, so it can be restored
                // after the list is rebuilt.
                string tmp_selected = MyCombo.SelectedValue.ToString();
                CallForms.CallPinFrm MyFrm = new CallForms.CallPinFrm(MyType);
                MyFrm.ShowDialog();
                // Rebinds the combo to a fresh read of the list for the same type, so entries
                // added or changed in the editor appear.
                MyCombo.DataSource = new FilPin("%").ReadZoom(MyType);
                // Selects the remembered value again in the rebuilt list.
                new AlphaFramework().setSI_Combos(MyCombo, tmp_selected);
            }
            catch { }
        }
        //*********************************
        private void setFormsGlobals()
        {
            // Must run after InitializeComponent, whose own Name assignment it repeats. BO and EXE
            // are taken from the program-wide globals.
            this.Name = "frmParticipations";

            // BO and EXE are copied from the program-wide globals when the form is constructed.
            BO = Program.global.BO_Global;
            EXE = Program.global.Exe_Global;
        }
        //*************************
        protected override void Dispose(bool disposing)
        {
            // The components container is disposed only on an explicit Dispose and only when it
            // exists.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            // The base form's own disposal runs in both the disposing and the non-disposing case.
            base.Dispose(disposing);
        }
        //*************************
        private void InitializeComponent()
        {
            this.tabPage1 = new System.Windows.Forms.TabPage();
            this.tableLayoutPanel3 = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanel5 = new System.Windows.Forms.TableLayoutPanel();
            this.megaText_CD = new templates.UserControls.megaText();
            this.checkBox_CD = new System.Windows.Forms.CheckBox();
            this.megaDate_RegistryDate = new templates.UserControls.megaDate();
            this.megaText_PE = new templates.UserControls.megaText();
            this.checkBox_PE = new System.Windows.Forms.CheckBox();
            this.megaText_Idiotita = new templates.UserControls.megaText();
            this.megaText_Paid = new templates.UserControls.megaText();
            this.megaDate_KinRegistryDate = new templates.UserControls.megaDate();
            this.megaText_Summary = new templates.UserControls.megaText();
            this.checkBox_Paid = new System.Windows.Forms.CheckBox();
            this.megaText_ABSTR = new templates.UserControls.megaText();
            this.megaFind_IdSynKin = new templates.UserControls.megaFind();
            this.tabPage2 = new System.Windows.Forms.TabPage();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanel2 = new System.Windows.Forms.TableLayoutPanel();
            this.megaCombo_Status = new templates.UserControls.megaCombo();
            this.megaText_id = new templates.UserControls.megaText();
            this.megaFind_idConFl = new templates.UserControls.megaFind();
            this.megaText_Memo = new templates.UserControls.megaText();
            this.tableLayoutPanel6 = new System.Windows.Forms.TableLayoutPanel();
            this.megaFind_idSynFl = new templates.UserControls.megaFind();
            this.tableLayoutPanel7 = new System.Windows.Forms.TableLayoutPanel();
            this.megaText_PIS = new templates.UserControls.megaText();
            this.megaText_YLI = new templates.UserControls.megaText();
            this.megaText_PAR = new templates.UserControls.megaText();
            this.megaText_OMI = new templates.UserControls.megaText();
            this.checkBox_PIS = new System.Windows.Forms.CheckBox();
            this.checkBox_YLI = new System.Windows.Forms.CheckBox();
            this.checkBox_PAR = new System.Windows.Forms.CheckBox();
            this.checkBox_OMI = new System.Windows.Forms.CheckBox();
            this.megaText_Thesi2 = new templates.UserControls.megaText();
            this.megaText_Thesi1 = new templates.UserControls.megaText();
            this.megaText_Thesi = new templates.UserControls.megaText();
            this.megaText_Eidikotita = new templates.UserControls.megaText();
            this.megaText_Ergodotis = new templates.UserControls.megaText();
            this.megaText_eMail = new templates.UserControls.megaText();
            this.megaText_PhoneNo = new templates.UserControls.megaText();
            this.megaText_Address = new templates.UserControls.megaText();
            this.megaText_PhoneNoJob = new templates.UserControls.megaText();
            this.megaText_AddressJob = new templates.UserControls.megaText();
            this.megaText_Idiotita1 = new templates.UserControls.megaText();
            this.tabControl1.SuspendLayout();
            this.Page1.SuspendLayout();
            this.tabPage1.SuspendLayout();
            this.tableLayoutPanel3.SuspendLayout();
            this.tableLayoutPanel5.SuspendLayout();
            this.tabPage2.SuspendLayout();
            this.tableLayoutPanel1.SuspendLayout();
            this.tableLayoutPanel2.SuspendLayout();
            this.tableLayoutPanel6.SuspendLayout();
            this.tableLayoutPanel7.SuspendLayout();
            this.SuspendLayout();
            // 
            // tabControl1
            // 
            this.tabControl1.Controls.Add(this.tabPage1);
            this.tabControl1.Controls.Add(this.tabPage2);
            this.tabControl1.Size = new System.Drawing.Size(698, 535);
            this.tabControl1.Controls.SetChildIndex(this.tabPage2, 0);
            this.tabControl1.Controls.SetChildIndex(this.tabPage1, 0);
            this.tabControl1.Controls.SetChildIndex(this.Page1, 0);
            // 
            // Page1
            // 
            this.Page1.Controls.Add(this.tableLayoutPanel6);
            this.Page1.Size = new System.Drawing.Size(690, 509);
            this.Page1.Text = "Συμμετέχων (F1)";
            // 
            // tabPage1
            // 
            this.tabPage1.Controls.Add(this.tableLayoutPanel3);
            this.tabPage1.Location = new System.Drawing.Point(4, 22);
            this.tabPage1.Name = "tabPage1";
            this.tabPage1.Size = new System.Drawing.Size(690, 442);
            this.tabPage1.TabIndex = 3;
            this.tabPage1.Text = "Συμμετοχή (F2)";
            this.tabPage1.UseVisualStyleBackColor = true;
            // 
            // tableLayoutPanel3
            // 
            this.tableLayoutPanel3.ColumnCount = 1;
            this.tableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanel3.Controls.Add(this.tableLayoutPanel5, 0, 1);
            this.tableLayoutPanel3.Controls.Add(this.megaFind_IdSynKin, 0, 0);
            this.tableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel3.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel3.Name = "tableLayoutPanel3";
            this.tableLayoutPanel3.RowCount = 2;
            this.tableLayoutPanel3.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel3.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tableLayoutPanel3.Size = new System.Drawing.Size(690, 442);
            this.tableLayoutPanel3.TabIndex = 0;
            // 
            // tableLayoutPanel5
            // 
            this.tableLayoutPanel5.ColumnCount = 2;
            this.tableLayoutPanel5.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel5.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel5.Controls.Add(this.megaText_CD, 0, 5);
            this.tableLayoutPanel5.Controls.Add(this.checkBox_CD, 0, 3);
            this.tableLayoutPanel5.Controls.Add(this.megaDate_RegistryDate, 0, 0);
            this.tableLayoutPanel5.Controls.Add(this.megaText_PE, 0, 4);
            this.tableLayoutPanel5.Controls.Add(this.checkBox_PE, 0, 1);
            this.tableLayoutPanel5.Controls.Add(this.megaText_Idiotita, 1, 1);
            this.tableLayoutPanel5.Controls.Add(this.megaText_Paid, 1, 4);
            this.tableLayoutPanel5.Controls.Add(this.megaDate_KinRegistryDate, 1, 0);
            this.tableLayoutPanel5.Controls.Add(this.megaText_Summary, 1, 2);
            this.tableLayoutPanel5.Controls.Add(this.checkBox_Paid, 1, 3);
            this.tableLayoutPanel5.Controls.Add(this.megaText_ABSTR, 0, 2);
            this.tableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel5.Location = new System.Drawing.Point(3, 58);
            this.tableLayoutPanel5.Name = "tableLayoutPanel5";
            this.tableLayoutPanel5.RowCount = 6;
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel5.Size = new System.Drawing.Size(684, 448);
            this.tableLayoutPanel5.TabIndex = 26;
            // 
            // megaText_CD
            // 
            this.megaText_CD.AutoSize = true;
            this.megaText_CD.datafield = "CD";
            this.megaText_CD.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_CD.Location = new System.Drawing.Point(3, 278);
            this.megaText_CD.Name = "megaText_CD";
            this.megaText_CD.Size = new System.Drawing.Size(336, 46);
            this.megaText_CD.TabIndex = 11;
            this.megaText_CD.Text_Default = null;
            this.megaText_CD.Text_Height = 20;
            this.megaText_CD.Text_IsNumber = false;
            this.megaText_CD.Text_Label = "megaLabel_CD";
            this.megaText_CD.Text_MaxLength = 32767;
            this.megaText_CD.Text_Multiline = false;
            this.megaText_CD.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_CD.Text_Textbox = "";
            this.megaText_CD.Visible = false;
            // 
            // checkBox_CD
            // 
            this.checkBox_CD.AutoSize = true;
            this.checkBox_CD.Dock = System.Windows.Forms.DockStyle.Fill;
            this.checkBox_CD.Location = new System.Drawing.Point(3, 168);
            this.checkBox_CD.Name = "checkBox_CD";
            this.checkBox_CD.Size = new System.Drawing.Size(336, 49);
            this.checkBox_CD.TabIndex = 10;
            this.checkBox_CD.Text = "Να μην συμπεριλαμβάνεται στα στατιστικά";
            this.checkBox_CD.UseVisualStyleBackColor = true;
            this.checkBox_CD.CheckedChanged += new System.EventHandler(this.checkBox_CD_CheckedChanged);
            // 
            // megaDate_RegistryDate
            // 
            this.megaDate_RegistryDate.AutoSize = true;
            this.megaDate_RegistryDate.datafield = "RegistryDate";
            this.megaDate_RegistryDate.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaDate_RegistryDate.Location = new System.Drawing.Point(3, 3);
            this.megaDate_RegistryDate.Name = "megaDate_RegistryDate";
            this.megaDate_RegistryDate.Size = new System.Drawing.Size(336, 46);
            this.megaDate_RegistryDate.TabIndex = 1;
            this.megaDate_RegistryDate.Text_Datebox = new System.DateTime(2017, 9, 19, 13, 49, 28, 980);
            this.megaDate_RegistryDate.Text_Label = "Ημερομηνία δήλωσης συμμετοχής";
            // 
            // megaText_PE
            // 
            this.megaText_PE.AutoSize = true;
            this.megaText_PE.datafield = "PE";
            this.megaText_PE.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_PE.Location = new System.Drawing.Point(3, 223);
            this.megaText_PE.Name = "megaText_PE";
            this.megaText_PE.Size = new System.Drawing.Size(336, 46);
            this.megaText_PE.TabIndex = 8;
            this.megaText_PE.Text_Default = null;
            this.megaText_PE.Text_Height = 20;
            this.megaText_PE.Text_IsNumber = false;
            this.megaText_PE.Text_Label = "megaLabel_PE";
            this.megaText_PE.Text_MaxLength = 32767;
            this.megaText_PE.Text_Multiline = false;
            this.megaText_PE.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_PE.Text_Textbox = "";
            this.megaText_PE.Visible = false;
            // 
            // checkBox_PE
            // 
            this.checkBox_PE.AutoSize = true;
            this.checkBox_PE.Dock = System.Windows.Forms.DockStyle.Fill;
            this.checkBox_PE.Location = new System.Drawing.Point(3, 58);
            this.checkBox_PE.Name = "checkBox_PE";
            this.checkBox_PE.Size = new System.Drawing.Size(336, 49);
            this.checkBox_PE.TabIndex = 3;
            this.checkBox_PE.Text = "ΠΕ";
            this.checkBox_PE.UseVisualStyleBackColor = true;
            this.checkBox_PE.CheckedChanged += new System.EventHandler(this.checkBox_PE_CheckedChanged);
            // 
            // megaText_Idiotita
            // 
            this.megaText_Idiotita.AutoSize = true;
            this.megaText_Idiotita.datafield = "";
            this.megaText_Idiotita.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Idiotita.Location = new System.Drawing.Point(345, 58);
            this.megaText_Idiotita.Name = "megaText_Idiotita";
            this.megaText_Idiotita.Size = new System.Drawing.Size(336, 46);
            this.megaText_Idiotita.TabIndex = 4;
            this.megaText_Idiotita.Text_Default = null;
            this.megaText_Idiotita.Text_Height = 20;
            this.megaText_Idiotita.Text_IsNumber = false;
            this.megaText_Idiotita.Text_Label = "Ιδιότητα";
            this.megaText_Idiotita.Text_MaxLength = 32767;
            this.megaText_Idiotita.Text_Multiline = false;
            this.megaText_Idiotita.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Idiotita.Text_Textbox = "";
            // 
            // megaText_Paid
            // 
            this.megaText_Paid.AutoSize = true;
            this.megaText_Paid.datafield = "Paid";
            this.megaText_Paid.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Paid.Location = new System.Drawing.Point(345, 223);
            this.megaText_Paid.Name = "megaText_Paid";
            this.megaText_Paid.Size = new System.Drawing.Size(336, 46);
            this.megaText_Paid.TabIndex = 9;
            this.megaText_Paid.Text_Default = null;
            this.megaText_Paid.Text_Height = 20;
            this.megaText_Paid.Text_IsNumber = false;
            this.megaText_Paid.Text_Label = "megaLabel_Paid";
            this.megaText_Paid.Text_MaxLength = 32767;
            this.megaText_Paid.Text_Multiline = false;
            this.megaText_Paid.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Paid.Text_Textbox = "";
            this.megaText_Paid.Visible = false;
            // 
            // megaDate_KinRegistryDate
            // 
            this.megaDate_KinRegistryDate.AutoSize = true;
            this.megaDate_KinRegistryDate.datafield = "KinRegistryDate";
            this.megaDate_KinRegistryDate.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaDate_KinRegistryDate.Location = new System.Drawing.Point(345, 3);
            this.megaDate_KinRegistryDate.Name = "megaDate_KinRegistryDate";
            this.megaDate_KinRegistryDate.Size = new System.Drawing.Size(336, 46);
            this.megaDate_KinRegistryDate.TabIndex = 2;
            this.megaDate_KinRegistryDate.Text_Datebox = new System.DateTime(2017, 9, 19, 13, 49, 28, 980);
            this.megaDate_KinRegistryDate.Text_Label = "Ημερομηνία πληρωμής";
            // 
            // megaText_Summary
            // 
            this.megaText_Summary.AutoSize = true;
            this.megaText_Summary.datafield = "Summary";
            this.megaText_Summary.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Summary.Location = new System.Drawing.Point(345, 113);
            this.megaText_Summary.Name = "megaText_Summary";
            this.megaText_Summary.Size = new System.Drawing.Size(336, 46);
            this.megaText_Summary.TabIndex = 6;
            this.megaText_Summary.Text_Default = null;
            this.megaText_Summary.Text_Height = 20;
            this.megaText_Summary.Text_IsNumber = true;
            this.megaText_Summary.Text_Label = "Ποσό";
            this.megaText_Summary.Text_MaxLength = 32767;
            this.megaText_Summary.Text_Multiline = false;
            this.megaText_Summary.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Summary.Text_Textbox = "";
            // 
            // checkBox_Paid
            // 
            this.checkBox_Paid.AutoSize = true;
            this.checkBox_Paid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.checkBox_Paid.Location = new System.Drawing.Point(345, 168);
            this.checkBox_Paid.Name = "checkBox_Paid";
            this.checkBox_Paid.Size = new System.Drawing.Size(336, 49);
            this.checkBox_Paid.TabIndex = 7;
            this.checkBox_Paid.Text = "Paid";
            this.checkBox_Paid.UseVisualStyleBackColor = true;
            this.checkBox_Paid.CheckedChanged += new System.EventHandler(this.checkBox_Paid_CheckedChanged);
            // 
            // megaText_ABSTR
            // 
            this.megaText_ABSTR.AutoSize = true;
            this.megaText_ABSTR.datafield = "__ABSTR";
            this.megaText_ABSTR.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_ABSTR.Location = new System.Drawing.Point(3, 113);
            this.megaText_ABSTR.Name = "megaText_ABSTR";
            this.megaText_ABSTR.Size = new System.Drawing.Size(336, 46);
            this.megaText_ABSTR.TabIndex = 5;
            this.megaText_ABSTR.Text_Default = null;
            this.megaText_ABSTR.Text_Height = 20;
            this.megaText_ABSTR.Text_IsNumber = false;
            this.megaText_ABSTR.Text_Label = "ABSTR";
            this.megaText_ABSTR.Text_MaxLength = 32767;
            this.megaText_ABSTR.Text_Multiline = false;
            this.megaText_ABSTR.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_ABSTR.Text_Textbox = "";
            // 
            // megaFind_IdSynKin
            // 
            this.megaFind_IdSynKin.CallForm = null;
            this.megaFind_IdSynKin.datafield = "idSynKin";
            this.megaFind_IdSynKin.DisplayMember = "Name";
            this.megaFind_IdSynKin.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaFind_IdSynKin.Location = new System.Drawing.Point(3, 3);
            this.megaFind_IdSynKin.Name = "megaFind_IdSynKin";
            this.megaFind_IdSynKin.Size = new System.Drawing.Size(684, 46);
            this.megaFind_IdSynKin.TabIndex = 25;
            this.megaFind_IdSynKin.Text_Default = null;
            this.megaFind_IdSynKin.Text_Height = 20;
            this.megaFind_IdSynKin.Text_Label = "Κάλυψη από (πελάτη)";
            this.megaFind_IdSynKin.Text_MaxLength = 32767;
            this.megaFind_IdSynKin.Text_Multiline = false;
            this.megaFind_IdSynKin.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaFind_IdSynKin.Text_Textbox = "";
            this.megaFind_IdSynKin.ValueMember = "id";
            this.megaFind_IdSynKin.megaTextBox_textChanged += new System.EventHandler(this.megaFind_IdSynKin_megaTextBox_textChanged);
            // 
            // tabPage2
            // 
            this.tabPage2.Controls.Add(this.tableLayoutPanel1);
            this.tabPage2.Location = new System.Drawing.Point(4, 22);
            this.tabPage2.Name = "tabPage2";
            this.tabPage2.Size = new System.Drawing.Size(690, 442);
            this.tabPage2.TabIndex = 4;
            this.tabPage2.Text = "Λοιπά (F3)";
            this.tabPage2.UseVisualStyleBackColor = true;
            // 
            // tableLayoutPanel1
            // 
            this.tableLayoutPanel1.ColumnCount = 1;
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanel1.Controls.Add(this.tableLayoutPanel2, 0, 2);
            this.tableLayoutPanel1.Controls.Add(this.megaFind_idConFl, 0, 1);
            this.tableLayoutPanel1.Controls.Add(this.megaText_Memo, 0, 0);
            this.tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 3;
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 330F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 151F));
            this.tableLayoutPanel1.Size = new System.Drawing.Size(690, 442);
            this.tableLayoutPanel1.TabIndex = 2;
            // 
            // tableLayoutPanel2
            // 
            this.tableLayoutPanel2.ColumnCount = 2;
            this.tableLayoutPanel2.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel2.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel2.Controls.Add(this.megaCombo_Status, 1, 0);
            this.tableLayoutPanel2.Controls.Add(this.megaText_id, 0, 0);
            this.tableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.tableLayoutPanel2.Location = new System.Drawing.Point(3, 395);
            this.tableLayoutPanel2.Name = "tableLayoutPanel2";
            this.tableLayoutPanel2.RowCount = 1;
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58F));
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58F));
            this.tableLayoutPanel2.Size = new System.Drawing.Size(684, 58);
            this.tableLayoutPanel2.TabIndex = 16;
            // 
            // megaCombo_Status
            // 
            this.megaCombo_Status.AutoSize = true;
            this.megaCombo_Status.datafield = "Status";
            this.megaCombo_Status.DataSource = null;
            this.megaCombo_Status.DisplayMember = "Name";
            this.megaCombo_Status.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Status.Location = new System.Drawing.Point(345, 3);
            this.megaCombo_Status.Name = "megaCombo_Status";
            this.megaCombo_Status.Size = new System.Drawing.Size(336, 47);
            this.megaCombo_Status.TabIndex = 3;
            this.megaCombo_Status.Text_Label = "Status";
            this.megaCombo_Status.Text_Textbox = "";
            this.megaCombo_Status.ValueMember = "id";
            // 
            // megaText_id
            // 
            this.megaText_id.AutoSize = true;
            this.megaText_id.datafield = "id";
            this.megaText_id.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_id.Location = new System.Drawing.Point(3, 3);
            this.megaText_id.Name = "megaText_id";
            this.megaText_id.Size = new System.Drawing.Size(336, 46);
            this.megaText_id.TabIndex = 2;
            this.megaText_id.Text_Default = null;
            this.megaText_id.Text_Height = 20;
            this.megaText_id.Text_IsNumber = false;
            this.megaText_id.Text_Label = "κωδικός συμμετοχής (voucher)";
            this.megaText_id.Text_MaxLength = 51;
            this.megaText_id.Text_Multiline = false;
            this.megaText_id.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_id.Text_Textbox = "";
            // 
            // megaFind_idConFl
            // 
            this.megaFind_idConFl.CallForm = null;
            this.megaFind_idConFl.datafield = "idConFl";
            this.megaFind_idConFl.DisplayMember = "Name";
            this.megaFind_idConFl.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaFind_idConFl.Location = new System.Drawing.Point(3, 333);
            this.megaFind_idConFl.Name = "megaFind_idConFl";
            this.megaFind_idConFl.Size = new System.Drawing.Size(684, 46);
            this.megaFind_idConFl.TabIndex = 1;
            this.megaFind_idConFl.Text_Default = null;
            this.megaFind_idConFl.Text_Height = 20;
            this.megaFind_idConFl.Text_Label = "Συνέδριο";
            this.megaFind_idConFl.Text_MaxLength = 32767;
            this.megaFind_idConFl.Text_Multiline = false;
            this.megaFind_idConFl.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaFind_idConFl.Text_Textbox = "";
            this.megaFind_idConFl.ValueMember = "id";
            this.megaFind_idConFl.megaTextBox_textChanged += new System.EventHandler(this.megaFind_idConFl_megaTextBox_textChanged);
            // 
            // megaText_Memo
            // 
            this.megaText_Memo.AutoSize = true;
            this.megaText_Memo.datafield = "Memo";
            this.megaText_Memo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.megaText_Memo.Location = new System.Drawing.Point(3, 3);
            this.megaText_Memo.Name = "megaText_Memo";
            this.megaText_Memo.Size = new System.Drawing.Size(684, 324);
            this.megaText_Memo.TabIndex = 0;
            this.megaText_Memo.Text_Default = null;
            this.megaText_Memo.Text_Height = 295;
            this.megaText_Memo.Text_IsNumber = false;
            this.megaText_Memo.Text_Label = "σημειώσεις";
            this.megaText_Memo.Text_MaxLength = 1800;
            this.megaText_Memo.Text_Multiline = true;
            this.megaText_Memo.Text_ScrollBars = System.Windows.Forms.ScrollBars.Both;
            this.megaText_Memo.Text_Textbox = "";
            // 
            // tableLayoutPanel6
            // 
            this.tableLayoutPanel6.ColumnCount = 1;
            this.tableLayoutPanel6.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanel6.Controls.Add(this.megaFind_idSynFl, 0, 0);
            this.tableLayoutPanel6.Controls.Add(this.tableLayoutPanel7, 0, 2);
            this.tableLayoutPanel6.Controls.Add(this.megaText_Idiotita1, 0, 1);
            this.tableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel6.Location = new System.Drawing.Point(3, 3);
            this.tableLayoutPanel6.Name = "tableLayoutPanel6";
            this.tableLayoutPanel6.RowCount = 3;
            this.tableLayoutPanel6.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel6.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel6.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanel6.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel6.Size = new System.Drawing.Size(684, 503);
            this.tableLayoutPanel6.TabIndex = 0;
            // 
            // megaFind_idSynFl
            // 
            this.megaFind_idSynFl.CallForm = null;
            this.megaFind_idSynFl.datafield = "idSynFl";
            this.megaFind_idSynFl.DisplayMember = "Name";
            this.megaFind_idSynFl.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaFind_idSynFl.Location = new System.Drawing.Point(3, 3);
            this.megaFind_idSynFl.Name = "megaFind_idSynFl";
            this.megaFind_idSynFl.Size = new System.Drawing.Size(678, 46);
            this.megaFind_idSynFl.TabIndex = 0;
            this.megaFind_idSynFl.Text_Default = null;
            this.megaFind_idSynFl.Text_Height = 20;
            this.megaFind_idSynFl.Text_Label = "Επαφή";
            this.megaFind_idSynFl.Text_MaxLength = 32767;
            this.megaFind_idSynFl.Text_Multiline = false;
            this.megaFind_idSynFl.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaFind_idSynFl.Text_Textbox = "";
            this.megaFind_idSynFl.ValueMember = "id";
            this.megaFind_idSynFl.megaTextBox_textChanged += new System.EventHandler(this.megaFind_idSynFl_megaTextBox_textChanged);
            this.megaFind_idSynFl.DoubleClick += new System.EventHandler(this.megaText_DoubleClick);
            // 
            // tableLayoutPanel7
            // 
            this.tableLayoutPanel7.ColumnCount = 2;
            this.tableLayoutPanel7.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel7.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel7.Controls.Add(this.megaText_PIS, 0, 8);
            this.tableLayoutPanel7.Controls.Add(this.megaText_YLI, 0, 8);
            this.tableLayoutPanel7.Controls.Add(this.megaText_PAR, 1, 7);
            this.tableLayoutPanel7.Controls.Add(this.megaText_OMI, 0, 7);
            this.tableLayoutPanel7.Controls.Add(this.checkBox_PIS, 1, 6);
            this.tableLayoutPanel7.Controls.Add(this.checkBox_YLI, 0, 6);
            this.tableLayoutPanel7.Controls.Add(this.checkBox_PAR, 1, 5);
            this.tableLayoutPanel7.Controls.Add(this.checkBox_OMI, 0, 5);
            this.tableLayoutPanel7.Controls.Add(this.megaText_Thesi2, 1, 1);
            this.tableLayoutPanel7.Controls.Add(this.megaText_Thesi1, 0, 1);
            this.tableLayoutPanel7.Controls.Add(this.megaText_Thesi, 1, 0);
            this.tableLayoutPanel7.Controls.Add(this.megaText_Eidikotita, 0, 0);
            this.tableLayoutPanel7.Controls.Add(this.megaText_Ergodotis, 1, 2);
            this.tableLayoutPanel7.Controls.Add(this.megaText_eMail, 0, 2);
            this.tableLayoutPanel7.Controls.Add(this.megaText_PhoneNo, 0, 4);
            this.tableLayoutPanel7.Controls.Add(this.megaText_Address, 1, 4);
            this.tableLayoutPanel7.Controls.Add(this.megaText_PhoneNoJob, 0, 3);
            this.tableLayoutPanel7.Controls.Add(this.megaText_AddressJob, 1, 3);
            this.tableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel7.Location = new System.Drawing.Point(3, 113);
            this.tableLayoutPanel7.Name = "tableLayoutPanel7";
            this.tableLayoutPanel7.RowCount = 9;
            this.tableLayoutPanel7.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel7.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel7.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel7.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel7.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel7.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel7.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel7.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8F));
            this.tableLayoutPanel7.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32F));
            this.tableLayoutPanel7.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel7.Size = new System.Drawing.Size(678, 387);
            this.tableLayoutPanel7.TabIndex = 15;
            // 
            // megaText_PIS
            // 
            this.megaText_PIS.AutoSize = true;
            this.megaText_PIS.datafield = "PIS";
            this.megaText_PIS.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_PIS.Location = new System.Drawing.Point(3, 396);
            this.megaText_PIS.Name = "megaText_PIS";
            this.megaText_PIS.Size = new System.Drawing.Size(333, 26);
            this.megaText_PIS.TabIndex = 24;
            this.megaText_PIS.Text_Default = null;
            this.megaText_PIS.Text_Height = 20;
            this.megaText_PIS.Text_IsNumber = false;
            this.megaText_PIS.Text_Label = "megaLabel_PIS";
            this.megaText_PIS.Text_MaxLength = 32767;
            this.megaText_PIS.Text_Multiline = false;
            this.megaText_PIS.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_PIS.Text_Textbox = "";
            this.megaText_PIS.Visible = false;
            // 
            // megaText_YLI
            // 
            this.megaText_YLI.AutoSize = true;
            this.megaText_YLI.datafield = "YLI";
            this.megaText_YLI.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_YLI.Location = new System.Drawing.Point(342, 396);
            this.megaText_YLI.Name = "megaText_YLI";
            this.megaText_YLI.Size = new System.Drawing.Size(333, 26);
            this.megaText_YLI.TabIndex = 23;
            this.megaText_YLI.Text_Default = null;
            this.megaText_YLI.Text_Height = 20;
            this.megaText_YLI.Text_IsNumber = false;
            this.megaText_YLI.Text_Label = "megaLabel_YLI";
            this.megaText_YLI.Text_MaxLength = 32767;
            this.megaText_YLI.Text_Multiline = false;
            this.megaText_YLI.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_YLI.Text_Textbox = "";
            this.megaText_YLI.Visible = false;
            // 
            // megaText_PAR
            // 
            this.megaText_PAR.AutoSize = true;
            this.megaText_PAR.datafield = "PAR";
            this.megaText_PAR.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_PAR.Location = new System.Drawing.Point(342, 388);
            this.megaText_PAR.Name = "megaText_PAR";
            this.megaText_PAR.Size = new System.Drawing.Size(333, 2);
            this.megaText_PAR.TabIndex = 22;
            this.megaText_PAR.Text_Default = null;
            this.megaText_PAR.Text_Height = 20;
            this.megaText_PAR.Text_IsNumber = false;
            this.megaText_PAR.Text_Label = "megaLabel_PAR";
            this.megaText_PAR.Text_MaxLength = 32767;
            this.megaText_PAR.Text_Multiline = false;
            this.megaText_PAR.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_PAR.Text_Textbox = "";
            this.megaText_PAR.Visible = false;
            // 
            // megaText_OMI
            // 
            this.megaText_OMI.AutoSize = true;
            this.megaText_OMI.datafield = "OMI";
            this.megaText_OMI.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_OMI.Location = new System.Drawing.Point(3, 388);
            this.megaText_OMI.Name = "megaText_OMI";
            this.megaText_OMI.Size = new System.Drawing.Size(333, 2);
            this.megaText_OMI.TabIndex = 21;
            this.megaText_OMI.Text_Default = null;
            this.megaText_OMI.Text_Height = 20;
            this.megaText_OMI.Text_IsNumber = false;
            this.megaText_OMI.Text_Label = "megaText_OMI";
            this.megaText_OMI.Text_MaxLength = 32767;
            this.megaText_OMI.Text_Multiline = false;
            this.megaText_OMI.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_OMI.Text_Textbox = "";
            this.megaText_OMI.Visible = false;
            // 
            // checkBox_PIS
            // 
            this.checkBox_PIS.AutoSize = true;
            this.checkBox_PIS.Dock = System.Windows.Forms.DockStyle.Fill;
            this.checkBox_PIS.Location = new System.Drawing.Point(342, 333);
            this.checkBox_PIS.Name = "checkBox_PIS";
            this.checkBox_PIS.Size = new System.Drawing.Size(333, 49);
            this.checkBox_PIS.TabIndex = 15;
            this.checkBox_PIS.Text = "ΠΙΣ";
            this.checkBox_PIS.UseVisualStyleBackColor = true;
            this.checkBox_PIS.CheckedChanged += new System.EventHandler(this.checkBox_PIS_CheckedChanged);
            // 
            // checkBox_YLI
            // 
            this.checkBox_YLI.AutoSize = true;
            this.checkBox_YLI.Dock = System.Windows.Forms.DockStyle.Fill;
            this.checkBox_YLI.Location = new System.Drawing.Point(3, 333);
            this.checkBox_YLI.Name = "checkBox_YLI";
            this.checkBox_YLI.Size = new System.Drawing.Size(333, 49);
            this.checkBox_YLI.TabIndex = 14;
            this.checkBox_YLI.Text = "YΛΙ";
            this.checkBox_YLI.UseVisualStyleBackColor = true;
            this.checkBox_YLI.CheckedChanged += new System.EventHandler(this.checkBox_YLI_CheckedChanged);
            // 
            // checkBox_PAR
            // 
            this.checkBox_PAR.AutoSize = true;
            this.checkBox_PAR.Dock = System.Windows.Forms.DockStyle.Fill;
            this.checkBox_PAR.Location = new System.Drawing.Point(342, 278);
            this.checkBox_PAR.Name = "checkBox_PAR";
            this.checkBox_PAR.Size = new System.Drawing.Size(333, 49);
            this.checkBox_PAR.TabIndex = 13;
            this.checkBox_PAR.Text = "ΠΑΡ";
            this.checkBox_PAR.UseVisualStyleBackColor = true;
            this.checkBox_PAR.CheckedChanged += new System.EventHandler(this.checkBox_PAR_CheckedChanged);
            // 
            // checkBox_OMI
            // 
            this.checkBox_OMI.AutoSize = true;
            this.checkBox_OMI.Dock = System.Windows.Forms.DockStyle.Fill;
            this.checkBox_OMI.Location = new System.Drawing.Point(3, 278);
            this.checkBox_OMI.Name = "checkBox_OMI";
            this.checkBox_OMI.Size = new System.Drawing.Size(333, 49);
            this.checkBox_OMI.TabIndex = 12;
            this.checkBox_OMI.Text = "OMI";
            this.checkBox_OMI.UseVisualStyleBackColor = true;
            this.checkBox_OMI.CheckedChanged += new System.EventHandler(this.checkBox_OMI_CheckedChanged);
            // 
            // megaText_Thesi2
            // 
            this.megaText_Thesi2.AutoSize = true;
            this.megaText_Thesi2.datafield = "";
            this.megaText_Thesi2.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Thesi2.Location = new System.Drawing.Point(342, 58);
            this.megaText_Thesi2.Name = "megaText_Thesi2";
            this.megaText_Thesi2.Size = new System.Drawing.Size(333, 46);
            this.megaText_Thesi2.TabIndex = 5;
            this.megaText_Thesi2.Text_Default = null;
            this.megaText_Thesi2.Text_Height = 20;
            this.megaText_Thesi2.Text_IsNumber = false;
            this.megaText_Thesi2.Text_Label = "Τμήμα";
            this.megaText_Thesi2.Text_MaxLength = 32767;
            this.megaText_Thesi2.Text_Multiline = false;
            this.megaText_Thesi2.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Thesi2.Text_Textbox = "";
            this.megaText_Thesi2.DoubleClick += new System.EventHandler(this.megaText_DoubleClick);
            // 
            // megaText_Thesi1
            // 
            this.megaText_Thesi1.AutoSize = true;
            this.megaText_Thesi1.datafield = "";
            this.megaText_Thesi1.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Thesi1.Location = new System.Drawing.Point(3, 58);
            this.megaText_Thesi1.Name = "megaText_Thesi1";
            this.megaText_Thesi1.Size = new System.Drawing.Size(333, 46);
            this.megaText_Thesi1.TabIndex = 4;
            this.megaText_Thesi1.Text_Default = null;
            this.megaText_Thesi1.Text_Height = 20;
            this.megaText_Thesi1.Text_IsNumber = false;
            this.megaText_Thesi1.Text_Label = "Θεση 1";
            this.megaText_Thesi1.Text_MaxLength = 32767;
            this.megaText_Thesi1.Text_Multiline = false;
            this.megaText_Thesi1.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Thesi1.Text_Textbox = "";
            this.megaText_Thesi1.DoubleClick += new System.EventHandler(this.megaText_DoubleClick);
            // 
            // megaText_Thesi
            // 
            this.megaText_Thesi.AutoSize = true;
            this.megaText_Thesi.datafield = "";
            this.megaText_Thesi.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Thesi.Location = new System.Drawing.Point(342, 3);
            this.megaText_Thesi.Name = "megaText_Thesi";
            this.megaText_Thesi.Size = new System.Drawing.Size(333, 46);
            this.megaText_Thesi.TabIndex = 3;
            this.megaText_Thesi.Text_Default = null;
            this.megaText_Thesi.Text_Height = 20;
            this.megaText_Thesi.Text_IsNumber = false;
            this.megaText_Thesi.Text_Label = "Θέση";
            this.megaText_Thesi.Text_MaxLength = 32767;
            this.megaText_Thesi.Text_Multiline = false;
            this.megaText_Thesi.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Thesi.Text_Textbox = "";
            this.megaText_Thesi.DoubleClick += new System.EventHandler(this.megaText_DoubleClick);
            // 
            // megaText_Eidikotita
            // 
            this.megaText_Eidikotita.AutoSize = true;
            this.megaText_Eidikotita.datafield = "";
            this.megaText_Eidikotita.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Eidikotita.Location = new System.Drawing.Point(3, 3);
            this.megaText_Eidikotita.Name = "megaText_Eidikotita";
            this.megaText_Eidikotita.Size = new System.Drawing.Size(333, 46);
            this.megaText_Eidikotita.TabIndex = 2;
            this.megaText_Eidikotita.Text_Default = null;
            this.megaText_Eidikotita.Text_Height = 20;
            this.megaText_Eidikotita.Text_IsNumber = false;
            this.megaText_Eidikotita.Text_Label = "Ειδικότητα";
            this.megaText_Eidikotita.Text_MaxLength = 32767;
            this.megaText_Eidikotita.Text_Multiline = false;
            this.megaText_Eidikotita.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Eidikotita.Text_Textbox = "";
            this.megaText_Eidikotita.DoubleClick += new System.EventHandler(this.megaText_DoubleClick);
            // 
            // megaText_Ergodotis
            // 
            this.megaText_Ergodotis.AutoSize = true;
            this.megaText_Ergodotis.datafield = "";
            this.megaText_Ergodotis.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Ergodotis.Location = new System.Drawing.Point(342, 113);
            this.megaText_Ergodotis.Name = "megaText_Ergodotis";
            this.megaText_Ergodotis.Size = new System.Drawing.Size(333, 46);
            this.megaText_Ergodotis.TabIndex = 7;
            this.megaText_Ergodotis.Text_Default = null;
            this.megaText_Ergodotis.Text_Height = 20;
            this.megaText_Ergodotis.Text_IsNumber = false;
            this.megaText_Ergodotis.Text_Label = "Φορέας";
            this.megaText_Ergodotis.Text_MaxLength = 200;
            this.megaText_Ergodotis.Text_Multiline = false;
            this.megaText_Ergodotis.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Ergodotis.Text_Textbox = "";
            this.megaText_Ergodotis.DoubleClick += new System.EventHandler(this.megaText_DoubleClick);
            // 
            // megaText_eMail
            // 
            this.megaText_eMail.AutoSize = true;
            this.megaText_eMail.datafield = "";
            this.megaText_eMail.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_eMail.Location = new System.Drawing.Point(3, 113);
            this.megaText_eMail.Name = "megaText_eMail";
            this.megaText_eMail.Size = new System.Drawing.Size(333, 46);
            this.megaText_eMail.TabIndex = 6;
            this.megaText_eMail.Text_Default = null;
            this.megaText_eMail.Text_Height = 20;
            this.megaText_eMail.Text_IsNumber = false;
            this.megaText_eMail.Text_Label = "eMail";
            this.megaText_eMail.Text_MaxLength = 200;
            this.megaText_eMail.Text_Multiline = false;
            this.megaText_eMail.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_eMail.Text_Textbox = "";
            this.megaText_eMail.DoubleClick += new System.EventHandler(this.megaText_DoubleClick);
            // 
            // megaText_PhoneNo
            // 
            this.megaText_PhoneNo.AutoSize = true;
            this.megaText_PhoneNo.datafield = "";
            this.megaText_PhoneNo.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_PhoneNo.Location = new System.Drawing.Point(3, 223);
            this.megaText_PhoneNo.Name = "megaText_PhoneNo";
            this.megaText_PhoneNo.Size = new System.Drawing.Size(333, 46);
            this.megaText_PhoneNo.TabIndex = 10;
            this.megaText_PhoneNo.Text_Default = null;
            this.megaText_PhoneNo.Text_Height = 20;
            this.megaText_PhoneNo.Text_IsNumber = false;
            this.megaText_PhoneNo.Text_Label = "τηλέφωνο";
            this.megaText_PhoneNo.Text_MaxLength = 200;
            this.megaText_PhoneNo.Text_Multiline = false;
            this.megaText_PhoneNo.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_PhoneNo.Text_Textbox = "";
            this.megaText_PhoneNo.DoubleClick += new System.EventHandler(this.megaText_DoubleClick);
            // 
            // megaText_Address
            // 
            this.megaText_Address.AutoSize = true;
            this.megaText_Address.datafield = "";
            this.megaText_Address.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Address.Location = new System.Drawing.Point(342, 223);
            this.megaText_Address.Name = "megaText_Address";
            this.megaText_Address.Size = new System.Drawing.Size(333, 46);
            this.megaText_Address.TabIndex = 11;
            this.megaText_Address.Text_Default = null;
            this.megaText_Address.Text_Height = 20;
            this.megaText_Address.Text_IsNumber = false;
            this.megaText_Address.Text_Label = "διεύθυνση";
            this.megaText_Address.Text_MaxLength = 200;
            this.megaText_Address.Text_Multiline = false;
            this.megaText_Address.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Address.Text_Textbox = "";
            this.megaText_Address.DoubleClick += new System.EventHandler(this.megaText_DoubleClick);
            // 
            // megaText_PhoneNoJob
            // 
            this.megaText_PhoneNoJob.AutoSize = true;
            this.megaText_PhoneNoJob.datafield = "";
            this.megaText_PhoneNoJob.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_PhoneNoJob.Location = new System.Drawing.Point(3, 168);
            this.megaText_PhoneNoJob.Name = "megaText_PhoneNoJob";
            this.megaText_PhoneNoJob.Size = new System.Drawing.Size(333, 46);
            this.megaText_PhoneNoJob.TabIndex = 8;
            this.megaText_PhoneNoJob.Text_Default = null;
            this.megaText_PhoneNoJob.Text_Height = 20;
            this.megaText_PhoneNoJob.Text_IsNumber = false;
            this.megaText_PhoneNoJob.Text_Label = "τηλέφωνο εργασίας";
            this.megaText_PhoneNoJob.Text_MaxLength = 200;
            this.megaText_PhoneNoJob.Text_Multiline = false;
            this.megaText_PhoneNoJob.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_PhoneNoJob.Text_Textbox = "";
            this.megaText_PhoneNoJob.DoubleClick += new System.EventHandler(this.megaText_DoubleClick);
            // 
            // megaText_AddressJob
            // 
            this.megaText_AddressJob.AutoSize = true;
            this.megaText_AddressJob.datafield = "";
            this.megaText_AddressJob.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_AddressJob.Location = new System.Drawing.Point(342, 168);
            this.megaText_AddressJob.Name = "megaText_AddressJob";
            this.megaText_AddressJob.Size = new System.Drawing.Size(333, 46);
            this.megaText_AddressJob.TabIndex = 9;
            this.megaText_AddressJob.Text_Default = null;
            this.megaText_AddressJob.Text_Height = 20;
            this.megaText_AddressJob.Text_IsNumber = false;
            this.megaText_AddressJob.Text_Label = "διεύθυνση εργασίας";
            this.megaText_AddressJob.Text_MaxLength = 200;
            this.megaText_AddressJob.Text_Multiline = false;
            this.megaText_AddressJob.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_AddressJob.Text_Textbox = "";
            this.megaText_AddressJob.DoubleClick += new System.EventHandler(this.megaText_DoubleClick);
            // 
            // megaText_Idiotita1
            // 
            this.megaText_Idiotita1.AutoSize = true;
            this.megaText_Idiotita1.datafield = "";
            this.megaText_Idiotita1.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Idiotita1.Location = new System.Drawing.Point(3, 58);
            this.megaText_Idiotita1.Name = "megaText_Idiotita1";
            this.megaText_Idiotita1.Size = new System.Drawing.Size(678, 46);
            this.megaText_Idiotita1.TabIndex = 1;
            this.megaText_Idiotita1.Text_Default = null;
            this.megaText_Idiotita1.Text_Height = 20;
            this.megaText_Idiotita1.Text_IsNumber = false;
            this.megaText_Idiotita1.Text_Label = "Ιδιότητα";
            this.megaText_Idiotita1.Text_MaxLength = 32767;
            this.megaText_Idiotita1.Text_Multiline = false;
            this.megaText_Idiotita1.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Idiotita1.Text_Textbox = "";
            this.megaText_Idiotita1.DoubleClick += new System.EventHandler(this.megaText_DoubleClick);
            // 
            // frmParticipations
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.ClientSize = new System.Drawing.Size(698, 557);
            this.Name = "frmParticipations";
            this.tabControl1.ResumeLayout(false);
            this.Page1.ResumeLayout(false);
            this.tabPage1.ResumeLayout(false);
            this.tableLayoutPanel3.ResumeLayout(false);
            this.tableLayoutPanel5.ResumeLayout(false);
            this.tableLayoutPanel5.PerformLayout();
            this.tabPage2.ResumeLayout(false);
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            this.tableLayoutPanel2.ResumeLayout(false);
            this.tableLayoutPanel2.PerformLayout();
            this.tableLayoutPanel6.ResumeLayout(false);
            this.tableLayoutPanel6.PerformLayout();
            this.tableLayoutPanel7.ResumeLayout(false);
            this.tableLayoutPanel7.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        //*****************************************
    }
}
