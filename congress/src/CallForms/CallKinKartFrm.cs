/*
 * Shows one party's account card, with its movements in a grid and a title that carries the
 * party's name and balance. It works as a list screen. The base screen calls GetData to bind the
 * grid and keeps the key column names it returns. It then passes the key values of an opened row,
 * or {"new"}, to CallForm.
 */
namespace congress.CallForms
{
    using System.Windows.Forms;
    using System.Collections.Generic;
    using alphaFrameWork;
    using BOCongress;

    /// <summary>
    /// The account card (Καρτέλλα) of one party: its movements with debit, credit and the running
    /// balance. Rows open and delete as in the movement lists; a new movement is for this party.
    /// </summary>
    public class CallKinKartFrm : CallKinListFrm
    {
        /// <summary>
        /// Code of the party whose card this is; it fixes both the rows read and the party a new
        /// movement is made for.
        /// </summary>
        string idSyn;

        public CallKinKartFrm(string idSyn_) : base()
        {
            idSyn = idSyn_;
            this.Name = "CallKinKartFrm";
        }

        public override List<string> GetData(string strFind)
        {
            // There are eleven column objects, paired by position with the eleven names below: the
            // date as day/month/year, six text columns, then debit, credit and balance as
            // right-aligned amounts with two decimals, then Seira.
            List<object> typeOfColumn = new List<object>();
            DataGridViewTextBoxColumn c0 = new DataGridViewTextBoxColumn();
            c0.DefaultCellStyle.Format = "dd/MM/yyyy";
            typeOfColumn.Add(c0);
            for (int i = 0; i < 6; i++)
                typeOfColumn.Add(new DataGridViewTextBoxColumn());
            for (int i = 0; i < 3; i++)
            {
                DataGridViewTextBoxColumn c = new DataGridViewTextBoxColumn();
                c.DefaultCellStyle.Format = "# ### ##0.00";
                c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                typeOfColumn.Add(c);
            }
            typeOfColumn.Add(new DataGridViewTextBoxColumn());

            SynFl s = new SynFl();
            s.Read(idSyn);
            s.ReadYpoloipo("");
            // The title is rebuilt on every call, so the balance it shows follows each edit or
            // delete that reloads the list.
            this.Text = "Καρτέλλα - " + s.Fields.Name + " (Υπόλοιπο " + s.Fields.Ypoloipo.ToString("N2") + ")";
            List<string> columnstoCube = new List<string>() { "RegistryDate", "KoKiKin", "DescKoKi", "SeiraDescription", "id", "AitiKin",
                "Summary", "Xreosi", "Pistosi", "Ypoloipo", "Seira" };
            List<string> headers = new List<string>() { "Ημερομηνία", "Visible=False", "Κίνηση", "ΤΠ / Σειρά", "Αρ.Παρασ.", "Αιτιολογία",
                "Visible=False", "Χρέωση", "Πίστωση", "Υπόλοιπο", "Visible=False" };
            headers = new AlphaFramework().customizationforGrid(headers, this.Name);
            new AlphaFramework().Bind(this.DataGrid, new KinFl().ReadKartela(idSyn), typeOfColumn, columnstoCube, headers);
            // Key names are matched to grid columns exactly first and then ignoring case, so
            // "seira" finds the Seira column; together the three values identify one movement.
            return new List<string>() { "KoKiKin", "seira", "id" };
        }

        public override Form CallForm(List<string> id)
        {
            if (id.Count == 1 && id[0] == "new")
            {
                // A new movement needs a kind; it starts with the movement lists' default one.
                KoKiKin kind = new KoKiKin();
                kind.Read(KoKiKin.TypeOfKin.Programmatiteoc);
                return new congress.MForms.frmKSy("new", kind.Fields.id, idSyn);
            }
            // Any other key goes to the movement list's own handling.
            return base.CallForm(id);
        }
    }
}
