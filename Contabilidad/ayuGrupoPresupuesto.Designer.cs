using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Contabilidad
{
    [DesignerGenerated]
    public class ayuGrupoPresupuesto : Office2007Form
    {
        private System.ComponentModel.IContainer components;
        [DebuggerBrowsable(DebuggerBrowsableState.Never)]
        [AccessedThroughProperty("dgvAyuda")]
        private DataGridView _dgvAyuda;

        [DebuggerBrowsable(DebuggerBrowsableState.Never)]
        [AccessedThroughProperty("Pn_Buscar")]
        private Panel _Pn_Buscar;

        [DebuggerBrowsable(DebuggerBrowsableState.Never)]
        [AccessedThroughProperty("txtBuscar")]
        private TextBox _txtBuscar;

        #region Métodos

        private string columna;
        private System.Collections.Generic.Dictionary<string, string> filtro;
        private int periodo;
        private int tipo;
        private int codigo;
        private string descripcion;

        public ayuGrupoPresupuesto()
        {
            this.Load += ayuDoctos_Load;
            codigo = 0;
            descripcion = "";
            this.InitializeComponent();
        }


        #endregion

        [DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        [DebuggerStepThrough]
        private void InitializeComponent()
        {
            this.dgvAyuda = new DataGridView();
            this.Pn_Buscar = new Panel();
            this.txtBuscar = new TextBox();
            ((System.ComponentModel.ISupportInitialize)this.dgvAyuda).BeginInit();
            this.Pn_Buscar.SuspendLayout();
            this.SuspendLayout();
            //dgvAyuda
            this.dgvAyuda.AllowUserToAddRows = false;
            this.dgvAyuda.AllowUserToDeleteRows = false;
            this.dgvAyuda.AllowUserToOrderColumns = true;
            this.dgvAyuda.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvAyuda.Dock = DockStyle.Fill;
            this.dgvAyuda.Location = new System.Drawing.Point(0, 0);
            this.dgvAyuda.Name = "dgvAyuda";
            this.dgvAyuda.ReadOnly = true;
            this.dgvAyuda.Size = new System.Drawing.Size(434, 166);
            this.dgvAyuda.TabIndex = 1;
            //Pn_Buscar
            this.Pn_Buscar.BorderStyle = BorderStyle.Fixed3D;
            this.Pn_Buscar.Controls.Add(this.txtBuscar);
            this.Pn_Buscar.Location = new System.Drawing.Point(105, 12);
            this.Pn_Buscar.Name = "Pn_Buscar";
            this.Pn_Buscar.Size = new System.Drawing.Size(214, 40);
            this.Pn_Buscar.TabIndex = 4;
            this.Pn_Buscar.Visible = false;
            //txtBuscar
            this.txtBuscar.CharacterCasing = CharacterCasing.Upper;
            this.txtBuscar.Location = new System.Drawing.Point(7, 8);
            this.txtBuscar.Name = "txtBuscar";
            this.txtBuscar.Size = new System.Drawing.Size(200, 20);
            this.txtBuscar.TabIndex = 0;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(434, 166);
            this.Controls.Add(this.Pn_Buscar);
            this.Controls.Add(this.dgvAyuda);
            this.DoubleBuffered = true;
            this.EnableGlass = false;
            this.FormBorderStyle = FormBorderStyle.FixedToolWindow;
            this.Name = "ayuGrupoPresupuesto";
            this.ShowIcon = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Documentos";
            ((System.ComponentModel.ISupportInitialize)this.dgvAyuda).EndInit();
            this.Pn_Buscar.ResumeLayout(false);
            this.Pn_Buscar.PerformLayout();
            this.ResumeLayout(false);
        }

        internal virtual DataGridView dgvAyuda
        {
            get { return _dgvAyuda; }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler obj = dgvAyuda_KeyPress;
                DataGridViewCellEventHandler obj2 = dgvAyuda_CellDoubleClick;
                KeyEventHandler obj3 = dgvAyuda_KeyDown;
                DataGridView dataGridView = _dgvAyuda;
                if (dataGridView != null)
                {
                    dataGridView.KeyPress -= obj;
                    dataGridView.CellDoubleClick -= obj2;
                    dataGridView.KeyDown -= obj3;
                }
                _dgvAyuda = value;
                dataGridView = _dgvAyuda;
                if (dataGridView != null)
                {
                    dataGridView.KeyPress += obj;
                    dataGridView.CellDoubleClick += obj2;
                    dataGridView.KeyDown += obj3;
                }
            }
        }

        internal virtual Panel Pn_Buscar
        {
            get { return _Pn_Buscar; }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Pn_Buscar = value; }
        }

        internal virtual TextBox txtBuscar
        {
            get { return _txtBuscar; }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler obj = txtBuscar_KeyPress;
                TextBox textBox = _txtBuscar;
                if (textBox != null)
                {
                    textBox.KeyPress -= obj;
                }
                _txtBuscar = value;
                textBox = _txtBuscar;
                if (textBox != null)
                {
                    textBox.KeyPress += obj;
                }
            }
        }

        private void ayuDoctos_Load(object sender, EventArgs e)
        {
            this.Text = "LISTADO " ;
            this.txtBuscar.Text = "";
            filtro = new System.Collections.Generic.Dictionary<string, string>();
            filtro = (System.Collections.Generic.Dictionary<string, string>)Tag;
            periodo = Conversions.ToInteger(filtro["Periodo"].ToString());
            columna = "";
            Filtrar();
        }

        private void FormatGrid()
        {
            try
            {
                var _grid = dgvAyuda;
                _grid.AllowUserToAddRows = false;
                _grid.AllowUserToDeleteRows = false;
                _grid.AllowUserToOrderColumns = true;
                _grid.AllowUserToResizeRows = false;
                _grid.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.Beige;
                _grid.BackColor = System.Drawing.Color.White;
                _grid.BackgroundColor = System.Drawing.Color.Lavender;
                _grid.BorderStyle = BorderStyle.None;
                _grid.DisplayedRowCount(true);
                _grid.Dock = DockStyle.Fill;
                _grid.Font = new System.Drawing.Font("Tahoma", 8f);
                _grid.MultiSelect = false;
                _grid.ReadOnly = true;
                _grid.RowHeadersVisible = false;
                _grid.RowsDefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue;
                _grid.SelectionMode = DataGridViewSelectionMode.CellSelect;
                _grid.ShowEditingIcon = false;
                _grid = null;
                foreach(DataGridViewColumn col in dgvAyuda.Columns)
                      col.Visible = false;
                var _with5 = dgvAyuda.Columns["codigo"];
                _with5.Width = 80;
                _with5.HeaderText = "Codigo";
                _with5.DisplayIndex = 0;
                _with5.Visible = true;
                _with5 = null;
                var _with6 = dgvAyuda.Columns["descripcion"];
                _with6.Width = 200;
                _with6.HeaderText = "Descripción";
                _with6.ReadOnly = true;
                _with6.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                _with6.DisplayIndex = 1;
                _with6.Visible = true;
                _with6.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                _with6 = null;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                var Ex = ex;
                ProjectData.ClearProjectError();
            }
        }

        private void dgvAyuda_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (!Information.IsNothing(dgvAyuda.CurrentCell))
            {
                if (Strings.AscW( e.KeyChar) >= Strings.AscW(" ") & Strings.AscW(e.KeyChar) <= Strings.AscW('~'))
                {
                    columna = dgvAyuda.CurrentCell.OwningColumn.Name;
                    Pn_Buscar.Visible = true;
                    txtBuscar.Text = Conversions.ToString(e.KeyChar);
                    txtBuscar.Focus();
                    txtBuscar.SelectionStart = 1;
                }
            }
        }

        private void dgvAyuda_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            System.Windows.Forms.DataGridViewRow _row = null;
            if (e.RowIndex < 0 || dgvAyuda.CurrentRow == null)
                return;
            _row = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];

            MdlVariables.retornoInteger = (long)(Conversions.ToLong(_row.Cells["codigo"].Value));
            Tag = filtro;
            Close();
        }

        public void Filtrar()
        {
            var cla_sql = new ClsConexion();
            System.Data.SqlClient.SqlConnection oConn = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon);

            string strsql = "";
            string cadena = "";

            try
            {
                oConn.Open();
                codigo = 0;
                descripcion = Conversions.ToString(0);
                strsql = @"  SELECT DISTINCT  codigo,descripcion FROM preGrupos";
                strsql = strsql+@" WHERE periodo=" + Conversions.ToString(periodo);

                if (Strings.StrComp(columna, "", Constants.vbBinaryCompare) != 0 & Strings.StrComp(this.txtBuscar.Text, "", Constants.vbBinaryCompare) != 0)
                {
                    cadena = this.txtBuscar.Text;
                    switch (dgvAyuda.CurrentCell.ColumnIndex)
                    {
                        case 0:
                           
                            strsql = strsql + " AND codigo=@cadena";
                            
                            break;
                        case 1:
                            strsql = strsql + " AND descripcion LIKE '%' + @cadena + '%'";
                            break;
                    }
                }
          
                var da = new System.Data.SqlClient.SqlDataAdapter(strsql, oConn);
                da.SelectCommand.Parameters.AddWithValue("@cadena", cadena);
                var ds = new System.Data.DataSet();
                da.Fill(ds);
                dgvAyuda.DataSource = ds.Tables[0];
                oConn.Close();
                Pn_Buscar.Visible = false;
                dgvAyuda.Focus();
                FormatGrid();
                dgvAyuda.Columns["descripcion"].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;

                if (dgvAyuda.RowCount < 1)
                {
                }
                else
                {

                    switch (columna)
                    {
                        case var @case when @case == Conversions.ToString(0):
                            {
                                dgvAyuda.CurrentCell = dgvAyuda.Rows[0].Cells["numero"];
                                break;
                            }

                        case var case1 when case1 == Conversions.ToString(1):
                            {
                                dgvAyuda.CurrentCell = dgvAyuda.Rows[0].Cells["descripcion"];
                                break;
                            }

                        default:
                            {
                                break;
                            }
                    }
                }
            }

            catch (Exception ex)
            {

                ProjectData.SetProjectError(ex);
                var Ex = ex;
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – ‘{0}’", "Error al Cargar Datos " + Ex.Message, Name), Ex.StackTrace, true, MessageBoxIcon.Exclamation, "Error Conexión ", true);
                Close();
                ProjectData.ClearProjectError();
            }
        }

        private void txtBuscar_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.AscW(e.KeyChar) == 13)
            {
                Filtrar();
                Pn_Buscar.Visible = false;
            }
        }

        private void dgvAyuda_KeyDown(object sender, KeyEventArgs e)
        {
            System.Windows.Forms.DataGridViewRow _row = null;
          
            if (e.KeyCode == Keys.Return)
            {
                try
                {
                    _row = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];

                    MdlVariables.retornoInteger = (long)(Conversions.ToLong(_row.Cells["codigo"].Value));
                    Tag = filtro;
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    var Error = ex ;
                    MdlVariables.retornoInteger = 0;
                    MdlVariables.retornoString = "";
                    ProjectData.ClearProjectError();
                }

               Close();
            }
            else if (e.KeyCode == Keys.Escape)
                Close();

            if (e.KeyCode == Keys.F5)
            {
                txtBuscar.Text = "";
                Filtrar();
            }
        }
    }
}
