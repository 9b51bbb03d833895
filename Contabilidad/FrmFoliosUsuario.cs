/*
 * Shows each user's folio range (start, end, current) for the year and month picked on the form,
 * and saves the rows the user edits. CargaFolios right-joins cyvCorrelativos onto the user table
 * with the period filters in the ON clause, so every user gets a row, with empty values when no
 * range exists for that period. Editing a cell tags the current row with 1. GuardarValores writes
 * only tagged rows, inserting or updating each one, inside a single transaction. The gridok flag
 * keeps the year and month handlers from reloading until a load has finished.
 */
using DevComponents.DotNetBar.Controls;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmFoliosUsuario
    {
        public FrmFoliosUsuario()
        {
            Load += FrmFoliosUsuario_Load;
            InitializeComponent();
        }

        private void FrmFoliosUsuario_Load(object sender, EventArgs e)
        {
            var withBlock = (DataGridView)dgvDetalle;
            withBlock.AllowUserToAddRows = false;
            withBlock.AllowUserToOrderColumns = false;
            withBlock.AllowUserToResizeRows = false;
            withBlock.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.Beige;
            withBlock.BackColor = System.Drawing.Color.White;
            withBlock.BackgroundColor = System.Drawing.Color.White;
            withBlock.BorderStyle = BorderStyle.FixedSingle;
            withBlock.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            withBlock.DisplayedRowCount(true);
            withBlock.Font = new System.Drawing.Font("Tahoma", 8.0f);
            withBlock.MultiSelect = false;
            withBlock.RowHeadersVisible = false;
            withBlock.RowsDefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue;
            withBlock.SelectionMode = DataGridViewSelectionMode.CellSelect;
            // Setting the year and month raises their change handlers, but gridok is still false
            // here, so the grid is loaded once, by the call below.
            TxtAño.Value = Contabilidad.My.MyProject.Forms.FrmParametros.TxtAño.Value;
            CmbMes.SelectedIndex = Contabilidad.My.MyProject.Forms.FrmParametros.CmbMes.SelectedIndex;
            CargaFolios();
        }

        private bool gridok;

        private void CargaFolios()
        {
            // Cleared first so that change events raised while the grid is rebuilt do not start a
            // nested reload. If the query throws, the flag stays false and later year or month
            // changes stop reloading.
            gridok = false;
            dgvDetalle.Rows.Clear();
            string strSql;
            var strCon = new SqlConnection(MdlVariables.StrCon);
            var dtFacturas = new DataTable();
            try
            {
                strCon.Open();
                strSql = " SELECT        P.login, C.periodo, C.mes, C.tipo_docto, C.usuario, C.corrinicial, C.corrfinal, C.correlativo, C.loging, C.fecing, C.logmod, C.fecmod";
                strSql += " FROM            cyvCorrelativos AS C RIGHT OUTER JOIN     PELDAREX.dbo.Usuarios AS P ON C.usuario = P.login ";
                strSql += " AND C.periodo = " + Conversions.ToString(TxtAño.Value);
                // The combo index is zero-based, so MARZO at index 2 becomes month 3.
                strSql += " AND C.mes = " + Conversions.ToString(checked(CmbMes.SelectedIndex + 1));
                var daC = new SqlDataAdapter(strSql, strCon);
                daC.Fill(dtFacturas);
            }
            finally
            {
                strCon.Dispose();
            }
            // Rows added here carry no Tag, so GuardarValores skips them until a cell is edited.
            foreach (DataRow dr in dtFacturas.Rows)
                dgvDetalle.Rows.Add(dr["login"], dr["corrinicial"], dr["corrfinal"], dr["correlativo"]);
            gridok = true;
        }

        private void ButtonX1_Click(object sender, EventArgs e)
        {
            GuardarValores();
        }

        private void GuardarValores()
        {
            string strSql;
            var strCon = new SqlConnection(MdlVariables.StrCon);
            try
            {
                strCon.Open();
                SqlCommand cmd;
                SqlTransaction trn;
                cmd = strCon.CreateCommand();
                // All rows share this one transaction, so a failure on any row discards the writes
                // of the earlier rows too.
                trn = strCon.BeginTransaction(IsolationLevel.ReadCommitted);
                cmd.Connection = strCon;
                cmd.Transaction = trn;
                // Upsert keyed on period, month and user. New rows get tipo_docto 0 and the
                // current login as both creator and modifier.
                strSql = "IF NOT EXISTS (SELECT 1 FROM  cyvCorrelativos WHERE periodo=@periodo AND mes=@mes AND usuario=@usuario)";
                strSql += " BEGIN INSERT INTO cyvCorrelativos ( periodo, mes, tipo_docto, usuario, corrinicial, corrfinal, correlativo,loging,logmod)";
                strSql += " VALUES ( @periodo, @mes, 0, @usuario, @corrinicial, @corrfinal, @correlativo,@login,@login)";
                strSql += " END ELSE BEGIN";
                strSql += " UPDATE   cyvCorrelativos ";
                strSql += " SET     corrinicial  =@corrinicial,";
                strSql += " corrfinal  =@corrfinal, ";
                strSql += " correlativo =@correlativo, ";
                strSql += " fecmod=GETDATE(),";
                strSql += " logmod=@login";
                strSql += " WHERE periodo=@periodo AND mes=@mes AND usuario=@usuario";
                strSql += " END";
                foreach (DataGridViewRow fila in dgvDetalle.Rows)
                {
                    // A null Tag converts to 0, so only rows tagged by dgvDetalle_CellValueChanged
                    // are written.
                    if (Conversions.ToInteger(fila.Tag) == 1)
                    {
                        // One command is reused for every row, so its parameters must be cleared
                        // before being added again.
                        cmd.Parameters.Clear();
                        cmd.Parameters.AddWithValue("@corrinicial", fila.Cells[ColumnFolioInicial.Index].Value);
                        cmd.Parameters.AddWithValue("@corrfinal", fila.Cells[ColumnCorrelativoFinal.Index].Value);
                        cmd.Parameters.AddWithValue("@correlativo", fila.Cells[ColumnActual.Index].Value);
                        cmd.Parameters.AddWithValue("@periodo", TxtAño.Value);
                        cmd.Parameters.AddWithValue("@mes", checked(CmbMes.SelectedIndex + 1));
                        cmd.Parameters.AddWithValue("@usuario", fila.Cells[ColumnUsuario.Index].Value);
                        cmd.Parameters.AddWithValue("@login", MdlVariables.login_id);
                        cmd.CommandText = strSql;
                        cmd.Transaction = trn;
                        cmd.ExecuteNonQuery();
                    }
                }

                trn.Commit();
            }
            finally
            {
                // Closing the connection also rolls back a transaction that was not committed.
                strCon.Dispose();
            }
            // Reached only when no statement threw, since an exception leaves through the finally
            // block. The grid is not reloaded, so edited rows keep their tag and are written again
            // on the next save.
            MdlVariables.Info_Msgbox("Folios Actualizados Correctamente", "Información");
        }

        private void TxtAño_ValueChanged(object sender, EventArgs e)
        {
            // Skipped during the initial load and while CargaFolios is running.
            if (gridok)
                CargaFolios();
        }

        private void CmbMes_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (gridok)
                CargaFolios();
        }

        private void dgvDetalle_CellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            if (dgvDetalle.Rows.Count > 0)
            {
                // The tag goes on the current row, not on the row named in the event arguments.
                if (!Information.IsNothing(dgvDetalle.CurrentRow))
                    dgvDetalle.CurrentRow.Tag = 1;
            }
        }
    }
}
