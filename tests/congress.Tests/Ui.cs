using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace congress.Tests
{
    /// <summary>
    /// Drives the screens as a user would: reaches their controls and menu items, answers the
    /// message boxes they show (keeping the texts) and hands every other window they open modally to
    /// the test.
    /// </summary>
    static class Ui
    {
        /// <summary>The texts of the message boxes shown since the last Reset.</summary>
        public static List<string> Messages = new List<string>();
        /// <summary>How the next message boxes are answered.</summary>
        public static DialogResult Answer = DialogResult.Yes;
        /// <summary>Called for each other window opened modally; it closes the window when it is done.</summary>
        public static Action<Form> OnDialog = f => f.Close();
        static Timer timer;

        public static void Reset()
        {
            Messages.Clear();
            Answer = DialogResult.Yes;
            OnDialog = f => f.Close();
            if (timer != null) return;
            timer = new Timer() { Interval = 50 };
            timer.Tick += (s, e) =>
            {
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal && f.Visible).ToList())
                {
                    FieldInfo text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    if (text != null)
                    {
                        Messages.Add(f.Text + ": " + text.GetValue(f));
                        f.DialogResult = Answer;
                    }
                    else if (!f.Tag?.Equals("handled") ?? true)
                    {
                        f.Tag = "handled";
                        OnDialog(f);
                    }
                }
            };
            timer.Start();
        }

        /// <summary>Shows the form and lets it load.</summary>
        public static T Open<T>(T form) where T : Form
        {
            Reset();
            form.Show();
            Application.DoEvents();
            return form;
        }

        /// <summary>The control (or any field) of the form with that name.</summary>
        public static T Get<T>(object form, string name)
        {
            for (Type t = form.GetType(); t != null; t = t.BaseType)
            {
                FieldInfo f = t.GetField(name, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance);
                if (f != null) return (T)f.GetValue(form);
            }
            throw new ArgumentException(name);
        }

        /// <summary>Clicks the menu item with that text, wherever it stands in the form's menus.</summary>
        public static void Click(Control form, string text)
        {
            ToolStripItem item = Items(form).FirstOrDefault(i => i.Text == text);
            if (item == null) throw new ArgumentException(text);
            item.PerformClick();
            Application.DoEvents();
        }

        /// <summary>Double-clicks the control.</summary>
        public static void DoubleClick(Control c)
        {
            typeof(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(c, new object[] { EventArgs.Empty });
            Application.DoEvents();
        }

        /// <summary>Double-clicks a cell of the grid, as the runtime reports a user's double-click.</summary>
        public static void DoubleClick(DataGridView grid, int row, int column)
        {
            typeof(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(grid, new object[] { new DataGridViewCellEventArgs(column, row) });
            Application.DoEvents();
        }

        static IEnumerable<ToolStripItem> Items(Control c)
        {
            IEnumerable<ToolStripItem> mine = c is ToolStrip s ? All(s.Items) : Enumerable.Empty<ToolStripItem>();
            return mine.Concat(c.Controls.Cast<Control>().SelectMany(Items));
        }

        static IEnumerable<ToolStripItem> All(ToolStripItemCollection items)
        {
            foreach (ToolStripItem i in items)
            {
                yield return i;
                if (i is ToolStripDropDownItem d)
                    foreach (ToolStripItem x in All(d.DropDownItems)) yield return x;
            }
        }
    }
}
