/*
 * Edits one voucher type at a time. The code is typed and confirmed with Enter, or picked in
 * ayuTipoComprobante. Leer then loads the description and sets existe, which Grabar and Eliminar
 * depend on. The single TiposComprobantes instance is created on Load and reused by every event.
 */
using System;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Mantencion de los tipos de comprobante (conTipoComprobante) por TiposComprobantes: el codigo se
    /// escribe o se busca con ayuTipoComprobante, y Grabar inserta o actualiza segun si se leyo.
    /// </summary>
    public partial class FrmTipoComprobante : Office2007Form
    {
        private TiposComprobantes TipoComprobante;
        // true cuando el codigo en pantalla esta en la tabla: Grabar actualiza en vez de insertar.
        private bool existe;

        public FrmTipoComprobante()
        {
            Load += FrmTipoComprobante_Load;
            InitializeComponent();
        }

        private void FrmTipoComprobante_Load(object sender, EventArgs e)
        {
            TipoComprobante = new TiposComprobantes(MdlVariables.StrCon);
            Limpiar();
        }

        private void Limpiar()
        {
            TxtCodigo.Text = "";
            TxtDescripcion.Text = "";
            // With existe false, Eliminar does nothing until a code has been read or saved.
            existe = false;
            TxtCodigo.Select();
        }

        private void Leer()
        {
            // Val reads leading digits and ToInteger rounds the result. For example, "12abc" gives
            // 12, "3.6" gives 4 and blank gives 0.
            int codigo = Conversions.ToInteger(Conversion.Val(TxtCodigo.Text));
            existe = TipoComprobante.Leer(ref codigo);
            TxtDescripcion.Text = existe ? TipoComprobante.descripcion : "";
            TxtDescripcion.Select();
        }

        private void TxtCodigo_KeyDown(object sender, KeyEventArgs e)
        {
            // Enter on a blank code is ignored, so no empty lookup is made.
            if (e.KeyCode == Keys.Enter && TxtCodigo.Text.Trim() != "")
                Leer();
        }

        private void TxtCodigo_ButtonCustomClick(object sender, EventArgs e)
        {
            // The help form leaves 0 when nothing is chosen, so cancelling leaves the field
            // untouched.
            MdlVariables.retornoInteger = 0L;
            using (var ayuda = new ayuTipoComprobante())
                ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxtCodigo.Text = MdlVariables.retornoInteger.ToString();
                Leer();
            }
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Limpiar();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            int codigo = Conversions.ToInteger(Conversion.Val(TxtCodigo.Text));
            if (codigo <= 0 || TxtDescripcion.Text.Trim() == "")
            {
                MdlVariables.Alerta_Msgbox("Ingrese Código y Descripción", "Alerta");
                return;
            }
            string descripcion = TxtDescripcion.Text.Trim();
            // El codigo puede haberse escrito sin Enter: Leer dice si se actualiza o se inserta.
            existe = TipoComprobante.Leer(ref codigo);
            TipoComprobante.Grabar(ref codigo, ref descripcion, ref existe);
            // After a save the record is in the table, so Eliminar becomes available.
            existe = true;
            MdlVariables.Info_Msgbox("Tipo de Comprobante Grabado", "Grabar");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            if (!existe)
                return;
            if (MdlVariables.PreguntaSimple_Msgbox("¿Esta Seguro?", "Eliminar") != (int)DialogResult.Yes)
                return;
            // The code is taken again from TxtCodigo at the time of the click.
            int codigo = Conversions.ToInteger(Conversion.Val(TxtCodigo.Text));
            TipoComprobante.Borrar(ref codigo);
            Limpiar();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
