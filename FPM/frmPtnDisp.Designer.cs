namespace FPM
{
	partial class frmPtnDisp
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
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmPtnDisp));
			this.axFvxDisplayEx1 = new AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx();
			this.lblSelectFilter = new System.Windows.Forms.Label();
			this.chkEdgeDisp = new System.Windows.Forms.CheckBox();
			this.lblCenterMark = new System.Windows.Forms.Label();
			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.lblImageScale = new System.Windows.Forms.Label();
			this.HScrlImageScale = new System.Windows.Forms.HScrollBar();
			((System.ComponentModel.ISupportInitialize)(this.axFvxDisplayEx1)).BeginInit();
			this.groupBox1.SuspendLayout();
			this.SuspendLayout();
			// 
			// axFvxDisplayEx1
			// 
			this.axFvxDisplayEx1.Enabled = true;
			this.axFvxDisplayEx1.Location = new System.Drawing.Point(37, 83);
			this.axFvxDisplayEx1.Name = "axFvxDisplayEx1";
			this.axFvxDisplayEx1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axFvxDisplayEx1.OcxState")));
			this.axFvxDisplayEx1.Size = new System.Drawing.Size(240, 194);
			this.axFvxDisplayEx1.TabIndex = 0;
			// 
			// lblSelectFilter
			// 
			this.lblSelectFilter.AutoSize = true;
			this.lblSelectFilter.Location = new System.Drawing.Point(12, 31);
			this.lblSelectFilter.Name = "lblSelectFilter";
			this.lblSelectFilter.Size = new System.Drawing.Size(84, 12);
			this.lblSelectFilter.TabIndex = 1;
			this.lblSelectFilter.Text = "Filter:相関エッジ";
			// 
			// chkEdgeDisp
			// 
			this.chkEdgeDisp.AutoSize = true;
			this.chkEdgeDisp.Checked = true;
			this.chkEdgeDisp.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkEdgeDisp.Location = new System.Drawing.Point(12, 12);
			this.chkEdgeDisp.Name = "chkEdgeDisp";
			this.chkEdgeDisp.Size = new System.Drawing.Size(74, 16);
			this.chkEdgeDisp.TabIndex = 2;
			this.chkEdgeDisp.Text = "エッジ表示";
			this.chkEdgeDisp.UseVisualStyleBackColor = true;
			this.chkEdgeDisp.CheckedChanged += new System.EventHandler(this.chkEdgeDisp_CheckedChanged);
			// 
			// lblCenterMark
			// 
			this.lblCenterMark.AutoSize = true;
			this.lblCenterMark.Location = new System.Drawing.Point(12, 50);
			this.lblCenterMark.Name = "lblCenterMark";
			this.lblCenterMark.Size = new System.Drawing.Size(127, 12);
			this.lblCenterMark.TabIndex = 4;
			this.lblCenterMark.Text = "通知位置( ***.*, ***.* )";
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.lblImageScale);
			this.groupBox1.Controls.Add(this.HScrlImageScale);
			this.groupBox1.Location = new System.Drawing.Point(123, 8);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(154, 35);
			this.groupBox1.TabIndex = 6;
			this.groupBox1.TabStop = false;
			// 
			// lblImageScale
			// 
			this.lblImageScale.AutoSize = true;
			this.lblImageScale.Font = new System.Drawing.Font("MS UI Gothic", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
			this.lblImageScale.Location = new System.Drawing.Point(6, 15);
			this.lblImageScale.Name = "lblImageScale";
			this.lblImageScale.Size = new System.Drawing.Size(30, 11);
			this.lblImageScale.TabIndex = 7;
			this.lblImageScale.Text = "×1.0";
			// 
			// HScrlImageScale
			// 
			this.HScrlImageScale.LargeChange = 1;
			this.HScrlImageScale.Location = new System.Drawing.Point(39, 15);
			this.HScrlImageScale.Maximum = 7;
			this.HScrlImageScale.Minimum = 1;
			this.HScrlImageScale.Name = "HScrlImageScale";
			this.HScrlImageScale.Size = new System.Drawing.Size(105, 10);
			this.HScrlImageScale.TabIndex = 6;
			this.HScrlImageScale.Value = 1;
			this.HScrlImageScale.Scroll += new System.Windows.Forms.ScrollEventHandler(this.HScrlImageScale_Scroll);
			// 
			// frmPtnDisp
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(302, 298);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.lblCenterMark);
			this.Controls.Add(this.chkEdgeDisp);
			this.Controls.Add(this.lblSelectFilter);
			this.Controls.Add(this.axFvxDisplayEx1);
			this.Name = "frmPtnDisp";
			this.Text = "パタンエッジ表示";
			this.Resize += new System.EventHandler(this.frmPtnDisp_Resize);
			this.Load += new System.EventHandler(this.frmPtnDisp_Load);
			((System.ComponentModel.ISupportInitialize)(this.axFvxDisplayEx1)).EndInit();
			this.groupBox1.ResumeLayout(false);
			this.groupBox1.PerformLayout();
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		public AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx axFvxDisplayEx1;
		private System.Windows.Forms.Label lblSelectFilter;
		private System.Windows.Forms.CheckBox chkEdgeDisp;
		private System.Windows.Forms.Label lblCenterMark;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.Label lblImageScale;
		private System.Windows.Forms.HScrollBar HScrlImageScale;
	}
}
