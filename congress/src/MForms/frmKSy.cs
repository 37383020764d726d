/*
 * A Windows Forms editor, built on frmMaster, either creates a new receipt or payment movement or
 * edits a stored one through a KinFl record. The constructor arguments decide the mode: LoadData
 * reads the stored record and locks its key controls, or it preselects the type, participant and
 * congress for a new entry. The chosen movement type drives LoadDefaultsType, which picks the
 * series list and sets the cash choice; the type handler, LoadDefaults, LoadData for new entries
 * and the settings menu all call it. UpdateBtn clears ErrCtrl, lets the base class validate the
 * controls, copies the result onto the record, then inserts or updates it and closes the form on
 * success. ErrTrapping is how validation reports failure back to UpdateBtn.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using templates.Forms;

using alphaFrameWork;
using BOCongress;
using System.Reflection;

namespace congress.MForms
{
    public class frmKSy : frmMaster
    {
        /// <summary>
        /// Hold the constructor arguments, read as LoadData describes; UpdateBtn overwrites id1 to
        /// id3 with the saved key.
        /// </summary>
        string id1;
        string id2;
        string id3;
        string id4;
        bool ErrCtrl;
        /// <summary>
        /// The one record this form reads in LoadData and writes in UpdateBtn.
        /// </summary>
        KinFl dataclass = new KinFl();

        /// <summary>
        /// Leaves id4 empty, so for a new entry LoadData passes an empty congress id to
        /// setSI_Combos.
        /// </summary>
        public frmKSy(string id1_, string id2_, string id3_)
        {
            InitializeComponent();
            id1 = id1_;
            id2 = id2_;
            id3 = id3_;
            id4 = "";
            // Runs after InitializeComponent, so the form name it sets is the last one assigned.
            setFormsGlobals();
        }

        /// <summary>
        /// Same as the three-argument form, plus the congress to preselect for a new entry.
        /// </summary>
        public frmKSy(string id1_, string id2_, string id3_, string id4_)
        {
            InitializeComponent();
            id1 = id1_;
            id2 = id2_;
            id3 = id3_;
            id4 = id4_;
            setFormsGlobals();
        }

        /// <summary>
        /// Each change of the participant id reloads the name and balance shown beside it.
        /// </summary>
        private void megaFind_idSyn_megaTextBox_textChanged(object sender, EventArgs e)
        {
            // Runs on every change of the text, so each typed character reads the participant and
            // its balance again.
            SynFl d = new SynFl();
            d.Read(megaFind_idSyn.megaTextBox.Text);
            megaFind_idSyn.megaDisplay.Text = d.Fields.Name;

            d.ReadYpoloipo("");

            megaText_Ypoloipo.megaTextBox.Text = d.Fields.Ypoloipo.ToString();
        }

        private void megaCombo_KoKiKin_megaComboBox_selectedIndexChanged(object sender, EventArgs e)
        {
            // Asks KoKiKin what kind the selected type is, and LoadDefaultsType then chooses the
            // series list and cash setting for that kind.
            LoadDefaultsType(new KoKiKin().ReadTypeOfKin(megaCombo_KoKiKin.megaComboBox.SelectedValue.ToString()));
        }

        private void megaCombo_Seira_megaComboBox_selectedIndexChanged(object sender, EventArgs e)
        {
            readid();
        }

        public override void LoadDefaults()
        {
            // DropDown lets the user type text into the congress box as well as pick from the
            // list; ErrTrapping names this control in its message.
            megaCombo_Congress.megaComboBox.DropDownStyle = ComboBoxStyle.DropDown;
            megaCombo_Congress.DataSource = new ConFl("%").ReadZoom();

            // One KoKiKin built with "%" supplies both the type list and the cash list.
            KoKiKin co = new KoKiKin("%");
            megaCombo_KoKiKin.DataSource = co.ReadZoom(false);
            megaCombo_Cash.DataSource = co.ReadCashZoom();
            megaCombo_Status.DataSource = new ParPin("%").ReadZoom(ParPin.TypeOfPar.idKinhseis);

            megaFind_idSyn.CallForm = new CallForms.CallSynFrm(SynFl.TypeOfSynFl.group_GenikoType, true);

            // The movement type list must be bound before its selected value is read;
            // SelectedValue is null with an empty list, and ToString then throws.
            LoadDefaultsType(new KoKiKin().ReadTypeOfKin(megaCombo_KoKiKin.megaComboBox.SelectedValue.ToString()));

           
        }

        /// <summary>
        /// Callers pass the kind of the currently selected type, so the series list always follows
        /// the type and not the menu entry or event that led here.
        /// </summary>
        private void LoadDefaultsType(KoKiKin.TypeOfKin k)
        {
            // For these two movement types, only registration series are offered and the cash
            // choice is fixed to the second entry, so the cash list needs at least two items.
            if (k == KoKiKin.TypeOfKin.Arxiko_klisiko || k==KoKiKin.TypeOfKin.Call)
            {
                megaCombo_Seira.DataSource = new FilPin("%").ReadZoom(FilPin.TypeOfPin.ISOZ_Engegrafhs);
                megaCombo_Cash.megaComboBox.SelectedIndex = 1;
                megaCombo_Cash.megaComboBox.Enabled = false;
            }
            else
            {
                megaCombo_Seira.DataSource = new FilPin("%").ReadZoom(FilPin.TypeOfPin.Isoz_Omad_Ant_Dikaiou);
                // The cash choice becomes editable again and keeps whatever entry it last had.
                megaCombo_Cash.megaComboBox.Enabled = true;
            }

        }

        public override void LoadData()
        {
            // id1 equal to "new" marks a new entry. Then id2 is the movement type to preselect,
            // id3 the participant and id4 the congress. Otherwise id1, id2 and id3 are the key:
            // movement type, series and document number.
            if (id1 != "new")
            {
                // Read uses these three key fields, so they must be set before it runs.
                dataclass.Fields.KoKiKin.id = id1;
                dataclass.Fields.Seira.id = id2;
                dataclass.Fields.id = id3;
                dataclass.Read();

                // The title shows the participant name from the record just read.
                Text = "Εγγραφή κίνησης εισπράξεων πληρωμών ! ("+dataclass.Fields.idSyn.Name+")";

                base.LoadData(dataclass.Fields);

                // These three fields form the key of an existing entry, so they are locked while
                // editing.
                megaText_Id.Enabled = false;
                megaCombo_KoKiKin.Enabled = false;
                megaCombo_Seira.Enabled = false;
            }
            else
            {
                AlphaFramework d = new AlphaFramework();
                d.setSI_Combos(megaCombo_KoKiKin.megaComboBox, id2);
                // Writing the id into the find box's text box goes through the box whose change
                // handler loads the participant name and balance.
                megaFind_idSyn.megaTextBox.Text = id3;
                d.setSI_Combos(megaCombo_Congress.megaComboBox, id4);
                // Runs after the type is preselected, so the reason starts as that type's display
                // text; if id2 selects nothing, it gets whatever text the combo shows.
                megaText_AitiKin.megaTextBox.Text = megaCombo_KoKiKin.megaComboBox.Text;
                // Replaces the fixed date the designer put in the date box.
                megaDate_RegistryDate.megaDateBox.Value = DateTime.Now;
            }
            // The balance is shown but never edited, in both modes.
            megaText_Ypoloipo.megaTextBox.ReadOnly = true;
            // A stored entry got its type's defaults when its type was selected, before its series
            // and cash were shown; applying them again here would overwrite those.
            if (id1 == "new")
                LoadDefaultsType(new KoKiKin().ReadTypeOfKin(megaCombo_KoKiKin.megaComboBox.SelectedValue.ToString()));
        }

        public override void UpdateBtn()
        {
            // Reset before validation because ErrTrapping sets it while base.UpdateBtn checks the
            // controls; if it is set, nothing is saved.
            ErrCtrl = false;
            object o = base.UpdateBtn(dataclass.Fields);

            if (!ErrCtrl)
            {
                // Copies every property of the validated object onto Fields by name; each property
                // must exist on Fields under the same name, or GetProperty returns null and the
                // copy throws.
                foreach (PropertyInfo d in o.GetType().GetProperties())
                    dataclass.Fields.GetType().GetProperty(d.Name).SetValue(dataclass.Fields, d.GetValue(o));

                string s = "";
                if (id1.Equals("new"))
                    s = dataclass.Insert();
                else
                    s = dataclass.Update();

                // An empty string from Insert or Update means success; any other text is shown as
                // the error.
                if (s.Length == 0)
                {
                    // Keeps the saved key so that id1 is no longer "new" and another save from
                    // this instance would Update rather than Insert.
                    id1 = dataclass.Fields.KoKiKin.id;
                    id2 = dataclass.Fields.Seira.id;
                    id3 = dataclass.Fields.id;
                    megaText_Id.megaTextBox.Text = id3;
                    megaText_Id.Enabled = false;
                    megaCombo_KoKiKin.Enabled = false;
                    megaCombo_Seira.Enabled = false;
                    // Runs only after a successful save; after an error the form stays open with
                    // the input kept, so it can be corrected and saved again.
                    Close();
                }
                else
                    System.Windows.Forms.MessageBox.Show(s, "Σφάλμα !");
            }
        }

        public override void ErrTrapping(string err, string ctrl)
        {
            ErrCtrl = true;

            string s = "";
            // Only the congress control has a specific name in the message; for other controls the
            // message ends without one.
            if (ctrl.Equals(megaCombo_Congress.Name)) s = "το συνέδριο !";
            MessageBox.Show("Πρέπει να επιλέξετε μια σωστή τιμή για " + s, "Προσοχή σφάλμα !");
        }

        /// <summary>
        /// Adds a settings drop-down with two entries, each titled by FilPin.ReadTitle for one
        /// series kind. Both open the editor for their kind and then refresh megaCombo_Seira.
        /// </summary>
        public override void CustomizeMenu()
        {
            ToolStripMenuItem zoom1 = new ToolStripMenuItem(new FilPin().ReadTitle(FilPin.TypeOfPin.Isoz_Omad_Ant_Dikaiou));
            zoom1.Click += (sender, e) =>
            {
                CallfrmPinFl(FilPin.TypeOfPin.Isoz_Omad_Ant_Dikaiou, megaCombo_Seira.megaComboBox);
            };

            ToolStripMenuItem zoom2 = new ToolStripMenuItem(new FilPin().ReadTitle(FilPin.TypeOfPin.ISOZ_Engegrafhs));
            zoom2.Click += (sender, e) =>
            {
                CallfrmPinFl(FilPin.TypeOfPin.ISOZ_Engegrafhs, megaCombo_Seira.megaComboBox);
            };
            ToolStripDropDownButton settings = new ToolStripDropDownButton("Ρυθμίσεις");
            settings.DropDownItems.AddRange(new ToolStripItem[] {  zoom1, zoom2});

            menu.Items.AddRange(new ToolStripItem[] { settings });
        }

        /// <summary>
        /// Any exception inside, from the dialog or the reload, is caught and ignored, and the
        /// combo keeps whatever state it reached.
        /// </summary>
        private void CallfrmPinFl(FilPin.TypeOfPin MyType, ComboBox MyCombo)
        {
            try
            {
                string myId = "";

                // Remembers the current series so it can be selected again after the list is
                // reloaded; it stays empty if nothing is selected.
                try
                {
                    if (MyCombo.Enabled)
                        myId = MyCombo.SelectedValue.ToString();
                }
                catch
                { }

                congress.CallForms.CallPinFrm CallPin = new CallForms.CallPinFrm(MyType);

                // ShowDialog blocks until the editor closes, so the reload below sees any series
                // added or changed there.
                CallPin.ShowDialog();

                // The list is reloaded only when the combo is enabled, so while editing an
                // existing entry it stays as it was.
                if (MyCombo.Enabled)
                {
                    // The list reloaded is the one for the current type, not MyType. For example,
                    // with a Call type selected, editing the Isoz_Omad_Ant_Dikaiou series still
                    // reloads the ISOZ_Engegrafhs list, and the cash choice is reset to its second
                    // entry.
                    LoadDefaultsType(new KoKiKin().ReadTypeOfKin(megaCombo_KoKiKin.megaComboBox.SelectedValue.ToString()));
                    AlphaFramework alphalib = new AlphaFramework();
                    // Selects the remembered series again in the refreshed list.
                    alphalib.setSI_Combos(MyCombo, myId);
                }
            }
            catch
            { }
        }

        private void readid()
        {
            // In a new entry, changing the series clears the document number typed for the
            // previous series.
            if (id1 == "new")
                megaText_Id.Text_Textbox = "";
        }

        /// <summary>
        /// Gives the form its name and copies the shared BO and EXE objects from Program.global.
        /// </summary>
        private void setFormsGlobals()
        {
            Name = "frmKSy";
            BO = Program.global.BO_Global;
            EXE = Program.global.Exe_Global;
        }

        /// <summary>
        /// Lays out the controls in a two-column, six-row grid above the memo box, inside the
        /// inherited tabControl1 and Page1. Of these controls, only the balance box has an empty
        /// datafield.
        /// </summary>
        private void InitializeComponent()
        {
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanel2 = new System.Windows.Forms.TableLayoutPanel();
            this.megaText_Ypoloipo = new templates.UserControls.megaText();
            this.megaDate_RegistryDate = new templates.UserControls.megaDate();
            this.megaCombo_KoKiKin = new templates.UserControls.megaCombo();
            this.megaCombo_Seira = new templates.UserControls.megaCombo();
            this.megaText_Id = new templates.UserControls.megaText();
            this.megaFind_idSyn = new templates.UserControls.megaFind();
            this.megaCombo_Congress = new templates.UserControls.megaCombo();
            this.megaCombo_Cash = new templates.UserControls.megaCombo();
            this.megaText_Summary = new templates.UserControls.megaText();
            this.megaCombo_Status = new templates.UserControls.megaCombo();
            this.megaText_AitiKin = new templates.UserControls.megaText();
            this.megaText_Memo = new templates.UserControls.megaText();
            this.tabControl1.SuspendLayout();
            this.Page1.SuspendLayout();
            this.tableLayoutPanel1.SuspendLayout();
            this.tableLayoutPanel2.SuspendLayout();
            this.SuspendLayout();
            // 
            // tabControl1
            // 
            this.tabControl1.Size = new System.Drawing.Size(832, 460);
            // 
            // Page1
            // 
            this.Page1.Controls.Add(this.tableLayoutPanel1);
            this.Page1.Size = new System.Drawing.Size(824, 434);
            this.Page1.Text = "Δεδομένα";
            // 
            // tableLayoutPanel1
            // 
            this.tableLayoutPanel1.ColumnCount = 1;
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel1.Controls.Add(this.tableLayoutPanel2, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.megaText_Memo, 0, 1);
            this.tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel1.Location = new System.Drawing.Point(3, 3);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 2;
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 78.73832F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.26168F));
            this.tableLayoutPanel1.Size = new System.Drawing.Size(818, 428);
            this.tableLayoutPanel1.TabIndex = 0;
            // 
            // tableLayoutPanel2
            // 
            this.tableLayoutPanel2.ColumnCount = 2;
            this.tableLayoutPanel2.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel2.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel2.Controls.Add(this.megaText_Ypoloipo, 0, 4);
            this.tableLayoutPanel2.Controls.Add(this.megaDate_RegistryDate, 0, 0);
            this.tableLayoutPanel2.Controls.Add(this.megaCombo_KoKiKin, 1, 0);
            this.tableLayoutPanel2.Controls.Add(this.megaCombo_Seira, 0, 1);
            this.tableLayoutPanel2.Controls.Add(this.megaText_Id, 1, 1);
            this.tableLayoutPanel2.Controls.Add(this.megaFind_idSyn, 0, 2);
            this.tableLayoutPanel2.Controls.Add(this.megaCombo_Congress, 0, 3);
            this.tableLayoutPanel2.Controls.Add(this.megaCombo_Cash, 1, 3);
            this.tableLayoutPanel2.Controls.Add(this.megaText_Summary, 1, 4);
            this.tableLayoutPanel2.Controls.Add(this.megaCombo_Status, 0, 5);
            this.tableLayoutPanel2.Controls.Add(this.megaText_AitiKin, 1, 2);
            this.tableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel2.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel2.Margin = new System.Windows.Forms.Padding(0);
            this.tableLayoutPanel2.Name = "tableLayoutPanel2";
            this.tableLayoutPanel2.RowCount = 6;
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 57F));
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 57F));
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 57F));
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 57F));
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 56F));
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel2.Size = new System.Drawing.Size(818, 337);
            this.tableLayoutPanel2.TabIndex = 1;
            // 
            // megaText_Ypoloipo
            // 
            this.megaText_Ypoloipo.AutoSize = true;
            this.megaText_Ypoloipo.datafield = "";
            this.megaText_Ypoloipo.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Ypoloipo.Location = new System.Drawing.Point(3, 231);
            this.megaText_Ypoloipo.Name = "megaText_Ypoloipo";
            this.megaText_Ypoloipo.Size = new System.Drawing.Size(403, 46);
            this.megaText_Ypoloipo.TabIndex = 13;
            this.megaText_Ypoloipo.Text_Default = null;
            this.megaText_Ypoloipo.Text_Height = 20;
            this.megaText_Ypoloipo.Text_IsNumber = true;
            this.megaText_Ypoloipo.Text_Label = "Υπόλοιπο";
            this.megaText_Ypoloipo.Text_MaxLength = 32767;
            this.megaText_Ypoloipo.Text_Multiline = false;
            this.megaText_Ypoloipo.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Ypoloipo.Text_Textbox = "";
            // 
            // megaDate_RegistryDate
            // 
            this.megaDate_RegistryDate.AutoSize = true;
            this.megaDate_RegistryDate.datafield = "RegistryDate";
            this.megaDate_RegistryDate.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaDate_RegistryDate.Location = new System.Drawing.Point(3, 3);
            this.megaDate_RegistryDate.Name = "megaDate_RegistryDate";
            this.megaDate_RegistryDate.Size = new System.Drawing.Size(403, 46);
            this.megaDate_RegistryDate.TabIndex = 1;
            this.megaDate_RegistryDate.Text_Datebox = new System.DateTime(2017, 6, 30, 14, 19, 57, 569);
            this.megaDate_RegistryDate.Text_Label = "Ημερομηνία";
            // 
            // megaCombo_KoKiKin
            // 
            this.megaCombo_KoKiKin.AutoSize = true;
            this.megaCombo_KoKiKin.datafield = "KoKiKin";
            this.megaCombo_KoKiKin.DataSource = null;
            this.megaCombo_KoKiKin.DisplayMember = "Name";
            this.megaCombo_KoKiKin.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_KoKiKin.Location = new System.Drawing.Point(412, 3);
            this.megaCombo_KoKiKin.Name = "megaCombo_KoKiKin";
            this.megaCombo_KoKiKin.Size = new System.Drawing.Size(403, 47);
            this.megaCombo_KoKiKin.TabIndex = 2;
            this.megaCombo_KoKiKin.Text_Label = "Τύπος κίνησης";
            this.megaCombo_KoKiKin.Text_Textbox = "";
            this.megaCombo_KoKiKin.ValueMember = "id";
            this.megaCombo_KoKiKin.megaComboBox_selectedIndexChanged += new System.EventHandler(this.megaCombo_KoKiKin_megaComboBox_selectedIndexChanged);
            // 
            // megaCombo_Seira
            // 
            this.megaCombo_Seira.AutoSize = true;
            this.megaCombo_Seira.datafield = "Seira";
            this.megaCombo_Seira.DataSource = null;
            this.megaCombo_Seira.DisplayMember = "Name";
            this.megaCombo_Seira.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Seira.Location = new System.Drawing.Point(3, 60);
            this.megaCombo_Seira.Name = "megaCombo_Seira";
            this.megaCombo_Seira.Size = new System.Drawing.Size(403, 47);
            this.megaCombo_Seira.TabIndex = 3;
            this.megaCombo_Seira.Text_Label = "Τύπος Παραστατικού / Σειρά";
            this.megaCombo_Seira.Text_Textbox = "";
            this.megaCombo_Seira.ValueMember = "id";
            this.megaCombo_Seira.megaComboBox_selectedIndexChanged += new System.EventHandler(this.megaCombo_Seira_megaComboBox_selectedIndexChanged);
            // 
            // megaText_Id
            // 
            this.megaText_Id.AutoSize = true;
            this.megaText_Id.datafield = "id";
            this.megaText_Id.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Id.Location = new System.Drawing.Point(412, 60);
            this.megaText_Id.Name = "megaText_Id";
            this.megaText_Id.Size = new System.Drawing.Size(403, 46);
            this.megaText_Id.TabIndex = 4;
            this.megaText_Id.Text_Default = null;
            this.megaText_Id.Text_Height = 20;
            this.megaText_Id.Text_IsNumber = false;
            this.megaText_Id.Text_Label = "Αριθμός παραστατικού";
            this.megaText_Id.Text_MaxLength = 60;
            this.megaText_Id.Text_Multiline = false;
            this.megaText_Id.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Id.Text_Textbox = "";
            // 
            // megaFind_idSyn
            // 
            this.megaFind_idSyn.CallForm = null;
            this.megaFind_idSyn.datafield = "idSyn";
            this.megaFind_idSyn.DisplayMember = "Name";
            this.megaFind_idSyn.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaFind_idSyn.Location = new System.Drawing.Point(3, 117);
            this.megaFind_idSyn.Name = "megaFind_idSyn";
            this.megaFind_idSyn.Size = new System.Drawing.Size(403, 46);
            this.megaFind_idSyn.TabIndex = 5;
            this.megaFind_idSyn.Text_Default = null;
            this.megaFind_idSyn.Text_Height = 20;
            this.megaFind_idSyn.Text_Label = "Συναλλασσόμενος";
            this.megaFind_idSyn.Text_MaxLength = 60;
            this.megaFind_idSyn.Text_Multiline = false;
            this.megaFind_idSyn.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaFind_idSyn.Text_Textbox = "";
            this.megaFind_idSyn.ValueMember = "id";
            this.megaFind_idSyn.megaTextBox_textChanged += new System.EventHandler(this.megaFind_idSyn_megaTextBox_textChanged);
            // 
            // megaCombo_Congress
            // 
            this.megaCombo_Congress.AutoSize = true;
            this.megaCombo_Congress.datafield = "Congress";
            this.megaCombo_Congress.DataSource = null;
            this.megaCombo_Congress.DisplayMember = "Name";
            this.megaCombo_Congress.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Congress.Location = new System.Drawing.Point(3, 174);
            this.megaCombo_Congress.Name = "megaCombo_Congress";
            this.megaCombo_Congress.Size = new System.Drawing.Size(403, 47);
            this.megaCombo_Congress.TabIndex = 7;
            this.megaCombo_Congress.Text_Label = "Συνέδριο";
            this.megaCombo_Congress.Text_Textbox = "";
            this.megaCombo_Congress.ValueMember = "id";
            // 
            // megaCombo_Cash
            // 
            this.megaCombo_Cash.AutoSize = true;
            this.megaCombo_Cash.datafield = "Cash";
            this.megaCombo_Cash.DataSource = null;
            this.megaCombo_Cash.DisplayMember = "Name";
            this.megaCombo_Cash.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Cash.Location = new System.Drawing.Point(412, 174);
            this.megaCombo_Cash.Name = "megaCombo_Cash";
            this.megaCombo_Cash.Size = new System.Drawing.Size(403, 47);
            this.megaCombo_Cash.TabIndex = 8;
            this.megaCombo_Cash.Text_Label = "Μετρητά";
            this.megaCombo_Cash.Text_Textbox = "";
            this.megaCombo_Cash.ValueMember = "id";
            // 
            // megaText_Summary
            // 
            this.megaText_Summary.AutoSize = true;
            this.megaText_Summary.datafield = "Summary";
            this.megaText_Summary.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Summary.Location = new System.Drawing.Point(412, 231);
            this.megaText_Summary.Name = "megaText_Summary";
            this.megaText_Summary.Size = new System.Drawing.Size(403, 46);
            this.megaText_Summary.TabIndex = 0;
            this.megaText_Summary.Text_Default = null;
            this.megaText_Summary.Text_Height = 20;
            this.megaText_Summary.Text_IsNumber = true;
            this.megaText_Summary.Text_Label = "Ποσό";
            this.megaText_Summary.Text_MaxLength = 20;
            this.megaText_Summary.Text_Multiline = false;
            this.megaText_Summary.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Summary.Text_Textbox = "";
            // 
            // megaCombo_Status
            // 
            this.megaCombo_Status.AutoSize = true;
            this.megaCombo_Status.datafield = "Status";
            this.megaCombo_Status.DataSource = null;
            this.megaCombo_Status.DisplayMember = "Name";
            this.megaCombo_Status.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Status.Location = new System.Drawing.Point(3, 287);
            this.megaCombo_Status.Name = "megaCombo_Status";
            this.megaCombo_Status.Size = new System.Drawing.Size(403, 47);
            this.megaCombo_Status.TabIndex = 9;
            this.megaCombo_Status.Text_Label = "Status";
            this.megaCombo_Status.Text_Textbox = "";
            this.megaCombo_Status.ValueMember = "id";
            // 
            // megaText_AitiKin
            // 
            this.megaText_AitiKin.AutoSize = true;
            this.megaText_AitiKin.datafield = "AitiKin";
            this.megaText_AitiKin.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_AitiKin.Location = new System.Drawing.Point(412, 117);
            this.megaText_AitiKin.Name = "megaText_AitiKin";
            this.megaText_AitiKin.Size = new System.Drawing.Size(403, 46);
            this.megaText_AitiKin.TabIndex = 6;
            this.megaText_AitiKin.Text_Default = null;
            this.megaText_AitiKin.Text_Height = 20;
            this.megaText_AitiKin.Text_IsNumber = false;
            this.megaText_AitiKin.Text_Label = "Αιτιολογία";
            this.megaText_AitiKin.Text_MaxLength = 100;
            this.megaText_AitiKin.Text_Multiline = false;
            this.megaText_AitiKin.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_AitiKin.Text_Textbox = "";
            // 
            // megaText_Memo
            // 
            this.megaText_Memo.AutoSize = true;
            this.megaText_Memo.datafield = "Memo";
            this.megaText_Memo.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Memo.Location = new System.Drawing.Point(3, 340);
            this.megaText_Memo.Name = "megaText_Memo";
            this.megaText_Memo.Size = new System.Drawing.Size(812, 76);
            this.megaText_Memo.TabIndex = 10;
            this.megaText_Memo.Text_Default = null;
            this.megaText_Memo.Text_Height = 50;
            this.megaText_Memo.Text_IsNumber = false;
            this.megaText_Memo.Text_Label = "Σημειώσεις";
            this.megaText_Memo.Text_MaxLength = 32767;
            this.megaText_Memo.Text_Multiline = true;
            this.megaText_Memo.Text_ScrollBars = System.Windows.Forms.ScrollBars.Both;
            this.megaText_Memo.Text_Textbox = "";
            // 
            // frmKSy
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(832, 482);
            this.Name = "frmKSy";
            this.Text = "Εγγραφή κίνησης εισπράξεων πληρωμών ! (Νέα Εγγραφή)";
            this.tabControl1.ResumeLayout(false);
            this.Page1.ResumeLayout(false);
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            this.tableLayoutPanel2.ResumeLayout(false);
            this.tableLayoutPanel2.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        /// <summary>
        /// Each control is created and placed in InitializeComponent; the handlers above reach its
        /// inner megaComboBox, megaTextBox or megaDateBox.
        /// </summary>
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel2;
        private templates.UserControls.megaDate megaDate_RegistryDate;
        private templates.UserControls.megaCombo megaCombo_KoKiKin;
        private templates.UserControls.megaCombo megaCombo_Seira;
        private templates.UserControls.megaText megaText_Id;
        private templates.UserControls.megaFind megaFind_idSyn;
        private templates.UserControls.megaCombo megaCombo_Congress;
        private templates.UserControls.megaCombo megaCombo_Cash;
        private templates.UserControls.megaText megaText_Summary;
        private templates.UserControls.megaCombo megaCombo_Status;
        private templates.UserControls.megaText megaText_Memo;
        private templates.UserControls.megaText megaText_AitiKin;
        private templates.UserControls.megaText megaText_Ypoloipo;

        /// Required designer variable.
        private System.ComponentModel.IContainer components = null;

        /// Clean up any resources being used.
        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
