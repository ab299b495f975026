/*
 * A Windows Forms dialog reads an iteration count and, on Execute, runs timed sleeps and
 * trigonometric array fills on the UI thread to give a profiler calls to measure.
 * ExecuteButton_Click validates the count and passes it to ProfilingTest, which runs its loop and
 * then calls DoActionA, DoActionB and DoActionC; the link label opens a help file located through
 * the registry.
 */
using System.Threading;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Cycles
{
	
	public class Form1 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.PictureBox pictureBox3;
		private System.Windows.Forms.PictureBox pictureBox2;
		private System.Windows.Forms.LinkLabel linkLabel1;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Label label2;
		internal System.Windows.Forms.Button CloseButton;
		internal System.Windows.Forms.Button ExecuteButton;
		private System.Windows.Forms.TextBox NumberTextBox;
		internal System.Windows.Forms.Label Label1;
		private System.Windows.Forms.PictureBox pictureBox1;
		
		//////////////////////////////////////////////////////////////
		/// 
		/// The main entry point for the application
		/// 
		[STAThread]
		static void Main()
		{
			Application.Run(new Form1());
		}
		
		//////////////////////////////////////////////////////////////
		/// 
		/// Form1 Constructor
		/// 
		public Form1()
		{
			InitializeComponent();
		}
		
		//////////////////////////////////////////////////////////////
		/// 
		/// Form Default Dispose Routine
		/// 
		protected override void Dispose( bool disposing )
		{
			// base.Dispose runs in both branches, and sits in the finally so that it still runs if
			// releasing the child components throws.
			if( disposing )
			{
				try
				{
					if (components != null)
					{
						components.Dispose();
					}
				}
				finally
				{
				      base.Dispose( disposing ); 
				}
			} 
			else 
			{
				base.Dispose ( disposing );
			}
		}
		private System.ComponentModel.Container components = null;
		
		//////////////////////////////////////////////////////////////
		/// 
		/// InitializeComponent Member
		/// 
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof (Form1));
			pictureBox3 = new System.Windows.Forms.PictureBox();
			pictureBox2 = new System.Windows.Forms.PictureBox();
			linkLabel1 = new System.Windows.Forms.LinkLabel();
			label3 = new System.Windows.Forms.Label();
			label2 = new System.Windows.Forms.Label();
			CloseButton = new System.Windows.Forms.Button();
			ExecuteButton = new System.Windows.Forms.Button();
			NumberTextBox = new System.Windows.Forms.TextBox();
			Label1 = new System.Windows.Forms.Label();
			pictureBox1 = new System.Windows.Forms.PictureBox();
			((System.ComponentModel.ISupportInitialize) (pictureBox3)).BeginInit();
			((System.ComponentModel.ISupportInitialize) (pictureBox2)).BeginInit();
			((System.ComponentModel.ISupportInitialize) (pictureBox1)).BeginInit();
			SuspendLayout();
			pictureBox3.BackColor = System.Drawing.SystemColors.Info;
			pictureBox3.Image = (System.Drawing.Image) (resources.GetObject("pictureBox3.Image"));
			pictureBox3.Location = new System.Drawing.Point(7, 127);
			pictureBox3.Name = "pictureBox3";
			pictureBox3.Size = new System.Drawing.Size(32, 24);
			pictureBox3.TabIndex = 20;
			pictureBox3.TabStop = false;
			pictureBox2.BackColor = System.Drawing.SystemColors.Info;
			pictureBox2.Image = (System.Drawing.Image) (resources.GetObject("pictureBox2.Image"));
			pictureBox2.Location = new System.Drawing.Point(7, 7);
			pictureBox2.Name = "pictureBox2";
			pictureBox2.Size = new System.Drawing.Size(24, 24);
			pictureBox2.TabIndex = 18;
			pictureBox2.TabStop = false;
			linkLabel1.BackColor = System.Drawing.SystemColors.Info;
			linkLabel1.Location = new System.Drawing.Point(39, 135);
			linkLabel1.Name = "linkLabel1";
			linkLabel1.Size = new System.Drawing.Size(184, 16);
			linkLabel1.TabIndex = 6;
			linkLabel1.TabStop = true;
			linkLabel1.Text = "On-line help tutorial...";
			linkLabel1.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel1_LinkClicked);
			label3.BackColor = System.Drawing.SystemColors.Info;
			label3.Location = new System.Drawing.Point(39, 53);
			label3.Name = "label3";
			label3.Size = new System.Drawing.Size(184, 69);
			label3.TabIndex = 5;
			label3.Text = "The application does nothing but simply call several functions. Some functions are called in a cycle. The number in the edit box specifies how many iterations the cycle does.";
			label2.BackColor = System.Drawing.SystemColors.Info;
			label2.Location = new System.Drawing.Point(39, 7);
			label2.Name = "label2";
			label2.Size = new System.Drawing.Size(192, 32);
			label2.TabIndex = 4;
			label2.Text = "This sample will illustrate the work of MivaLor\'s Performance profiler.";
			CloseButton.DialogResult = System.Windows.Forms.DialogResult.OK;
			CloseButton.Location = new System.Drawing.Point(143, 239);
			CloseButton.Name = "CloseButton";
			CloseButton.Size = new System.Drawing.Size(75, 23);
			CloseButton.TabIndex = 3;
			CloseButton.Text = "Close";
			CloseButton.Click += new System.EventHandler(this.CloseButton_Click);
			ExecuteButton.Location = new System.Drawing.Point(31, 239);
			ExecuteButton.Name = "ExecuteButton";
			ExecuteButton.Size = new System.Drawing.Size(75, 23);
			ExecuteButton.TabIndex = 2;
			ExecuteButton.Text = "Execute";
			ExecuteButton.Click += new System.EventHandler(this.ExecuteButton_Click);
			NumberTextBox.Location = new System.Drawing.Point(127, 199);
			NumberTextBox.MaxLength = 9;
			NumberTextBox.Name = "NumberTextBox";
			NumberTextBox.Size = new System.Drawing.Size(88, 20);
			NumberTextBox.TabIndex = 1;
			NumberTextBox.Text = "10";
			Label1.Location = new System.Drawing.Point(31, 199);
			Label1.Name = "Label1";
			Label1.Size = new System.Drawing.Size(88, 16);
			Label1.TabIndex = 0;
			Label1.Text = "Enter a number:";
			pictureBox1.BackColor = System.Drawing.SystemColors.Info;
			pictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			pictureBox1.Location = new System.Drawing.Point(1, 1);
			pictureBox1.Name = "pictureBox1";
			pictureBox1.Size = new System.Drawing.Size(248, 184);
			pictureBox1.TabIndex = 14;
			pictureBox1.TabStop = false;
			AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			ClientSize = new System.Drawing.Size(247, 301);
			this.Controls.Add(pictureBox3);
			this.Controls.Add(pictureBox2);
			this.Controls.Add(linkLabel1);
			this.Controls.Add(label3);
			this.Controls.Add(label2);
			this.Controls.Add(CloseButton);
			this.Controls.Add(ExecuteButton);
			this.Controls.Add(NumberTextBox);
			this.Controls.Add(Label1);
			this.Controls.Add(pictureBox1);
			Name = "Form1";
			Text = "Profiling Sample";
			((System.ComponentModel.ISupportInitialize) (pictureBox3)).EndInit();
			((System.ComponentModel.ISupportInitialize) (pictureBox2)).EndInit();
			((System.ComponentModel.ISupportInitialize) (pictureBox1)).EndInit();
			ResumeLayout(false);
			PerformLayout();
		}

		
		
		
		//////////////////////////////////////////////////////////////
		/// 
		/// The test routines
		/// 
		private static void DoActionA()
		{
			Thread.Sleep(500);
		}
		
		private static void DoActionB()
		{
			Thread.Sleep(50);
		}
		
		private static void DoActionC()
		{
			Thread.Sleep(10);
			// Each call sleeps at least 10 + 500 + 10×50 = 1010 ms.
			DoActionA();
			for (int I = 0;I < 10;I++)
			{
				DoActionB();
			}
		}
		
		private static void Sleep(int time)
		{
			Thread.Sleep(time);
		}
		
		private static void ProfilingTest(int param)
		{
			int i, j, l, m;
			const double kPi = 3.14;
			System.ValueType[] data = null;
			
			for (int I = 0;I < param;I++)
			{
				Thread.Sleep(10);
				Sleep(10);
				for (m = 0;m < 10;m++)
				{
					Sleep(10);
					if (I >= 5)
					{
						Sleep(10);
					}
				}
				
				j = 2500;
				// The 5000 slots hold 2500 sine and cosine pairs, each boxed.
				data = new System.ValueType[j * 2];
				// width of a wave
				// fill the array with Sin and Cos
				for (i = 0;i < j * 2;i += 2)
				{
					data[i] = System.Math.Sin(i * kPi / j);
					data[i + 1] = System.Math.Cos(i * kPi / j);
				}
			}
			
			DoActionA();
			DoActionB();
			// This adds about param × 1010 ms, for example about 10 s for 10.
			for (l = 0;l < param;l++)
			{
				DoActionC();
			}
			MessageBox.Show("Execution finished.", "Profiling Sample");
		}
		
		private void ExecuteButton_Click(System.Object sender, System.EventArgs e)
		{
			
			// Run the test using specified number
			int number;
			// A failed parse leaves number at 0, which the range check rejects.
			System.Int32.TryParse(NumberTextBox.Text, out number);
			if (number > 0 & number < 101)
			{
				// The wait cursor stays until ProfilingTest returns, which includes dismissing its
				// message box.
				Cursor = Cursors.WaitCursor;
				ProfilingTest(number);
				Cursor = Cursors.Default;
			}
			else
			{
				MessageBox.Show("Enter a number between 1 and 100", "Performance Sample");
			}
		}
		
		private void CloseButton_Click(System.Object sender, System.EventArgs e)
		{
			Close();
		}
		

		private void linkLabel1_LinkClicked(System.Object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
        {
            // Open MivaLor help
            Microsoft.Win32.RegistryKey reg = null;
            string homeDir = null;
            // The key is tried under Wow6432Node first, and then under the plain path.
            reg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Wow6432Node\\Microsoft\\Windows\\HTML Help"); // For 64 bit
            if (reg == null)
            {
                reg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\Windows\\HTML Help"); // For 32 bit
            }

            if (reg != null && reg.GetValue("MivaLor8.chm") != null)
            {
                homeDir = reg.GetValue("MivaLor8.chm").ToString();
                Help.ShowHelp(this, homeDir + "MivaLor8.chm", "Topics\\Tutorials\\Performance\\Performance_Profiler_Tutorial.htm");
            }
            // The key is closed whether or not help was shown.
            if (reg != null)
                reg.Close();
        }
    }
}
