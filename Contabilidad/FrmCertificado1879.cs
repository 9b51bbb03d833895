/*
 * Prints the fee certificate N° 1879 for one year by calling FrmMenuPrincipal.Informe with report
 * 29 and this form. On load, the period comes from the stored accounting parameters and falls back
 * to the current year when that value is not positive.
 */
using System;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>
    /// Certificado sobre honorarios N° 1879 de un año: el informe CertificadoHonorarios1879.dll
    /// (FrmMenuPrincipal.Informe 29) con el periodo elegido.
    /// </summary>
    public partial class FrmCertificado1879 : DevComponents.DotNetBar.Office2007Form
    {
        public FrmCertificado1879()
        {
            Load += FrmCertificado1879_Load;
            InitializeComponent();
        }

        private void FrmCertificado1879_Load(object sender, EventArgs e)
        {
            ClsParametrosCon parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            TxtPeriodo.Value = parametros.Periodo > 0 ? parametros.Periodo : DateTime.Today.Year;
        }

        private void BtnImprimir_Click(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmMenuPrincipal.Informe(29, this);
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
