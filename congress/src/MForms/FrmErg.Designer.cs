namespace congress.MForms
{
    partial class FrmErg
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
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.megaFind_IdConFl = new templates.UserControls.megaFind();
            this.tableLayoutPanel2 = new System.Windows.Forms.TableLayoutPanel();
            this.megaCombo_Status = new templates.UserControls.megaCombo();
            this.megaText_ABSTR = new templates.UserControls.megaText();
            this.megaText_Title = new templates.UserControls.megaText();
            this.megaCombo_Category = new templates.UserControls.megaCombo();
            this.megaDate_RegistryDate = new templates.UserControls.megaDate();
            this.megaText_Id = new templates.UserControls.megaText();
            this.megaText_memo = new templates.UserControls.megaText();
            this.tableLayoutPanel3 = new System.Windows.Forms.TableLayoutPanel();
            this.dataGridView2 = new System.Windows.Forms.DataGridView();
            this.ΑΑ = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.ParFlDescription = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.ErgFl = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Summary = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Paid = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.ParFl = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.ABSTR = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.idConFl = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.tableLayoutPanel4 = new System.Windows.Forms.TableLayoutPanel();
            this.megaFind_idParFl = new templates.UserControls.megaFind();
            this.button_Set = new System.Windows.Forms.Button();
            this.tabControl1.SuspendLayout();
            this.Page1.SuspendLayout();
            this.tableLayoutPanel1.SuspendLayout();
            this.tableLayoutPanel2.SuspendLayout();
            this.tableLayoutPanel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView2)).BeginInit();
            this.tableLayoutPanel4.SuspendLayout();
            this.SuspendLayout();
            // 
            // tabControl1
            // 
            this.tabControl1.Size = new System.Drawing.Size(918, 481);
            // 
            // Page1
            // 
            this.Page1.Controls.Add(this.tableLayoutPanel1);
            this.Page1.Size = new System.Drawing.Size(910, 455);
            this.Page1.Text = "Γενικά στοιχεία.";
            // 
            // tableLayoutPanel1
            // 
            this.tableLayoutPanel1.ColumnCount = 1;
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanel1.Controls.Add(this.megaFind_IdConFl, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.tableLayoutPanel2, 0, 1);
            this.tableLayoutPanel1.Controls.Add(this.megaText_memo, 0, 2);
            this.tableLayoutPanel1.Controls.Add(this.tableLayoutPanel3, 0, 3);
            this.tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel1.Location = new System.Drawing.Point(3, 3);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 4;
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 165F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tableLayoutPanel1.Size = new System.Drawing.Size(904, 449);
            this.tableLayoutPanel1.TabIndex = 0;
            // 
            // megaFind_IdConFl
            // 
            this.megaFind_IdConFl.CallForm = null;
            this.megaFind_IdConFl.datafield = "idConFl";
            this.megaFind_IdConFl.DisplayMember = "Name";
            this.megaFind_IdConFl.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaFind_IdConFl.Location = new System.Drawing.Point(3, 3);
            this.megaFind_IdConFl.Name = "megaFind_IdConFl";
            this.megaFind_IdConFl.Size = new System.Drawing.Size(898, 46);
            this.megaFind_IdConFl.TabIndex = 0;
            this.megaFind_IdConFl.Text_Default = null;
            this.megaFind_IdConFl.Text_Height = 20;
            this.megaFind_IdConFl.Text_Label = "Συνέδριο";
            this.megaFind_IdConFl.Text_MaxLength = 60;
            this.megaFind_IdConFl.Text_Multiline = false;
            this.megaFind_IdConFl.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaFind_IdConFl.Text_Textbox = "";
            this.megaFind_IdConFl.ValueMember = "id";
            this.megaFind_IdConFl.megaTextBox_textChanged += new System.EventHandler(this.megaFind_IdConFl_megaTextBox_textChanged);
            // 
            // tableLayoutPanel2
            // 
            this.tableLayoutPanel2.ColumnCount = 2;
            this.tableLayoutPanel2.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel2.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel2.Controls.Add(this.megaCombo_Status, 1, 2);
            this.tableLayoutPanel2.Controls.Add(this.megaText_ABSTR, 0, 0);
            this.tableLayoutPanel2.Controls.Add(this.megaText_Title, 1, 0);
            this.tableLayoutPanel2.Controls.Add(this.megaCombo_Category, 0, 1);
            this.tableLayoutPanel2.Controls.Add(this.megaDate_RegistryDate, 1, 1);
            this.tableLayoutPanel2.Controls.Add(this.megaText_Id, 0, 2);
            this.tableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel2.Location = new System.Drawing.Point(3, 58);
            this.tableLayoutPanel2.Name = "tableLayoutPanel2";
            this.tableLayoutPanel2.RowCount = 3;
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel2.Size = new System.Drawing.Size(898, 159);
            this.tableLayoutPanel2.TabIndex = 1;
            // 
            // megaCombo_Status
            // 
            this.megaCombo_Status.AutoSize = true;
            this.megaCombo_Status.datafield = "Status";
            this.megaCombo_Status.DataSource = null;
            this.megaCombo_Status.DisplayMember = "Name";
            this.megaCombo_Status.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Status.Location = new System.Drawing.Point(452, 113);
            this.megaCombo_Status.Name = "megaCombo_Status";
            this.megaCombo_Status.Size = new System.Drawing.Size(443, 47);
            this.megaCombo_Status.TabIndex = 16;
            this.megaCombo_Status.Text_Label = "Status";
            this.megaCombo_Status.Text_Textbox = "";
            this.megaCombo_Status.ValueMember = "id";
            // 
            // megaText_ABSTR
            // 
            this.megaText_ABSTR.AutoSize = true;
            this.megaText_ABSTR.datafield = "ABSTR";
            this.megaText_ABSTR.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_ABSTR.Location = new System.Drawing.Point(3, 3);
            this.megaText_ABSTR.Name = "megaText_ABSTR";
            this.megaText_ABSTR.Size = new System.Drawing.Size(443, 46);
            this.megaText_ABSTR.TabIndex = 0;
            this.megaText_ABSTR.Text_Default = null;
            this.megaText_ABSTR.Text_Height = 20;
            this.megaText_ABSTR.Text_IsNumber = false;
            this.megaText_ABSTR.Text_Label = "ABSTR";
            this.megaText_ABSTR.Text_MaxLength = 60;
            this.megaText_ABSTR.Text_Multiline = false;
            this.megaText_ABSTR.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_ABSTR.Text_Textbox = "";
            // 
            // megaText_Title
            // 
            this.megaText_Title.AutoSize = true;
            this.megaText_Title.datafield = "Title";
            this.megaText_Title.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Title.Location = new System.Drawing.Point(452, 3);
            this.megaText_Title.Name = "megaText_Title";
            this.megaText_Title.Size = new System.Drawing.Size(443, 46);
            this.megaText_Title.TabIndex = 1;
            this.megaText_Title.Text_Default = null;
            this.megaText_Title.Text_Height = 20;
            this.megaText_Title.Text_IsNumber = false;
            this.megaText_Title.Text_Label = "Τίτλος";
            this.megaText_Title.Text_MaxLength = 60;
            this.megaText_Title.Text_Multiline = false;
            this.megaText_Title.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Title.Text_Textbox = "";
            // 
            // megaCombo_Category
            // 
            this.megaCombo_Category.AutoSize = true;
            this.megaCombo_Category.datafield = "Category";
            this.megaCombo_Category.DataSource = null;
            this.megaCombo_Category.DisplayMember = "Name";
            this.megaCombo_Category.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_Category.Location = new System.Drawing.Point(3, 58);
            this.megaCombo_Category.Name = "megaCombo_Category";
            this.megaCombo_Category.Size = new System.Drawing.Size(443, 47);
            this.megaCombo_Category.TabIndex = 2;
            this.megaCombo_Category.Text_Label = "Κατηγορία";
            this.megaCombo_Category.Text_Textbox = "";
            this.megaCombo_Category.ValueMember = "id";
            // 
            // megaDate_RegistryDate
            // 
            this.megaDate_RegistryDate.AutoSize = true;
            this.megaDate_RegistryDate.datafield = "RegistryDate";
            this.megaDate_RegistryDate.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaDate_RegistryDate.Location = new System.Drawing.Point(452, 58);
            this.megaDate_RegistryDate.Name = "megaDate_RegistryDate";
            this.megaDate_RegistryDate.Size = new System.Drawing.Size(443, 46);
            this.megaDate_RegistryDate.TabIndex = 3;
            this.megaDate_RegistryDate.Text_Datebox = new System.DateTime(2017, 10, 2, 13, 18, 42, 0);
            this.megaDate_RegistryDate.Text_Label = "Ημερομηνία εγγραφής";
            // 
            // megaText_Id
            // 
            this.megaText_Id.AutoSize = true;
            this.megaText_Id.datafield = "id";
            this.megaText_Id.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_Id.Location = new System.Drawing.Point(3, 113);
            this.megaText_Id.Name = "megaText_Id";
            this.megaText_Id.Size = new System.Drawing.Size(443, 46);
            this.megaText_Id.TabIndex = 17;
            this.megaText_Id.Text_Default = null;
            this.megaText_Id.Text_Height = 20;
            this.megaText_Id.Text_IsNumber = false;
            this.megaText_Id.Text_Label = "Κωδικός";
            this.megaText_Id.Text_MaxLength = 32767;
            this.megaText_Id.Text_Multiline = false;
            this.megaText_Id.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaText_Id.Text_Textbox = "";
            // 
            // megaText_memo
            // 
            this.megaText_memo.AutoSize = true;
            this.megaText_memo.datafield = "Memo";
            this.megaText_memo.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaText_memo.Location = new System.Drawing.Point(3, 223);
            this.megaText_memo.Name = "megaText_memo";
            this.megaText_memo.Size = new System.Drawing.Size(898, 66);
            this.megaText_memo.TabIndex = 2;
            this.megaText_memo.Text_Default = null;
            this.megaText_memo.Text_Height = 40;
            this.megaText_memo.Text_IsNumber = false;
            this.megaText_memo.Text_Label = "Σημειώσεις";
            this.megaText_memo.Text_MaxLength = 1200;
            this.megaText_memo.Text_Multiline = true;
            this.megaText_memo.Text_ScrollBars = System.Windows.Forms.ScrollBars.Both;
            this.megaText_memo.Text_Textbox = "";
            // 
            // tableLayoutPanel3
            // 
            this.tableLayoutPanel3.ColumnCount = 2;
            this.tableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel3.Controls.Add(this.dataGridView2, 1, 0);
            this.tableLayoutPanel3.Controls.Add(this.tableLayoutPanel4, 0, 0);
            this.tableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel3.Location = new System.Drawing.Point(3, 298);
            this.tableLayoutPanel3.Name = "tableLayoutPanel3";
            this.tableLayoutPanel3.RowCount = 1;
            this.tableLayoutPanel3.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel3.Size = new System.Drawing.Size(898, 148);
            this.tableLayoutPanel3.TabIndex = 3;
            // 
            // dataGridView2
            // 
            this.dataGridView2.AllowUserToAddRows = false;
            this.dataGridView2.AllowUserToDeleteRows = false;
            this.dataGridView2.AllowUserToResizeColumns = false;
            this.dataGridView2.AllowUserToResizeRows = false;
            this.dataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dataGridView2.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.ΑΑ,
            this.ParFlDescription,
            this.ErgFl,
            this.Summary,
            this.Paid,
            this.ParFl,
            this.ABSTR,
            this.idConFl});
            this.dataGridView2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dataGridView2.Location = new System.Drawing.Point(452, 3);
            this.dataGridView2.MultiSelect = false;
            this.dataGridView2.Name = "dataGridView2";
            this.dataGridView2.ReadOnly = true;
            this.dataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dataGridView2.Size = new System.Drawing.Size(443, 142);
            this.dataGridView2.TabIndex = 1;
            this.dataGridView2.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dataGridView2_CellDoubleClick);
            // 
            // ΑΑ
            // 
            this.ΑΑ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.ΑΑ.DataPropertyName = "AA";
            dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            this.ΑΑ.DefaultCellStyle = dataGridViewCellStyle1;
            this.ΑΑ.HeaderText = "ΑΑ";
            this.ΑΑ.Name = "ΑΑ";
            this.ΑΑ.ReadOnly = true;
            this.ΑΑ.Width = 46;
            // 
            // ParFlDescription
            // 
            this.ParFlDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.ParFlDescription.DataPropertyName = "ParFlDescription";
            this.ParFlDescription.HeaderText = "Συμμετοχή";
            this.ParFlDescription.Name = "ParFlDescription";
            this.ParFlDescription.ReadOnly = true;
            this.ParFlDescription.Width = 87;
            // 
            // ErgFl
            // 
            this.ErgFl.DataPropertyName = "ErgFl";
            this.ErgFl.HeaderText = "ΚΕ";
            this.ErgFl.Name = "ErgFl";
            this.ErgFl.ReadOnly = true;
            this.ErgFl.Visible = false;
            // 
            // Summary
            // 
            this.Summary.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.Summary.DataPropertyName = "Summary";
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            this.Summary.DefaultCellStyle = dataGridViewCellStyle2;
            this.Summary.HeaderText = "Ποσό";
            this.Summary.Name = "Summary";
            this.Summary.ReadOnly = true;
            this.Summary.Width = 58;
            // 
            // Paid
            // 
            this.Paid.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.Paid.DataPropertyName = "Paid";
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            this.Paid.DefaultCellStyle = dataGridViewCellStyle3;
            this.Paid.HeaderText = "Paid";
            this.Paid.Name = "Paid";
            this.Paid.ReadOnly = true;
            this.Paid.Width = 53;
            // 
            // ParFl
            // 
            this.ParFl.DataPropertyName = "ParFl";
            this.ParFl.HeaderText = "ΚΣ";
            this.ParFl.Name = "ParFl";
            this.ParFl.ReadOnly = true;
            this.ParFl.Visible = false;
            // 
            // ABSTR
            // 
            this.ABSTR.DataPropertyName = "ABSTR";
            this.ABSTR.HeaderText = "ABSTR";
            this.ABSTR.Name = "ABSTR";
            this.ABSTR.ReadOnly = true;
            // 
            // idConFl
            // 
            this.idConFl.DataPropertyName = "idConFl";
            this.idConFl.HeaderText = "idConFl";
            this.idConFl.Name = "idConFl";
            this.idConFl.ReadOnly = true;
            this.idConFl.Visible = false;
            // 
            // tableLayoutPanel4
            // 
            this.tableLayoutPanel4.ColumnCount = 1;
            this.tableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanel4.Controls.Add(this.megaFind_idParFl, 0, 0);
            this.tableLayoutPanel4.Controls.Add(this.button_Set, 0, 1);
            this.tableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel4.Location = new System.Drawing.Point(3, 3);
            this.tableLayoutPanel4.Name = "tableLayoutPanel4";
            this.tableLayoutPanel4.RowCount = 2;
            this.tableLayoutPanel4.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55F));
            this.tableLayoutPanel4.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tableLayoutPanel4.Size = new System.Drawing.Size(443, 142);
            this.tableLayoutPanel4.TabIndex = 2;
            // 
            // megaFind_idParFl
            // 
            this.megaFind_idParFl.CallForm = null;
            this.megaFind_idParFl.datafield = "";
            this.megaFind_idParFl.DisplayMember = "Name";
            this.megaFind_idParFl.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaFind_idParFl.Location = new System.Drawing.Point(3, 3);
            this.megaFind_idParFl.Name = "megaFind_idParFl";
            this.megaFind_idParFl.Size = new System.Drawing.Size(437, 46);
            this.megaFind_idParFl.TabIndex = 0;
            this.megaFind_idParFl.Text_Default = null;
            this.megaFind_idParFl.Text_Height = 20;
            this.megaFind_idParFl.Text_Label = "Συμμετοχές";
            this.megaFind_idParFl.Text_MaxLength = 60;
            this.megaFind_idParFl.Text_Multiline = false;
            this.megaFind_idParFl.Text_ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.megaFind_idParFl.Text_Textbox = "";
            this.megaFind_idParFl.ValueMember = "id";
            this.megaFind_idParFl.megaTextBox_textChanged += new System.EventHandler(this.megaFind_idParFl_megaTextBox_textChanged);
            // 
            // button_Set
            // 
            this.button_Set.Dock = System.Windows.Forms.DockStyle.Top;
            this.button_Set.Location = new System.Drawing.Point(3, 58);
            this.button_Set.Name = "button_Set";
            this.button_Set.Size = new System.Drawing.Size(437, 37);
            this.button_Set.TabIndex = 1;
            this.button_Set.Text = "Πρόσθεση >>";
            this.button_Set.UseVisualStyleBackColor = true;
            this.button_Set.Click += new System.EventHandler(this.button_Set_Click);
            // 
            // FrmErg
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.ClientSize = new System.Drawing.Size(918, 503);
            this.Name = "FrmErg";
            this.Text = "Εργασίες - Νέα εγγραφή !";
            this.tabControl1.ResumeLayout(false);
            this.Page1.ResumeLayout(false);
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            this.tableLayoutPanel2.ResumeLayout(false);
            this.tableLayoutPanel2.PerformLayout();
            this.tableLayoutPanel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView2)).EndInit();
            this.tableLayoutPanel4.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
        private templates.UserControls.megaFind megaFind_IdConFl;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel2;
        private templates.UserControls.megaText megaText_ABSTR;
        private templates.UserControls.megaText megaText_Title;
        private templates.UserControls.megaCombo megaCombo_Category;
        private templates.UserControls.megaDate megaDate_RegistryDate;
        private templates.UserControls.megaText megaText_memo;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel3;
        private System.Windows.Forms.DataGridView dataGridView2;
        private templates.UserControls.megaCombo megaCombo_Status;
        private templates.UserControls.megaText megaText_Id;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel4;
        private templates.UserControls.megaFind megaFind_idParFl;
        private System.Windows.Forms.Button button_Set;
        private System.Windows.Forms.DataGridViewTextBoxColumn ΑΑ;
        private System.Windows.Forms.DataGridViewTextBoxColumn ParFlDescription;
        private System.Windows.Forms.DataGridViewTextBoxColumn ErgFl;
        private System.Windows.Forms.DataGridViewTextBoxColumn Summary;
        private System.Windows.Forms.DataGridViewTextBoxColumn Paid;
        private System.Windows.Forms.DataGridViewTextBoxColumn ParFl;
        private System.Windows.Forms.DataGridViewTextBoxColumn ABSTR;
        private System.Windows.Forms.DataGridViewTextBoxColumn idConFl;
    }
}
