/*
 * Edits one ErgFl record and the Writers rows that link it to participation records. The
 * constructor stores the record id ("new" for an unsaved record) and an optional default
 * conference. LoadDefaults fills the combos, and LoadData either reads the record or prepares a
 * blank one, then calls LoadWriters to refresh the link grid. UpdateBtn collects the field values
 * through the base class, copies them into dataclass.Fields, inserts or updates, and on success
 * reloads and closes. The add button, participation finder and grid are disabled while the record
 * is new.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using alphaFrameWork;
using BOCongress;
using congress.CallForms;
using templates.Forms;
using templates.UserControls;

namespace congress.MForms
{
    public partial class FrmErg : frmMaster
    {
        /// <summary>
        /// Shared record buffer: LoadData reads into Fields, UpdateBtn copies the edited values
        /// back into it before Insert or Update.
        /// </summary>
        private ErgFl dataclass = new ErgFl();
        /// <summary>
        /// Holds "new" until a save succeeds, then the stored id; LoadData, UpdateBtn and
        /// LoadWriters all branch on or use it.
        /// </summary>
        private string id;
        private readonly string defCon;
        /// <summary>
        /// Reset at the start of UpdateBtn and set by ErrTrapping; while it is true, UpdateBtn
        /// skips copying and saving.
        /// </summary>
        private bool ErrCtrl;


        public FrmErg(string id_)
        {
            InitializeComponent();
            id = id_;
            defCon = "";
            setFormsGlobals();
        }

        public FrmErg(string id_, string defCon_)
        {
            InitializeComponent();
            id = id_;
            defCon = defCon_;
            setFormsGlobals();
        }
        
        public override void LoadDefaults()
        {
            // DropDown style lets the user type in the category box instead of only picking from
            // the list.
            megaCombo_Category.megaComboBox.DropDownStyle = ComboBoxStyle.DropDown;
            var fillpin = new FilPin("%");
            megaCombo_Category.DataSource = fillpin.ReadZoom(FilPin.TypeOfPin.Category);
            var ss = new ParPin();
            megaCombo_Status.DataSource = ss.ReadZoom(ParPin.TypeOfPar.Status);

            megaFind_IdConFl.CallForm = new CallCon(true);
            // The participation finder's text box is read-only, so its value can only come from
            // its call form.
            megaFind_idParFl.megaTextBox.ReadOnly = true;
        }

        public override void LoadData()
        {
            // Editing an existing record: the id and conference are locked and the link controls
            // are enabled.
            if (id != "new")
            {
                dataclass.Read(id);
                base.LoadData(dataclass.Fields);

                megaText_Id.Enabled = false;
                megaFind_IdConFl.Enabled = false;

                button_Set.Enabled = true;
                megaFind_idParFl.Enabled = true;
                dataGridView2.Enabled = true;

                this.Text = "Εργασίες - " + dataclass.Fields.id + " - " + dataclass.Fields.idConFl.Name;
            }
            else
            {
                this.Text = "Εργασίες (Νέα εγγραφή !)";
                megaFind_IdConFl.megaTextBox.Text = defCon;
                megaDate_RegistryDate.megaDateBox.Value = DateTime.Now;

                button_Set.Enabled = false;
                megaFind_idParFl.Enabled = false;
                dataGridView2.Enabled = false;
            }
            LoadWriters();
        }

        public override void UpdateBtn()
        {
            ErrCtrl = false;
            object tmp = base.UpdateBtn(dataclass.Fields);
            if (!ErrCtrl)
            {
                // Copies each property of tmp by name onto Fields; if Fields has no property with
                // that name, GetProperty returns null and SetValue throws.
                foreach (PropertyInfo property in tmp.GetType().GetProperties())
                    dataclass.Fields.GetType().GetProperty(property.Name).SetValue(dataclass.Fields, property.GetValue(tmp));

                string res = "";
                if (id.Equals("new"))
                    res = dataclass.Insert();
                else
                    res = dataclass.Update();

                // An empty result means the save succeeded; otherwise the text is the error
                // message shown below.
                if (res.Length == 0)
                {
                    megaText_Id.megaTextBox.Text = dataclass.Fields.id;
                    id = megaText_Id.megaTextBox.Text;
                    megaText_Id.megaTextBox.Enabled = false;
                    // Publishes the saved id through Program.global.InputBoxText before the form
                    // closes.
                    Program.global.InputBoxText = id;
                    LoadData();
                    Close();
                }
                else
                    MessageBox.Show(res, "Σφάλμα !");
            }
        }

        public override void ErrTrapping(string err, string ctrl)
        {
            ErrCtrl = true;
            string errMessage = "ΣΦΑΛΜΑ";
            // Only the category combo gets its label in the message; any other control falls back
            // to the generic text.
            if (ctrl.Equals(megaCombo_Category.Name)) errMessage = megaCombo_Category.megaLabel.Text;

            MessageBox.Show("Πρέπει να επιλέξετε μια σωστή " + errMessage, "Προσοχή σφάλμα !");
        }

        public override void CustomizeMenu()
        {
            var catMenu = new ToolStripMenuItem("Κατηγορίες");
            catMenu.Click += (sender, e) => CallfrmPinFl(FilPin.TypeOfPin.Category, megaCombo_Category.megaComboBox);

            var sunMenu = new ToolStripMenuItem("Νέα συμμετοχή !");
            sunMenu.Click += (sender, e) =>
            {
                using (var f = new frmParticipations("new", megaFind_IdConFl.megaTextBox.Text))
                    f.ShowDialog();
            };

            var setMenu = new ToolStripDropDownButton("Ρυθμίσεις");
            setMenu.DropDownItems.AddRange(new ToolStripItem[] { catMenu, sunMenu });

            menu.Items.AddRange(new ToolStripItem[] { setMenu });
        }

        private void CallfrmPinFl(FilPin.TypeOfPin MyType, ComboBox MyCombo)
        {
            // Keeps the current selection so it can be restored after the list is reloaded.
            string myId = "";
            try
            {
                // SelectedValue is null when nothing is selected, so the ToString call throws and
                // the catch leaves myId empty.
                myId = MyCombo.SelectedValue.ToString();
            }
            catch
            {
                myId = "";
            }
            var f1 = new CallPinFrm(MyType);
            f1.ShowDialog();
            var fillpin = new FilPin("%");
            // Rebinds the combo to a fresh list, since the dialog above may have changed the
            // categories.
            MyCombo.DataSource = fillpin.ReadZoom(MyType);
            var af = new AlphaFramework();
            af.setSI_Combos(MyCombo, myId);
        }

        private void setFormsGlobals()
        {
            Name = "frmErg";
            BO = Program.global.BO_Global;
            EXE = Program.global.Exe_Global;
        }

        private void megaFind_IdConFl_megaTextBox_textChanged(object sender, EventArgs e)
        {
            ConFl ct = new ConFl();
            ct.Read(megaFind_IdConFl.megaTextBox.Text);
            megaFind_IdConFl.megaDisplay.Text = ct.Fields.Name;
        }

        private void LoadWriters()
        {
            // The participation finder is scoped to the conference currently typed in the
            // conference finder.
            megaFind_idParFl.CallForm = new CallParticipations(true, megaFind_IdConFl.megaTextBox.Text);
            Writers wr = new Writers("%");
            // For a new record this reads Writers with the id "new".
            dataGridView2.DataSource = wr.ReadZoom(id);
        }

        private void megaFind_idParFl_megaTextBox_textChanged(object sender, EventArgs e)
        {
            ParFl pr = new ParFl("%");
            pr.Read(megaFind_idParFl.megaTextBox.Text);
            megaFind_idParFl.megaDisplay.Text = pr.Fields.idSynFl.Name;
        }

        private void button_Set_Click(object sender, EventArgs e)
        {
            // An empty finder means no participation was chosen, so nothing is inserted.
            if (megaFind_idParFl.megaTextBox.Text.Length > 0)
            {
                Writers wr = new Writers();
                wr.Fields.ErgFl.id = megaText_Id.megaTextBox.Text;
                wr.Fields.ParFl.id = megaFind_idParFl.megaTextBox.Text;
                wr.Insert();
                LoadWriters();
            }
        }

        private void dataGridView2_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            // A RowIndex of -1 is a double-click on the column header row.
            if (e.RowIndex < 0) return;
            if (MessageBox.Show((string)dataGridView2.Rows[e.RowIndex].Cells["ParFlDescription"].Value, "<< Αφαίρεση", MessageBoxButtons.YesNo) == DialogResult.Yes)
            {
                var wr = new Writers();
                // The hidden ErgFl and ParFl columns supply the two ids that identify the link row
                // to delete.
                wr.Fields.ErgFl.id = (string)dataGridView2.Rows[e.RowIndex].Cells["ErgFl"].Value;
                wr.Fields.ParFl.id = (string)dataGridView2.Rows[e.RowIndex].Cells["ParFl"].Value;
                wr.Delete();
                LoadWriters();
            }
        }
    }
}
