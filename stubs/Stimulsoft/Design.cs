// Stand-in for the Stimulsoft report designer (Stimulsoft.Report.Design): a plain control holding the
// Report, with Abrir / Guardar buttons that raise the global loading and saving events, and the
// closing event when its form closes.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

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
            abrir.Click += (s, e) => StiOptions.Engine.GlobalEvents.InvokeLoadingReportInDesigner(this, new StiLoadingObjectEventArgs());
            guardar.Click += (s, e) => StiOptions.Engine.GlobalEvents.InvokeSavingReportInDesigner(this, new StiSavingObjectEventArgs());
            vista.Click += (s, e) => { if (informe != null) { informe.Render(); informe.Show(); } };
            barra.Controls.AddRange(new Control[] { abrir, guardar, vista, lblInforme });
            lstDiccionario = new ListBox { Dock = DockStyle.Fill, IntegralHeight = false };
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
                    lstDiccionario.Items.Add("Datos: " + ds.Name);
                foreach (var v in informe.Dictionary.Variables)
                    lstDiccionario.Items.Add("Variable: " + v.Name + " = " + v.Value);
            }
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
