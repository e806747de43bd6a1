/*
 * Runs the message loop until the frmMenu form closes.
 */
using System;
using System.Windows.Forms;

namespace Sample_BrirenoSmsPlus
{
	static class Program
	{
		/// <summary>
		/// Windows Forms needs a single-threaded apartment.
		/// </summary>
		[STAThread]
		static void Main()
		{
			Application.Run(new frmMenu());
		}
	}
}
