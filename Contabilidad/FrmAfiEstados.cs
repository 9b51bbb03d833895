/*
 * Maintains asset status records through one ClsAfiEstados instance held in Estado. Load and Nuevo
 * fill the code box from ObtenerUltimoId. Leaving the code box, or picking a code in the
 * ayuAfiEstados dialog, calls Leer, which swaps in a fresh instance and fills the text boxes.
 * Grabar and Eliminar then copy the box values into whichever instance is current. Codes are
 * parsed with Conversion.Val, so leading digits count and text without them reads as 0.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Mantención de los estados de activos (afiEstados) por ClsAfiEstados: el código se busca con
    /// ayuAfiEstados o se digita; uno nuevo parte con el último código + 1.
    /// </summary>
    public partial class FrmAfiEstados : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Leer, Grabar and Eliminar all use this instance. Nuevo does not replace it, so after
        /// Nuevo it still holds the last record read.
        /// </summary>
        private ClsAfiEstados Estado = new ClsAfiEstados();

        public FrmAfiEstados()
        {
            Load += FrmAfiEstados_Load;
            InitializeComponent();
        }

        private void FrmAfiEstados_Load(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void Nuevo()
        {
            TxtId.Text = Estado.ObtenerUltimoId().ToString();
            TxtNombre.Text = "";
            TxtDescripcion.Text = "";
        }

        /// <summary>Lee el estado del código digitado; uno que no existe queda en blanco para ingresarlo.</summary>
        private bool Leer()
        {
            // Starting from a new instance keeps values from a previously read status out of a
            // code that does not exist.
            Estado = new ClsAfiEstados();
            // Val("12abc") is 12 and Val("abc") is 0, so text that does not start with digits
            // looks up code 0.
            Estado.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            bool existe = Estado.Leer();
            TxtNombre.Text = existe ? Estado.Nombre : "";
            TxtDescripcion.Text = existe ? Estado.Descripcion : "";
            return existe;
        }

        private bool Grabar()
        {
            // A code whose Val is 0 or less, or a name that is blank after trimming, stops the
            // save before anything is written.
            if (Conversion.Val(TxtId.Text) <= 0 || Strings.Trim(TxtNombre.Text) == "")
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar código y nombre", "Alerta");
                return false;
            }
            Estado.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            Estado.Nombre = Strings.Trim(TxtNombre.Text);
            Estado.Descripcion = Strings.Trim(TxtDescripcion.Text);
            return Estado.Grabar();
        }

        private bool Eliminar()
        {
            Estado.Id = Conversions.ToInteger(Conversion.Val(TxtId.Text));
            return Estado.Eliminar();
        }

        private void TxtId_Leave(object sender, EventArgs e)
        {
            if (Conversion.Val(TxtId.Text) > 0)
                Leer();
        }

        private void BtnBuscar_Click(object sender, EventArgs e)
        {
            // The value is cleared first, so closing the dialog without a choice leaves 0 and
            // nothing is loaded. Any nonzero value afterwards is taken as the chosen code.
            MdlVariables.retornoInteger = 0L;
            ayuAfiEstados ayuda = new ayuAfiEstados();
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
            else
                MdlVariables.Alerta_Msgbox("No se pudo grabar", "Alerta");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            // Only a Yes answer goes on. After a successful delete, Nuevo refills the code box and
            // clears the fields. A failed delete leaves the form as it was and shows no message.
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
