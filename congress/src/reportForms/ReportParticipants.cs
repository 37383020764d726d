/*
 * A read-only report form that shows the rows belonging to one id in a grid, with a drop-down
 * filter on every column. The constructor takes the id, lets the designer code build the grid and
 * columns, then hooks the grid events and builds a status strip. OnLoad reads the record for the
 * title and binds the query result. BindingContextChanged then swaps in filter header cells.
 * DataBindingComplete keeps the status strip in step with the active filter, and the Show All link
 * clears it.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using templates.DataGridViewA;
using templates.Controles;
using templates.Forms.Complex;
using BOCongress;
using DataGridViewAutoFilter;

namespace congress.reportForms
{
    public class ReportParticipants : templates.Forms.def
    {
        /// <summary>
        /// Set once by the constructor and used twice in OnLoad: to read the record that gives the
        /// title, and as the key that limits the grid rows.
        /// </summary>
        string id;

        public ReportParticipants(string idEvent)
        {
            id = idEvent;
            // autofilter
            InitializeComponent();

            // Runs after InitializeComponent, so Dock Fill overrides the designer's fixed location
            // and size of 362 by 236.
            dataGridView1.Name = "dataGridView1";
            dataGridView1.Dock = System.Windows.Forms.DockStyle.Fill;
            // These handlers only do work once OnLoad has set DataSource; BindingContextChanged
            // returns early until then.
            dataGridView1.BindingContextChanged +=
                new EventHandler(dataGridView1_BindingContextChanged);
            dataGridView1.KeyDown +=
                new KeyEventHandler(dataGridView1_KeyDown);
            dataGridView1.DataBindingComplete +=
                new DataGridViewBindingCompleteEventHandler(
                    dataGridView1_DataBindingComplete);

            // Stays hidden until DataBindingComplete finds an active filter.
            showAllLabel.Visible = false;
            showAllLabel.IsLink = true;
            showAllLabel.LinkBehavior = LinkBehavior.HoverUnderline;
            showAllLabel.Click += new EventHandler(showAllLabel_Click);
            statusStrip1.Cursor = Cursors.Default;
            // statusStrip1 and both labels are created by their field initializers, which run
            // before this constructor body, so they exist here even though InitializeComponent
            // never creates them.
            statusStrip1.Items.AddRange(
                new ToolStripItem[] { filterStatusLabel, showAllLabel });
            this.Controls.AddRange(
                new Control[] { this.statusStrip1 });
        }

        protected override void OnLoad(EventArgs e)
        {
            // Only Fields.Name is used from this record, and it becomes the window title.
            ConFl Fl = new ConFl();
            Fl.Read(id);
            this.Text = Fl.Fields.Name;
            DataTable dtblData;
            // The result is limited to rows whose idConFl matches the id this form was opened
            // with.
            BOCongress.ParFl epilogi = new BOCongress.ParFl("%");
            epilogi.Fields.idConFl.id = id;
            dtblData= epilogi.ReadZoom("", false);
            BindingSource bindingSource = new BindingSource(
                dtblData, null);
            // Only the 21 designer columns appear, each matched to a table column by
            // DataPropertyName. For example, NameSym shows the "Name" column, and table columns
            // with no match stay hidden.
            dataGridView1.AutoGenerateColumns = false;
            dataGridView1.DataSource = bindingSource;
            // Called last so that any Load subscribers see a form that already has its title and
            // bound data.
            base.OnLoad(e);
        }

        private void dataGridView1_BindingContextChanged(object sender, EventArgs e)
        {
            // The DataGridView.DataSource must be set
            // just before resizing the columns. 
            if (dataGridView1.DataSource == null) return;

            // Each new filter cell is built from the existing header cell, and columns added later
            // would not get one.
            foreach (DataGridViewColumn column in dataGridView1.Columns)
                column.HeaderCell =
                    new DataGridViewAutoFilterColumnHeaderCell(column.HeaderCell);
            // Resizing runs after the swap, so the widths are measured with the new header cells
            // in place.
            dataGridView1.AutoResizeColumns();
        }

        private void dataGridView1_KeyDown(object sender, KeyEventArgs e)
        {
            // Alt+Down or Alt+Up opens the filter list of the column that holds the current cell.
            if (e.Alt && (e.KeyCode == Keys.Down || e.KeyCode == Keys.Up))
            {
                // When there is no current cell, for example an empty grid, the key is ignored.
                if (dataGridView1.CurrentCell == null) return;
                DataGridViewAutoFilterColumnHeaderCell currentHeaderCell =
                    dataGridView1.CurrentCell.OwningColumn.HeaderCell
                    as DataGridViewAutoFilterColumnHeaderCell;
                if (currentHeaderCell != null)
                {
                    currentHeaderCell.ShowDropDownList();
                    // Marking the key handled stops the grid from also moving the selection.
                    e.Handled = true;
                }
            }
        }

        private void dataGridView1_DataBindingComplete(object sender, DataGridViewBindingCompleteEventArgs e)
        {
            // An empty status means no filter is active, so both labels are hidden; otherwise both
            // are shown with the status text.
            string filterStatus = DataGridViewAutoFilterColumnHeaderCell.GetFilterStatus(dataGridView1);
            if (String.IsNullOrEmpty(filterStatus))
            {
                showAllLabel.Visible = false;
                filterStatusLabel.Visible = false;
            }
            else
            {
                showAllLabel.Visible = true;
                filterStatusLabel.Visible = true;
                filterStatusLabel.Text = filterStatus;
            }
        }

        private void showAllLabel_Click(object sender, EventArgs e)
        {
            // Clearing the filter makes the grid rebind, which raises DataBindingComplete again
            // and hides the labels.
            DataGridViewAutoFilterColumnHeaderCell.RemoveFilter(dataGridView1);
        }


        #region autofilter
        private System.Windows.Forms.DataGridView dataGridView1;

        #endregion
        protected override void Dispose(bool disposing)
        {
            // The base Dispose call below disposes the child controls, including the status strip.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private System.Windows.Forms.StatusStrip statusStrip1 = new System.Windows.Forms.StatusStrip();
        private System.Windows.Forms.ToolStripStatusLabel filterStatusLabel = new System.Windows.Forms.ToolStripStatusLabel();
        /// <summary>
        /// The ampersand makes Alt+A the mnemonic for this link label.
        /// </summary>
        private System.Windows.Forms.ToolStripStatusLabel showAllLabel = new System.Windows.Forms.ToolStripStatusLabel("Show &All");
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn RegistryDate;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn IdSynFl;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn NameSym;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn IdiotitaName;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn EidikotitaName;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn MapName;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn Map1Name;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn Map2;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn ErgodotisName;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn OMI;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn YLI;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn PAR;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn PIS;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn PE;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn Paid;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn CD;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn KinRegistryDate;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn idSynKin;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn NameSynKin;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn Summary;
        private DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn What;
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.dataGridView1 = new System.Windows.Forms.DataGridView();
            this.RegistryDate = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.IdSynFl = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.NameSym = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.IdiotitaName = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.EidikotitaName = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.MapName = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.Map1Name = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.Map2 = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.ErgodotisName = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.OMI = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.YLI = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.PAR = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.PIS = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.PE = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.Paid = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.CD = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.KinRegistryDate = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.idSynKin = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.NameSynKin = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.Summary = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            this.What = new DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView1)).BeginInit();
            this.SuspendLayout();
            // 
            // dataGridView1
            // 
            this.dataGridView1.AllowUserToAddRows = false;
            this.dataGridView1.AllowUserToDeleteRows = false;
            this.dataGridView1.ColumnHeadersHeight = 80;
            this.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
            this.dataGridView1.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.RegistryDate,
            this.IdSynFl,
            this.NameSym,
            this.IdiotitaName,
            this.EidikotitaName,
            this.MapName,
            this.Map1Name,
            this.Map2,
            this.ErgodotisName,
            this.OMI,
            this.YLI,
            this.PAR,
            this.PIS,
            this.PE,
            this.Paid,
            this.CD,
            this.KinRegistryDate,
            this.idSynKin,
            this.NameSynKin,
            this.Summary,
            this.What});
            this.dataGridView1.Location = new System.Drawing.Point(12, 39);
            this.dataGridView1.Name = "dataGridView1";
            this.dataGridView1.ReadOnly = true;
            this.dataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dataGridView1.Size = new System.Drawing.Size(362, 236);
            this.dataGridView1.TabIndex = 0;
            // 
            // RegistryDate
            // 
            this.RegistryDate.DataPropertyName = "RegistryDate";
            this.RegistryDate.HeaderText = "Ημερομηνία Συμμετοχής";
            this.RegistryDate.Name = "RegistryDate";
            this.RegistryDate.ReadOnly = true;
            // 
            // IdSynFl
            // 
            this.IdSynFl.DataPropertyName = "IdSynFl";
            this.IdSynFl.HeaderText = "Κωδικός";
            this.IdSynFl.Name = "IdSynFl";
            this.IdSynFl.ReadOnly = true;
            // 
            // NameSym
            // 
            this.NameSym.DataPropertyName = "Name";
            this.NameSym.HeaderText = "Όνομα";
            this.NameSym.Name = "NameSym";
            this.NameSym.ReadOnly = true;
            // 
            // IdiotitaName
            // 
            this.IdiotitaName.DataPropertyName = "IdiotitaName";
            this.IdiotitaName.HeaderText = "Ιδιότητα";
            this.IdiotitaName.Name = "IdiotitaName";
            this.IdiotitaName.ReadOnly = true;
            // 
            // EidikotitaName
            // 
            this.EidikotitaName.DataPropertyName = "EidikotitaName";
            this.EidikotitaName.HeaderText = "Ειδικότητα";
            this.EidikotitaName.Name = "EidikotitaName";
            this.EidikotitaName.ReadOnly = true;
            // 
            // MapName
            // 
            this.MapName.DataPropertyName = "MapName";
            this.MapName.HeaderText = "Θέση";
            this.MapName.Name = "MapName";
            this.MapName.ReadOnly = true;
            // 
            // Map1Name
            // 
            this.Map1Name.DataPropertyName = "Map1Name";
            this.Map1Name.HeaderText = "Θέση1";
            this.Map1Name.Name = "Map1Name";
            this.Map1Name.ReadOnly = true;
            // 
            // Map2
            // 
            this.Map2.DataPropertyName = "Map2";
            this.Map2.HeaderText = "Τμήμα";
            this.Map2.Name = "Map2";
            this.Map2.ReadOnly = true;
            // 
            // ErgodotisName
            // 
            this.ErgodotisName.DataPropertyName = "ErgodotisName";
            this.ErgodotisName.HeaderText = "Φορέας";
            this.ErgodotisName.Name = "ErgodotisName";
            this.ErgodotisName.ReadOnly = true;
            // 
            // OMI
            // 
            this.OMI.DataPropertyName = "OMI";
            this.OMI.HeaderText = "OMI";
            this.OMI.Name = "OMI";
            this.OMI.ReadOnly = true;
            // 
            // YLI
            // 
            this.YLI.DataPropertyName = "YLI";
            this.YLI.HeaderText = "YLI";
            this.YLI.Name = "YLI";
            this.YLI.ReadOnly = true;
            // 
            // PAR
            // 
            this.PAR.DataPropertyName = "PAR";
            this.PAR.HeaderText = "PAR";
            this.PAR.Name = "PAR";
            this.PAR.ReadOnly = true;
            // 
            // PIS
            // 
            this.PIS.DataPropertyName = "PIS";
            this.PIS.HeaderText = "PIS";
            this.PIS.Name = "PIS";
            this.PIS.ReadOnly = true;
            // 
            // PE
            // 
            this.PE.DataPropertyName = "PE";
            this.PE.HeaderText = "PE";
            this.PE.Name = "PE";
            this.PE.ReadOnly = true;
            // 
            // Paid
            // 
            this.Paid.DataPropertyName = "Paid";
            this.Paid.HeaderText = "Paid";
            this.Paid.Name = "Paid";
            this.Paid.ReadOnly = true;
            // 
            // CD
            // 
            this.CD.DataPropertyName = "CD";
            this.CD.HeaderText = "Στατιστικά";
            this.CD.Name = "CD";
            this.CD.ReadOnly = true;
            // 
            // KinRegistryDate
            // 
            this.KinRegistryDate.DataPropertyName = "KinRegistryDate";
            this.KinRegistryDate.HeaderText = "Ημερομηνία πληρωμής";
            this.KinRegistryDate.Name = "KinRegistryDate";
            this.KinRegistryDate.ReadOnly = true;
            // 
            // idSynKin
            // 
            this.idSynKin.DataPropertyName = "idSynKin";
            this.idSynKin.HeaderText = "Κωδικός Πληρ.";
            this.idSynKin.Name = "idSynKin";
            this.idSynKin.ReadOnly = true;
            // 
            // NameSynKin
            // 
            this.NameSynKin.DataPropertyName = "NameSynKin";
            this.NameSynKin.HeaderText = "Όνομα Πληρ.";
            this.NameSynKin.Name = "NameSynKin";
            this.NameSynKin.ReadOnly = true;
            // 
            // Summary
            // 
            this.Summary.DataPropertyName = "Summary";
            this.Summary.HeaderText = "Ποσό Πληρ.";
            this.Summary.Name = "Summary";
            this.Summary.ReadOnly = true;
            // 
            // What
            // 
            this.What.DataPropertyName = "What";
            this.What.HeaderText = "Τύπος";
            this.What.Name = "What";
            this.What.ReadOnly = true;
            // 
            // ReportParticipants
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(966, 544);
            this.Controls.Add(this.dataGridView1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "ReportParticipants";
            this.ShowIcon = false;
            this.Text = "ReportParticipants";
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion


    }
}
