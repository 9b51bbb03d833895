using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>
    /// Recalcula los saldos (conSaldoDocumento) de los documentos de compra que las notas de credito y de
    /// debito del periodo referencian, por ClscyvEncabezado.ActualizarSaldoDocumentoReferenciado.
    /// </summary>
    public partial class FrmActualizaSaldosDoc
    {
        public FrmActualizaSaldosDoc()
        {
            Load += FrmActualizaSaldosDoc_Load;
            InitializeComponent();
        }

        private void FrmActualizaSaldosDoc_Load(object sender, EventArgs e)
        {
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            TxtPeriodo.Value = parametros.Periodo;
            CmbMes.SelectedIndex = 0;
            LblInfo.Text = "";
        }

        /// <summary>
        /// Pasa por las notas de credito y de debito de compra del periodo (mes 0: todo el año) y actualiza
        /// el saldo del documento que cada una referencia. Devuelve cuantas notas se procesaron.
        /// </summary>
        public int Actualizar(int periodo, int mes)
        {
            var notas = new DataTable();
            var cn = new SqlConnection(MdlVariables.StrCon);
            cn.Open();
            var cmd = new SqlCommand("SELECT rut, tipo_documento, num_documento FROM cyvEncabezado WHERE tipo_ingreso = 1 AND tipo_documento IN (55, 56, 60, 61) AND periodo = @periodo AND (@mes = 0 OR mes = @mes) AND ISNULL(doc_ref, 0) > 0", cn);
            cmd.Parameters.AddWithValue("@periodo", periodo);
            cmd.Parameters.AddWithValue("@mes", mes);
            new SqlDataAdapter(cmd).Fill(notas);
            cn.Close();
            var documento = new ClscyvEncabezado(MdlVariables.StrCon);
            int contador = 0;
            foreach (DataRow nota in notas.Rows)
            {
                contador = contador + 1;
                LblInfo.Text = "Actualizando " + Conversions.ToString(contador) + " de " + Conversions.ToString(notas.Rows.Count);
                Application.DoEvents();
                documento.ActualizarSaldoDocumentoReferenciado(Conversions.ToInteger(nota["rut"]), Conversions.ToInteger(nota["tipo_documento"]), Conversions.ToLong(nota["num_documento"]));
            }
            LblInfo.Text = "";
            return contador;
        }

        private void BtnActualizar_Click(object sender, EventArgs e)
        {
            int notas = Actualizar(Conversions.ToInteger(TxtPeriodo.Value), CmbMes.SelectedIndex);
            MdlVariables.Info_Msgbox("Saldos actualizados (" + Conversions.ToString(notas) + " notas de crédito y débito)", "Información");
        }
    }
}
