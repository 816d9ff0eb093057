/*
 * Draws a horizontal scale with a filled range between two draggable marks and lets the mouse move
 * them. A press picks the nearer visible mark within 8 pixels and stores it in dragging. Each move
 * turns the pointer's x into a value, clamps it between the scale's ends and the other mark,
 * repaints, and raises RangeChanging. Release clears dragging. Painting and mouse handling both go
 * through X and Value, so a mark is always drawn where it is grabbed.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace SORangeBar
{
    /// <summary>
    /// A scale from TotalMinimum to TotalMaximum with a low and a high mark (RangeMinimum,
    /// RangeMaximum) that the user drags; RangeChanging is raised while a mark moves. Setting the
    /// properties in code raises nothing and clamps nothing.
    /// </summary>
    public class SORangeBar : UserControl
    {
        public enum RangeBarOrientation { Horizontal }
        public enum TopBottomOrientation { Bottom }
        public delegate void RangeChangedEventHandler(object sender, EventArgs e);
        public event RangeChangedEventHandler RangeChanging;

        /// <summary>
        /// low and high are in scale units, not pixels; X converts them for painting and hit
        /// testing.
        /// </summary>
        int low, high, dragging; // dragging: 0 none, 1 the low mark, 2 the high mark
        bool showLow = true, showHigh = true;

        public SORangeBar() { DoubleBuffered = true; }

        public bool AlwaysShowMarkValue { get; set; }
        public int DivisionNum { get; set; } = 10;
        public int HeightOfBar { get; set; } = 5;
        public int HeightOfMark { get; set; } = 24;
        public int HeightOfTick { get; set; } = 4;
        public Color InnerColor { get; set; } = SystemColors.ControlDark;
        public RangeBarOrientation Orientation { get; set; }
        public TopBottomOrientation ScaleOrientation { get; set; }
        public int TotalMinimum { get; set; }
        public int TotalMaximum { get; set; } = 100;
        public int RangeMinimum { get { return low; } set { low = value; Invalidate(); } }
        public int RangeMaximum { get { return high; } set { high = value; Invalidate(); } }
        public bool ShowLowMark { get { return showLow; } set { showLow = value; Invalidate(); } }
        public bool ShowHighMark { get { return showHigh; } set { showHigh = value; Invalidate(); } }

        int Margin_ { get { return 8; } }
        /// <summary>
        /// Pixels per scale unit across the width inside the two margins: a 216-pixel control over
        /// 0..100 gives 200/100 = 2. Math.Max keeps an empty or inverted total range from dividing
        /// by zero.
        /// </summary>
        float Scale_ { get { return (Width - 2f * Margin_) / Math.Max(1, TotalMaximum - TotalMinimum); } }
        /// <summary>
        /// Truncates to whole pixels: with 2 pixels per unit, value 50 lands at 8 + 100 = 108.
        /// </summary>
        int X(int value) { return Margin_ + (int)((value - TotalMinimum) * Scale_); }
        /// <summary>
        /// Inverse of X, rounded to the nearest value: x 109 gives round(101/2) = 51 (midpoint
        /// rounds to even).
        /// </summary>
        int Value(int x) { return TotalMinimum + (int)Math.Round((x - Margin_) / Scale_); }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            // Centers the bar on the marks, (24 - 5) / 2 = 9, and starts ticks 2 pixels below the
            // marks.
            int barTop = (HeightOfMark - HeightOfBar) / 2, tickTop = HeightOfMark + 2;
            g.DrawRectangle(Pens.Black, Margin_, barTop, Width - 2 * Margin_, HeightOfBar);
            using (var inner = new SolidBrush(InnerColor))
                g.FillRectangle(inner, X(showLow ? low : TotalMinimum), barTop, X(showHigh ? high : TotalMaximum) - X(showLow ? low : TotalMinimum), HeightOfBar);
            for (int i = 0; i <= DivisionNum; i++)
            {
                // Ticks are spaced by pixels, not values: DivisionNum 10 on 200 pixels puts one
                // every 20. With DivisionNum 0 a single tick is drawn at the left margin.
                int x = Margin_ + (Width - 2 * Margin_) * i / Math.Max(1, DivisionNum);
                g.DrawLine(Pens.Black, x, tickTop, x, tickTop + HeightOfTick);
            }
            // m uses the same numbering as dragging, so the value label appears only on the mark
            // being dragged unless AlwaysShowMarkValue is set.
            for (int m = 1; m <= 2; m++)
            {
                if (!(m == 1 ? showLow : showHigh)) continue;
                int v = m == 1 ? low : high, x = X(v);
                g.FillRectangle(Brushes.SteelBlue, x - 3, 0, 6, HeightOfMark);
                if (AlwaysShowMarkValue || dragging == m)
                    g.DrawString(v.ToString(), Font, Brushes.Black, x - 10, tickTop + HeightOfTick);
            }
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            // A hidden mark gets int.MaxValue as its distance so it can never be picked.
            int dLow = showLow ? Math.Abs(e.X - X(low)) : int.MaxValue, dHigh = showHigh ? Math.Abs(e.X - X(high)) : int.MaxValue;
            // A press more than 8 pixels from both marks grabs nothing. On a tie the high mark
            // wins: press at 110 with marks at 108 and 112 gives 2 and 2, so dragging becomes 2.
            dragging = Math.Min(dLow, dHigh) > 8 ? 0 : dLow < dHigh ? 1 : 2;
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (dragging == 0) return;
            int v = Value(e.X);
            // Marks cannot cross: low stays within TotalMinimum..high, or up to TotalMaximum when
            // the high mark is hidden, and high is bounded the same way from below.
            if (dragging == 1) low = Math.Max(TotalMinimum, Math.Min(v, showHigh ? high : TotalMaximum));
            else high = Math.Min(TotalMaximum, Math.Max(v, showLow ? low : TotalMinimum));
            Invalidate();
            // Raised on every move while dragging; the release raises nothing.
            RangeChanging?.Invoke(this, EventArgs.Empty);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            // Repainting after clearing dragging removes the value label of the released mark.
            dragging = 0;
            Invalidate();
        }
    }
}
