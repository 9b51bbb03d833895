/*
 * Shows one account's ledger for a date range and a running balance. The Load handler, Imprimir
 * and the button all end in Consultar, which binds the result of Mayor to the grid and then labels
 * and formats its columns. Mayor runs three queries on one connection: the account description,
 * the opening balance and the lines in the range. It writes the description into LblDescripcion,
 * and Consultar reads that label for the window title, so the title must be set after Mayor.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Libro Mayor de una cuenta: las lineas de los comprobantes (conComprobantes) de la cuenta entre dos fechas, con el
    /// saldo anterior del periodo y el saldo linea a linea. El visor del Balance General llama a Imprimir con los datos de
    /// la linea en que se hizo doble clic: cuenta, fecha desde y fecha hasta.
    /// </summary>
    public partial class FrmLibroMayor : DevComponents.DotNetBar.Office2007Form
    {
        public FrmLibroMayor()
        {
            Load += FrmLibroMayor_Load;
            InitializeComponent();
        }

        private void FrmLibroMayor_Load(object sender, EventArgs e)
        {
            // When Imprimir sets the account before the form is shown, Load returns here and keeps
            // the dates Imprimir chose instead of the period defaults.
            if (TxtCuenta.Text != "")
                return;
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            DtpDesde.Value = new DateTime(parametros.Periodo, 1, 1);
            // Last day of the parameter month. For Periodo 2024 and Mes 3, 1 March plus one month
            // minus one day is 31 March. A Mes of 0 or less is raised to 1, giving 31 January.
            DtpHasta.Value = new DateTime(parametros.Periodo, Math.Max(1, parametros.Mes), 1).AddMonths(1).AddDays(-1);
        }

        /// <summary>Datos: 0 cuenta, 1 fecha desde, 2 fecha hasta (dd/MM/yyyy o yyyyMMdd); sin fechas, el periodo en curso.</summary>
        public void Imprimir(string[] Datos)
        {
            TxtCuenta.Text = Datos[0].Trim();
            // Both dates must parse. If either one fails, neither is used.
            if (Datos.Length >= 3 && LeerFecha(Datos[1]) != DateTime.MinValue && LeerFecha(Datos[2]) != DateTime.MinValue)
            {
                DtpDesde.Value = LeerFecha(Datos[1]);
                DtpHasta.Value = LeerFecha(Datos[2]);
            }
            else
            {
                FrmLibroMayor_Load(this, EventArgs.Empty);
            }

            Consultar();
        }

        private static DateTime LeerFecha(string texto)
        {
            DateTime fecha;
            if (texto == null)
                return DateTime.MinValue;
            // The exact formats are tried first with the invariant culture, so "05/03/2024" and
            // "20240305" both give 5 March 2024. Other text falls back to the current culture, and
            // MinValue means no date.
            if (DateTime.TryParseExact(texto.Trim(), new[] { "dd/MM/yyyy", "yyyyMMdd" }, CultureInfo.InvariantCulture, DateTimeStyles.None, out fecha))
                return fecha;
            if (DateTime.TryParse(texto.Trim(), out fecha))
                return fecha;
            return DateTime.MinValue;
        }

        private void BtnConsultar_Click(object sender, EventArgs e)
        {
            // Only the button checks for an empty account. Imprimir calls Consultar without this
            // check.
            if (TxtCuenta.Text.Trim() == "")
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar la cuenta", "Alerta");
                return;
            }

            Consultar();
        }

        private void Consultar()
        {
            // .Date drops the time of day from both pickers before the query.
            DgvMayor.DataSource = Mayor(TxtCuenta.Text.Trim(), DtpDesde.Value.Date, DtpHasta.Value.Date);
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            // Headers are set by position. They match the seven selected columns plus the saldo
            // column that Mayor adds, eight in all.
            string[] titulos = { "Fecha", "Tipo", "Número", "Línea", "Glosa", "Debe", "Haber", "Saldo" };
            for (int i = 0; i < titulos.Length; i++)
                DgvMayor.Columns[i].HeaderText = titulos[i];
            foreach (string columna in new[] { "debe", "haber", "saldo" })
                DgvMayor.Columns[columna].DefaultCellStyle.Format = parametros.PermitirDecimales ? "N2" : "N0";
            DgvMayor.Columns["glosa_linea"].Width = 260;
            Text = "Libro Mayor " + TxtCuenta.Text.Trim() + " " + LblDescripcion.Text;
        }

        /// <summary>
        /// Las lineas de la cuenta entre desde y hasta (periodo del año de desde), precedidas del saldo anterior (lo
        /// movido en el periodo antes de desde); saldo = saldo anterior + debe - haber, linea a linea.
        /// </summary>
        public DataTable Mayor(string cuenta, DateTime desde, DateTime hasta)
        {
            var tabla = new DataTable("Mayor");
            decimal saldo = 0;
            using (var cnn = new SqlConnection(MdlVariables.StrCon))
            {
                cnn.Open();
                var cmd = new SqlCommand("SELECT descripcion FROM conPlanCuentas WHERE periodo = @periodo AND cuenta = @cuenta", cnn);
                cmd.Parameters.AddWithValue("@periodo", desde.Year);
                cmd.Parameters.AddWithValue("@cuenta", cuenta);
                LblDescripcion.Text = Conversions.ToString(cmd.ExecuteScalar());

                // Only rows of desde's year that fall before desde are summed, and ISNULL turns an
                // empty sum into 0.
                cmd = new SqlCommand("SELECT ISNULL(SUM(debe - haber), 0) FROM conComprobantes WHERE periodo = @periodo AND cuenta = @cuenta AND fecha < @desde", cnn);
                cmd.Parameters.AddWithValue("@periodo", desde.Year);
                cmd.Parameters.AddWithValue("@cuenta", cuenta);
                cmd.Parameters.AddWithValue("@desde", desde);
                saldo = Conversions.ToDecimal(cmd.ExecuteScalar());

                // ISNULL keeps DBNull out of the running sum. The ORDER BY fixes the order in
                // which the balance builds up.
                cmd = new SqlCommand("SELECT fecha, tipo, numero, linea, glosa_linea, ISNULL(debe, 0) AS debe, ISNULL(haber, 0) AS haber" +
                                     " FROM conComprobantes WHERE periodo = @periodo AND cuenta = @cuenta AND fecha >= @desde AND fecha <= @hasta" +
                                     " ORDER BY fecha, tipo, numero, linea", cnn);
                // The period is desde.Year here too, so a range that crosses into another year
                // returns only desde's year.
                cmd.Parameters.AddWithValue("@periodo", desde.Year);
                cmd.Parameters.AddWithValue("@cuenta", cuenta);
                cmd.Parameters.AddWithValue("@desde", desde);
                cmd.Parameters.AddWithValue("@hasta", hasta);
                new SqlDataAdapter(cmd).Fill(tabla);
            }

            // Saldo is added after Fill because the query returns no such column.
            tabla.Columns.Add("saldo", typeof(decimal));
            // The opening row leaves fecha, tipo, numero and linea as DBNull. It is inserted at
            // index 0, so the loop below starts at 1.
            DataRow anterior = tabla.NewRow();
            anterior["glosa_linea"] = "SALDO ANTERIOR";
            anterior["debe"] = 0;
            anterior["haber"] = 0;
            anterior["saldo"] = saldo;
            tabla.Rows.InsertAt(anterior, 0);
            // With an opening balance of 1000, a line with debe 200 gives 1200, and a following
            // line with haber 500 gives 700.
            for (int i = 1; i < tabla.Rows.Count; i++)
            {
                saldo = saldo + Conversions.ToDecimal(tabla.Rows[i]["debe"]) - Conversions.ToDecimal(tabla.Rows[i]["haber"]);
                tabla.Rows[i]["saldo"] = saldo;
            }

            return tabla;
        }
    }
}
