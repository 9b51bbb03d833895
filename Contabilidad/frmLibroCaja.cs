/*
 * Dialog for the cash book report: loading reads accounting parameters to default the range to the
 * configured period's month, and printing rejects an inverted range before handing report 23 and
 * this form to the main menu.
 */
using System;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>
    /// Libro de Caja (LibroDeCaja.dll, Informe 23): fechas, RUT del cliente o proveedor (0 todos), libro (0 caja,
    /// 1 ingresos, 2 egresos), membrete y folio desde.
    /// </summary>
    public partial class frmLibroCaja : DevComponents.DotNetBar.Office2007Form
    {
        public frmLibroCaja()
        {
            Load += frmLibroCaja_Load;
            InitializeComponent();
        }

        private void frmLibroCaja_Load(object sender, EventArgs e)
        {
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            // Math.Max turns month 0 into January, so Mes 0 starts the range on the first of
            // January of Periodo.
            DtpDesde.Value = new DateTime(parametros.Periodo, Math.Max(1, parametros.Mes), 1);
            // The last day of the start month, e.g. a start on the first of April gives the
            // thirtieth.
            DtpHasta.Value = DtpDesde.Value.AddMonths(1).AddDays(-1);
            CmbLibro.Items.AddRange(new object[] { "Libro de Caja", "Libro de Ingresos", "Libro de Egresos" });
            CmbLibro.SelectedIndex = 0;
        }

        private void BtnImprimir_Click(object sender, EventArgs e)
        {
            // Only the date parts are compared, so equal days with different times pass.
            if (DtpDesde.Value.Date > DtpHasta.Value.Date)
            {
                MdlVariables.Alerta_Msgbox("La fecha desde no puede ser mayor que la fecha hasta", "Alerta");
                return;
            }

            My.MyProject.Forms.FrmMenuPrincipal.Informe(23, this);
        }
    }
}
