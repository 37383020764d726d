/*
 * Lists papers, either all of them or only those of one congress when an idCon is given, and
 * passes delete and open requests for a row to ErgFl and FrmErg. The congress id is fixed at
 * construction. It drives the last grid header, the window title, the query filter and the id
 * passed on to FrmErg. GetData returns the single key column, and Delete and CallForm receive its
 * value as id[0].
 */
namespace congress.CallForms
{
    using System.Windows.Forms;
    using System.Collections.Generic;
    using templates.Forms;
    using alphaFrameWork;
    using BOCongress;

    public class CallErg : CallFrm
    {
        /// <summary>
        /// Congress id to filter by; an empty string means no filter. It must not be null, since
        /// GetData reads its Length.
        /// </summary>
        private string idCon;
        private System.ComponentModel.IContainer components = null;
        public CallErg() : base()
        {
            InitializeComponent();
            idCon = "";
            setFormsGlobals();
        }

        public CallErg(string _idCon) : base()
        {
            InitializeComponent();
            idCon = _idCon; 
            setFormsGlobals();
        }

        public override List<string> GetData(string strFind)
        {
            List<object> typeOfColumn = new List<object>();
            for (int i = 0; i < 5; i++)
            {
                typeOfColumn.Add(new DataGridViewTextBoxColumn());
            }
            List<string> columntToCube = new List<string>() { "AA", "id", "ABSTR", "Title", "CongressDescription" };
            string columnVisible = "Συνέδριο";
            // When a congress is chosen every row shares it, so the congress column gets the
            // Visible=False marker instead of its caption.
            if (idCon.Length > 0)
                columnVisible = "Visible=False";
            List<string> headers = new List<string>() { "Visible=False", "κωδικός", "ABSTR", "Τίτλος", columnVisible };

            AlphaFramework a = new AlphaFramework();
            this.Text = "Εργασίες";
            if (idCon.Length > 0)
            {
                // Reads the chosen congress only to append its Name to the window title after " -
                // ".
                ConFl c = new ConFl("%");
                c.Read(idCon);
                this.Text = this.Text + " - " + c.Fields.Name;
            }
            headers = a.customizationforGrid(headers, this.Name); 
            if (idCon!="")
            {
                // Filtered read: the congress id goes into the query object's idConFl field and
                // the form Name is passed to ReadZoom. The unfiltered branch passes an empty
                // string instead.
                ErgFl er = new ErgFl(strFind);
                er.Fields.idConFl.id = idCon;
                a.Bind(DataGrid, er.ReadZoom(this.Name), typeOfColumn, columntToCube, headers);
            }
            else
                a.Bind(DataGrid, new ErgFl(strFind).ReadZoom(""), typeOfColumn, columntToCube, headers);

            List<string> columns = new List<string>();
            columns.Add("id");
            return columns;

        }

        public override string Delete(List<string> id)
        {
            return new ErgFl().Delete(id[0]);
        }

        public override Form CallForm(List<string> id)
        {
            // The congress id is passed on as well, and it is empty when the list is unfiltered.
            return new congress.MForms.FrmErg(id[0], idCon);
        }
        public override void CustomizeMenu()
        {
        }
        public override void LoadDefaultCombos(ComboBox searchBox)
        {
        }
        private void setFormsGlobals()
        {
            this.Name = "CallErgFl";
            this.BO = Program.global.BO_Global;
            this.EXE = Program.global.Exe_Global;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Text = "CallErg";
        }
    }
}
