/*
 * Edits one fund type through a ClsTipoFondos object. A new record proposes the last stored code
 * plus one, and leaving the code box loads an existing record. Grabar then writes the screen back.
 * The existe flag, set by Leer and by a successful save, becomes tiponuevo, so whether a save
 * inserts or updates depends on how the current code was reached. Load calls Nuevo so that
 * TipoFondo exists before LeerCuenta ever runs.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Tipos de fondo por rendir (rendTipoFondo) por ClsTipoFondos: descripción, cuenta contable
    /// (LeerCuenta), unidad de negocio, item y tipo de documento. Uno nuevo toma el último código + 1.
    /// </summary>
    public partial class FrmTipoFondos : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Replaced on each Nuevo and Leer; LeerCuenta and Grabar write into whichever instance is
        /// current.
        /// </summary>
        private ClsTipoFondos TipoFondo;
        private bool existe;

        public FrmTipoFondos()
        {
            Load += FrmTipoFondos_Load;
            InitializeComponent();
        }

        private void FrmTipoFondos_Load(object sender, EventArgs e)
        {
            // The combos are filled before Nuevo because Nuevo selects index 0, which is the
            // inserted placeholder row with value 0.
            ListasInforme.Unidades(CmbUnidad, "SIN UNIDAD");
            ListasInforme.Items(CmbItem, "SIN ITEM");
            Nuevo();
        }

        private void Nuevo()
        {
            TipoFondo = new ClsTipoFondos(MdlVariables.StrCon);
            existe = false;
            TipoFondo.codigo = "0";
            TipoFondo.ultimoTipoFondo();
            // Conversion.Val gives 0 for empty or non-numeric text. If ultimoTipoFondo leaves
            // codigo at "0" the box shows 1, and if it leaves "7" it shows 8.
            TxtCodigo.Text = (Conversion.Val(TipoFondo.codigo) + 1).ToString();
            TxtDescripcion.Text = "";
            TxtCuenta.Text = "";
            LblCuenta.Text = "";
            TxtTipoDoc.Text = "0";
            if (CmbUnidad.Items.Count > 0)
                CmbUnidad.SelectedIndex = 0;
            if (CmbItem.Items.Count > 0)
                CmbItem.SelectedIndex = 0;
        }

        public bool Leer()
        {
            TipoFondo = new ClsTipoFondos(MdlVariables.StrCon);
            TipoFondo.codigo = Strings.Trim(TxtCodigo.Text);
            // On a miss the boxes keep what they held, but existe becomes false, so the next save
            // inserts.
            existe = TipoFondo.LeerTipoFondo();
            if (!existe)
                return false;
            TxtDescripcion.Text = TipoFondo.descripcion;
            TxtCuenta.Text = TipoFondo.cuenta;
            LblCuenta.Text = TipoFondo.nomcuenta;
            CmbUnidad.SelectedValue = Conversions.ToInteger(Conversion.Val(TipoFondo.uninegocio));
            CmbItem.SelectedValue = Conversions.ToInteger(Conversion.Val(TipoFondo.item));
            TxtTipoDoc.Text = TipoFondo.tipodoc;
            return true;
        }

        private bool LeerCuenta()
        {
            // Grabar never sets cuenta itself, so the trimmed account text reaches the save only
            // through this line.
            TipoFondo.cuenta = Strings.Trim(TxtCuenta.Text);
            bool encontrada = TipoFondo.LeerCuenta();
            LblCuenta.Text = encontrada ? TipoFondo.nomcuenta : "";
            return encontrada;
        }

        /// <summary>Graba el tipo de fondo (sp_rendTipoFondo_Ins); la cuenta debe existir en el plan.</summary>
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
            TipoFondo.codigo = Strings.Trim(TxtCodigo.Text);
            TipoFondo.descripcion = Strings.Trim(TxtDescripcion.Text);
            // With no selection the value sent is "0", the same as the placeholder row.
            TipoFondo.uninegocio = Conversions.ToString(CmbUnidad.SelectedValue ?? 0);
            TipoFondo.item = Conversions.ToString(CmbItem.SelectedValue ?? 0);
            TipoFondo.tipodoc = Strings.Trim(TxtTipoDoc.Text);
            TipoFondo.fecing = DateTime.Today.ToShortDateString();
            TipoFondo.fecmod = DateTime.Today.ToShortDateString();
            // This is 1 when the code was not found or never read, and 0 after a successful Leer
            // or an earlier save.
            TipoFondo.tiponuevo = existe ? 0 : 1;
            if (!TipoFondo.guardarTipoFondo())
                return false;
            // A second save without Nuevo therefore sends tiponuevo 0.
            existe = true;
            return true;
        }

        private void TxtCodigo_Leave(object sender, EventArgs e)
        {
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
                MdlVariables.Info_Msgbox("Tipo de Fondo Grabado", "Información");
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
