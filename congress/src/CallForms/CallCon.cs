/*
 * Lists congress records in the grid of the shared CallFrm form, and sends delete and open
 * requests for a selected row to ConFl and frmConFl. GetData binds the rows and returns the key
 * column name, and Delete and CallForm read that column's value as id[0]. setFormsGlobals sets the
 * form's Name, which is the key for the grid customization.
 */
namespace congress.CallForms
{
    using System.Windows.Forms;
    using System.Collections.Generic;
    using templates.Forms;
    using alphaFrameWork;
    using BOCongress;

    public class CallCon : CallFrm
    {
        private System.ComponentModel.IContainer components = null;

        public CallCon(): base()
        {
            setFormsGlobals();
        }

        /// <summary>
        /// Same setup, but it also stores the modal flag in the inherited myModal field.
        /// </summary>
        public CallCon(bool Modal): base()
        {
            myModal = Modal;
            setFormsGlobals();
        }

        /// <summary>
        /// The three lists line up by position: text column i shows field columntToCube[i] under
        /// headers[i], so all three must keep four entries. AA gets the Visible=False marker
        /// instead of a caption.
        /// </summary>
        public override List<string> GetData(string strFind)
        {
            List<object> typeOfColumn = new List<object>();
            for (int i = 0; i < 4; i++)
            {
                typeOfColumn.Add(new DataGridViewTextBoxColumn());
            }
            List<string> columntToCube = new List<string>() { "AA", "id", "Name", "Venue" };
            List<string> headers = new List<string>() { "Visible=False", "κωδικός", "επωνυμία", "τόπος διεξαγωγής" };
            AlphaFramework a = new AlphaFramework();

            this.Text = "Συνέδρια";

            // The customization is looked up under this.Name, so setFormsGlobals must already have
            // run, as both constructors ensure.
            headers = a.customizationforGrid(headers, this.Name); 
            a.Bind(DataGrid,new ConFl(strFind).ReadZoom(), typeOfColumn, columntToCube, headers);

            List<string> columns = new List<string>();
            columns.Add("id");
            return columns;

        }

        public override string Delete(List<string> id)
        {
            return new ConFl().Delete(id[0]);
        }

        public override Form CallForm(List<string> id)
        {

            return new congress.MForms.frmConFl(id[0]);
        }
        public override void CustomizeMenu()
        {


        }
        public override void LoadDefaultCombos(ComboBox searchBox)
        {
        }
        private void setFormsGlobals()
        {
            this.Name = "CallCon";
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
            this.Text = "CallCon";
        }
    }
}
