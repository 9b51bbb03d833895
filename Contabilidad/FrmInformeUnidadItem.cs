/*
 * On load, the form prefills a date range covering the parameter month and fills both ends of the
 * business-unit and item ranges, with the final combos moved to their last entry. It also offers a
 * two-way report layout choice. Printing rejects a start date after the end date and then calls
 * report 28 with the form and the Datos array.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Análisis por U. de Negocio/Item (AnalisisUnidadItem.dll, Informe 28): fechas, cuentas, unidades de negocio, items, informe (1 Por Unidad de Negocio, 2 Por Cuenta) y solo con saldo.
    /// </summary>
    public partial class FrmInformeUnidadItem : DevComponents.DotNetBar.Office2007Form
    {
        public FrmInformeUnidadItem()
        {
            Load += FrmInformeUnidadItem_Load;
            InitializeComponent();
        }

        private void FrmInformeUnidadItem_Load(object sender, EventArgs e)
        {
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            // Math.Max turns a parameter month of 0 into January, so the DateTime constructor
            // never receives month 0.
            DtpDesde.Value = new DateTime(parametros.Periodo, Math.Max(1, parametros.Mes), 1);
            // Adding one month and subtracting one day gives the month's last day. For example,
            // February in a leap year ends on day 29.
            DtpHasta.Value = DtpDesde.Value.AddMonths(1).AddDays(-1);
            ListasInforme.Unidades(CmbUnidadIni, "SIN UNIDAD");
            ListasInforme.Unidades(CmbUnidadFin, "SIN UNIDAD");
            // The final unit starts at the last list entry, so the default range reaches the end
            // of the list.
            CmbUnidadFin.SelectedIndex = CmbUnidadFin.Items.Count - 1;
            ListasInforme.Items(CmbItemIni, "SIN ITEM");
            ListasInforme.Items(CmbItemFin, "SIN ITEM");
            CmbItemFin.SelectedIndex = CmbItemFin.Items.Count - 1;
            CmbCondicion.Items.AddRange(new object[] { "Por Unidad de Negocio", "Por Cuenta" });
            // Index 0 is sent to Datos as 1 (by business unit) and index 1 as 2 (by account).
            CmbCondicion.SelectedIndex = 0;
        }

        /// <summary>Los datos que Informe lee: 0 y 1 fechas, 2 y 3 cuentas, 4 y 5 unidades, 6 y 7 items, 8 informe, 9 solo saldo.</summary>
        public string[] Datos()
        {
            // Dates use the sortable "s" pattern with time zeroed by Date. An empty SelectedValue
            // is sent as "0", and the checkbox is sent as "True" or "False".
            return new string[] {
                DtpDesde.Value.Date.ToString("s"),
                DtpHasta.Value.Date.ToString("s"),
                TxtCuentaIni.Text.Trim(),
                TxtCuentaFin.Text.Trim(),
                Conversions.ToString(CmbUnidadIni.SelectedValue ?? 0),
                Conversions.ToString(CmbUnidadFin.SelectedValue ?? 0),
                Conversions.ToString(CmbItemIni.SelectedValue ?? 0),
                Conversions.ToString(CmbItemFin.SelectedValue ?? 0),
                Conversions.ToString(CmbCondicion.SelectedIndex + 1),
                Conversions.ToString(ChkSoloSaldo.Checked) };
        }

        private void BtnImprimir_Click(object sender, EventArgs e)
        {
            // Only dates are compared, so equal dates (a single day) are accepted. Account text is
            // not validated here.
            if (DtpDesde.Value.Date > DtpHasta.Value.Date)
            {
                MdlVariables.Alerta_Msgbox("La fecha desde no puede ser mayor que la fecha hasta", "Alerta");
                return;
            }

            My.MyProject.Forms.FrmMenuPrincipal.Informe(28, this, Datos());
        }
    }
}
