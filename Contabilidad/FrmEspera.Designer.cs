using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmWait2 : DevComponents.DotNetBar.Office2007Form
    {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.Label1 = new System.Windows.Forms.Label();
            this.SuspendLayout();
            this.Label1.Name = "Label1";
            this.Label1.Text = "Generando Archivo. Espere un Momento ....";
            this.Label1.Dock = DockStyle.Fill;
            this.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.Controls.Add(this.Label1);
            this.ClientSize = new System.Drawing.Size(320, 80);
            this.FormBorderStyle = FormBorderStyle.FixedToolWindow;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.ControlBox = false;
            this.TopMost = true;
            this.ShowInTaskbar = false;
            this.Name = "FrmWait2";
            this.Text = "Espere";
            this.ResumeLayout(false);
        }

        internal Label Label1;
    }

    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmWait3 : DevComponents.DotNetBar.Office2007Form
    {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.Label1 = new System.Windows.Forms.Label();
            this.SuspendLayout();
            this.Label1.Name = "Label1";
            this.Label1.Dock = DockStyle.Fill;
            this.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.Controls.Add(this.Label1);
            this.ClientSize = new System.Drawing.Size(380, 80);
            this.FormBorderStyle = FormBorderStyle.FixedToolWindow;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.ControlBox = false;
            this.TopMost = true;
            this.ShowInTaskbar = false;
            this.Name = "FrmWait3";
            this.Text = "Espere";
            this.ResumeLayout(false);
        }

        public Label Label1;
    }

    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmConteo : DevComponents.DotNetBar.Office2007Form
    {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.CircularProgress1 = new DevComponents.DotNetBar.Controls.CircularProgress();
            this.SuspendLayout();
            this.CircularProgress1.Name = "CircularProgress1";
            this.CircularProgress1.Location = new System.Drawing.Point(20, 25);
            this.CircularProgress1.Size = new System.Drawing.Size(260, 30);
            this.Controls.Add(this.CircularProgress1);
            this.ClientSize = new System.Drawing.Size(300, 80);
            this.FormBorderStyle = FormBorderStyle.FixedToolWindow;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.ControlBox = false;
            this.TopMost = true;
            this.ShowInTaskbar = false;
            this.Name = "FrmConteo";
            this.Text = "Procesando";
            this.ResumeLayout(false);
        }

        public DevComponents.DotNetBar.Controls.CircularProgress CircularProgress1;
    }
}
