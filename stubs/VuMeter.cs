// Stand-in for VU_MeterLibrary.VuMeter, a third-party meter control no registry serves: it draws
// Level against LevelMax as an LED bar (the LED counts, size, spacing and on/off colours it is
// given) or, when AnalogMeter is set, as a needle dial. Only the members the program sets.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace VU_MeterLibrary
{
    /// <summary>
    /// Level is clamped to between 0 and LevelMax, and LevelMax to at least 1, with each setter
    /// repainting the control. OnPaint clears to BackColor and then draws one of two things. The
    /// first is the LED bar, which lights ceil(Level × total LEDs ÷ LevelMax) LEDs in band colours;
    /// for example, 50 of 100 with 16 LEDs lights 8. The second is a half-ellipse dial with
    /// optional scale labels and a needle that swings from left at 0 to right at LevelMax.
    /// </summary>
    public enum MeterScale { Analog, Log10 }

    public class VuMeter : Control
    {
        private int level;
        private int levelMax = 100;

        public VuMeter()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            Led1Count = 6; Led2Count = 6; Led3Count = 4;
            Led1ColorOn = Color.LimeGreen; Led1ColorOff = Color.DarkGreen;
            Led2ColorOn = Color.Yellow; Led2ColorOff = Color.Olive;
            Led3ColorOn = Color.Red; Led3ColorOff = Color.Maroon;
            LedSize = new Size(6, 14); LedSpace = 3;
            DialBackground = Color.White; NeedleColor = Color.Black;
        }

        public int Level { get { return level; } set { level = Math.Max(0, Math.Min(value, levelMax)); Invalidate(); } }
        public int LevelMax { get { return levelMax; } set { levelMax = Math.Max(1, value); Invalidate(); } }
        public bool AnalogMeter { get; set; }
        public MeterScale MeterScale { get; set; }
        public Color DialBackground { get; set; }
        public Color DialTextNegative { get; set; }
        public Color DialTextPositive { get; set; }
        public Color DialTextZero { get; set; }
        public Color Led1ColorOff { get; set; }
        public Color Led1ColorOn { get; set; }
        public int Led1Count { get; set; }
        public Color Led2ColorOff { get; set; }
        public Color Led2ColorOn { get; set; }
        public int Led2Count { get; set; }
        public Color Led3ColorOff { get; set; }
        public Color Led3ColorOn { get; set; }
        public int Led3Count { get; set; }
        public Size LedSize { get; set; }
        public int LedSpace { get; set; }
        public Color NeedleColor { get; set; }
        public bool PeakHold { get; set; }
        public int Peakms { get; set; }
        public Color PeakNeedleColor { get; set; }
        public bool ShowDialOnly { get; set; }
        public bool ShowLedPeak { get; set; }
        public bool ShowTextInDial { get; set; }
        public string[] TextInDial { get; set; }
        public bool UseLedLight { get; set; }
        public bool VerticalBar { get; set; }
        public string VuText { get; set; }

        protected override void OnPaint(PaintEventArgs e)
        {
            e.Graphics.Clear(BackColor);
            if (AnalogMeter) DrawDial(e.Graphics); else DrawLeds(e.Graphics);
        }

        private void DrawLeds(Graphics g)
        {
            int total = Led1Count + Led2Count + Led3Count;
            if (total == 0) return;
            int lit = (int)Math.Ceiling((double)level * total / levelMax);
            for (int i = 0; i < total; i++)
            {
                Color on = i < Led1Count ? Led1ColorOn : i < Led1Count + Led2Count ? Led2ColorOn : Led3ColorOn;
                Color off = i < Led1Count ? Led1ColorOff : i < Led1Count + Led2Count ? Led2ColorOff : Led3ColorOff;
                int step = (VerticalBar ? LedSize.Height : LedSize.Width) + LedSpace;
                Rectangle led = VerticalBar
                    ? new Rectangle(0, Height - (i + 1) * step, LedSize.Width, LedSize.Height)
                    : new Rectangle(i * step, 0, LedSize.Width, LedSize.Height);
                using (Brush b = new SolidBrush(i < lit ? on : off)) g.FillRectangle(b, led);
            }
        }

        private void DrawDial(Graphics g)
        {
            Rectangle face = new Rectangle(2, 2, Width - 5, 2 * Height - 8);
            using (Brush b = new SolidBrush(DialBackground)) g.FillPie(b, face, 180, 180);
            g.DrawArc(Pens.Black, face, 180, 180);
            PointF centre = new PointF(face.X + face.Width / 2f, face.Y + face.Height / 2f);
            if (ShowTextInDial && TextInDial != null && TextInDial.Length > 1)
            {
                for (int i = 0; i < TextInDial.Length; i++)
                {
                    double a = Math.PI * (1 - (double)i / (TextInDial.Length - 1));
                    float x = centre.X + (float)Math.Cos(a) * face.Width * 0.38f;
                    float y = centre.Y - (float)Math.Sin(a) * face.Height * 0.38f;
                    using (Brush t = new SolidBrush(TextInDial[i].StartsWith("+") ? DialTextNegative : DialTextPositive))
                        g.DrawString(TextInDial[i], Font, t, x - 8, y - 6);
                }
            }
            double angle = Math.PI * (1 - (double)level / levelMax);
            PointF tip = new PointF(centre.X + (float)Math.Cos(angle) * face.Width * 0.48f, centre.Y - (float)Math.Sin(angle) * face.Height * 0.48f);
            using (Pen needle = new Pen(NeedleColor, 2)) g.DrawLine(needle, centre, tip);
            if (!string.IsNullOrEmpty(VuText)) g.DrawString(VuText, Font, Brushes.Black, centre.X - 4, centre.Y - 16);
        }
    }
}
