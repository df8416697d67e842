namespace BRIRODOR.Print {
    partial class FrmSelectPrintPos {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmSelectPrintPos));
            this.pnl4x1 = new System.Windows.Forms.Panel();
            this.lbl4x1_4 = new System.Windows.Forms.Label();
            this.lbl4x1_3 = new System.Windows.Forms.Label();
            this.lbl4x1_2 = new System.Windows.Forms.Label();
            this.lbl4x1_1 = new System.Windows.Forms.Label();
            this.pnl2x2 = new System.Windows.Forms.Panel();
            this.lbl2x2_4 = new System.Windows.Forms.Label();
            this.lbl2x2_3 = new System.Windows.Forms.Label();
            this.lbl2x2_2 = new System.Windows.Forms.Label();
            this.lbl2x2_1 = new System.Windows.Forms.Label();
            this.chbDoNotShowAgain = new System.Windows.Forms.CheckBox();
            this.lblTitle = new System.Windows.Forms.Label();
            this.pnl4x1.SuspendLayout();
            this.pnl2x2.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnl4x1
            // 
            this.pnl4x1.AccessibleDescription = null;
            this.pnl4x1.AccessibleName = null;
            resources.ApplyResources(this.pnl4x1, "pnl4x1");
            this.pnl4x1.BackgroundImage = null;
            this.pnl4x1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnl4x1.Controls.Add(this.lbl4x1_4);
            this.pnl4x1.Controls.Add(this.lbl4x1_3);
            this.pnl4x1.Controls.Add(this.lbl4x1_2);
            this.pnl4x1.Controls.Add(this.lbl4x1_1);
            this.pnl4x1.Font = null;
            this.pnl4x1.Name = "pnl4x1";
            // 
            // lbl4x1_4
            // 
            this.lbl4x1_4.AccessibleDescription = null;
            this.lbl4x1_4.AccessibleName = null;
            resources.ApplyResources(this.lbl4x1_4, "lbl4x1_4");
            this.lbl4x1_4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(19)))), ((int)(((byte)(0)))), ((int)(((byte)(137)))));
            this.lbl4x1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lbl4x1_4.Name = "lbl4x1_4";
            this.lbl4x1_4.Click += new System.EventHandler(this.lbls_Click);
            this.lbl4x1_4.MouseEnter += new System.EventHandler(this.lbls_MouseEnter);
            // 
            // lbl4x1_3
            // 
            this.lbl4x1_3.AccessibleDescription = null;
            this.lbl4x1_3.AccessibleName = null;
            resources.ApplyResources(this.lbl4x1_3, "lbl4x1_3");
            this.lbl4x1_3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(19)))), ((int)(((byte)(0)))), ((int)(((byte)(137)))));
            this.lbl4x1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lbl4x1_3.Name = "lbl4x1_3";
            this.lbl4x1_3.Click += new System.EventHandler(this.lbls_Click);
            this.lbl4x1_3.MouseEnter += new System.EventHandler(this.lbls_MouseEnter);
            // 
            // lbl4x1_2
            // 
            this.lbl4x1_2.AccessibleDescription = null;
            this.lbl4x1_2.AccessibleName = null;
            resources.ApplyResources(this.lbl4x1_2, "lbl4x1_2");
            this.lbl4x1_2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(19)))), ((int)(((byte)(0)))), ((int)(((byte)(137)))));
            this.lbl4x1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lbl4x1_2.Name = "lbl4x1_2";
            this.lbl4x1_2.Click += new System.EventHandler(this.lbls_Click);
            this.lbl4x1_2.MouseEnter += new System.EventHandler(this.lbls_MouseEnter);
            // 
            // lbl4x1_1
            // 
            this.lbl4x1_1.AccessibleDescription = null;
            this.lbl4x1_1.AccessibleName = null;
            resources.ApplyResources(this.lbl4x1_1, "lbl4x1_1");
            this.lbl4x1_1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(19)))), ((int)(((byte)(0)))), ((int)(((byte)(137)))));
            this.lbl4x1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lbl4x1_1.Name = "lbl4x1_1";
            this.lbl4x1_1.Click += new System.EventHandler(this.lbls_Click);
            this.lbl4x1_1.MouseEnter += new System.EventHandler(this.lbls_MouseEnter);
            // 
            // pnl2x2
            // 
            this.pnl2x2.AccessibleDescription = null;
            this.pnl2x2.AccessibleName = null;
            resources.ApplyResources(this.pnl2x2, "pnl2x2");
            this.pnl2x2.BackgroundImage = null;
            this.pnl2x2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnl2x2.Controls.Add(this.lbl2x2_4);
            this.pnl2x2.Controls.Add(this.lbl2x2_3);
            this.pnl2x2.Controls.Add(this.lbl2x2_2);
            this.pnl2x2.Controls.Add(this.lbl2x2_1);
            this.pnl2x2.Font = null;
            this.pnl2x2.Name = "pnl2x2";
            // 
            // lbl2x2_4
            // 
            this.lbl2x2_4.AccessibleDescription = null;
            this.lbl2x2_4.AccessibleName = null;
            resources.ApplyResources(this.lbl2x2_4, "lbl2x2_4");
            this.lbl2x2_4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(19)))), ((int)(((byte)(0)))), ((int)(((byte)(137)))));
            this.lbl2x2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lbl2x2_4.Name = "lbl2x2_4";
            this.lbl2x2_4.Click += new System.EventHandler(this.lbls_Click);
            this.lbl2x2_4.MouseEnter += new System.EventHandler(this.lbls_MouseEnter);
            // 
            // lbl2x2_3
            // 
            this.lbl2x2_3.AccessibleDescription = null;
            this.lbl2x2_3.AccessibleName = null;
            resources.ApplyResources(this.lbl2x2_3, "lbl2x2_3");
            this.lbl2x2_3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(19)))), ((int)(((byte)(0)))), ((int)(((byte)(137)))));
            this.lbl2x2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lbl2x2_3.Name = "lbl2x2_3";
            this.lbl2x2_3.Click += new System.EventHandler(this.lbls_Click);
            this.lbl2x2_3.MouseEnter += new System.EventHandler(this.lbls_MouseEnter);
            // 
            // lbl2x2_2
            // 
            this.lbl2x2_2.AccessibleDescription = null;
            this.lbl2x2_2.AccessibleName = null;
            resources.ApplyResources(this.lbl2x2_2, "lbl2x2_2");
            this.lbl2x2_2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(19)))), ((int)(((byte)(0)))), ((int)(((byte)(137)))));
            this.lbl2x2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lbl2x2_2.Name = "lbl2x2_2";
            this.lbl2x2_2.Click += new System.EventHandler(this.lbls_Click);
            this.lbl2x2_2.MouseEnter += new System.EventHandler(this.lbls_MouseEnter);
            // 
            // lbl2x2_1
            // 
            this.lbl2x2_1.AccessibleDescription = null;
            this.lbl2x2_1.AccessibleName = null;
            resources.ApplyResources(this.lbl2x2_1, "lbl2x2_1");
            this.lbl2x2_1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(19)))), ((int)(((byte)(0)))), ((int)(((byte)(137)))));
            this.lbl2x2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lbl2x2_1.Name = "lbl2x2_1";
            this.lbl2x2_1.Click += new System.EventHandler(this.lbls_Click);
            this.lbl2x2_1.MouseEnter += new System.EventHandler(this.lbls_MouseEnter);
            // 
            // chbDoNotShowAgain
            // 
            this.chbDoNotShowAgain.AccessibleDescription = null;
            this.chbDoNotShowAgain.AccessibleName = null;
            resources.ApplyResources(this.chbDoNotShowAgain, "chbDoNotShowAgain");
            this.chbDoNotShowAgain.BackgroundImage = null;
            this.chbDoNotShowAgain.Name = "chbDoNotShowAgain";
            this.chbDoNotShowAgain.UseVisualStyleBackColor = true;
            // 
            // lblTitle
            // 
            this.lblTitle.AccessibleDescription = null;
            this.lblTitle.AccessibleName = null;
            resources.ApplyResources(this.lblTitle, "lblTitle");
            this.lblTitle.Name = "lblTitle";
            // 
            // FrmSelectPrintPos
            // 
            this.AccessibleDescription = null;
            this.AccessibleName = null;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(6)))), ((int)(((byte)(26)))), ((int)(((byte)(177)))));
            this.BackgroundImage = null;
            this.Controls.Add(this.lblTitle);
            this.Controls.Add(this.chbDoNotShowAgain);
            this.Controls.Add(this.pnl4x1);
            this.Controls.Add(this.pnl2x2);
            this.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(204)))), ((int)(((byte)(0)))));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.Name = "FrmSelectPrintPos";
            this.pnl4x1.ResumeLayout(false);
            this.pnl2x2.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Panel pnl4x1;
        private System.Windows.Forms.Label lbl4x1_1;
        private System.Windows.Forms.Label lbl4x1_4;
        private System.Windows.Forms.Label lbl4x1_3;
        private System.Windows.Forms.Label lbl4x1_2;
        private System.Windows.Forms.Panel pnl2x2;
        private System.Windows.Forms.Label lbl2x2_4;
        private System.Windows.Forms.Label lbl2x2_3;
        private System.Windows.Forms.Label lbl2x2_2;
        private System.Windows.Forms.Label lbl2x2_1;
        private System.Windows.Forms.CheckBox chbDoNotShowAgain;
        private System.Windows.Forms.Label lblTitle;
    }
}
