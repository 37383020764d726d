/*
 * Edits one lookup entry's code and description for a given list type. LoadData fills the fields
 * from the stored record unless the key is "new". UpdateBtn copies the fields back and inserts or
 * updates the record. It then hands the saved code to the opening screen through
 * Program.global.InputBoxText.
 */
using System.Windows.Forms;
using BOCongress;
using templates.UserControls;

namespace congress.MForms
{
    /// <summary>
    /// Edit form of one entry of a lookup list: its code and its name. A new entry may leave the code
    /// empty; it then gets the list's next code.
    /// </summary>
    public class frmPinFl : templates.Forms.frmMaster
    {
        FilPin.TypeOfPin MyType;
        string id;
        FilPin dataclass = new FilPin();
        megaText megaText_id = new megaText() { datafield = "id", Name = "megaText_id", Text_Label = "Κωδικός", Text_MaxLength = 60, Dock = DockStyle.Top };
        megaText megaText_Name = new megaText() { datafield = "Name", Name = "megaText_Name", Text_Label = "Περιγραφή", Text_MaxLength = 255, Dock = DockStyle.Top };

        public frmPinFl(FilPin.TypeOfPin mytype, string id_)
        {
            MyType = mytype;
            id = id_;
            // Both controls dock to the top, so the code box, added last, sits above the
            // description.
            Page1.Controls.Add(megaText_Name);
            Page1.Controls.Add(megaText_id);
            Name = "frmPinFl";
            BO = Program.global.BO_Global;
            EXE = Program.global.Exe_Global;
        }

        public override void LoadData()
        {
            Text = new FilPin().ReadTitle(MyType);
            if (id != "new")
            {
                dataclass.Read(id);
                base.LoadData(dataclass.Fields);
                // The code of an existing entry is locked, since it is the key the entry was read
                // by.
                megaText_id.Enabled = false;
            }
        }

        public override void UpdateBtn()
        {
            dataclass.Fields = (FilPin.Record)base.UpdateBtn(dataclass.Fields);
            // Each call returns "" on success or else the message to show.
            string s = id == "new" ? dataclass.Insert(MyType) : dataclass.Update();
            if (s.Length == 0)
            {
                // Set before Close, so the caller finds the code once its dialog returns.
                Program.global.InputBoxText = dataclass.Fields.id;
                Close();
            }
            else
                MessageBox.Show(s, "Σφάλμα !");
        }
    }
}
