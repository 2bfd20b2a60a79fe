/*
 * Links the demo form's sliders. Moving the first horizontal or vertical slider sets the second
 * and third sliders of that orientation to its mirror value. The master slider rescales the ten
 * band sliders from levels stored in bandLevels. Those levels are read when the form loads and
 * updated each time a band fires ValueChanged from anywhere other than the master.
 */
using System;
using System.Windows.Forms;
using Win32;

namespace Trackbar
{
	public partial class MAIN_Form : Form
	{
		const int WM_COMMAND = 0x0111;

		/// <summary>
		/// Levels indexed 0 for TRACK_80 through 9 for TRACK_14K, the base that the master
		/// multiplies.
		/// </summary>
		double[] bandLevels = new double[10];
		IntPtr[] bandHandles = new IntPtr[10];

		public MAIN_Form()
		{
			InitializeComponent();
		}

		void MAIN_Load(object sender, EventArgs e)
		{
			// Slot i of bandLevels and bandHandles must refer to the same band, because the lookup
			// below maps a band's handle back to its stored level by index.
			bandLevels[0] = TRACK_80.Value;
			bandHandles[0] = TRACK_80.Handle;
			bandLevels[1] = TRACK_170.Value;
			bandHandles[1] = TRACK_170.Handle;
			bandLevels[2] = TRACK_310.Value;
			bandHandles[2] = TRACK_310.Handle;
			bandLevels[3] = TRACK_600.Value;
			bandHandles[3] = TRACK_600.Handle;
			bandLevels[4] = TRACK_1K.Value;
			bandHandles[4] = TRACK_1K.Handle;
			bandLevels[5] = TRACK_3K.Value;
			bandHandles[5] = TRACK_3K.Handle;
			bandLevels[6] = TRACK_6K.Value;
			bandHandles[6] = TRACK_6K.Handle;
			bandLevels[7] = TRACK_10K.Value;
			bandHandles[7] = TRACK_10K.Handle;
			bandLevels[8] = TRACK_12K.Value;
			bandHandles[8] = TRACK_12K.Handle;
			bandLevels[9] = TRACK_14K.Value;
			bandHandles[9] = TRACK_14K.Handle;
		}

		void TRACK_ValueChanged(object sender, EventArgs e)
		{
			// Only HORZ_01 and VERT_01 subscribe here, so the cast holds for every wired sender.
			SK_TRACK TRACK = (SK_TRACK)sender;
			double val = TRACK.Value;

			switch (TRACK.Name)
			{
				case "HORZ_01":
					// Both targets receive 100 - val, since HORZ_02's Minimum and HORZ_03's
					// Maximum are both 100; for example, val 30 puts both at 70.
					HORZ_02.Value = HORZ_02.Minimum - val;
					HORZ_03.Value = HORZ_03.Maximum - val;
					break;
				case "VERT_01":
					VERT_02.Value = VERT_02.Minimum - val;
					VERT_03.Value = VERT_03.Maximum - val;
					break;
			}
		}

		void VISTA_ValueChanged(object sender, EventArgs e)
		{
			VISTA_Track TRACK = (VISTA_Track)sender;
			IntPtr h_trk = TRACK.Handle;
			if (h_trk == MASTER_Track.Handle)
			{
				// A master at 50 gives factor 1.0 and leaves the levels unchanged. With a master
				// at 75 and a stored band level of 60, the band is set to 90.
				double factor = TRACK.Value / 50.0;

				Api.ControlDrawingDisable(VISTA_Panel.Handle);

				TRACK_80.Value = bandLevels[0] * factor;
				TRACK_170.Value = bandLevels[1] * factor;
				TRACK_310.Value = bandLevels[2] * factor;
				TRACK_600.Value = bandLevels[3] * factor;
				TRACK_1K.Value = bandLevels[4] * factor;
				TRACK_3K.Value = bandLevels[5] * factor;
				TRACK_6K.Value = bandLevels[6] * factor;
				TRACK_10K.Value = bandLevels[7] * factor;
				TRACK_12K.Value = bandLevels[8] * factor;
				TRACK_14K.Value = bandLevels[9] * factor;

				Api.ControlDrawingEnable(VISTA_Panel.Handle);
			}
			else
			{
				// A linear search by handle; a handle with no recorded slot stores nothing.
				for (int i = bandHandles.GetLowerBound(0); i <= bandHandles.GetUpperBound(0); i++)
				{
					if (bandHandles[i] == h_trk)
					{
						bandLevels[i] = TRACK.Value;
						break;
					}
				}
			}
		}

		protected override void WndProc(ref Message m)
		{
			switch (m.Msg)
			{
				case WM_COMMAND:
					if (m.LParam == HORZ_01.Handle) break;
					if (m.LParam == HORZ_02.Handle) break;
					if (m.LParam == HORZ_03.Handle) break;
					if (m.LParam == VERT_01.Handle) break;
					if (m.LParam == VERT_02.Handle) break;
					if (m.LParam == VERT_03.Handle) break;
					break;
			}

			base.WndProc(ref m);
		}
	}
}
