// Stand-in for templates.Forms.frmReport of the framework the program was written on (not in this
// repository), which rendered a report layout (.rdlc). No report renderer runs here: the form shows
// the report's title, the company, the caption and the data rows in a grid.
namespace templates.Forms
{
    using System.Data;
    using System.Drawing;
    using System.Windows.Forms;

    public class frmReport : Form
    {
        /// <param name="title">Shown as given; when empty, the report file's name is shown.</param>
        /// <param name="caption">A second heading; the text "null" means none.</param>
        public frmReport(string reportPath, DataTable data, string title, string company, string caption = "null")
        {
            if (string.IsNullOrEmpty(title))
            {
                string f = (reportPath ?? "").Substring((reportPath ?? "").LastIndexOfAny(new[] { '\\', '/' }) + 1);
                title = f.LastIndexOf('.') > 0 ? f.Substring(0, f.LastIndexOf('.')) : f;
            }
            Text = title;
            Width = 900;
            Height = 600;
            DataGridView grid = new DataGridView
            {
                Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
                DataSource = data, AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
            };
            Controls.Add(grid);
            if (caption != null && caption != "null" && caption.Length > 0)
                Controls.Add(new Label { Dock = DockStyle.Top, AutoSize = true, Padding = new Padding(6, 2, 6, 6), Text = caption });
            Controls.Add(new Label { Dock = DockStyle.Top, AutoSize = true, Padding = new Padding(6, 2, 6, 2), Text = company ?? "" });
            Controls.Add(new Label { Dock = DockStyle.Top, AutoSize = true, Padding = new Padding(6, 6, 6, 2), Text = title, Font = new Font(Font.FontFamily, 14, FontStyle.Bold) });
        }
    }
}
