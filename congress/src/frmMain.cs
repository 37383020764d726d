/*
 * The main window builds its menu in the constructor from fixed entries and from the kinds the
 * business types list: one list screen per party type, per movement kind and per lookup list type,
 * plus two report filters. Each entry holds a factory. A click creates a fresh child window and
 * shows it inside this MDI parent.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using BOCongress;
using congress.CallForms;

namespace congress
{
    /// <summary>
    /// The main window: an MDI parent whose menu opens the screens that no other screen opens.
    /// </summary>
    public class frmMain : Form
    {
        public frmMain()
        {
            IsMdiContainer = true;
            Text = "Συνέδρια";
            Size = new System.Drawing.Size(1200, 850);

            ToolStripMenuItem congresses = new ToolStripMenuItem("Συνέδρια");
            congresses.DropDownItems.Add(Item("Συνέδρια", () => new CallCon()));
            congresses.DropDownItems.Add(Item("Συμμετοχές", () => new CallParticipations()));
            congresses.DropDownItems.Add(Item("Εργασίες", () => new CallErg()));

            ToolStripMenuItem contacts = new ToolStripMenuItem("Συναλλασσόμενοι");
            // Only these three party types get menu entries, each titled by SynFl.ReadTitle.
            foreach (SynFl.TypeOfSynFl type in new[] { SynFl.TypeOfSynFl.Sxetizomenos, SynFl.TypeOfSynFl.CustomerOnly, SynFl.TypeOfSynFl.Trapeza })
                contacts.DropDownItems.Add(Item(new SynFl().ReadTitle(type), () => new CallSynFrm(type)));

            ToolStripMenuItem movements = new ToolStripMenuItem("Κινήσεις");
            // One entry per movement kind, named by the kind's record; foreach captures its
            // variable per iteration, so each entry opens its own kind.
            foreach (KoKiKin.TypeOfKin type in Enum.GetValues(typeof(KoKiKin.TypeOfKin)))
            {
                KoKiKin kin = new KoKiKin();
                // Each kind's record is read while the window is being built.
                kin.Read(type);
                movements.DropDownItems.Add(Item(kin.Fields.Name, () => new CallKinListFrm(type)));
            }

            ToolStripMenuItem lists = new ToolStripMenuItem("Πίνακες");
            // Distinct drops enum members that share a value, so two names for one number give a
            // single menu entry.
            foreach (FilPin.TypeOfPin type in Enum.GetValues(typeof(FilPin.TypeOfPin)).Cast<FilPin.TypeOfPin>().Distinct())
                lists.DropDownItems.Add(Item(new FilPin().ReadTitle(type), () => new CallPinFrm(type)));

            ToolStripMenuItem prints = new ToolStripMenuItem("Εκτυπώσεις");
            prints.DropDownItems.Add(Item("Ισοζύγιο", () => new congress.reports.FrmFiltroIso()));
            prints.DropDownItems.Add(Item("Στοιχεία επαφών", () => new congress.reports.FrmFiltroParFl_0()));

            MenuStrip menu = new MenuStrip();
            menu.Items.AddRange(new ToolStripItem[] { congresses, contacts, movements, lists, prints });
            MainMenuStrip = menu;
            Controls.Add(menu);
        }

        private ToolStripMenuItem Item(string text, Func<Form> open)
        {
            ToolStripMenuItem item = new ToolStripMenuItem(text);
            item.Click += (sender, e) =>
            {
                // A new form is made per click, so the same screen can be open more than once.
                Form f = open();
                f.MdiParent = this;
                f.Show();
            };
            return item;
        }
    }
}
