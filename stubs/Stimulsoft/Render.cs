// Stand-in for the Stimulsoft report engine: the renderer. For each enabled page it lays its bands out
// top to bottom (page header and footer on every page, data bands over the rows of their data source
// with their header bands again at the top of each page they continue on,
// groups broken on their condition, headers and footers around them), raises the components' events
// (BeforePrint, GetValue, GetTag, AfterPrint, the bands' BeginRender/Rendering/EndRender) and leaves
// the rendered pages, made of positioned copies of the components, in RenderedPages.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Dictionary;

namespace Stimulsoft.Report
{
    /// <summary>
    /// Lays out each enabled page band by band, raising the components' events, as a reduced
    /// renderer. No band grows or shrinks with its content; each keeps its designed height. Groups
    /// are always sorted ascending on their condition, and sort entries count only when they name a
    /// column of the source's table. A report with no pages prints its registered tables, whereas
    /// Stimulsoft would produce no pages.
    /// </summary>
    internal class StiMotorInforme
    {
        private readonly StiReport informe;
        private StiPage plantilla;
        private StiPage actual;
        private StiMargins margenes;
        private List<StiBand> cabeceras;
        private List<StiBand> pies;
        private List<StiComponent> sueltos;
        private double y;
        private double limite;
        private bool paginaConContenido;
        private bool saltoPendiente;
        private List<StiBand> repetidas;

        public StiMotorInforme(StiReport informe)
        {
            this.informe = informe;
        }

        public void Renderizar()
        {
            foreach (var ds in informe.DataSources.ToArray())
            {
                ds.Report = informe;
                ds.Conectar(informe);
            }
            foreach (var a in informe.AggregateFunctions ?? new object[0])
                (a as StiAggregateFunctionService)?.Init();
            informe.InvokeBeginRender();
            foreach (var pagina in informe.Pages.ToArray())
            {
                if (!pagina.Enabled) continue;
                var copia = (StiPage)pagina.Clone();
                copia.Report = informe;
                copia.InvokeBeforePrint();
                if (!copia.Enabled) continue;
                RenderizarPagina(pagina);
                copia.InvokeAfterPrint();
            }
            if (informe.Pages.Count == 0)
                RenderizarDatosRegistrados();
            int total = informe.RenderedPages.Count;
            informe.PonerNumeroPagina(total, total);
            informe.InvokeEndRender();
        }

        /// <summary>The data source a data band walks (by its DataSourceName).</summary>
        internal static StiDataSource FuenteDe(StiDataBand banda, StiReport informe)
        {
            if (banda == null || string.IsNullOrEmpty(banda.DataSourceName)) return null;
            return (informe ?? banda.Report)?.DataSources[banda.DataSourceName];
        }

        /// <summary>The data band a band belongs to (itself, or the data band its group or header section prints).</summary>
        internal static StiDataBand BandaDeDatosDe(StiBand banda, StiReport informe)
        {
            if (banda == null) return null;
            if (banda is StiDataBand d) return d;
            StiContainer contenedor = banda.Parent ?? banda.Page;
            if (contenedor == null && informe != null)
                foreach (var p in informe.Pages)
                    if (p.Components.Contains(banda)) { contenedor = p; break; }
            if (contenedor == null) return null;
            var lista = contenedor.Components;
            int i = lista.IndexOf(banda);
            if (i < 0) return null;
            if (banda is StiGroupFooterBand || banda is StiFooterBand)
            {
                for (int j = i - 1; j >= 0; j--)
                    if (lista[j] is StiDataBand db) return db;
                    else if (!(lista[j] is StiGroupFooterBand || lista[j] is StiFooterBand)) break;
                return null;
            }
            for (int j = i + 1; j < lista.Count; j++)
                if (lista[j] is StiDataBand db) return db;
                else if (!(lista[j] is StiGroupHeaderBand || lista[j] is StiHeaderBand)) break;
            return null;
        }

        private void RenderizarPagina(StiPage pagina)
        {
            plantilla = pagina;
            var bandas = pagina.Components.OfType<StiBand>().ToList();
            margenes = pagina.Margins;
            if (margenes == null)
            {
                double ancho = bandas.Count == 0 ? pagina.PageWidth : bandas.Max(b => b.Left + b.Width);
                double m = Math.Max(0, (pagina.PageWidth - ancho) / 2);
                margenes = new StiMargins(m, m, m, m);
            }
            cabeceras = bandas.Where(b => b is StiPageHeaderBand).ToList();
            pies = bandas.Where(b => b is StiPageFooterBand).ToList();
            sueltos = pagina.Components.Where(c => !(c is StiBand)).ToList();
            bandas = bandas.Where(b => !(b is StiPageHeaderBand || b is StiPageFooterBand)).ToList();

            pagina.InvokeBeginRender();
            NuevaPagina();
            int i = 0;
            while (i < bandas.Count)
            {
                var b = bandas[i];
                if (b is StiHeaderBand || b is StiGroupHeaderBand || b is StiDataBand)
                {
                    var encabezados = new List<StiBand>();
                    var grupos = new List<StiGroupHeaderBand>();
                    int j = i;
                    while (j < bandas.Count && (bandas[j] is StiHeaderBand || bandas[j] is StiGroupHeaderBand))
                    {
                        if (bandas[j] is StiGroupHeaderBand g) grupos.Add(g); else encabezados.Add(bandas[j]);
                        j++;
                    }
                    if (j < bandas.Count && bandas[j] is StiDataBand datos)
                    {
                        j++;
                        var piesGrupo = new List<StiGroupFooterBand>();
                        var piesDatos = new List<StiBand>();
                        while (j < bandas.Count && (bandas[j] is StiGroupFooterBand || bandas[j] is StiFooterBand))
                        {
                            if (bandas[j] is StiGroupFooterBand gf) piesGrupo.Add(gf); else piesDatos.Add(bandas[j]);
                            j++;
                        }
                        RenderizarSeccion(encabezados, grupos, datos, piesGrupo, piesDatos);
                    }
                    else
                    {
                        for (int k = i; k < j; k++) ImprimirBanda(bandas[k]);
                    }
                    i = j;
                }
                else
                {
                    ImprimirBanda(b);
                    i++;
                }
            }
            CerrarPagina();
            pagina.InvokeEndRender();
        }

        private void RenderizarSeccion(List<StiBand> encabezados, List<StiGroupHeaderBand> grupos, StiDataBand datos, List<StiGroupFooterBand> piesGrupo, List<StiBand> piesDatos)
        {
            if (!datos.Enabled) return;
            var ds = FuenteDe(datos, informe);
            var filas = PorGrupos(FilasDe(datos, informe), ds, grupos);
            if (filas.Count == 0)
            {
                datos.FilasActuales = filas;
                datos.InvokeBeginRender();
                foreach (var h in encabezados)
                    if (h is StiHeaderBand hb && hb.PrintIfEmpty) ImprimirBanda(h);
                datos.InvokeEndRender();
                datos.FilasActuales = null;
                return;
            }

            datos.FilasActuales = filas;
            Posicionar(ds, filas.FirstOrDefault());
            datos.InvokeBeginRender();
            foreach (var h in encabezados) ImprimirBanda(h);
            // Every header of the section is repeated at the top of each page the data continues
            // on, whatever its PrintOnAllPages setting, which Stimulsoft checks before repeating a
            // header.
            repetidas = encabezados;
            Grupo(0, filas, ds, grupos, datos, piesGrupo);
            repetidas = null;
            datos.FilasActuales = filas;
            if (filas.Count > 0) Posicionar(ds, filas[filas.Count - 1]);
            foreach (var f in piesDatos) ImprimirBanda(f);
            datos.InvokeEndRender();
            datos.FilasActuales = null;
            if (ds != null) ds.Position = 0;
        }

        private void Grupo(int nivel, List<int> filas, StiDataSource ds, List<StiGroupHeaderBand> grupos, StiDataBand datos, List<StiGroupFooterBand> piesGrupo)
        {
            if (nivel == grupos.Count)
            {
                foreach (int fila in filas)
                {
                    Posicionar(ds, fila);
                    foreach (var g in grupos) g.InvokeRendering();
                    datos.InvokeRendering();
                    informe.InvokeRendering();
                    ImprimirBanda(datos);
                }
                return;
            }
            var cabecera = grupos[nivel];
            int k = grupos.Count - 1 - nivel;
            var pie = k < piesGrupo.Count ? piesGrupo[k] : null;
            foreach (var tramo in Tramos(filas, ds, cabecera))
            {
                cabecera.FilasActuales = tramo;
                datos.FilasActuales = tramo;
                Posicionar(ds, tramo[0]);
                cabecera.InvokeBeginRender();
                ImprimirBanda(cabecera);
                Grupo(nivel + 1, tramo, ds, grupos, datos, piesGrupo);
                cabecera.FilasActuales = tramo;
                datos.FilasActuales = tramo;
                Posicionar(ds, tramo[tramo.Count - 1]);
                if (pie != null)
                {
                    pie.FilasActuales = tramo;
                    ImprimirBanda(pie);
                    pie.FilasActuales = null;
                }
                cabecera.InvokeEndRender();
            }
            cabecera.FilasActuales = null;
        }

        /// <summary>Rows a data band prints: its data source's rows in its sort order that pass its filter.</summary>
        internal static List<int> FilasDe(StiDataBand datos, StiReport informe)
        {
            var ds = FuenteDe(datos, informe);
            if (ds == null && string.IsNullOrEmpty(datos.DataSourceName))
                return new List<int> { -1 };
            var filas = Ordenar(ds, datos.Sort);
            if (ds == null) return filas;
            int guarda = ds.Position;
            var pasan = new List<int>();
            foreach (int f in filas)
            {
                ds.Position = f;
                if (datos.PasaFiltro()) pasan.Add(f);
            }
            ds.Position = guarda;
            return pasan;
        }

        /// <summary>Rows ordered by their groups' conditions (outermost first, ascending); within a group they keep their order.</summary>
        private static List<int> PorGrupos(List<int> filas, StiDataSource ds, List<StiGroupHeaderBand> grupos)
        {
            if (ds == null || grupos.Count == 0) return filas;
            var claves = filas.ToDictionary(f => f, f => { Posicionar(ds, f); return grupos.Select(g => g.ValorGrupo() is object v && !(v is DBNull) ? v : null).ToArray(); });
            var ordenadas = filas.OrderBy(f => 0);
            for (int n = 0; n < grupos.Count; n++) { int k = n; ordenadas = ordenadas.ThenBy(f => claves[f][k], new ComparadorValores()); }
            return ordenadas.ToList();
        }

        /// <summary>Consecutive runs of rows with the same group condition.</summary>
        private static List<List<int>> Tramos(List<int> filas, StiDataSource ds, StiGroupHeaderBand cabecera)
        {
            var tramos = new List<List<int>>();
            List<int> tramo = null;
            object anterior = null;
            foreach (int fila in filas)
            {
                Posicionar(ds, fila);
                object valor = cabecera.ValorGrupo();
                if (tramo == null || !MismoValor(anterior, valor))
                {
                    tramo = new List<int>();
                    tramos.Add(tramo);
                }
                tramo.Add(fila);
                anterior = valor;
            }
            return tramos;
        }

        private static bool MismoValor(object a, object b)
        {
            if (a is DBNull) a = null;
            if (b is DBNull) b = null;
            if (Equals(a, b)) return true;
            if (a == null || b == null) return false;
            return a.ToString() == b.ToString();
        }

        private static List<int> Ordenar(StiDataSource ds, string[] orden)
        {
            var filas = Enumerable.Range(0, ds?.Count ?? 0).ToList();
            if (ds?.DataTable == null || orden == null || orden.Length < 2) return filas;
            IOrderedEnumerable<int> ordenadas = null;
            for (int i = 0; i + 1 < orden.Length; i += 2)
            {
                int col = ds.DataTable.Columns.IndexOf(orden[i + 1]);
                if (col < 0) continue;
                bool desc = string.Equals(orden[i], "DESC", StringComparison.OrdinalIgnoreCase);
                Func<int, object> clave = f => ds.DataTable.Rows[f][col] is DBNull ? null : ds.DataTable.Rows[f][col];
                var comparador = new ComparadorValores();
                if (ordenadas == null)
                    ordenadas = desc ? filas.OrderByDescending(clave, comparador) : filas.OrderBy(clave, comparador);
                else
                    ordenadas = desc ? ordenadas.ThenByDescending(clave, comparador) : ordenadas.ThenBy(clave, comparador);
            }
            return ordenadas == null ? filas : ordenadas.ToList();
        }

        private class ComparadorValores : IComparer<object>
        {
            public int Compare(object a, object b)
            {
                if (a == null) return b == null ? 0 : -1;
                if (b == null) return 1;
                if (a is IComparable c && a.GetType() == b.GetType()) return c.CompareTo(b);
                return string.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture);
            }
        }

        private static void Posicionar(StiDataSource ds, int fila)
        {
            if (ds != null && fila >= 0) ds.Position = fila;
        }

        private void NuevaPagina()
        {
            actual = new StiPage
            {
                Name = plantilla.Name,
                Guid = plantilla.Guid,
                PageWidth = plantilla.PageWidth,
                PageHeight = plantilla.PageHeight,
                PaperSize = plantilla.PaperSize,
                Orientation = plantilla.Orientation,
                Margins = margenes,
                Watermark = plantilla.Watermark,
                Border = plantilla.Border,
                Brush = plantilla.Brush,
                Report = informe
            };
            informe.RenderedPages.Add(actual);
            int n = informe.RenderedPages.Count;
            informe.PonerNumeroPagina(n, n);
            plantilla.InvokeColumnBeginRender();
            if (sueltos.Count > 0)
            {
                var pseudo = new StiContainer();
                pseudo.Components.AddRange(sueltos);
                ColocarComponentes(pseudo, margenes.Left, margenes.Top);
            }
            y = margenes.Top;
            saltoPendiente = false;
            foreach (var c in cabeceras) ImprimirFija(c);
            limite = plantilla.PageHeight - margenes.Bottom - pies.Where(p => p.Enabled).Sum(p => p.Height);
            paginaConContenido = false;
        }

        private void CerrarPagina()
        {
            y = plantilla.PageHeight - margenes.Bottom - pies.Where(p => p.Enabled).Sum(p => p.Height);
            foreach (var p in pies) ImprimirFija(p);
            plantilla.InvokeColumnEndRender();
        }

        private void ImprimirFija(StiBand banda)
        {
            if (!banda.Enabled) return;
            var copia = (StiBand)banda.Clone();
            copia.Report = informe;
            copia.InvokeBeforePrint();
            if (!copia.Enabled) return;
            ColocarComponentes(banda, margenes.Left + banda.Left, y);
            y += banda.Height;
            copia.InvokeAfterPrint();
        }

        private void ImprimirBanda(StiBand banda)
        {
            if (!banda.Enabled) return;
            var copia = (StiBand)banda.Clone();
            copia.Report = informe;
            copia.InvokeBeforePrint();
            if (!copia.Enabled) return;
            var dinamica = banda as StiDynamicBand;
            if (paginaConContenido && (saltoPendiente || y + banda.Height > limite || (dinamica != null && dinamica.NewPageBefore)))
            {
                CerrarPagina();
                NuevaPagina();
                var encabezados = repetidas;
                repetidas = null;
                foreach (var h in encabezados ?? new List<StiBand>()) ImprimirBanda(h);
                repetidas = encabezados;
            }
            saltoPendiente = false;
            ColocarComponentes(banda, margenes.Left + banda.Left, y);
            y += banda.Height;
            paginaConContenido = true;
            if (dinamica != null && dinamica.NewPageAfter) saltoPendiente = true;
            copia.InvokeAfterPrint();
        }

        private void ColocarComponentes(StiContainer contenedor, double x0, double y0)
        {
            foreach (var c in contenedor.Components.ToArray())
            {
                if (c == null || !c.Enabled || c is StiBand) continue;
                var k = (StiComponent)c.Clone();
                k.Report = informe;
                k.InvokeBeforePrint();
                if (!k.Enabled) continue;
                if (k is StiSimpleText t)
                {
                    var e = t.InvokeGetValue();
                    t.Text = e.Value?.ToString();
                    if (e.StoreToPrinted)
                        informe.AgregarPendiente((StiSimpleText)c, t);
                }
                k.InvokeTags();
                k.Page = actual;
                k.Parent = actual;
                k.ClientRectangle = new RectangleD(x0 + c.Left, y0 + c.Top, c.Width, c.Height);
                actual.Components.Add(k);
                k.InvokeAfterPrint();
                if (c is StiContainer cc)
                    ColocarComponentes(cc, x0 + c.Left, y0 + c.Top);
            }
        }

        /// <summary>
        /// A loaded template that the stand-in cannot read has no pages: its registered data is listed
        /// instead, one table after another (column names, then one line per row).
        /// </summary>
        private void RenderizarDatosRegistrados()
        {
            var tablas = informe.DataSources.Where(d => d.DataTable != null && d.DataTable.Columns.Count > 0).ToList();
            plantilla = new StiPage { Name = "Page1", PageWidth = 21.59, PageHeight = 27.94 };
            var unidad = Units.StiUnit.GetUnitFromReportUnit(informe.ReportUnit).Factor;
            double f = (100d / 2.54d) / unidad;
            plantilla.PageWidth *= f;
            plantilla.PageHeight *= f;
            margenes = new StiMargins(1 * f, 1 * f, 1 * f, 1 * f);
            cabeceras = new List<StiBand>();
            pies = new List<StiBand>();
            sueltos = new List<StiComponent>();
            NuevaPagina();
            double ancho = plantilla.PageWidth - margenes.Left - margenes.Right;
            double alto = 0.5 * f;
            ImprimirLinea(new[] { informe.ReportName ?? "" }, ancho, alto, true);
            foreach (var ds in tablas)
            {
                var cols = ds.DataTable.Columns.Cast<DataColumn>().Select(c => c.ColumnName).ToArray();
                ImprimirLinea(new[] { ds.Name }, ancho, alto, true);
                ImprimirLinea(cols, ancho, alto, true);
                for (int i = 0; i < ds.Count; i++)
                {
                    ds.Position = i;
                    ImprimirLinea(cols.Select(c => informe.ToString(ds[c])).ToArray(), ancho, alto, false);
                }
                ds.Position = 0;
            }
            CerrarPagina();
        }

        private void ImprimirLinea(string[] textos, double ancho, double alto, bool negrita)
        {
            if (y + alto > limite && paginaConContenido)
            {
                CerrarPagina();
                NuevaPagina();
            }
            double w = ancho / Math.Max(1, textos.Length);
            for (int i = 0; i < textos.Length; i++)
            {
                var t = new StiText
                {
                    Name = "Text" + (i + 1),
                    Text = textos[i],
                    Report = informe,
                    Page = actual,
                    Parent = actual,
                    ClientRectangle = new RectangleD(margenes.Left + i * w, y, w, alto),
                    Font = new System.Drawing.Font("Arial", 7f, negrita ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular)
                };
                actual.Components.Add(t);
            }
            y += alto;
            paginaConContenido = true;
        }
    }
}
