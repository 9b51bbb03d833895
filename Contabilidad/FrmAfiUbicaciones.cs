/*
 * Edits one asset location held in the Ubicacion field. Loading the form, or Nuevo, puts the value
 * from ObtenerUltimoId in the code box and clears the other boxes. Leaving the code box, or
 * picking a code in the search dialog, swaps in a fresh object and reads it. Grabar checks the
 * input and that the location type exists, then copies the trimmed text into the current object
 * and saves it. Eliminar deletes by the typed code. Search dialogs return their choice through the
 * shared MdlVariables.retornoInteger, which is reset to 0 first so that 0 means nothing was
 * chosen.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Mantención de las ubicaciones de activos (afiUbicaciones) por ClsAfiUbicaciones: nombre,
    /// dirección, ciudad, país, sucursal (priSucursales, LeerSucursal) y tipo de ubicación
    /// (ayuAfiTipoUbicacion / ClsAfiTipoUbicacion).
    /// </summary>
    public partial class FrmAfiUbicaciones : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Current record. Leer replaces the instance, but Grabar, Eliminar and TxtSucursal_Leave
        /// set fields on whatever instance is current.
        /// </summary>
        private ClsAfiUbicaciones Ubicacion = new ClsAfiUbicaciones();

        public FrmAfiUbicaciones()
        {
            Load += FrmAfiUbicaciones_Load;
            InitializeComponent();
        }

        private void FrmAfiUbicaciones_Load(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void Nuevo()
        {
            TxtId.Text = Ubicacion.ObtenerUltimoId().ToString();
            Mostrar(false);
        }

        private void Mostrar(bool existe)
        {
            TxtNombre.Text = existe ? Ubicacion.Nombre : "";
            TxtDireccion.Text = existe ? Ubicacion.Direccion : "";
            TxtCiudad.Text = existe ? Ubicacion.Ciudad : "";
            TxtPais.Text = existe ? Ubicacion.Pais : "";
            TxtSucursal.Text = existe ? Ubicacion.Sucursal.ToString() : "";
            TxtTipoUbicacion.Text = existe ? Ubicacion.TipoUbicacion.ToString() : "";
            // Because of the short-circuit, LeerSucursal is not called when the record is missing,
            // and the label is blank if the lookup fails.
            LblSucursal.Text = existe && Ubicacion.LeerSucursal() ? Ubicacion.SucursalDesc : "";
        }

        private bool Leer()
        {
            // A fresh instance means a failed read leaves an object holding only the Id, not
            // fields from the previous record.
            Ubicacion = new ClsAfiUbicaciones();
            // Val reads the leading number, and ToInteger rounds it: "7.6" gives 8, while "" or
            // "abc" gives 0.
            Ubicacion.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            bool existe = Ubicacion.Leer();
            Mostrar(existe);
            return existe;
        }

        private bool Grabar()
        {
            // Val <= 0 rejects empty, non-numeric and negative codes, and the trim makes a name of
            // only spaces count as empty.
            if (Conversion.Val(TxtId.Text) <= 0 || Strings.Trim(TxtNombre.Text) == "")
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar código y nombre", "Alerta");
                return false;
            }
            ClsAfiTipoUbicacion tipo = new ClsAfiTipoUbicacion();
            tipo.Id = Conversions.ToInteger(Conversion.Val(TxtTipoUbicacion.Text));
            // A type of 0, meaning an empty or non-numeric box, is accepted and saved as 0; any
            // other type must be readable.
            if (tipo.Id != 0 && !tipo.Leer())
            {
                MdlVariables.Alerta_Msgbox("Tipo de ubicación no existe", "Alerta");
                return false;
            }
            Ubicacion.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            Ubicacion.Nombre = Strings.Trim(TxtNombre.Text);
            Ubicacion.Direccion = Strings.Trim(TxtDireccion.Text);
            Ubicacion.Ciudad = Strings.Trim(TxtCiudad.Text);
            Ubicacion.Pais = Strings.Trim(TxtPais.Text);
            Ubicacion.Sucursal = Conversions.ToInteger(Conversion.Val(TxtSucursal.Text));
            Ubicacion.TipoUbicacion = tipo.Id;
            return Ubicacion.Grabar();
        }

        private bool Eliminar()
        {
            Ubicacion.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            return Ubicacion.Eliminar();
        }

        /// <summary>
        /// A code of 0 or an empty code does not read, so the boxes keep their contents.
        /// </summary>
        private void TxtId_Leave(object sender, EventArgs e)
        {
            if (Conversion.Val(TxtId.Text) > 0)
                Leer();
        }

        private void TxtSucursal_Leave(object sender, EventArgs e)
        {
            // The branch is written into the current object first because LeerSucursal looks up
            // the object's own Sucursal; nothing is saved here.
            Ubicacion.Sucursal = Conversions.ToInteger(Conversion.Val(TxtSucursal.Text));
            LblSucursal.Text = Ubicacion.LeerSucursal() ? Ubicacion.SucursalDesc : "";
        }

        private void BtnBuscar_Click(object sender, EventArgs e)
        {
            // If the dialog closes without a choice, the value stays 0 and the form is left
            // unchanged.
            MdlVariables.retornoInteger = 0L;
            ayuAfiUbicaciones ayuda = new ayuAfiUbicaciones();
            ayuda.ShowDialog();
            ayuda.Dispose();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxtId.Text = MdlVariables.retornoInteger.ToString();
                Leer();
            }
        }

        private void BtnTipoUbicacion_Click(object sender, EventArgs e)
        {
            MdlVariables.retornoInteger = 0L;
            ayuAfiTipoUbicacion ayuda = new ayuAfiTipoUbicacion();
            ayuda.ShowDialog();
            ayuda.Dispose();
            // This only fills the box; the type is checked when saving.
            if (MdlVariables.retornoInteger != 0L)
                TxtTipoUbicacion.Text = MdlVariables.retornoInteger.ToString();
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            if (Grabar())
                MdlVariables.Info_Msgbox("Registro Grabado", "Información");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            if (MdlVariables.PreguntaSimple_Msgbox("¿Esta Seguro?", "Eliminar") != (int)DialogResult.Yes)
                return;
            // The form is reset only after a successful delete, so on failure the entered data
            // stays visible.
            if (Eliminar())
                Nuevo();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
