/*
 * Draws a round thumb on a line track and turns left-button presses and drags into a new
 * whole-number Value, raising ValueChanged only when that value changes. Setting Minimum, Maximum
 * or Value in code repaints but raises no event. VISTA_Track changes only the two colours.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Trackbar
{
	// A trackbar that is horizontal when wider than high, else vertical. The thumb sits at
	// (Value - Minimum) / (Maximum - Minimum) of the track, so a reversed range runs the other way.
	public class SK_TRACK : Control
	{
		int minimum;
		int maximum = 100;
		double value;
		protected Color TrackColor = SystemColors.ControlDark;
		protected Color ThumbColor = SystemColors.ControlLightLight;

		public event EventHandler ValueChanged;

		public SK_TRACK()
		{
			// UserPaint hands all drawing to OnPaint, and ResizeRedraw repaints on resize because
			// the layout depends on the size.
			SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
		}

		public int Minimum
		{
			get { return minimum; }
			set { minimum = value; Invalidate(); }
		}

		public int Maximum
		{
			get { return maximum; }
			set { maximum = value; Invalidate(); }
		}

		public double Value
		{
			get { return value; }
			// Neither clamps nor raises ValueChanged; out-of-range values are clamped only when
			// drawn.
			set { this.value = value; Invalidate(); }
		}

		bool Horizontal
		{
			get { return Width > Height; }
		}

		/// <summary>
		/// The thumb is a circle as wide as the short side, e.g. 20 on a 200x20 control.
		/// </summary>
		int Thumb
		{
			get { return Math.Min(Width, Height); }
		}

		int Travel
		{
			// How far the thumb's leading edge can move, e.g. 200 - 20 = 180.
			get { return Math.Max(Width, Height) - Thumb; }
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			// Equal bounds would divide by zero, so the thumb sits at the start; e.g. 0..100 with
			// Value 30 gives 0.3, and Travel 180 gives offset 54.
			double share = Maximum == Minimum ? 0 : (Value - Minimum) / (Maximum - Minimum);
			int offset = (int)Math.Round(Math.Max(0, Math.Min(1, share)) * Travel);
			int middle = Thumb / 2;
			using (Pen track = new Pen(TrackColor, 3))
			using (Brush thumb = new SolidBrush(ThumbColor))
			{
				if (Horizontal)
				{
					// The track runs between the thumb's centres at its two end positions.
					e.Graphics.DrawLine(track, middle, middle, Width - middle, middle);
					e.Graphics.FillEllipse(thumb, offset, 0, Thumb - 1, Thumb - 1);
				}
				else
				{
					e.Graphics.DrawLine(track, middle, middle, middle, Height - middle);
					e.Graphics.FillEllipse(thumb, 0, offset, Thumb - 1, Thumb - 1);
				}
			}
		}

		protected override void OnMouseDown(MouseEventArgs e)
		{
			base.OnMouseDown(e);
			if (e.Button == MouseButtons.Left)
				MoveThumb(e.Location);
		}

		protected override void OnMouseMove(MouseEventArgs e)
		{
			base.OnMouseMove(e);
			if (e.Button == MouseButtons.Left)
				MoveThumb(e.Location);
		}

		void MoveThumb(Point at)
		{
			// Measures the pointer to the thumb's centre; Max(1, ...) avoids dividing by zero on a
			// square control. E.g. X 74 on 200x20 gives (74 - 10) / 180 = 0.356, so 0..100 yields
			// 36.
			double share = ((Horizontal ? at.X : at.Y) - Thumb / 2.0) / Math.Max(1, Travel);
			double moved = Math.Round(Minimum + Math.Max(0, Math.Min(1, share)) * (Maximum - Minimum));
			// Moves inside the same step raise no repeated event.
			if (moved == value)
				return;
			Value = moved;
			if (ValueChanged != null)
				ValueChanged(this, EventArgs.Empty);
		}
	}

	// The same trackbar in the dark style of the panel it sits on.
	public class VISTA_Track : SK_TRACK
	{
		public VISTA_Track()
		{
			TrackColor = Color.FromArgb(30, 34, 44);
			ThumbColor = Color.FromArgb(134, 142, 151);
		}
	}
}
