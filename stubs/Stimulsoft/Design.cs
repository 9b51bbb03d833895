// Stand-in for the Stimulsoft report designer (Stimulsoft.Report.Design): a plain control holding the
// Report, with Abrir / Guardar buttons that raise the global loading and saving events, and the
// closing event when its form closes. The format is made from the registered data listed on the left:
// Título puts the chosen fields in a title band, Banda de datos a data band over the chosen columns of a
// source (with captions and the totals of its amounts), Quitar takes the chosen band away (Formato.cs);
// Tag gives the chosen text the tag expression typed beside it (evaluated per row, read by the viewer's clicks).
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Stimulsoft.Report.Components;

namespace Stimulsoft.Report.Design
{
    public class StiLoadingObjectEventArgs : EventArgs
    {
        public bool Processed { get; set; }
    }

    public class StiSavingObjectEventArgs : EventArgs
    {
        public bool Processed { get; set; }
        public bool SaveAs { get; set; }
    }

    public delegate void StiLoadingObjectEventHandler(object sender, StiLoadingObjectEventArgs e);

    public delegate void StiSavingObjectEventHandler(object sender, StiSavingObjectEventArgs e);

    public class StiDesignerControl : UserControl
    {
        private StiReport informe;
        private readonly Label lblInforme;
        private readonly ListBox lstDiccionario;
        private readonly ListBox lstFormato;
        private Form formulario;

        public bool ShowToolbarDockStyle { get; set; }
        public bool ShowToolbarTools { get; set; }

        public StiDesignerControl()
        {
            var barra = new Panel { Dock = DockStyle.Top, Height = 30 };
            var abrir = new Button { Text = "Abrir", Location = new Point(2, 3), Width = 70 };
            var guardar = new Button { Text = "Guardar", Location = new Point(74, 3), Width = 70 };
            var vista = new Button { Text = "Vista previa", Location = new Point(146, 3), Width = 90 };
            lblInforme = new Label { AutoSize = true, Location = new Point(244, 8) };
            // Only the global event is raised here, so when no handler sets Processed nothing is
            // opened. The Stimulsoft designer would then show its own open dialog. Assigning
            // Report to its own field reruns the setter so the lists show the current report.
            abrir.Click += (s, e) => { StiOptions.Engine.GlobalEvents.InvokeLoadingReportInDesigner(this, new StiLoadingObjectEventArgs()); Report = informe; };
            // Likewise, when no handler sets Processed nothing is saved, unlike the Stimulsoft
            // designer, which then saves through its own dialog.
            guardar.Click += (s, e) => StiOptions.Engine.GlobalEvents.InvokeSavingReportInDesigner(this, new StiSavingObjectEventArgs());
            vista.Click += (s, e) => { if (informe != null) { informe.Render(); informe.Show(); } };
            var titulo = new Button { Text = "Título", Location = new Point(238, 3), Width = 70 };
            var datos = new Button { Text = "Banda de datos", Location = new Point(310, 3), Width = 110 };
            var quitar = new Button { Text = "Quitar", Location = new Point(422, 3), Width = 70 };
            titulo.Click += (s, e) => Cambiar(() => StiFormato.AgregarTitulo(informe, Elegidos().ToList()));
            datos.Click += (s, e) => Cambiar(AgregarDatos);
            quitar.Click += (s, e) => Cambiar(() => (lstFormato.SelectedItem as StiBand)?.Page.Components.Remove((StiBand)lstFormato.SelectedItem));
            var tag = new TextBox { Location = new Point(494, 5), Width = 260 };
            var ponerTag = new Button { Text = "Tag", Location = new Point(756, 3), Width = 50 };
            ponerTag.Click += (s, e) => { if (lstFormato.SelectedItem is StiText t) { t.Tag = tag.Text; informe.ReportChanged = DateTime.Now; MostrarFormato(); } };
            lblInforme.Location = new Point(812, 8);
            barra.Controls.AddRange(new Control[] { abrir, guardar, vista, titulo, datos, quitar, tag, ponerTag, lblInforme });
            lstDiccionario = new ListBox { Dock = DockStyle.Left, Width = 320, IntegralHeight = false, SelectionMode = SelectionMode.MultiExtended };
            lstFormato = new ListBox { Dock = DockStyle.Fill, IntegralHeight = false, FormattingEnabled = true };
            lstFormato.Format += (s, e) => { if (e.ListItem is StiBand b) e.Value = Descripcion(b); else if (e.ListItem is StiText t) e.Value = "    " + t.Text + (string.IsNullOrEmpty(t.Tag as string) ? "" : "    Tag: " + t.Tag); };
            lstFormato.SelectedIndexChanged += (s, e) => tag.Text = (lstFormato.SelectedItem as StiText)?.Tag as string ?? "";
            Controls.Add(lstFormato);
            Controls.Add(lstDiccionario);
            Controls.Add(barra);
            Report = new StiReport();
        }

        /// <summary>The report being designed (its data sources and variables are listed).</summary>
        public StiReport Report
        {
            get => informe;
            set
            {
                informe = value;
                lblInforme.Text = informe?.ReportName ?? "";
                lstDiccionario.Items.Clear();
                if (informe == null) return;
                foreach (var ds in informe.DataSources)
                {
                    lstDiccionario.Items.Add("Datos: " + ds.Name);
                    foreach (DataColumn c in ds.DataTable?.Columns ?? new DataTable().Columns)
                        lstDiccionario.Items.Add("    " + ds.Name + "." + c.ColumnName);
                }
                foreach (var v in informe.Dictionary.Variables)
                    lstDiccionario.Items.Add("Variable: " + v.Name + " = " + v.Value);
                MostrarFormato();
            }
        }

        /// <summary>The chosen entries of the data list: {source, column} or {variable}.</summary>
        private System.Collections.Generic.IEnumerable<string[]> Elegidos()
        {
            foreach (string item in lstDiccionario.SelectedItems)
                if (item.StartsWith("    ")) yield return item.Trim().Split(new[] { '.' }, 2);
                else if (item.StartsWith("Variable: ")) yield return new[] { item.Substring(10).Split(' ')[0] };
        }

        /// <summary>A data band over the source of the first chosen entry: its chosen columns, or all of them.</summary>
        private void AgregarDatos()
        {
            var fuente = lstDiccionario.SelectedItems.Cast<string>().Select(i => i.StartsWith("Datos: ") ? i.Substring(7) : i.Trim().Split('.')[0]).FirstOrDefault();
            var tabla = fuente == null ? null : informe.DataSources[fuente]?.DataTable;
            if (tabla == null) return;
            var columnas = Elegidos().Where(c => c.Length == 2 && c[0] == fuente).Select(c => c[1]).ToList();
            if (columnas.Count == 0) columnas = tabla.Columns.Cast<DataColumn>().Select(c => c.ColumnName).ToList();
            StiFormato.AgregarDatos(informe, fuente, columnas);
        }

        private void Cambiar(Action cambio)
        {
            if (informe == null) return;
            int antes = informe.GetComponents().Count;
            cambio();
            if (informe.GetComponents().Count != antes) informe.ReportChanged = DateTime.Now;
            MostrarFormato();
        }

        private void MostrarFormato()
        {
            lstFormato.Items.Clear();
            if (informe.PlantillaAjena) lstFormato.Items.Add("Formato hecho fuera de este diseñador: se guarda como vino");
            foreach (var p in informe.Pages)
                foreach (var b in p.Components.OfType<StiBand>())
                {
                    lstFormato.Items.Add(b);
                    lstFormato.Items.AddRange(b.Components.OfType<StiText>().ToArray());
                }
        }

        private static string Descripcion(StiBand b)
        {
            string tipo = b is StiReportTitleBand ? "Título" : b is StiHeaderBand ? "Cabecera" : b is StiDataBand ? "Datos" : b is StiFooterBand ? "Pie" : b.GetType().Name;
            return tipo + (b is StiDataBand d ? " " + d.DataSourceName : "") + ": " +
                string.Join(" | ", b.Components.OfType<StiText>().Select(t => t.Text));
        }

        protected override void OnParentChanged(EventArgs e)
        {
            base.OnParentChanged(e);
            if (formulario != null) formulario.FormClosing -= AlCerrar;
            formulario = FindForm();
            if (formulario != null) formulario.FormClosing += AlCerrar;
        }

        private void AlCerrar(object sender, FormClosingEventArgs e)
        {
            var c = new CancelEventArgs();
            StiOptions.Engine.GlobalEvents.InvokeClosingDesigner(this, c);
            if (c.Cancel) e.Cancel = true;
        }
    }
}
