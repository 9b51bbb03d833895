/*
 * Turns one month's fee receipts into a single transfer voucher and then flags those receipts with
 * the voucher's number. Load reads the accounting parameters, and Centralizar reads them again
 * before it checks that the gross, withholding and net accounts are set. Documentos fetches the
 * receipts through ClsHonEncabezado, their amounts are summed, and Linea writes each voucher line
 * on one shared ClsComprobante under a single idinsert key. Receipts are marked only after
 * Confirmar succeeds, either one by one or for the whole month, depending on porDocumento.
 * BtnGenerar_Click passes the form's fields to Centralizar and reports the voucher number.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Centralización de las boletas de honorarios de un mes: las boletas aún no contabilizadas
    /// (ClsHonEncabezado.Honorarios) pasan a un comprobante de traspaso con el bruto al debe de la
    /// cuenta honctabruto y la retención y el líquido al haber de honctaretencion y honctaliquido
    /// (ClsParametrosCon); el líquido va en una línea por boleta (RUT y número) si se pide por
    /// documento. Grabado el comprobante, las boletas quedan marcadas con él
    /// (ClsComprobante.MarcaCentralizadoHON / MarcaCentralizadoHONPorDoc).
    /// </summary>
    public partial class FrmCentralizacionHonorarios : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Set only in Load, so Centralizar needs the form to have loaded first; before that this
        /// field is null.
        /// </summary>
        private ClsParametrosCon Parametros;

        public FrmCentralizacionHonorarios()
        {
            Load += FrmCentralizacionHonorarios_Load;
            InitializeComponent();
        }

        private void FrmCentralizacionHonorarios_Load(object sender, EventArgs e)
        {
            Parametros = new ClsParametrosCon(MdlVariables.StrCon);
            Parametros.Leer();
            // A stored period of zero or less falls back to the current year.
            TxtPeriodo.Value = Parametros.Periodo > 0 ? Parametros.Periodo : DateTime.Today.Year;
            ListasInforme.Meses(CmbMes, Parametros.Mes);
            DtpFecha.Value = DateTime.Today;
            TxtGlosa.Text = "Centralización Honorarios";
        }

        /// <summary>Las boletas del mes sin contabilizar.</summary>
        private DataTable Documentos(int periodo, int mes)
        {
            var filtro = new Dictionary<string, string>();
            // Every filter value is passed as a string; the date range keys both get today's date
            // in the current culture's short format.
            filtro["tipo"] = "1";
            filtro["periodo"] = periodo.ToString();
            filtro["mes"] = mes.ToString();
            filtro["FecIni"] = DateTime.Today.ToShortDateString();
            filtro["FecFin"] = DateTime.Today.ToShortDateString();
            filtro["Estado"] = "1";
            filtro["Contabilizado"] = "2";
            filtro["porfecdoc"] = "0";
            filtro["unineg"] = "0";
            filtro["origen"] = "0";
            var honorarios = new ClsHonEncabezado(MdlVariables.StrCon);
            DataSet ds = honorarios.Honorarios(filtro);
            // A DataSet with no tables becomes an empty table, so the caller's row count check
            // reports "no receipts" instead of throwing.
            return ds.Tables.Count > 0 ? ds.Tables[0] : new DataTable();
        }

        /// <summary>
        /// Fills the line fields of the shared voucher and writes one line; amounts are formatted
        /// with the invariant culture, so the decimal separator is a dot whatever the user's
        /// locale.
        /// </summary>
        private static void Linea(ClsComprobante comprobante, int linea, string cuenta, decimal debe, decimal haber, string glosa,
            string rut, string numero, bool encabezado, string idinsert)
        {
            comprobante.linea = linea.ToString();
            comprobante.cuenta = cuenta;
            comprobante.debe = debe.ToString(CultureInfo.InvariantCulture);
            comprobante.haber = haber.ToString(CultureInfo.InvariantCulture);
            comprobante.glosa_linea = glosa;
            comprobante.ctacte = rut;
            comprobante.item = "0";
            comprobante.tipo_docto = "0";
            comprobante.num_docto = numero;
            comprobante.vencimiento = "";
            comprobante.analisis = "0";
            comprobante.uni_negocio = 0;
            comprobante.GrabarComprobante(true, encabezado, idinsert);
        }

        /// <summary>
        /// Genera y graba el comprobante del mes y marca las boletas; devuelve el número del
        /// comprobante (0 si no hay boletas o faltan las cuentas de honorarios en parámetros).
        /// </summary>
        public int Centralizar(int periodo, int mes, DateTime fecha, string glosa, bool porDocumento)
        {
            // Reading again picks up parameter changes made after the form was opened.
            Parametros.Leer();
            if (Strings.Trim(Parametros.honctabruto) == "" || Strings.Trim(Parametros.honctaretencion) == "" || Strings.Trim(Parametros.honctaliquido) == "")
            {
                MdlVariables.Alerta_Msgbox("Debe definir las cuentas de honorarios en parámetros", "Alerta");
                return 0;
            }
            DataTable documentos = Documentos(periodo, mes);
            if (documentos.Rows.Count == 0)
            {
                MdlVariables.Alerta_Msgbox("No hay boletas por centralizar", "Alerta");
                return 0;
            }
            // For example, receipts with gross 100000 and 50000, withholding 10750 and 5375, and
            // net 89250 and 44625 give one debit of 150000, a withholding credit of 16125 and a
            // net credit of 133875.
            decimal bruto = 0m, retencion = 0m, liquido = 0m;
            foreach (DataRow fila in documentos.Rows)
            {
                bruto += Conversions.ToDecimal(fila["monto_bruto"]);
                retencion += Conversions.ToDecimal(fila["monto_retencion"]);
                liquido += Conversions.ToDecimal(fila["monto_total"]);
            }

            var comprobante = new ClsComprobante(MdlVariables.StrCon);
            comprobante.tipo = "3";
            comprobante.UltimoDocto(fecha.Year.ToString(), Parametros.Foliacion);
            // Val of an empty or non-numeric last number is 0, so the first voucher of a year and
            // foliation gets number 1.
            int numero = Conversions.ToInteger(Conversion.Val(comprobante.numero)) + 1;
            comprobante.clasificacion = "0";
            comprobante.numero = numero.ToString();
            comprobante.fecha = fecha.ToShortDateString();
            comprobante.glosa = glosa;
            comprobante.moneda = "0";
            comprobante.tasa_cambio = "1";
            comprobante.grupo = "";
            comprobante.flujo = "";
            comprobante.Loging = MdlVariables.login_id;
            comprobante.Fecing = DateTime.Now;
            comprobante.sistema = "HON";
            // The same key goes to every Linea call and to Confirmar, tying all lines of this run
            // together.
            string idinsert = Guid.NewGuid().ToString("N");
            int linea = 1;
            Linea(comprobante, linea, Parametros.honctabruto, bruto, 0m, glosa, "0", "0", true, idinsert);
            if (retencion != 0m)
                Linea(comprobante, ++linea, Parametros.honctaretencion, 0m, retencion, glosa, "0", "0", false, idinsert);
            if (porDocumento)
            {
                // Each receipt gets its own credit line, with the RUT as current account and the
                // receipt number as document number.
                foreach (DataRow fila in documentos.Rows)
                    Linea(comprobante, ++linea, Parametros.honctaliquido, 0m, Conversions.ToDecimal(fila["monto_total"]),
                        "Boleta " + Conversions.ToString(fila["numero"]), Conversions.ToString(fila["rut"]), Conversions.ToString(fila["numero"]), false, idinsert);
            }
            else
                Linea(comprobante, ++linea, Parametros.honctaliquido, 0m, liquido, glosa, "0", "0", false, idinsert);
            // If Confirmar fails, nothing is marked and 0 is returned, so the click handler shows
            // no message.
            if (!comprobante.Confirmar(idinsert))
                return 0;

            if (porDocumento)
            {
                // Marks each receipt by number, origin, type and RUT with voucher type 3, which
                // matches comprobante.tipo.
                foreach (DataRow fila in documentos.Rows)
                    comprobante.MarcaCentralizadoHONPorDoc(3, numero, fecha.ToShortDateString(), periodo, mes,
                        Conversions.ToInteger(fila["numero"]), Conversions.ToInteger(fila["origen"]), Conversions.ToInteger(fila["tipo"]),
                        Conversions.ToInteger(fila["rut"]));
            }
            else
                comprobante.MarcaCentralizadoHON(3, numero, fecha.ToShortDateString(), periodo, mes);
            return numero;
        }

        private void BtnGenerar_Click(object sender, EventArgs e)
        {
            // SelectedIndex is zero-based, so adding 1 gives the month number; with nothing
            // selected (-1) the month passed is 0.
            int numero = Centralizar(TxtPeriodo.Value, CmbMes.SelectedIndex + 1, DtpFecha.Value.Date, TxtGlosa.Text, ChkPorDocumento.Checked);
            // Zero means an alert was already shown or Confirmar failed, so no success message is
            // shown.
            if (numero > 0)
                MdlVariables.Info_Msgbox("Comprobante de Traspaso N° " + numero.ToString() + " Generado", "Información");
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
