/*
 * Lists the entries of one lookup list type, filtered by the typed search text, with code and
 * description columns. With Modal the same screen acts as a picker. Opening or adding an entry
 * shows frmPinFl for the same type, and the id column is the only key.
 */
namespace congress.CallForms
{
    using System.Windows.Forms;
    using System.Collections.Generic;
    using templates.Forms;
    using alphaFrameWork;
    using BOCongress;

    /// <summary>
    /// List screen of one lookup list (FilPin); with Modal it picks an entry for a megaFind.
    /// </summary>
    public class CallPinFrm : CallFrm
    {
        /// <summary>
        /// Chooses the list that is read, the title, the edit form and the screen's Name.
        /// </summary>
        FilPin.TypeOfPin MyType;

        public CallPinFrm(FilPin.TypeOfPin mytype) : base()
        {
            MyType = mytype;
            setFormsGlobals();
        }

        public CallPinFrm(FilPin.TypeOfPin mytype, bool Modal) : base()
        {
            MyType = mytype;
            myModal = Modal;
            setFormsGlobals();
        }

        public override List<string> GetData(string strFind)
        {
            List<object> typeOfColumn = new List<object>() { new DataGridViewTextBoxColumn(), new DataGridViewTextBoxColumn() };
            List<string> headers = new AlphaFramework().customizationforGrid(new List<string>() { "κωδικός", "περιγραφή" }, this.Name);
            this.Text = new FilPin().ReadTitle(MyType);
            new AlphaFramework().Bind(DataGrid, new FilPin(strFind).ReadZoom(MyType), typeOfColumn, new List<string>() { "id", "Name" }, headers);
            return new List<string>() { "id" };
        }

        public override string Delete(List<string> id)
        {
            return new FilPin().Delete(id[0]);
        }

        public override Form CallForm(List<string> id)
        {
            // id[0] is the row's code, or "new" for a new entry.
            return new congress.MForms.frmPinFl(MyType, id[0]);
        }

        private void setFormsGlobals()
        {
            // The type in the Name gives each list its own key for customizationforGrid.
            this.Name = "CallPinFrm_" + MyType.ToString();
            this.BO = Program.global.BO_Global;
            this.EXE = Program.global.Exe_Global;
        }
    }
}
