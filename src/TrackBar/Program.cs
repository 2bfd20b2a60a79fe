/*
 * Runs MAIN_Form as the application's window on an STA thread.
 */
using System;
using System.Windows.Forms;

namespace Trackbar
{
	static class Program
	{
		[STAThread]
		static void Main()
		{
			Application.Run(new MAIN_Form());
		}
	}
}
