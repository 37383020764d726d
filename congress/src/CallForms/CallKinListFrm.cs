/*
 * Lists movement records of one kind, chosen by a KoKiKin.TypeOfKin value. Each selected row goes
 * either to the movement forms or, for two special series codes, to the participation forms. The
 * kind is fixed in the constructor and then shapes the form Name, the title, the visible columns,
 * the query and the default key for new records. GetData returns three key column names, and
 * Delete and CallForm receive their row values as id[0] kind, id[1] series and id[2] record id.
 * CustomizeMenu adds a menu that totals the Summary column over the selected rows.
 */
namespace congress.CallForms
{
    using System;
    using System.Windows.Forms;
    using System.Collections.Generic;
    using templates.Forms;
    using alphaFrameWork;
    using BOCongress;
    
    public class CallKinListFrm : CallFrm
    {
        /// <summary>
        /// The kind of movement shown. It is set before setFormsGlobals because the form Name is
        /// built from it.
        /// </summary>
        BOCongress.KoKiKin.TypeOfKin MyType;
        public CallKinListFrm(BOCongress.KoKiKin.TypeOfKin mytype) : base()
        {
            MyType = mytype;
            setFormsGlobals();
        }
        public CallKinListFrm() : base()
        {
            MyType = BOCongress.KoKiKin.TypeOfKin.Programmatiteoc;
            setFormsGlobals();
        }
        public override List<string> GetData(string strFind)
        {
            // Twelve column objects, in the same order as columnstoCube and headers. Index 0,
            // RegistryDate, shows dates as dd/MM/yyyy. Index 8, Summary, is a right-aligned bold
            // amount, and index 9, Cash, is centred. The rest are plain text.
            List<object> typeOfColumn = new List<object>();

            DataGridViewTextBoxColumn RegistryDate = new DataGridViewTextBoxColumn();
            RegistryDate.DefaultCellStyle.Format = "dd/MM/yyyy";
            RegistryDate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            typeOfColumn.Add(RegistryDate);
            for (int i = 0; i < 7; i++)
            {
                typeOfColumn.Add(new DataGridViewTextBoxColumn());
            }
            DataGridViewTextBoxColumn Summary = new DataGridViewTextBoxColumn();
            Summary.DefaultCellStyle.Format = "# ### ##0.00";
            Summary.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            Summary.DefaultCellStyle.Font = new System.Drawing.Font(DefaultFont, System.Drawing.FontStyle.Bold);
            typeOfColumn.Add(Summary);
            DataGridViewTextBoxColumn Cash = new DataGridViewTextBoxColumn();
            
            Cash.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            typeOfColumn.Add(Cash);
            for (int i = 0; i < 2; i++)
            {
                typeOfColumn.Add(new DataGridViewTextBoxColumn());
            }
            KoKiKin kinl = new KoKiKin();
            kinl.Read(MyType);
            this.Text = "Ευρετήριο - "+ kinl.Fields.Name;
            string pinvisible = "Visible=False";
            // The DescKoKi column gets a caption only for the KinDapanhs kind; otherwise it
            // carries the Visible=False marker.
            if (MyType == BOCongress.KoKiKin.TypeOfKin.KinDapanhs)
                pinvisible = "Περιγραφή Κίνησης";

            List<string> columnstoCube = new List<string>() { "RegistryDate", "Congress", "KoKiKin", "DescKoKi", "SeiraDescription", "id", 
                "SynFlDescription", "AitiKin", "Summary", "Cash", "CongressDescription" , "Seira"};
            List<string> headers = new List<string>() { "Ημερομηνία", "Visible=False", "Visible=False",
                pinvisible, "ΤΠ / Σειρά", "Αρ.Παρασ.", "Συναλλασόμενος", "Αιτιολογία", "Ποσό", "Μετρητά", "Συνέδριο" , "Visible=False"};
            // The key adds the kind again to a Name that already ends with it. For example,
            // Programmatiteoc gives CallKinListFrm_Programmatiteoc_Programmatiteoc.
            headers = new AlphaFramework().customizationforGrid(headers, this.Name+"_"+MyType.ToString());
            new AlphaFramework().Bind(this.DataGrid, new KinFl(strFind).ReadZoom(this.MyType, KinFl.PinaxKin.GiaExoterikhXrhsh), typeOfColumn, columnstoCube, headers);

            List<string> columns = new List<string>();
            columns.Add("KoKiKin");
            columns.Add("seira");
            columns.Add("id");
            return columns;

        }

        public override string Delete(List<string> id)
        {
            // Rows with series code se998 or 999 are deleted through ParFl by record id alone.
            // Every other row is deleted through KinFl with the kind, series and id as its key.
            if (id[1]!="se998" && id[1]!="999")
            {
                KinFl f = new KinFl();
                f.Fields.KoKiKin.id = id[0];
                f.Fields.Seira.id = id[1];
                f.Fields.id = id[2];
                return f.Delete();
            }
            else
            {
                ParFl f = new ParFl();
                return f.Delete(id[2]);
            }

        }

        public override Form CallForm(List<string> id)
        {
            // A new record arrives as the single entry "new". The kind's id and an empty third
            // entry are appended to the caller's list, so id becomes {"new", kindId, ""}, and the
            // series test below then compares that kind id.
            if (id.Count==1 && id[0]=="new")
            {
                var fd = new BOCongress.KoKiKin();
                fd.Read(MyType);
                id.Add(fd.Fields.id);
                id.Add("");
            }
            if (id[1] != "se998" && id[1] != "999")
                return new congress.MForms.frmKSy(id[0], id[1], id[2]);
            else
                return new congress.MForms.frmParticipations(id[2]);
        }
        public override void CustomizeMenu()
        {
            ToolStripMenuItem t = new ToolStripMenuItem("Σύνολο επιλεγμένων εγγραφών");
            t.Click += (object sender, EventArgs e) =>
            {
                double sum = 0;
                for (int i = 0; i < DataGrid.SelectedRows.Count; i++)
                {
                    sum += Convert.ToDouble(DataGrid.SelectedRows[i].Cells["Summary"].Value);
                }

                MessageBox.Show("Το σύνολο των επιλεγμένων εγγραφών είναι : " + DataGrid.SelectedRows.Count.ToString() +
                    "\nΜε σύνολο αξίας : " + sum.ToString() ,"Επεξεργασία !");
            };
            ToolStripDropDownButton t2 = new ToolStripDropDownButton("Παρουσιάσεις");
            t2.DropDownItems.AddRange(new ToolStripItem[] { t });
            this.menu.Items.AddRange(new ToolStripItem[] { t2 });
        }

        public override void LoadDefaultCombos(ComboBox searchBox)
        {
        }
        private void setFormsGlobals()
        {
            this.Name = "CallKinListFrm_" + MyType.ToString() ;
            this.BO = Program.global.BO_Global;
            this.EXE = Program.global.Exe_Global;
        }

    }
}
