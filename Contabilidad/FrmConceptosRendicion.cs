/*
 * Maintains rendition concepts: a code, description, ledger account, business unit and item, read
 * and saved through ClsConceptosRendicion. On load the two combos are filled with a leading "SIN
 * UNIDAD" or "SIN ITEM" entry, and Nuevo proposes the next code. Leaving the code box calls Leer,
 * which sets existe. Leaving the account box calls LeerCuenta to show the account name. Grabar
 * checks the required fields and the account, then passes existe so the save either inserts or
 * updates.
 */
using System;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Tipos de fondo por rendir (rendConcepto) por ClsConceptosRendicion: descripción, cuenta contable
    /// (LeerCuenta), unidad de negocio, item y tipo de documento. Uno nuevo toma el último código + 1.
    /// </summary>
    public partial class FrmConceptosRendicion : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Replaced by Nuevo and Leer; Grabar saves whichever instance is current, including the
        /// account fields LeerCuenta copied onto it.
        /// </summary>
        private ClsConceptosRendicion Concepto;
        /// <summary>
        /// True once the typed code was found or has been saved; it drives the insert or update
        /// choice in Grabar.
        /// </summary>
        private bool existe;

        public FrmConceptosRendicion()
        {
            Load += FrmConceptosRendicion_Load;
            InitializeComponent();
        }

        private void FrmConceptosRendicion_Load(object sender, EventArgs e)
        {
            ListasInforme.Unidades(CmbUnidad, "SIN UNIDAD");
            ListasInforme.Items(CmbItem, "SIN ITEM");
            Nuevo();
        }

        private void Nuevo()
        {
            Concepto = new ClsConceptosRendicion(MdlVariables.StrCon);
            existe = false;
            // Reset before ultimoConcepto so that, if the lookup leaves it unchanged, the code
            // offered is 1. Example: a last code of "7" puts "8" in the box.
            Concepto.codigo = "0";
            Concepto.ultimoConcepto();
            TxtCodigo.Text = (Conversion.Val(Concepto.codigo) + 1).ToString();
            TxtDescripcion.Text = "";
            TxtCuenta.Text = "";
            LblCuenta.Text = "";
            // Guarded because setting index 0 on an empty list would throw.
            if (CmbUnidad.Items.Count > 0)
                CmbUnidad.SelectedIndex = 0;
            if (CmbItem.Items.Count > 0)
                CmbItem.SelectedIndex = 0;
        }

        public bool Leer()
        {
            Concepto = new ClsConceptosRendicion(MdlVariables.StrCon);
            Concepto.codigo = Strings.Trim(TxtCodigo.Text);
            existe = Concepto.LeerSimple();
            // When the code is not found, the typed values stay on screen, so Grabar will insert
            // them as a new concept under that code.
            if (!existe)
                return false;
            TxtDescripcion.Text = Concepto.descripcion;
            TxtCuenta.Text = Concepto.cuenta;
            LblCuenta.Text = Concepto.nomcuenta;
            // Val turns a blank or non-numeric stored value into 0 before it is matched against
            // the combo's values.
            CmbUnidad.SelectedValue = Conversions.ToInteger(Conversion.Val(Concepto.uninegocio));
            CmbItem.SelectedValue = Conversions.ToInteger(Conversion.Val(Concepto.item));
            return true;
        }

        private bool LeerCuenta()
        {
            var cn = new SqlConnection(MdlVariables.StrCon);
            cn.Open();
            var cmd = new SqlCommand("SELECT descripcion FROM conPlanCuentas WHERE cuenta = @cuenta", cn);
            cmd.Parameters.AddWithValue("@cuenta", Strings.Trim(TxtCuenta.Text));
            object nombre = cmd.ExecuteScalar();
            cn.Close();
            // A blank account counts as not found even if the query returned a name, and the label
            // is cleared in that case.
            bool encontrada = Strings.Trim(TxtCuenta.Text) != "" && nombre != null && !Information.IsDBNull(nombre);
            LblCuenta.Text = encontrada ? Conversions.ToString(nombre) : "";
            // The typed account is copied to Concepto even when not found, so the object always
            // mirrors the box.
            Concepto.cuenta = Strings.Trim(TxtCuenta.Text);
            Concepto.nomcuenta = LblCuenta.Text;
            return encontrada;
        }

        /// <summary>Graba el concepto (sp_rendConceptos_Ins); la cuenta debe existir en el plan.</summary>
        public bool Grabar()
        {
            if (Strings.Trim(TxtCodigo.Text) == "" || Strings.Trim(TxtDescripcion.Text) == "")
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar código y descripción", "Alerta");
                return false;
            }
            if (!LeerCuenta())
            {
                MdlVariables.Alerta_Msgbox("Cuenta no existe", "Alerta");
                return false;
            }
            Concepto.codigo = Strings.Trim(TxtCodigo.Text);
            Concepto.descripcion = Strings.Trim(TxtDescripcion.Text);
            // With nothing selected the value falls back to 0.
            Concepto.uninegocio = Conversions.ToString(CmbUnidad.SelectedValue ?? 0);
            Concepto.item = Conversions.ToString(CmbItem.SelectedValue ?? 0);
            Concepto.fecing = DateTime.Today.ToShortDateString();
            Concepto.fecmod = DateTime.Today.ToShortDateString();
            // 1 asks guardar for an insert, 0 for an update of an existing code.
            Concepto.nuevo = existe ? 0 : 1;
            if (!Concepto.guardar())
                return false;
            // Set after a successful save so a second click updates the record instead of
            // inserting it again.
            existe = true;
            return true;
        }

        private void TxtCodigo_Leave(object sender, EventArgs e)
        {
            // A blank code triggers no lookup, so leaving the empty box keeps the form as it is.
            if (Strings.Trim(TxtCodigo.Text) != "")
                Leer();
        }

        private void TxtCuenta_Leave(object sender, EventArgs e)
        {
            LeerCuenta();
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            if (Grabar())
                MdlVariables.Info_Msgbox("Concepto Grabado", "Información");
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
