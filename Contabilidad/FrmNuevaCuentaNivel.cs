/*
 * Builds and saves a new top-level account (nature, class or sub-class) in a chart of accounts,
 * taking its context from a string array that the caller places in Tag before showing the form.
 * Load reads segment lengths from ClsParametrosCon, suggests the next code and sets the input
 * limit for the chosen level. Each keystroke in TextBox1 rebuilds the dash-separated preview in
 * LabelX1 and the window title. BtnAceptar_Click builds the same code without dashes, rejects a
 * code that already exists, and saves to the accounting or the IFRS plan. On success the typed
 * code goes back to the caller through Tag.
 */
using System;
using DevComponents.DotNetBar.Validator;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using PeldarexAyudantes;
using Peldarex_Dos.Globales;
using System.Data;
using System.Windows.Forms;
using System.Linq;
using DevComponents.DotNetBar;

namespace Contabilidad
{
    public partial class FrmNuevaCuentaNivel
    {
        /// <summary>
        /// Created in the constructor, before InitializeComponent.
        /// </summary>
        private ClsConexion oConexion;
        private ClsComprobante Comprobante;


        // variable global de las propiedades de la cuenta o titulo
        public ClsPlandeCuentas unacuenta;
        private ClsParametrosCon ParametrosCon;
        private ClsUtiles utiles;
        private string periodo;
        /// <summary>
        /// Replaced in Load by the caller's Tag array; indexes 0 to 6 are read there, so the array
        /// needs at least seven items.
        /// </summary>
        private string[] datos;
        /// <summary>
        /// 1 selects the accounting plan; any other value selects the IFRS plan, both for segment
        /// lengths and for the save call.
        /// </summary>
        private int tipo;
        /// <summary>
        /// Level being created: 1 nature, 2 class, 3 sub-class.
        /// </summary>
        private int nivel;
        private string Naturaleza;
        private string Clase;
        private string Subclase;
        private string Imputacion;
        private string Cuenta_Sugerida;
        /// <summary>
        /// Minimum text length used by the Backspace handlers; nothing in this class assigns it.
        /// </summary>
        private int largo;
        /// <summary>
        /// Widths of the class, sub-class and imputation segments, set in Load from the parameters
        /// for the current plan.
        /// </summary>
        private int largocla;
        private int largosub;
        private int largoimp;

        private void FrmNumeroDocto_Load(object sender, EventArgs e)
        {
            ParametrosCon = new(MdlVariables.StrCon);
            unacuenta = new(MdlVariables.StrCon);
            utiles = new();
            ParametrosCon.Leer();
            // Tag is cleared right after reading, so a form closed without saving returns a null
            // Tag.
            datos =(string[])Tag;
            Tag = null;
            tipo = Conversions.ToInteger(datos[0]);
            nivel = Conversions.ToInteger(datos[1]);
            periodo = datos[2];

            Naturaleza = datos[3].ToString();
            Clase = datos[4].ToString();
            Subclase = datos[5].ToString();

            Tag = null;
            // IIf evaluates both branches, so both parameter sets must be readable even though
            // only one is used.
            largocla = Conversions.ToInteger(Interaction.IIf(tipo == 1, ParametrosCon.Largo_cla, ParametrosCon.Largo_cla_IFRS));
            largosub = Conversions.ToInteger(Interaction.IIf(tipo == 1, ParametrosCon.Largo_sub, ParametrosCon.Largo_sub_IFRS));
            largoimp = Conversions.ToInteger(Interaction.IIf(tipo == 1, ParametrosCon.Largo_cta, ParametrosCon.Largo_cta_IFRS));
            // Suggests the code after the last one given, e.g. "4" becomes "5"; a non-numeric
            // value leaves the box empty.
            if (Versioned.IsNumeric(datos[6]))
                TextBox1.Text = Conversions.ToString(Conversions.ToDouble(datos[6].ToString()) + 1d);
            else
            {
                TextBox1.Text = "";
            }

            // A level outside 1 to 3 leaves MaxLength and the description unchanged.
            switch (nivel)
            {
                case 1:
                    {
                        TextBox1.MaxLength = 1;
                        TextBox2.Text = "NUEVA NATURALEZA";
                        break;
                    }

                case 2:
                    {
                        TextBox1.MaxLength = largocla;
                        TextBox2.Text = "NUEVA CLASE";
                        break;
                    }

                case 3:
                    {
                        TextBox1.MaxLength = largosub;
                        TextBox2.Text = "NUEVA SUB-CLASE";
                        break;
                    }
            }

            // The second call gives TextBox1 the focus.
            TextBox1.Select(TextBox1.MaxLength, TextBox1.MaxLength - 1);
            TextBox1.Select();
        }

        /// <summary>
        /// The code is built before the empty check, and each branch left-pads the typed text to
        /// its segment width and zero-fills the lower segments.
        /// </summary>
        private void BtnAceptar_Click(object sender, EventArgs e)
        {
            string cta = TextBox1.Text.ToString();
            int largoNatu = TextBox1.TextLength - largoimp;
            int largoImp = largoimp;
            unacuenta.Periodo = Conversions.ToInteger(periodo);
            switch (nivel)
            {
                // With class width 1, sub-class 2 and imputation 3, typing "2" gives "2" + "0" +
                // "00" + "000" = "2000000".
                case 1:
                {
                    Naturaleza = TextBox1.Text;

                    unacuenta.Cuenta = TextBox1.Text.ToString().PadLeft(1, '0');
                    // ya se nivelo la clases
                    unacuenta.Cuenta = unacuenta.Cuenta + "".PadLeft(largocla, '0');
                    // ya se nivelo la subclase
                    unacuenta.Cuenta = unacuenta.Cuenta + "".PadLeft(largosub, '0');

                    // Ya se nivelo el imputacion
                    unacuenta.Cuenta = unacuenta.Cuenta + "".PadLeft(largoimp, '0');
                    break;
                }

                // Uses the Naturaleza passed in by the caller; with Naturaleza "1" and text "3"
                // the code is "1300000".
                case 2:
                {
                    Clase = TextBox1.Text;
                    unacuenta.Cuenta = Naturaleza.ToString().PadLeft(1, '0');
                    unacuenta.Cuenta = unacuenta.Cuenta + TextBox1.Text.PadLeft(largocla, '0');
                    // ya se nivelo la subclase
                    unacuenta.Cuenta = unacuenta.Cuenta + "".PadLeft(largosub, '0');

                        // Ya se nivelo el imputacion
                        unacuenta.Cuenta = unacuenta.Cuenta + "".PadLeft(largoimp, '0');
                        break;
                }

                // Both parent segments come from the caller's array; Clase is padded to the class
                // width.
                case 3:
                {
                        Subclase = TextBox1.Text;
                        unacuenta.Cuenta = Naturaleza.ToString().PadLeft(1, '0');
                        unacuenta.Cuenta = unacuenta.Cuenta + Clase.PadLeft(largocla, '0');
                        // ya se nivelo la subclase
                        unacuenta.Cuenta = unacuenta.Cuenta + TextBox1.Text.PadLeft(largosub, '0');

                        // Ya se nivelo el imputacion
                        unacuenta.Cuenta = unacuenta.Cuenta + "".PadLeft(largoimp, '0');
                        break;
                }
            }

            // Only emptiness is checked here; shorter entries are accepted and padded with zeros.
            if (TextBox1.TextLength > 0)
            {
                // A true result means the code is already stored, so the alert is shown and the
                // form stays open. TopMost is turned off first so the alert is not hidden behind
                // the form.
                if (unacuenta.LeerCuentaNivel(tipo, nivel))
                {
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
                    // Every level writes all three segment numbers. The values not typed at this
                    // level come from the caller's array.
                    unacuenta.Naturaleza = Conversions.ToInteger(Naturaleza);
                    unacuenta.Clase = Conversions.ToInteger(Clase);
                    unacuenta.Subclase = Conversions.ToInteger(Subclase);
                    unacuenta.Imputacion = Conversions.ToInteger(Imputacion);
                    if (tipo == 1)
                    {
                        if (unacuenta.Grabar())
                        {
                            // Each branch starts the code with the nature digit, so this is the
                            // nature of the new account.
                            string tipocta = unacuenta.Cuenta.ToString().Substring(0, 1);
                            unacuenta.LeerTipoNaturalezaCuentaBase(tipocta);
                            unacuenta.actualizaTipoNaturalezaCuentas(tipocta);
                            // Setting Tag before Close hands the typed segment back to the caller.
                            Tag = TextBox1.Text;
                            Close();
                        }
                    }
                    else
                    {
                        // Unlike the accounting plan, the form closes without checking what
                        // Grabar_IFRS returns.
                        unacuenta.Grabar_IFRS();
                        Tag = TextBox1.Text;
                        Close();
                    }
                }
            }
            else
            {
                MdlVariables.Alerta_Msgbox("Complete el largo de la Cuenta (" + Conversions.ToString(TextBox1.MaxLength) + ")", "Alerta");
            }
        }

        private void Button2_Click(object sender, EventArgs e)
        {
            // Clears the shared return values so the caller sees no selection; Tag is still null
            // from Load.
            MdlVariables.retornoString = "";
            MdlVariables.retornoInteger = 0;
            Close();
        }

        private void FrmNuevaCuenta_KeyPress(object sender, KeyPressEventArgs e)
        {
        }

        private void FrmNuevaCuenta_KeyDown(object sender, KeyEventArgs e)
        {
            // 27 is the Escape key value.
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
            // Backspace (char 8) is swallowed once the text is no longer than largo.
            if (e.KeyChar == Convert.ToChar(8))
            {
                if (TextBox1.TextLength <= largo)
                {
                    e.Handled = true;
                }
            }

            // Enter (char 13) moves on to the description box; the character still goes through
            // the filter below.
            if (e.KeyChar == Convert.ToChar(13))
                TextBox2.Focus();
            // Any character for which SoloNumeros returns true is discarded.
            if (utiles.SoloNumeros(e.KeyChar))
            {
                e.Handled = true;
            }
        }

        private void TextBox2_TextChanged(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Mirrors the code built in BtnAceptar_Click, but with dashes between segments, so the
        /// user sees the full code as they type.
        /// </summary>
        private void TextBox1_TextChanged(object sender, EventArgs e)
        {
            switch (nivel)
            {
                case 1:
                    {
                        LabelX1.Text = TextBox1.Text.PadLeft(1, '0');
                        LabelX1.Text = LabelX1.Text + "-" + "".PadLeft(largocla, '0');
                        LabelX1.Text = LabelX1.Text + "-" + "".PadLeft(largosub, '0');
                        LabelX1.Text = LabelX1.Text + "-" + "".PadLeft(largoimp, '0');
                        break;
                    }

                case 2:
                    {
                        LabelX1.Text = Naturaleza.ToString().PadLeft(1, '0');
                        LabelX1.Text = LabelX1.Text + "-" + TextBox1.Text.PadLeft(largocla, '0');
                        LabelX1.Text = LabelX1.Text + "-" + "".PadLeft(largosub, '0');
                        LabelX1.Text = LabelX1.Text + "-" + "".PadLeft(largoimp, '0');
                        break;
                    }

                case 3:
                    {
                        LabelX1.Text = Naturaleza.ToString().PadLeft(1, '0');
                        LabelX1.Text = LabelX1.Text + "-" + Clase.PadLeft(largocla, '0');
                        LabelX1.Text = LabelX1.Text + "-" + TextBox1.Text.PadLeft(largosub, '0');
                        LabelX1.Text = LabelX1.Text + "-" + "".PadLeft(largoimp, '0');
                        break;
                    }
            }

            // With tipo 1 and the preview "1-3-00-000", the title reads "NUEVA CUENTA CONTABLE
            // 1-3-00-000".
            Text = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject("NUEVA CUENTA ", Interaction.IIf(tipo == 1, "CONTABLE", "IFRS")), " "), LabelX1.Text));
        }
    }
}
