/*
 * Maintains asset group records through one ClsAfiGrupo instance held in Grupo. Load and Nuevo put
 * the ObtenerUltimoId result in the code box. Leaving that box with a positive code, or choosing a
 * code in ayuAfiGrupos, calls Leer, which replaces Grupo with a new instance and shows the stored
 * name and description. Grabar and Eliminar then write the box values into whatever instance is
 * current. Codes go through Conversion.Val, so only leading digits count.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Mantención de los grupos de activos (afiGrupo) por ClsAfiGrupo: el código se busca con
    /// ayuAfiGrupos o se digita; uno nuevo parte con el último código + 1.
    /// </summary>
    public partial class FrmAfiGrupos : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Leer, Grabar and Eliminar share this instance. Nuevo leaves it alone, so a save after
        /// Nuevo reuses the last instance read and overwrites its Id, Nombre and Descripcion.
        /// </summary>
        private ClsAfiGrupo Grupo = new ClsAfiGrupo();

        public FrmAfiGrupos()
        {
            Load += FrmAfiGrupos_Load;
            InitializeComponent();
        }

        private void FrmAfiGrupos_Load(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void Nuevo()
        {
            TxtId.Text = Grupo.ObtenerUltimoId().ToString();
            TxtNombre.Text = "";
            TxtDescripcion.Text = "";
        }

        /// <summary>Lee el grupo del código digitado; uno que no existe queda en blanco para ingresarlo.</summary>
        private bool Leer()
        {
            // A fresh instance means a code with no stored group starts empty instead of carrying
            // the previous group's data.
            Grupo = new ClsAfiGrupo();
            Grupo.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            bool existe = Grupo.Leer();
            TxtNombre.Text = existe ? Grupo.Nombre : "";
            TxtDescripcion.Text = existe ? Grupo.Descripcion : "";
            return existe;
        }

        private bool Grabar()
        {
            // The save is refused when the code is not positive, for example "0", "-3" or "abc",
            // or when the trimmed name is empty.
            if (Conversion.Val(TxtId.Text) <= 0 || Strings.Trim(TxtNombre.Text) == "")
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar código y nombre", "Alerta");
                return false;
            }
            Grupo.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            Grupo.Nombre = Strings.Trim(TxtNombre.Text);
            Grupo.Descripcion = Strings.Trim(TxtDescripcion.Text);
            return Grupo.Grabar();
        }

        private bool Eliminar()
        {
            Grupo.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            return Grupo.Eliminar();
        }

        private void TxtId_Leave(object sender, EventArgs e)
        {
            if (Conversion.Val(TxtId.Text) > 0)
                Leer();
        }

        private void BtnBuscar_Click(object sender, EventArgs e)
        {
            // Reset before the dialog opens, so a cancelled search leaves 0 and loads nothing. A
            // nonzero value afterwards is taken as the selected code.
            MdlVariables.retornoInteger = 0L;
            ayuAfiGrupos ayuda = new ayuAfiGrupos();
            ayuda.ShowDialog();
            ayuda.Dispose();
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
            // When validation fails, the user sees the validation alert and then this generic one.
            if (Grabar())
                MdlVariables.Info_Msgbox("Registro Grabado", "Información");
            else
                MdlVariables.Alerta_Msgbox("No se pudo grabar", "Alerta");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            // Deletion needs a Yes answer. Only a successful delete resets the form through Nuevo.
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
