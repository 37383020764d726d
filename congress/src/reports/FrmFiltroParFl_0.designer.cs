namespace congress.reports
{
    partial class FrmFiltroParFl_0
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.megaCombo_Synedrio = new templates.UserControls.megaCombo();
            this.megaText_Name = new templates.UserControls.megaText();
            this.megaCombo_Idiotita = new templates.UserControls.megaCombo();
            this.megaCombo_Customer = new templates.UserControls.megaCombo();
            this.megaCombo_Ergodotis = new templates.UserControls.megaCombo();
            this.panel1 = new System.Windows.Forms.Panel();
            this.radioButton_FromSynFl = new System.Windows.Forms.RadioButton();
            this.radioButton_FromParFl = new System.Windows.Forms.RadioButton();
            this.megaCombo_Map = new templates.UserControls.megaCombo();
            this.megaCombo_Map1 = new templates.UserControls.megaCombo();
            this.megaText_Map2 = new templates.UserControls.megaText();
            this.checkedListBox1 = new System.Windows.Forms.CheckedListBox();
            this.tabPage1 = new System.Windows.Forms.TabPage();
            this.checkBox_Eidi = new System.Windows.Forms.CheckBox();
            this.button_eidi = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.textBox_Eidi = new System.Windows.Forms.TextBox();
            this.tabPage2 = new System.Windows.Forms.TabPage();
            this.checkBox_Area = new System.Windows.Forms.CheckBox();
            this.button_Area = new System.Windows.Forms.Button();
            this.label2 = new System.Windows.Forms.Label();
            this.textBox_Area = new System.Windows.Forms.TextBox();
            this.checkedListBox2 = new System.Windows.Forms.CheckedListBox();
            this.button_CityAll = new System.Windows.Forms.Button();
            this.button_EidiAll = new System.Windows.Forms.Button();
            this.Page1.SuspendLayout();
            this.tabControl1.SuspendLayout();
            this.panel1.SuspendLayout();
            this.tabPage1.SuspendLayout();
            this.tabPage2.SuspendLayout();
            this.SuspendLayout();
            // 
            // Page1
            // 
            this.Page1.Controls.Add(this.megaText_Map2);
            this.Page1.Controls.Add(this.megaCombo_Map1);
            this.Page1.Controls.Add(this.megaCombo_Map);
            this.Page1.Controls.Add(this.panel1);
            this.Page1.Controls.Add(this.megaCombo_Customer);
            this.Page1.Controls.Add(this.megaCombo_Ergodotis);
            this.Page1.Controls.Add(this.megaCombo_Idiotita);
            this.Page1.Controls.Add(this.megaText_Name);
            this.Page1.Controls.Add(this.megaCombo_Synedrio);
            this.Page1.Size = new System.Drawing.Size(592, 482);
            this.Page1.Controls.SetChildIndex(this.megaCombo_Order, 0);
            this.Page1.Controls.SetChildIndex(this.megaCombo_Synedrio, 0);
            this.Page1.Controls.SetChildIndex(this.megaText_Name, 0);
            this.Page1.Controls.SetChildIndex(this.megaCombo_Idiotita, 0);
            this.Page1.Controls.SetChildIndex(this.megaCombo_Ergodotis, 0);
            this.Page1.Controls.SetChildIndex(this.megaCombo_Customer, 0);
            this.Page1.Controls.SetChildIndex(this.panel1, 0);
            this.Page1.Controls.SetChildIndex(this.megaCombo_Map, 0);
            this.Page1.Controls.SetChildIndex(this.megaCombo_Map1, 0);
            this.Page1.Controls.SetChildIndex(this.megaText_Map2, 0);
            // 
            // tabControl1
            // 
            this.tabControl1.Controls.Add(this.tabPage1);
            this.tabControl1.Controls.Add(this.tabPage2);
            this.tabControl1.Size = new System.Drawing.Size(600, 508);
            this.tabControl1.Controls.SetChildIndex(this.tabPage2, 0);
            this.tabControl1.Controls.SetChildIndex(this.tabPage1, 0);
            this.tabControl1.Controls.SetChildIndex(this.Page1, 0);
            // 
            // megaCombo_Order
            // 
            this.megaCombo_Order.Location = new System.Drawing.Point(3, 432);
            // 
            // megaCombo_Synedrio
            // 
            this.megaCombo_Synedrio.AutoSize = true;
            this.megaCombo_Synedrio.datafield = null;
            this.megaCombo_Synedrio.DataSource = null;
            this.megaCombo_Synedrio.DisplayMember = "Name";
            this.megaCombo_Synedrio.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Synedrio.Location = new System.Drawing.Point(3, 3);
            this.megaCombo_Synedrio.Name = "megaCombo_Synedrio";
            this.megaCombo_Synedrio.Size = new System.Drawing.Size(586, 47);
            this.megaCombo_Synedrio.TabIndex = 0;
            this.megaCombo_Synedrio.Text_Label = "Συνέδριο";
            this.megaCombo_Synedrio.Text_Textbox = "";
            this.megaCombo_Synedrio.ValueMember = "id";
            // 
            // megaText_Name
            // 
            this.megaText_Name.AutoSize = true;
            this.megaText_Name.datafield = "";
            this.megaText_Name.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Name.Location = new System.Drawing.Point(3, 50);
            this.megaText_Name.Name = "megaText_Name";
            this.megaText_Name.Size = new System.Drawing.Size(586, 46);
            this.megaText_Name.TabIndex = 1;
            this.megaText_Name.Text_Default = null;
            this.megaText_Name.Text_Height = 20;
            this.megaText_Name.Text_IsNumber = false;
            this.megaText_Name.Text_Label = "Όνομα";
            this.megaText_Name.Text_MaxLength = 32767;
            this.megaText_Name.Text_Multiline = false;
            this.megaText_Name.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Name.Text_Textbox = "";
            // 
            // megaCombo_Idiotita
            // 
            this.megaCombo_Idiotita.AutoSize = true;
            this.megaCombo_Idiotita.datafield = null;
            this.megaCombo_Idiotita.DataSource = null;
            this.megaCombo_Idiotita.DisplayMember = "Name";
            this.megaCombo_Idiotita.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Idiotita.Location = new System.Drawing.Point(3, 96);
            this.megaCombo_Idiotita.Name = "megaCombo_Idiotita";
            this.megaCombo_Idiotita.Size = new System.Drawing.Size(586, 47);
            this.megaCombo_Idiotita.TabIndex = 2;
            this.megaCombo_Idiotita.Text_Label = "Ιδιότητα";
            this.megaCombo_Idiotita.Text_Textbox = "";
            this.megaCombo_Idiotita.ValueMember = "id";
            // 
            // megaCombo_Customer
            // 
            this.megaCombo_Customer.AutoSize = true;
            this.megaCombo_Customer.datafield = null;
            this.megaCombo_Customer.DataSource = null;
            this.megaCombo_Customer.DisplayMember = "Name";
            this.megaCombo_Customer.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Customer.Location = new System.Drawing.Point(3, 190);
            this.megaCombo_Customer.Name = "megaCombo_Customer";
            this.megaCombo_Customer.Size = new System.Drawing.Size(586, 47);
            this.megaCombo_Customer.TabIndex = 5;
            this.megaCombo_Customer.Text_Label = "Κάλυψη από (πελάτη)";
            this.megaCombo_Customer.Text_Textbox = "";
            this.megaCombo_Customer.ValueMember = "id";
            // 
            // megaCombo_Ergodotis
            // 
            this.megaCombo_Ergodotis.AutoSize = true;
            this.megaCombo_Ergodotis.datafield = null;
            this.megaCombo_Ergodotis.DataSource = null;
            this.megaCombo_Ergodotis.DisplayMember = "Name";
            this.megaCombo_Ergodotis.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Ergodotis.Location = new System.Drawing.Point(3, 143);
            this.megaCombo_Ergodotis.Name = "megaCombo_Ergodotis";
            this.megaCombo_Ergodotis.Size = new System.Drawing.Size(586, 47);
            this.megaCombo_Ergodotis.TabIndex = 4;
            this.megaCombo_Ergodotis.Text_Label = "Φορέας";
            this.megaCombo_Ergodotis.Text_Textbox = "";
            this.megaCombo_Ergodotis.ValueMember = "id";
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.radioButton_FromSynFl);
            this.panel1.Controls.Add(this.radioButton_FromParFl);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(3, 383);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(586, 49);
            this.panel1.TabIndex = 10;
            // 
            // radioButton_FromSynFl
            // 
            this.radioButton_FromSynFl.AutoSize = true;
            this.radioButton_FromSynFl.Location = new System.Drawing.Point(301, 16);
            this.radioButton_FromSynFl.Name = "radioButton_FromSynFl";
            this.radioButton_FromSynFl.Size = new System.Drawing.Size(157, 17);
            this.radioButton_FromSynFl.TabIndex = 1;
            this.radioButton_FromSynFl.Text = "Στοιχεία απο τις επαφές !";
            this.radioButton_FromSynFl.UseVisualStyleBackColor = true;
            this.radioButton_FromSynFl.Click += new System.EventHandler(this.radioButton_Click);
            // 
            // radioButton_FromParFl
            // 
            this.radioButton_FromParFl.AutoSize = true;
            this.radioButton_FromParFl.Checked = true;
            this.radioButton_FromParFl.Location = new System.Drawing.Point(85, 16);
            this.radioButton_FromParFl.Name = "radioButton_FromParFl";
            this.radioButton_FromParFl.Size = new System.Drawing.Size(179, 17);
            this.radioButton_FromParFl.TabIndex = 0;
            this.radioButton_FromParFl.TabStop = true;
            this.radioButton_FromParFl.Text = "Στοιχεία απο τις συμμετοχές !";
            this.radioButton_FromParFl.UseVisualStyleBackColor = true;
            this.radioButton_FromParFl.Click += new System.EventHandler(this.radioButton_Click);
            // 
            // megaCombo_Map
            // 
            this.megaCombo_Map.AutoSize = true;
            this.megaCombo_Map.datafield = null;
            this.megaCombo_Map.DataSource = null;
            this.megaCombo_Map.DisplayMember = "Name";
            this.megaCombo_Map.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Map.Location = new System.Drawing.Point(3, 237);
            this.megaCombo_Map.Name = "megaCombo_Map";
            this.megaCombo_Map.Size = new System.Drawing.Size(586, 47);
            this.megaCombo_Map.TabIndex = 6;
            this.megaCombo_Map.Text_Label = "Θέση";
            this.megaCombo_Map.Text_Textbox = "";
            this.megaCombo_Map.ValueMember = "id";
            // 
            // megaCombo_Map1
            // 
            this.megaCombo_Map1.AutoSize = true;
            this.megaCombo_Map1.datafield = null;
            this.megaCombo_Map1.DataSource = null;
            this.megaCombo_Map1.DisplayMember = "Name";
            this.megaCombo_Map1.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Map1.Location = new System.Drawing.Point(3, 284);
            this.megaCombo_Map1.Name = "megaCombo_Map1";
            this.megaCombo_Map1.Size = new System.Drawing.Size(586, 47);
            this.megaCombo_Map1.TabIndex = 7;
            this.megaCombo_Map1.Text_Label = "Θέση 1";
            this.megaCombo_Map1.Text_Textbox = "";
            this.megaCombo_Map1.ValueMember = "id";
            // 
            // megaText_Map2
            // 
            this.megaText_Map2.AutoSize = true;
            this.megaText_Map2.datafield = null;
            this.megaText_Map2.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Map2.Location = new System.Drawing.Point(3, 331);
            this.megaText_Map2.Name = "megaText_Map2";
            this.megaText_Map2.Size = new System.Drawing.Size(586, 46);
            this.megaText_Map2.TabIndex = 8;
            this.megaText_Map2.Text_Default = null;
            this.megaText_Map2.Text_Height = 20;
            this.megaText_Map2.Text_IsNumber = false;
            this.megaText_Map2.Text_Label = "Τμήμα";
            this.megaText_Map2.Text_MaxLength = 32767;
            this.megaText_Map2.Text_Multiline = false;
            this.megaText_Map2.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Map2.Text_Textbox = "";
            // 
            // checkedListBox1
            // 
            this.checkedListBox1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.checkedListBox1.FormattingEnabled = true;
            this.checkedListBox1.Location = new System.Drawing.Point(0, 58);
            this.checkedListBox1.Name = "checkedListBox1";
            this.checkedListBox1.Size = new System.Drawing.Size(592, 424);
            this.checkedListBox1.TabIndex = 3;
            // 
            // tabPage1
            // 
            this.tabPage1.Controls.Add(this.button_EidiAll);
            this.tabPage1.Controls.Add(this.checkBox_Eidi);
            this.tabPage1.Controls.Add(this.button_eidi);
            this.tabPage1.Controls.Add(this.label1);
            this.tabPage1.Controls.Add(this.textBox_Eidi);
            this.tabPage1.Controls.Add(this.checkedListBox1);
            this.tabPage1.Location = new System.Drawing.Point(4, 22);
            this.tabPage1.Name = "tabPage1";
            this.tabPage1.Size = new System.Drawing.Size(592, 482);
            this.tabPage1.TabIndex = 1;
            this.tabPage1.Text = "Ειδικότητες";
            this.tabPage1.UseVisualStyleBackColor = true;
            // 
            // checkBox_Eidi
            // 
            this.checkBox_Eidi.AutoSize = true;
            this.checkBox_Eidi.Location = new System.Drawing.Point(419, 12);
            this.checkBox_Eidi.Name = "checkBox_Eidi";
            this.checkBox_Eidi.Size = new System.Drawing.Size(84, 17);
            this.checkBox_Eidi.TabIndex = 7;
            this.checkBox_Eidi.Text = "Εκκαθάριση";
            this.checkBox_Eidi.UseVisualStyleBackColor = true;
            // 
            // button_eidi
            // 
            this.button_eidi.Location = new System.Drawing.Point(509, 29);
            this.button_eidi.Name = "button_eidi";
            this.button_eidi.Size = new System.Drawing.Size(75, 23);
            this.button_eidi.TabIndex = 6;
            this.button_eidi.Text = "Εφαρμογή";
            this.button_eidi.UseVisualStyleBackColor = true;
            this.button_eidi.Click += new System.EventHandler(this.button_eidi_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(116, 12);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(89, 13);
            this.label1.TabIndex = 5;
            this.label1.Text = "Τμήμα λήμματος";
            // 
            // textBox_Eidi
            // 
            this.textBox_Eidi.Location = new System.Drawing.Point(119, 32);
            this.textBox_Eidi.Name = "textBox_Eidi";
            this.textBox_Eidi.Size = new System.Drawing.Size(384, 20);
            this.textBox_Eidi.TabIndex = 4;
            // 
            // tabPage2
            // 
            this.tabPage2.Controls.Add(this.button_CityAll);
            this.tabPage2.Controls.Add(this.checkBox_Area);
            this.tabPage2.Controls.Add(this.button_Area);
            this.tabPage2.Controls.Add(this.label2);
            this.tabPage2.Controls.Add(this.textBox_Area);
            this.tabPage2.Controls.Add(this.checkedListBox2);
            this.tabPage2.Location = new System.Drawing.Point(4, 22);
            this.tabPage2.Name = "tabPage2";
            this.tabPage2.Size = new System.Drawing.Size(592, 482);
            this.tabPage2.TabIndex = 2;
            this.tabPage2.Text = "Περιοχή (πόλη)";
            this.tabPage2.UseVisualStyleBackColor = true;
            // 
            // checkBox_Area
            // 
            this.checkBox_Area.AutoSize = true;
            this.checkBox_Area.Location = new System.Drawing.Point(419, 9);
            this.checkBox_Area.Name = "checkBox_Area";
            this.checkBox_Area.Size = new System.Drawing.Size(84, 17);
            this.checkBox_Area.TabIndex = 10;
            this.checkBox_Area.Text = "Εκκαθάριση";
            this.checkBox_Area.UseVisualStyleBackColor = true;
            // 
            // button_Area
            // 
            this.button_Area.Location = new System.Drawing.Point(509, 30);
            this.button_Area.Name = "button_Area";
            this.button_Area.Size = new System.Drawing.Size(75, 23);
            this.button_Area.TabIndex = 9;
            this.button_Area.Text = "Εφαρμογή";
            this.button_Area.UseVisualStyleBackColor = true;
            this.button_Area.Click += new System.EventHandler(this.button_Area_Click);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(112, 10);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(89, 13);
            this.label2.TabIndex = 8;
            this.label2.Text = "Τμήμα λήμματος";
            // 
            // textBox_Area
            // 
            this.textBox_Area.Location = new System.Drawing.Point(115, 30);
            this.textBox_Area.Name = "textBox_Area";
            this.textBox_Area.Size = new System.Drawing.Size(388, 20);
            this.textBox_Area.TabIndex = 7;
            // 
            // checkedListBox2
            // 
            this.checkedListBox2.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.checkedListBox2.Enabled = false;
            this.checkedListBox2.FormattingEnabled = true;
            this.checkedListBox2.Location = new System.Drawing.Point(0, 58);
            this.checkedListBox2.Name = "checkedListBox2";
            this.checkedListBox2.Size = new System.Drawing.Size(592, 424);
            this.checkedListBox2.TabIndex = 4;
            // 
            // button_CityAll
            // 
            this.button_CityAll.Location = new System.Drawing.Point(9, 29);
            this.button_CityAll.Name = "button_CityAll";
            this.button_CityAll.Size = new System.Drawing.Size(101, 23);
            this.button_CityAll.TabIndex = 11;
            this.button_CityAll.Text = "επιλογή όλων";
            this.button_CityAll.UseVisualStyleBackColor = true;
            this.button_CityAll.Click += new System.EventHandler(this.button_CityAll_Click);
            // 
            // button_EidiAll
            // 
            this.button_EidiAll.Location = new System.Drawing.Point(8, 29);
            this.button_EidiAll.Name = "button_EidiAll";
            this.button_EidiAll.Size = new System.Drawing.Size(101, 23);
            this.button_EidiAll.TabIndex = 12;
            this.button_EidiAll.Text = "επιλογή όλων";
            this.button_EidiAll.UseVisualStyleBackColor = true;
            this.button_EidiAll.Click += new System.EventHandler(this.button_EidiAll_Click);
            // 
            // FrmFiltroParFl_0
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(600, 530);
            this.Name = "FrmFiltroParFl_0";
            this.Text = "FrmFiltroIso";
            this.Page1.ResumeLayout(false);
            this.Page1.PerformLayout();
            this.tabControl1.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.tabPage1.ResumeLayout(false);
            this.tabPage1.PerformLayout();
            this.tabPage2.ResumeLayout(false);
            this.tabPage2.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
        private templates.UserControls.megaCombo megaCombo_Synedrio;
        private templates.UserControls.megaText megaText_Name;
        private templates.UserControls.megaCombo megaCombo_Idiotita;
        private templates.UserControls.megaCombo megaCombo_Customer;
        private templates.UserControls.megaCombo megaCombo_Ergodotis;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.RadioButton radioButton_FromSynFl;
        private System.Windows.Forms.RadioButton radioButton_FromParFl;
        private templates.UserControls.megaText megaText_Map2;
        private templates.UserControls.megaCombo megaCombo_Map1;
        private templates.UserControls.megaCombo megaCombo_Map;
        private System.Windows.Forms.TabPage tabPage1;
        private System.Windows.Forms.CheckedListBox checkedListBox1;
        private System.Windows.Forms.TabPage tabPage2;
        private System.Windows.Forms.CheckedListBox checkedListBox2;
        private System.Windows.Forms.Button button_eidi;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox textBox_Eidi;
        private System.Windows.Forms.Button button_Area;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.TextBox textBox_Area;
        private System.Windows.Forms.CheckBox checkBox_Eidi;
        private System.Windows.Forms.CheckBox checkBox_Area;
        private System.Windows.Forms.Button button_EidiAll;
        private System.Windows.Forms.Button button_CityAll;
    }
}
