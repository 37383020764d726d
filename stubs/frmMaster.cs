// Stand-in for templates.Forms.frmMaster of the framework the program was written on (not in this
// repository): the record edit form. Its controls (megaText, megaCombo, megaDate, megaFind) are bound
// by their datafield to the properties of a record's Fields object; the menu's Save calls UpdateBtn.
namespace templates.Forms
{
    using System;
    using System.Collections.Generic;
    using System.Globalization;
    using System.Reflection;
    using System.Windows.Forms;
    using alphaFrameWork;
    using templates.UserControls;

    public class frmMaster : def
    {
        protected TabControl tabControl1 = new TabControl { Dock = DockStyle.Fill };
        protected TabPage Page1 = new TabPage { Name = "Page1", Padding = new Padding(3) };
        protected ToolStrip menu = new ToolStrip();
        private List<Control> bound;

        public frmMaster()
        {
            tabControl1.Controls.Add(Page1);
            Controls.Add(tabControl1);
            Controls.Add(menu);
            ToolStripButton save = new ToolStripButton("Αποθήκευση");
            save.Click += (s, e) => UpdateBtn();
            menu.Items.Add(save);
        }

        /// <summary>
        /// The company the reports name, the setting xr001; it hides Control.CompanyName, which under
        /// Mono is a fixed text of the runtime's.
        /// </summary>
        public new string CompanyName
        {
            get
            {
                System.Data.DataTable t = new datalayer().ReadTable("SELECT Name FROM FilPin WHERE id = @p0", "xr001");
                return t.Rows.Count == 0 ? "" : t.Rows[0][0].ToString();
            }
        }

        /// <summary>Fills the lists the controls need; runs first on load.</summary>
        public virtual void LoadDefaults() { }

        /// <summary>Reads the record and shows it; runs on load after LoadDefaults.</summary>
        public virtual void LoadData() { }

        /// <summary>Saves the record; the menu's Save calls it.</summary>
        public virtual void UpdateBtn() { }

        /// <summary>Reports a control whose value cannot be saved.</summary>
        public virtual void ErrTrapping(string err, string ctrl)
        {
            MessageBox.Show(err, "Προσοχή σφάλμα !");
        }

        /// <summary>Adds the screen's own items to the menu; runs last on load.</summary>
        public virtual void CustomizeMenu() { }

        protected override void OnLoad(EventArgs e)
        {
            LoadDefaults();
            // Kept before LoadData, so the fields of a tab page that the screen then removes still save.
            bound = BoundControls();
            LoadData();
            CustomizeMenu();
            base.OnLoad(e);
        }

        /// <summary>Shows every property of fields that a control names in its datafield (references by their id).</summary>
        public void LoadData(object fields)
        {
            foreach (Control c in BoundControls())
            {
                PropertyInfo p = fields.GetType().GetProperty(DataField(c));
                if (p == null || !p.CanRead || p.GetIndexParameters().Length > 0)
                    continue;
                object v = p.GetValue(fields, null);
                PropertyInfo idp = v == null ? null : ReferenceId(v.GetType());
                if (idp != null)
                    v = idp.GetValue(v, null);
                if (v == DBNull.Value)
                    v = null;
                if (c is megaDate)
                {
                    DateTimePicker d = ((megaDate)c).megaDateBox;
                    if (v is DateTime)
                        d.Value = (DateTime)v < d.MinDate ? d.MinDate : (DateTime)v > d.MaxDate ? d.MaxDate : (DateTime)v;
                }
                else if (c is megaCombo)
                    new AlphaFramework().setSI_Combos(((megaCombo)c).megaComboBox, v == null ? "" : Convert.ToString(v));
                else
                    ((megaText)c).megaTextBox.Text = v == null ? "" : Convert.ToString(v);
            }
        }

        /// <summary>
        /// A copy of fields with the bound properties read back from the controls. A typeable combo
        /// whose text is no entry of its list, or a number that does not parse, goes to ErrTrapping.
        /// </summary>
        public object UpdateBtn(object fields)
        {
            object copy = typeof(object).GetMethod("MemberwiseClone", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(fields, null);
            foreach (Control c in BoundControls())
            {
                PropertyInfo p = copy.GetType().GetProperty(DataField(c));
                if (p == null || !p.CanWrite || p.GetIndexParameters().Length > 0)
                    continue;
                object v;
                if (c is megaDate)
                    v = ((megaDate)c).megaDateBox.Value;
                else if (c is megaCombo)
                {
                    ComboBox cb = ((megaCombo)c).megaComboBox;
                    int i = cb.SelectedIndex;
                    if (cb.DropDownStyle == ComboBoxStyle.DropDown && (i < 0 || cb.GetItemText(cb.Items[i]) != cb.Text))
                        i = cb.FindStringExact(cb.Text);
                    if (i < 0 && cb.DropDownStyle == ComboBoxStyle.DropDown && cb.Text.Trim().Length > 0)
                    {
                        ErrTrapping("Η τιμή '" + cb.Text + "' δεν υπάρχει στη λίστα " + ((megaCombo)c).Text_Label, c.Name);
                        continue;
                    }
                    v = i < 0 ? null : AlphaFramework.ItemValue(cb.Items[i], cb.ValueMember);
                    v = v == null || v == DBNull.Value ? "" : v.ToString();
                }
                else
                    v = ((megaText)c).megaTextBox.Text;

                Type t = Nullable.GetUnderlyingType(p.PropertyType) ?? p.PropertyType;
                PropertyInfo idp = ReferenceId(t);
                if (idp != null)
                {
                    if (t.GetConstructor(Type.EmptyTypes) == null)
                        continue;
                    object r = Activator.CreateInstance(t);
                    idp.SetValue(r, Convert.ToString(v), null);
                    v = r;
                }
                else if (t == typeof(DateTime) && v is string)
                {
                    DateTime d;
                    if (!DateTime.TryParse((string)v, out d)) { ErrTrapping("Λάθος ημερομηνία: " + v, c.Name); continue; }
                    v = d;
                }
                else if (IsNumber(t))
                {
                    decimal d;
                    if (!megaText.TryParseNumber(Convert.ToString(v), out d)) { ErrTrapping("Λάθος αριθμός: " + v, c.Name); continue; }
                    v = Convert.ChangeType(d, t, CultureInfo.InvariantCulture);
                }
                else if (t == typeof(string))
                    v = Convert.ToString(v);
                else if (t != typeof(object) && !t.IsInstanceOfType(v))
                    continue;
                p.SetValue(copy, v, null);
            }
            return copy;
        }

        private static bool IsNumber(Type t)
        {
            return t == typeof(short) || t == typeof(int) || t == typeof(long) || t == typeof(byte)
                || t == typeof(double) || t == typeof(float) || t == typeof(decimal);
        }

        /// <summary>The id property of a reference type (a class other than string with string id and Name), else null.</summary>
        private static PropertyInfo ReferenceId(Type t)
        {
            if (t == typeof(string) || !t.IsClass)
                return null;
            PropertyInfo id = t.GetProperty("id"), name = t.GetProperty("Name");
            return id != null && name != null && id.PropertyType == typeof(string) && name.PropertyType == typeof(string) ? id : null;
        }

        private static string DataField(Control c)
        {
            return c is megaText ? ((megaText)c).datafield : c is megaCombo ? ((megaCombo)c).datafield : ((megaDate)c).datafield;
        }

        /// <summary>The mega controls with a datafield, in control order, Page1 before the other tab pages.</summary>
        private List<Control> BoundControls()
        {
            if (bound != null) return bound;
            List<Control> list = new List<Control>();
            Walk(this, list);
            return list;
        }

        private void Walk(Control parent, List<Control> list)
        {
            List<Control> kids = new List<Control>();
            foreach (Control c in parent.Controls)
                kids.Add(c);
            if (parent == tabControl1 && kids.Remove(Page1))
                kids.Insert(0, Page1);
            foreach (Control c in kids)
            {
                if (c is megaText || c is megaCombo || c is megaDate)
                {
                    if (!string.IsNullOrEmpty(DataField(c)))
                        list.Add(c);
                }
                else
                    Walk(c, list);
            }
        }
    }
}
