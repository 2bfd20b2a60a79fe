/*
 * Shows a fresh MAIN_Form for each test and drags its trackbars as a user would by calling the
 * protected mouse handlers, then checks the Value of the linked trackbars. Parallel test runs are
 * turned off for the assembly.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Trackbar.Tests
{
	public class MainFormTests : IDisposable
	{
		readonly MAIN_Form form = new MAIN_Form();

		public MainFormTests()
		{
			form.Show();
			// Pumps pending window messages once before any test drags.
			Application.DoEvents();
		}

		public void Dispose()
		{
			form.Close();
			form.Dispose();
		}

		T Find<T>(string name) where T : Control
		{
			// Searches nested controls too; throws if the name is absent and takes the first
			// match.
			return (T)form.Controls.Find(name, true)[0];
		}

		// A user's press and drag with the left button, ending at the given share of the
		// control's length (below 0 or above 1 is past its ends).
		void Drag(string name, double share)
		{
			SK_TRACK track = Find<SK_TRACK>(name);
			// Truncated position along the long side.
			int along = (int)(share * Math.Max(track.Width, track.Height));
			// The cross coordinate is ignored, since MoveThumb reads only one axis.
			int x = track.Width > track.Height ? along : 2;
			int y = track.Width > track.Height ? 2 : along;
			// Looked up on Control, but Invoke dispatches virtually, so SK_TRACK's overrides run.
			MethodInfo down = typeof(Control).GetMethod("OnMouseDown", BindingFlags.Instance | BindingFlags.NonPublic);
			MethodInfo move = typeof(Control).GetMethod("OnMouseMove", BindingFlags.Instance | BindingFlags.NonPublic);
			// A press at (0,0) first sets the value to Minimum, and then the move sets the final
			// value.
			down.Invoke(track, new object[] { new MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0) });
			move.Invoke(track, new object[] { new MouseEventArgs(MouseButtons.Left, 0, x, y, 0) });
		}

		double Value(string name)
		{
			return Find<SK_TRACK>(name).Value;
		}

		[Fact]
		public void FirstTrackOfEachPairSetsTheOtherTwo()
		{
			foreach (string pair in new[] { "HORZ_0", "VERT_0" })
			{
				Drag(pair + "1", 0.3);
				double moved = Value(pair + "1");
				// A range, because the thumb-centre offset and rounding shift the value away from
				// exactly 30.
				Assert.InRange(moved, 20, 40);
				Assert.Equal(100 - moved, Value(pair + "2"));
				Assert.Equal(100 - moved, Value(pair + "3"));
			}
		}

		[Fact]
		public void MasterScalesTheBandsAndReturnsToTheirLevels()
		{
			// Past the end, so the master clamps to its top limit.
			Drag("MASTER_Track", 1.1);
			Assert.Equal(120, Value("TRACK_80"));
			Assert.Equal(140, Value("TRACK_14K"));

			Drag("MASTER_Track", 0.5);
			Assert.Equal(50, Value("MASTER_Track"));
			Assert.Equal(60, Value("TRACK_80"));
			Assert.Equal(70, Value("TRACK_14K"));

			// Before the start, so the master clamps to its bottom limit.
			Drag("MASTER_Track", -0.1);
			Assert.Equal(0, Value("TRACK_80"));
			Assert.Equal(0, Value("TRACK_14K"));
		}

		[Fact]
		public void BandMovedByTheUserKeepsItsNewLevel()
		{
			Drag("TRACK_80", 0.2);
			double moved = Value("TRACK_80");
			Assert.InRange(moved, 70, 90);

			Drag("MASTER_Track", 1.1);
			// The user-set level is expected to double, while the untouched TRACK_170 is expected
			// to reach 112.
			Assert.Equal(2 * moved, Value("TRACK_80"));
			Assert.Equal(112, Value("TRACK_170"));
		}
	}
}
