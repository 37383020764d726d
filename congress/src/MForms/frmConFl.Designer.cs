namespace congress.MForms
{
    partial class frmConFl
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.megaDate_EndReg = new templates.UserControls.megaDate();
            this.megaDate_StartReg = new templates.UserControls.megaDate();
            this.megaDate_ToDate = new templates.UserControls.megaDate();
            this.megaText_Address = new templates.UserControls.megaText();
            this.megaText_Name = new templates.UserControls.megaText();
            this.megaText_id = new templates.UserControls.megaText();
            this.megaText_Venue = new templates.UserControls.megaText();
            this.megaText_PhoneNo = new templates.UserControls.megaText();
            this.megaCombo_Customer = new templates.UserControls.megaCombo();
            this.megaCombo_Status = new templates.UserControls.megaCombo();
            this.megaCombo_Category = new templates.UserControls.megaCombo();
            this.megaText_eMail = new templates.UserControls.megaText();
            this.megaText_WebSite = new templates.UserControls.megaText();
            this.megaDate_FromDate = new templates.UserControls.megaDate();
            this.tableLayoutPanel2 = new System.Windows.Forms.TableLayoutPanel();
            this.megaText_Memo = new templates.UserControls.megaText();
            this.Page2 = new System.Windows.Forms.TabPage();
            this.dataGridView1 = new System.Windows.Forms.DataGridView();
            this.AA = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Congress = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Idiothta = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.IdiothtaDescription = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Price = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.tabControl1.SuspendLayout();
            this.Page1.SuspendLayout();
            this.tableLayoutPanel1.SuspendLayout();
            this.tableLayoutPanel2.SuspendLayout();
            this.Page2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView1)).BeginInit();
            this.SuspendLayout();
            // 
            // tabControl1
            // 
            this.tabControl1.Controls.Add(this.Page2);
            this.tabControl1.Size = new System.Drawing.Size(797, 569);
            this.tabControl1.Controls.SetChildIndex(this.Page2, 0);
            this.tabControl1.Controls.SetChildIndex(this.Page1, 0);
            // 
            // Page1
            // 
            this.Page1.Controls.Add(this.tableLayoutPanel2);
            this.Page1.Controls.Add(this.tableLayoutPanel1);
            this.Page1.Size = new System.Drawing.Size(789, 543);
            this.Page1.Text = "Δεδομένα";
            // 
            // tableLayoutPanel1
            // 
            this.tableLayoutPanel1.ColumnCount = 2;
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel1.Controls.Add(this.megaDate_EndReg, 1, 6);
            this.tableLayoutPanel1.Controls.Add(this.megaDate_StartReg, 0, 6);
            this.tableLayoutPanel1.Controls.Add(this.megaDate_ToDate, 1, 5);
            this.tableLayoutPanel1.Controls.Add(this.megaText_Address, 1, 1);
            this.tableLayoutPanel1.Controls.Add(this.megaText_Name, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.megaText_id, 1, 0);
            this.tableLayoutPanel1.Controls.Add(this.megaText_Venue, 0, 1);
            this.tableLayoutPanel1.Controls.Add(this.megaText_PhoneNo, 0, 2);
            this.tableLayoutPanel1.Controls.Add(this.megaCombo_Customer, 1, 2);
            this.tableLayoutPanel1.Controls.Add(this.megaCombo_Status, 0, 3);
            this.tableLayoutPanel1.Controls.Add(this.megaCombo_Category, 1, 3);
            this.tableLayoutPanel1.Controls.Add(this.megaText_eMail, 0, 4);
            this.tableLayoutPanel1.Controls.Add(this.megaText_WebSite, 1, 4);
            this.tableLayoutPanel1.Controls.Add(this.megaDate_FromDate, 0, 5);
            this.tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.tableLayoutPanel1.Location = new System.Drawing.Point(3, 3);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 7;
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel1.Size = new System.Drawing.Size(783, 393);
            this.tableLayoutPanel1.TabIndex = 0;
            // 
            // megaDate_EndReg
            // 
            this.megaDate_EndReg.AutoSize = true;
            this.megaDate_EndReg.datafield = "EndReg";
            this.megaDate_EndReg.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaDate_EndReg.Location = new System.Drawing.Point(394, 333);
            this.megaDate_EndReg.Name = "megaDate_EndReg";
            this.megaDate_EndReg.Size = new System.Drawing.Size(386, 46);
            this.megaDate_EndReg.TabIndex = 14;
            this.megaDate_EndReg.Text_Datebox = new System.DateTime(2017, 6, 15, 20, 18, 15, 190);
            this.megaDate_EndReg.Text_Label = "Λήξη συμμετοχών.";
            // 
            // megaDate_StartReg
            // 
            this.megaDate_StartReg.AutoSize = true;
            this.megaDate_StartReg.datafield = "StartReg";
            this.megaDate_StartReg.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaDate_StartReg.Location = new System.Drawing.Point(3, 333);
            this.megaDate_StartReg.Name = "megaDate_StartReg";
            this.megaDate_StartReg.Size = new System.Drawing.Size(385, 46);
            this.megaDate_StartReg.TabIndex = 13;
            this.megaDate_StartReg.Text_Datebox = new System.DateTime(2017, 6, 15, 20, 18, 15, 190);
            this.megaDate_StartReg.Text_Label = "Έναρξη συμμετοχών.";
            // 
            // megaDate_ToDate
            // 
            this.megaDate_ToDate.AutoSize = true;
            this.megaDate_ToDate.datafield = "ToDate";
            this.megaDate_ToDate.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaDate_ToDate.Location = new System.Drawing.Point(394, 278);
            this.megaDate_ToDate.Name = "megaDate_ToDate";
            this.megaDate_ToDate.Size = new System.Drawing.Size(386, 46);
            this.megaDate_ToDate.TabIndex = 12;
            this.megaDate_ToDate.Text_Datebox = new System.DateTime(2017, 6, 15, 20, 18, 15, 190);
            this.megaDate_ToDate.Text_Label = "Τελική ημερομηνία διεξαγωγής.";
            // 
            // megaText_Address
            // 
            this.megaText_Address.AutoSize = true;
            this.megaText_Address.datafield = "Address";
            this.megaText_Address.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Address.Location = new System.Drawing.Point(394, 58);
            this.megaText_Address.Name = "megaText_Address";
            this.megaText_Address.Size = new System.Drawing.Size(386, 46);
            this.megaText_Address.TabIndex = 4;
            this.megaText_Address.Text_Default = null;
            this.megaText_Address.Text_Height = 20;
            this.megaText_Address.Text_IsNumber = false;
            this.megaText_Address.Text_Label = "Διεύθυνση";
            this.megaText_Address.Text_MaxLength = 255;
            this.megaText_Address.Text_Multiline = false;
            this.megaText_Address.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Address.Text_Textbox = "";
            // 
            // megaText_Name
            // 
            this.megaText_Name.AutoSize = true;
            this.megaText_Name.datafield = "Name";
            this.megaText_Name.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Name.Location = new System.Drawing.Point(3, 3);
            this.megaText_Name.Name = "megaText_Name";
            this.megaText_Name.Size = new System.Drawing.Size(385, 46);
            this.megaText_Name.TabIndex = 1;
            this.megaText_Name.Text_Default = null;
            this.megaText_Name.Text_Height = 20;
            this.megaText_Name.Text_IsNumber = false;
            this.megaText_Name.Text_Label = "Περιγραφή";
            this.megaText_Name.Text_MaxLength = 100;
            this.megaText_Name.Text_Multiline = false;
            this.megaText_Name.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Name.Text_Textbox = "";
            // 
            // megaText_id
            // 
            this.megaText_id.AutoSize = true;
            this.megaText_id.datafield = "id";
            this.megaText_id.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_id.Location = new System.Drawing.Point(394, 3);
            this.megaText_id.Name = "megaText_id";
            this.megaText_id.Size = new System.Drawing.Size(386, 46);
            this.megaText_id.TabIndex = 16;
            this.megaText_id.Text_Default = null;
            this.megaText_id.Text_Height = 20;
            this.megaText_id.Text_IsNumber = false;
            this.megaText_id.Text_Label = "Κωδικός";
            this.megaText_id.Text_MaxLength = 60;
            this.megaText_id.Text_Multiline = false;
            this.megaText_id.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_id.Text_Textbox = "";
            // 
            // megaText_Venue
            // 
            this.megaText_Venue.AutoSize = true;
            this.megaText_Venue.datafield = "Venue";
            this.megaText_Venue.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Venue.Location = new System.Drawing.Point(3, 58);
            this.megaText_Venue.Name = "megaText_Venue";
            this.megaText_Venue.Size = new System.Drawing.Size(385, 46);
            this.megaText_Venue.TabIndex = 2;
            this.megaText_Venue.Text_Default = null;
            this.megaText_Venue.Text_Height = 20;
            this.megaText_Venue.Text_IsNumber = false;
            this.megaText_Venue.Text_Label = "Τόπος διεξαγωγής.";
            this.megaText_Venue.Text_MaxLength = 100;
            this.megaText_Venue.Text_Multiline = false;
            this.megaText_Venue.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Venue.Text_Textbox = "";
            // 
            // megaText_PhoneNo
            // 
            this.megaText_PhoneNo.AutoSize = true;
            this.megaText_PhoneNo.datafield = "PhoneNo";
            this.megaText_PhoneNo.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_PhoneNo.Location = new System.Drawing.Point(3, 113);
            this.megaText_PhoneNo.Name = "megaText_PhoneNo";
            this.megaText_PhoneNo.Size = new System.Drawing.Size(385, 46);
            this.megaText_PhoneNo.TabIndex = 5;
            this.megaText_PhoneNo.Text_Default = null;
            this.megaText_PhoneNo.Text_Height = 20;
            this.megaText_PhoneNo.Text_IsNumber = false;
            this.megaText_PhoneNo.Text_Label = "Τηλέφωνο";
            this.megaText_PhoneNo.Text_MaxLength = 50;
            this.megaText_PhoneNo.Text_Multiline = false;
            this.megaText_PhoneNo.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_PhoneNo.Text_Textbox = "";
            // 
            // megaCombo_Customer
            // 
            this.megaCombo_Customer.AutoSize = true;
            this.megaCombo_Customer.datafield = "Customer";
            this.megaCombo_Customer.DataSource = null;
            this.megaCombo_Customer.DisplayMember = "Name";
            this.megaCombo_Customer.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Customer.Location = new System.Drawing.Point(394, 113);
            this.megaCombo_Customer.Name = "megaCombo_Customer";
            this.megaCombo_Customer.Size = new System.Drawing.Size(386, 47);
            this.megaCombo_Customer.TabIndex = 6;
            this.megaCombo_Customer.Text_Label = "Κάλυψη από (πελάτη)";
            this.megaCombo_Customer.Text_Textbox = "";
            this.megaCombo_Customer.ValueMember = "id";
            // 
            // megaCombo_Status
            // 
            this.megaCombo_Status.AutoSize = true;
            this.megaCombo_Status.datafield = "Status";
            this.megaCombo_Status.DataSource = null;
            this.megaCombo_Status.DisplayMember = "Name";
            this.megaCombo_Status.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Status.Location = new System.Drawing.Point(3, 168);
            this.megaCombo_Status.Name = "megaCombo_Status";
            this.megaCombo_Status.Size = new System.Drawing.Size(385, 47);
            this.megaCombo_Status.TabIndex = 7;
            this.megaCombo_Status.Text_Label = "Status";
            this.megaCombo_Status.Text_Textbox = "";
            this.megaCombo_Status.ValueMember = "id";
            // 
            // megaCombo_Category
            // 
            this.megaCombo_Category.AutoSize = true;
            this.megaCombo_Category.datafield = "Category";
            this.megaCombo_Category.DataSource = null;
            this.megaCombo_Category.DisplayMember = "Name";
            this.megaCombo_Category.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Category.Location = new System.Drawing.Point(394, 168);
            this.megaCombo_Category.Name = "megaCombo_Category";
            this.megaCombo_Category.Size = new System.Drawing.Size(386, 47);
            this.megaCombo_Category.TabIndex = 8;
            this.megaCombo_Category.Text_Label = "Κατηγορία";
            this.megaCombo_Category.Text_Textbox = "";
            this.megaCombo_Category.ValueMember = "id";
            // 
            // megaText_eMail
            // 
            this.megaText_eMail.AutoSize = true;
            this.megaText_eMail.datafield = "eMail";
            this.megaText_eMail.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_eMail.Location = new System.Drawing.Point(3, 223);
            this.megaText_eMail.Name = "megaText_eMail";
            this.megaText_eMail.Size = new System.Drawing.Size(385, 46);
            this.megaText_eMail.TabIndex = 9;
            this.megaText_eMail.Text_Default = null;
            this.megaText_eMail.Text_Height = 20;
            this.megaText_eMail.Text_IsNumber = false;
            this.megaText_eMail.Text_Label = "eMail";
            this.megaText_eMail.Text_MaxLength = 100;
            this.megaText_eMail.Text_Multiline = false;
            this.megaText_eMail.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_eMail.Text_Textbox = "";
            // 
            // megaText_WebSite
            // 
            this.megaText_WebSite.AutoSize = true;
            this.megaText_WebSite.datafield = "WebSite";
            this.megaText_WebSite.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_WebSite.Location = new System.Drawing.Point(394, 223);
            this.megaText_WebSite.Name = "megaText_WebSite";
            this.megaText_WebSite.Size = new System.Drawing.Size(386, 46);
            this.megaText_WebSite.TabIndex = 10;
            this.megaText_WebSite.Text_Default = null;
            this.megaText_WebSite.Text_Height = 20;
            this.megaText_WebSite.Text_IsNumber = false;
            this.megaText_WebSite.Text_Label = "web Site";
            this.megaText_WebSite.Text_MaxLength = 100;
            this.megaText_WebSite.Text_Multiline = false;
            this.megaText_WebSite.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_WebSite.Text_Textbox = "";
            // 
            // megaDate_FromDate
            // 
            this.megaDate_FromDate.AutoSize = true;
            this.megaDate_FromDate.datafield = "FromDate";
            this.megaDate_FromDate.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaDate_FromDate.Location = new System.Drawing.Point(3, 278);
            this.megaDate_FromDate.Name = "megaDate_FromDate";
            this.megaDate_FromDate.Size = new System.Drawing.Size(385, 46);
            this.megaDate_FromDate.TabIndex = 11;
            this.megaDate_FromDate.Text_Datebox = new System.DateTime(2017, 6, 15, 20, 18, 15, 190);
            this.megaDate_FromDate.Text_Label = "Αρχική ημερομηνία διεξαγωγής.";
            // 
            // tableLayoutPanel2
            // 
            this.tableLayoutPanel2.ColumnCount = 1;
            this.tableLayoutPanel2.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel2.Controls.Add(this.megaText_Memo, 0, 0);
            this.tableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.tableLayoutPanel2.Location = new System.Drawing.Point(3, 396);
            this.tableLayoutPanel2.Name = "tableLayoutPanel2";
            this.tableLayoutPanel2.RowCount = 1;
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel2.Size = new System.Drawing.Size(783, 116);
            this.tableLayoutPanel2.TabIndex = 1;
            // 
            // megaText_Memo
            // 
            this.megaText_Memo.AutoSize = true;
            this.megaText_Memo.datafield = "Memo";
            this.megaText_Memo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.megaText_Memo.Location = new System.Drawing.Point(3, 3);
            this.megaText_Memo.Name = "megaText_Memo";
            this.megaText_Memo.Size = new System.Drawing.Size(777, 110);
            this.megaText_Memo.TabIndex = 15;
            this.megaText_Memo.Text_Default = null;
            this.megaText_Memo.Text_Height = 80;
            this.megaText_Memo.Text_IsNumber = false;
            this.megaText_Memo.Text_Label = "Σημειώσεις";
            this.megaText_Memo.Text_MaxLength = 2500;
            this.megaText_Memo.Text_Multiline = true;
            this.megaText_Memo.Text_ScrollBars = System.Windows.Forms.ScrollBars.Both;
            this.megaText_Memo.Text_Textbox = "";
            // 
            // Page2
            // 
            this.Page2.Controls.Add(this.dataGridView1);
            this.Page2.Location = new System.Drawing.Point(4, 22);
            this.Page2.Name = "Page2";
            this.Page2.Size = new System.Drawing.Size(690, 442);
            this.Page2.TabIndex = 1;
            this.Page2.Text = "Τιμές";
            this.Page2.UseVisualStyleBackColor = true;
            // 
            // dataGridView1
            // 
            this.dataGridView1.AllowUserToAddRows = false;
            this.dataGridView1.AllowUserToDeleteRows = false;
            this.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dataGridView1.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.AA,
            this.Congress,
            this.Idiothta,
            this.IdiothtaDescription,
            this.Price});
            this.dataGridView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dataGridView1.Location = new System.Drawing.Point(0, 0);
            this.dataGridView1.Name = "dataGridView1";
            this.dataGridView1.Size = new System.Drawing.Size(690, 442);
            this.dataGridView1.TabIndex = 0;
            // 
            // AA
            // 
            this.AA.DataPropertyName = "AA";
            this.AA.HeaderText = "AA";
            this.AA.Name = "AA";
            this.AA.ReadOnly = true;
            // 
            // Congress
            // 
            this.Congress.DataPropertyName = "Congress";
            this.Congress.HeaderText = "Συνέδριο";
            this.Congress.Name = "Congress";
            this.Congress.Visible = false;
            // 
            // Idiothta
            // 
            this.Idiothta.DataPropertyName = "Idiothta";
            this.Idiothta.HeaderText = "Ιδιότητα";
            this.Idiothta.Name = "Idiothta";
            this.Idiothta.Visible = false;
            // 
            // IdiothtaDescription
            // 
            this.IdiothtaDescription.DataPropertyName = "IdiothtaDescription";
            this.IdiothtaDescription.HeaderText = "Ιδιότητα";
            this.IdiothtaDescription.Name = "IdiothtaDescription";
            this.IdiothtaDescription.ReadOnly = true;
            // 
            // Price
            // 
            this.Price.DataPropertyName = "Price";
            dataGridViewCellStyle1.Format = "N2";
            dataGridViewCellStyle1.NullValue = null;
            this.Price.DefaultCellStyle = dataGridViewCellStyle1;
            this.Price.HeaderText = "Ποσό";
            this.Price.Name = "Price";
            // 
            // frmConFl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(797, 591);
            this.Name = "frmConFl";
            this.Text = "Συνέδρια ! (Νέα Εγγραφή)";
            this.tabControl1.ResumeLayout(false);
            this.Page1.ResumeLayout(false);
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            this.tableLayoutPanel2.ResumeLayout(false);
            this.tableLayoutPanel2.PerformLayout();
            this.Page2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
        private templates.UserControls.megaText megaText_id;
        private templates.UserControls.megaText megaText_Name;
        private templates.UserControls.megaText megaText_Address;
        private templates.UserControls.megaText megaText_Venue;
        private templates.UserControls.megaText megaText_PhoneNo;
        private templates.UserControls.megaCombo megaCombo_Customer;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel2;
        private templates.UserControls.megaDate megaDate_EndReg;
        private templates.UserControls.megaDate megaDate_StartReg;
        private templates.UserControls.megaDate megaDate_ToDate;
        private templates.UserControls.megaCombo megaCombo_Status;
        private templates.UserControls.megaCombo megaCombo_Category;
        private templates.UserControls.megaText megaText_eMail;
        private templates.UserControls.megaText megaText_WebSite;
        private templates.UserControls.megaDate megaDate_FromDate;
        private templates.UserControls.megaText megaText_Memo;
        private System.Windows.Forms.TabPage Page2;
        private System.Windows.Forms.DataGridView dataGridView1;
        private System.Windows.Forms.DataGridViewTextBoxColumn AA;
        private System.Windows.Forms.DataGridViewTextBoxColumn Congress;
        private System.Windows.Forms.DataGridViewTextBoxColumn Idiothta;
        private System.Windows.Forms.DataGridViewTextBoxColumn IdiothtaDescription;
        private System.Windows.Forms.DataGridViewTextBoxColumn Price;
    }
}
