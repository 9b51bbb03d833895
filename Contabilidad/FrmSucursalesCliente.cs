/*
 * Lists the branches of the customer whose rut is in MdlVariables.txtrutCliente_G and lets the
 * user pick, add, save or delete one. Each time the form becomes visible it reloads the grid, and
 * Nuevo proposes the next free branch code from the rows now in the grid. Every read, save or
 * delete goes through Llaves first, which builds a new Clientes keyed by the rut and TxtCodsuc. A
 * grid click fills the fields from LeerSucursal. Grabar and Eliminar reload the grid so that later
 * codes and selections match the table.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Sucursales de la cuenta corriente que FrmCuentasCorrientes deja en MdlVariables.txtrutCliente_G (ConSucursales),
    /// por el bloque de sucursales de Clientes: LeerSucursal, GrabarSucursal y, si Sucursal_Uso no informa uso,
    /// BorrarSucursal. Una sucursal nueva parte con la direccion, fonos y comuna del cliente.
    /// </summary>
    public partial class FrmSucursalesCliente : Office2007Form
    {
        /// <summary>
        /// Replaced by a new instance in Nuevo and Llaves, so keys and data from an earlier read
        /// never carry into the next call.
        /// </summary>
        private Clientes unCliente;

        public FrmSucursalesCliente()
        {
            VisibleChanged += FrmSucursalesCliente_VisibleChanged;
            InitializeComponent();
        }

        // Se abre con ShowDialog sobre la misma instancia una y otra vez: se carga cada vez que se muestra.
        private void FrmSucursalesCliente_VisibleChanged(object sender, EventArgs e)
        {
            // VisibleChanged also fires when the dialog hides, and reloading there would be wasted
            // work.
            if (!Visible)
                return;
            CargaSucursales();
            Nuevo();
        }

        private void CargaSucursales()
        {
            // The connection is not opened here; SqlDataAdapter.Fill opens a closed connection and
            // closes it again afterwards.
            var cnn = new SqlConnection(MdlVariables.StrCon);
            try
            {
                var da = new SqlDataAdapter("SELECT codsuc, nomsuc, dirsuc, fonsuc FROM ConSucursales WHERE rutcte = @rutcte ORDER BY codsuc", cnn);
                // Val turns the rut text into a number, so non-numeric text becomes 0.
                da.SelectCommand.Parameters.AddWithValue("@rutcte", Conversion.Val(MdlVariables.txtrutCliente_G));
                var tabla = new DataTable();
                da.Fill(tabla);
                dgvSucursales.DataSource = tabla;
            }
            catch (Exception ex)
            {
                // On failure the grid keeps whatever DataSource it had before.
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
            }
        }

        private void Nuevo()
        {
            unCliente = new Clientes(MdlVariables.StrCon);
            // Takes the highest code in the grid and adds one. For example, codes 1, 2 and 5 give
            // 6, and an empty grid gives 1.
            double ultimo = 0;
            foreach (DataGridViewRow fila in dgvSucursales.Rows)
                ultimo = Math.Max(ultimo, Conversion.Val(fila.Cells["codsuc"].Value));
            TxtCodsuc.Text = (ultimo + 1).ToString();
            TxtNomsuc.Text = "";
            TxtDirsuc.Text = MdlVariables.txtdircte_G;
            TxtDirdes.Text = MdlVariables.txtdircte_G;
            // The commune, city and region come from the customer's globals and are shown as text.
            TxtComsuc.Text = MdlVariables.cmbcomcte_G.ToString();
            TxtCiusuc.Text = MdlVariables.cmbciucte_G.ToString();
            TxtRegsuc.Text = MdlVariables.cmbregcte_G.ToString();
            TxtFonsuc.Text = MdlVariables.txtfoncte_G;
            TxtFaxsuc.Text = MdlVariables.txtfaxcte_G;
            // The code is already proposed, so focus goes to the name.
            TxtNomsuc.Select();
        }

        private void Llaves()
        {
            unCliente = new Clientes(MdlVariables.StrCon);
            // Both keys are normalised through Val. For example, "007" becomes "7" and blank
            // becomes "0".
            unCliente.rutcte = Conversion.Val(MdlVariables.txtrutCliente_G).ToString();
            unCliente.codsuc = Conversion.Val(TxtCodsuc.Text).ToString();
        }

        private void dgvSucursales_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            // A click on the column header gives RowIndex -1.
            if (e.RowIndex < 0)
                return;
            TxtCodsuc.Text = Conversions.ToString(dgvSucursales.Rows[e.RowIndex].Cells["codsuc"].Value);
            Llaves();
            // If the read fails, only the code changes and the other fields keep their earlier
            // content.
            if (unCliente.LeerSucursal())
            {
                TxtNomsuc.Text = unCliente.nomsuc;
                TxtDirsuc.Text = unCliente.dirsuc;
                TxtDirdes.Text = unCliente.dirdes;
                TxtComsuc.Text = unCliente.comsuc;
                TxtCiusuc.Text = unCliente.ciusuc;
                TxtRegsuc.Text = unCliente.regsuc;
                TxtFonsuc.Text = unCliente.fonsuc;
                TxtFaxsuc.Text = unCliente.faxsuc;
            }
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            // The code must be a positive number, so "abc" or "0" is rejected, and the name must
            // not be blank.
            if (Conversion.Val(TxtCodsuc.Text) <= 0 || TxtNomsuc.Text.Trim() == "")
            {
                MdlVariables.Alerta_Msgbox("Ingrese Código y Nombre de la Sucursal", "Alerta");
                return;
            }
            // LeerSucursal marca si la sucursal ya esta (UPDATE) o no (INSERT); luego se toman los datos de pantalla.
            Llaves();
            unCliente.LeerSucursal();
            unCliente.nomsuc = TxtNomsuc.Text.Trim();
            unCliente.dirsuc = TxtDirsuc.Text.Trim();
            unCliente.dirdes = TxtDirdes.Text.Trim();
            // Commune, city and region are stored as numbers in text form. For example, " 13"
            // becomes "13" and text becomes "0".
            unCliente.comsuc = Conversion.Val(TxtComsuc.Text).ToString();
            unCliente.ciusuc = Conversion.Val(TxtCiusuc.Text).ToString();
            unCliente.regsuc = Conversion.Val(TxtRegsuc.Text).ToString();
            unCliente.fonsuc = TxtFonsuc.Text.Trim();
            unCliente.faxsuc = TxtFaxsuc.Text.Trim();
            if (unCliente.GrabarSucursal())
            {
                MdlVariables.Info_Msgbox("Sucursal Grabada", "Grabar");
                // The grid is reloaded without calling Nuevo, so the saved data stays on screen
                // for further edits.
                CargaSucursales();
            }
            else
            {
                MdlVariables.Alerta_Msgbox("Sucursal no Grabada", "Alerta");
            }
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            Llaves();
            // A code not found in the table is ignored with no message.
            if (!unCliente.LeerSucursal())
                return;
            // A non-empty result lists where the branch is used, and it is shown as is.
            string uso = unCliente.Sucursal_Uso();
            if (uso != "")
            {
                MdlVariables.Alerta_Msgbox("Sucursal en uso en:\r\n" + uso, "Eliminar");
                return;
            }
            // PreguntaSimple_Msgbox returns an int, which is compared with DialogResult.Yes.
            if (MdlVariables.PreguntaSimple_Msgbox("¿Esta Seguro?", "Eliminar") != (int)DialogResult.Yes)
                return;
            unCliente.BorrarSucursal();
            CargaSucursales();
            // Nuevo runs after the reload, so the proposed code reflects the grid without the
            // deleted row.
            Nuevo();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
