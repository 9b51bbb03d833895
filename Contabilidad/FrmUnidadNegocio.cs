/*
 * Maintains one business unit through a UniNeg object keyed by codcen, the numeric value of the
 * code box. A code arrives by pressing Enter in the box or from the ayuCentroCosto help, and both
 * paths end in Leer, which copies a found record onto the screen. Saving and deleting each build a
 * fresh UniNeg and read it first, so they act on the code in the box, not on what Leer last
 * loaded. The help dialogs hand their choice back through the shared MdlVariables.retornoInteger,
 * where 0 means nothing was chosen.
 */
using System;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Mantencion de las unidades de negocio (conUnidadNegocio) por UniNeg: codigo (ayuCentroCosto),
    /// descripcion, comentario, analisis y marca de activo; Eliminar pregunta antes por Uso.
    /// </summary>
    public partial class FrmUnidadNegocio : Office2007Form
    {
        private UniNeg unaUnidad;

        public FrmUnidadNegocio()
        {
            Load += FrmUnidadNegocio_Load;
            InitializeComponent();
        }

        private void FrmUnidadNegocio_Load(object sender, EventArgs e)
        {
            Limpiar();
        }

        private void Limpiar()
        {
            unaUnidad = new UniNeg(MdlVariables.StrCon);
            // Only text boxes placed directly on the form are cleared, and the code box is one of
            // them.
            foreach (Control c in Controls)
                if (c is TextBoxX)
                    c.Text = "";
            ChkActivo.Checked = true;
            TxtCodigo.Select();
        }

        private void Leer()
        {
            unaUnidad = new UniNeg(MdlVariables.StrCon);
            // Val keeps the leading number: " 12abc" becomes "12", and text with no leading digits
            // becomes "0".
            unaUnidad.codcen = Conversion.Val(TxtCodigo.Text).ToString();
            if (unaUnidad.Leer())
            {
                TxtDescripcion.Text = unaUnidad.nomcen;
                TxtComentario.Text = unaUnidad.coment;
                TxtTipoAnalisis.Text = unaUnidad.tipoAnalisis;
                TxtAnalisis.Text = unaUnidad.Analisis;
                TxtRindeOnline.Text = unaUnidad.uninegRindeOnline.ToString();
                ChkActivo.Checked = Conversion.Val(unaUnidad.activo) == 1;
            }
            // Focus moves on even when no record was found, leaving the typed fields as they were
            // for entering a new unit.
            TxtDescripcion.Select();
        }

        private void TxtCodigo_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter && TxtCodigo.Text.Trim() != "")
                Leer();
        }

        private void TxtCodigo_ButtonCustomClick(object sender, EventArgs e)
        {
            // Reset first so that a dialog closed without a choice leaves 0 and the code box
            // untouched.
            MdlVariables.retornoInteger = 0L;
            My.MyProject.Forms.ayuCentroCosto.ShowDialog();
            My.MyProject.Forms.ayuCentroCosto.Dispose();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxtCodigo.Text = MdlVariables.retornoInteger.ToString();
                Leer();
            }
        }

        private void TxtAnalisis_ButtonCustomClick(object sender, EventArgs e)
        {
            // Sets the shared analysis type from the type box before the dialog opens; an empty
            // box gives 0.
            MdlVariables.Tipo_Analisis = Conversions.ToInteger(Conversion.Val(TxtTipoAnalisis.Text));
            MdlVariables.retornoInteger = 0L;
            using (var ayuda = new ayuAnalisis())
                ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
                TxtAnalisis.Text = MdlVariables.retornoInteger.ToString();
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Limpiar();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            // Rejects empty, zero, negative or non-numeric codes, since each gives a Val of 0 or
            // less.
            if (Conversion.Val(TxtCodigo.Text) <= 0 || TxtDescripcion.Text.Trim() == "")
            {
                MdlVariables.Alerta_Msgbox("Ingrese Código y Descripción", "Alerta");
                return;
            }
            // Leer marca si la unidad ya esta (UPDATE) o no (INSERT); luego se toman los datos de pantalla.
            unaUnidad = new UniNeg(MdlVariables.StrCon);
            unaUnidad.codcen = Conversion.Val(TxtCodigo.Text).ToString();
            unaUnidad.Leer();
            unaUnidad.nomcen = TxtDescripcion.Text.Trim();
            unaUnidad.coment = TxtComentario.Text.Trim();
            // Empty numeric boxes are saved as "0" rather than as empty text.
            unaUnidad.tipoAnalisis = Conversion.Val(TxtTipoAnalisis.Text).ToString();
            unaUnidad.Analisis = Conversion.Val(TxtAnalisis.Text).ToString();
            unaUnidad.uninegRindeOnline = Conversions.ToInteger(Conversion.Val(TxtRindeOnline.Text));
            // Stored as "1" or "0"; Leer treats only a value of 1 as checked.
            unaUnidad.activo = ChkActivo.Checked ? "1" : "0";
            if (unaUnidad.Grabar())
                MdlVariables.Info_Msgbox("Unidad de Negocio Grabada", "Grabar");
            else
                MdlVariables.Alerta_Msgbox("Unidad de Negocio no Grabada", "Alerta");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            unaUnidad = new UniNeg(MdlVariables.StrCon);
            unaUnidad.codcen = Conversion.Val(TxtCodigo.Text).ToString();
            // An unknown code ends here without any message.
            if (!unaUnidad.Leer())
                return;
            string uso = unaUnidad.Uso();
            if (uso != "")
            {
                MdlVariables.Alerta_Msgbox("Unidad de Negocio en uso en:\r\n" + uso, "Eliminar");
                return;
            }
            // Deletion needs both an empty Uso answer and a Yes in the confirmation.
            if (MdlVariables.PreguntaSimple_Msgbox("¿Esta Seguro?", "Eliminar") != (int)DialogResult.Yes)
                return;
            unaUnidad.Borrar();
            Limpiar();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
