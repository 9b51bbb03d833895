// Stand-in for the Stimulsoft report engine: the formats made in the stand-in's designer (StiDesignerControl).
// A page of bands over the registered data (a title with fields, a data band with its column captions and
// totals) whose texts and tags hold expressions: {Fuente.columna}, {Sum(Fuente.columna)}, {Variable}. StiReport.Save
// writes such a format as this XML and StiReport.Load reads it back; its texts are evaluated against the
// data registered when the report renders.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml.Linq;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Events;

namespace Stimulsoft.Report
{
    internal static class StiFormato
    {
        private const string Raiz = "FormatoInforme";
        private const double Linea = 0.5;
        private static readonly Regex Expresion = new Regex(@"\{(?:Sum\((\w+)\.(\w+)\)|(\w+)\.(\w+)|(\w+))\}");
        private static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        #region Guardar y leer
        public static byte[] Guardar(StiReport informe)
        {
            var raiz = new XElement(Raiz, new XAttribute("Nombre", informe.ReportName ?? ""), new XAttribute("Unidad", informe.ReportUnit));
            foreach (var p in informe.Pages)
            {
                var pagina = new XElement("Pagina", new XAttribute("Nombre", p.Name ?? ""), Num("Ancho", p.PageWidth), Num("Alto", p.PageHeight));
                foreach (var b in p.Components.OfType<StiBand>())
                {
                    var banda = new XElement("Banda", new XAttribute("Tipo", b.GetType().Name), new XAttribute("Nombre", b.Name ?? ""), Num("Alto", b.Height));
                    if (b is StiDataBand d) banda.Add(new XAttribute("Fuente", d.DataSourceName ?? ""));
                    foreach (var t in b.Components.OfType<StiText>())
                        banda.Add(new XElement("Texto", new XAttribute("Nombre", t.Name ?? ""), Num("X", t.Left), Num("Y", t.Top), Num("Ancho", t.Width),
                            Num("Alto", t.Height), new XAttribute("Negrita", t.Font.Bold), new XAttribute("Alineacion", t.HorAlignment),
                            new XAttribute("Borde", t.Border.Side), new XAttribute("Tag", t.Tag ?? ""), t.Text ?? ""));
                    pagina.Add(banda);
                }
                raiz.Add(pagina);
            }
            return Encoding.UTF8.GetBytes(new XDocument(new XDeclaration("1.0", "utf-8", null), raiz).ToString());
        }

        /// <summary>Reads a format of the stand-in's making into the report's pages; false for any other file.</summary>
        public static bool Leer(StiReport informe, byte[] datos)
        {
            XElement raiz;
            try { raiz = XDocument.Load(new MemoryStream(datos)).Root; }
            catch (Exception) { return false; }
            if (raiz == null || raiz.Name != Raiz) return false;
            informe.ReportName = (string)raiz.Attribute("Nombre") ?? informe.ReportName;
            informe.ReportUnit = (StiReportUnitType)Enum.Parse(typeof(StiReportUnitType), (string)raiz.Attribute("Unidad") ?? "Centimeters");
            foreach (var xp in raiz.Elements("Pagina"))
            {
                var p = Pagina(informe, (string)xp.Attribute("Nombre"), Num(xp, "Ancho"), Num(xp, "Alto"));
                foreach (var xb in xp.Elements("Banda"))
                {
                    var b = Banda(p, typeof(StiBand).Assembly.GetType("Stimulsoft.Report.Components." + (string)xb.Attribute("Tipo"), true),
                        (string)xb.Attribute("Nombre"), (string)xb.Attribute("Fuente"), Num(xb, "Alto"));
                    foreach (var xt in xb.Elements("Texto"))
                    {
                        var t = Texto(b, xt.Value, Num(xt, "X"), Num(xt, "Y"), Num(xt, "Ancho"), (bool)xt.Attribute("Negrita"),
                            (StiTextHorAlignment)Enum.Parse(typeof(StiTextHorAlignment), (string)xt.Attribute("Alineacion")));
                        t.Name = (string)xt.Attribute("Nombre");
                        t.Height = Num(xt, "Alto");
                        t.Border = new StiBorder { Side = (StiBorderSides)Enum.Parse(typeof(StiBorderSides), (string)xt.Attribute("Borde")) };
                        t.Tag = (string)xt.Attribute("Tag");
                    }
                }
            }
            return true;
        }

        private static XAttribute Num(string nombre, double valor) => new XAttribute(nombre, valor.ToString("R", Inv));

        private static double Num(XElement e, string nombre) => double.Parse((string)e.Attribute(nombre), Inv);
        #endregion

        #region Piezas del formato
        private static StiPage Pagina(StiReport informe, string nombre, double ancho, double alto)
        {
            var p = new StiPage { Name = nombre, PageWidth = ancho, PageHeight = alto, Margins = new StiMargins(1, 1, 1, 1), Report = informe };
            informe.Pages.Add(p);
            return p;
        }

        private static StiBand Banda(StiPage p, Type tipo, string nombre, string fuente, double alto)
        {
            var b = (StiBand)Activator.CreateInstance(tipo);
            b.Name = nombre;
            b.Page = p;
            b.Parent = p;
            b.ClientRectangle = new RectangleD(0, 0, p.PageWidth - p.Margins.Left - p.Margins.Right, alto);
            if (b is StiDataBand d) d.DataSourceName = fuente;
            p.Components.Add(b);
            return b;
        }

        private static StiText Texto(StiBand b, string texto, double x, double y, double ancho, bool negrita, StiTextHorAlignment alineacion)
        {
            var t = new StiText
            {
                Name = "Texto" + (b.Page.Report.GetComponents().OfType<StiText>().Count() + 1),
                Text = texto,
                ClientRectangle = new RectangleD(x, y, ancho, Linea),
                Font = new System.Drawing.Font("Arial", 8f, negrita ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular),
                HorAlignment = alineacion,
                Page = b.Page,
                Parent = b
            };
            t.GetValue += Evaluar;
            t.GetTag += (s, e) => { var v = new StiGetValueEventArgs { Value = t.Tag }; Evaluar(s, v); e.Value = v.Value; };
            b.Components.Add(t);
            return t;
        }
        #endregion

        #region Lo que agrega el diseñador
        /// <summary>A title band: one line a field, its name and its value (the first row of its data).</summary>
        public static void AgregarTitulo(StiReport informe, IList<string[]> campos)
        {
            var p = PrimeraPagina(informe);
            var b = Banda(p, typeof(StiReportTitleBand), "Titulo" + (p.Components.Count + 1), null, campos.Count * Linea + 0.2);
            for (int i = 0; i < campos.Count; i++)
            {
                string[] c = campos[i];
                Texto(b, c[c.Length - 1], 0, i * Linea, 4, true, StiTextHorAlignment.Left);
                Texto(b, "{" + string.Join(".", c) + "}", 4, i * Linea, b.Width - 4, false, StiTextHorAlignment.Left);
            }
        }

        /// <summary>A data band over a source: the columns' captions, one line a row, and the sums of its amounts.</summary>
        public static void AgregarDatos(StiReport informe, string fuente, IList<string> columnas)
        {
            var p = PrimeraPagina(informe);
            var tabla = informe.DataSources[fuente]?.DataTable;
            int n = p.Components.Count + 1;
            var cabecera = Banda(p, typeof(StiHeaderBand), "Cabecera" + n, null, Linea + 0.1);
            var datos = Banda(p, typeof(StiDataBand), "Datos" + n, fuente, Linea);
            StiBand pie = null;
            double ancho = cabecera.Width / columnas.Count;
            for (int i = 0; i < columnas.Count; i++)
            {
                Type tipo = tabla != null && tabla.Columns.Contains(columnas[i]) ? tabla.Columns[columnas[i]].DataType : typeof(string);
                bool numero = tipo == typeof(decimal) || tipo == typeof(double) || tipo == typeof(float);
                var alineacion = numero || tipo == typeof(int) || tipo == typeof(long) || tipo == typeof(short) ? StiTextHorAlignment.Right : StiTextHorAlignment.Left;
                Texto(cabecera, columnas[i], i * ancho, 0, ancho - 0.2, true, alineacion).Border = new StiBorder { Side = StiBorderSides.Bottom };
                Texto(datos, "{" + fuente + "." + columnas[i] + "}", i * ancho, 0, ancho - 0.2, false, alineacion);
                if (!numero) continue;
                if (pie == null)
                {
                    pie = Banda(p, typeof(StiFooterBand), "Pie" + n, null, Linea + 0.1);
                    Texto(pie, "Totales", 0, 0.1, ancho, true, StiTextHorAlignment.Left);
                }
                var total = Texto(pie, "{Sum(" + fuente + "." + columnas[i] + ")}", i * ancho, 0.1, ancho - 0.2, true, alineacion);
                total.Border = new StiBorder { Side = StiBorderSides.Top };
            }
        }

        private static StiPage PrimeraPagina(StiReport informe)
        {
            return informe.Pages.Count > 0 ? informe.Pages[0] : Pagina(informe, "Page1", 21, 29.7);
        }
        #endregion

        #region Evaluación
        /// <summary>GetValue of a format's text: its expressions replaced by the registered data's values.</summary>
        private static void Evaluar(object sender, StiGetValueEventArgs e)
        {
            var c = (StiComponent)sender;
            var informe = c.Report;
            e.Value = Expresion.Replace(Convert.ToString(e.Value), m =>
            {
                if (m.Groups[1].Success) return Mostrar(Suma(informe, c, m.Groups[1].Value, m.Groups[2].Value));
                if (m.Groups[3].Success) return Mostrar(informe.DataSources[m.Groups[3].Value]?[m.Groups[4].Value]);
                return Mostrar(informe[m.Groups[5].Value]);
            });
        }

        /// <summary>Sum of a column over the rows its band covers (its data band's), else over all the source's rows.</summary>
        private static decimal Suma(StiReport informe, StiComponent c, string fuente, string columna)
        {
            var ds = informe.DataSources[fuente];
            if (ds?.DataTable == null || !ds.DataTable.Columns.Contains(columna)) return 0m;
            var filas = StiMotorInforme.BandaDeDatosDe(c.Parent as StiBand, informe)?.FilasActuales ?? Enumerable.Range(0, ds.Count).ToList();
            decimal suma = 0m;
            foreach (int f in filas.Where(f => f >= 0))
                if (!(ds.DataTable.Rows[f][columna] is DBNull)) suma += Convert.ToDecimal(ds.DataTable.Rows[f][columna], Inv);
            return suma;
        }

        private static string Mostrar(object valor)
        {
            if (valor is DateTime fecha) return fecha.TimeOfDay == TimeSpan.Zero ? fecha.ToString("d") : fecha.ToString("g");
            // Numbers always take the pattern #,##0.## in the current culture, and dates take a
            // short date or date-and-time form. Any text format set on the component is ignored,
            // whereas Stimulsoft formats a text's value with the component's text format.
            if (valor is decimal || valor is double || valor is float) return ((IFormattable)valor).ToString("#,##0.##", CultureInfo.CurrentCulture);
            return Convert.ToString(valor, CultureInfo.CurrentCulture);
        }
        #endregion
    }
}
