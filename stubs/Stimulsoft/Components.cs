// Stand-in for the Stimulsoft report engine (Stimulsoft.Report.Components): pages, bands, texts and
// primitives as the generated report code builds them. Styling values are kept for drawing; the
// events are raised by the renderer (Render.cs).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report.Components.TextFormats;
using Stimulsoft.Report.Events;
using Stimulsoft.Report.Units;

namespace Stimulsoft.Report.Components
{
    public interface IStiBorder
    {
        StiBorder Border { get; set; }
    }

    public interface IStiBrush
    {
        StiBrush Brush { get; set; }
    }

    public interface IStiTextBrush
    {
        StiBrush TextBrush { get; set; }
    }

    /// <summary>Delegate that gives a component's final text once rendering has ended.</summary>
    public delegate string StiGetValue(StiComponent sender);

    public enum StiSystemTextType
    {
        None,
        Expression,
        DataColumn,
        SystemVariables,
        Totals
    }

    [Flags]
    public enum StiConditionPermissions
    {
        None = 0,
        Font = 1,
        FontSize = 2,
        FontStyleBold = 4,
        FontStyleItalic = 8,
        FontStyleUnderline = 16,
        FontStyleStrikeout = 32,
        TextColor = 64,
        BackColor = 128,
        Borders = 256,
        All = 511
    }

    public enum StiPageOrientation
    {
        Portrait,
        Landscape
    }

    public class StiMargins
    {
        public double Left;
        public double Right;
        public double Top;
        public double Bottom;

        public StiMargins() { }

        public StiMargins(double left, double right, double top, double bottom)
        {
            Left = left; Right = right; Top = top; Bottom = bottom;
        }
    }

    public class StiInteraction
    {
        public bool DrillDownEnabled { get; set; }
        public string DrillDownPageGuid { get; set; }
    }

    public class StiWatermark
    {
        public Image Image { get; set; }
        public string Text { get; set; }
        public Font Font { get; set; }
        public StiBrush TextBrush { get; set; }
    }

    /// <summary>Conditions of a component (kept; the generated code applies them in its own handlers).</summary>
    public class StiConditionsCollection : List<object>
    {
    }

    public static class StiConditionHelper
    {
        /// <summary>Sets the font of the component a condition applies to.</summary>
        public static void ApplyFont(object component, Font font, StiConditionPermissions permissions)
        {
            // Only a StiText with a non-null font is changed, and it takes the whole font because
            // this stub ignores the permissions argument. Stimulsoft applies only the parts of the
            // font (name, size, bold, italic and so on) that the permission flags allow.
            if (component is StiText texto && font != null)
                texto.Font = font;
        }
    }

    public class StiComponentsCollection : List<StiComponent>
    {
        public StiComponentsCollection() { }

        public StiComponentsCollection(IEnumerable<StiComponent> componentes) : base(componentes) { }

        public new void AddRange(IEnumerable<StiComponent> componentes)
        {
            base.AddRange(componentes);
        }

        public StiComponent this[string name]
        {
            get
            {
                foreach (var c in this)
                    if (c != null && c.Name == name) return c;
                foreach (var c in this)
                    if (c != null && string.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase)) return c;
                return null;
            }
        }
    }

    public class StiComponent : StiBase, ICloneable, IStiBorder, IStiBrush
    {
        private StiReport report;

        public string Guid { get; set; }
        public RectangleD ClientRectangle { get; set; }
        public bool Enabled { get; set; } = true;
        public bool CanGrow { get; set; }
        public bool CanShrink { get; set; }
        public StiPage Page { get; set; }
        public StiContainer Parent { get; set; }
        public StiInteraction Interaction { get; set; }
        public StiBorder Border { get; set; } = new StiBorder();
        public StiBrush Brush { get; set; } = new StiSolidBrush(Color.Transparent);
        public StiConditionsCollection Conditions { get; } = new StiConditionsCollection();
        public object Tag { get; set; }
        public string ComponentStyle { get; set; }

        /// <summary>Tag text computed by GetTag while rendering (read by the viewer's click events).</summary>
        public string TagValue { get; set; }
        public string ToolTipValue { get; set; }
        public string BookmarkValue { get; set; }
        public string HyperlinkValue { get; set; }

        public StiReport Report
        {
            get => report ?? Page?.Report;
            set => report = value;
        }

        public double Left { get => ClientRectangle.X; set { var r = ClientRectangle; r.X = value; ClientRectangle = r; } }
        public double Top { get => ClientRectangle.Y; set { var r = ClientRectangle; r.Y = value; ClientRectangle = r; } }
        public double Width { get => ClientRectangle.Width; set { var r = ClientRectangle; r.Width = value; ClientRectangle = r; } }
        public double Height { get => ClientRectangle.Height; set { var r = ClientRectangle; r.Height = value; ClientRectangle = r; } }

        public event EventHandler BeforePrint;
        public event EventHandler AfterPrint;
        public event StiValueEventHandler GetTag;
        public event StiValueEventHandler GetToolTip;
        public event StiValueEventHandler GetBookmark;

        internal void InvokeBeforePrint() => BeforePrint?.Invoke(this, EventArgs.Empty);
        internal void InvokeAfterPrint() => AfterPrint?.Invoke(this, EventArgs.Empty);

        internal void InvokeTags()
        {
            if (GetTag != null) { var e = new StiValueEventArgs(); GetTag(this, e); TagValue = e.Value?.ToString(); }
            if (GetToolTip != null) { var e = new StiValueEventArgs(); GetToolTip(this, e); ToolTipValue = e.Value?.ToString(); }
            if (GetBookmark != null) { var e = new StiValueEventArgs(); GetBookmark(this, e); BookmarkValue = e.Value?.ToString(); }
        }

        /// <summary>Copy of the component for a rendered page (same handlers, own values).</summary>
        public virtual object Clone()
        {
            var copia = (StiComponent)MemberwiseClone();
            if (Border != null) copia.Border = (StiBorder)Border.Clone();
            return copia;
        }

        public override string ToString() => Name ?? base.ToString();
    }

    public class StiContainer : StiComponent
    {
        public StiComponentsCollection Components { get; private set; } = new StiComponentsCollection();

        public event EventHandler BeginRender;
        public event EventHandler Rendering;
        public event EventHandler EndRender;

        internal void InvokeBeginRender() => BeginRender?.Invoke(this, EventArgs.Empty);
        internal void InvokeRendering() => Rendering?.Invoke(this, EventArgs.Empty);
        internal void InvokeEndRender() => EndRender?.Invoke(this, EventArgs.Empty);

        /// <summary>All components below this one, depth first.</summary>
        public StiComponentsCollection GetComponents()
        {
            var lista = new StiComponentsCollection();
            foreach (var c in Components)
            {
                lista.Add(c);
                if (c is StiContainer contenedor)
                    lista.AddRange(contenedor.GetComponents());
            }
            return lista;
        }

        public override object Clone()
        {
            var copia = (StiContainer)base.Clone();
            copia.Components = new StiComponentsCollection();
            return copia;
        }
    }

    public class StiPage : StiContainer
    {
        public double PageWidth { get; set; } = 21;
        public double PageHeight { get; set; } = 29.7;
        public PaperKind PaperSize { get; set; } = PaperKind.Letter;
        public StiPageOrientation Orientation { get; set; }
        public StiMargins Margins { get; set; }
        public StiWatermark Watermark { get; set; }
        public object ExcelSheetValue { get; set; }

        /// <summary>Raised as each rendered page of this page starts (its single column begins) and ends.</summary>
        public event EventHandler ColumnBeginRender;
        public event EventHandler ColumnEndRender;

        internal void InvokeColumnBeginRender() => ColumnBeginRender?.Invoke(this, EventArgs.Empty);
        internal void InvokeColumnEndRender() => ColumnEndRender?.Invoke(this, EventArgs.Empty);

        public void NewGuid()
        {
            Guid = System.Guid.NewGuid().ToString("N");
        }

        /// <summary>Converts the page and its components from one unit to another.</summary>
        public void Convert(StiUnit oldUnit, StiUnit newUnit)
        {
            double f = newUnit.Factor == 0 ? 1 : oldUnit.Factor / newUnit.Factor;
            PageWidth *= f;
            PageHeight *= f;
            if (Margins != null)
                Margins = new StiMargins(Margins.Left * f, Margins.Right * f, Margins.Top * f, Margins.Bottom * f);
            foreach (var c in GetComponents())
            {
                var r = c.ClientRectangle;
                c.ClientRectangle = new RectangleD(r.X * f, r.Y * f, r.Width * f, r.Height * f);
            }
        }
    }

    public class StiPagesCollection : List<StiPage>
    {
        public StiPage this[string name]
        {
            get
            {
                foreach (var p in this)
                    if (p.Name == name) return p;
                return null;
            }
        }

        public new void AddRange(IEnumerable<StiPage> paginas)
        {
            base.AddRange(paginas);
        }
    }

    public abstract class StiBand : StiContainer
    {
        /// <summary>Rows of the data the band covers at this moment of the rendering (used by Totals).</summary>
        internal List<int> FilasActuales;
    }

    public abstract class StiDynamicBand : StiBand
    {
        /// <summary>The band starts on a new page (each time it prints, the first time on a page aside).</summary>
        public bool NewPageBefore { get; set; }
        public bool NewPageAfter { get; set; }
        public bool PrintAtBottom { get; set; }
    }

    public class StiPageHeaderBand : StiBand
    {
    }

    public class StiPageFooterBand : StiBand
    {
    }

    public class StiReportTitleBand : StiBand
    {
    }

    public class StiReportSummaryBand : StiBand
    {
    }

    public class StiHeaderBand : StiDynamicBand
    {
        /// <summary>The header prints even when its data band has no rows.</summary>
        public bool PrintIfEmpty { get; set; }
    }

    public class StiFooterBand : StiDynamicBand
    {
    }

    public class StiGroupHeaderBand : StiDynamicBand
    {
        public bool KeepGroupTogether { get; set; }
        public bool KeepGroupHeaderTogether { get; set; }

        /// <summary>Gives the group condition for the current row: a new group starts when it changes.</summary>
        public event StiValueEventHandler GetValue;

        internal object ValorGrupo()
        {
            if (GetValue == null) return null;
            var e = new StiValueEventArgs();
            GetValue(this, e);
            return e.Value;
        }
    }

    public class StiGroupFooterBand : StiDynamicBand
    {
        public bool KeepGroupFooterTogether { get; set; }
    }

    public class StiDataBand : StiDynamicBand
    {
        public string DataSourceName { get; set; }
        public string DataRelationName { get; set; }
        public string BusinessObjectGuid { get; set; }
        public StiComponent MasterComponent { get; set; }
        public string[] Sort { get; set; } = new string[0];
        public bool FilterOn { get; set; } = true;
        public bool PrintIfDetailEmpty { get; set; }

        /// <summary>Decides for the current row whether the band prints it (while FilterOn).</summary>
        public event StiFilterEventHandler GetFilter;

        internal bool PasaFiltro()
        {
            if (!FilterOn || GetFilter == null) return true;
            var e = new StiFilterEventArgs();
            GetFilter(this, e);
            return e.Value;
        }
    }

    public class StiSimpleText : StiComponent
    {
        private string texto;

        /// <summary>Text printed (set by GetValue while rendering).</summary>
        public string Text { get => texto; set => texto = value; }

        /// <summary>
        /// TextValue reads and writes the same field as Text, so setting one changes the other. In
        /// Stimulsoft, Text holds the expression and TextValue holds the computed text as separate
        /// values.
        /// </summary>
        public string TextValue { get => texto; set => texto = value; }

        public event StiGetValueEventHandler GetValue;

        /// <summary>Raised with the text just computed; the handler may give another text in e.Value.</summary>
        public event StiValueEventHandler TextProcess;

        internal StiGetValueEventArgs InvokeGetValue()
        {
            var e = new StiGetValueEventArgs { Value = texto };
            GetValue?.Invoke(this, e);
            if (TextProcess != null)
            {
                var p = new StiValueEventArgs(e.Value?.ToString());
                TextProcess(this, p);
                e.Value = p.Value;
            }
            return e;
        }

        /// <summary>Gives the final text to the rendered copies of this text that were printed as placeholders.</summary>
        public void SetText(StiGetValue getValue)
        {
            var r = Report;
            if (r != null)
                r.ResolverPendientes(this, getValue);
        }

        public override string ToString() => Name + ": " + texto;
    }

    public class StiText : StiSimpleText, IStiTextBrush
    {
        public Font Font { get; set; } = new Font("Arial", 8f);
        public StiBrush TextBrush { get; set; } = new StiSolidBrush(Color.Black);
        public StiTextHorAlignment HorAlignment { get; set; }
        public StiVertAlignment VertAlignment { get; set; }
        public StiFormatService TextFormat { get; set; }
        public StiTextOptions TextOptions { get; set; } = new StiTextOptions();
        public StiSystemTextType Type { get; set; }
        public StiMargins Margins { get; set; } = new StiMargins();
        public object Indicator { get; set; }
        public bool WordWrap { get; set; }
        public object ExcelValue { get; set; }
    }

    public class StiRichText : StiSimpleText
    {
        public StiMargins Margins { get; set; } = new StiMargins();
        public string DataColumn { get; set; }
        public Color BackColor { get; set; }
    }

    public enum StiIcon
    {
        CheckGreen,
        ExclamationYellow,
        CrossRed
    }

    public enum StiIconSet
    {
        SymbolsUncircled3
    }

    public enum StiIconSetOperation
    {
        MoreThan,
        MoreThanOrEqual
    }

    public enum StiIconSetValueType
    {
        Value,
        Percent
    }

    public class StiIconSetItem
    {
        public StiIcon Icon { get; set; }
        public StiIconSetOperation Operation { get; set; }
        public StiIconSetValueType ValueType { get; set; }
        public double Value { get; set; }

        public StiIconSetItem(StiIcon icon, StiIconSetOperation operation, StiIconSetValueType valueType, double value)
        {
            Icon = icon; Operation = operation; ValueType = valueType; Value = value;
        }
    }

    /// <summary>Icon condition of a text (kept with the component's conditions).</summary>
    public class StiIconSetCondition
    {
        public string Column { get; set; }
        public StiIconSet IconSet { get; set; }
        public ContentAlignment Alignment { get; set; }
        public StiIconSetItem[] Items { get; set; }

        public StiIconSetCondition(string column, StiIconSet iconSet, ContentAlignment alignment, StiIconSetItem item1, StiIconSetItem item2, StiIconSetItem item3, StiIconSetItem item4, StiIconSetItem item5)
        {
            Column = column; IconSet = iconSet; Alignment = alignment;
            Items = new[] { item1, item2, item3, item4, item5 };
        }
    }

    public abstract class StiLinePrimitive : StiComponent
    {
        public Color Color { get; set; } = Color.Black;
        public double Size { get; set; } = 1;
        public StiPenStyle Style { get; set; }
    }

    public class StiHorizontalLinePrimitive : StiLinePrimitive
    {
        public StiCap StartCap { get; set; }
        public StiCap EndCap { get; set; }
    }

    public class StiRectanglePrimitive : StiLinePrimitive
    {
    }

    public abstract class StiPointPrimitive : StiComponent
    {
        public string ReferenceToGuid { get; set; }
    }

    public class StiStartPointPrimitive : StiPointPrimitive
    {
    }

    public class StiEndPointPrimitive : StiPointPrimitive
    {
    }
}

namespace Stimulsoft.Report.Components.TextFormats
{
    using System.Globalization;

    public abstract class StiFormatService
    {
        public string NullDisplay { get; set; } = "";

        /// <summary>Text of the value in this format.</summary>
        public abstract string Format(object value);

        protected static bool EsNulo(object value) => value == null || value is DBNull;
    }

    public class StiNumberFormatService : StiFormatService
    {
        public int NegativePattern { get; set; }
        public string DecimalSeparator { get; set; } = ",";
        public int DecimalDigits { get; set; }
        public string GroupSeparator { get; set; } = ".";
        public int GroupSize { get; set; } = 3;
        public bool UseGroupSeparator { get; set; } = true;
        public bool UseLocalSetting { get; set; }

        public StiNumberFormatService(int negativePattern, string decimalSeparator, int decimalDigits, string groupSeparator, int groupSize, bool useGroupSeparator, bool useLocalSetting, string nullDisplay)
        {
            NegativePattern = negativePattern; DecimalSeparator = decimalSeparator; DecimalDigits = decimalDigits;
            GroupSeparator = groupSeparator; GroupSize = groupSize; UseGroupSeparator = useGroupSeparator;
            UseLocalSetting = useLocalSetting; NullDisplay = nullDisplay;
        }

        public override string Format(object value)
        {
            if (EsNulo(value)) return NullDisplay;
            decimal numero;
            try { numero = System.Convert.ToDecimal(value, CultureInfo.CurrentCulture); }
            catch { return value.ToString(); }
            var nfi = (NumberFormatInfo)(UseLocalSetting ? CultureInfo.CurrentCulture.NumberFormat : NumberFormatInfo.InvariantInfo).Clone();
            if (!UseLocalSetting)
            {
                nfi.NumberDecimalSeparator = string.IsNullOrEmpty(DecimalSeparator) ? "," : DecimalSeparator;
                nfi.NumberGroupSeparator = UseGroupSeparator ? GroupSeparator ?? "" : "";
                nfi.NumberGroupSizes = new[] { GroupSize <= 0 ? 3 : GroupSize };
            }
            string texto = Math.Abs(numero).ToString("N" + Math.Max(0, DecimalDigits), nfi);
            if (numero < 0 && Math.Round(numero, Math.Max(0, DecimalDigits)) != 0)
                texto = NegativePattern == 0 ? "(" + texto + ")" : "-" + texto;
            return texto;
        }
    }

    public class StiDateFormatService : StiFormatService
    {
        public string StringFormat { get; set; } = "d";

        public StiDateFormatService(string stringFormat, string nullDisplay)
        {
            StringFormat = stringFormat; NullDisplay = nullDisplay;
        }

        public override string Format(object value)
        {
            if (EsNulo(value)) return NullDisplay;
            if (value is DateTime fecha) return fecha.ToString(StringFormat, CultureInfo.CurrentCulture);
            return value.ToString();
        }
    }

    public class StiTimeFormatService : StiDateFormatService
    {
        public StiTimeFormatService(string stringFormat) : base(stringFormat, "") { }
    }

    /// <summary>The value's own text.</summary>
    public class StiGeneralFormatService : StiFormatService
    {
        public override string Format(object value)
        {
            if (EsNulo(value)) return NullDisplay;
            return value is IFormattable f ? f.ToString(null, CultureInfo.CurrentCulture) : value.ToString();
        }
    }

    public class StiCustomFormatService : StiFormatService
    {
        public string StringFormat { get; set; } = "";

        public StiCustomFormatService(string stringFormat) { StringFormat = stringFormat; }

        public override string Format(object value)
        {
            if (EsNulo(value)) return NullDisplay;
            if (value is IFormattable f && !string.IsNullOrEmpty(StringFormat))
                return f.ToString(StringFormat, CultureInfo.CurrentCulture);
            return value.ToString();
        }
    }
}
