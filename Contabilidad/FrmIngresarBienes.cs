/*
 * Edits one asset record at a time through a ClsBienes object. Nuevo proposes the next id and
 * clears the screen, Leer loads a stored id into the fields, Grabar copies the fields back and
 * saves, and Eliminar deletes. The existe flag is set by a successful Leer or Grabar and cleared
 * by Nuevo. It chooses the flag passed to GrabarBien and whether deleting is allowed. Amounts are
 * typed in Chilean format and converted by Numero and Texto.
 */
using System;
using System.Data.SqlClient;
using System.Globalization;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Ingreso de bienes (acfBienes) por ClsBienes: descripción, tipo, contribuciones, depreciación
    /// (normal o acelerada, con su vida útil en años y su valor), dirección, propietario, valores de
    /// la propiedad y del arriendo y comisión; Bien_Leer, GrabarBien y EliminarBien. Los bienes se
    /// buscan con ayuBienes y se deprecian en FrmGeneraDepreciacion.
    /// </summary>
    public partial class FrmIngresarBienes : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Nuevo and Leer replace this object. Grabar writes into whichever instance is current.
        /// </summary>
        private ClsBienes Bien;
        /// <summary>
        /// True only while the id on screen matched a stored record or has just been saved.
        /// </summary>
        private bool existe;
        /// <summary>
        /// es-CL writes a comma as the decimal mark.
        /// </summary>
        private static readonly CultureInfo Chile = new CultureInfo("es-CL");

        public FrmIngresarBienes()
        {
            Load += FrmIngresarBienes_Load;
            InitializeComponent();
        }

        private void FrmIngresarBienes_Load(object sender, EventArgs e)
        {
            CmbTipoDepreciacion.Items.Clear();
            CmbTipoDepreciacion.Items.AddRange(new object[] { "NORMAL", "ACELERADA" });
            Nuevo();
        }

        private static decimal Numero(string texto)
        {
            // Removes every dot, then turns commas into points, and Val reads the leading number.
            // "1.234,5" becomes "1234.5", which is 1234.5. Empty or non-numeric text gives 0.
            return Conversions.ToDecimal(Conversion.Val(Strings.Replace(Strings.Replace(texto, ".", ""), ",", ".")));
        }

        private static string Texto(decimal valor)
        {
            // Writes up to two decimals with a comma and no grouping: 1234.5 becomes "1234,5" and
            // 1234.567 becomes "1234,57". Numero reads this back.
            return valor.ToString("0.##", Chile);
        }

        private void Nuevo()
        {
            Bien = new ClsBienes(MdlVariables.StrCon);
            existe = false;
            using (SqlConnection cn = new SqlConnection(MdlVariables.StrCon))
            {
                cn.Open();
                // The proposed id is MAX(id)+1, or 1 when acfBienes is empty because ISNULL turns
                // the missing maximum into 0.
                TxtId.Text = (Conversions.ToInteger(new SqlCommand("SELECT ISNULL(MAX(id), 0) FROM acfBienes", cn).ExecuteScalar()) + 1).ToString();
            }
            // Controls holds only direct children, so text boxes inside containers are not
            // cleared. TxtId keeps the proposed id.
            foreach (Control control in Controls)
            {
                if (control is TextBox && control != TxtId)
                    control.Text = "";
            }
            ChkContribucion.Checked = false;
            CmbTipoDepreciacion.SelectedIndex = 0;
        }

        /// <summary>Lee el bien del código en pantalla; uno que no existe queda para ingresarlo.</summary>
        public bool Leer()
        {
            // A fresh object, so nothing from a previously loaded record remains on it.
            Bien = new ClsBienes(MdlVariables.StrCon);
            Bien.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            existe = Conversions.ToBoolean(Bien.Bien_Leer());
            // When the id is not found, the fields stay as they are and existe is false, so the
            // next Grabar treats the record as new.
            if (!existe)
                return false;
            TxtDescripcion.Text = Bien.Descripcion;
            TxtTipoBien.Text = Bien.IdTipoBien.ToString();
            TxtTipoActivo.Text = Bien.TipoActivo.ToString();
            TxtCondicion.Text = Bien.Condicion;
            ChkContribucion.Checked = Bien.Contribucion == 1;
            TxtFecContribuciones.Text = Bien.FecContribuciones;
            // MontoContribuciones is text, so it passes through Numero and then Texto to be shown
            // in local format.
            TxtMontoContribuciones.Text = Texto(Numero(Bien.MontoContribuciones));
            // Type 2 shows ACELERADA; any other value shows NORMAL.
            CmbTipoDepreciacion.SelectedIndex = Bien.TipoDepreciacion == 2 ? 1 : 0;
            TxtVidaUtil.Text = Texto(Conversions.ToDecimal(Bien.VidaUtil));
            TxtValorBien.Text = Texto(Conversions.ToDecimal(Bien.ValorBien));
            TxtVidaUtilAcelerada.Text = Texto(Conversions.ToDecimal(Bien.VidaUtilAcelerada));
            TxtValorBienAcelerada.Text = Texto(Conversions.ToDecimal(Bien.ValorBienAcelerada));
            TxtDireccion.Text = Bien.Direccion;
            TxtComuna.Text = Bien.IdComuna.ToString();
            TxtRegion.Text = Bien.IdRegion.ToString();
            TxtRutPropietario.Text = Bien.RutPropietario.ToString();
            TxtNombrePropietario.Text = Bien.NombrePropietario;
            TxtValorPropiedad.Text = Texto(Conversions.ToDecimal(Bien.ValorPropiedad));
            TxtMonedaPropiedad.Text = Bien.MonedaPropiedad.ToString();
            TxtValorArriendo.Text = Texto(Conversions.ToDecimal(Bien.ValorArriendo));
            TxtMonedaArriendo.Text = Bien.MonedaArriendo.ToString();
            TxtComision.Text = Texto(Conversions.ToDecimal(Bien.Comision));
            return true;
        }

        /// <summary>Graba el bien (sp_arrbienes_ins_upd): nuevo si el código no existía.</summary>
        public bool Grabar()
        {
            // The id must read as a positive number and the description must not be blank.
            if (Conversion.Val(TxtId.Text) <= 0 || Strings.Trim(TxtDescripcion.Text) == "")
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar código y descripción", "Alerta");
                return false;
            }
            Bien.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            Bien.Descripcion = Strings.Trim(TxtDescripcion.Text);
            Bien.IdTipoBien = Conversions.ToInteger(Numero(TxtTipoBien.Text));
            Bien.TipoActivo = Conversions.ToInteger(Numero(TxtTipoActivo.Text));
            // The condition is stored as integer text, so "3,7" is read as 3.7 and rounded to "4".
            Bien.Condicion = Conversions.ToInteger(Numero(TxtCondicion.Text)).ToString();
            Bien.Contribucion = ChkContribucion.Checked ? 1 : 0;
            Bien.FecContribuciones = Strings.Trim(TxtFecContribuciones.Text);
            // These amounts are stored with a point: "1.234,5" is stored as "1234.5".
            Bien.MontoContribuciones = Numero(TxtMontoContribuciones.Text).ToString(CultureInfo.InvariantCulture);
            // Index 0 or 1 becomes type 1 or 2, the reverse of the mapping in Leer.
            Bien.TipoDepreciacion = CmbTipoDepreciacion.SelectedIndex + 1;
            Bien.VidaUtil = Numero(TxtVidaUtil.Text).ToString(CultureInfo.InvariantCulture);
            Bien.ValorBien = Numero(TxtValorBien.Text).ToString(CultureInfo.InvariantCulture);
            Bien.VidaUtilAcelerada = Numero(TxtVidaUtilAcelerada.Text).ToString(CultureInfo.InvariantCulture);
            Bien.ValorBienAcelerada = Numero(TxtValorBienAcelerada.Text).ToString(CultureInfo.InvariantCulture);
            Bien.Direccion = Strings.Trim(TxtDireccion.Text);
            Bien.IdComuna = Conversions.ToInteger(Numero(TxtComuna.Text));
            Bien.IdRegion = Conversions.ToInteger(Numero(TxtRegion.Text));
            Bien.RutPropietario = Conversions.ToInteger(Numero(TxtRutPropietario.Text));
            Bien.NombrePropietario = Strings.Trim(TxtNombrePropietario.Text);
            // These three values go through Texto, so "1.234,5" is stored as "1234,5".
            Bien.ValorPropiedad = Texto(Numero(TxtValorPropiedad.Text));
            Bien.MonedaPropiedad = Conversions.ToInteger(Numero(TxtMonedaPropiedad.Text));
            Bien.ValorArriendo = Texto(Numero(TxtValorArriendo.Text));
            Bien.MonedaArriendo = Conversions.ToInteger(Numero(TxtMonedaArriendo.Text));
            Bien.Comision = Texto(Numero(TxtComision.Text));
            // Passes 1 when the record was not stored yet and 0 when it was. On failure existe
            // keeps its value.
            if (!Conversions.ToBoolean(Bien.GrabarBien(existe ? 0 : 1)))
                return false;
            // Later saves from the same screen pass 0.
            existe = true;
            return true;
        }

        public bool Eliminar()
        {
            if (!existe)
                return false;
            // The id is taken from the text box at the time of the call.
            Bien.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            return Conversions.ToBoolean(Bien.EliminarBien());
        }

        private void TxtId_Leave(object sender, EventArgs e)
        {
            // The result is ignored: an unknown id leaves the fields as typed and marks the record
            // as new.
            if (Conversion.Val(TxtId.Text) > 0)
                Leer();
        }

        private void BtnBuscar_Click(object sender, EventArgs e)
        {
            // Reset to 0 so that closing the lookup without a choice loads nothing.
            MdlVariables.retornoInteger = 0L;
            My.MyProject.Forms.ayuBienes.ShowDialog();
            // The lookup is disposed after each use, so the next ShowDialog works on a fresh
            // instance.
            My.MyProject.Forms.ayuBienes.Dispose();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxtId.Text = MdlVariables.retornoInteger.ToString();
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
                MdlVariables.Info_Msgbox("Bien Grabado", "Información");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            if (!existe)
                return;
            if (MdlVariables.PreguntaSimple_Msgbox("¿Esta Seguro?", "Eliminar") != (int)DialogResult.Yes)
                return;
            // After a successful delete the screen is reset and the next id is proposed.
            if (Eliminar())
                Nuevo();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
