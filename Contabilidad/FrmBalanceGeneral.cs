using System;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>
    /// Balance General (ConBalanceGeneral.dll, Informe 22): fechas desde y hasta, unidad de negocio inicial y final y
    /// sucursal. El visor abre el Libro Mayor de la cuenta en que se hace doble clic.
    /// </summary>
    public partial class FrmBalanceGeneral : DevComponents.DotNetBar.Office2007Form
    {
        public FrmBalanceGeneral()
        {
            Load += FrmBalanceGeneral_Load;
            InitializeComponent();
        }

        private void FrmBalanceGeneral_Load(object sender, EventArgs e)
        {
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            DtpDesde.Value = new DateTime(parametros.Periodo, 1, 1);
            DtpHasta.Value = new DateTime(parametros.Periodo, Math.Max(1, parametros.Mes), 1).AddMonths(1).AddDays(-1);
            ListasInforme.Unidades(CmbUnidadIni, "TODAS", -1);
            ListasInforme.Unidades(CmbUnidadFin, "TODAS", -1);
            ListasInforme.Sucursales(CmbSucursal);
        }

        private void BtnImprimir_Click(object sender, EventArgs e)
        {
            if (DtpDesde.Value.Date > DtpHasta.Value.Date)
            {
                MdlVariables.Alerta_Msgbox("La fecha desde no puede ser mayor que la fecha hasta", "Alerta");
                return;
            }

            My.MyProject.Forms.FrmMenuPrincipal.Informe(22, this);
        }
    }
}
