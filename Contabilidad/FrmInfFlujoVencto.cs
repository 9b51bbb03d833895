using System;

namespace Contabilidad
{
    /// <summary>
    /// Filtros del informe Flujo de Vencimientos de Documentos (Reports/ConFlujoVencimientos, Informe 25): fecha de control,
    /// rango de cuentas y de ruts, orden (Condicion 2 por rut, 3 por cuenta) y los dias de los tramos T1 a T5;
    /// FrmMenuPrincipal.Informe los lee.
    /// </summary>
    public partial class FrmInfFlujoVencto
    {
        public FrmInfFlujoVencto()
        {
            Load += FrmInfFlujoVencto_Load;
            InitializeComponent();
        }

        private void FrmInfFlujoVencto_Load(object sender, EventArgs e)
        {
            DtpFecIni.Value = DateTime.Today;
            CmbCondicion.SelectedIndex = 0;
        }

        private void BtnInforme_Click(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmMenuPrincipal.Informe(25, this);
        }
    }
}
