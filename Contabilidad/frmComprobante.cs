/*
 * Edits one accounting voucher: a header with type, number, date and narrative, plus a grid of
 * lines holding account, debit, credit and document fields, all read and written through
 * ClsComprobante. Load builds the helper objects, resets the form and, when Tag holds a numeric
 * type and number, reads that voucher with Cargar. The fields nuevo, eliminado, loging and
 * fechaLeida carry state from reading to saving, and fechaLeida is the stored date used for the
 * old month check and the cross-year cleanup. Grabar validates accounts, line count, balance and
 * closed months before writing any line, then writes every line under one idinsert and confirms.
 * Cargar, Grabar and Recuperar each rewrite Tag with the current type, number and date, and
 * Totales recomputes the footer after every load, reset and cell edit.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Ingreso de comprobantes contables (conComprobantes) por ClsComprobante: lee, graba (lineas a
    /// conComprobantesTmp y Confirmar), elimina y muestra los comprobantes eliminados. Tag trae
    /// {tipo, numero, linea, fecha, ...} cuando se abre un comprobante ya grabado (grilla de
    /// comprobantes, informe, pipe); sin Tag el formulario parte con un comprobante nuevo.
    /// </summary>
    public partial class frmComprobante : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Set by the caller before Load. It makes Cargar read from the deleted tables, shows
        /// BtnRecuperar, makes Eliminar remove the voucher permanently and blocks BtnGuardar.
        /// </summary>
        public bool eliminado;
        /// <summary>
        /// Grabar calls Marcar only when this is true and centralizacionPagos is not null.
        /// </summary>
        public bool generacentralizacion;
        public string tipocentralizacion = "";
        /// <summary>La centralizacion de pagos que abrio este comprobante (se marca al grabar).</summary>
        internal FrmCentralizacionPagos centralizacionPagos;

        private ClsComprobante Comprobante;
        private ClsParametrosCon Parametros;
        private ClsPlandeCuentas Cuenta;
        /// <summary>
        /// True until a voucher is read or saved. It decides whether Grabar assigns or checks a
        /// number, which login is stored, and whether Eliminar does anything.
        /// </summary>
        private bool nuevo = true;
        /// <summary>
        /// The user recorded on the voucher as read. A resave keeps it, so the user who entered the
        /// voucher is not replaced.
        /// </summary>
        private string loging = "";
        /// <summary>
        /// The voucher date as stored. Grabar compares its year with the new date's year.
        /// </summary>
        private DateTime fechaLeida;

        public frmComprobante()
        {
            Load += frmComprobante_Load;
            InitializeComponent();
        }

        private void frmComprobante_Load(object sender, EventArgs e)
        {
            Comprobante = new ClsComprobante(MdlVariables.StrCon);
            Parametros = new ClsParametrosCon(MdlVariables.StrCon);
            Cuenta = new ClsPlandeCuentas(MdlVariables.StrCon);
            // Must run before Limpiar and the Tag branch, because Totales uses PermitirDecimales
            // and the default period comes from Parametros.Periodo.
            Parametros.Leer();
            CmbTipo.Items.Clear();
            CmbTipo.Items.AddRange(new object[] { "1 - Ingreso", "2 - Egreso", "3 - Traspaso" });
            // Index 2 is "3 - Traspaso". Throughout the form the voucher type is SelectedIndex +
            // 1.
            CmbTipo.SelectedIndex = 2;
            Limpiar();
            // Tag: tipo, numero, linea, fecha (el periodo es el año de la fecha)
            if (Tag is string[])
            {
                string[] datos = (string[])Tag;
                // A Tag with fewer than two items, or with a non-numeric type or number, leaves
                // the form on a new voucher.
                if (datos.Length >= 2 && Information.IsNumeric(datos[0]) && Information.IsNumeric(datos[1]))
                {
                    int periodo = Parametros.Periodo;
                    // A fourth item that parses as a date replaces the configured period with that
                    // date's year.
                    if (datos.Length >= 4 && Information.IsDate(datos[3]))
                        periodo = Conversions.ToDate(datos[3]).Year;
                    Cargar(Conversions.ToInteger(datos[0]), Conversions.ToInteger(datos[1]), periodo);
                }
            }
        }

        private void Limpiar()
        {
            nuevo = true;
            loging = "";
            TxtNumero.Text = "";
            TxtGlosa.Text = "";
            DtpFecha.Value = DateTime.Today;
            DgvLineas.Rows.Clear();
            // Depends on eliminado, so a form opened for deleted vouchers shows that state even
            // before anything is loaded.
            LblEstado.Text = eliminado ? "Comprobante Eliminado" : "Nuevo Comprobante";
            BtnRecuperar.Visible = eliminado;
            Totales();
        }

        /// <summary>Lee el comprobante (o el eliminado) y llena encabezado y lineas.</summary>
        private bool Cargar(int tipo, int numero, int periodo)
        {
            // tipo and numero are passed by ref, so the values left after the read are the ones
            // used for TxtNumero, the line query and Tag.
            bool leido = eliminado ? Comprobante.LeerComprobanteEliminado(ref tipo, ref numero, periodo)
                                   : Comprobante.LeerComprobante(ref tipo, ref numero, periodo);
            if (!leido)
            {
                MdlVariables.Alerta_Msgbox("Comprobante no existe", "Alerta");
                return false;
            }
            // Maps the stored type back to a combo position by subtracting one, the reverse of
            // SelectedIndex + 1.
            CmbTipo.SelectedIndex = Conversions.ToInteger(Comprobante.tipo) - 1;
            TxtNumero.Text = numero.ToString();
            fechaLeida = Conversions.ToDate(Comprobante.fecha);
            DtpFecha.Value = fechaLeida;
            TxtGlosa.Text = Comprobante.glosa;
            loging = Comprobante.Loging;
            nuevo = false;
            DgvLineas.Rows.Clear();
            // The lines come from a separate stored procedure. Fill opens and closes the
            // connection, and the using block disposes it.
            using (SqlConnection cnn = new SqlConnection(MdlVariables.StrCon))
            {
                SqlDataAdapter da = new SqlDataAdapter(eliminado ? "sp_conComprobantesDeleted_Sel" : "sp_conComprobantes_Sel", cnn);
                da.SelectCommand.CommandType = CommandType.StoredProcedure;
                da.SelectCommand.Parameters.AddWithValue("@tipo", tipo);
                da.SelectCommand.Parameters.AddWithValue("@numero", numero);
                da.SelectCommand.Parameters.AddWithValue("@periodo", periodo);
                DataTable lineas = new DataTable();
                da.Fill(lineas);
                foreach (DataRow fila in lineas.Rows)
                {
                    // Values are added in the grid's column order from the designer. A null due
                    // date shows as an empty cell.
                    DgvLineas.Rows.Add(fila["cuenta"], fila["descripcion"], fila["debe"], fila["haber"], fila["glosa_linea"],
                        fila["ctacte"], fila["item"], fila["tipo_docto"], fila["num_docto"],
                        Information.IsDBNull(fila["vencimiento"]) ? "" : Conversions.ToDate(fila["vencimiento"]).ToShortDateString(),
                        fila["analisis"], fila["uni_negocio"]);
                }
            }
            if (eliminado)
                LblEstado.Text = "Eliminado por " + Comprobante.logEliminado + " el " + Comprobante.fecEliminado.ToShortDateString();
            else
                LblEstado.Text = "Ingresado por " + loging;
            BtnRecuperar.Visible = eliminado;
            // Rewrites Tag so that anything reading it later sees the type, the number, "0" and
            // the date, with the fifth slot null.
            Tag = new string[] { tipo.ToString(), numero.ToString(), "0", fechaLeida.ToShortDateString(), null };
            Totales();
            return true;
        }

        /// <summary>
        /// Turns a cell into an amount. DBNull, null or non-numeric text gives 0, for example "abc"
        /// gives 0 and "1500" gives 1500.
        /// </summary>
        private static decimal Valor(object celda)
        {
            if (Information.IsDBNull(celda) || Information.IsNothing(celda) || !Information.IsNumeric(celda))
                return 0m;
            return Conversions.ToDecimal(celda);
        }

        /// <summary>
        /// Same guards as Valor, but returns the whole number as text. An empty or non-numeric cell
        /// gives "0".
        /// </summary>
        private static string Entero(object celda)
        {
            if (Information.IsDBNull(celda) || Information.IsNothing(celda) || !Information.IsNumeric(celda))
                return "0";
            return Conversions.ToLong(celda).ToString();
        }

        private void Totales()
        {
            decimal debe = 0m, haber = 0m;
            foreach (DataGridViewRow fila in DgvLineas.Rows)
            {
                // Rows with a blank account are skipped here and in Grabar, so a half-filled line
                // never counts toward the totals.
                if (fila.IsNewRow || Strings.Trim(Conversions.ToString(fila.Cells["cuenta"].Value)) == "") continue;
                debe += Valor(fila.Cells["debe"].Value);
                haber += Valor(fila.Cells["haber"].Value);
            }
            // With decimals allowed, 1500.5 shows with two decimals; otherwise it is rounded to a
            // whole number.
            string N = Parametros != null && Parametros.PermitirDecimales ? "N2" : "N0";
            TxtTotalDebe.Text = debe.ToString(N);
            TxtTotalHaber.Text = haber.ToString(N);
            // Zero when the voucher is balanced; positive when debits exceed credits.
            TxtDiferencia.Text = (debe - haber).ToString(N);
        }

        /// <summary>True si el mes de la fecha esta cerrado (ConPeriodos); tambien revisa los comprobantes importados.</summary>
        internal static bool MesCerrado(ClsParametrosCon Parametros, DateTime fecha)
        {
            // The year must be set before Leer_Periodo. If no period can be read, the month counts
            // as open.
            Parametros.agno = fecha.Year.ToString();
            if (!Parametros.Leer_Periodo()) return false;
            bool[] meses = { Parametros.mes01, Parametros.mes02, Parametros.mes03, Parametros.mes04, Parametros.mes05, Parametros.mes06,
                             Parametros.mes07, Parametros.mes08, Parametros.mes09, Parametros.mes10, Parametros.mes11, Parametros.mes12 };
            // The month maps to a zero-based index, so March checks meses[2].
            if (meses[fecha.Month - 1])
            {
                MdlVariables.Alerta_Msgbox("Mes Cerrado", "Alerta");
                return true;
            }
            return false;
        }

        /// <summary>
        /// Graba el comprobante: cada linea con GrabarComprobante bajo un mismo idinsert y luego
        /// Confirmar. Un comprobante nuevo sin numero toma el siguiente (UltimoDocto).
        /// </summary>
        private bool Grabar()
        {
            // Only the date part is kept, and the period is its year.
            DateTime fecha = DtpFecha.Value.Date;
            int periodo = fecha.Year;
            string tipo = (CmbTipo.SelectedIndex + 1).ToString();
            decimal debe = 0m, haber = 0m;
            int lineas = 0;
            foreach (DataGridViewRow fila in DgvLineas.Rows)
            {
                if (fila.IsNewRow || Strings.Trim(Conversions.ToString(fila.Cells["cuenta"].Value)) == "") continue;
                Cuenta.Periodo = periodo;
                Cuenta.Cuenta = Strings.Trim(Conversions.ToString(fila.Cells["cuenta"].Value));
                // Every filled account must pass Leer(4) in the new date's year before anything is
                // written.
                if (!Cuenta.Leer(4))
                {
                    MdlVariables.Alerta_Msgbox("Cuenta " + Cuenta.Cuenta + " no existe o no es de imputación", "Alerta");
                    return false;
                }
                debe += Valor(fila.Cells["debe"].Value);
                haber += Valor(fila.Cells["haber"].Value);
                lineas++;
            }
            if (lineas < 2)
            {
                MdlVariables.Alerta_Msgbox("Ingrese al menos dos líneas", "Alerta");
                return false;
            }
            // 100 debit against 100 credit passes. 100 against 90 fails, and so does 0 against 0.
            if (debe != haber || debe == 0m)
            {
                MdlVariables.Alerta_Msgbox("Comprobante Descuadrado", "Alerta");
                return false;
            }
            // Always checks the new date's month. An existing voucher moved to another year also
            // needs its old month open, because its old-year copy will be removed.
            if (MesCerrado(Parametros, fecha) || (!nuevo && fechaLeida.Year != periodo && MesCerrado(Parametros, fechaLeida)))
                return false;

            Comprobante.tipo = tipo;
            if (nuevo)
            {
                // Val of a blank field is 0, so a blank number takes the number after UltimoDocto;
                // a last number of 57 gives 58.
                if (Val(TxtNumero.Text) == 0)
                {
                    Comprobante.UltimoDocto(periodo.ToString(), Parametros.Foliacion);
                    TxtNumero.Text = (Val(Comprobante.numero) + 1).ToString();
                }
                else
                {
                    Comprobante.numero = TxtNumero.Text;
                    // A number typed for a new voucher must not already exist in that year.
                    if (Comprobante.Existe(periodo.ToString(), Parametros.Foliacion.ToString()))
                    {
                        MdlVariables.Alerta_Msgbox("Comprobante N° " + TxtNumero.Text + " ya existe", "Alerta");
                        return false;
                    }
                }
            }

            // One id ties together every line of this save, and Confirmar commits them. The first
            // line is flagged by linea == 1.
            string idinsert = Guid.NewGuid().ToString("N");
            // Lines are renumbered from 1 and skip blank rows, so gaps in the grid close up.
            int linea = 0;
            foreach (DataGridViewRow fila in DgvLineas.Rows)
            {
                if (fila.IsNewRow || Strings.Trim(Conversions.ToString(fila.Cells["cuenta"].Value)) == "") continue;
                linea++;
                Comprobante.tipo = tipo;
                Comprobante.clasificacion = "0";
                Comprobante.numero = TxtNumero.Text;
                Comprobante.fecha = fecha.ToShortDateString();
                Comprobante.glosa = TxtGlosa.Text;
                Comprobante.linea = linea.ToString();
                Comprobante.cuenta = Strings.Trim(Conversions.ToString(fila.Cells["cuenta"].Value));
                // Invariant culture keeps '.' as the decimal separator whatever the regional
                // settings, so 1500.5 becomes "1500.5".
                Comprobante.debe = Valor(fila.Cells["debe"].Value).ToString(System.Globalization.CultureInfo.InvariantCulture);
                Comprobante.haber = Valor(fila.Cells["haber"].Value).ToString(System.Globalization.CultureInfo.InvariantCulture);
                Comprobante.glosa_linea = Conversions.ToString(fila.Cells["glosa_linea"].Value);
                Comprobante.ctacte = Entero(fila.Cells["ctacte"].Value);
                Comprobante.item = Entero(fila.Cells["item"].Value);
                Comprobante.tipo_docto = Entero(fila.Cells["tipo_docto"].Value);
                Comprobante.num_docto = Entero(fila.Cells["num_docto"].Value);
                Comprobante.vencimiento = Information.IsDate(fila.Cells["vencimiento"].Value) ? Conversions.ToDate(fila.Cells["vencimiento"].Value).ToShortDateString() : "";
                Comprobante.analisis = Entero(fila.Cells["analisis"].Value);
                Comprobante.uni_negocio = Conversions.ToLong(Entero(fila.Cells["uni_negocio"].Value));
                Comprobante.moneda = "0";
                Comprobante.tasa_cambio = "1";
                Comprobante.grupo = "";
                Comprobante.flujo = "";
                // A new voucher records the current user; a resave keeps the original one.
                Comprobante.Loging = nuevo ? MdlVariables.login_id : loging;
                Comprobante.Fecing = DateTime.Now;
                Comprobante.sistema = "CON";
                // A failing line stops the save before Confirmar is called.
                if (!Comprobante.GrabarComprobante(nuevo, linea == 1, idinsert))
                    return false;
            }
            if (!Comprobante.Confirmar(idinsert))
                return false;
            // Un comprobante grabado con otra fecha de otro año deja de estar en el periodo anterior
            if (!nuevo && fechaLeida.Year != periodo)
            {
                // The old date makes Borrar target the copy in the previous year. tipo and numero
                // are still set from the last line.
                Comprobante.fecha = fechaLeida.ToShortDateString();
                Comprobante.Borrar();
            }
            // Marks the centralization with the saved type, number and date.
            if (generacentralizacion && centralizacionPagos != null)
                centralizacionPagos.Marcar(Conversions.ToInteger(tipo), Conversions.ToInteger(TxtNumero.Text), fecha);
            nuevo = false;
            // Later saves compare against this date, so a second save in the same year does not
            // repeat the cleanup.
            fechaLeida = fecha;
            if (Information.IsNothing(loging) || loging == "")
                loging = MdlVariables.login_id;
            Tag = new string[] { tipo, TxtNumero.Text, "0", fecha.ToShortDateString(), null };
            LblEstado.Text = "Ingresado por " + loging;
            return true;
        }

        /// <summary>Elimina el comprobante (pasa a los eliminados); uno eliminado se borra del todo.</summary>
        private bool Eliminar()
        {
            // A voucher that was never read or saved has nothing to delete.
            if (nuevo)
                return false;
            int tipo = CmbTipo.SelectedIndex + 1;
            int numero = Conversions.ToInteger(TxtNumero.Text);
            // A voucher already deleted is removed permanently, with no closed-month check.
            if (eliminado)
                return Comprobante.BorrarEliminado(ref tipo, ref numero, fechaLeida);
            if (MesCerrado(Parametros, fechaLeida))
                return false;
            Comprobante.tipo = tipo.ToString();
            Comprobante.numero = numero.ToString();
            Comprobante.fecha = fechaLeida.ToShortDateString();
            if (!Comprobante.Borrar())
                return false;
            // Only type 3 vouchers that have movements also get those movements removed.
            if (tipo == 3 && Comprobante.ValidarExisteMovimiento())
                Comprobante.EliminarComprobanteMov();
            return true;
        }

        /// <summary>Vuelve a grabar un comprobante eliminado (con el numero libre siguiente si el suyo se uso) y lo marca recuperado.</summary>
        private bool Recuperar()
        {
            int tipo = CmbTipo.SelectedIndex + 1;
            int numero = Conversions.ToInteger(TxtNumero.Text);
            DateTime fecha = fechaLeida;
            Comprobante.tipo = tipo.ToString();
            Comprobante.numero = numero.ToString();
            // If the original number is taken in that year, it is blanked so Grabar assigns the
            // next one.
            if (Comprobante.Existe(fecha.Year.ToString(), Parametros.Foliacion.ToString()))
                TxtNumero.Text = "";
            // Switches to the new, not-deleted path so Grabar inserts the voucher. On failure the
            // flags and the number are restored.
            nuevo = true;
            eliminado = false;
            DtpFecha.Value = fecha;
            if (!Grabar())
            {
                eliminado = true;
                nuevo = false;
                TxtNumero.Text = numero.ToString();
                return false;
            }
            Comprobante.numero = TxtNumero.Text;
            Comprobante.tipo = tipo.ToString();
            // Receives the original type and number by ref, together with the stored date.
            Comprobante.Recuperado(ref tipo, ref numero, fecha);
            BtnRecuperar.Visible = false;
            return true;
        }

        /// <summary>
        /// VB Val reads the leading number, so "123abc" gives 123 and "" gives 0.
        /// </summary>
        private static double Val(string texto)
        {
            return Conversion.Val(texto);
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            eliminado = false;
            Limpiar();
        }

        private void BtnBuscar_Click(object sender, EventArgs e)
        {
            if (Val(TxtNumero.Text) == 0)
            {
                MdlVariables.Alerta_Msgbox("Ingrese el número del comprobante", "Alerta");
                return;
            }
            // The search uses the date picker's year as the period.
            Cargar(CmbTipo.SelectedIndex + 1, Conversions.ToInteger(Val(TxtNumero.Text)), DtpFecha.Value.Year);
        }

        private void BtnGuardar_Click(object sender, EventArgs e)
        {
            // Deleted vouchers cannot be saved from here; they go back through BtnRecuperar.
            if (eliminado)
                return;
            if (Grabar())
                MdlVariables.Info_Msgbox("Comprobante N° " + TxtNumero.Text + " Grabado", "Información");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            if (nuevo)
                return;
            // Any answer other than 6 cancels the deletion.
            if (MdlVariables.Pregunta_Msgbox("¿Esta Seguro?", "Eliminar") != 6)
                return;
            if (Eliminar())
            {
                MdlVariables.Info_Msgbox("Comprobante Eliminado correctamente", "Información");
                // eliminado is cleared so the reset form shows a new voucher.
                eliminado = false;
                Limpiar();
            }
        }

        private void BtnRecuperar_Click(object sender, EventArgs e)
        {
            if (Recuperar())
                MdlVariables.Info_Msgbox("Comprobante N° " + TxtNumero.Text + " Recuperado", "Información");
        }

        // La descripcion sale de la cuenta digitada: en una linea nueva la celda aun no entrega su valor en CellEndEdit.
        private void DgvLineas_CellValidating(object sender, DataGridViewCellValidatingEventArgs e)
        {
            // Acts only on the account column while it is being edited. e.FormattedValue is the
            // text being committed.
            if (e.RowIndex < 0 || DgvLineas.Columns[e.ColumnIndex].Name != "cuenta" || !DgvLineas.IsCurrentCellInEditMode) return;
            Cuenta.Periodo = DtpFecha.Value.Year;
            Cuenta.Cuenta = Strings.Trim(Conversions.ToString(e.FormattedValue));
            // An account that fails Leer(4) blanks the description, and the edit is not cancelled.
            DgvLineas.Rows[e.RowIndex].Cells["descripcion"].Value = Cuenta.Leer(4) ? Cuenta.Descripcion : "";
        }

        private void DgvLineas_CellEndEdit(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex < 0) return;
            DataGridViewRow fila = DgvLineas.Rows[e.RowIndex];
            if (DgvLineas.Columns[e.ColumnIndex].Name == "cuenta")
            {
                // A line's narrative defaults to the header narrative, and only when the account
                // edit leaves it null.
                if (Information.IsNothing(fila.Cells["glosa_linea"].Value))
                    fila.Cells["glosa_linea"].Value = TxtGlosa.Text;
            }
            Totales();
        }

        private void frmComprobante_KeyDown(object sender, KeyEventArgs e)
        {
            // KeyPreview is on, so Escape closes the form from any control.
            if (e.KeyCode == Keys.Escape)
                Close();
        }
    }
}
