/*
 * A Windows Forms window lets the user pick a target and a workload, then runs that call when the
 * button is clicked. The target can be managed code or one of two native libraries reached through
 * P/Invoke. The workload can be quick, slow, or a custom count taken from a number box. The
 * managed workload is nested Thread.Sleep calls, so its run time follows from the loop counts and
 * the shared timeout constant.
 */
namespace MixedSample
{
	using System;
	using System.ComponentModel;
	using System.Windows.Forms;
	using System.Runtime.InteropServices;
	using System.Threading;

	internal partial class frm_Main : System.Windows.Forms.Form
	{
		/// <summary>
		/// The Delphi and MSVC imports are matching sets of three. The click handler picks a set,
		/// and the workload buttons pick an entry point within it. The Delphi library name has no
		/// extension, so DllImport adds .dll when it resolves the library.
		/// </summary>
		[DllImport("DelphiNative", EntryPoint="DelphiProfilingTest", CharSet=CharSet.Auto)]
		public static extern void DelphiProfilingTest(int param);
		[DllImport("DelphiNative", EntryPoint="DelphiDoQuickProfilingTest", CharSet=CharSet.Auto)]
		public static extern void DelphiDoQuickProfilingTest();
		[DllImport("DelphiNative", EntryPoint="DelphiDoSlowProfilingTest", CharSet=CharSet.Auto)]
		public static extern void DelphiDoSlowProfilingTest();
		[DllImport("MSVCNative.dll", EntryPoint="MSVCProfilingTest", CharSet=CharSet.Auto)]
		public static extern void MSVCProfilingTest(int param);
		[DllImport("MSVCNative.dll", EntryPoint="MSVCDoQuickProfilingTest", CharSet=CharSet.Auto)]
		public static extern void MSVCDoQuickProfilingTest();
		[DllImport("MSVCNative.dll", EntryPoint="MSVCDoSlowProfilingTest", CharSet=CharSet.Auto)]
		public static extern void MSVCDoSlowProfilingTest();
		/// <summary>
		/// Every managed sleep uses this pause, so changing it scales all managed timings in
		/// proportion.
		/// </summary>
		public	const int millisecondsTimeout = 10;
		private System.ComponentModel.Container components;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.RadioButton radioButtonMSVC;
		private System.Windows.Forms.RadioButton radioButtonDelphi;
		private System.Windows.Forms.Button btnMakeCall;
		private System.Windows.Forms.GroupBox groupBox2;
		private System.Windows.Forms.RadioButton radioButtonQuick;
		private System.Windows.Forms.RadioButton radioButtonSlow;
		private System.Windows.Forms.RadioButton radioButtonCustom;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.RadioButton radioButtonManaged;
		private System.Windows.Forms.NumericUpDown numberUpDown;
		private System.Windows.Forms.PictureBox pictureBox1;
		private System.Windows.Forms.PictureBox pictureBox2;
		private System.Windows.Forms.PictureBox pictureBox3;
		private System.Windows.Forms.LinkLabel linkLabel1;

		/// <summary>
		/// Windows Forms needs a single-threaded apartment, and Application.Run blocks until the
		/// main form closes.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			Application.Run(new frm_Main());
		}

		public frm_Main() 
			: base()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Only the custom case reads the number box, so the box is usable just while that option
		/// is checked.
		/// </summary>
		public void radioButtonCustom_CheckedChanged(Object sender, System.EventArgs e) {
			this.numberUpDown.Enabled = this.radioButtonCustom.Checked;
		}

		/// <summary>
		/// The call runs synchronously on the UI thread, and the wait cursor covers that span. If
		/// neither managed nor Delphi is checked, the MSVC library is called.
		/// </summary>
		public void btnMakeCall_Click(Object sender, System.EventArgs e) {
			Cursor.Current = Cursors.WaitCursor;
			if (this.radioButtonManaged.Checked) 
			{
				CallManagedCode();
			} 
			else if (this.radioButtonDelphi.Checked) 
			{
				this.CallDelphiNative();
			} 
			else 
			{
				this.CallMSVCNative();
			}
			Cursor.Current = Cursors.Default;
		}

		public void CallDelphiNative() 
		{
			if (this.radioButtonQuick.Checked) 
			{
				DelphiDoQuickProfilingTest();
			} 
			else if (this.radioButtonSlow.Checked) 
			{
				DelphiDoSlowProfilingTest();
			} 
			else 
			{
				// Casting the decimal value to int drops any fraction.
				DelphiProfilingTest((int)this.numberUpDown.Value);
			}
		}

		public void CallMSVCNative() 
		{
			if (this.radioButtonQuick.Checked) 
			{
				MSVCDoQuickProfilingTest();
			} 
			else if (this.radioButtonSlow.Checked) 
			{
				MSVCDoSlowProfilingTest();
			} 
			else 
			{
				MSVCProfilingTest((int)this.numberUpDown.Value);
			}
		}

		public void CallManagedCode() 
		{
			if (this.radioButtonQuick.Checked) 
			{
				// Quick and slow in managed code are fixed round counts of 3 and 5.
				this.ProfilingTest(3);
			}
			else if (this.radioButtonSlow.Checked) 
			{
				this.ProfilingTest(5);
			} 
			else 
			{
				this.ProfilingTest((int)this.numberUpDown.Value);
			}
		}

		/// <summary>
		/// A count of zero or less skips the loop and returns at once.
		/// </summary>
		public void ProfilingTest(int param) 
		{
			// Each round pauses once and runs all three actions, so the time grows with param.
			for (int i = 0; i < param; i++) 
			{
				Thread.Sleep(millisecondsTimeout);
				this.DoActionA();
				this.DoActionB();
				this.DoActionC();
			}
		}

		public void DoActionA() 
		{
			Thread.Sleep(millisecondsTimeout);
		}

		public void DoActionB() 
		{
			Thread.Sleep(millisecondsTimeout);
		}

		/// <summary>
		/// C sleeps 10 ms for A plus 100 × 10 ms for B, about 1010 ms. A full round adds 30 ms, for
		/// about 1040 ms, so quick takes about 3.1 s and slow about 5.2 s.
		/// </summary>
		public void DoActionC() 
		{
			this.DoActionA();
			for (int i = 0; i < 100; i++) 
			{
				this.DoActionB();
			}
		}
	}
}
