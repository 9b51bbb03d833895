// Stand-in for the Stimulsoft report engine (Stimulsoft.Report): StiReport as the generated reports and
// the program use it (loading a compiled report DLL, dictionary, variables set by name, Render, Show,
// Print), the Totals functions and the global options.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Events;
using Stimulsoft.Report.Print;

namespace Stimulsoft.Report
{
    public enum StiReportUnitType
    {
        Centimeters,
        HundredthsOfInch,
        Inches,
        Millimeters
    }

    public enum StiReportLanguageType
    {
        CSharp,
        VB
    }

    public enum StiPreviewMode
    {
        Standard,
        StandardAndDotMatrix,
        DotMatrix
    }

    /// <summary>Base of the report's components: their name.</summary>
    public class StiBase
    {
        public string Name { get; set; }
    }

    public class StiReport
    {
        private readonly Dictionary<string, object> valoresSueltos = new Dictionary<string, object>(StringComparer.Ordinal);
        private readonly Dictionary<StiSimpleText, List<StiSimpleText>> pendientes = new Dictionary<StiSimpleText, List<StiSimpleText>>();
        private readonly Dictionary<StiSimpleText, string> resueltos = new Dictionary<StiSimpleText, string>();
        private byte[] plantilla;
        private int numeroPagina;
        private int totalPaginas;

        public StiReport()
        {
            ReportName = "Report";
            ReportAlias = "Report";
            ReportCreated = DateTime.Now;
            ReportChanged = ReportCreated;
        }

        public StiDictionary Dictionary { get; } = new StiDictionary();
        public StiDataSourcesCollection DataSources => Dictionary.DataSources;
        public StiPagesCollection Pages { get; } = new StiPagesCollection();
        public StiPagesCollection RenderedPages { get; } = new StiPagesCollection();
        public object[] AggregateFunctions { get; set; } = new object[0];
        public string[] DataBandsUsedInPageTotals { get; set; }
        public StiPrinterSettings PrinterSettings { get; set; } = new StiPrinterSettings();

        public string ReportName { get; set; }
        public string ReportAlias { get; set; }
        public string ReportFile { get; set; }
        public string ReportGuid { get; set; }
        public string ReportVersion { get; set; }
        public DateTime ReportCreated { get; set; }
        public DateTime ReportChanged { get; set; }
        public StiReportUnitType ReportUnit { get; set; }
        public StiReportLanguageType ScriptLanguage { get; set; }
        public Stimulsoft.Report.Engine.StiEngineVersion EngineVersion { get; set; }
        public string[] ReferencedAssemblies { get; set; }
        public bool NeedsCompiling { get; set; }
        public bool IsRendered { get; set; }
        public bool CacheAllData { get; set; }
        public StiPreviewMode PreviewMode { get; set; }

        /// <summary>The report that renders: the stand-in compiles nothing, so it is the report itself.</summary>
        public StiReport CompiledReport => this;

        public event EventHandler BeginRender;
        public event EventHandler Rendering;
        public event EventHandler EndRender;

        /// <summary>Raised by InvokeRefreshViewer: a viewer showing the report redraws it.</summary>
        internal event EventHandler RefrescarVisor;

        internal void InvokeBeginRender() => BeginRender?.Invoke(this, EventArgs.Empty);
        internal void InvokeRendering() => Rendering?.Invoke(this, EventArgs.Empty);
        internal void InvokeEndRender() => EndRender?.Invoke(this, EventArgs.Empty);

        #region Carga
        /// <summary>Loads a compiled report DLL and creates its report class.</summary>
        public static StiReport GetReportFromAssembly(string assemblyFile, bool lockAssembly)
        {
            // The lockAssembly argument is ignored in this stub: the DLL is always loaded with
            // Assembly.LoadFrom, which holds the file, whereas in Stimulsoft passing false loads
            // the assembly so that the file stays unlocked.
            return GetReportFromAssembly(Assembly.LoadFrom(assemblyFile));
        }

        public static StiReport GetReportFromAssembly(string assemblyFile)
        {
            return GetReportFromAssembly(assemblyFile, true);
        }

        public static StiReport GetReportFromAssembly(Assembly assembly)
        {
            foreach (var t in assembly.GetTypes())
                if (typeof(StiReport).IsAssignableFrom(t) && !t.IsAbstract && t.GetConstructor(Type.EmptyTypes) != null)
                    return (StiReport)Activator.CreateInstance(t);
            throw new InvalidOperationException("El ensamblado " + assembly.GetName().Name + " no contiene un informe.");
        }

        /// <summary>
        /// Reads a format made in the stand-in's designer into the pages; any other template (an .mrt file or
        /// its bytes) is kept and Save writes it back as it came.
        /// </summary>
        public void Load(string path) => Load(File.ReadAllBytes(path));

        public void Load(Stream stream)
        {
            using (var ms = new MemoryStream())
            {
                stream.CopyTo(ms);
                Load(ms.ToArray());
            }
        }

        public void Load(byte[] bytes)
        {
            Pages.Clear();
            // Only the stub's own format is read into Pages. Any other template, such as an .mrt,
            // leaves Pages empty, and its bytes are kept unparsed. Stimulsoft's Load, by contrast,
            // reads an .mrt into pages and components.
            plantilla = StiFormato.Leer(this, bytes) ? null : bytes;
            IsRendered = false;
            RenderedPages.Clear();
        }

        /// <summary>A template made elsewhere is kept (and saved back) as it came.</summary>
        internal bool PlantillaAjena => plantilla != null && Pages.Count == 0;

        public void Save(Stream stream)
        {
            byte[] datos = PlantillaAjena ? plantilla : StiFormato.Guardar(this);
            stream.Write(datos, 0, datos.Length);
        }

        public void Save(string path)
        {
            using (var fs = File.Create(path))
                Save(fs);
        }

        /// <summary>Nothing to compile: the report classes come compiled in their DLLs.</summary>
        public void Compile() { }

        /// <summary>Registers the tables of a data set as data sources (by table name).</summary>
        public void RegData(DataSet dataSet)
        {
            if (dataSet == null) return;
            foreach (DataTable t in dataSet.Tables)
                RegData(t.TableName, t);
        }

        public void RegData(string name, DataTable table)
        {
            var ds = DataSources[name];
            if (ds == null)
            {
                ds = new StiDataSource { Name = name, Alias = name, NameInSource = name };
                DataSources.Add(ds);
            }
            ds.DataTable = table;
            ds.Position = 0;
            ds.Report = this;
        }
        #endregion

        #region Variables
        /// <summary>The report's public field, or its variable, of this name.</summary>
        public object this[string name]
        {
            get
            {
                var f = GetType().GetField(name, BindingFlags.Public | BindingFlags.Instance);
                if (f != null) return f.GetValue(this);
                var p = GetType().GetProperty(name, BindingFlags.Public | BindingFlags.Instance);
                if (p != null && p.CanRead && p.GetIndexParameters().Length == 0) return p.GetValue(this, null);
                var v = Dictionary.Variables[name];
                if (v != null) return v.ValueObject ?? v.Value;
                valoresSueltos.TryGetValue(name, out object valor);
                return valor;
            }
            set
            {
                bool puesto = false;
                var f = GetType().GetField(name, BindingFlags.Public | BindingFlags.Instance);
                if (f != null && !f.IsInitOnly)
                {
                    f.SetValue(this, ChangeType(value, f.FieldType, true));
                    puesto = true;
                }
                else
                {
                    var p = GetType().GetProperty(name, BindingFlags.Public | BindingFlags.Instance);
                    if (p != null && p.CanWrite && p.GetIndexParameters().Length == 0 && p.DeclaringType != typeof(StiReport))
                    {
                        p.SetValue(this, ChangeType(value, p.PropertyType, true), null);
                        puesto = true;
                    }
                }
                var v = Dictionary.Variables[name];
                if (v != null)
                {
                    v.ValueObject = value;
                    v.Value = value is IFormattable fm ? fm.ToString(null, CultureInfo.InvariantCulture) : value?.ToString();
                    puesto = true;
                }
                if (!puesto)
                    valoresSueltos[name] = value;
            }
        }
        #endregion

        #region Funciones de los informes
        public DateTime Today => DateTime.Today;
        public DateTime Time => DateTime.Now;
        public int PageNumber => numeroPagina;
        public int TotalPageCount => totalPaginas;
        public string PageNofM => "Página " + numeroPagina + " de " + totalPaginas;

        public DateTime ParseDateTime(string value)
        {
            return DateTime.Parse(value, CultureInfo.InvariantCulture);
        }

        public string ToString(object value)
        {
            if (value == null || value is DBNull) return "";
            return value is IFormattable f ? f.ToString(null, CultureInfo.CurrentCulture) : value.ToString();
        }

        /// <summary>Text of a value for a text component; with allowFormat, through the component's own format.</summary>
        public string ToString(object sender, object value, bool allowFormat)
        {
            if (allowFormat && sender is StiText t && t.TextFormat != null)
                return t.TextFormat.Format(value);
            return ToString(value);
        }

        public object CheckExcelValue(object sender, object value)
        {
            if (sender is StiText t) t.ExcelValue = value;
            return value;
        }

        public object IIF(object condition, object truePart, object falsePart) => condition is bool b && b ? truePart : falsePart;

        public string Format(string format, params object[] args) => string.Format(CultureInfo.CurrentCulture, format, args);

        /// <summary>Converts a cell value to a column's type (null and DBNull give the type's default when convertNulls).</summary>
        public static object ChangeType(object value, Type conversionType, bool convertNulls)
        {
            if (conversionType == null || conversionType == typeof(object)) return value;
            var subyacente = Nullable.GetUnderlyingType(conversionType);
            if (value == null || value is DBNull)
            {
                if (!convertNulls || subyacente != null || !conversionType.IsValueType)
                    return conversionType == typeof(string) && convertNulls ? "" : null;
                return Activator.CreateInstance(conversionType);
            }
            var destino = subyacente ?? conversionType;
            if (destino.IsInstanceOfType(value)) return value;
            if (destino == typeof(string))
                return value is IFormattable f ? f.ToString(null, CultureInfo.CurrentCulture) : value.ToString();
            if (destino.IsEnum)
                return Enum.ToObject(destino, Convert.ToInt64(value, CultureInfo.InvariantCulture));
            if (value is string s)
            {
                s = s.Trim();
                if (s.Length == 0)
                    return destino.IsValueType ? Activator.CreateInstance(destino) : null;
                if (destino == typeof(DateTime))
                    return DateTime.Parse(s, CultureInfo.CurrentCulture);
                if (destino == typeof(bool))
                    return s == "1" || string.Equals(s, "true", StringComparison.OrdinalIgnoreCase);
                return Convert.ChangeType(s, destino, CultureInfo.CurrentCulture);
            }
            return Convert.ChangeType(value, destino, CultureInfo.InvariantCulture);
        }

        public StiComponentsCollection GetComponents()
        {
            var lista = new StiComponentsCollection();
            foreach (var p in Pages)
            {
                lista.Add(p);
                lista.AddRange(p.GetComponents());
            }
            return lista;
        }
        #endregion

        #region Render
        /// <summary>Fills the data sources and renders every enabled page into RenderedPages.</summary>
        public void Render() => Render(true);

        /// <summary>
        /// showProgress is ignored in this stub, so no progress window appears during rendering,
        /// unlike Stimulsoft, which shows one when the argument is true.
        /// </summary>
        public void Render(bool showProgress)
        {
            pendientes.Clear();
            resueltos.Clear();
            RenderedPages.Clear();
            numeroPagina = 0;
            totalPaginas = 0;
            new StiMotorInforme(this).Renderizar();
            IsRendered = true;
        }

        internal void PonerNumeroPagina(int numero, int total)
        {
            numeroPagina = numero;
            totalPaginas = total;
        }

        /// <summary>
        /// A copy printed as a placeholder waits for the next SetText of its text; meanwhile it shows the
        /// value the last SetText gave (a total whose band ended before the copy was printed).
        /// </summary>
        internal void AgregarPendiente(StiSimpleText plantillaTexto, StiSimpleText copia)
        {
            if (resueltos.TryGetValue(plantillaTexto, out string ultimo))
                copia.Text = ultimo;
            if (!pendientes.TryGetValue(plantillaTexto, out var lista))
                pendientes[plantillaTexto] = lista = new List<StiSimpleText>();
            lista.Add(copia);
        }

        /// <summary>SetText: the printed copies of this text still waiting for their value get it now.</summary>
        internal void ResolverPendientes(StiSimpleText texto, StiGetValue getValue)
        {
            resueltos[texto] = getValue(texto);
            if (!pendientes.TryGetValue(texto, out var lista)) return;
            int guardaNumero = numeroPagina, guardaTotal = totalPaginas;
            foreach (var copia in lista.ToArray())
            {
                int n = RenderedPages.IndexOf(copia.Page) + 1;
                if (n > 0) numeroPagina = n;
                totalPaginas = Math.Max(totalPaginas, RenderedPages.Count);
                copia.Text = getValue(copia);
                lista.Remove(copia);
            }
            numeroPagina = guardaNumero;
            totalPaginas = guardaTotal;
        }

        public void InvokeRefreshViewer()
        {
            RefrescarVisor?.Invoke(this, EventArgs.Empty);
        }
        #endregion

        #region Vista previa e impresión
        /// <summary>Renders (if not yet) and shows the pages in a viewer window.</summary>
        public void Show()
        {
            if (!IsRendered) Render();
            var frm = new Form
            {
                Text = ReportName,
                Width = 900,
                Height = 700,
                StartPosition = FormStartPosition.CenterScreen
            };
            var visor = new Stimulsoft.Report.Viewer.StiViewerControl { Dock = DockStyle.Fill };
            visor.Close += (s, e) => frm.Close();
            frm.Controls.Add(visor);
            visor.Report = this;
            frm.Show();
        }

        /// <summary>Prints the rendered pages (FromPage..ToPage of the settings when given) on the settings' printer.</summary>
        public void Print(bool showPrintDialog, System.Drawing.Printing.PrinterSettings printerSettings)
        {
            if (!IsRendered) Render();
            StiImpresion.Imprimir(this, showPrintDialog, printerSettings);
        }
        #endregion
    }

    /// <summary>Sums over the rows of a band: the named report method gives each row's value.</summary>
    public static class Totals
    {
        public static decimal Sum(object band, StiReport report, string methodName)
        {
            decimal suma = 0m;
            foreach (var v in ValoresPorFila(band, report, methodName))
                if (v != null && !(v is DBNull)) suma += Convert.ToDecimal(v, CultureInfo.InvariantCulture);
            return suma;
        }

        private static List<object> ValoresPorFila(object band, StiReport report, string methodName)
        {
            var valores = new List<object>();
            var metodo = report.GetType().GetMethod(methodName, BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance);
            if (metodo == null) return valores;
            var filas = FilasDe(band, report, out StiDataSource ds);
            int guarda = ds?.Position ?? 0;
            foreach (int fila in filas)
            {
                if (ds != null) ds.Position = fila;
                var e = new StiValueEventArgs();
                metodo.Invoke(report, new object[] { band, e });
                valores.Add(e.Value);
            }
            if (ds != null) ds.Position = guarda;
            return valores;
        }

        private static List<int> FilasDe(object band, StiReport report, out StiDataSource ds)
        {
            ds = null;
            var b = band as StiBand;
            var datos = StiMotorInforme.BandaDeDatosDe(b, report);
            if (datos != null) ds = StiMotorInforme.FuenteDe(datos, report);
            if (b?.FilasActuales != null) return b.FilasActuales;
            if (datos?.FilasActuales != null) return datos.FilasActuales;
            if (datos != null) return StiMotorInforme.FilasDe(datos, report).Where(f => f >= 0).ToList();
            return new List<int>();
        }
    }

    /// <summary>Global settings of the engine, viewer and designer (kept; the designer raises GlobalEvents).</summary>
    public static class StiOptions
    {
        public static class Engine
        {
            public static class GlobalEvents
            {
                public static event Stimulsoft.Report.Design.StiSavingObjectEventHandler SavingReportInDesigner;
                public static event Stimulsoft.Report.Design.StiLoadingObjectEventHandler LoadingReportInDesigner;
                public static event System.ComponentModel.CancelEventHandler ClosingDesigner;

                internal static void InvokeSavingReportInDesigner(object sender, Stimulsoft.Report.Design.StiSavingObjectEventArgs e) => SavingReportInDesigner?.Invoke(sender, e);
                internal static void InvokeLoadingReportInDesigner(object sender, Stimulsoft.Report.Design.StiLoadingObjectEventArgs e) => LoadingReportInDesigner?.Invoke(sender, e);
                internal static void InvokeClosingDesigner(object sender, System.ComponentModel.CancelEventArgs e) => ClosingDesigner?.Invoke(sender, e);
            }
        }

        public static class Viewer
        {
            public static class DotMatrix
            {
                public static bool ShowInTaskbar { get; set; }
            }
        }

        public static class Designer
        {
            public static bool DontAskSaveReport { get; set; }
            public static bool CodeTabVisible { get; set; } = true;
            public static bool HtmlPreviewReportVisible { get; set; } = true;

            public static class MainMenu
            {
                public static bool ShowFileReportNew { get; set; } = true;
                public static string ProductHomePage { get; set; }
                public static bool ShowSelectLanguage { get; set; } = true;
                public static bool ShowHelpSupport { get; set; } = true;
                public static bool ShowTools { get; set; } = true;
                public static bool ShowHelpFaqPage { get; set; } = true;
                public static bool ShowFileReportOpen { get; set; } = true;
                public static bool ShowFileReportOpenFromGoogleDocs { get; set; } = true;
                public static bool ShowFileReportSaveAsToGoogleDocs { get; set; } = true;
                public static bool ShowFilePageSaveAs { get; set; } = true;
                public static bool ShowFileReportSaveAs { get; set; } = true;
                public static bool ShowHelp { get; set; } = true;
            }

            public static class Toolbars
            {
                public static class StandardToolbar
                {
                    public static bool ShowReportNew { get; set; } = true;
                }
            }
        }
    }
}

namespace Stimulsoft.Report.Engine
{
    public enum StiEngineVersion
    {
        EngineV1,
        EngineV2
    }
}

namespace Stimulsoft.Report.Print
{
    public class StiPrinterSettings
    {
        public int Copies { get; set; } = 1;
        public bool Collate { get; set; } = true;
        public string PrinterName { get; set; }
    }
}

namespace Stimulsoft.Report.Units
{
    /// <summary>A report unit: Factor is its size in hundredths of an inch.</summary>
    public class StiUnit
    {
        public double Factor { get; private set; }

        private StiUnit(double factor)
        {
            Factor = factor;
        }

        public static StiUnit GetUnitFromReportUnit(StiReportUnitType unit)
        {
            switch (unit)
            {
                case StiReportUnitType.Centimeters: return new StiUnit(100d / 2.54d);
                case StiReportUnitType.Millimeters: return new StiUnit(10d / 2.54d);
                case StiReportUnitType.Inches: return new StiUnit(100d);
                default: return new StiUnit(1d);
            }
        }

    }
}
