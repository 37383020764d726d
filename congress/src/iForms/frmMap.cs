using System.Collections.Generic;
using System.Windows.Forms;

namespace congress.iForms
{
    /// <summary>
    /// The map of the given contacts. The map itself comes from a web map service, which cannot run
    /// here: this stand-in shows the points the map would place, one row per contact with its name and
    /// address.
    /// </summary>
    public class frmMap : templates.Forms.def
    {
        public frmMap(List<string> ids, List<string> names, List<string> addresses)
        {
            Width = 600;
            Height = 400;
            DataGridView points = new DataGridView() { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false };
            points.Columns.Add("id", "κωδικός");
            points.Columns.Add("Name", "όνομα");
            points.Columns.Add("Address", "διεύθυνση");
            for (int i = 0; i < ids.Count; i++)
                points.Rows.Add(ids[i], names[i], addresses[i]);
            Controls.Add(points);
            BO = Program.global.BO_Global;
            EXE = Program.global.Exe_Global;
        }
    }
}
