// Stand-in for the Stimulsoft report viewer (Stimulsoft.Report.Viewer) and printing: draws the rendered
// pages of a report (texts at their places, borders, lines), page by page, raises ClickComponent /
// DoubleClickComponent with the clicked component and Close; prints the same drawing.
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Units;

namespace Stimulsoft.Report
{
    /// <summary>Draws a rendered page: origin in pixels, escala = pixels per hundredth of an inch.</summary>
    internal static class StiDibujo
    {
        public static void DibujarPagina(System.Drawing.Graphics g, StiPage pagina, StiReport informe, float x0, float y0, float escala, float zoomFuente)
        {
            double factor = StiUnit.GetUnitFromReportUnit(informe.ReportUnit).Factor * escala;
            // Only texts, simple and rich texts, horizontal lines and line primitives get their
            // content drawn; point primitives get nothing, and any other component (image,
            // barcode, chart, shape) gets only its border. Stimulsoft renders the content of those
            // components.
            foreach (var c in pagina.Components)
            {
                var r = Rect(c.ClientRectangle, factor, x0, y0);
                if (c is StiText t)
                    DibujarTexto(g, t, r, zoomFuente);
                else if (c is StiSimpleText st)
                    using (var f = new Font("Arial", 8f * zoomFuente))
                        g.DrawString(st is StiRichText ? TextoRtf(st.Text) : st.Text ?? "", f, Brushes.Black, r);
                else if (c is StiHorizontalLinePrimitive hl)
                    using (var p = new Pen(hl.Color, (float)Math.Max(1, hl.Size * zoomFuente)))
                        g.DrawLine(p, r.Left, r.Top, r.Right, r.Top);
                else if (c is StiLinePrimitive lp)
                    using (var p = new Pen(lp.Color, (float)Math.Max(1, lp.Size * zoomFuente)))
                        g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height);
                else if (!(c is StiPointPrimitive))
                    DibujarBorde(g, c.Border, r, zoomFuente);
            }
        }

        /// <summary>The plain text of a rich text's RTF (its braces may come written as __LP__ / __RP__).</summary>
        private static string TextoRtf(string rtf)
        {
            using (var caja = new RichTextBox { Rtf = (rtf ?? "").Replace("__LP__", "{").Replace("__RP__", "}") })
                return caja.Text;
        }

        public static RectangleF Rect(RectangleD r, double factor, float x0, float y0)
        {
            return new RectangleF((float)(x0 + r.X * factor), (float)(y0 + r.Y * factor), (float)(r.Width * factor), (float)(r.Height * factor));
        }

        private static void DibujarTexto(System.Drawing.Graphics g, StiText t, RectangleF r, float zoomFuente)
        {
            var fondo = t.Brush?.ToColor() ?? Color.Transparent;
            if (fondo.A > 0)
                using (var b = new SolidBrush(fondo)) g.FillRectangle(b, r);
            var formato = new StringFormat();
            switch (t.HorAlignment)
            {
                case StiTextHorAlignment.Center: formato.Alignment = StringAlignment.Center; break;
                case StiTextHorAlignment.Right: formato.Alignment = StringAlignment.Far; break;
                default: formato.Alignment = StringAlignment.Near; break;
            }
            switch (t.VertAlignment)
            {
                case StiVertAlignment.Center: formato.LineAlignment = StringAlignment.Center; break;
                case StiVertAlignment.Bottom: formato.LineAlignment = StringAlignment.Far; break;
                default: formato.LineAlignment = StringAlignment.Near; break;
            }
            if (t.TextOptions == null || !t.TextOptions.WordWrap) formato.FormatFlags |= StringFormatFlags.NoWrap;
            formato.Trimming = StringTrimming.None;
            var fuente = t.Font ?? new Font("Arial", 8f);
            var color = t.TextBrush?.ToColor() ?? Color.Black;
            if (color.A == 0) color = Color.Black;
            using (var f = new Font(fuente.FontFamily, Math.Max(1f, fuente.SizeInPoints * zoomFuente), fuente.Style, GraphicsUnit.Point))
            using (var b = new SolidBrush(color))
                g.DrawString(t.Text ?? "", f, b, r, formato);
            DibujarBorde(g, t.Border, r, zoomFuente);
        }

        private static void DibujarBorde(System.Drawing.Graphics g, StiBorder borde, RectangleF r, float zoomFuente)
        {
            if (borde == null || borde.Side == StiBorderSides.None || borde.Style == StiPenStyle.None) return;
            using (var p = new Pen(borde.Color, (float)Math.Max(1, borde.Size * zoomFuente)))
            {
                if ((borde.Side & StiBorderSides.Top) != 0) g.DrawLine(p, r.Left, r.Top, r.Right, r.Top);
                if ((borde.Side & StiBorderSides.Bottom) != 0) g.DrawLine(p, r.Left, r.Bottom, r.Right, r.Bottom);
                if ((borde.Side & StiBorderSides.Left) != 0) g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom);
                if ((borde.Side & StiBorderSides.Right) != 0) g.DrawLine(p, r.Right, r.Top, r.Right, r.Bottom);
            }
        }
    }

    internal static class StiImpresion
    {
        public static void Imprimir(StiReport informe, bool mostrarDialogo, PrinterSettings ajustes)
        {
            using (var doc = new PrintDocument())
            {
                doc.PrinterSettings = ajustes ?? new PrinterSettings();
                doc.DocumentName = informe.ReportName ?? "";
                if (mostrarDialogo)
                    using (var dlg = new PrintDialog { Document = doc, AllowSomePages = true })
                        if (dlg.ShowDialog() != DialogResult.OK) return;
                int desde = 1, hasta = informe.RenderedPages.Count;
                var ps = doc.PrinterSettings;
                if (ps.FromPage > 0 && ps.ToPage >= ps.FromPage)
                {
                    desde = ps.FromPage;
                    hasta = Math.Min(hasta, ps.ToPage);
                }
                int actual = desde;
                doc.PrintPage += (s, e) =>
                {
                    // In points, 0.72 per hundredth of an inch, as the viewer draws in pixels at 0.96: Mono's
                    // printer Graphics places its texts in points whatever its PageUnit, and draws fonts at 96/72 of their size.
                    e.Graphics.PageUnit = GraphicsUnit.Point;
                    if (actual <= hasta && actual - 1 < informe.RenderedPages.Count)
                        StiDibujo.DibujarPagina(e.Graphics, informe.RenderedPages[actual - 1], informe, 0, 0, 0.72f, 0.75f);
                    actual++;
                    e.HasMorePages = actual <= hasta;
                };
                if (hasta >= desde) doc.Print();
            }
        }
    }
}

namespace Stimulsoft.Report.Viewer
{
    public enum StiPageViewMode
    {
        SinglePage,
        Continuous,
        MultiplePages
    }

    /// <summary>Shows the rendered pages of Report, one at a time, with page and zoom buttons.</summary>
    public class StiViewerControl : UserControl
    {
        private StiReport informe;
        private int pagina;
        private double zoom = 1d;
        private readonly Panel barra;
        private readonly Label lblPagina;
        private readonly Panel marco;
        private readonly LienzoPagina lienzo;

        public event EventHandler Close;
        public event EventHandler ClickComponent;
        public event EventHandler DoubleClickComponent;

        /// <summary>
        /// ShowEditor, ShowOpen and ShowZoom are stored but never read, so the toolbar is always
        /// the same: no open or editor button, and the zoom buttons always shown. In Stimulsoft
        /// these properties hide or show the matching toolbar buttons.
        /// </summary>
        public bool ShowEditor { get; set; } = true;
        public bool IsEditorActivated { get; set; }
        public bool ShowOpen { get; set; } = true;
        public bool ShowZoom { get; set; } = true;
        public bool IgnoreApplyStyle { get; set; }
        /// <summary>
        /// PageViewMode is stored but never read: this viewer always shows a single page at a time.
        /// Stimulsoft lays pages out continuously or side by side according to this mode.
        /// </summary>
        public StiPageViewMode PageViewMode { get; set; }

        public StiViewerControl()
        {
            barra = new Panel { Dock = DockStyle.Top, Height = 30 };
            var botones = new[]
            {
                Boton("Imprimir", (s, e) => { if (informe != null) informe.Print(true, new PrinterSettings()); }),
                Boton("|<", (s, e) => IrA(0)),
                Boton("<", (s, e) => IrA(pagina - 1)),
                Boton(">", (s, e) => IrA(pagina + 1)),
                Boton(">|", (s, e) => IrA(int.MaxValue)),
                Boton("-", (s, e) => Zoom = Math.Max(0.2, zoom - 0.1)),
                Boton("+", (s, e) => Zoom = Math.Min(4, zoom + 0.1)),
                Boton("Cerrar", (s, e) => Close?.Invoke(this, EventArgs.Empty))
            };
            int x = 2;
            foreach (var b in botones)
            {
                b.Location = new Point(x, 3);
                barra.Controls.Add(b);
                x += b.Width + 2;
            }
            lblPagina = new Label { AutoSize = true, Location = new Point(x + 8, 8) };
            barra.Controls.Add(lblPagina);
            marco = new Panel { Dock = DockStyle.Fill, AutoScroll = true, BackColor = Color.Gray };
            lienzo = new LienzoPagina(this) { Location = new Point(10, 10), BackColor = Color.White };
            marco.Controls.Add(lienzo);
            Controls.Add(marco);
            Controls.Add(barra);
        }

        private static Button Boton(string texto, EventHandler clic)
        {
            var b = new Button { Text = texto, Width = texto.Length > 2 ? 64 : 30, Height = 24 };
            b.Click += clic;
            return b;
        }

        /// <summary>The report whose rendered pages are shown (rendered here if it was not yet).</summary>
        public StiReport Report
        {
            get => informe;
            set
            {
                if (informe != null) informe.RefrescarVisor -= Refrescar;
                informe = value;
                pagina = 0;
                if (informe != null)
                {
                    if (!informe.IsRendered && informe.RenderedPages.Count == 0) informe.Render();
                    informe.RefrescarVisor += Refrescar;
                }
                Ajustar();
            }
        }

        public double Zoom
        {
            get => zoom;
            set
            {
                zoom = value <= 0 ? 1d : value;
                Ajustar();
            }
        }

        /// <summary>The captions are already in Spanish: nothing to translate.</summary>
        public void Localize() { }

        private void Refrescar(object sender, EventArgs e) => Ajustar();

        private void IrA(int n)
        {
            int total = informe?.RenderedPages.Count ?? 0;
            pagina = Math.Max(0, Math.Min(n, total - 1));
            Ajustar();
        }

        internal StiPage PaginaActual => informe != null && pagina < informe.RenderedPages.Count ? informe.RenderedPages[pagina] : null;

        internal float Escala => (float)(zoom * 0.96d);

        private void Ajustar()
        {
            var p = PaginaActual;
            int total = informe?.RenderedPages.Count ?? 0;
            lblPagina.Text = total == 0 ? "Sin páginas" : "Página " + (pagina + 1) + " de " + total + "   Zoom " + Math.Round(zoom * 100) + "%";
            if (p != null)
            {
                double factor = StiUnit.GetUnitFromReportUnit(informe.ReportUnit).Factor * Escala;
                lienzo.Size = new Size((int)(p.PageWidth * factor) + 1, (int)(p.PageHeight * factor) + 1);
            }
            lienzo.Invalidate();
        }

        internal StiComponent ComponenteEn(Point punto)
        {
            var p = PaginaActual;
            if (p == null) return null;
            double factor = StiUnit.GetUnitFromReportUnit(informe.ReportUnit).Factor * Escala;
            for (int i = p.Components.Count - 1; i >= 0; i--)
            {
                var c = p.Components[i];
                if (StiDibujo.Rect(c.ClientRectangle, factor, 0, 0).Contains(punto)) return c;
            }
            return null;
        }

        internal void OnClicComponente(StiComponent c)
        {
            ClickComponent?.Invoke(c, EventArgs.Empty);
        }

        internal void OnDobleClicComponente(StiComponent c)
        {
            DoubleClickComponent?.Invoke(c, EventArgs.Empty);
        }

        private class LienzoPagina : Control
        {
            private readonly StiViewerControl visor;

            public LienzoPagina(StiViewerControl visor)
            {
                this.visor = visor;
                SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint, true);
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                base.OnPaint(e);
                var p = visor.PaginaActual;
                if (p != null)
                    StiDibujo.DibujarPagina(e.Graphics, p, visor.informe, 0, 0, visor.Escala, (float)visor.zoom);
            }

            protected override void OnMouseClick(MouseEventArgs e)
            {
                base.OnMouseClick(e);
                var c = visor.ComponenteEn(e.Location);
                if (c != null) visor.OnClicComponente(c);
            }

            protected override void OnMouseDoubleClick(MouseEventArgs e)
            {
                base.OnMouseDoubleClick(e);
                var c = visor.ComponenteEn(e.Location);
                if (c != null) visor.OnDobleClicComponente(c);
            }
        }
    }
}
