/*
 * Edits asset responsible records: the code box picks a record, which is read into the text boxes
 * through one ClsAfiResponsables object, and the buttons save, delete or reset it. The Responsable
 * field is shared by every step. Reading replaces it with a fresh object, while saving and
 * deleting copy the code and text into whichever object is current. Both lookup buttons open a
 * modal help list and take its pick from the shared MdlVariables.retornoInteger. That value is
 * cleared first, so zero means nothing was chosen.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Mantención de los responsables de activos (afiResponsables) por ClsAfiResponsables: nombre,
    /// RUT, correo, teléfono y departamento (ayuAfiDepartamentos).
    /// </summary>
    public partial class FrmAfiResponsables : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Holds the record being edited; Nuevo keeps this same object and only asks it for the
        /// next code, while Leer replaces it.
        /// </summary>
        private ClsAfiResponsables Responsable = new ClsAfiResponsables();

        public FrmAfiResponsables()
        {
            Load += FrmAfiResponsables_Load;
            InitializeComponent();
        }

        private void FrmAfiResponsables_Load(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void Nuevo()
        {
            TxtId.Text = Responsable.ObtenerUltimoId().ToString();
            Mostrar(false);
        }

        /// <summary>
        /// When existe is true the current object's fields fill the boxes; otherwise all six boxes
        /// are blanked, so no values from an earlier record remain.
        /// </summary>
        private void Mostrar(bool existe)
        {
            TxtNombre.Text = existe ? Responsable.Nombre : "";
            TxtRut.Text = existe ? Responsable.Rut : "";
            TxtDv.Text = existe ? Responsable.Dv : "";
            TxtCorreo.Text = existe ? Responsable.Correo : "";
            TxtTelefono.Text = existe ? Responsable.Telefono : "";
            TxtDepartamento.Text = existe ? Responsable.Departamento : "";
        }

        private bool Leer()
        {
            Responsable = new ClsAfiResponsables();
            // Val reads only the leading number, so "12abc" yields 12 and a blank box yields 0.
            Responsable.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            bool existe = Responsable.Leer();
            Mostrar(existe);
            return existe;
        }

        private bool Grabar()
        {
            // A code of 0 or less, such as a blank box, or a name of only spaces stops the save
            // before any field is copied into the object.
            if (Conversion.Val(TxtId.Text) <= 0 || Strings.Trim(TxtNombre.Text) == "")
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar código y nombre", "Alerta");
                return false;
            }
            Responsable.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            Responsable.Nombre = Strings.Trim(TxtNombre.Text);
            Responsable.Rut = Strings.Trim(TxtRut.Text);
            Responsable.Dv = Strings.Trim(TxtDv.Text);
            Responsable.Correo = Strings.Trim(TxtCorreo.Text);
            Responsable.Telefono = Strings.Trim(TxtTelefono.Text);
            Responsable.Departamento = Strings.Trim(TxtDepartamento.Text);
            return Responsable.Grabar();
        }

        private bool Eliminar()
        {
            // Only the code is refreshed from the box before Eliminar is called; the other fields
            // stay as they were last read or saved.
            Responsable.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            return Responsable.Eliminar();
        }

        private void TxtId_Leave(object sender, EventArgs e)
        {
            if (Conversion.Val(TxtId.Text) > 0)
                Leer();
        }

        private void BtnBuscar_Click(object sender, EventArgs e)
        {
            MdlVariables.retornoInteger = 0L;
            ayuAfiResponsables ayuda = new ayuAfiResponsables();
            ayuda.ShowDialog();
            ayuda.Dispose();
            // Zero, the value set above, means the help list was closed without a choice.
            if (MdlVariables.retornoInteger != 0L)
            {
                TxtId.Text = MdlVariables.retornoInteger.ToString();
                Leer();
            }
        }

        private void BtnDepartamento_Click(object sender, EventArgs e)
        {
            MdlVariables.retornoInteger = 0L;
            ayuAfiDepartamentos ayuda = new ayuAfiDepartamentos();
            ayuda.ShowDialog();
            ayuda.Dispose();
            if (MdlVariables.retornoInteger != 0L)
                TxtDepartamento.Text = MdlVariables.retornoInteger.ToString();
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
            // Any answer other than Yes cancels; after a successful delete the form resets to a
            // new suggested code.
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
