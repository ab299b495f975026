/*
 * Entry point that creates a TestClass and runs TestBoxing once.
 */
using System;

namespace Boxing {
	class MainClass {
		#region Main ###################################################################################

		/// <summary>
		/// Runs the main thread in a single-threaded COM apartment.
		/// </summary>
		[STAThread()]
		static void Main (string[] args) {
			TestClass testClass = new TestClass ();
			testClass.TestBoxing ();
		}

		#endregion
	}
}
