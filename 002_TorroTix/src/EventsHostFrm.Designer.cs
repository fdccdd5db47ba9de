namespace TorroTix {
    partial class EventsHostFrm {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            this.HostBox = new System.Windows.Forms.TextBox();
            this.ConnectBtn = new System.Windows.Forms.Button();
            this.CancelGetBtn = new System.Windows.Forms.Button();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.RemotePortNum = new System.Windows.Forms.NumericUpDown();
            this.RemotePortNumBox = new System.Windows.Forms.GroupBox();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.RemotePortNum)).BeginInit();
            this.RemotePortNumBox.SuspendLayout();
            this.SuspendLayout();
            // 
            // HostBox
            // 
            this.HostBox.Location = new System.Drawing.Point(6, 19);
            this.HostBox.Name = "HostBox";
            this.HostBox.Size = new System.Drawing.Size(207, 20);
            this.HostBox.TabIndex = 0;
            this.HostBox.VisibleChanged += new System.EventHandler(this.HostBox_VisibleChanged);
            // 
            // ConnectBtn
            // 
            this.ConnectBtn.Location = new System.Drawing.Point(60, 83);
            this.ConnectBtn.Name = "ConnectBtn";
            this.ConnectBtn.Size = new System.Drawing.Size(75, 23);
            this.ConnectBtn.TabIndex = 1;
            this.ConnectBtn.Text = "Connect";
            this.ConnectBtn.UseVisualStyleBackColor = true;
            this.ConnectBtn.Click += new System.EventHandler(this.ConnectBtn_Click);
            // 
            // CancelGetBtn
            // 
            this.CancelGetBtn.Location = new System.Drawing.Point(192, 83);
            this.CancelGetBtn.Name = "CancelGetBtn";
            this.CancelGetBtn.Size = new System.Drawing.Size(75, 23);
            this.CancelGetBtn.TabIndex = 2;
            this.CancelGetBtn.Text = "Cancel";
            this.CancelGetBtn.UseVisualStyleBackColor = true;
            this.CancelGetBtn.Click += new System.EventHandler(this.CancelGetBtn_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.HostBox);
            this.groupBox1.Location = new System.Drawing.Point(22, 13);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(226, 52);
            this.groupBox1.TabIndex = 3;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Remote IP Address/Host Name";
            // 
            // RemotePortNum
            // 
            this.RemotePortNum.Location = new System.Drawing.Point(6, 20);
            this.RemotePortNum.Maximum = new decimal(new int[] {
            1000000,
            0,
            0,
            0});
            this.RemotePortNum.Name = "RemotePortNum";
            this.RemotePortNum.Size = new System.Drawing.Size(67, 20);
            this.RemotePortNum.TabIndex = 4;
            this.RemotePortNum.Value = new decimal(new int[] {
            2100,
            0,
            0,
            0});
            this.RemotePortNum.ValueChanged += new System.EventHandler(this.numericUpDown1_ValueChanged);
            // 
            // RemotePortNumBox
            // 
            this.RemotePortNumBox.Controls.Add(this.RemotePortNum);
            this.RemotePortNumBox.Location = new System.Drawing.Point(254, 12);
            this.RemotePortNumBox.Name = "RemotePortNumBox";
            this.RemotePortNumBox.Size = new System.Drawing.Size(79, 52);
            this.RemotePortNumBox.TabIndex = 4;
            this.RemotePortNumBox.TabStop = false;
            this.RemotePortNumBox.Text = "Port";
            // 
            // EventsHostFrm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(345, 131);
            this.Controls.Add(this.RemotePortNumBox);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.CancelGetBtn);
            this.Controls.Add(this.ConnectBtn);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "EventsHostFrm";
            this.Text = "Get Events From Unit";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.EventsHostFrm_FormClosing);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.RemotePortNum)).EndInit();
            this.RemotePortNumBox.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.TextBox HostBox;
        private System.Windows.Forms.Button ConnectBtn;
        private System.Windows.Forms.Button CancelGetBtn;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.NumericUpDown RemotePortNum;
        private System.Windows.Forms.GroupBox RemotePortNumBox;
    }
}
