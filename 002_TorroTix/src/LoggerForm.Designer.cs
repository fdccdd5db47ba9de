namespace TorroTix {
    partial class LoggerForm {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            this.EventList = new System.Windows.Forms.ListView();
            this.SerialNoCol = new System.Windows.Forms.ColumnHeader();
            this.TypeCol = new System.Windows.Forms.ColumnHeader();
            this.DateTimeCol = new System.Windows.Forms.ColumnHeader();
            this.TZCol = new System.Windows.Forms.ColumnHeader();
            this.SourceCol = new System.Windows.Forms.ColumnHeader();
            this.EvTextCol = new System.Windows.Forms.ColumnHeader();
            this.GetEventsBtn = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // EventList
            // 
            this.EventList.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.EventList.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.SerialNoCol,
            this.TypeCol,
            this.DateTimeCol,
            this.TZCol,
            this.SourceCol,
            this.EvTextCol});
            this.EventList.FullRowSelect = true;
            this.EventList.Location = new System.Drawing.Point(12, 41);
            this.EventList.Name = "EventList";
            this.EventList.Size = new System.Drawing.Size(660, 308);
            this.EventList.TabIndex = 1;
            this.EventList.UseCompatibleStateImageBehavior = false;
            this.EventList.View = System.Windows.Forms.View.Details;
            this.EventList.ColumnClick += new System.Windows.Forms.ColumnClickEventHandler(this.EventList_ColumnClick);
            // 
            // Columns
            // 
            this.SerialNoCol.Text = "SerialNo";
            this.SerialNoCol.Width = 70;
            this.TypeCol.Text = "Type";
            this.TypeCol.Width = 90;
            this.DateTimeCol.Text = "DateTime";
            this.DateTimeCol.Width = 130;
            this.TZCol.Text = "TZ";
            this.TZCol.Width = 40;
            this.SourceCol.Text = "Source";
            this.SourceCol.Width = 70;
            this.EvTextCol.Text = "EvText";
            this.EvTextCol.Width = 250;
            // 
            // GetEventsBtn
            // 
            this.GetEventsBtn.Location = new System.Drawing.Point(12, 12);
            this.GetEventsBtn.Name = "GetEventsBtn";
            this.GetEventsBtn.Size = new System.Drawing.Size(120, 23);
            this.GetEventsBtn.TabIndex = 0;
            this.GetEventsBtn.Text = "Get Events From Unit";
            this.GetEventsBtn.UseVisualStyleBackColor = true;
            this.GetEventsBtn.Click += new System.EventHandler(this.GetEventsBtn_Click);
            // 
            // LoggerForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(684, 361);
            this.Controls.Add(this.GetEventsBtn);
            this.Controls.Add(this.EventList);
            this.Name = "LoggerForm";
            this.Text = "Event Logger";
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.ListView EventList;
        private System.Windows.Forms.ColumnHeader SerialNoCol;
        private System.Windows.Forms.ColumnHeader TypeCol;
        private System.Windows.Forms.ColumnHeader DateTimeCol;
        private System.Windows.Forms.ColumnHeader TZCol;
        private System.Windows.Forms.ColumnHeader SourceCol;
        private System.Windows.Forms.ColumnHeader EvTextCol;
        private System.Windows.Forms.Button GetEventsBtn;
    }
}
