/*
 * Lists conference participation records in a grid inside the inherited call form, optionally
 * limited to one conference by the id given to the constructor. GetData either binds a freshly
 * read set of records to the grid or, when updatestatus is set, re-reads only the selected rows
 * and rewrites their cells. The numeric flags PE, OMI, YLI, PAR, PIS, Paid and CD are shown as "X"
 * or a blank, and the double-click and formatting handlers read those strings back. The toolbar
 * gains a total of the selected amounts and a map of the selected contacts. Delete and CallForm
 * act on the first id handed in.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using alphaFrameWork;

using BOCongress;
using congress.MForms;
using congress.iForms;

namespace congress.CallForms
{
    public class CallParticipations : templates.Forms.CallFrm
    {
        /// <summary>
        /// Conference id, where empty means all conferences. It sets the title and whether the
        /// conference column is shown, and it is passed on to frmParticipations.
        /// </summary>
        string idCon = "";
        /// <summary>
        /// Key column names returned by GetData. This stays empty until the first GetData call sets
        /// it to just "id", and the selected-row refresh reads the key cell through its first
        /// entry.
        /// </summary>
        List<string> idFieldName = new List<string>();
        private IContainer components = null;

        public CallParticipations()
            : base()
        {
            setFormsGlobals();
        }

        public CallParticipations(string _idCon)
            : base()
        {
            idCon = _idCon;
            setFormsGlobals();
        }

        /// <summary>
        /// mymodal is copied into the inherited myModal flag before the shared setup runs.
        /// </summary>
        public CallParticipations(bool mymodal, string _idCon)
            : base()
        {
            idCon = _idCon;
            myModal = mymodal;
            setFormsGlobals();
        }

        public override List<String> GetData(string strFind)
        {
            if (updatestatus == false)
            {

                // columnsBase, idFieldName and headerText below are parallel lists of 16 entries
                // each: position i gives the column object, the data field name and the header of
                // one grid column. Adding a column means adding to all three at the same position.
                List<Object> columnsBase = new List<object>();
                columnsBase.Add(new DataGridViewTextBoxColumn());       // ParFl.id
                columnsBase.Add(new DataGridViewTextBoxColumn());      	// Name

                DataGridViewTextBoxColumn RegistryDate = new DataGridViewTextBoxColumn();
                RegistryDate.DefaultCellStyle.Format = "dd/MM/yyyy";
                RegistryDate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                columnsBase.Add(RegistryDate);         	// RegistryDate

                DataGridViewTextBoxColumn PE = new DataGridViewTextBoxColumn();
                PE.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                columnsBase.Add(PE);         	// PE

                DataGridViewTextBoxColumn OMI = new DataGridViewTextBoxColumn();
                OMI.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                columnsBase.Add(OMI);         	// OMI

                DataGridViewTextBoxColumn YLI = new DataGridViewTextBoxColumn();
                YLI.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                columnsBase.Add(YLI);         	// YLI

                DataGridViewTextBoxColumn PAR = new DataGridViewTextBoxColumn();
                PAR.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                columnsBase.Add(PAR);         	// PAR

                DataGridViewTextBoxColumn PIS = new DataGridViewTextBoxColumn();
                PIS.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                columnsBase.Add(PIS);         	// PiS

                DataGridViewTextBoxColumn Paid = new DataGridViewTextBoxColumn();
                Paid.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                columnsBase.Add(Paid);         	// Paid

                DataGridViewTextBoxColumn Summary = new DataGridViewTextBoxColumn();
                Summary.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                columnsBase.Add(Summary);         	// Summary

                columnsBase.Add(new DataGridViewTextBoxColumn());      	// ParfL.Ergodotis
                columnsBase.Add(new DataGridViewTextBoxColumn());      	// SynKinFl.Name 
                columnsBase.Add(new DataGridViewTextBoxColumn());      	// ConFl.Name
                columnsBase.Add(new DataGridViewTextBoxColumn());      	// idSynFl.id 
                columnsBase.Add(new DataGridViewTextBoxColumn());      	// AddressJob
                columnsBase.Add(new DataGridViewTextBoxColumn());      	// CD

                this.Text = "Ευρετήριο - Συμμετοχών !";
                // Header for the ConFlName column. It is a caption when all conferences are
                // listed, and it gets the same "Visible=False" marker as the key columns when a
                // single conference is shown, since every row then belongs to it.
                string visible = "Συνέδιο";
                if (idCon != "")
                {
                    // The conference record is read only to put its Name into the window title.
                    ConFl pl = new ConFl("%");
                    pl.Read(idCon);
                    this.Text = "Συμμετοχές - " + pl.Fields.Name;
                }
                if (idCon != "")
                    visible = "Visible=False";

                // This local list shadows the field of the same name, so the field is not touched
                // until the end of the method.
                List<string> idFieldName = new List<string> { "id", "Name", "RegistryDate", "PE", "OMI", "YLI", "PAR", "PIS", "Paid", "Summary", "ErgodotisName", "NameSynKin", "ConFlName", "AddressJob", "idSynFl", "CD" };
                List<string> headerText = new List<string> { "Visible=False", "Όνομα", "Visible=False", "ΠΕ", "OMI", "YΛΙ", "ΠΑΡ", "ΠΙΣ", "PAID", "Ποσό", "Visible=False", "Τιμολογήθηκε", visible, "Visible=False", "Visible=False", "Εκτός" };

                // customizationforGrid receives the form Name set in setFormsGlobals along with
                // the default headers, and its result replaces them.
                headerText = new AlphaFramework().customizationforGrid(headerText, Name);

                if (idCon != "")
                {
                    // The conference id is set on the ParFl fields before ReadZoom. Without idCon,
                    // the ParFl built from strFind is read as is.
                    ParFl ParFl = new ParFl(strFind);
                    ParFl.Fields.idConFl.id = idCon;
                    new AlphaFramework().Bind(DataGrid, ParFl.ReadZoom(Name, false), columnsBase, idFieldName, headerText);
                }
                else
                    new AlphaFramework().Bind(DataGrid, new ParFl(strFind).ReadZoom(Name, false), columnsBase, idFieldName, headerText);
            }
            else
            {

                // Refresh path: one ParFl is reused, and each selected row's record is read again
                // by its key cell. Its cells are then overwritten with current values, without
                // rebinding the grid.
                ParFl ParFl = new ParFl("%");
                for (int i = 0; i < DataGrid.SelectedRows.Count; i++)
                {
                    ParFl.Read(DataGrid.SelectedRows[i].Cells[idFieldName[0]].Value.ToString());

                    // A failure on one row is shown in a message box, and the loop continues with
                    // the next selected row.
                    try
                    {
                        DataGrid.SelectedRows[i].Cells["Name"].Value = ParFl.Fields.idSynFl.Name;

                        DataGrid.SelectedRows[i].Cells["RegistryDate"].Value = ParFl.Fields.RegistryDate;
                        DataGrid.SelectedRows[i].Cells["PE"].Value = rc(ParFl.Fields.PE);
                        DataGrid.SelectedRows[i].Cells["OMI"].Value = rc(ParFl.Fields.OMI);
                        DataGrid.SelectedRows[i].Cells["YLI"].Value = rc(ParFl.Fields.YLI);
                        DataGrid.SelectedRows[i].Cells["PAR"].Value = rc(ParFl.Fields.PAR);
                        DataGrid.SelectedRows[i].Cells["PIS"].Value = rc(ParFl.Fields.PIS);
                        DataGrid.SelectedRows[i].Cells["Paid"].Value = rc(ParFl.Fields.Paid);
                        // The cell is unboxed as decimal, so the Summary cell must already hold
                        // a decimal. Any other type throws here, and the catch below reports it in
                        // a message box.
                        if (ParFl.Fields.Summary != (decimal)DataGrid.SelectedRows[i].Cells["Summary"].Value)
                            DataGrid.SelectedRows[i].Cells["Summary"].Value = ParFl.Fields.Summary;
                        DataGrid.SelectedRows[i].Cells["ErgodotisName"].Value = ParFl.Fields.idSynFl.Ergodotis;
                        DataGrid.SelectedRows[i].Cells["NameSynKin"].Value = ParFl.Fields.idSynKin.Name;
                        DataGrid.SelectedRows[i].Cells["ConFlName"].Value = ParFl.Fields.idConFl.Name;
                        DataGrid.SelectedRows[i].Cells["idSynFl"].Value = ParFl.Fields.idSynFl.id;
                        DataGrid.SelectedRows[i].Cells["CD"].Value = rc(ParFl.Fields.CD);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.Message);
                    }
                }
            }

            // From here on the field holds only "id", which both the refresh path and the return
            // value use.
            this.idFieldName = new List<string> { "id" };
            // This returns the key list, "id" alone, not the column list built above.
            return idFieldName;
        }

        /// <summary>
        /// Turns a numeric flag into grid text: 0 gives a blank " ", and any other value, such as 1
        /// or 2.5, gives "X". The double-click and formatting handlers test these strings, not the
        /// numbers.
        /// </summary>
        private string rc(double i)
        {
            if (i == 0)
                return " ";
            else
                return "X";
        }

        /// <summary>
        /// Only the first id in the list is deleted, and the string from ParFl.Delete is returned
        /// unchanged to the base form.
        /// </summary>
        public override string Delete(List<string> id)
        {
            return new ParFl().Delete(id[0]);
        }

        public override Form CallForm(List<string> id)
        {
            // Opens the edit form for the first id and passes idCon along with it.
            return new frmParticipations(id[0], idCon);
        }

        public override void CustomizeMenu()
        {
            ToolStripMenuItem menuItem1 = new ToolStripMenuItem("Σύνολο επιλεγμένων εγγραφών");
            menuItem1.Click += new EventHandler((object sender, EventArgs e) =>
            {
                double summary = 0;
                for (int i = 0; i < DataGrid.SelectedRows.Count; i++)
                {
                    summary += Convert.ToDouble(DataGrid.SelectedRows[i].Cells["Summary"].Value);
                }
                MessageBox.Show("Το σύνολο των επιλεγμένων εγγραφών είναι : " + DataGrid.SelectedRows.Count + "\nΜε σύνολο αξίας : " + summary, "Επεξεργασία !");
            });

            ToolStripDropDownButton view = new ToolStripDropDownButton("Παρουσιάσεις");
            view.DropDownItems.AddRange(new ToolStripItem[] { menuItem1 });

            ToolStripMenuItem menuItem7 = new ToolStripMenuItem("Αποστολή eMails");
            menuItem7.Enabled = false;
            menuItem7.Click += new EventHandler((object sender, EventArgs e) =>
            {
            });

            ToolStripMenuItem menuItem8 = new ToolStripMenuItem("Επαφές στον χάρτη");
            menuItem8.Click += new EventHandler((object sender, EventArgs e) =>
            {
                // Three parallel lists, with one entry per selected row in the same order, feed
                // frmMap.
                List<string> ids = new List<string>();
                List<string> names = new List<string>();
                List<string> address = new List<string>();
                for (int i = 0; i < DataGrid.SelectedRows.Count; i++)
                {
                    ids.Add(DataGrid.SelectedRows[i].Cells["idSynFl"].Value.ToString());
                    names.Add(DataGrid.SelectedRows[i].Cells["Name"].Value.ToString());
                    address.Add(DataGrid.SelectedRows[i].Cells["AddressJob"].Value.ToString());
                }

                Form frm = new frmMap(ids, names, address);
                frm.MdiParent = ParentForm;
                frm.Text = Text;
                // Without a parent form, the map opens as a modal dialog. Inside an MDI parent, it
                // opens modeless as a child.
                if (ParentForm == null)
                    frm.ShowDialog();
                else
                    frm.Show();
            });

            // This local shadows the inherited toolbar. this.menu below is the toolbar that
            // receives both drop-downs, actions first and then views.
            ToolStripDropDownButton menu = new ToolStripDropDownButton("Ενέργειες");
            menu.DropDownItems.AddRange(new ToolStripItem[] { menuItem7, menuItem8 });

            this.menu.Items.AddRange(new ToolStripItem[] { menu, view });
        }

        public override void LoadDefaultCombos(ComboBox searchBox)
        {
            searchBox.Items.Add("ΑΤΟΜΙΚΗ");
            searchBox.Items.Add("ΦΑΡΜΑΚΕΥΤΙΚΗ");
        }

        /// <summary>
        /// Sets the form Name, which GetData passes to customizationforGrid and ReadZoom, and takes
        /// BO and EXE from Program.global. Each constructor calls it.
        /// </summary>
        private void setFormsGlobals()
        {
            Name = "CallParticipations";
            BO = Program.global.BO_Global;
            EXE = Program.global.Exe_Global;
        }

        public override void dataGrid_CellContentDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            // Double-clicking the PIS column toggles that flag in the stored record: a cell
            // showing "X" stores 0, and anything else stores 1.
            if (DataGrid.Columns[e.ColumnIndex].Name.Equals("PIS"))
            {
                ParFl pl = new ParFl();
                // The key cell is cast to string, so the id column must hold a string value.
                pl.Read((string)DataGrid.Rows[e.RowIndex].Cells["id"].Value);
                string pis = (string)DataGrid.Rows[e.RowIndex].Cells[e.ColumnIndex].Value;
                if (pis.Equals("X"))
                    pl.Fields.PIS = 0;
                else
                    pl.Fields.PIS = 1;
                // A non-empty string from Update counts as failure, and GetData("%") then runs to
                // reload the grid. On success only the cell text is flipped, without reading the
                // record again.
                if (pl.Update() != "")
                {
                    MessageBox.Show("Η εγγραφή δεν έγινε !", "Προσοχή σφάλμα !");
                    GetData("%");
                }
                else
                    if (pis.Equals("X"))
                        DataGrid.Rows[e.RowIndex].Cells["PIS"].Value = " ";
                    else
                        DataGrid.Rows[e.RowIndex].Cells["PIS"].Value = "X";

            }
            else
                base.dataGrid_CellContentDoubleClick(sender, e);
        }


        /// <summary>
        /// Styles only the Name column, using the flag cells of the same row. The name is red when
        /// OMI is "X", and otherwise green when Summary is 0 and Paid is "X". Separately, it is
        /// italic when PAR is not "X", so a red or green name can also be italic. Summary is
        /// unboxed as decimal and the flags are read with ToString, so those cells must hold
        /// non-null values of those kinds.
        /// </summary>
        public override void DataGrid_CellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {            
            if (DataGrid.Columns[e.ColumnIndex].Name == "Name")
            {
                if (DataGrid.Rows[e.RowIndex].Cells["OMI"].Value.ToString().Equals("X"))
                    e.CellStyle.ForeColor = Color.Red;
                else
                    if ((decimal)DataGrid.Rows[e.RowIndex].Cells["Summary"].Value == 0 && DataGrid.Rows[e.RowIndex].Cells["Paid"].Value.ToString().Equals("X"))
                    e.CellStyle.ForeColor = Color.Green;

                if (DataGrid.Rows[e.RowIndex].Cells["PAR"].Value.ToString() != "X")
                    e.CellStyle.Font = new Font(DataGrid.Font,FontStyle.Italic);
            }
        }

        /// <summary>
        /// Disposes the components container when one exists, then lets the base form dispose
        /// itself.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates the container that Dispose releases.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
        }
    }
}
