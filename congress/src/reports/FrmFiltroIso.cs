/*
 * Report filter form that gathers a date range and a selection from megaCombo_KoKi, offers two
 * sort choices to the base form, and on Execute builds an iso report from these values, then
 * passes its data, report path and a name read from FilPin to the base Execute.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using BOCongress;
using static BOCongress.reports;


namespace congress.reports
{
    public partial class FrmFiltroIso : templates.Forms.FrmFiltro
    {

        //________________________________________________
        public FrmFiltroIso()
        {

            InitializeComponent();
            // Replaces the title set by InitializeComponent.
            this.Text = "Αναφορά - Ισοζύγιο !";
        }

        // PopulateList - Order //
        //________________________________________________
        public override void LoadOrderData()
        {
            List<OrderRec> myRecord = new List<OrderRec>();
            OrderRec myOrder;

            myOrder = new OrderRec();
            myOrder.id = "IdSyn";
            myOrder.description = "Κωδικό";
            myRecord.Add(myOrder);


            myOrder = new OrderRec();
            // The id is a qualified column expression, not a bare field name.
            myOrder.id = "SynFl.[Name]";
            myOrder.description = "Όνομα";
            myRecord.Add(myOrder);

            base.LoadOrderData(myRecord);
        }

        //________________________________________________
        public override void LoadDefaults()
        {
            this.Name = "Ισοζύγιο !";

            // Items show their Name and yield their id, per the designer settings.
            megaCombo_KoKi.DataSource = new KoKiKin("%").ReadZoom(true);
        }




        //________________________________________________
        public override void Execute()
        {

            // SelectedValue.ToString() throws if either combo has no selection.
            iso reportDocument = new iso(
                                    this.megaDate_Fst.megaDateBox.Value,
                                    this.megaDate_Lst.megaDateBox.Value,
                                    megaCombo_KoKi.megaComboBox.SelectedValue.ToString(),
                                    megaCombo_Order.megaComboBox.SelectedValue.ToString());

           

            //-------  Pin //
            FilPin item =new  FilPin("%");
            // Loads the "xr001" record, whose Name becomes the third argument below.
            item.Read("xr001");

            base.Execute(reportDocument.getData(), 
                        reportDocument.ReportPath,
                        item.Fields.Name,
                        "null");

        }


        //________________________________________________
        public override void CustomizeMenu()
        {

        }


    }
}
