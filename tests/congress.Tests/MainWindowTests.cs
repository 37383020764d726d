/*
 * Clicks every entry of each top-level menu of frmMain in turn, expecting exactly one visible MDI
 * child each time, closed before the next entry. Exceptions reaching Application.ThreadException
 * are collected and must be none. The assembly attribute turns off parallel runs for the whole
 * test assembly.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace congress.Tests
{
    public class MainWindowTests
    {
        [Fact]
        public void EveryMenuEntryOpensItsScreen()
        {
            List<string> errors = new List<string>();
            // Exceptions in UI event handlers arrive here; they are reported all together at the
            // end.
            Application.ThreadException += (s, e) => errors.Add(e.Exception.ToString());
            using (frmMain main = new frmMain())
            {
                main.Show();
                List<ToolStripMenuItem> entries = main.MainMenuStrip.Items.Cast<ToolStripMenuItem>()
                    .SelectMany(m => m.DropDownItems.OfType<ToolStripMenuItem>()).ToList();
                // Guards against the loop passing because no entries were found.
                Assert.True(entries.Count > 20);
                foreach (ToolStripMenuItem entry in entries)
                {
                    entry.PerformClick();
                    Application.DoEvents();
                    // Single fails if an entry opens no screen or more than one, or leaves the
                    // previous one open; the entry's text names the failing entry.
                    Form screen = main.MdiChildren.Single();
                    Assert.True(screen.Visible, entry.Text);
                    screen.Close();
                    // Lets the close complete before the next entry is clicked.
                    Application.DoEvents();
                }
            }
            Assert.Empty(errors);
        }
    }
}
