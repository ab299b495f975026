/*
 * A small Windows Forms window reads a number from a text box and, if it is between 1 and 3, calls
 * one of three actions that each show a message box. Execute parses and range-checks the input,
 * then hands it to CoverageTest, whose switch picks the action. The link looks up a help file's
 * folder in the registry and opens a tutorial topic, and Close shuts the window.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
#pragma warning disable 1591

namespace Coverage
{
	/// <summary>
	/// Summary description for Form1.
	/// </summary>
	public class Form1 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.PictureBox pictureBox3;
		private System.Windows.Forms.PictureBox pictureBox2;
		private System.Windows.Forms.LinkLabel linkLabel1;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.PictureBox pictureBox1;
		private System.Windows.Forms.Button CloseButton;
		private System.Windows.Forms.Button ExecuteButton;
		private System.Windows.Forms.TextBox numberTextBox;
		private System.Windows.Forms.Label label1;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components;

		/// <summary>
		/// Windows Forms needs a single-threaded apartment on the UI thread.
		/// </summary>
		[STAThread]
		static void Main()
		{
			Application.Run(new Form1());
		}

		public Form1()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>

		private void DisposeComponents ()
		{
			// InitializeComponent never assigns components, so this guard keeps the null field
			// from being disposed.
			if  (components != null) 
			{
				components.Dispose();
			}
		}

		private static void DoActionA()
		{
			System.Windows.Forms.MessageBox.Show("DoActionA procedure has been called","Coverage Sample");
		}

		private static void DoActionB()
		{
			System.Windows.Forms.MessageBox.Show("DoActionB procedure has been called","Coverage Sample");
		}

		private static void DoActionC()
		{
			System.Windows.Forms.MessageBox.Show("DoActionC procedure has been called","Coverage Sample");
		}

		/// <summary>
		/// Values other than 1, 2 or 3 match no case and do nothing; the Execute handler filters
		/// them out first.
		/// </summary>
		private static void CoverageTest( int Param)

		{
			
			switch (Param)
			
			{
				case 1:
					
					DoActionA();
				    break;
				
				case 2:
					
					DoActionB();
				    break;
				
				case 3:
					
					DoActionC();
				    break;
				}
			
		}

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Coverage.Form1));
			pictureBox3 = new System.Windows.Forms.PictureBox();
			pictureBox2 = new System.Windows.Forms.PictureBox();
			linkLabel1 = new System.Windows.Forms.LinkLabel();
			label4 = new System.Windows.Forms.Label();
			label3 = new System.Windows.Forms.Label();
			label2 = new System.Windows.Forms.Label();
			pictureBox1 = new System.Windows.Forms.PictureBox();
			CloseButton = new System.Windows.Forms.Button();
			ExecuteButton = new System.Windows.Forms.Button();
			numberTextBox = new System.Windows.Forms.TextBox();
			label1 = new System.Windows.Forms.Label();
			((System.ComponentModel.ISupportInitialize)(pictureBox3)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(pictureBox2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(pictureBox1)).BeginInit();
			this.SuspendLayout();
			//
			// pictureBox3
			//
			pictureBox3.BackColor = System.Drawing.SystemColors.Info;
			pictureBox3.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox3.Image")));
			pictureBox3.Location = new System.Drawing.Point(6, 127);
			pictureBox3.Name = "pictureBox3";
			pictureBox3.Size = new System.Drawing.Size(32, 24);
			pictureBox3.TabIndex = 21;
			pictureBox3.TabStop = false;
			//
			// pictureBox2
			//
			pictureBox2.BackColor = System.Drawing.SystemColors.Info;
			pictureBox2.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox2.Image")));
			pictureBox2.Location = new System.Drawing.Point(6, 7);
			pictureBox2.Name = "pictureBox2";
			pictureBox2.Size = new System.Drawing.Size(24, 24);
			pictureBox2.TabIndex = 20;
			pictureBox2.TabStop = false;
			//
			// linkLabel1
			//
			linkLabel1.BackColor = System.Drawing.SystemColors.Info;
			linkLabel1.Location = new System.Drawing.Point(38, 135);
			linkLabel1.Name = "linkLabel1";
			linkLabel1.Size = new System.Drawing.Size(160, 16);
			linkLabel1.TabIndex = 19;
			linkLabel1.TabStop = true;
			linkLabel1.Text = "On-line help tutorial...";
			linkLabel1.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel1_LinkClicked);
			//
			// label4
			//
			label4.BackColor = System.Drawing.SystemColors.Info;
			label4.Location = new System.Drawing.Point(38, 87);
			label4.Name = "label4";
			label4.Size = new System.Drawing.Size(208, 40);
			label4.TabIndex = 18;
			label4.Text = "• Create a Line Level area in the Setup panel and add all rotuines to it. Repeat the two previous steps.";
			//
			// label3
			//
			label3.BackColor = System.Drawing.SystemColors.Info;
			label3.Location = new System.Drawing.Point(38, 39);
			label3.Name = "label3";
			label3.Size = new System.Drawing.Size(208, 40);
			label3.TabIndex = 17;
			label3.Text = "• Enter 1, 2 or 3 and press Execute. Then close the application. MivaLor will display profiling results.";
			//
			// label2
			//
			label2.BackColor = System.Drawing.SystemColors.Info;
			label2.Location = new System.Drawing.Point(38, 7);
			label2.Name = "label2";
			label2.Size = new System.Drawing.Size(208, 32);
			label2.TabIndex = 16;
			label2.Text = "• Open this sample in MivaLor and start the Coverage profiler.";
			//
			// pictureBox1
			//
			pictureBox1.BackColor = System.Drawing.SystemColors.Info;
			pictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			pictureBox1.Location = new System.Drawing.Point(2, 1);
			pictureBox1.Name = "pictureBox1";
			pictureBox1.Size = new System.Drawing.Size(272, 160);
			pictureBox1.TabIndex = 15;
			pictureBox1.TabStop = false;
			//
			// CloseButton
			//
			CloseButton.Location = new System.Drawing.Point(150, 215);
			CloseButton.Name = "CloseButton";
			CloseButton.DialogResult = System.Windows.Forms.DialogResult.OK;
			CloseButton.Size = new System.Drawing.Size(75, 23);
			CloseButton.TabIndex = 14;
			CloseButton.Text = "Close";
			CloseButton.Click += new System.EventHandler(this.CloseButton_Click);
			//
			// ExecuteButton
			//
			ExecuteButton.Location = new System.Drawing.Point(38, 215);
			ExecuteButton.Name = "ExecuteButton";
			ExecuteButton.Size = new System.Drawing.Size(75, 23);
			ExecuteButton.TabIndex = 13;
			ExecuteButton.Text = "Execute";
			ExecuteButton.Click += new System.EventHandler(this.ExecuteButton_Click);
			//
			// numberTextBox
			//
			numberTextBox.Location = new System.Drawing.Point(150, 175);
			numberTextBox.MaxLength = 9;
			numberTextBox.Name = "numberTextBox";
			numberTextBox.Size = new System.Drawing.Size(72, 20);
			numberTextBox.TabIndex = 12;
			numberTextBox.Text = "1";
			//
			// label1
			//
			label1.Location = new System.Drawing.Point(38, 175);
			label1.Name = "label1";
			label1.Size = new System.Drawing.Size(88, 16);
			label1.TabIndex = 11;
			label1.Text = "Enter a number:";
			//
			// Form1
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6, 13);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(270, 266);
			this.Controls.Add(pictureBox3);
			this.Controls.Add(pictureBox2);
			this.Controls.Add(linkLabel1);
			this.Controls.Add(label4);
			this.Controls.Add(label3);
			this.Controls.Add(label2);
			this.Controls.Add(pictureBox1);
			this.Controls.Add(CloseButton);
			this.Controls.Add(ExecuteButton);
			this.Controls.Add(numberTextBox);
			this.Controls.Add(label1);
			this.Name = "Form1";
			this.Text = "Coverage Sample";
			((System.ComponentModel.ISupportInitialize)(pictureBox3)).EndInit();
			((System.ComponentModel.ISupportInitialize)(pictureBox2)).EndInit();
			((System.ComponentModel.ISupportInitialize)(pictureBox1)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		private void ExecuteButton_Click(System.Object sender, System.EventArgs e)
		{
			int Number;
			// TryParse returns false for empty, non-numeric or out-of-range text, such as ten
			// digits pasted past MaxLength.
			bool isNumber = int.TryParse(numberTextBox.Text, out Number);
			int i = 0;
			if (isNumber && Number > 0) { i = 1; }
			int j = 0;
			if (isNumber && Number < 4) { j = 1; }
			// Both flags must be 1, so only 1 to 3 pass: "4" gives i=1 and j=0, so the message box
			// is shown.
			if ((i & j) != 0)
			{
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
				CoverageTest(Number);
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
			} 
			else 
			{
				System.Windows.Forms.MessageBox.Show("Enter number between 1 and 3","Coverage Sample");
			}
		
		}

		private void CloseButton_Click(System.Object sender, System.EventArgs e)
		{
			this.Close();
		}

		private void linkLabel1_LinkClicked(System.Object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			Microsoft.Win32.RegistryKey regKey;
			System.String HelpPath;

			// On 64-bit Windows, 32-bit registrations sit under Wow6432Node, so that path is tried
			// before the native one.
			regKey=Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Wow6432Node\\Microsoft\\Windows\\HTML Help",false);

            if (regKey == null)
            {

                regKey=Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\Windows\\HTML Help",false);
            }

			// The registry value holds a folder path, so the file name is appended to it.
			if (regKey != null && regKey.GetValue("MivaLor8.chm") != null)
			{
				HelpPath=regKey.GetValue("MivaLor8.chm").ToString();
				System.Windows.Forms.Help.ShowHelp(this,HelpPath+"MivaLor8.chm","/Topics/Tutorials/Coverage/Coverage_Profiler_Tutorial.htm");
			}
			// The key is closed whether or not the value was found.
			if (regKey != null)
				regKey.Close();
		}

		// Call base implementation to ensure correct disposal.
		protected override void Dispose( System.Boolean disposing)
		{
			if (disposing)
			{
				// The finally block runs base disposal even if disposing the components throws.
				try {
					DisposeComponents();
				} finally {
					base.Dispose(true);
				}
			}
			else
			{
				base.Dispose(false);
			}
		}

	}

} // namespace Coverage
