/*
 * Lists the parties of one SynFl type, filtered by the typed search text, and can act as a picker.
 * Open and New show frmSynFl for the row's code and the same type, and Delete removes a party by
 * its code. An added Παρουσιάσεις menu prints a report of the selected rows.
 */
namespace congress.CallForms
{
    using System;
    using System.Windows.Forms;
    using System.Collections.Generic;
    using templates.Forms;
    using alphaFrameWork;
    using BOCongress;
    using static BOCongress.reports;

    /// <summary>
    /// List screen of the contacts, customers or banks of one type; with Modal it picks one for a
    /// megaFind.
    /// </summary>
    public class CallSynFrm : CallFrm
    {
        SynFl.TypeOfSynFl MyType;

        public CallSynFrm(SynFl.TypeOfSynFl mytype) : base()
        {
            MyType = mytype;
            setFormsGlobals();
        }

        public CallSynFrm(SynFl.TypeOfSynFl mytype, bool Modal) : base()
        {
            MyType = mytype;
            myModal = Modal;
            setFormsGlobals();
        }

        public override List<string> GetData(string strFind)
        {
            List<object> typeOfColumn = new List<object>();
            // Seven plain text columns match the seven names; AA is bound but hidden.
            for (int i = 0; i < 7; i++)
                typeOfColumn.Add(new DataGridViewTextBoxColumn());
            List<string> columnstoCube = new List<string>() { "AA", "id", "Name", "Address", "PhoneNo", "eMail", "ErgodotisName" };
            List<string> headers = new List<string>() { "Visible=False", "κωδικός", "όνομα ή επωνυμία", "διεύθυνση", "τηλέφωνο", "eMail", "Φορέας" };
            this.Text = new SynFl().ReadTitle(MyType);
            headers = new AlphaFramework().customizationforGrid(headers, this.Name);
            // The search text, or "%" when the box is empty, goes to the SynFl constructor;
            // ReadZoom is asked for the Spoudi reading of this type.
            new AlphaFramework().Bind(DataGrid, new SynFl(strFind).ReadZoom(SynFl.TypeOfReadZoom.Spoudi, MyType), typeOfColumn, columnstoCube, headers);
            return new List<string>() { "id" };
        }

        public override Form CallForm(List<string> id)
        {
            return new congress.MForms.frmSynFl(id[0], MyType);
        }

        public override string Delete(List<string> id)
        {
            return new SynFl().Delete(id[0]);
        }

        /// <summary>
        /// The details of the selected rows as a report.
        /// </summary>
        public override void CustomizeMenu()
        {
            ToolStripMenuItem t = new ToolStripMenuItem("Αναφορά επιλεγμένων εγγραφών");
            t.Click += (object sender, EventArgs e) =>
            {
                // Every selected row counts, not only the current one, in the order of
                // SelectedRows.
                List<string> ids = new List<string>();
                for (int i = 0; i < DataGrid.SelectedRows.Count; i++)
                    ids.Add(DataGrid.SelectedRows[i].Cells["id"].Value.ToString());
                // With nothing selected, no report is shown.
                if (ids.Count == 0) return;
                SynFlReport report = new SynFlReport(ids);
                FilPin company = new FilPin();
                // The company name passed to the report is read from a fixed lookup entry.
                company.Read("xr001");
                // This screen's title and the company name go along with the report's path and
                // data; the call blocks until the report window closes.
                new frmReport(report.ReportPath, report.getData(), Text, company.Fields.Name).ShowDialog();
            };
            ToolStripDropDownButton t2 = new ToolStripDropDownButton("Παρουσιάσεις");
            t2.DropDownItems.AddRange(new ToolStripItem[] { t });
            // CustomizeMenu runs once from OnLoad, so the menu is added once per screen.
            this.menu.Items.AddRange(new ToolStripItem[] { t2 });
        }

        private void setFormsGlobals()
        {
            this.Name = "CallSynFrm_" + MyType.ToString();
            this.BO = Program.global.BO_Global;
            this.EXE = Program.global.Exe_Global;
        }
    }
}
