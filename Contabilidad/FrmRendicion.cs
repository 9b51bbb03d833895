/*
 * Edits one expense report (rendición) charged to a fund. On load, Nuevo clears the form and
 * proposes the next code; when Tag carries a code, Leer then loads the header and its lines.
 * LeerFondo fills the collaborator, fund type and balance from the fund, and Totales recomputes
 * the total and difference after every grid edit. Grabar checks the fund, the total and every
 * concept before writing anything, then saves the header, renumbers and saves each line, and
 * updates the fund. The fields existe, totalLeido, estadoLeido and codigoLeido carry what was last
 * read or saved from one call to the next.
 */
using System;
using System.Data;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Rendición de gastos de un fondo (rendEncabezado / rendDetalle) por ClsRendEncabezado y
    /// ClsRendDetalle: el fondo (ClsFondos) da el colaborador, el tipo de fondo y el saldo por
    /// rendir; cada línea es un concepto (ClsConceptosRendicion, que da cuenta, unidad e item), un
    /// documento y su monto. Al grabar, la diferencia es el saldo menos el total y el fondo recalcula
    /// su saldo (actualizaSaldoEstado). La grilla de rendiciones del menú principal la abre con
    /// Tag = {codigo}; el reembolso lo marca esa grilla (BtnReembolsar).
    /// </summary>
    public partial class FrmRendicion : DevComponents.DotNetBar.Office2007Form
    {
        private ClsRendEncabezado Encabezado;
        private ClsFondos Fondo;
        /// <summary>
        /// True only after Leer finds the code or Grabar succeeds. It decides between insert and
        /// update in Grabar and blocks deleting a report that was never saved.
        /// </summary>
        private bool existe;
        /// <summary>
        /// Total of this report as last read or saved. LeerFondo adds it back so the report's own
        /// amount is not counted against its own balance.
        /// </summary>
        private decimal totalLeido;
        /// <summary>
        /// Grabar writes this back unchanged, so saving a reimbursed report ("1") keeps that state.
        /// </summary>
        private string estadoLeido = "0";
        /// <summary>
        /// Code last loaded or proposed. txtCodigoRendicion_Leave compares against it so that
        /// leaving the box without a change does not reload.
        /// </summary>
        private string codigoLeido = "";

        public FrmRendicion()
        {
            Load += FrmRendicion_Load;
            InitializeComponent();
            // Other methods reach cells by these column names ("concepto", "monto", "tipodoc"…),
            // so renaming a column breaks them.
            FormatGrid();
        }

        private void FormatGrid()
        {
            // This keeps the blank new-row placeholder, which Totales and Grabar skip through
            // IsNewRow.
            DgvDetalle.AllowUserToAddRows = true;
            DgvDetalle.RowHeadersVisible = false;
            DgvDetalle.Columns.Add("concepto", "Concepto");
            DgvDetalle.Columns.Add("nomConcepto", "Descripción Concepto");
            DgvDetalle.Columns.Add("tipodoc", "Tipo Doc.");
            DgvDetalle.Columns.Add("numdoc", "N° Doc.");
            DgvDetalle.Columns.Add("rutdoc", "RUT");
            DgvDetalle.Columns.Add("titulo", "Detalle");
            DgvDetalle.Columns.Add("monto", "Monto");
            // Read-only because DgvDetalle_CellValidating fills it from the concept code.
            DgvDetalle.Columns["nomConcepto"].ReadOnly = true;
            DgvDetalle.Columns["nomConcepto"].Width = 160;
            DgvDetalle.Columns["titulo"].Width = 160;
        }

        private void FrmRendicion_Load(object sender, EventArgs e)
        {
            // Nuevo runs even for an existing report, so stale state is cleared and fresh objects
            // exist before Leer overwrites them.
            Nuevo();
            if (Tag is string[])
            {
                txtCodigoRendicion.Text = ((string[])Tag)[0];
                Leer();
            }
            MdlVariables.abrirdoc = false;
        }

        /// <summary>
        /// Reads dotted-thousands, comma-decimal text. Example: "1.234,5" becomes "1234,5", then
        /// "1234.5", and Val gives 1234.5. Null or DBNull gives 0, and Val stops at the first
        /// character that is not part of a number.
        /// </summary>
        private static decimal Monto(object valor)
        {
            if (Information.IsDBNull(valor) || Information.IsNothing(valor))
                return 0m;
            return Conversions.ToDecimal(Conversion.Val(Strings.Replace(Strings.Replace(Conversions.ToString(valor), ".", ""), ",", ".")));
        }

        /// <summary>
        /// Null, DBNull or non-numeric text gives 0, for example an empty concept cell.
        /// </summary>
        private static int Entero(object valor)
        {
            if (Information.IsDBNull(valor) || Information.IsNothing(valor))
                return 0;
            return Conversions.ToInteger(Conversion.Val(Conversions.ToString(valor)));
        }

        private void Nuevo()
        {
            Encabezado = new ClsRendEncabezado(MdlVariables.StrCon);
            Fondo = new ClsFondos(MdlVariables.StrCon);
            existe = false;
            totalLeido = 0m;
            estadoLeido = "0";
            Encabezado.codigo = "0";
            Encabezado.ultimaRendicion();
            // Proposes one past the code that ultimaRendicion leaves in codigo. Example: 57 gives
            // 58. If codigo stays "0", the proposal is 1.
            txtCodigoRendicion.Text = (Conversion.Val(Encabezado.codigo) + 1).ToString();
            // Matching codigoLeido to the proposal keeps the Leave handler from reading a code
            // that does not exist yet.
            codigoLeido = txtCodigoRendicion.Text;
            DtpFecha.Value = DateTime.Today;
            TxtDescripcion.Text = "";
            TxtFondo.Text = "";
            LblFondo.Text = "";
            TxtColaborador.Text = "";
            TxtTipoFondo.Text = "";
            TxtSaldo.Text = "0";
            TxtTotal.Text = "0";
            TxtDiferencia.Text = "0";
            LblEstado.Text = "Nueva Rendición";
            DgvDetalle.Rows.Clear();
        }

        /// <summary>Lee la rendición del código en pantalla con sus líneas.</summary>
        public bool Leer()
        {
            Encabezado = new ClsRendEncabezado(MdlVariables.StrCon);
            Encabezado.codigo = Strings.Trim(txtCodigoRendicion.Text);
            // Set before the lookup, so a code that is not found is not looked up again on the
            // next Leave.
            codigoLeido = Encabezado.codigo;
            existe = Encabezado.Leer();
            DgvDetalle.Rows.Clear();
            // On a miss only the grid, total and status are reset, and Grabar will insert because
            // existe is false.
            if (!existe)
            {
                totalLeido = 0m;
                LblEstado.Text = "Nueva Rendición";
                return false;
            }
            // Must be set before LeerFondo below, which subtracts it from the fund's previous
            // reports.
            totalLeido = Encabezado.totalrendicion;
            estadoLeido = Strings.Trim(Encabezado.estado) == "" ? "0" : Encabezado.estado;
            DtpFecha.Value = Encabezado.fecha;
            TxtDescripcion.Text = Encabezado.descripcion;
            TxtFondo.Text = Encabezado.fondo;
            // LeerFondo writes the collaborator, type and balance, but the next lines overwrite
            // them with the values stored in the header.
            LeerFondo();
            TxtColaborador.Text = Encabezado.rutcolaborador;
            TxtTipoFondo.Text = Encabezado.tipofondo;
            TxtSaldo.Text = Encabezado.saldoporrendir.ToString("0");
            TxtTotal.Text = Encabezado.totalrendicion.ToString("0");
            TxtDiferencia.Text = Encabezado.diferencia.ToString("0");
            LblEstado.Text = estadoLeido == "1" ? "Reembolsada" : "Pendiente";
            ClsRendDetalle detalle = new ClsRendDetalle(MdlVariables.StrCon);
            detalle.codigorendicion = Encabezado.codigo;
            DataSet ds = detalle.CargaDetalle();
            if (ds.Tables.Count > 0)
            {
                // Amounts are shown with no decimals ("0" format), and Totales and Grabar parse
                // them back through Monto.
                foreach (DataRow fila in ds.Tables[0].Rows)
                    DgvDetalle.Rows.Add(fila["concepto"], fila["nomConcepto"], fila["tipodoc"], fila["numdoc"], fila["rutdoc"],
                        fila["titulo"], Monto(fila["monto"]).ToString("0"));
            }
            return true;
        }

        /// <summary>Lee el fondo; su saldo por rendir no cuenta lo que esta misma rendición ya rindió.</summary>
        private bool LeerFondo()
        {
            Fondo = new ClsFondos(MdlVariables.StrCon);
            Fondo.codigoFondo = Strings.Trim(TxtFondo.Text);
            bool encontrado = Fondo.LeerFondo();
            LblFondo.Text = encontrado ? Fondo.descripcionFondo + " - " + Fondo.nomColaborador : "";
            if (encontrado)
            {
                TxtColaborador.Text = Fondo.colaborador;
                TxtTipoFondo.Text = Fondo.codigoTipoFondo;
                // Example: fund 100000, previous reports 70000 including this report's own 30000,
                // gives 100000 - (70000 - 30000) = 60000. For a new report totalLeido is 0, so the
                // same data gives 30000.
                TxtSaldo.Text = (Fondo.monto - (Fondo.rendicionesPrevias - totalLeido)).ToString("0");
            }
            return encontrado;
        }

        /// <summary>
        /// Example: balance 60000 and lines of 20000 and 15000 give a total of 35000 and a
        /// difference of 25000.
        /// </summary>
        private decimal Totales()
        {
            decimal total = 0m;
            foreach (DataGridViewRow fila in DgvDetalle.Rows)
            {
                if (!fila.IsNewRow)
                    total += Monto(fila.Cells["monto"].Value);
            }
            TxtTotal.Text = total.ToString("0");
            TxtDiferencia.Text = (Monto(TxtSaldo.Text) - total).ToString("0");
            return total;
        }

        /// <summary>
        /// Graba encabezado y líneas (sp_rendEncabezado_Ins / sp_rendDetalle_Ins), borra las líneas
        /// sobrantes y recalcula el saldo del fondo.
        /// </summary>
        public bool Grabar()
        {
            // Re-reading the fund refreshes Fondo and TxtSaldo before the checks below. An unknown
            // fund stops the save.
            if (Strings.Trim(txtCodigoRendicion.Text) == "" || !LeerFondo())
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar un fondo válido", "Alerta");
                return false;
            }
            decimal total = Totales();
            decimal saldo = Monto(TxtSaldo.Text);
            // A grid with no lines, or with lines summing to zero or less, is refused.
            if (total <= 0m)
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar las líneas de la rendición", "Alerta");
                return false;
            }
            // The over-balance check applies only when the fund does not allow an excess.
            if (!Fondo.Permiteexcedente && total > saldo)
            {
                MdlVariables.Alerta_Msgbox("El total excede el saldo por rendir del fondo", "Alerta");
                return false;
            }
            ClsConceptosRendicion concepto = new ClsConceptosRendicion(MdlVariables.StrCon);
            // Every concept is checked before anything is written, so one bad code leaves the
            // database untouched.
            foreach (DataGridViewRow fila in DgvDetalle.Rows)
            {
                if (fila.IsNewRow) continue;
                concepto.codigo = Entero(fila.Cells["concepto"].Value).ToString();
                if (!concepto.LeerSimple())
                {
                    MdlVariables.Alerta_Msgbox("Concepto " + concepto.codigo + " no existe", "Alerta");
                    return false;
                }
            }

            Encabezado.codigo = Strings.Trim(txtCodigoRendicion.Text);
            Encabezado.fecha = DtpFecha.Value.Date;
            Encabezado.descripcion = Strings.Trim(TxtDescripcion.Text);
            Encabezado.fondo = Fondo.codigoFondo;
            Encabezado.rutcolaborador = Strings.Trim(TxtColaborador.Text);
            Encabezado.tipofondo = Strings.Trim(TxtTipoFondo.Text);
            Encabezado.saldoporrendir = saldo;
            Encabezado.totalrendicion = total;
            Encabezado.diferencia = saldo - total;
            Encabezado.estado = estadoLeido;
            Encabezado.idRindeOnline = "";
            Encabezado.fecing = DateTime.Now.Date;
            Encabezado.fecmod = DateTime.Now.Date;
            // 1 makes guardar insert and 0 makes it update, based on whether the report was read
            // or already saved.
            Encabezado.nuevo = existe ? 0 : 1;
            if (!Encabezado.guardar())
                return false;

            ClsRendDetalle detalle = new ClsRendDetalle(MdlVariables.StrCon);
            // Lines are renumbered from 1 over the non-placeholder rows, and each is saved with
            // nuevo = 1.
            int linea = 0;
            foreach (DataGridViewRow fila in DgvDetalle.Rows)
            {
                if (fila.IsNewRow) continue;
                linea++;
                concepto.codigo = Entero(fila.Cells["concepto"].Value).ToString();
                // The result is not checked here because the loop above already checked every
                // code. This call loads the account, unit and item for the line.
                concepto.LeerSimple();
                detalle.codigorendicion = Encabezado.codigo;
                detalle.linea = linea;
                detalle.tipodoc = Entero(fila.Cells["tipodoc"].Value);
                detalle.numdoc = Entero(fila.Cells["numdoc"].Value);
                detalle.rutdoc = Entero(fila.Cells["rutdoc"].Value);
                detalle.concepto = Conversions.ToInteger(concepto.codigo);
                // An empty unit or item is stored as "0".
                detalle.uninegocio = string.IsNullOrEmpty(concepto.uninegocio) ? "0" : concepto.uninegocio;
                detalle.item = string.IsNullOrEmpty(concepto.item) ? "0" : concepto.item;
                detalle.monto = Monto(fila.Cells["monto"].Value);
                detalle.cuenta = concepto.cuenta;
                detalle.nomcuenta = concepto.nomcuenta;
                detalle.titulo = Conversions.ToString(fila.Cells["titulo"].Value);
                // The first 8 hex characters of a new Guid, uppercased. A new one is made for each
                // line on each save.
                detalle.idlinea = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper();
                detalle.urlImagen = "";
                detalle.numot = 0;
                detalle.reembolsable = false;
                detalle.fecing = DateTime.Now.Date;
                detalle.fecmod = DateTime.Now.Date;
                detalle.nuevo = 1;
                if (!detalle.guardar())
                    return false;
            }
            // Receives the number of lines just saved. Example: a report that had 5 lines and now
            // has 3 passes 3.
            detalle.Eliminar(linea);
            Fondo.actualizaSaldoEstado();
            // These let a second Grabar update instead of insert, and let LeerFondo leave out the
            // total just saved.
            existe = true;
            totalLeido = total;
            LblEstado.Text = estadoLeido == "1" ? "Reembolsada" : "Pendiente";
            return true;
        }

        /// <summary>Elimina la rendición con sus líneas (sp_rendEncabezado_del) y devuelve su monto al fondo.</summary>
        public bool Eliminar()
        {
            if (!existe)
                return false;
            if (!Encabezado.Eliminar())
                return false;
            // The fund is recalculated only if the code in TxtFondo still resolves to a fund.
            if (LeerFondo())
                Fondo.actualizaSaldoEstado();
            return true;
        }

        private void txtCodigoRendicion_Leave(object sender, EventArgs e)
        {
            // Solo un codigo cambiado se lee: bajo Mono este Leave llega tambien dentro del EndEdit de la grilla.
            if (Conversion.Val(txtCodigoRendicion.Text) > 0 && Strings.Trim(txtCodigoRendicion.Text) != codigoLeido)
                Leer();
        }

        private void TxtFondo_Leave(object sender, EventArgs e)
        {
            // A blank fund is skipped. After a read, Totales recomputes the difference against the
            // new balance.
            if (Strings.Trim(TxtFondo.Text) != "")
            {
                LeerFondo();
                Totales();
            }
        }

        // La descripcion sale del concepto digitado: en una linea nueva la celda aun no entrega su valor en CellEndEdit.
        private void DgvDetalle_CellValidating(object sender, DataGridViewCellValidatingEventArgs e)
        {
            // Acts only on the concept column while it is being edited. e.FormattedValue is the
            // typed text before it is committed.
            if (e.RowIndex < 0 || DgvDetalle.Columns[e.ColumnIndex].Name != "concepto" || !DgvDetalle.IsCurrentCellInEditMode)
                return;
            ClsConceptosRendicion concepto = new ClsConceptosRendicion(MdlVariables.StrCon);
            concepto.codigo = Entero(e.FormattedValue).ToString();
            // An unknown code clears the description.
            DgvDetalle.Rows[e.RowIndex].Cells["nomConcepto"].Value = concepto.LeerSimple() ? concepto.descripcion : "";
        }

        private void DgvDetalle_CellEndEdit(object sender, DataGridViewCellEventArgs e)
        {
            // Negative row indexes (header events) are ignored. Any other finished edit recomputes
            // the totals.
            if (e.RowIndex < 0)
                return;
            Totales();
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            // On failure Grabar has already shown its own alert.
            if (Grabar())
                MdlVariables.Info_Msgbox("Rendición N° " + txtCodigoRendicion.Text + " Grabada", "Información");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            if (!existe)
                return;
            // The helper's int result is compared with DialogResult.Yes, so any other answer
            // cancels.
            if (MdlVariables.PreguntaSimple_Msgbox("¿Esta Seguro?", "Eliminar") != (int)DialogResult.Yes)
                return;
            // After a delete, Nuevo clears the form and proposes the next code.
            if (Eliminar())
                Nuevo();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
