using System;
using System.Windows.Forms;

namespace Win32
{
	// Managed stand-in for the Windows calls that stop and restart a control's drawing.
	public static class Api
	{
		public static void ControlDrawingDisable(IntPtr handle)
		{
			Control.FromHandle(handle).SuspendLayout();
		}

		public static void ControlDrawingEnable(IntPtr handle)
		{
			Control control = Control.FromHandle(handle);
			control.ResumeLayout();
			control.Refresh();
		}
	}
}
