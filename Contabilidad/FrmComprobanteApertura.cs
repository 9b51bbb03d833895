/*
 * Builds the opening journal entry for a year from the previous year's closing balances. On load,
 * the form reads the accounting parameters to pick a default year. The Generar button runs
 * Generar, which stops if the year already has an opening entry. Otherwise it nets debits minus
 * credits per balance-sheet account (Naturaleza 1 or 2) of the prior year, then adds a line on the
 * result account that brings the entry back to balance. All lines are saved through one shared
 * ClsComprobante under a single GUID batch id, and the entry number is reported only when
 * Confirmar accepts that batch.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Comprobante de apertura del año: los saldos de las cuentas de balance (Naturaleza 1 y 2) del
    /// año anterior pasan a un traspaso del 1 de enero (sistema 'A', mes 0) y el resultado del año
    /// anterior a la cuenta de resultado indicada. No se repite si el año ya tiene apertura
    /// (ClsPlandeCuentas.conapertura).
    /// </summary>
    public partial class FrmComprobanteApertura : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Created and read in the Load handler; it supplies the default year and the Foliacion
        /// setting passed to the numbering lookup.
        /// </summary>
        private ClsParametrosCon Parametros;
        /// <summary>
        /// One instance serves the numbering lookup and every saved line, so each line reassigns
        /// every property rather than relying on values left from the line before.
        /// </summary>
        private ClsComprobante Comprobante;

        public FrmComprobanteApertura()
        {
            Load += FrmComprobanteApertura_Load;
            InitializeComponent();
        }

        private void FrmComprobanteApertura_Load(object sender, EventArgs e)
        {
            Parametros = new ClsParametrosCon(MdlVariables.StrCon);
            Comprobante = new ClsComprobante(MdlVariables.StrCon);
            Parametros.Leer();
            // A Periodo of 0 or less means no accounting period is set, so the current calendar
            // year is offered instead.
            TxtAño.Value = Parametros.Periodo > 0 ? Parametros.Periodo : DateTime.Today.Year;
        }

        /// <summary>Graba la apertura del año; devuelve el numero del comprobante (0 si no se grabo).</summary>
        private int Generar()
        {
            int año = TxtAño.Value;
            // Checked before any query so an existing opening entry is never duplicated; nothing
            // is read or saved in that case.
            if (new ClsPlandeCuentas(MdlVariables.StrCon).conapertura(año))
            {
                MdlVariables.Alerta_Msgbox("El año " + año.ToString() + " ya tiene Comprobante de Apertura", "Alerta");
                return 0;
            }
            DataTable saldos = new DataTable();
            using (SqlConnection cnn = new SqlConnection(MdlVariables.StrCon))
            {
                // The balance is debit minus credit, with NULL amounts counted as zero. HAVING
                // drops accounts that net to exactly zero, so they get no line. Joining on periodo
                // as well as cuenta takes each account's nature from the prior year's chart of
                // accounts.
                SqlDataAdapter da = new SqlDataAdapter("SELECT c.cuenta, SUM(ISNULL(c.debe, 0)) - SUM(ISNULL(c.haber, 0)) AS saldo"
                    + " FROM conComprobantes c INNER JOIN conPlanCuentas p ON p.periodo = c.periodo AND p.cuenta = c.cuenta"
                    + " WHERE c.periodo = @anterior AND p.Naturaleza IN (1, 2)"
                    + " GROUP BY c.cuenta HAVING SUM(ISNULL(c.debe, 0)) - SUM(ISNULL(c.haber, 0)) <> 0 ORDER BY c.cuenta", cnn);
                da.SelectCommand.Parameters.AddWithValue("@anterior", año - 1);
                da.Fill(saldos);
            }
            if (saldos.Rows.Count == 0)
            {
                MdlVariables.Alerta_Msgbox("El año " + (año - 1).ToString() + " no tiene saldos", "Alerta");
                return 0;
            }
            // The result line must balance the entry, so it is the negated sum of all balances.
            // Example: balances 1000 and -600 sum to 400, resultado is -400, and the result
            // account gets a 400 credit, giving 1000 debit against 600 + 400 credit.
            decimal resultado = 0m;
            foreach (DataRow s in saldos.Rows)
                resultado -= Conversions.ToDecimal(s["saldo"]);
            // The result account is demanded only when a balancing line is needed; with a zero
            // result the box may stay blank.
            if (resultado != 0m && Strings.Trim(TxtCuentaResultado.Text) == "")
            {
                MdlVariables.Alerta_Msgbox("Ingrese la cuenta del resultado del año anterior", "Alerta");
                return 0;
            }
            if (resultado != 0m)
                saldos.Rows.Add(Strings.Trim(TxtCuentaResultado.Text), resultado);

            DateTime fecha = DateAndTime.DateSerial(año, 1, 1);
            Comprobante.tipo = "3";
            // After this call numero holds the last number for this year and folio setting. Val
            // reads a blank or non-numeric value as 0, so the first entry of a year gets number 1.
            Comprobante.UltimoDocto(año.ToString(), Parametros.Foliacion);
            int numero = Conversions.ToInteger(Conversion.Val(Comprobante.numero)) + 1;
            // Shared by all lines so the whole batch is confirmed as one unit at the end.
            string idinsert = Guid.NewGuid().ToString("N");
            int linea = 0;
            foreach (DataRow s in saldos.Rows)
            {
                decimal saldo = Conversions.ToDecimal(s["saldo"]);
                linea++;
                Comprobante.tipo = "3";
                Comprobante.clasificacion = "0";
                Comprobante.numero = numero.ToString();
                Comprobante.fecha = fecha.ToShortDateString();
                Comprobante.glosa = "Comprobante de Apertura " + año.ToString();
                Comprobante.linea = linea.ToString();
                Comprobante.cuenta = Conversions.ToString(s["cuenta"]);
                // A positive balance becomes a debit and a negative one a credit of its absolute
                // value; e.g. saldo -250.5 gives debe "0" and haber "250.5". Invariant culture
                // keeps the dot as decimal separator whatever the machine's locale.
                Comprobante.debe = (saldo > 0m ? saldo : 0m).ToString(CultureInfo.InvariantCulture);
                Comprobante.haber = (saldo < 0m ? -saldo : 0m).ToString(CultureInfo.InvariantCulture);
                Comprobante.glosa_linea = Comprobante.glosa;
                Comprobante.ctacte = "0";
                Comprobante.item = "0";
                Comprobante.tipo_docto = "0";
                Comprobante.num_docto = "0";
                Comprobante.vencimiento = "";
                Comprobante.analisis = "0";
                Comprobante.uni_negocio = 0L;
                Comprobante.moneda = "0";
                Comprobante.tasa_cambio = "1";
                Comprobante.grupo = "";
                Comprobante.flujo = "";
                Comprobante.Loging = MdlVariables.login_id;
                Comprobante.Fecing = DateTime.Now;
                Comprobante.sistema = "A";
                // The second argument is true only for the first line. If any line fails, the
                // method returns 0 at once and Confirmar is never called for this batch.
                if (!Comprobante.GrabarComprobante(true, linea == 1, idinsert))
                    return 0;
            }
            return Comprobante.Confirmar(idinsert) ? numero : 0;
        }

        private void BtnGenerar_Click(object sender, EventArgs e)
        {
            int numero = Generar();
            // Generar returns 0 whenever it stops early or the batch is not confirmed, so no
            // success message appears in those cases.
            if (numero > 0)
                MdlVariables.Info_Msgbox("Comprobante de Apertura N° " + numero.ToString() + " Generado", "Información");
        }
    }
}
