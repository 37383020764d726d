// Stand-in for templates.UserControls.megaDate of the framework the program was written on (not in
// this repository): a caption (megaLabel) over a date box (megaDateBox), bound by datafield.
namespace templates.UserControls
{
    using System;
    using System.Windows.Forms;

    public class megaDate : UserControl
    {
        public Label megaLabel { get; } = new Label { Dock = DockStyle.Top, Height = 18 };
        public DateTimePicker megaDateBox { get; } = new DateTimePicker { Dock = DockStyle.Top, Format = DateTimePickerFormat.Short };

        public megaDate()
        {
            Controls.Add(megaDateBox);
            Controls.Add(megaLabel);
            Height = 46;
        }

        public string datafield { get; set; }

        public string Text_Label { get { return megaLabel.Text; } set { megaLabel.Text = value; } }

        public DateTime Text_Datebox { get { return megaDateBox.Value; } set { megaDateBox.Value = value; } }
    }
}
