// Stand-in for templates.UserControls.megaFind of the framework the program was written on (not in
// this repository): a key box with a lookup button that opens its CallForm (a list screen) as a
// picker, and a read-only box (megaDisplay) beside it for the name the screen shows.
namespace templates.UserControls
{
    using System;
    using System.Windows.Forms;
    using templates.Forms;

    public class megaFind : megaText
    {
        public TextBox megaDisplay { get; } = new TextBox { Dock = DockStyle.Fill, ReadOnly = true, TabStop = false };
        private readonly Button find = new Button { Dock = DockStyle.Left, Width = 26, Text = "...", TabStop = false };
        private readonly Panel row = new Panel { Dock = DockStyle.Top, Height = 22 };

        /// <summary>Raised, with the megaFind as sender, on every change of the key text.</summary>
        public event EventHandler megaTextBox_textChanged;

        public megaFind()
        {
            Controls.Remove(megaTextBox);
            megaTextBox.Dock = DockStyle.Left;
            megaTextBox.Width = 110;
            row.Controls.Add(megaDisplay);
            row.Controls.Add(find);
            row.Controls.Add(megaTextBox);
            Controls.Add(row);
            Controls.SetChildIndex(row, 0);
            megaTextBox.TextChanged += (s, e) => { if (megaTextBox_textChanged != null) megaTextBox_textChanged(this, e); };
            find.Click += (s, e) => Lookup();
        }

        /// <summary>The list screen opened as a picker; the picked row's ValueMember cell becomes the key.</summary>
        public CallFrm CallForm { get; set; }

        /// <summary>Kept as set ("Name"); the screens fill megaDisplay themselves.</summary>
        public string DisplayMember { get; set; } = "Name";

        public string ValueMember { get; set; } = "id";

        /// <summary>Opens CallForm modally; a pick there writes the key into megaTextBox.</summary>
        private void Lookup()
        {
            if (CallForm != null)
                CallForm.PickFor(this);
        }
    }
}
