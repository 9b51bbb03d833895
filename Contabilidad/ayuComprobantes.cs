/*
 * Shows a lookup list of accounting vouchers for one period and voucher type and hands the chosen
 * one back to the caller. Load reads the type and period from Tag, then FILTRAR calls a stored
 * procedure and binds its first result table to the grid. Typing a printable character in the grid
 * opens a search box seeded with that character and records the current column's name in Colname.
 * Enter in the box reruns FILTRAR with that column's filter. Double-click or Enter on a row writes
 * its first two cells to MdlVariables.retornoInteger and retornoString and closes; Escape closes
 * without writing them.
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
	public class ayuComprobantes : System.Windows.Forms.Form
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

		public ayuComprobantes()
		{
			Load += new EventHandler(ayuComprobantes_Load);
			InitializeComponent();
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
			this.dgvAyuda.Size = new System.Drawing.Size(677, 166);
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
			//ayuComprobantes
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.AutoSize = true;
			this.ClientSize = new System.Drawing.Size(677, 166);
			this.Controls.Add(this.Pn_Buscar);
			this.Controls.Add(this.dgvAyuda);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.Name = "ayuComprobantes";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Comprobantes";
			((System.ComponentModel.ISupportInitialize)this.dgvAyuda).EndInit();
			this.Pn_Buscar.ResumeLayout(false);
			this.Pn_Buscar.PerformLayout();
			this.ResumeLayout(false);
		}

		/// <summary>
		/// The setter moves the KeyPress, CellDoubleClick and KeyDown handlers from the old grid to
		/// the new one, so InitializeComponent's assignment is what wires them up.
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
			// Reapplies styling after each rebind and relabels columns by name; the result set
			// must contain numero, fecha, debe, haber, glosa and loging, because a missing name
			// yields a null column and the exception is shown by FILTRAR's catch.
			DataGridView grid = dgvAyuda;

			grid.AllowUserToAddRows = false;
			grid.AllowUserToDeleteRows = false;
			grid.AllowUserToOrderColumns = true;
			grid.AllowUserToResizeRows = false;
			grid.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige;
			grid.BackColor = Color.White;
			grid.BackgroundColor = Color.Lavender;
			grid.BorderStyle = BorderStyle.None;
			grid.ColumnHeadersHeightSizeMode =DataGridViewColumnHeadersHeightSizeMode.AutoSize;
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

			DataGridViewColumn columna2 = dgvAyuda.Columns["numero"];
			columna2.Width = 70;
			columna2.HeaderText = "Número";
			columna2.DisplayIndex = 0;
			columna2 = null;

			DataGridViewColumn columna3 = dgvAyuda.Columns["fecha"];
			columna3.HeaderText = "Fecha";
			columna3.Width = 80;
			columna3.DisplayIndex = 1;
			columna3 = null;

			DataGridViewColumn columna4 = dgvAyuda.Columns["debe"];
			columna4.Width = 100;
			columna4.HeaderText = "Monto";
			// Whole-number display with digit grouping: 1234567.6 shows as 1,234,568 under a
			// comma-grouping culture.
			columna4.DefaultCellStyle.Format = "###,###,###,###,##0";
			columna4.DisplayIndex = 2;
			columna4 = null;

			DataGridViewColumn columna5 = dgvAyuda.Columns["haber"];
			columna5.Width = 100;
			columna5.HeaderText = "Haber";
			columna5.DefaultCellStyle.Format = "###,###,###,###,##0";
			columna5.DisplayIndex = 3;
			// Only debe is shown, under the header "Monto"; haber stays bound but hidden.
			columna5.Visible = false;
			columna5 = null;

			DataGridViewColumn columna6 = dgvAyuda.Columns["glosa"];
			columna6.Width = 200;
			columna6.HeaderText = "Glosa";
			columna6.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
			columna6.DisplayIndex = 4;
			columna6 = null;

			DataGridViewColumn columna7 = dgvAyuda.Columns["loging"];
			columna7.Width = 100;
			columna7.HeaderText = "Usuario";
			columna7.DisplayIndex = 5;
			columna7 = null;
		}
		//*******************************************************************************************************
		private string colum;
		/// <summary>
		/// Name of the column chosen for searching; FILTRAR applies the search text only when this
		/// is numero, fecha or glosa, and an empty value leaves every filter at its default.
		/// </summary>
		private string Colname;
		private string topx;
		/// <summary>
		/// tipo and periodo come from Tag on Load and are concatenated into the procedure call.
		/// </summary>
		private int tipo;
		private string fecha;
		private int periodo;
		//*******************************************************************************************************
		private void ayuComprobantes_Load(object sender, EventArgs e)
		{
			Top = 200;

			Colname = "";
			// Close only requests closing; the rest of this handler still runs.
			if (!MdlVariables.validar_coneccion(Text, this.Name + " " + sender.ToString()))
				Close();

			//*******************************************************************
			if(Information.IsNothing(this.Tag))
				this.Tag = 0;
				
			// Tag must hold a string array whose entry 0 is the voucher type and entry 1 the
			// period, both convertible to integers.
			string[] parametros = (string[])this.Tag;
			tipo = Conversions.ToInteger(parametros[0]);
			periodo = Conversions.ToInteger(parametros[1]);

			// Colname is already empty here, so the first listing runs with every filter at its
			// default.
			txtBuscar.Clear();
			FILTRAR();
			 Top = 0;
		}
		//******************************************************************
		private void dgvAyuda_KeyPress(object sender,KeyPressEventArgs e)
		{
			DataGridViewRow fila = dgvAyuda.CurrentRow;
			// Cleared on every key, so a control character such as Backspace (8) leaves no search
			// column.
			Colname = "";
			if (Information.IsNothing(fila))
				return;
			int colum1 = dgvAyuda.CurrentCell.ColumnIndex;
			char asciicode = e.KeyChar;
			// Only printable ASCII (32 to 126) opens the search box; Enter (13) falls outside this
			// range and is left to dgvAyuda_KeyDown.
			if (((int)asciicode >= 32 && (int)asciicode <= 126) == true)
			{
				colum = Conversions.ToString(colum1);
				Colname = dgvAyuda.CurrentCell.OwningColumn.Name;
				Pn_Buscar.Visible = true;
				txtBuscar.Text = Conversions.ToString(e.KeyChar);
				txtBuscar.Focus();
				// Puts the caret after the seeded character so further typing appends to it.
				txtBuscar.SelectionStart = 1;
			}
		}
		//*********************************************************************************
		private void dgvAyuda_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
		{
			if (Information.IsNothing(dgvAyuda.CurrentRow))
				return;
			// Cells[0] and Cells[1] follow the bound table's column order, not the DisplayIndex
			// values set in FormatGrid.
			DataGridViewRow f = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
			MdlVariables.retornoInteger = Conversions.ToLong(f.Cells[0].Value);
			MdlVariables.retornoString = Conversions.ToString(f.Cells[1].Value);
			Close();
		}
		//***********************************************************************************************************
		public void FILTRAR()
		{
			ClsConexion objcon = new ClsConexion();
			//query compuesto
			SqlConnection conequipo = new SqlConnection(MdlVariables.StrCon);
			string sqlconsulta;
			sqlconsulta = "";

			try
			{

				// Unbinding first means a failed query leaves the grid empty rather than showing
				// the previous rows.
				dgvAyuda.DataSource = null;
				conequipo.Open();

				// These defaults are sent unless Colname picks a filter; a column such as debe or
				// loging leaves all three unchanged.
				string var_codcomp = Conversions.ToString(0); ;
				string var_ctroCosto = "";
				// fecha travels as text and is converted back by Conversions.ToDate below, so a
				// typed date must parse under the current culture or the error is shown in the
				// message box.
				fecha = DateAndTime.DateSerial(1900, 1, 1).ToString();


				switch (Colname)
				{
					case "numero":
						var_codcomp = Strings.Trim(txtBuscar.Text);
						break;
					case "fecha":
						fecha = Strings.Trim(txtBuscar.Text);
						break;
					case "glosa":
						var_ctroCosto = Strings.Trim(txtBuscar.Text);
						break;
				}

				// periodo and tipo are integers, so only digits are concatenated; the three search
				// values go in as parameters.
				sqlconsulta = "sp_conComprobantes_Sel_All " + Conversions.ToString(periodo) + "," + Conversions.ToString(tipo) + ",@numero,@fecha,@glosa";

				//RESCATO DATOS
				SqlCommand comando = new SqlCommand(sqlconsulta, conequipo);
				comando.Parameters.AddWithValue("@numero", var_codcomp);
				comando.Parameters.AddWithValue("@fecha", Conversions.ToDate(fecha));
				comando.Parameters.AddWithValue("@glosa", var_ctroCosto);
				SqlDataAdapter data = new SqlDataAdapter();
				data.SelectCommand = comando;
				DataSet DS = new DataSet();
				data.Fill(DS);
				// The grid is rebound and the search box hidden only when the procedure returns a
				// result set.
				if (DS.Tables.Count > 0)
				{
					dgvAyuda.DataSource = DS.Tables[0];
					FormatGrid();
					Pn_Buscar.Visible = false;
					dgvAyuda.Focus();
				}
				conequipo.Close();
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
			}
		}
		//******************************************************************************************
		private void txtBuscar_KeyPress(object sender,KeyPressEventArgs e)
		{
			if ((int)e.KeyChar == 13)
			{
				FILTRAR();
				// Hiding here as well closes the search box when FILTRAR failed before reaching
				// its own hide.
				Pn_Buscar.Visible = false;
			}
		}
		//******************************************************************
		private void dgvAyuda_KeyDown(object sender,KeyEventArgs e)
		{
			// Escape closes without writing MdlVariables, so the caller still sees whatever values
			// were there before.
			if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape)
			{

				if (e.KeyCode == Keys.Return && dgvAyuda.RowCount > 0) {
					DataGridViewRow f = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
					MdlVariables.retornoInteger = Conversions.ToLong(f.Cells[0].Value);
					MdlVariables.retornoString = Conversions.ToString(f.Cells[1].Value);
				}
				Close();
			}
		}
	}
}
