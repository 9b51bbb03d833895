// Stand-in for the Stimulsoft report engine (Stimulsoft.Base): drawing values the generated reports set
// on their components (rectangles, borders, brushes, text options).
using System;
using System.Drawing;
using System.Drawing.Text;


namespace Stimulsoft.Base.Drawing
{
    /// <summary>Rectangle in report units (the report's ReportUnit).</summary>
    public struct RectangleD
    {
        public double X;
        public double Y;
        public double Width;
        public double Height;

        public RectangleD(double x, double y, double width, double height)
        {
            X = x; Y = y; Width = width; Height = height;
        }

        public double Left => X;
        public double Top => Y;
        public double Right => X + Width;
        public double Bottom => Y + Height;

        public bool Contains(double x, double y) => x >= X && x <= X + Width && y >= Y && y <= Y + Height;

        public override string ToString() => X + ";" + Y + ";" + Width + ";" + Height;
    }

    [Flags]
    public enum StiBorderSides
    {
        None = 0,
        Top = 1,
        Left = 2,
        Right = 4,
        Bottom = 8,
        All = 15
    }

    public enum StiPenStyle
    {
        Solid,
        Dash,
        DashDot,
        DashDotDot,
        Dot,
        Double,
        None
    }

    public enum StiTextHorAlignment
    {
        Left,
        Center,
        Right,
        Width
    }

    public enum StiVertAlignment
    {
        Top,
        Center,
        Bottom
    }

    public enum StiCapStyle
    {
        None,
        Arrow,
        Open,
        Stealth,
        Diamond,
        Square,
        Oval
    }

    public class StiCap
    {
        public int Width;
        public StiCapStyle Style;
        public int Height;
        public bool Fill;
        public Color Color;

        public StiCap() { }

        public StiCap(int width, StiCapStyle style, int height, bool fill, Color color)
        {
            Width = width; Style = style; Height = height; Fill = fill; Color = color;
        }
    }

    public abstract class StiBrush : ICloneable
    {
        /// <summary>Colour used when the stand-in draws this brush.</summary>
        public abstract Color ToColor();

        public object Clone() => MemberwiseClone();
    }

    public class StiSolidBrush : StiBrush
    {
        public Color Color { get; set; }

        public StiSolidBrush() : this(Color.Transparent) { }

        public StiSolidBrush(Color color)
        {
            Color = color;
        }

        public override Color ToColor() => Color;
    }

    public class StiBorder : ICloneable
    {
        public StiBorderSides Side { get; set; }
        public Color Color { get; set; } = Color.Black;
        public double Size { get; set; } = 1;
        public StiPenStyle Style { get; set; } = StiPenStyle.Solid;
        public bool DropShadow { get; set; }
        public double ShadowSize { get; set; } = 4;
        public StiBrush ShadowBrush { get; set; }
        public bool Topmost { get; set; }

        public StiBorder() { }

        public StiBorder(StiBorderSides side, Color color, double size, StiPenStyle style, bool dropShadow, double shadowSize, StiBrush shadowBrush, bool topmost)
        {
            Side = side; Color = color; Size = size; Style = style;
            DropShadow = dropShadow; ShadowSize = shadowSize; ShadowBrush = shadowBrush; Topmost = topmost;
        }

        public object Clone() => MemberwiseClone();
    }

    public class StiTextOptions : ICloneable
    {
        public bool RightToLeft { get; set; }
        public bool LineLimit { get; set; }
        public bool WordWrap { get; set; }
        public float Angle { get; set; }
        public HotkeyPrefix HotkeyPrefix { get; set; }
        public StringTrimming Trimming { get; set; }

        public StiTextOptions() { }

        public StiTextOptions(bool rightToLeft, bool lineLimit, bool wordWrap, float angle, HotkeyPrefix hotkeyPrefix, StringTrimming trimming)
        {
            RightToLeft = rightToLeft; LineLimit = lineLimit; WordWrap = wordWrap; Angle = angle;
            HotkeyPrefix = hotkeyPrefix; Trimming = trimming;
        }

        public object Clone() => MemberwiseClone();
    }
}
