/*
 * Maintains payment terms keyed by a numeric code through FormaPago, which is read, saved and
 * deleted on a fresh instance for each action. Pressing Enter in the code box loads the record
 * into the text boxes, and a separate ClsDatosPago read sets the depositable box, which is shown
 * but never written. Saving reads the code first, so creation login and date are filled only for
 * codes not yet stored. Deleting is refused while Uso reports places that use the code. Both
 * account boxes share one help dialog that answers through MdlVariables.retornoString.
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
    /// Mantencion de las condiciones de pago (VenCondicionPago) por FormaPago; ClsDatosPago muestra si la
    /// forma es depositable. Antes de eliminar, Uso dice en que sistemas se ocupa.
    /// </summary>
    public partial class FrmFormaPago : Office2007Form
    {
        private FormaPago unPago;
        private ClsParametrosCon ParametrosCon;

        public FrmFormaPago()
        {
            Load += FrmFormaPago_Load;
            InitializeComponent();
        }

        private void FrmFormaPago_Load(object sender, EventArgs e)
        {
            // Read once at load; its Periodo is passed to the account help dialog.
            ParametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
            ParametrosCon.Leer();
            // Display only, because Grabar never saves this value.
            ChkDepositable.Enabled = false;
            Limpiar();
        }

        private void Limpiar()
        {
            unPago = new FormaPago(MdlVariables.StrCon);
            // Clears only TextBoxX controls placed directly on the form.
            foreach (Control c in Controls)
                if (c is TextBoxX)
                    c.Text = "";
            ChkDepositable.Checked = false;
            TxtCodpag.Select();
        }

        private void Leer()
        {
            unPago = new FormaPago(MdlVariables.StrCon);
            // Val normalizes the code, so "12abc" becomes "12" and an empty box becomes "0".
            unPago.codpag = Conversion.Val(TxtCodpag.Text).ToString();
            // When the code is not found, the boxes keep whatever they already held.
            if (unPago.Leer())
            {
                TxtNompag.Text = unPago.nompag;
                TxtCandia.Text = unPago.candia;
                TxtTippag.Text = unPago.tippag;
                TxtComent.Text = unPago.coment;
                TxtCuentacontable.Text = unPago.cuentacontable;
                TxtCuentacontable2.Text = unPago.cuentacontable2;
                var datos = new ClsDatosPago(MdlVariables.StrCon);
                datos.codpag = Conversions.ToInteger(unPago.codpag);
                // The box is unchecked unless a ClsDatosPago row exists with depositable 1, so a
                // value from an earlier load does not carry over.
                ChkDepositable.Checked = datos.Leer() && datos.depositable == 1;
            }
            TxtNompag.Select();
        }

        private void TxtCodpag_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter && TxtCodpag.Text.Trim() != "")
                Leer();
        }

        private void TxtCuenta_ButtonCustomClick(object sender, EventArgs e)
        {
            // Resetting first means that closing the dialog without choosing leaves the box
            // unchanged; sender is whichever of the two account boxes was clicked.
            MdlVariables.retornoString = "";
            My.MyProject.Forms.ayuPlandeCuenta.Tag = new string[] { Conversions.ToString(ParametrosCon.Periodo), Conversions.ToString(0), null, null, null };
            My.MyProject.Forms.ayuPlandeCuenta.ShowDialog();
            My.MyProject.Forms.ayuPlandeCuenta.Dispose();
            if (Operators.CompareString(MdlVariables.retornoString, "", false) != 0)
                ((TextBoxX)sender).Text = MdlVariables.retornoString;
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Limpiar();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            // Blank, non-numeric, zero or negative codes all fail here, because Val returns 0 or
            // less for them.
            if (Conversion.Val(TxtCodpag.Text) <= 0 || TxtNompag.Text.Trim() == "")
            {
                MdlVariables.Alerta_Msgbox("Ingrese Código y Nombre", "Alerta");
                return;
            }
            // Leer marca si el codigo ya esta (UPDATE) o no (INSERT); luego se toman los datos de pantalla.
            unPago = new FormaPago(MdlVariables.StrCon);
            unPago.codpag = Conversion.Val(TxtCodpag.Text).ToString();
            // A stored record keeps the creation login and date it was read with; only the
            // modification fields are refreshed below.
            if (!unPago.Leer())
            {
                unPago.loging = MdlVariables.login_id;
                unPago.fecing = DateAndTime.Now.ToString("yyyyMMdd HH:mm:ss");
            }
            unPago.nompag = TxtNompag.Text.Trim();
            // Non-numeric days or type values are saved as "0".
            unPago.candia = Conversion.Val(TxtCandia.Text).ToString();
            unPago.tippag = Conversion.Val(TxtTippag.Text).ToString();
            unPago.coment = TxtComent.Text.Trim();
            unPago.cuentacontable = TxtCuentacontable.Text.Trim();
            unPago.cuentacontable2 = TxtCuentacontable2.Text.Trim();
            unPago.logmod = MdlVariables.login_id;
            unPago.fecmod = DateAndTime.Now.ToString("yyyyMMdd HH:mm:ss");
            if (unPago.Grabar())
                MdlVariables.Info_Msgbox("Forma de Pago Grabada", "Grabar");
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            unPago = new FormaPago(MdlVariables.StrCon);
            unPago.codpag = Conversion.Val(TxtCodpag.Text).ToString();
            // Nothing happens for a code that is not stored.
            if (!unPago.Leer())
                return;
            string uso = unPago.Uso();
            if (uso != "")
            {
                MdlVariables.Alerta_Msgbox("Forma de Pago en uso en:\r\n" + uso, "Eliminar");
                return;
            }
            // The dialog helper returns an int, which is compared with DialogResult.Yes.
            if (MdlVariables.PreguntaSimple_Msgbox("¿Esta Seguro?", "Eliminar") != (int)DialogResult.Yes)
                return;
            unPago.Borrar();
            Limpiar();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
