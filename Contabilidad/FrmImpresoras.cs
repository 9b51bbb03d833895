using System;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>
    /// Eleccion de impresora (clsImpresionDTE): lista las impresoras instaladas; al aceptar deja el
    /// nombre elegido en Tag (Tag null al cancelar).
    /// </summary>
    public partial class FrmImpresoras : DevComponents.DotNetBar.Office2007Form
    {
        public FrmImpresoras()
        {
            Load += FrmImpresoras_Load;
            InitializeComponent();
        }

        private void FrmImpresoras_Load(object sender, EventArgs e)
        {
            Tag = null;
            CmbImpresoras.Items.Clear();
            foreach (string impresora in PrinterSettings.InstalledPrinters)
                CmbImpresoras.Items.Add(impresora);
            if (CmbImpresoras.Items.Count > 0)
                CmbImpresoras.SelectedIndex = 0;
        }

        private void BtnAceptar_Click(object sender, EventArgs e)
        {
            Tag = CmbImpresoras.SelectedIndex >= 0 ? CmbImpresoras.Text : null;
            Close();
        }

        private void BtnCancelar_Click(object sender, EventArgs e)
        {
            Tag = null;
            Close();
        }
    }
}
