/*
 * Lets the user create a new chart-of-accounts entry, either the regular accounting plan or the
 * IFRS plan. On load it reads a string array from Tag, proposes the next account code and selects
 * its imputation part for editing. Accept checks that the code is full length and not already
 * stored, saves it, and returns the code through Tag. The keyboard handlers keep the field
 * numeric, stop Backspace once the text is no longer than the prefix, and move to the description
 * on Enter.
 */
using System;
using System.Data;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using PrixusUtiles;

namespace Contabilidad
{
    public partial class FrmNuevaCuenta : OfficeForm
    {
        private ClsConexion oConexion;
        private ClsComprobante Comprobante;
        private string periodo;
        /// <summary>
        /// Placeholder only; Load replaces it with the array taken from Tag.
        /// </summary>
        private string[] datos = new string[11];
        private ClsPlandeCuentas unacuenta;
        private ClsParametrosCon ParametrosCon;

        private ClsUtiles utiles;
        /// <summary>
        /// 1 selects the accounting plan and its segment lengths; any other value selects IFRS.
        /// </summary>
        private int tipo;
        private string Naturaleza;
        private string Clase;
        private string Subclase;
        private string Imputacion;
        private string Cuenta_Sugerida;
        /// <summary>
        /// Length of the fixed prefix: one naturaleza character plus the clase and subclase widths.
        /// </summary>
        private int largo = 0;
        private int largocla = 0;
        private int largosub = 0;
        private int largoimp = 0;

        public FrmNuevaCuenta()
        {
            Load += FrmNumeroDocto_Load;
            KeyPress += FrmNuevaCuenta_KeyPress;
            KeyDown += FrmNuevaCuenta_KeyDown;
            oConexion = new ClsConexion();
            InitializeComponent();
        }

        /// <summary>
        /// Tag must hold at least seven strings: tipo, periodo, naturaleza, clase, subclase, last
        /// imputation and a suggested code. It is cleared here so that a cancelled dialog returns
        /// null.
        /// </summary>
        private void FrmNumeroDocto_Load(object sender, EventArgs e)
        {
            ParametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
            unacuenta = new ClsPlandeCuentas(MdlVariables.StrCon);
            utiles = new ClsUtiles();
            ParametrosCon.Leer();
            datos = (string[])Tag;
            Tag = null;
            tipo = Conversions.ToInteger(datos[0]);
            periodo = datos[1];
            Naturaleza = datos[2].ToString();
            Imputacion = datos[5];
            Cuenta_Sugerida = datos[6];
            // Segment widths come from the parameters and depend on tipo, so the same form builds
            // codes for both plans.
            largocla = Conversions.ToInteger(Interaction.IIf(tipo == 1, ParametrosCon.Largo_cla, ParametrosCon.Largo_cla_IFRS));
            largosub = Conversions.ToInteger(Interaction.IIf(tipo == 1, ParametrosCon.Largo_sub, ParametrosCon.Largo_sub_IFRS));
            largoimp = Conversions.ToInteger(Interaction.IIf(tipo == 1, ParametrosCon.Largo_cta, ParametrosCon.Largo_cta_IFRS));
            Clase = datos[3].ToString().PadLeft(largocla, '0');
            Subclase = datos[4].ToString().PadLeft(largosub, '0');
            largo = 1 + largocla + largosub;
            // Proposes the next imputation number. For example, with widths 1, 2 and 3, naturaleza
            // "1", clase "1", subclase "2" and imputation "5", the code is "1"+"1"+"02"+"006" =
            // "1102006".
            string cta = (Conversions.ToInteger(Imputacion) + 1).ToString().PadLeft(largoimp, '0');
            // PadLeft never shortens, so "999"+1 gives "1000", which is too long for width 3 and
            // falls back to the suggested code.
            if (cta.Length <= largoimp)
            {
                TextBox1.Text = Naturaleza + Clase + Subclase + cta;
            }
            else
            {
                TextBox1.Text = Cuenta_Sugerida;
            }

            TextBox1.MaxLength = largo + largoimp;
            // Selects from the end of the prefix onward so that typing replaces only the
            // imputation digits. Select() then gives the box focus.
            TextBox1.Select(largo, TextBox1.MaxLength - 1);
            TextBox1.Select();
            TextBox2.Text = "NUEVA CUENTA";
        }

        private void BtnAceptar_Click(object sender, EventArgs e)
        {
            string campo = TextBox1.Text.ToString();
            // Takes the last largoimp characters as the imputation number and guards against text
            // shorter than that width.
            int startindex = Math.Max(0, TextBox1.TextLength - largoimp);
            int length = Math.Min(largoimp, campo.Length - startindex);
            string cta = campo.Substring(startindex, length);
            cta = cta.PadLeft(largoimp, '0');
            unacuenta.Periodo = Conversions.ToInteger(periodo);
            unacuenta.Cuenta = TextBox1.Text;
            // MaxLength equals the prefix length plus the imputation width, so only a full-length
            // code passes this check.
            if (TextBox1.MaxLength != TextBox1.TextLength)
            {
                MdlVariables.Alerta_Msgbox("Complete el largo de la Cuenta (" + Conversions.ToString(TextBox1.MaxLength) + ")", "Alerta");
                return;
            }

            // A true read means the code already exists in the chosen plan.
            if (Conversions.ToBoolean(Interaction.IIf(tipo == 1, unacuenta.Leer(4), unacuenta.Leer_IFRS())))
            {
                // TopMost is turned off so the message box is not hidden behind the form.
                TopMost = false;
                MdlVariables.Alerta_Msgbox("Cuenta se Encuentra Ingresada", "Alerta");
            }
            else
            {
                unacuenta.Descripcion = TextBox2.Text;
                unacuenta.TipoAnalisis = 0;
                unacuenta.Ifrs = Conversions.ToString(0);
                unacuenta.ClasForm1847 = Conversions.ToString(0);
                unacuenta.CodForm22 = Conversions.ToString(0);
                unacuenta.MarcaCtacte = 0;
                unacuenta.MarcaDocumento = 0;
                unacuenta.MarcaItem = 0;
                unacuenta.MarcaMoneda = 0;
                unacuenta.MarcaNegocio = 0;
                // Naturaleza, clase and subclase come from the values passed in Tag. Only the
                // imputation is parsed from the typed text.
                unacuenta.Naturaleza = Conversions.ToInteger(Naturaleza);
                unacuenta.Clase = Conversions.ToInteger(Clase);
                unacuenta.Subclase = Conversions.ToInteger(Subclase);
                unacuenta.Imputacion = Conversions.ToInteger(cta);
                bool grabada;
                if (tipo == 1)
                {
                    grabada = unacuenta.Grabar();
                    if (grabada)
                    {
                        // The first character of the code is the naturaleza, which is used to
                        // refresh the naturaleza type of the accounts.
                        string natu = unacuenta.Cuenta.ToString().Substring(0, 1);
                        unacuenta.LeerTipoNaturalezaCuentaBase(natu);
                        unacuenta.actualizaTipoNaturalezaCuentas(natu);
                    }
                }
                else
                {
                    grabada = unacuenta.Grabar_IFRS();
                }

                if (!grabada)
                {
                    TopMost = false;
                    MdlVariables.Alerta_Msgbox("No se pudo grabar la Cuenta", "Alerta");
                    return;
                }

                // The caller reads the new code from Tag after the form closes.
                Tag = TextBox1.Text;
                Close();
            }
        }

        private void Button2_Click(object sender, EventArgs e)
        {
            // Cancel clears the shared return values. Tag is still null from Load.
            MdlVariables.retornoString = "";
            MdlVariables.retornoInteger = 0L;
            Close();
        }

        private void FrmNuevaCuenta_KeyPress(object sender, KeyPressEventArgs e)
        {
        }

        private void FrmNuevaCuenta_KeyDown(object sender, KeyEventArgs e)
        {
            // Key value 27 is Escape.
            if (e.KeyValue == 27)
                Close();
        }

        private void TextBox1_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Back)
            {
                if (largo >= TextBox1.TextLength)
                {
                    e.Handled = false;
                }
            }
        }

        private void TextBox1_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Character 8 is Backspace. It is swallowed once the text is no longer than the
            // prefix.
            if (e.KeyChar == Convert.ToChar(8))
            {
                if (TextBox1.TextLength > largo)
                {
                    e.Handled = false;
                }
                else
                {
                    e.Handled = true;
                }
            }

            // Character 13 is Enter, which moves to the description.
            if (e.KeyChar == Convert.ToChar(13))
                TextBox2.Focus();

            // Runs after the Backspace check and can override its Handled setting for any
            // character SoloNumeros flags.
            if (utiles.SoloNumeros(e.KeyChar) == true)
            
                e.Handled = true;
            
        }

        private void TextBox2_TextChanged(object sender, EventArgs e)
        {

        }

        private void TextBox1_TextChanged(object sender, EventArgs e)
        {
            // The window title shows the plan type and the code as it is typed.
            Text = "Ingreso Nueva Cuenta " + Interaction.IIf(tipo == 1, "Contable", "IFRS") + " " +
                   TextBox1.Text;
        }
    }
}
