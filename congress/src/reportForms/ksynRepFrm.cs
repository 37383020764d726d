/*
 * Shows the movements of the given parties totalled per year and month, with debit, credit and
 * balance, as read by KinFl.ReadMonths for the list of codes. The title lists the names, and the
 * grid is bound once, when the form loads.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using alphaFrameWork;
using BOCongress;

namespace congress.reportForms
{
    /// <summary>
    /// The movements of the given parties summed by month: debit, credit and running balance.
    /// </summary>
    public class ksynRepFrm : templates.Forms.def
    {
        /// <summary>
        /// Party codes passed to ReadMonths; the names serve only the title.
        /// </summary>
        List<string> ids;
        DataGridView dataGridView1 = new DataGridView() { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AutoGenerateColumns = false };

        public ksynRepFrm(List<string> ids_, List<string> names)
        {
            ids = ids_;
            Text = "Κινήσεις ανα μήνα - " + string.Join(", ", names);
            Width = 700;
            Height = 450;
            Controls.Add(dataGridView1);
            BO = Program.global.BO_Global;
            EXE = Program.global.Exe_Global;
        }

        protected override void OnLoad(System.EventArgs e)
        {
            List<object> typeOfColumn = new List<object>();
            // Four text columns for party code, name, year and month come first, then three
            // right-aligned amount columns with two decimals; the seven objects match the seven
            // names below.
            for (int i = 0; i < 4; i++)
                typeOfColumn.Add(new DataGridViewTextBoxColumn());
            for (int i = 0; i < 3; i++)
            {
                DataGridViewTextBoxColumn c = new DataGridViewTextBoxColumn();
                c.DefaultCellStyle.Format = "# ### ##0.00";
                c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                typeOfColumn.Add(c);
            }
            // IdSyn is bound but hidden, so rows show the party by name.
            new AlphaFramework().Bind(dataGridView1, new KinFl().ReadMonths(ids), typeOfColumn,
                new List<string>() { "IdSyn", "Name", "Etos", "Minas", "Xreosi", "Pistosi", "Ypoloipo" },
                new List<string>() { "Visible=False", "Συναλλασσόμενος", "Έτος", "Μήνας", "Χρέωση", "Πίστωση", "Υπόλοιπο" });
            base.OnLoad(e);
        }
    }
}
