namespace congress.reports
{
    partial class FrmFiltroIso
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

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.megaCombo_KoKi = new templates.UserControls.megaCombo();
            this.megaDate_Fst = new templates.UserControls.megaDate();
            this.megaDate_Lst = new templates.UserControls.megaDate();
            this.Page1.SuspendLayout();
            this.tabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // Page1
            // 
            this.Page1.Controls.Add(this.megaDate_Lst);
            this.Page1.Controls.Add(this.megaDate_Fst);
            this.Page1.Controls.Add(this.megaCombo_KoKi);
            this.Page1.Size = new System.Drawing.Size(592, 229);
            this.Page1.Controls.SetChildIndex(this.megaCombo_KoKi, 0);
            this.Page1.Controls.SetChildIndex(this.megaDate_Fst, 0);
            this.Page1.Controls.SetChildIndex(this.megaDate_Lst, 0);
            // 
            // tabControl1
            // 
            this.tabControl1.Size = new System.Drawing.Size(600, 255);
            // 
            // megaCombo_KoKi
            // 
            this.megaCombo_KoKi.AutoSize = true;
            this.megaCombo_KoKi.datafield = null;
            this.megaCombo_KoKi.DataSource = null;
            this.megaCombo_KoKi.DisplayMember = "Name";
            this.megaCombo_KoKi.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaCombo_KoKi.Location = new System.Drawing.Point(3, 3);
            this.megaCombo_KoKi.Name = "megaCombo_KoKi";
            this.megaCombo_KoKi.Size = new System.Drawing.Size(586, 47);
            this.megaCombo_KoKi.TabIndex = 1;
            this.megaCombo_KoKi.Text_Label = "Τύπος κίνησης";
            this.megaCombo_KoKi.Text_Textbox = "";
            this.megaCombo_KoKi.ValueMember = "id";
            // 
            // megaDate_Fst
            // 
            this.megaDate_Fst.AutoSize = true;
            this.megaDate_Fst.datafield = null;
            this.megaDate_Fst.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaDate_Fst.Location = new System.Drawing.Point(3, 50);
            this.megaDate_Fst.Name = "megaDate_Fst";
            this.megaDate_Fst.Size = new System.Drawing.Size(586, 46);
            this.megaDate_Fst.TabIndex = 2;
            this.megaDate_Fst.Text_Datebox = new System.DateTime(2017, 9, 25, 17, 47, 36, 659);
            this.megaDate_Fst.Text_Label = "Απο Ημερομηνία";
            // 
            // megaDate_Lst
            // 
            this.megaDate_Lst.AutoSize = true;
            this.megaDate_Lst.datafield = null;
            this.megaDate_Lst.Dock = System.Windows.Forms.DockStyle.Top;
            this.megaDate_Lst.Location = new System.Drawing.Point(3, 96);
            this.megaDate_Lst.Name = "megaDate_Lst";
            this.megaDate_Lst.Size = new System.Drawing.Size(586, 46);
            this.megaDate_Lst.TabIndex = 3;
            this.megaDate_Lst.Text_Datebox = new System.DateTime(2017, 9, 25, 17, 47, 36, 659);
            this.megaDate_Lst.Text_Label = "Έως Ημερομηνία";
            // 
            // FrmFiltroIso
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(600, 277);
            this.Name = "FrmFiltroIso";
            this.Text = "FrmFiltroIso";
            this.Page1.ResumeLayout(false);
            this.Page1.PerformLayout();
            this.tabControl1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private templates.UserControls.megaCombo megaCombo_KoKi;
        private templates.UserControls.megaDate megaDate_Lst;
        private templates.UserControls.megaDate megaDate_Fst;
    }
}
