/*
 * Loads, edits, saves and deletes one fee receipt held in a single ClsHonEncabezado. The key is
 * origin, entry type, RUT and number, and Llave copies it from the screen before every read, save
 * or delete. Leer fills the screen from the record. Grabar checks the amounts and writes the
 * screen values back. The existe flag records whether the key on screen was found or saved, and
 * deletion depends on it. Both help dialogs return their choice through shared MdlVariables
 * fields, which the form clears before opening the dialog.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Ingreso de boletas de honorarios (honEncabezado) por ClsHonEncabezado: origen (emitida /
    /// recibida), tipo (manual / electrónica), RUT y número forman la llave; Leer, Grabar y Borrar.
    /// La grilla de honorarios del menú principal la abre con Tag = {origen, tipo, rut, numero}.
    /// El líquido es el bruto menos la retención.
    /// </summary>
    public partial class FrmHonorarios : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// One instance is reused for every operation, so Llave has to rewrite its key fields
        /// before each Leer, Grabar or Borrar.
        /// </summary>
        private ClsHonEncabezado Documento;
        private ClsParametrosCon Parametros;
        /// <summary>
        /// True only after Leer finds the record or Grabar succeeds; Nuevo clears it.
        /// </summary>
        private bool existe;

        public FrmHonorarios()
        {
            Load += FrmHonorarios_Load;
            InitializeComponent();
        }

        private void FrmHonorarios_Load(object sender, EventArgs e)
        {
            Documento = new ClsHonEncabezado(MdlVariables.StrCon);
            Parametros = new ClsParametrosCon(MdlVariables.StrCon);
            Parametros.Leer();
            CmbOrigen.Items.Clear();
            CmbOrigen.Items.AddRange(new object[] { "EMITIDA", "RECIBIDA" });
            Cmb_TipoIngreso.Items.Clear();
            Cmb_TipoIngreso.Items.AddRange(new object[] { "MANUAL", "ELECTRONICA" });
            ListasInforme.Meses(CmbMes, Parametros.Mes);
            ListasInforme.Unidades(CmbUnidad, "SIN UNIDAD");
            // Nuevo reads Parametros and the unit list, so it has to run after Parametros.Leer and
            // after the combos are filled.
            Nuevo();
            MdlVariables.abrirdoc = false;
            // Tag values are 1-based codes, so {"2","1",rut,numero} selects RECIBIDA and MANUAL
            // before reading.
            if (Tag is string[])
            {
                string[] datos = (string[])Tag;
                CmbOrigen.SelectedIndex = Conversions.ToInteger(datos[0]) - 1;
                Cmb_TipoIngreso.SelectedIndex = Conversions.ToInteger(datos[1]) - 1;
                txtRutcte.Text = datos[2];
                txtNuminv.Text = datos[3];
                Leer();
            }
        }

        /// <summary>
        /// Removes thousands dots and turns the decimal comma into a point: "1.234,5" becomes
        /// "1234.5", giving 1234.5; text with no leading digits gives 0.
        /// </summary>
        private static decimal Monto(string texto)
        {
            return Conversions.ToDecimal(Conversion.Val(Strings.Replace(Strings.Replace(texto, ".", ""), ",", ".")));
        }

        private void Nuevo()
        {
            existe = false;
            // Index 1 is RECIBIDA, the default origin for a new receipt.
            CmbOrigen.SelectedIndex = 1;
            Cmb_TipoIngreso.SelectedIndex = 0;
            txtRutcte.Text = "";
            txtNuminv.Text = "";
            LblNombre.Text = "";
            // Falls back to the current year when the parameters have no period.
            TxtPeriodo.Value = Parametros.Periodo > 0 ? Parametros.Periodo : DateTime.Today.Year;
            if (Parametros.Mes >= 1 && Parametros.Mes <= 12)
                CmbMes.SelectedIndex = Parametros.Mes - 1;
            DtpFechaIng.Value = DateTime.Today;
            DtpFechaVto.Value = DateTime.Today;
            TxtBruto.Text = "0";
            TxtRetencion.Text = "0";
            TxtLiquido.Text = "0";
            TxtGlosa.Text = "";
            if (CmbUnidad.Items.Count > 0)
                CmbUnidad.SelectedIndex = 0;
        }

        private void Llave()
        {
            // Both combo indexes are stored as 1-based codes, so EMITIDA is 1 and RECIBIDA is 2.
            Documento.origen = CmbOrigen.SelectedIndex + 1;
            Documento.tipo_documento = Cmb_TipoIngreso.SelectedIndex + 1;
            // Val reads only the leading numeric part, so empty or non-numeric text gives a RUT or
            // number of 0.
            Documento.Rut = Conversions.ToInteger(Conversion.Val(txtRutcte.Text));
            Documento.num_documento = Conversions.ToLong(Conversion.Val(txtNuminv.Text));
        }

        private void BuscaNombre()
        {
            LblNombre.Text = "";
            int rut;
            // Only plain digits are looked up; text with dots or a check digit leaves the name
            // blank.
            if (!int.TryParse(txtRutcte.Text.Trim(), out rut))
                return;
            var cn = new SqlConnection(MdlVariables.StrCon);
            cn.Open();
            var cmd = new SqlCommand("SELECT nomcte FROM conCtacte WHERE rutcte = @rut", cn);
            cmd.Parameters.AddWithValue("@rut", rut);
            object nombre = cmd.ExecuteScalar();
            if (nombre != null && !Information.IsDBNull(nombre))
                LblNombre.Text = Conversions.ToString(nombre);
            cn.Close();
        }

        /// <summary>Lee la boleta de la llave en pantalla; una que no existe deja la pantalla para ingresarla.</summary>
        public bool Leer()
        {
            Llave();
            BuscaNombre();
            existe = Documento.Leer();
            // When nothing is found, the fields keep their current values so a new receipt can be
            // typed under that key.
            if (!existe)
                return false;
            TxtPeriodo.Value = Documento.Periodo;
            if (Documento.Mes >= 1 && Documento.Mes <= 12)
                CmbMes.SelectedIndex = Documento.Mes - 1;
            DtpFechaIng.Value = Documento.Fecha_ing;
            DtpFechaVto.Value = Documento.Fecha_vto;
            TxtBruto.Text = Documento.Monto_total.ToString("0");
            TxtRetencion.Text = Documento.monto_Retencion.ToString("0");
            // The net amount is recalculated, not stored, and shown with no decimals: gross 100000
            // and withholding 10750 show 89250.
            TxtLiquido.Text = (Documento.Monto_total - Documento.monto_Retencion).ToString("0");
            TxtGlosa.Text = Documento.Glosa;
            CmbUnidad.SelectedValue = Documento.Unidad_Negocio;
            return true;
        }

        /// <summary>Graba la boleta (sp_honGrabar_Encabezado): el mes y el periodo son los del libro en que se declara.</summary>
        public bool Grabar()
        {
            // Val gives 0 for empty or non-numeric text, so this also rejects a missing RUT or
            // number.
            if (Conversion.Val(txtRutcte.Text) <= 0 || Conversion.Val(txtNuminv.Text) <= 0)
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar RUT y número", "Alerta");
                return false;
            }
            decimal bruto = Monto(TxtBruto.Text);
            decimal retencion = Monto(TxtRetencion.Text);
            // Gross must be positive and withholding between 0 and gross: 100000 with 10750
            // passes, while 100000 with 120000 or a gross of 0 is rejected.
            if (bruto <= 0m || retencion < 0m || retencion > bruto)
            {
                MdlVariables.Alerta_Msgbox("Montos no válidos", "Alerta");
                return false;
            }
            // The key is copied only after validation, so a rejected save leaves the record's
            // previous key in place.
            Llave();
            Documento.origenActualizado = Documento.origen;
            Documento.Periodo = TxtPeriodo.Value;
            Documento.Mes = CmbMes.SelectedIndex + 1;
            Documento.tipohonorario = 1;
            Documento.Fecha_ing = DtpFechaIng.Value.Date;
            // The received date is always saved as the entry date; the form has no separate field
            // for it.
            Documento.Fecha_rec = DtpFechaIng.Value.Date;
            Documento.Fecha_vto = DtpFechaVto.Value.Date;
            Documento.Glosa = Strings.Trim(TxtGlosa.Text);
            // With no unit selected, SelectedValue is null and the unit is saved as 0.
            Documento.Unidad_Negocio = Conversions.ToInteger(CmbUnidad.SelectedValue ?? 0);
            Documento.Monto_total = bruto;
            Documento.monto_Retencion = retencion;
            Documento.Loging = MdlVariables.login_id;
            Documento.Fecing = DateTime.Now;
            Documento.Logmod = MdlVariables.login_id;
            Documento.Fecmod = DateTime.Now;
            if (!Documento.Grabar())
                return false;
            // Marks the key as stored so that delete is allowed without reading again.
            existe = true;
            TxtLiquido.Text = (bruto - retencion).ToString("0");
            return true;
        }

        public bool Eliminar()
        {
            // The key comes from the screen, but existe comes from the last read or save, so a key
            // edited afterwards is still deleted if existe is true.
            Llave();
            if (!existe)
                return false;
            return Documento.Borrar();
        }

        private void txtRutcte_Leave(object sender, EventArgs e)
        {
            BuscaNombre();
        }

        private void txtNuminv_Leave(object sender, EventArgs e)
        {
            // Reads only when both RUT and number are positive, so leaving a half-filled key does
            // not trigger a lookup.
            if (Conversion.Val(txtRutcte.Text) > 0 && Conversion.Val(txtNuminv.Text) > 0)
                Leer();
        }

        private void TxtMonto_Leave(object sender, EventArgs e)
        {
            // Preview only; Grabar recalculates the net amount after it saves.
            TxtLiquido.Text = (Monto(TxtBruto.Text) - Monto(TxtRetencion.Text)).ToString("0");
        }

        private void BtnRut_Click(object sender, EventArgs e)
        {
            // Cleared first, so a blank value after the dialog means nothing was picked.
            MdlVariables.codigocte = "";
            ayuClientes ayuda = new ayuClientes();
            ayuda.ShowDialog();
            ayuda.Dispose();
            if (Strings.Trim(MdlVariables.codigocte) != "")
            {
                txtRutcte.Text = MdlVariables.codigocte;
                BuscaNombre();
            }
        }

        private void BtnBuscar_Click(object sender, EventArgs e)
        {
            var filtro = new Dictionary<string, string>();
            filtro["origen"] = (CmbOrigen.SelectedIndex + 1).ToString();
            filtro["Tipo_Documento"] = (Cmb_TipoIngreso.SelectedIndex + 1).ToString();
            filtro["Periodo"] = TxtPeriodo.Value.ToString();
            filtro["Mes"] = (CmbMes.SelectedIndex + 1).ToString();
            filtro["Rut"] = Strings.Trim(txtRutcte.Text);
            // Reset to 0 so a nonzero value afterwards is the number chosen in the dialog; the
            // filter goes to the dialog through its Tag.
            MdlVariables.retornoInteger = 0L;
            ayuHonorarios ayuda = new ayuHonorarios();
            ayuda.Tag = filtro;
            ayuda.ShowDialog();
            ayuda.Dispose();
            if (MdlVariables.retornoInteger != 0L)
            {
                txtNuminv.Text = MdlVariables.retornoInteger.ToString();
                Leer();
            }
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            if (Grabar())
                MdlVariables.Info_Msgbox("Boleta Grabada", "Información");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            if (!existe)
                return;
            // The prompt helper returns an int, which is compared with the DialogResult.Yes code.
            if (MdlVariables.PreguntaSimple_Msgbox("¿Esta Seguro?", "Eliminar") != (int)DialogResult.Yes)
                return;
            if (Eliminar())
                Nuevo();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
