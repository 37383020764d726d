// Stand-in for templates.Forms.FrmFiltro of the framework the program was written on (not in this
// repository): the report filter form. Page1 holds the filters and the sort order (megaCombo_Order);
// the menu's Run calls Execute, which shows the report's rows in frmReport.
namespace templates.Forms
{
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Windows.Forms;
    using templates.UserControls;

    public class FrmFiltro : Form
    {
        /// <summary>One sort order: id goes into the query, description is shown.</summary>
        public class OrderRec
        {
            public string id { get; set; }
            public string description { get; set; }
        }

        protected TabControl tabControl1 = new TabControl { Dock = DockStyle.Fill };
        protected TabPage Page1 = new TabPage { Name = "Page1", Padding = new Padding(3) };
        protected ToolStrip menu = new ToolStrip();
        protected megaCombo megaCombo_Order = new megaCombo { Name = "megaCombo_Order", Dock = DockStyle.Bottom, Text_Label = "Ταξινόμηση" };

        public FrmFiltro()
        {
            Page1.Controls.Add(megaCombo_Order);
            tabControl1.Controls.Add(Page1);
            Controls.Add(tabControl1);
            Controls.Add(menu);
            ToolStripButton run = new ToolStripButton("Εκτέλεση");
            run.Click += (s, e) => Execute();
            menu.Items.Add(run);
        }

        /// <summary>Fills megaCombo_Order through LoadOrderData(list).</summary>
        public virtual void LoadOrderData() { }

        public virtual void LoadDefaults() { }

        /// <summary>Builds the report; the menu's Run calls it.</summary>
        public virtual void Execute() { }

        public virtual void CustomizeMenu() { }

        protected override void OnLoad(EventArgs e)
        {
            LoadDefaults();
            LoadOrderData();
            CustomizeMenu();
            base.OnLoad(e);
        }

        /// <summary>The sort orders offered, the first one selected.</summary>
        public void LoadOrderData(List<OrderRec> list)
        {
            megaCombo_Order.DisplayMember = "description";
            megaCombo_Order.ValueMember = "id";
            megaCombo_Order.DataSource = list;
        }

        /// <summary>Shows the report's rows under the form's title, the company and the caption ("null": none).</summary>
        public void Execute(DataTable data, string reportPath, string company, string caption)
        {
            using (frmReport r = new frmReport(reportPath, data, Name, company, caption))
                r.ShowDialog(this);
        }
    }
}
