using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Direcciones de despacho de la cuenta corriente que FrmCuentasCorrientes deja en MdlVariables.txtrutCliente_G
    /// (condirecciones), por el bloque de despachos de Clientes: LeerDespacho, GrabarDespacho y BorrarDespacho.
    /// Una direccion nueva no lleva codigo: lo pone la base de datos.
    /// </summary>
    public partial class FrmDirDespacho : Office2007Form
    {
        private Clientes unCliente;
        // Codigo de la direccion elegida en la lista; "" para una nueva.
        private string coddes = "";

        public FrmDirDespacho()
        {
            VisibleChanged += FrmDirDespacho_VisibleChanged;
            InitializeComponent();
        }

        // Se abre con ShowDialog sobre la misma instancia una y otra vez: se carga cada vez que se muestra.
        private void FrmDirDespacho_VisibleChanged(object sender, EventArgs e)
        {
            if (!Visible)
                return;
            CargaDespachos();
            Nuevo();
        }

        private void CargaDespachos()
        {
            var cnn = new SqlConnection(MdlVariables.StrCon);
            try
            {
                var da = new SqlDataAdapter("SELECT coddes, dirdes, comdes, ciudes, regdes FROM condirecciones WHERE rutcte = @rutcte ORDER BY coddes", cnn);
                da.SelectCommand.Parameters.AddWithValue("@rutcte", Conversion.Val(MdlVariables.txtrutCliente_G));
                var tabla = new DataTable();
                da.Fill(tabla);
                dgvDespachos.DataSource = tabla;
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
            }
        }

        private void Nuevo()
        {
            coddes = "";
            TxtDirdes.Text = "";
            TxtComdes.Text = "";
            TxtCiudes.Text = "";
            TxtRegdes.Text = "";
            TxtDirdes.Select();
        }

        private void Llaves()
        {
            unCliente = new Clientes(MdlVariables.StrCon);
            unCliente.rutcte = Conversion.Val(MdlVariables.txtrutCliente_G).ToString();
            unCliente.coddes = coddes;
        }

        private void dgvDespachos_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex < 0)
                return;
            coddes = Conversions.ToString(dgvDespachos.Rows[e.RowIndex].Cells["coddes"].Value);
            Llaves();
            if (unCliente.LeerDespacho())
            {
                TxtDirdes.Text = unCliente.dirdes;
                TxtComdes.Text = unCliente.comdes;
                TxtCiudes.Text = unCliente.ciudes;
                TxtRegdes.Text = unCliente.regdes;
            }
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            if (TxtDirdes.Text.Trim() == "")
            {
                MdlVariables.Alerta_Msgbox("Ingrese la Dirección", "Alerta");
                return;
            }
            // LeerDespacho marca si la direccion elegida ya esta (UPDATE) o es nueva (INSERT).
            Llaves();
            unCliente.LeerDespacho();
            unCliente.dirdes = TxtDirdes.Text.Trim();
            unCliente.comdes = TxtComdes.Text.Trim();
            unCliente.ciudes = TxtCiudes.Text.Trim();
            unCliente.regdes = TxtRegdes.Text.Trim();
            unCliente.GrabarDespacho();
            MdlVariables.Info_Msgbox("Dirección de Despacho Grabada", "Grabar");
            CargaDespachos();
            Nuevo();
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            Llaves();
            if (coddes == "" || !unCliente.LeerDespacho())
                return;
            if (MdlVariables.PreguntaSimple_Msgbox("¿Esta Seguro?", "Eliminar") != (int)DialogResult.Yes)
                return;
            unCliente.BorrarDespacho();
            CargaDespachos();
            Nuevo();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
