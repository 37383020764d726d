/*
 * Lists the files kept for one contact in a folder named after its code, under the DocsFolder
 * setting. It copies a chosen file into that folder and opens a listed file with the system's own
 * opener. The list is reread from disk after every copy, and the folder is created only when the
 * first file is added.
 */
using System;
using System.Configuration;
using System.IO;
using System.Windows.Forms;

namespace congress.iForms
{
    /// <summary>
    /// The documents of one contact: the files of its folder, named by its code, under the folder of
    /// the setting DocsFolder. A chosen file is copied in; a double-click or "Άνοιγμα" opens one.
    /// </summary>
    public class frmDocs : templates.Forms.def
    {
        string folder;
        ListBox listBox_Docs = new ListBox() { Dock = DockStyle.Fill };

        public frmDocs(string id, string name)
        {
            // DocsFolder must be set, since Path.Combine throws on a null path.
            folder = Path.Combine(ConfigurationManager.AppSettings["DocsFolder"], id);
            Text = "Έγγραφα - " + name;
            Width = 500;
            Height = 400;
            ToolStrip menu = new ToolStrip();
            ToolStripButton add = new ToolStripButton("Προσθήκη");
            ToolStripButton open = new ToolStripButton("Άνοιγμα");
            add.Click += (s, e) => AddDoc();
            open.Click += (s, e) => OpenDoc();
            listBox_Docs.DoubleClick += (s, e) => OpenDoc();
            menu.Items.AddRange(new ToolStripItem[] { add, open });
            Controls.AddRange(new Control[] { listBox_Docs, menu });
            BO = Program.global.BO_Global;
            EXE = Program.global.Exe_Global;
            LoadDocs();
        }

        private void LoadDocs()
        {
            listBox_Docs.Items.Clear();
            // A contact with no folder yet shows an empty list.
            if (Directory.Exists(folder))
                foreach (string f in Directory.GetFiles(folder))
                    listBox_Docs.Items.Add(Path.GetFileName(f));
        }

        private void AddDoc()
        {
            using (OpenFileDialog d = new OpenFileDialog())
            {
                if (d.ShowDialog() != DialogResult.OK) return;
                Directory.CreateDirectory(folder);
                // With overwrite set to true, a file of the same name replaces the stored one.
                File.Copy(d.FileName, Path.Combine(folder, Path.GetFileName(d.FileName)), true);
            }
            LoadDocs();
        }

        private void OpenDoc()
        {
            if (listBox_Docs.SelectedItem == null) return;
            try
            {
                // The list holds bare file names, so the full path is rebuilt from the folder.
                string file = Path.Combine(folder, listBox_Docs.SelectedItem.ToString());
                // Under Mono, shell execute of a document fails; the desktop's opener takes it.
                if (Environment.OSVersion.Platform == PlatformID.Unix)
                    System.Diagnostics.Process.Start("xdg-open", "\"" + file + "\"");
                else
                    System.Diagnostics.Process.Start(file);
            }
            catch (Exception ex)
            {
                // A failure to start the file or its opener is shown in a message box instead of
                // propagating.
                MessageBox.Show(ex.Message, "Σφάλμα !");
            }
        }
    }
}
