namespace MixedSample
{
	using System.Windows.Forms;

	internal partial class frm_Main
	{
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.pictureBox1 = new System.Windows.Forms.PictureBox();
			this.pictureBox2 = new System.Windows.Forms.PictureBox();
			this.pictureBox3 = new System.Windows.Forms.PictureBox();
			this.label1 = new System.Windows.Forms.Label();
			this.label2 = new System.Windows.Forms.Label();
			this.label3 = new System.Windows.Forms.Label();
			this.label4 = new System.Windows.Forms.Label();
			this.linkLabel1 = new System.Windows.Forms.LinkLabel();
			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.radioButtonManaged = new System.Windows.Forms.RadioButton();
			this.radioButtonDelphi = new System.Windows.Forms.RadioButton();
			this.radioButtonMSVC = new System.Windows.Forms.RadioButton();
			this.groupBox2 = new System.Windows.Forms.GroupBox();
			this.radioButtonQuick = new System.Windows.Forms.RadioButton();
			this.radioButtonSlow = new System.Windows.Forms.RadioButton();
			this.radioButtonCustom = new System.Windows.Forms.RadioButton();
			this.numberUpDown = new System.Windows.Forms.NumericUpDown();
			this.btnMakeCall = new System.Windows.Forms.Button();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox3)).BeginInit();
			this.groupBox1.SuspendLayout();
			this.groupBox2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.numberUpDown)).BeginInit();
			this.SuspendLayout();
			//
			// pictureBox1
			//
			this.pictureBox1.BackColor = System.Drawing.SystemColors.Info;
			this.pictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.pictureBox1.Location = new System.Drawing.Point(2, 1);
			this.pictureBox1.Name = "pictureBox1";
			this.pictureBox1.Size = new System.Drawing.Size(296, 160);
			this.pictureBox1.TabIndex = 10;
			this.pictureBox1.TabStop = false;
			//
			// pictureBox2
			//
			this.pictureBox2.BackColor = System.Drawing.SystemColors.Info;
			this.pictureBox2.Location = new System.Drawing.Point(6, 7);
			this.pictureBox2.Name = "pictureBox2";
			this.pictureBox2.Size = new System.Drawing.Size(24, 24);
			this.pictureBox2.TabIndex = 11;
			this.pictureBox2.TabStop = false;
			//
			// pictureBox3
			//
			this.pictureBox3.BackColor = System.Drawing.SystemColors.Info;
			this.pictureBox3.Location = new System.Drawing.Point(6, 127);
			this.pictureBox3.Name = "pictureBox3";
			this.pictureBox3.Size = new System.Drawing.Size(32, 24);
			this.pictureBox3.TabIndex = 12;
			this.pictureBox3.TabStop = false;
			//
			// label1
			//
			this.label1.BackColor = System.Drawing.SystemColors.Info;
			this.label1.Location = new System.Drawing.Point(38, 7);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(252, 30);
			this.label1.TabIndex = 13;
			this.label1.Text = "This sample runs one workload in managed code, in a Delphi library or in an MSVC library.";
			//
			// label2
			//
			this.label2.BackColor = System.Drawing.SystemColors.Info;
			this.label2.Location = new System.Drawing.Point(38, 39);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(252, 28);
			this.label2.TabIndex = 14;
			this.label2.Text = "• Open this sample in MivaLor and start the Performance profiler.";
			//
			// label3
			//
			this.label3.BackColor = System.Drawing.SystemColors.Info;
			this.label3.Location = new System.Drawing.Point(38, 69);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(252, 28);
			this.label3.TabIndex = 15;
			this.label3.Text = "• Choose the code and the call, then press Make Call.";
			//
			// label4
			//
			this.label4.BackColor = System.Drawing.SystemColors.Info;
			this.label4.Location = new System.Drawing.Point(38, 99);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(252, 28);
			this.label4.TabIndex = 16;
			this.label4.Text = "• Close the application. MivaLor will display profiling results.";
			//
			// linkLabel1
			//
			this.linkLabel1.BackColor = System.Drawing.SystemColors.Info;
			this.linkLabel1.Location = new System.Drawing.Point(38, 135);
			this.linkLabel1.Name = "linkLabel1";
			this.linkLabel1.Size = new System.Drawing.Size(160, 16);
			this.linkLabel1.TabIndex = 17;
			this.linkLabel1.TabStop = true;
			this.linkLabel1.Text = "On-line help tutorial...";
			//
			// groupBox1
			//
			this.groupBox1.Controls.Add(this.radioButtonManaged);
			this.groupBox1.Controls.Add(this.radioButtonDelphi);
			this.groupBox1.Controls.Add(this.radioButtonMSVC);
			this.groupBox1.Location = new System.Drawing.Point(8, 170);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(136, 100);
			this.groupBox1.TabIndex = 0;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Code";
			//
			// radioButtonManaged
			//
			this.radioButtonManaged.Checked = true;
			this.radioButtonManaged.Location = new System.Drawing.Point(12, 20);
			this.radioButtonManaged.Name = "radioButtonManaged";
			this.radioButtonManaged.Size = new System.Drawing.Size(112, 20);
			this.radioButtonManaged.TabIndex = 0;
			this.radioButtonManaged.TabStop = true;
			this.radioButtonManaged.Text = "Managed";
			//
			// radioButtonDelphi
			//
			this.radioButtonDelphi.Location = new System.Drawing.Point(12, 45);
			this.radioButtonDelphi.Name = "radioButtonDelphi";
			this.radioButtonDelphi.Size = new System.Drawing.Size(112, 20);
			this.radioButtonDelphi.TabIndex = 1;
			this.radioButtonDelphi.Text = "Delphi";
			//
			// radioButtonMSVC
			//
			this.radioButtonMSVC.Location = new System.Drawing.Point(12, 70);
			this.radioButtonMSVC.Name = "radioButtonMSVC";
			this.radioButtonMSVC.Size = new System.Drawing.Size(112, 20);
			this.radioButtonMSVC.TabIndex = 2;
			this.radioButtonMSVC.Text = "MSVC";
			//
			// groupBox2
			//
			this.groupBox2.Controls.Add(this.radioButtonQuick);
			this.groupBox2.Controls.Add(this.radioButtonSlow);
			this.groupBox2.Controls.Add(this.radioButtonCustom);
			this.groupBox2.Controls.Add(this.numberUpDown);
			this.groupBox2.Location = new System.Drawing.Point(156, 170);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(136, 100);
			this.groupBox2.TabIndex = 1;
			this.groupBox2.TabStop = false;
			this.groupBox2.Text = "Call";
			//
			// radioButtonQuick
			//
			this.radioButtonQuick.Checked = true;
			this.radioButtonQuick.Location = new System.Drawing.Point(12, 20);
			this.radioButtonQuick.Name = "radioButtonQuick";
			this.radioButtonQuick.Size = new System.Drawing.Size(112, 20);
			this.radioButtonQuick.TabIndex = 0;
			this.radioButtonQuick.TabStop = true;
			this.radioButtonQuick.Text = "Quick";
			//
			// radioButtonSlow
			//
			this.radioButtonSlow.Location = new System.Drawing.Point(12, 45);
			this.radioButtonSlow.Name = "radioButtonSlow";
			this.radioButtonSlow.Size = new System.Drawing.Size(112, 20);
			this.radioButtonSlow.TabIndex = 1;
			this.radioButtonSlow.Text = "Slow";
			//
			// radioButtonCustom
			//
			this.radioButtonCustom.Location = new System.Drawing.Point(12, 70);
			this.radioButtonCustom.Name = "radioButtonCustom";
			this.radioButtonCustom.Size = new System.Drawing.Size(64, 20);
			this.radioButtonCustom.TabIndex = 2;
			this.radioButtonCustom.Text = "Custom";
			this.radioButtonCustom.CheckedChanged += new System.EventHandler(this.radioButtonCustom_CheckedChanged);
			//
			// numberUpDown
			//
			this.numberUpDown.Enabled = false;
			this.numberUpDown.Location = new System.Drawing.Point(78, 70);
			this.numberUpDown.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
			this.numberUpDown.Name = "numberUpDown";
			this.numberUpDown.Size = new System.Drawing.Size(48, 20);
			this.numberUpDown.TabIndex = 3;
			this.numberUpDown.Value = new decimal(new int[] { 1, 0, 0, 0 });
			//
			// btnMakeCall
			//
			this.btnMakeCall.Location = new System.Drawing.Point(112, 282);
			this.btnMakeCall.Name = "btnMakeCall";
			this.btnMakeCall.Size = new System.Drawing.Size(75, 23);
			this.btnMakeCall.TabIndex = 2;
			this.btnMakeCall.Text = "Make Call";
			this.btnMakeCall.Click += new System.EventHandler(this.btnMakeCall_Click);
			//
			// frm_Main
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(300, 316);
			this.Controls.Add(this.pictureBox3);
			this.Controls.Add(this.pictureBox2);
			this.Controls.Add(this.linkLabel1);
			this.Controls.Add(this.label4);
			this.Controls.Add(this.label3);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.pictureBox1);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.groupBox2);
			this.Controls.Add(this.btnMakeCall);
			this.Name = "frm_Main";
			this.Text = "Mixed Sample";
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox3)).EndInit();
			this.groupBox1.ResumeLayout(false);
			this.groupBox2.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.numberUpDown)).EndInit();
			this.ResumeLayout(false);
		}
	}
}
