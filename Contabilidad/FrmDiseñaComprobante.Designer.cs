using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmDiseñaComprobante : DevComponents.DotNetBar.Office2007Form
    {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.designerControl1 = new Stimulsoft.Report.Design.StiDesignerControl();
            this.SuspendLayout();
            this.designerControl1.Dock = DockStyle.Fill;
            this.designerControl1.Name = "designerControl1";
            this.designerControl1.ShowToolbarDockStyle = true;
            this.designerControl1.ShowToolbarTools = true;
            this.Controls.Add(this.designerControl1);
            this.ClientSize = new System.Drawing.Size(990, 562);
            this.Name = "FrmDiseñaComprobante";
            this.Text = "Diseñador de Comprobante";
            this.ResumeLayout(false);
        }

        internal Stimulsoft.Report.Design.StiDesignerControl designerControl1;
    }
}
