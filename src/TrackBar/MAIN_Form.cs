using System;
using System.Windows.Forms;
using Win32;

namespace Trackbar
{
	public partial class MAIN_Form : Form
	{
		const int WM_COMMAND = 0x0111;

		double[] TV = new double[10];
		IntPtr[] TH = new IntPtr[10];

		public MAIN_Form()
		{
			InitializeComponent();
		}

		void MAIN_Load(object sender, EventArgs e)
		{
			// Slot i of TV and TH must refer to the same band, because the lookup below maps a
			// band's handle back to its stored level by index.
			TV[0] = TRACK_80.Value;
			TH[0] = TRACK_80.Handle;
			TV[1] = TRACK_170.Value;
			TH[1] = TRACK_170.Handle;
			TV[2] = TRACK_310.Value;
			TH[2] = TRACK_310.Handle;
			TV[3] = TRACK_600.Value;
			TH[3] = TRACK_600.Handle;
			TV[4] = TRACK_1K.Value;
			TH[4] = TRACK_1K.Handle;
			TV[5] = TRACK_3K.Value;
			TH[5] = TRACK_3K.Handle;
			TV[6] = TRACK_6K.Value;
			TH[6] = TRACK_6K.Handle;
			TV[7] = TRACK_10K.Value;
			TH[7] = TRACK_10K.Handle;
			TV[8] = TRACK_12K.Value;
			TH[8] = TRACK_12K.Handle;
			TV[9] = TRACK_14K.Value;
			TH[9] = TRACK_14K.Handle;
		}

		void TRACK_ValueChanged(object sender, EventArgs e)
		{
			SK_TRACK TRACK = (SK_TRACK)sender;
			string name = TRACK.Name;
			double val = TRACK.Value;

			switch (TRACK.Name)
			{
				case "HORZ_01":
					// Both pairs compute 100 - val. The second pair has a reversed range (Minimum
					// 100, Maximum 0), so the same number moves its thumb differently from the
					// third pair.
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
				// Master 50 gives a factor of 1.0, so the stored levels show unchanged; master 100
				// doubles them (stored 60 becomes 120) and master 0 sets every band to 0.
				double Delta = TRACK.Value / 50.0;

				// Drawing stays off while all ten bands change, so the panel repaints once at the
				// end.
				Api.ControlDrawingDisable(VISTA_Panel.Handle);

				TRACK_80.Value = TV[0] * Delta;
				TRACK_170.Value = TV[1] * Delta;
				TRACK_310.Value = TV[2] * Delta;
				TRACK_600.Value = TV[3] * Delta;
				TRACK_1K.Value = TV[4] * Delta;
				TRACK_3K.Value = TV[5] * Delta;
				TRACK_6K.Value = TV[6] * Delta;
				TRACK_10K.Value = TV[7] * Delta;
				TRACK_12K.Value = TV[8] * Delta;
				TRACK_14K.Value = TV[9] * Delta;

				Api.ControlDrawingEnable(VISTA_Panel.Handle);
			}
			else
			{
				for (int i = TH.GetLowerBound(0); i <= TH.GetUpperBound(0); i++)
				{
					if (TH[i] == h_trk)
					{
						TV[i] = TRACK.Value;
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
