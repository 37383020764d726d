// Stand-in for alphaFrameWork.AlphaFramework of the framework the program was written on (not in
// this repository): binds the list screens' grids, selects combo entries by id and sends e-mail.
namespace alphaFrameWork
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Data;
    using System.Net;
    using System.Net.Mail;
    using System.Windows.Forms;

    public class AlphaFramework
    {
        public const string Hidden = "Visible=False";

        /// <summary>No saved grid layouts exist here, so the headers come back as they were given.</summary>
        public List<string> customizationforGrid(List<string> headers, string formName)
        {
            return new List<string>(headers);
        }

        /// <summary>
        /// Replaces the grid's columns with one per name, paired by position with the column
        /// objects and the headers ("Visible=False" hides the column), and binds the table itself.
        /// Column objects beyond the names are ignored.
        /// </summary>
        public void Bind(DataGridView grid, DataTable data, List<object> columnTypes, List<string> columnNames, List<string> headers)
        {
            grid.DataSource = null;
            grid.Columns.Clear();
            grid.AutoGenerateColumns = false;
            for (int i = 0; i < columnNames.Count; i++)
            {
                DataGridViewColumn col = (i < columnTypes.Count ? columnTypes[i] as DataGridViewColumn : null) ?? new DataGridViewTextBoxColumn();
                string header = i < headers.Count ? headers[i] : columnNames[i];
                col.Name = columnNames[i];
                col.DataPropertyName = columnNames[i];
                col.Visible = !string.Equals(header, Hidden, StringComparison.OrdinalIgnoreCase);
                col.HeaderText = col.Visible ? header : columnNames[i];
                grid.Columns.Add(col);
            }
            grid.DataSource = data;
        }

        /// <summary>Selects the entry whose value is id; with "" or an unknown id nothing is selected.</summary>
        public void setSI_Combos(ComboBox combo, string id)
        {
            int i = IndexOfValue(combo, id);
            combo.SelectedIndex = i;
            if (i < 0 && combo.SelectedIndex >= 0)
                combo.SelectedIndex = -1;
        }

        /// <summary>Sends a plain-text message through the SMTP server, logged in as the sender.</summary>
        public bool SendEmail(string to, string subject, string body, string from, string password, string smtpServer, int port)
        {
            try
            {
                using (MailMessage msg = new MailMessage(from, to.Replace(';', ','), subject, body))
                using (SmtpClient smtp = new SmtpClient(smtpServer, port))
                {
                    smtp.EnableSsl = port != 25;
                    smtp.Credentials = new NetworkCredential(from, password);
                    smtp.Send(msg);
                }
                return true;
            }
            catch
            {
                return false;
            }
        }

        /// <summary>Position of the entry whose ValueMember value equals id, or -1.</summary>
        internal static int IndexOfValue(ComboBox combo, string id)
        {
            if (string.IsNullOrEmpty(id))
                return -1;
            for (int i = 0; i < combo.Items.Count; i++)
            {
                object v = ItemValue(combo.Items[i], combo.ValueMember);
                if (v != null && v.ToString() == id)
                    return i;
            }
            return -1;
        }

        /// <summary>The member of an entry (a DataRowView or any object), or the entry itself.</summary>
        internal static object ItemValue(object item, string member)
        {
            if (string.IsNullOrEmpty(member) || item == null)
                return item;
            PropertyDescriptor p = TypeDescriptor.GetProperties(item).Find(member, true);
            return p == null ? null : p.GetValue(item);
        }
    }
}
