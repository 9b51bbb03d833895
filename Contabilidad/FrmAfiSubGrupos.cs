/*
 * Edits asset subgroups, each keyed by a group code and a subgroup code. IdGrupo reads the group
 * box afresh on every use. A valid group shows its name and resets the subgroup fields with a
 * suggested code, and a subgroup code then loads its record into one shared ClsAfiSubGrupo object.
 * Saving checks again that the group exists, then copies both codes and the texts into that
 * object. The lookup buttons open modal help lists and read the pick from
 * MdlVariables.retornoInteger, which is reset to zero beforehand.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Mantención de los subgrupos de activos (afiSubGrupo) por ClsAfiSubGrupo: cada grupo
    /// (ayuAfiGrupos) numera sus subgrupos (ayuAfiSubGrupos filtrado por el grupo).
    /// </summary>
    public partial class FrmAfiSubGrupos : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Current subgroup; Leer swaps in a new object, while Nuevo, Grabar and Eliminar set the
        /// keys on the one already held.
        /// </summary>
        private ClsAfiSubGrupo SubGrupo = new ClsAfiSubGrupo();

        public FrmAfiSubGrupos()
        {
            Load += FrmAfiSubGrupos_Load;
            InitializeComponent();
        }

        private void FrmAfiSubGrupos_Load(object sender, EventArgs e)
        {
            Nuevo();
        }

        private int IdGrupo()
        {
            // Val takes the leading number, so a blank or non-numeric box gives 0, which the Leave
            // handlers, Nuevo and the search button treat as no group.
            return Conversions.ToInteger(Conversion.Val(TxtGrupo.Text));
        }

        private void Nuevo()
        {
            // The group is set on the object before ObtenerUltimoId is called; with no group the
            // code box is left blank instead of asking for a code.
            SubGrupo.IdGrupo = IdGrupo();
            TxtId.Text = IdGrupo() > 0 ? SubGrupo.ObtenerUltimoId().ToString() : "";
            TxtNombre.Text = "";
            TxtDescripcion.Text = "";
        }

        /// <summary>Muestra el nombre del grupo digitado; un grupo que no existe se rechaza.</summary>
        private bool LeerGrupo()
        {
            ClsAfiGrupo grupo = new ClsAfiGrupo();
            grupo.Id = IdGrupo();
            bool existe = grupo.Leer();
            LblGrupo.Text = existe ? grupo.Nombre : "";
            return existe;
        }

        private bool Leer()
        {
            SubGrupo = new ClsAfiSubGrupo();
            SubGrupo.IdGrupo = IdGrupo();
            SubGrupo.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            bool existe = SubGrupo.Leer();
            TxtNombre.Text = existe ? SubGrupo.Nombre : "";
            TxtDescripcion.Text = existe ? SubGrupo.Descripcion : "";
            return existe;
        }

        private bool Grabar()
        {
            // Checking the group first also refreshes LblGrupo, so a save under an unknown group
            // code fails even when the code and name are filled in.
            if (!LeerGrupo())
            {
                MdlVariables.Alerta_Msgbox("Grupo no existe", "Alerta");
                return false;
            }
            if (Conversion.Val(TxtId.Text) <= 0 || Strings.Trim(TxtNombre.Text) == "")
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar código y nombre", "Alerta");
                return false;
            }
            SubGrupo.IdGrupo = IdGrupo();
            SubGrupo.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            SubGrupo.Nombre = Strings.Trim(TxtNombre.Text);
            SubGrupo.Descripcion = Strings.Trim(TxtDescripcion.Text);
            return SubGrupo.Grabar();
        }

        private bool Eliminar()
        {
            SubGrupo.IdGrupo = IdGrupo();
            SubGrupo.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            return SubGrupo.Eliminar();
        }

        private void TxtGrupo_Leave(object sender, EventArgs e)
        {
            // Nuevo runs only when the group exists, so typing an unknown group leaves the
            // subgroup fields as they were.
            if (IdGrupo() > 0 && LeerGrupo())
                Nuevo();
        }

        private void TxtId_Leave(object sender, EventArgs e)
        {
            if (IdGrupo() > 0 && Conversion.Val(TxtId.Text) > 0)
                Leer();
        }

        private void BtnGrupo_Click(object sender, EventArgs e)
        {
            MdlVariables.retornoInteger = 0L;
            ayuAfiGrupos ayuda = new ayuAfiGrupos();
            ayuda.ShowDialog();
            ayuda.Dispose();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxtGrupo.Text = MdlVariables.retornoInteger.ToString();
                // Unlike the Leave handler, Nuevo runs here whatever LeerGrupo returns.
                LeerGrupo();
                Nuevo();
            }
        }

        private void BtnBuscar_Click(object sender, EventArgs e)
        {
            if (IdGrupo() <= 0)
            {
                MdlVariables.Alerta_Msgbox("Seleccione un grupo", "Alerta");
                return;
            }
            MdlVariables.retornoInteger = 0L;
            ayuAfiSubGrupos ayuda = new ayuAfiSubGrupos();
            // The current group code is handed to the help list before it is shown.
            ayuda.idGrupo = IdGrupo();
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
            if (Grabar())
                MdlVariables.Info_Msgbox("Registro Grabado", "Información");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            // Eliminar uses both codes as typed, without reading the group first; a successful
            // delete resets the form.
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
