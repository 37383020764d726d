// Stand-in for templates.UserControls.megaText of the framework the program was written on (not in
// this repository): a caption (megaLabel) over a text box (megaTextBox), bound by datafield.
namespace templates.UserControls
{
    using System;
    using System.Globalization;
    using System.Windows.Forms;

    public class megaText : UserControl
    {
        public Label megaLabel { get; } = new Label { Dock = DockStyle.Top, Height = 18 };
        public TextBox megaTextBox { get; } = new TextBox { Dock = DockStyle.Top };
        private bool isNumber;

        public megaText()
        {
            Controls.Add(megaTextBox);
            Controls.Add(megaLabel);
            Height = 46;
            // A double-click on the caption or the box is the control's own double-click.
            megaTextBox.DoubleClick += (s, e) => OnDoubleClick(e);
            megaLabel.DoubleClick += (s, e) => OnDoubleClick(e);
            megaTextBox.KeyPress += (s, e) =>
            {
                // In numeric mode the user can type digits, separators and a sign only.
                if (isNumber && !char.IsControl(e.KeyChar) && !char.IsDigit(e.KeyChar) && ",.-+".IndexOf(e.KeyChar) < 0)
                    e.Handled = true;
            };
        }

        /// <summary>Name of the bound property of the record; null or "" leaves the control unbound.</summary>
        public string datafield { get; set; }

        public string Text_Label { get { return megaLabel.Text; } set { megaLabel.Text = value; } }

        public string Text_Textbox { get { return megaTextBox.Text ?? ""; } set { megaTextBox.Text = value ?? ""; } }

        /// <summary>Kept as set; the designer code only ever sets null.</summary>
        public string Text_Default { get; set; }

        public int Text_Height
        {
            get { return megaTextBox.Height; }
            set { megaTextBox.Height = value; Height = megaLabel.Height + value + 6; }
        }

        /// <summary>A numeric box is right-aligned and takes only number keys from the user.</summary>
        public bool Text_IsNumber
        {
            get { return isNumber; }
            set { isNumber = value; megaTextBox.TextAlign = value ? HorizontalAlignment.Right : HorizontalAlignment.Left; }
        }

        public int Text_MaxLength { get { return megaTextBox.MaxLength; } set { megaTextBox.MaxLength = value; } }

        public bool Text_Multiline { get { return megaTextBox.Multiline; } set { megaTextBox.Multiline = value; } }

        public ScrollBars Text_ScrollBars { get { return megaTextBox.ScrollBars; } set { megaTextBox.ScrollBars = value; } }

        /// <summary>
        /// Reads a number typed either way: with one kind of separator it is the decimal point,
        /// with both the current culture decides. Empty text is 0.
        /// </summary>
        internal static bool TryParseNumber(string s, out decimal d)
        {
            s = (s ?? "").Trim();
            d = 0;
            if (s.Length == 0)
                return true;
            if (s.IndexOf(',') >= 0 && s.IndexOf('.') >= 0)
                return decimal.TryParse(s, NumberStyles.Number, CultureInfo.CurrentCulture, out d);
            return decimal.TryParse(s.Replace(',', '.'), NumberStyles.Number, CultureInfo.InvariantCulture, out d);
        }
    }
}
