/*
 * Master form for analysis codes grouped by type. Each lookup, save and delete builds a new
 * Analisis on MdlVariables.StrCon. Typed numbers pass through Conversion.Val and ToString, so
 * "007" becomes "7" and "abc" becomes "0". Enter in the type box fetches the type description.
 * Enter in the code box, or a choice from the code search, reads the analysis. Saving writes the
 * type first and then the analysis. Deleting reads the code, refuses if Uso reports any usage, and
 * then asks for confirmation. Parameters read at load supply the period for the account search.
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
    /// Maestro de analisis (conAnalisis, con su tipo en conTipoAnalisis) por Analisis: tipo, codigo (ayuAnalisis),
    /// descripcion y cuenta; Grabar guarda el tipo y el analisis, Eliminar pregunta antes por Uso.
    /// El menu lo busca abierto por el nombre FrmAnalisis y si no lo abre (FrmMaestroAnalisis era este mismo formulario).
    /// </summary>
    public partial class FrmAnalisis : Office2007Form
    {
        /// <summary>
        /// Replaced by Limpiar, Leer, save and delete; no handler relies on its state from an
        /// earlier event.
        /// </summary>
        private Analisis unAnalisis;
        /// <summary>
        /// Read once at load; only Periodo is used, as the first element passed to the account
        /// search.
        /// </summary>
        private ClsParametrosCon ParametrosCon;

        public FrmAnalisis()
        {
            Load += FrmAnalisis_Load;
            InitializeComponent();
        }

        private void FrmAnalisis_Load(object sender, EventArgs e)
        {
            ParametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
            ParametrosCon.Leer();
            Limpiar();
        }

        private void Limpiar()
        {
            unAnalisis = new Analisis(MdlVariables.StrCon);
            // Only TextBoxX controls placed directly on the form are cleared; labels keep their
            // text.
            foreach (Control c in Controls)
                if (c is TextBoxX)
                    c.Text = "";
            TxtTipo.Select();
        }

        private void LeerTipo()
        {
            var tipo = new Analisis(MdlVariables.StrCon);
            // The Val result is a double, so "12" gives "12" and "3.5" stays "3.5".
            tipo.tipo = Conversion.Val(TxtTipo.Text).ToString();
            TxtDesTipo.Text = tipo.LeerTipo() ? tipo.nomana : "";
        }

        private void Leer()
        {
            unAnalisis = new Analisis(MdlVariables.StrCon);
            unAnalisis.tipo = Conversion.Val(TxtTipo.Text).ToString();
            unAnalisis.codana = Conversion.Val(TxtCodigo.Text).ToString();
            // If the code is not found, the description and account boxes keep what was typed,
            // which lets a new code be entered and saved; focus moves to the description either
            // way.
            if (unAnalisis.Leer())
            {
                TxtDescripcion.Text = unAnalisis.nomana;
                TxtCuenta.Text = unAnalisis.ctacontable;
            }
            TxtDescripcion.Select();
        }

        private void TxtTipo_KeyDown(object sender, KeyEventArgs e)
        {
            // Enter on a blank type box does nothing.
            if (e.KeyCode == Keys.Enter && TxtTipo.Text.Trim() != "")
            {
                LeerTipo();
                TxtDesTipo.Select();
            }
        }

        private void TxtCodigo_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter && TxtCodigo.Text.Trim() != "")
                Leer();
        }

        private void TxtCodigo_ButtonCustomClick(object sender, EventArgs e)
        {
            // The type goes into the shared Tipo_Analisis before the dialog opens, and
            // retornoInteger is reset so a cancelled search leaves 0 and changes nothing.
            MdlVariables.Tipo_Analisis = Conversions.ToInteger(Conversion.Val(TxtTipo.Text));
            MdlVariables.retornoInteger = 0L;
            using (var ayuda = new ayuAnalisis())
                ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxtCodigo.Text = MdlVariables.retornoInteger.ToString();
                Leer();
            }
        }

        private void TxtCuenta_ButtonCustomClick(object sender, EventArgs e)
        {
            MdlVariables.retornoString = "";
            // Tag is a five-element string array: the period, "0" and three nulls.
            My.MyProject.Forms.ayuPlandeCuenta.Tag = new string[] { Conversions.ToString(ParametrosCon.Periodo), Conversions.ToString(0), null, null, null };
            My.MyProject.Forms.ayuPlandeCuenta.ShowDialog();
            My.MyProject.Forms.ayuPlandeCuenta.Dispose();
            // Binary comparison against "": an empty result means no account was chosen.
            if (Operators.CompareString(MdlVariables.retornoString, "", false) != 0)
                TxtCuenta.Text = MdlVariables.retornoString;
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Limpiar();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            if (Conversion.Val(TxtTipo.Text) <= 0 || Conversion.Val(TxtCodigo.Text) <= 0 || TxtDescripcion.Text.Trim() == "")
            {
                MdlVariables.Alerta_Msgbox("Ingrese Tipo, Código y Descripción", "Alerta");
                return;
            }
            // El tipo: LeerTipo marca si se actualiza o se agrega su descripcion.
            var tipo = new Analisis(MdlVariables.StrCon);
            tipo.tipo = Conversion.Val(TxtTipo.Text).ToString();
            tipo.LeerTipo();
            // Whatever is in the description box, even an empty string, is saved for the type.
            tipo.nomana = TxtDesTipo.Text.Trim();
            tipo.GrabarTipo();
            // El analisis: Leer marca si se actualiza o se agrega.
            unAnalisis = new Analisis(MdlVariables.StrCon);
            unAnalisis.tipo = tipo.tipo;
            unAnalisis.codana = Conversion.Val(TxtCodigo.Text).ToString();
            unAnalisis.Leer();
            unAnalisis.nomana = TxtDescripcion.Text.Trim();
            // Only the leading number of the account is kept: "1.01.001" becomes "1.01", because
            // Val stops at the second dot.
            unAnalisis.ctacontable = Conversion.Val(TxtCuenta.Text).ToString();
            if (unAnalisis.Grabar())
                MdlVariables.Info_Msgbox("Análisis Grabado", "Grabar");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            unAnalisis = new Analisis(MdlVariables.StrCon);
            unAnalisis.tipo = Conversion.Val(TxtTipo.Text).ToString();
            unAnalisis.codana = Conversion.Val(TxtCodigo.Text).ToString();
            // A code that cannot be read ends the delete silently.
            if (!unAnalisis.Leer())
                return;
            string uso = unAnalisis.Uso();
            if (uso != "")
            {
                MdlVariables.Alerta_Msgbox("Análisis en uso en:\r\n" + uso, "Eliminar");
                return;
            }
            if (MdlVariables.PreguntaSimple_Msgbox("¿Esta Seguro?", "Eliminar") != (int)DialogResult.Yes)
                return;
            // The form is cleared after Borrar without checking its result.
            unAnalisis.Borrar();
            Limpiar();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
