/*
 * Shows a lookup list of voucher types (codigo, descripcion from conTipoComprobante) and returns
 * the chosen code. Load fills the grid with the full table. Typing a printable character in the
 * grid opens a search box and records the current column index in colum. Enter in the box runs
 * FILTRAR, which adds a WHERE clause for that column. Double-click or Enter on a row stores its
 * first cell in MdlVariables.retornoInteger and closes; Escape closes without storing.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.SqlClient;

namespace Contabilidad
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public class ayuTipoComprobante : System.Windows.Forms.Form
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
		/// <summary>
		/// Index of the column the search applies to, as text ("0" or "1"); it stays null until a
		/// printable key is pressed, and then FILTRAR's switch matches nothing and the query is
		/// unfiltered.
		/// </summary>
		private string colum;
		//***************************************************************************
		public ayuTipoComprobante()
		{
			// ayuBodegas_Load is this form's Load handler, whatever its name suggests.
			this.Load += new EventHandler(ayuBodegas_Load);
			this.InitializeComponent();
		}
		//Form reemplaza a Dispose para limpiar la lista de componentes.
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.dgvAyuda = new System.Windows.Forms.DataGridView();
			this.Pn_Buscar = new System.Windows.Forms.Panel();
			this.txtBuscar = new System.Windows.Forms.TextBox();
			((System.ComponentModel.ISupportInitialize)this.dgvAyuda).BeginInit();
			this.Pn_Buscar.SuspendLayout();
			this.SuspendLayout();
			//
			//dgvAyuda
			//
			this.dgvAyuda.AllowUserToAddRows = false;
			this.dgvAyuda.AllowUserToDeleteRows = false;
			this.dgvAyuda.AllowUserToOrderColumns = true;
			this.dgvAyuda.AllowUserToResizeRows = false;
			this.dgvAyuda.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.dgvAyuda.Dock = System.Windows.Forms.DockStyle.Fill;
			this.dgvAyuda.Location = new System.Drawing.Point(0, 0);
			this.dgvAyuda.MultiSelect = false;
			this.dgvAyuda.Name = "dgvAyuda";
			this.dgvAyuda.ReadOnly = true;
			this.dgvAyuda.RowHeadersVisible = false;
			this.dgvAyuda.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.dgvAyuda.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect;
			this.dgvAyuda.ShowEditingIcon = false;
			this.dgvAyuda.Size = new System.Drawing.Size(345, 166);
			this.dgvAyuda.TabIndex = 0;
			//
			//Pn_Buscar
			//
			this.Pn_Buscar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.Pn_Buscar.Controls.Add(this.txtBuscar);
			this.Pn_Buscar.Location = new System.Drawing.Point(61, 12);
			this.Pn_Buscar.Name = "Pn_Buscar";
			this.Pn_Buscar.Size = new System.Drawing.Size(214, 40);
			this.Pn_Buscar.TabIndex = 2;
			this.Pn_Buscar.Visible = false;
			//
			//txtBuscar
			//
			this.txtBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
			this.txtBuscar.Location = new System.Drawing.Point(7, 8);
			this.txtBuscar.Name = "txtBuscar";
			this.txtBuscar.Size = new System.Drawing.Size(200, 20);
			this.txtBuscar.TabIndex = 0;
			//
			//ayuTipoComprobante
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.AutoSize = true;
			this.ClientSize = new System.Drawing.Size(345, 166);
			this.Controls.Add(this.Pn_Buscar);
			this.Controls.Add(this.dgvAyuda);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.Name = "ayuTipoComprobante";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Tipos de Comprobantes";
			((System.ComponentModel.ISupportInitialize)this.dgvAyuda).EndInit();
			this.Pn_Buscar.ResumeLayout(false);
			this.Pn_Buscar.PerformLayout();
			this.ResumeLayout(false);
		}

		/// <summary>
		/// Moving the three handlers inside the setter means assigning the grid in
		/// InitializeComponent is what connects them.
		/// </summary>
		internal virtual DataGridView dgvAyuda
		{
			get
			{
				return _dgvAyuda;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				KeyPressEventHandler KeyPress = this.dgvAyuda_KeyPress;
				DataGridViewCellEventHandler CellDoubleClick = this.dgvAyuda_CellDoubleClick;
				KeyEventHandler KeyDown = this.dgvAyuda_KeyDown;
				if (_dgvAyuda != null)
				{
					_dgvAyuda.KeyPress -= KeyPress;
					_dgvAyuda.CellDoubleClick -= CellDoubleClick;
					_dgvAyuda.KeyDown -= KeyDown;
				}
				_dgvAyuda = value;
				if (_dgvAyuda != null)
				{
					_dgvAyuda.KeyPress += KeyPress;
					_dgvAyuda.CellDoubleClick += CellDoubleClick;
					_dgvAyuda.KeyDown += KeyDown;
				}
			}
		}
		internal virtual Panel Pn_Buscar
		{
			get
			{
				return _Pn_Buscar;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Pn_Buscar = value;
			}
		}

		internal virtual TextBox txtBuscar
		{
			get
			{
				return _txtBuscar;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				KeyPressEventHandler KeyPress = this.txtBuscar_KeyPress;
				if (_txtBuscar != null)
				{
					_txtBuscar.KeyPress -= KeyPress;
				}
				_txtBuscar = value;
				if (_txtBuscar != null)
				{
					_txtBuscar.KeyPress += KeyPress;
				}
			}
		}
		//*******************************************************************************************************
		private void FormatGrid()
		{
			DataGridView grid = dgvAyuda;

			grid.AllowUserToAddRows = false;
			grid.AllowUserToDeleteRows = false;
			grid.AllowUserToOrderColumns = true;
			grid.AllowUserToResizeRows = false;
			grid.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige;
			grid.BackColor = Color.White;
			grid.BackgroundColor = Color.Lavender;
			grid.BorderStyle = BorderStyle.None;
			grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			grid.DisplayedRowCount(true);
			grid.Dock = DockStyle.Fill;
			grid.Font = new Font("Tahoma", 8);
			grid.MultiSelect = false;
			grid.ReadOnly = true;
			grid.RowHeadersVisible = false;
			grid.RowsDefaultCellStyle.BackColor = Color.LightSteelBlue;
			grid.SelectionMode = DataGridViewSelectionMode.CellSelect;
			grid.ShowEditingIcon = false;
			grid = null;

			// No DisplayIndex is set, so columns appear in the query's order: codigo, then
			// descripcion.
			DataGridViewColumn columna1 = dgvAyuda.Columns["codigo"];
			columna1.Width = 70;
			columna1.HeaderText = "Código";
			columna1 = null;

			DataGridViewColumn columna2 = dgvAyuda.Columns["descripcion"];
			columna2.Width = 210;
			columna2.HeaderText = "Nombre";
			columna2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
			columna2 = null;

		}
		//*******************************************************************************************************
		private void ayuBodegas_Load(object sender, EventArgs e)
		{

			// Close does not stop this handler, so the query below still runs.
			if (!MdlVariables.validar_coneccion(Text, this.Name + " " + sender.ToString()))
				Close();

			ClsConexion objcon;
			objcon = new ClsConexion();
			objcon.BDD_("Peldarex_" + MdlVariables.rutempresa);
			//******************************
			string query;
			SqlConnection conequipo = new SqlConnection(MdlVariables.StrCon);

			//**************************************************
			try
			{
				conequipo.Open();

				query = "SELECT codigo, descripcion FROM conTipoComprobante";

				//RESCATO DATOS
				SqlCommand comando = new SqlCommand(query, conequipo);
				SqlDataAdapter data = new SqlDataAdapter();
				data.SelectCommand = comando;
				DataSet DS = new DataSet();
				data.Fill(DS);
				// Any failure from Open through FormatGrid is shown in a message box, and the grid
				// keeps whatever it had before.
				dgvAyuda.DataSource = DS.Tables[0];

				FormatGrid();
				conequipo.Close();

			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
			}
		}
		//******************************************************************
		private void dgvAyuda_KeyPress(object sender, KeyPressEventArgs e)
		{
			DataGridViewRow fila;
			fila = dgvAyuda.CurrentRow;
			if (Information.IsNothing(fila))
				return;

			int IndCol;
			IndCol = dgvAyuda.CurrentCell.ColumnIndex;

			char asciicode;
			asciicode = e.KeyChar;
			// Printable ASCII only; unlike the voucher lookup, colum is not cleared by other keys,
			// so the last chosen column is kept.
			if (((int)asciicode >= 32 && (int)asciicode <= 126) == true)
			{
				colum = Conversions.ToString(IndCol);
				Pn_Buscar.Visible = true;
				txtBuscar.Text = Conversions.ToString(e.KeyChar);
				txtBuscar.Focus();
				txtBuscar.SelectionStart = 1;
			}
		}
		//*********************************************************************************
		private void dgvAyuda_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
		{
			if (dgvAyuda.CurrentRow == null)
				return;
			DataGridViewRow fila = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
			// Only the first cell (codigo) is returned, and it must convert to a number.
			MdlVariables.retornoInteger = Conversions.ToLong(fila.Cells[0].Value);
			Close();
		}
		//***********************************************************************************************************
		public void FILTRAR()
		{
			//******************************
			ClsConexion objcon = new ClsConexion();
			objcon.BDD_("Peldarex_" + MdlVariables.rutempresa);
			//******************************


			//query compuesto
			SqlConnection conequipo = new SqlConnection(MdlVariables.StrCon);
			string sqlconsulta;
			sqlconsulta = "";

			try
			{
				conequipo.Open();
				sqlconsulta = "SELECT codigo, descripcion FROM conTipoComprobante";

				// An empty or blank search returns every row. Column 0 matches codigo exactly;
				// column 1 matches any descripcion containing the text, e.g. "FAC" finds
				// "FACTURA". The text stays a parameter, but % and _ typed into it still act as
				// LIKE wildcards.
				if (Strings.Trim(txtBuscar.Text) != "")
				{
					switch (colum)
					{
						case "0":
							sqlconsulta = sqlconsulta + " WHERE codigo = @buscar";
							break;
						case "1":
							sqlconsulta = sqlconsulta + " WHERE descripcion LIKE '%' + @buscar + '%'";
							break;
					}
				}

				//RESCATO DATOS
				SqlCommand comando = new SqlCommand(sqlconsulta, conequipo);
				// @buscar is added even when no WHERE clause uses it.
				comando.Parameters.AddWithValue("@buscar", Strings.Trim(txtBuscar.Text));
				SqlDataAdapter data = new SqlDataAdapter();
				data.SelectCommand = comando;
				DataSet DS = new DataSet();
				data.Fill(DS);
				dgvAyuda.DataSource = DS.Tables[0];

				FormatGrid();
				Pn_Buscar.Visible = false;
				dgvAyuda.Focus();
				conequipo.Close();
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
			}
		}
		//******************************************************************************************
		private void txtBuscar_KeyPress(object sender, KeyPressEventArgs e)
		{
			if ((int)e.KeyChar == 13)
			{
				FILTRAR();
				// Also hides the box when FILTRAR failed before its own hide.
				Pn_Buscar.Visible = false;
			}
		}
		//******************************************************************
		private void dgvAyuda_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape)
			{
				// Unlike the double-click path, this also requires rows and a current row; Escape
				// closes without writing the return value.
				if (e.KeyCode == Keys.Return && dgvAyuda.RowCount > 0 && dgvAyuda.CurrentRow != null)
				{
					DataGridViewRow fila = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
					MdlVariables.retornoInteger = Conversions.ToLong(fila.Cells[0].Value);
				}
				Close();
			}
		}
	}
}
