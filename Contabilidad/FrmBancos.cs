/*
 * Maintains one bank account record of the company through a single Bancos object keyed by bank
 * code and checking account. Load creates that object and the parameters from MdlVariables.StrCon
 * and clears the screen. Pressing Enter in the account field loads the record into the text boxes.
 * Save and delete first copy the key from the screen with Llaves and read the record. The lookup
 * buttons open help forms and take their result from MdlVariables.retornoInteger or retornoString,
 * which are reset before each dialog so that closing without a choice leaves the field unchanged.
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
    /// Mantencion de las cuentas bancarias de la empresa (cobMisBancos) por Bancos: banco (ayuBancos) y cuenta
    /// corriente son la llave; Leer deja la marca con que Grabar elige UPDATE o INSERT y Borrar elimina.
    /// </summary>
    public partial class FrmBancos : Office2007Form
    {
        /// <summary>
        /// Reused for every read, save and delete, so Llaves must set its key before each of those
        /// calls.
        /// </summary>
        private Bancos unBanco;
        /// <summary>
        /// Read once at load; only its Periodo is used, as the first item handed to the
        /// account-plan lookup.
        /// </summary>
        private ClsParametrosCon ParametrosCon;

        public FrmBancos()
        {
            // unBanco and ParametrosCon are created in the Load handler, so every other handler
            // relies on Load having run first.
            Load += FrmBancos_Load;
            InitializeComponent();
        }

        private void FrmBancos_Load(object sender, EventArgs e)
        {
            unBanco = new Bancos(MdlVariables.StrCon);
            ParametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
            // Must run before the account lookup reads ParametrosCon.Periodo.
            ParametrosCon.Leer();
            Limpiar();
        }

        private void Limpiar()
        {
            // Only direct children of the form are visited, so a TextBoxX nested inside a panel or
            // group would keep its text.
            foreach (Control c in Controls)
                if (c is TextBoxX)
                    c.Text = "";
            TxtCodban.Select();
        }

        // Las columnas numericas van sin comillas en la sentencia de Bancos: un campo vacio va como 0.
        private static string Numero(string texto)
        {
            // Val reads the leading number and ignores the rest, so "" gives "0" and "15x" gives
            // "15".
            return Conversion.Val(texto).ToString();
        }

        private void Llaves()
        {
            // Normalising the code through Numero makes "007" and "7" the same key, and trimming
            // does the same for the account.
            unBanco.codban = Numero(TxtCodban.Text);
            unBanco.ctacorriente = TxtCtacorriente.Text.Trim();
        }

        private void Leer()
        {
            Llaves();
            // When no record matches, the typed values stay on screen so a new account can be
            // filled in.
            if (unBanco.Leer())
            {
                TxtNomban.Text = unBanco.nomban;
                TxtNdepositos.Text = unBanco.ndepositos.ToString();
                TxtCuenta.Text = unBanco.cuenta;
                TxtCuentaafecha.Text = unBanco.cuentaafecha;
                TxtNomejecutivo.Text = unBanco.nomejecutivo;
                TxtFonoejecutivo.Text = unBanco.fonoejecutivo;
                TxtSaldoInicial.Text = unBanco.SaldoInicial.ToString();
                TxtMes.Text = unBanco.mes;
                TxtAgno.Text = unBanco.agno;
                TxtUnineg.Text = unBanco.unineg.ToString();
                TxtItemgasto.Text = unBanco.itemgasto;
                TxtTipodocto.Text = unBanco.tipodocto;
            }
            TxtNomban.Select();
        }

        private void TxtCtacorriente_KeyDown(object sender, KeyEventArgs e)
        {
            // Only a non-blank account triggers the read; an empty bank code is still read as "0".
            if (e.KeyCode == Keys.Enter && TxtCtacorriente.Text.Trim() != "")
                Leer();
        }

        private void TxtCodban_ButtonCustomClick(object sender, EventArgs e)
        {
            MdlVariables.retornoInteger = 0L;
            using (var ayuda = new ayuBancos())
                ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxtCodban.Text = MdlVariables.retornoInteger.ToString();
                TxtCtacorriente.Select();
            }
        }

        private void TxtCuenta_ButtonCustomClick(object sender, EventArgs e)
        {
            MdlVariables.retornoString = "";
            // The lookup receives the current accounting period as the first item of its Tag
            // array.
            My.MyProject.Forms.ayuPlandeCuenta.Tag = new string[] { Conversions.ToString(ParametrosCon.Periodo), Conversions.ToString(0), null, null, null };
            My.MyProject.Forms.ayuPlandeCuenta.ShowDialog();
            // The shared default instance is disposed after every use, so a later click does not
            // reuse the closed form.
            My.MyProject.Forms.ayuPlandeCuenta.Dispose();
            // The result is written into the TextBoxX that raised the event, taken from sender,
            // and only when the lookup returned a non-empty string.
            if (Operators.CompareString(MdlVariables.retornoString, "", false) != 0)
                ((TextBoxX)sender).Text = MdlVariables.retornoString;
        }

        private void TxtUnineg_ButtonCustomClick(object sender, EventArgs e)
        {
            MdlVariables.retornoInteger = 0L;
            My.MyProject.Forms.ayuCentroCosto.ShowDialog();
            My.MyProject.Forms.ayuCentroCosto.Dispose();
            if (MdlVariables.retornoInteger != 0L)
                TxtUnineg.Text = MdlVariables.retornoInteger.ToString();
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            // Only the screen is cleared; unBanco keeps its old values until the next Llaves and
            // Leer.
            Limpiar();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            // A code that does not read as a positive number, a blank account or a blank name
            // stops the save.
            if (Conversion.Val(TxtCodban.Text) <= 0 || TxtCtacorriente.Text.Trim() == "" || TxtNomban.Text.Trim() == "")
            {
                MdlVariables.Alerta_Msgbox("Ingrese Banco, Cuenta Corriente y Nombre", "Alerta");
                return;
            }
            // Leer marca si la cuenta ya esta (UPDATE) o no (INSERT); luego se toman los datos de pantalla.
            Llaves();
            // The return value is not needed, because the assignments below overwrite any fields
            // it loads.
            unBanco.Leer();
            unBanco.nomban = TxtNomban.Text.Trim();
            // Val followed by ToInteger rounds the value, so "12.7" is stored as 13.
            unBanco.ndepositos = Conversions.ToInteger(Conversion.Val(TxtNdepositos.Text));
            unBanco.cuenta = Numero(TxtCuenta.Text);
            unBanco.cuentaafecha = Numero(TxtCuentaafecha.Text);
            unBanco.nomejecutivo = TxtNomejecutivo.Text.Trim();
            unBanco.fonoejecutivo = TxtFonoejecutivo.Text.Trim();
            // Val only understands a dot as decimal separator, so "1500,50" becomes "1500.50" and
            // then 1500.5.
            unBanco.SaldoInicial = Conversions.ToDecimal(Conversion.Val(TxtSaldoInicial.Text.Replace(",", ".")));
            unBanco.mes = Numero(TxtMes.Text);
            unBanco.agno = Numero(TxtAgno.Text);
            unBanco.unineg = Conversions.ToInteger(Conversion.Val(TxtUnineg.Text));
            unBanco.itemgasto = Numero(TxtItemgasto.Text);
            unBanco.tipodocto = Numero(TxtTipodocto.Text);
            // The message appears only when Grabar reports success.
            if (unBanco.Grabar())
                MdlVariables.Info_Msgbox("Banco Grabado", "Grabar");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            Llaves();
            // A key with no stored record leaves the delete silently.
            if (!unBanco.Leer())
                return;
            if (MdlVariables.PreguntaSimple_Msgbox("¿Esta Seguro?", "Eliminar") != (int)DialogResult.Yes)
                return;
            unBanco.Borrar();
            // The screen is cleared only after a confirmed delete.
            Limpiar();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
