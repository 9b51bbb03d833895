/*
 * Enters, edits and deletes purchase and sales document headers through a ClscyvEncabezado held in
 * Documento. Load fills the document-type and business-unit combos and applies the default period
 * and month from the accounting parameters. It then clears the form and, if Tag holds a key array,
 * reads and shows that document. Existe and origentemporal together decide whether Grabar inserts
 * a new record with a new correlativo or updates the existing one. They also decide whether
 * Eliminar works on the pending table. cargando suppresses the IVA and total recalculation while
 * code, not the user, fills the amount fields.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>
    /// Ingreso de documentos de compra y venta (cyvEncabezado) por ClscyvEncabezado. Abierto desde la grilla
    /// de compras y ventas, el visor o el menu recibe en Tag la llave del documento:
    /// {mes, periodo, tipo_ingreso, tipo_documento, correlativo, num_documento, rut, pendiente}.
    /// </summary>
    public partial class FrmDocumentoscyv
    {
        // 1 cuando el documento se lee de los pendientes (cyvEncabezadoTemp); grillatemporal es el origen de la grilla.
        public int origentemporal;
        public int grillatemporal;
        // Verdadero mientras el documento espera la impresion del DTE (el servidor de mensajes lo recarga).
        public bool ImprimiendoDTE;

        /// <summary>
        /// Replaced by a fresh object in Nuevo and AbrirDocumento, so no values carry over from a
        /// previous document.
        /// </summary>
        private ClscyvEncabezado Documento;
        /// <summary>
        /// True only after a successful read or save. It decides whether Grabar inserts and whether
        /// Eliminar acts at all.
        /// </summary>
        private bool Existe;
        private bool cargando;

        public FrmDocumentoscyv()
        {
            Load += FrmDocumentoscyv_Load;
            InitializeComponent();
        }

        private void FrmDocumentoscyv_Load(object sender, EventArgs e)
        {
            // Stays set through the defaults. Nuevo clears it at its own end, and the next line
            // clears it again.
            cargando = true;
            CargaCombos();
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            TxtPeriodo.Value = parametros.Periodo;
            // Month 1..12 maps to index 0..11. Any other value leaves CmbMes unselected (index
            // -1), which Grabar would turn into Mes 0.
            if (parametros.Mes >= 1 && parametros.Mes <= 12)
                CmbMes.SelectedIndex = parametros.Mes - 1;
            // Index 0 is COMPRAS, which Grabar saves as tipo_ingreso 1.
            Cmb_TipoIngreso.SelectedIndex = 0;
            Nuevo();
            cargando = false;
            var datos = Tag as string[];
            if (datos != null)
            {
                // The eighth Tag entry only sets origentemporal when the caller has not already
                // set it.
                if (datos.Length > 7 && !string.IsNullOrEmpty(datos[7]) && origentemporal == 0)
                    origentemporal = Conversions.ToInteger(datos[7]);
                AbrirDocumento(datos);
            }
            MdlVariables.abrir_comprobante = false;
        }

        private void CargaCombos()
        {
            var cn = new SqlConnection(MdlVariables.StrCon);
            cn.Open();
            // Shows each code with its description, for example "33 - " followed by Desdocsii,
            // while SelectedValue returns the bare codsii.
            var da = new SqlDataAdapter("SELECT codsii, CONVERT(VARCHAR(10), codsii) + ' - ' + Desdocsii AS descripcion FROM venDocumentosSii ORDER BY codsii", cn);
            var dtDoctos = new DataTable();
            da.Fill(dtDoctos);
            Cmb_TipoDocto.DataSource = dtDoctos;
            Cmb_TipoDocto.DisplayMember = "descripcion";
            Cmb_TipoDocto.ValueMember = "codsii";
            // Adds a row with id 0 labelled SIN UNIDAD so a document without a unit can still be
            // shown. The ORDER BY sorts the whole union.
            da = new SqlDataAdapter("SELECT 0 AS idUniNeg, 'SIN UNIDAD' AS descripcion UNION ALL SELECT idUniNeg, descripcion FROM conUnidadNegocio ORDER BY idUniNeg", cn);
            var dtUnidades = new DataTable();
            da.Fill(dtUnidades);
            CmbUnidad.DataSource = dtUnidades;
            CmbUnidad.DisplayMember = "descripcion";
            CmbUnidad.ValueMember = "idUniNeg";
            cn.Close();
        }

        /// <summary>Lee el documento de la llave {mes, periodo, tipo_ingreso, tipo_documento, correlativo, num_documento, rut} y lo muestra.</summary>
        public bool AbrirDocumento(string[] datos)
        {
            Documento = new ClscyvEncabezado(MdlVariables.StrCon);
            Documento.Mes = Conversions.ToInteger(datos[0]);
            Documento.Periodo = Conversions.ToInteger(datos[1]);
            Documento.tipo_ingreso = Conversions.ToInteger(datos[2]);
            Documento.tipo_documento = Conversions.ToInteger(datos[3]);
            Documento.correlativo = Conversions.ToLong(datos[4]);
            Documento.num_documento = Conversions.ToLong(datos[5]);
            // The rut is optional in the key; when it is missing or empty it is left unset before
            // Leer.
            if (datos.Length > 6 && !string.IsNullOrEmpty(datos[6]))
                Documento.Rut = Conversions.ToInteger(datos[6]);
            Existe = Documento.Leer(Documento.tipo_ingreso == 1, origentemporal);
            // When the read fails the screen keeps its previous values and Existe is false, so a
            // later Grabar saves as new.
            if (Existe)
                MostrarDocumento();
            return Existe;
        }

        /// <summary>Vuelve a leer el documento abierto (al terminar la impresion del DTE).</summary>
        public void ConsultaRecargaDatos()
        {
            if (Documento is null || !Existe)
                return;
            // The first argument is true for purchases. origentemporal selects the pending source,
            // as in AbrirDocumento.
            if (Documento.Leer(Documento.tipo_ingreso == 1, origentemporal))
                MostrarDocumento();
            // Cleared even when the re-read finds nothing.
            ImprimiendoDTE = false;
        }

        private void MostrarDocumento()
        {
            cargando = true;
            // Runs under cargando so setting the amounts below does not recompute the stored IVA
            // and total.
            Cmb_TipoIngreso.SelectedIndex = Documento.tipo_ingreso - 1;
            TxtPeriodo.Value = Documento.Periodo;
            CmbMes.SelectedIndex = Documento.Mes - 1;
            TxtCorrelativo.Text = Conversions.ToString(Documento.correlativo);
            Cmb_TipoDocto.SelectedValue = Documento.tipo_documento;
            txtRutcte.Text = Conversions.ToString(Documento.Rut);
            txtNuminv.Text = Conversions.ToString(Documento.num_documento);
            DtpFechaDocto.Value = Documento.Fecha_ing;
            // DateTime.MinValue means no due date, so the document date is shown in its place.
            DtpFechaVto.Value = Documento.Fecha_vto == DateTime.MinValue ? Documento.Fecha_ing : Documento.Fecha_vto;
            TxtDocRef.Value = Documento.Doc_ref;
            TxtNumDocRef.Value = Conversions.ToInteger(Documento.num_documento_doc_ref);
            // A value of 0 selects the SIN UNIDAD row added in CargaCombos.
            CmbUnidad.SelectedValue = Documento.Unidad_Negocio;
            TxtGlosa.Text = Documento.Glosa;
            TxtAfecto.Value = Conversions.ToDouble(Documento.Monto_afecto);
            TxtExento.Value = Conversions.ToDouble(Documento.Monto_exento);
            TxtIva.Value = Conversions.ToDouble(Documento.Monto_iva);
            TxtTotal.Value = Conversions.ToDouble(Documento.Monto_total);
            BuscaNombre();
            Text = (Documento.tipo_ingreso == 1 ? "Documento de Compra " : "Documento de Venta ") + Conversions.ToString(Documento.num_documento);
            cargando = false;
        }

        private void Nuevo()
        {
            Documento = new ClscyvEncabezado(MdlVariables.StrCon);
            Existe = false;
            cargando = true;
            TxtCorrelativo.Text = "";
            txtRutcte.Text = "";
            txtNuminv.Text = "";
            LblNombre.Text = "";
            TxtGlosa.Text = "";
            DtpFechaDocto.Value = DateTime.Today;
            DtpFechaVto.Value = DateTime.Today;
            TxtDocRef.Value = 0;
            TxtNumDocRef.Value = 0;
            TxtAfecto.Value = 0;
            TxtExento.Value = 0;
            TxtIva.Value = 0;
            TxtTotal.Value = 0;
            // Guards against the combo still being empty.
            if (CmbUnidad.Items.Count > 0)
                CmbUnidad.SelectedIndex = 0;
            cargando = false;
        }

        private void BuscaNombre()
        {
            LblNombre.Text = "";
            int rut;
            // An empty or non-numeric rut leaves the name blank without querying.
            if (!int.TryParse(txtRutcte.Text.Trim(), out rut))
                return;
            var cn = new SqlConnection(MdlVariables.StrCon);
            cn.Open();
            var cmd = new SqlCommand("SELECT nomcte FROM conCtacte WHERE rutcte = @rut", cn);
            cmd.Parameters.AddWithValue("@rut", rut);
            object nombre = cmd.ExecuteScalar();
            // ExecuteScalar returns null when no row matches and DBNull when nomcte is NULL; both
            // leave the label blank.
            if (nombre != null && !Information.IsDBNull(nombre))
                LblNombre.Text = Conversions.ToString(nombre);
            cn.Close();
        }

        /// <summary>
        /// Pasa la pantalla al documento y lo graba (sp_cyvGrabar_Encabezado). Un documento nuevo toma el
        /// correlativo siguiente (de su mes para compras, de su tipo para ventas); uno abierto de los pendientes
        /// se graba como nuevo y sale de los pendientes. Una nota de credito o de debito de compra actualiza el
        /// saldo del documento que referencia.
        /// </summary>
        public bool Grabar()
        {
            // A document read from the pending table is always saved as a new record, even though
            // it was found.
            bool nuevo = !Existe || origentemporal == 1;
            Documento.tipo_ingreso = Cmb_TipoIngreso.SelectedIndex + 1;
            Documento.Periodo = Conversions.ToInteger(TxtPeriodo.Value);
            Documento.Mes = CmbMes.SelectedIndex + 1;
            Documento.tipo_documento = Conversions.ToInteger(Cmb_TipoDocto.SelectedValue);
            // Conversion.Val reads the leading number, so "12345abc" becomes 12345 and an empty
            // box becomes 0.
            Documento.Rut = Conversions.ToInteger(Conversion.Val(txtRutcte.Text));
            Documento.num_documento = Conversions.ToLong(Conversion.Val(txtNuminv.Text));
            Documento.num_documento_fin = Documento.num_documento;
            Documento.Fecha_ing = DtpFechaDocto.Value.Date;
            Documento.Fecha_rec = DtpFechaDocto.Value.Date;
            Documento.Fecha_vto = DtpFechaVto.Value.Date;
            Documento.Doc_ref = TxtDocRef.Value;
            Documento.num_documento_doc_ref = TxtNumDocRef.Value;
            Documento.Unidad_Negocio = Conversions.ToInteger(CmbUnidad.SelectedValue);
            Documento.Glosa = TxtGlosa.Text;
            Documento.Monto_afecto = Conversions.ToDecimal(TxtAfecto.Value);
            Documento.Monto_exento = Conversions.ToDecimal(TxtExento.Value);
            Documento.Monto_iva = Conversions.ToDecimal(TxtIva.Value);
            // The rate 19 is stored only when there is an affected amount, matching the 0.19 used
            // in TxtAfecto_ValueChanged.
            Documento.Iva = Documento.Monto_afecto == 0m ? 0m : 19m;
            Documento.Monto_total = Conversions.ToDecimal(TxtTotal.Value);
            Documento.Loging = MdlVariables.login_id;
            Documento.Logmod = MdlVariables.login_id;
            Documento.Fecing = DateTime.Now;
            Documento.Fecmod = DateTime.Now;
            // Takes the last correlativo and adds one. For example, "41" gives 42, and an empty
            // result gives Val 0 and so 1.
            if (nuevo)
                Documento.correlativo = Conversions.ToLong(Conversion.Val(Documento.UltimoDocto())) + 1L;
            if (!Documento.Grabar(nuevo))
                return false;
            // Runs only after a successful save, so a failed save leaves the pending copy in
            // place.
            if (origentemporal == 1)
                Documento.Borrar(origentemporal);
            // Later saves from this form update the newly saved main record instead of inserting
            // again.
            origentemporal = 0;
            Existe = true;
            TxtCorrelativo.Text = Conversions.ToString(Documento.correlativo);
            if (Documento.tipo_ingreso == 1 && (Documento.tipo_documento == 55 || Documento.tipo_documento == 56 || Documento.tipo_documento == 60 || Documento.tipo_documento == 61))
                Documento.ActualizarSaldoDocumentoReferenciado(Documento.Rut, Documento.tipo_documento, Documento.num_documento);
            return true;
        }

        /// <summary>Elimina el documento abierto (de los pendientes cuando origentemporal es 1).</summary>
        public bool Eliminar()
        {
            if (!Existe)
                return false;
            // origentemporal chooses whether the pending or the main record is deleted.
            if (!Documento.Borrar(origentemporal))
                return false;
            // Clears the form and resets Existe, so a second delete click does nothing.
            Nuevo();
            return true;
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            // Val-based checks reject an empty, zero or non-numeric rut or number before anything
            // is written.
            if (Cmb_TipoDocto.SelectedValue is null || Conversion.Val(txtRutcte.Text) == 0 || Conversion.Val(txtNuminv.Text) == 0)
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar tipo de documento, Rut y numero", "Alerta");
                return;
            }
            if (Grabar())
            {
                My.MyProject.Forms.FrmMenuPrincipal.RecargaCompraVentas();
                MdlVariables.Info_Msgbox("Documento grabado con correlativo " + TxtCorrelativo.Text, "Información");
            }
            else
                MdlVariables.Alerta_Msgbox("No se pudo grabar el documento", "Alerta");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            if (!Existe)
                return;
            // The helper returns an int, so the DialogResult is cast for the comparison.
            if (MdlVariables.PreguntaSimple_Msgbox("¿ Desea eliminar el documento ?", "Confirmación") != (int)DialogResult.Yes)
                return;
            if (!Eliminar())
                MdlVariables.Alerta_Msgbox("No se pudo eliminar el documento", "Alerta");
            else
                My.MyProject.Forms.FrmMenuPrincipal.RecargaCompraVentas();
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void txtRutcte_Leave(object sender, EventArgs e)
        {
            BuscaNombre();
        }

        // El IVA y el total siguen a los montos afecto y exento mientras se digitan.
        private void TxtAfecto_ValueChanged(object sender, EventArgs e)
        {
            if (cargando)
                return;
            // IVA is 19% of the affected amount, rounded to whole units with the default to-even
            // rounding. For example, afecto 10000 gives IVA 1900 and a total of 11900 plus the
            // exempt amount.
            TxtIva.Value = Math.Round(TxtAfecto.Value * 0.19d, 0);
            TxtTotal.Value = TxtAfecto.Value + TxtExento.Value + TxtIva.Value;
        }

        private void TxtExento_ValueChanged(object sender, EventArgs e)
        {
            if (cargando)
                return;
            // Keeps the current IVA, since the exempt amount does not carry tax.
            TxtTotal.Value = TxtAfecto.Value + TxtExento.Value + TxtIva.Value;
        }
    }
}
