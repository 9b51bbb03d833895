// Stand-in for the Crystal Reports viewer (CrystalDecisions.Windows.Forms.CrystalReportViewer),
// written from Contabilidad's forms (VerInformes: ReportSource, DisplayGroupTree). It shows the
// data the report was given: each of its tables (Cabecera, Detalle ...) with its rows and columns,
// page by page, and the group tree lists the tables.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    /// <summary>
    /// Unlike Crystal Reports, whose viewer renders the report's designed pages, this stub shows
    /// only the raw tables passed to SetDataSource, each in a read-only grid split into pages of 40
    /// rows; layout, formulas, printing and export are absent.
    /// </summary>
    public class CrystalReportViewer : UserControl
    {
        // Filas por página.
        private const int FilasPorPagina = 40;

        private readonly ToolStrip barra = new ToolStrip();
        private readonly ToolStripButton btnPrimera = new ToolStripButton("|<");
        private readonly ToolStripButton btnAnterior = new ToolStripButton("<");
        private readonly ToolStripLabel lblPagina = new ToolStripLabel();
        private readonly ToolStripButton btnSiguiente = new ToolStripButton(">");
        private readonly ToolStripButton btnUltima = new ToolStripButton(">|");
        private readonly ToolStripLabel lblInforme = new ToolStripLabel();
        private readonly TreeView arbol = new TreeView();
        private readonly Splitter divisor = new Splitter();
        private readonly Label lblTabla = new Label();
        private readonly DataGridView grilla = new DataGridView();

        private readonly List<Pagina> paginas = new List<Pagina>();
        private object reportSource;
        private bool displayGroupTree = true;
        private int actual;

        private sealed class Pagina
        {
            public DataTable Tabla;
            public int Desde;
        }

        public CrystalReportViewer()
        {
            btnPrimera.Click += (s, e) => Mostrar(0);
            btnAnterior.Click += (s, e) => Mostrar(actual - 1);
            btnSiguiente.Click += (s, e) => Mostrar(actual + 1);
            btnUltima.Click += (s, e) => Mostrar(paginas.Count - 1);
            lblInforme.Alignment = ToolStripItemAlignment.Right;
            barra.Items.AddRange(new ToolStripItem[] { btnPrimera, btnAnterior, lblPagina, btnSiguiente, btnUltima, lblInforme });

            arbol.Dock = DockStyle.Left;
            arbol.Width = 180;
            arbol.HideSelection = false;
            arbol.AfterSelect += (s, e) => { if (e.Action != TreeViewAction.Unknown && e.Node.Tag is int) Mostrar((int)e.Node.Tag); };
            divisor.Dock = DockStyle.Left;

            lblTabla.Dock = DockStyle.Top;
            lblTabla.Height = 22;
            lblTabla.TextAlign = ContentAlignment.MiddleLeft;
            lblTabla.Font = new Font(Font, FontStyle.Bold);

            grilla.Dock = DockStyle.Fill;
            grilla.ReadOnly = true;
            grilla.AllowUserToAddRows = false;
            grilla.AllowUserToDeleteRows = false;
            grilla.RowHeadersVisible = false;
            grilla.BackgroundColor = SystemColors.Window;
            grilla.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells;

            barra.Dock = DockStyle.Top;
            Controls.Add(grilla);
            Controls.Add(lblTabla);
            Controls.Add(divisor);
            Controls.Add(arbol);
            Controls.Add(barra);
            Size = new Size(600, 400);
            Cargar();
        }

        // El informe a mostrar (un ReportDocument lleno con SetDataSource).
        public object ReportSource
        {
            get { return reportSource; }
            set { reportSource = value; Cargar(); }
        }

        // Muestra u oculta el árbol de grupos (las tablas del informe).
        public bool DisplayGroupTree
        {
            get { return displayGroupTree; }
            set { displayGroupTree = value; arbol.Visible = value; divisor.Visible = value; }
        }

        private void Cargar()
        {
            paginas.Clear();
            arbol.Nodes.Clear();
            var informe = reportSource as ReportDocument;
            lblInforme.Text = informe == null ? "" : informe.Titulo;
            if (informe != null && informe.Datos != null)
            {
                foreach (DataTable tabla in informe.Datos.Tables)
                {
                    // The group tree here has one node per table, tagged with the index of that
                    // table's first page, instead of the report's group values as in Crystal
                    // Reports.
                    var nodo = arbol.Nodes.Add(tabla.TableName + " (" + tabla.Rows.Count + ")");
                    nodo.Tag = paginas.Count;
                    var desde = 0;
                    do
                    {
                        paginas.Add(new Pagina { Tabla = tabla, Desde = desde });
                        desde += FilasPorPagina;
                    } while (desde < tabla.Rows.Count);
                }
            }
            Mostrar(0);
        }

        private void Mostrar(int indice)
        {
            if (paginas.Count == 0)
            {
                actual = 0;
                grilla.DataSource = null;
                lblTabla.Text = "";
                lblPagina.Text = "Página 0 de 0";
                btnPrimera.Enabled = btnAnterior.Enabled = btnSiguiente.Enabled = btnUltima.Enabled = false;
                return;
            }
            actual = Math.Max(0, Math.Min(indice, paginas.Count - 1));
            var pagina = paginas[actual];
            var hasta = Math.Min(pagina.Desde + FilasPorPagina, pagina.Tabla.Rows.Count);
            var vista = pagina.Tabla.Clone();
            for (var i = pagina.Desde; i < hasta; i++)
                vista.ImportRow(pagina.Tabla.Rows[i]);
            grilla.DataSource = vista;
            lblTabla.Text = pagina.Tabla.TableName + (hasta > pagina.Desde ? "   filas " + (pagina.Desde + 1) + " a " + hasta + " de " + pagina.Tabla.Rows.Count : "   sin filas");
            lblPagina.Text = "Página " + (actual + 1) + " de " + paginas.Count;
            btnPrimera.Enabled = btnAnterior.Enabled = actual > 0;
            btnSiguiente.Enabled = btnUltima.Enabled = actual < paginas.Count - 1;
        }
    }
}
