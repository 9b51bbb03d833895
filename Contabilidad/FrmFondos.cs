/*
 * Manages funds handed to a collaborator, one record per fund code, through ClsFondos, with
 * ClsTipoFondos used to check the fund type and a direct query used to look up the collaborator's
 * name. Leaving the code box loads the matching fund into the screen, or leaves the screen as a
 * new fund when the code is not stored. Saving takes the amounts already rendered from that
 * earlier load, recomputes the balance and state, writes the record and then reloads it. The Fondo
 * and existe fields carry the last load over to the save, so saving depends on the code having
 * been read first.
 */
using System;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Fondos por rendir (rendFondos) por ClsFondos: el monto entregado a un colaborador con su
    /// tipo de fondo (ClsTipoFondos); el saldo es el monto menos lo ya rendido
    /// (actualizaSaldoEstado, que cierra el fondo sin saldo). Un fondo nuevo toma el último código + 1.
    /// </summary>
    public partial class FrmFondos : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Holds the record from the last Nuevo or Leer; Grabar writes through this same instance
        /// and reads its rendicionesPrevias.
        /// </summary>
        private ClsFondos Fondo;
        /// <summary>
        /// True only when the last Leer found the code; it decides whether already rendered amounts
        /// are subtracted and whether the save is flagged as an insert.
        /// </summary>
        private bool existe;

        public FrmFondos()
        {
            Load += FrmFondos_Load;
            InitializeComponent();
        }

        private void FrmFondos_Load(object sender, EventArgs e)
        {
            // The combo is filled before Nuevo runs, so Nuevo can select its first item.
            ListasInforme.Unidades(CmbUnidad, "SIN UNIDAD");
            Nuevo();
        }

        private static decimal Monto(string texto)
        {
            // Dots are taken as thousands separators and the comma as the decimal mark, so
            // "1.234,5" becomes "1234.5" and then 1234.5; Val stops at the first character it
            // cannot read, so "abc" gives 0.
            return Conversions.ToDecimal(Conversion.Val(Strings.Replace(Strings.Replace(texto, ".", ""), ",", ".")));
        }

        private void Nuevo()
        {
            Fondo = new ClsFondos(MdlVariables.StrCon);
            existe = false;
            Fondo.codigoFondo = "0";
            // The next code is whatever codigoFondo holds after this call plus one; if it is still
            // "0", the new fund gets code 1.
            Fondo.ultimoCodigoFondo();
            TxtCodigo.Text = (Conversion.Val(Fondo.codigoFondo) + 1).ToString();
            DtpFecha.Value = DateTime.Today;
            TxtDescripcion.Text = "";
            TxtColaborador.Text = "";
            LblColaborador.Text = "";
            TxtTipoFondo.Text = "";
            LblTipoFondo.Text = "";
            TxtMonto.Text = "0";
            TxtSaldo.Text = "0";
            LblEstado.Text = "Nuevo Fondo";
            ChkExcedente.Checked = false;
            if (CmbUnidad.Items.Count > 0)
                CmbUnidad.SelectedIndex = 0;
        }

        /// <summary>Lee el fondo del código en pantalla; uno que no existe queda para ingresarlo.</summary>
        public bool Leer()
        {
            Fondo = new ClsFondos(MdlVariables.StrCon);
            Fondo.codigoFondo = Strings.Trim(TxtCodigo.Text);
            // A fresh instance is used, so a missing code leaves the other fields as they were and
            // only relabels the state.
            existe = Fondo.LeerFondo();
            if (!existe)
            {
                LblEstado.Text = "Nuevo Fondo";
                return false;
            }
            DtpFecha.Value = Fondo.fecha;
            TxtDescripcion.Text = Fondo.descripcionFondo;
            TxtColaborador.Text = Fondo.colaborador;
            LblColaborador.Text = Fondo.nomColaborador;
            TxtTipoFondo.Text = Fondo.codigoTipoFondo;
            LeerTipoFondo();
            TxtMonto.Text = Fondo.monto.ToString("0");
            TxtSaldo.Text = Fondo.saldo.ToString("0");
            CmbUnidad.SelectedValue = Fondo.uninegocioFondo;
            ChkExcedente.Checked = Fondo.Permiteexcedente;
            // Estado "1" means the balance reached zero or below, as set in Grabar.
            LblEstado.Text = Fondo.estado == "1" ? "Fondo Rendido" : "Fondo con Saldo";
            return true;
        }

        private bool LeerTipoFondo()
        {
            ClsTipoFondos tipo = new ClsTipoFondos(MdlVariables.StrCon);
            tipo.codigo = Strings.Trim(TxtTipoFondo.Text);
            // An empty code short-circuits and skips the lookup, which leaves the description
            // blank.
            bool encontrado = tipo.codigo != "" && tipo.LeerTipoFondo();
            LblTipoFondo.Text = encontrado ? tipo.descripcion : "";
            return encontrado;
        }

        /// <summary>Graba el fondo (sp_rendFondo_Ins) y recalcula su saldo y estado.</summary>
        public bool Grabar()
        {
            // Empty or non-numeric amounts parse to 0 and are rejected here.
            if (Strings.Trim(TxtCodigo.Text) == "" || Strings.Trim(TxtColaborador.Text) == "" || Monto(TxtMonto.Text) <= 0m)
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar código, colaborador y monto", "Alerta");
                return false;
            }
            if (!LeerTipoFondo())
            {
                MdlVariables.Alerta_Msgbox("Tipo de fondo no existe", "Alerta");
                return false;
            }
            // Example: an amount of 100000 with 40000 already rendered gives a balance of 60000
            // and state "0"; if 100000 had been rendered, the balance is 0 and the state is "1". A
            // new fund has nothing rendered, so its balance equals its amount.
            decimal rendido = existe ? Fondo.rendicionesPrevias : 0m;
            Fondo.codigoFondo = Strings.Trim(TxtCodigo.Text);
            Fondo.fecha = DtpFecha.Value.Date;
            Fondo.descripcionFondo = Strings.Trim(TxtDescripcion.Text);
            Fondo.colaborador = Strings.Trim(TxtColaborador.Text);
            Fondo.codigoTipoFondo = Strings.Trim(TxtTipoFondo.Text);
            Fondo.monto = Monto(TxtMonto.Text);
            Fondo.saldo = Fondo.monto - rendido;
            Fondo.estado = Fondo.saldo <= 0m ? "1" : "0";
            // If no unit is selected, 0 is stored.
            Fondo.uninegocioFondo = Conversions.ToInteger(CmbUnidad.SelectedValue ?? 0);
            Fondo.Permiteexcedente = ChkExcedente.Checked;
            Fondo.Usuarioidasignado = 0;
            Fondo.fecing = DateTime.Now.Date;
            Fondo.fecmod = DateTime.Now.Date;
            Fondo.nuevo = existe ? 0 : 1;
            if (!Fondo.guardarFondo())
                return false;
            // Runs only after a successful save; Leer then refreshes the screen and its result
            // becomes the return value.
            Fondo.actualizaSaldoEstado();
            return Leer();
        }

        private void TxtCodigo_Leave(object sender, EventArgs e)
        {
            if (Strings.Trim(TxtCodigo.Text) != "")
                Leer();
        }

        private void TxtColaborador_Leave(object sender, EventArgs e)
        {
            // The label is cleared first, so a non-numeric RUT or one that is not found leaves it
            // blank.
            LblColaborador.Text = "";
            int rut;
            if (!int.TryParse(TxtColaborador.Text.Trim(), out rut))
                return;
            var cn = new SqlConnection(MdlVariables.StrCon);
            cn.Open();
            var cmd = new SqlCommand("SELECT nomcte FROM conCtacte WHERE rutcte = @rut", cn);
            cmd.Parameters.AddWithValue("@rut", rut);
            object nombre = cmd.ExecuteScalar();
            // ExecuteScalar gives null when no row matches and DBNull when the name column is
            // null.
            if (nombre != null && !Information.IsDBNull(nombre))
                LblColaborador.Text = Conversions.ToString(nombre);
            cn.Close();
        }

        private void TxtTipoFondo_Leave(object sender, EventArgs e)
        {
            LeerTipoFondo();
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            if (Grabar())
                MdlVariables.Info_Msgbox("Fondo Grabado", "Información");
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
