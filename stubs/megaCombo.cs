// Stand-in for templates.UserControls.megaCombo of the framework the program was written on (not in
// this repository): a caption (megaLabel) over a list (megaComboBox) of id/Name rows, bound by datafield.
namespace templates.UserControls
{
    using System;
    using System.Windows.Forms;
    using alphaFrameWork;

    public class megaCombo : UserControl
    {
        public Label megaLabel { get; } = new Label { Dock = DockStyle.Top, Height = 18 };
        public ComboBox megaComboBox { get; } = new ComboBox { Dock = DockStyle.Top, DropDownStyle = ComboBoxStyle.DropDownList };

        /// <summary>Raised, with the megaCombo as sender, whenever an entry gets selected.</summary>
        public event EventHandler megaComboBox_selectedIndexChanged;

        public megaCombo()
        {
            Controls.Add(megaComboBox);
            Controls.Add(megaLabel);
            Height = 47;
            megaComboBox.DisplayMember = "Name";
            megaComboBox.ValueMember = "id";
            megaComboBox.SelectedIndexChanged += (s, e) =>
            {
                if (megaComboBox.SelectedIndex >= 0 && megaComboBox_selectedIndexChanged != null)
                    megaComboBox_selectedIndexChanged(this, e);
            };
        }

        public string datafield { get; set; }

        public string Text_Label { get { return megaLabel.Text; } set { megaLabel.Text = value; } }

        /// <summary>The shown text; an empty value set by the designer changes nothing.</summary>
        public string Text_Textbox
        {
            get { return megaComboBox.Text; }
            set { if (!string.IsNullOrEmpty(value)) megaComboBox.Text = value; }
        }

        public string DisplayMember { get { return megaComboBox.DisplayMember; } set { megaComboBox.DisplayMember = value; } }

        public string ValueMember { get { return megaComboBox.ValueMember; } set { megaComboBox.ValueMember = value; } }

        /// <summary>The list; a new list keeps the selected value when it still holds it.</summary>
        public object DataSource
        {
            get { return megaComboBox.DataSource; }
            set
            {
                object keep = megaComboBox.SelectedIndex >= 0 ? megaComboBox.SelectedValue : null;
                megaComboBox.DataSource = value;
                int i = keep == null ? -1 : AlphaFramework.IndexOfValue(megaComboBox, keep.ToString());
                if (i >= 0 && i != megaComboBox.SelectedIndex)
                    megaComboBox.SelectedIndex = i;
            }
        }
    }
}
