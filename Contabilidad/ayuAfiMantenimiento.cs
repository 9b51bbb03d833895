/*
 * Lookup window listing maintenance records from afiMovimientos, joined to conCtacte for the
 * supplier name, that returns the chosen record's id through MdlVariables.retornoInteger. Loading
 * runs FILTRAR, which queries and binds the rows, and then FormatGrid, which shows the six
 * selected columns under their own headings. A printable key in the grid opens a search panel
 * seeded with that key and records the current column in colum. Enter in the panel reruns FILTRAR,
 * filtered by id or idActivo depending on that column. Enter or a double click picks a row and
 * closes; Escape just closes.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
	[DesignerGenerated()]
	public class ayuAfiMantenimiento : DevComponents.DotNetBar.Office2007Form
	{
		private System.ComponentModel.IContainer components;

		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try {
				if (disposing && components != null)
					components.Dispose();
			}
			finally {
				base.Dispose(disposing);
			}
		}

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.txtBuscar = new TextBox();
			this.Pn_Buscar = new Panel();
			this.dgvAyuda = new DataGridView();
			this.Pn_Buscar.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.dgvAyuda).BeginInit();
			this.SuspendLayout();
			//
			//txtBuscar
			//
			this.txtBuscar.CharacterCasing = CharacterCasing.Upper;
			this.txtBuscar.Location = new Point(7, 8);
			this.txtBuscar.Name = "txtBuscar";
			this.txtBuscar.Size = new Size(200, 20);
			this.txtBuscar.TabIndex = 0;
			//
			//Pn_Buscar
			//
			this.Pn_Buscar.BorderStyle = BorderStyle.Fixed3D;
			this.Pn_Buscar.Controls.Add(this.txtBuscar);
			this.Pn_Buscar.Location = new Point(66, 12);
			this.Pn_Buscar.Name = "Pn_Buscar";
			this.Pn_Buscar.Size = new Size(214, 40);
			this.Pn_Buscar.TabIndex = 5;
			this.Pn_Buscar.Visible = false;
			//
			//dgvAyuda
			//
			this.dgvAyuda.AllowUserToAddRows = false;
			this.dgvAyuda.AllowUserToDeleteRows = false;
			this.dgvAyuda.AllowUserToOrderColumns = true;
			this.dgvAyuda.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.dgvAyuda.Dock = DockStyle.Fill;
			this.dgvAyuda.Location = new Point(0, 0);
			this.dgvAyuda.Name = "dgvAyuda";
			this.dgvAyuda.ReadOnly = true;
			this.dgvAyuda.Size = new Size(690, 231);
			this.dgvAyuda.TabIndex = 4;
			//
			//ayuAfiMantenimiento
			//
			this.AutoScaleDimensions = new SizeF(6f, 13f);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.ClientSize = new Size(690, 231);
			this.Controls.Add(this.Pn_Buscar);
			this.Controls.Add(this.dgvAyuda);
			this.DoubleBuffered = true;
			this.EnableGlass = false;
			this.FlattenMDIBorder = false;
			this.MaximumSize = new Size(706, 270);
			this.MinimumSize = new Size(706, 270);
			this.Name = "ayuAfiMantenimiento";
			this.StartPosition = FormStartPosition.CenterScreen;
			this.Text = "Listado de Mantenimiento";
			this.Pn_Buscar.ResumeLayout(false);
			this.Pn_Buscar.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.dgvAyuda).EndInit();
			this.ResumeLayout(false);
		}
		/// <summary>
		/// Each assignment moves txtBuscar_KeyPress from the old control to the new one. A fresh
		/// delegate for the same method and instance compares equal, so the removal finds the
		/// attached handler.
		/// </summary>
		internal virtual TextBox txtBuscar {
			get { return _txtBuscar; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				KeyPressEventHandler method = new KeyPressEventHandler(txtBuscar_KeyPress);
				if (_txtBuscar != null) {
					_txtBuscar.KeyPress -= method;
				}
				_txtBuscar = value;
				if (_txtBuscar != null) {
					_txtBuscar.KeyPress += method;
				}
			}
		}
		private TextBox _txtBuscar;
		internal virtual Panel Pn_Buscar {
			get { return _Pn_Buscar; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Pn_Buscar = value;
			}
		}
		private Panel _Pn_Buscar;
		/// <summary>
		/// Rewires the grid's KeyPress, CellDoubleClick and KeyDown handlers in the same way on
		/// each assignment.
		/// </summary>
		internal virtual DataGridView dgvAyuda {
			get { return _dgvAyuda; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				KeyPressEventHandler method = new KeyPressEventHandler(dgvAyuda_KeyPress);
				DataGridViewCellEventHandler method1 = new DataGridViewCellEventHandler(dgvAyuda_CellDoubleClick);
				KeyEventHandler method2 = new KeyEventHandler(dgvAyuda_KeyDown);
				if (_dgvAyuda != null) {
					_dgvAyuda.KeyPress -= method;
					_dgvAyuda.CellDoubleClick -= method1;
					_dgvAyuda.KeyDown -= method2;
				}
				_dgvAyuda = value;
				if (_dgvAyuda != null) {
					_dgvAyuda.KeyPress += method;
					_dgvAyuda.CellDoubleClick += method1;
					_dgvAyuda.KeyDown += method2;
				}
			}
		}
		private DataGridView _dgvAyuda;

		public ayuAfiMantenimiento()
		{
			this.Load += new EventHandler(ayuAfiBienes_Load);
			InitializeComponent();
		}

		/// <summary>
		/// Runs after each bind. It hides every column, then shows and titles the six the query
		/// selects, by name, with descripcion filling the spare width. A name missing from the
		/// bound table makes its lookup return null.
		/// </summary>
		private void FormatGrid()
		{
			DataGridView grilla = this.dgvAyuda;

			grilla.AllowUserToAddRows = false;
			grilla.AllowUserToDeleteRows = false;
			grilla.AllowUserToOrderColumns = true;
			grilla.AllowUserToResizeRows = false;
			grilla.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige;
			grilla.BackColor = Color.White;
			grilla.BackgroundColor = Color.Lavender;
			grilla.BorderStyle = BorderStyle.None;
			grilla.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			grilla.DisplayedRowCount(true);
			grilla.Dock = DockStyle.Fill;
			grilla.Font = new System.Drawing.Font("Tahoma", 8);
			grilla.MultiSelect = false;
			grilla.ReadOnly = true;
			grilla.RowHeadersVisible = false;
			grilla.RowsDefaultCellStyle.BackColor = Color.LightSteelBlue;
			grilla.SelectionMode = DataGridViewSelectionMode.CellSelect;
			grilla.ShowEditingIcon = false;

			foreach (DataGridViewColumn column in grilla.Columns)
			{
				column.Visible = false;
			}

			grilla = null;

			DataGridViewColumn columnID = dgvAyuda.Columns["id"];
			columnID.Width = 70;
			columnID.HeaderText = "ID Mantenimiento";
			columnID.Visible = true;
			columnID = null;

			DataGridViewColumn columnActivo = dgvAyuda.Columns["idActivo"];
			columnActivo.Width = 70;
			columnActivo.HeaderText = "ID Activo";
			columnActivo.Visible = true;

			columnActivo = null;

			DataGridViewColumn columnFecha = dgvAyuda.Columns["fechaMantenimiento"];
			columnFecha.Width = 100;
			columnFecha.HeaderText = "Fecha Mantenimiento";
			columnFecha.Visible = true;

			columnFecha = null;

			DataGridViewColumn columnDescripcion = dgvAyuda.Columns["descripcion"];
			columnDescripcion.Width = 100;
			columnDescripcion.HeaderText = "Descripcion";
			columnDescripcion.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
			columnDescripcion.Visible = true;

			columnDescripcion = null;

			DataGridViewColumn columnCosto = dgvAyuda.Columns["costo"];
			columnCosto.Width = 70;
			columnCosto.HeaderText = "Costo";
			columnCosto.Visible = true;

			columnCosto = null;

			DataGridViewColumn columnNomcte = dgvAyuda.Columns["nomcte"];
			columnNomcte.Width = 80;
			columnNomcte.HeaderText = "Proveedor";
			columnNomcte.Visible = true;

			columnNomcte = null;
		}

		/// <summary>
		/// FormatGrid runs here after FILTRAR has already run it. If FILTRAR failed, it has shown
		/// its message and bound nothing, and the exception FormatGrid then raises is shown by the
		/// catch below.
		/// </summary>
		private void ayuAfiBienes_Load(object sender, EventArgs e)
		{
			this.Text = "Listado de Mantenimiento";
			try {
				txtBuscar.Text = "";
				FILTRAR();
				FormatGrid();
			}
			catch (Exception ex) {
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
			}
		}

		/// <summary>
		/// Text form of the grid column index that was current when the panel opened. FILTRAR maps
		/// "0" to id and "1" to idActivo, following the SELECT's column order.
		/// </summary>
		private string colum;
		private void dgvAyuda_KeyPress(object sender, KeyPressEventArgs e)
		{
			var fila = dgvAyuda.CurrentRow;
			// With no current cell, the index falls back to the column stored by the previous
			// search.
			int col = dgvAyuda.CurrentCell != null ? dgvAyuda.CurrentCell.ColumnIndex : Conversions.ToInteger(colum);

			char tecla = e.KeyChar;
			// Only printable ASCII (32 to 126) opens the panel, so Enter (13) and Escape (27) are
			// left to KeyDown. The key becomes the panel's first character and the caret goes
			// after it: typing 7 on the idActivo column starts a search text of 7.
			if (tecla >= 32 & tecla <= 126) {
				colum = Conversions.ToString(col);
				Pn_Buscar.Visible = true;
				txtBuscar.Text = e.KeyChar + "";
				txtBuscar.Focus();
				txtBuscar.SelectionStart = 1;
			}
		}

		private void dgvAyuda_CellDoubleClick(System.Object sender, DataGridViewCellEventArgs e)
		{
			if (dgvAyuda.CurrentRow == null)
				return;
			var fila = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
            MdlVariables.retornoInteger = Conversions.ToLong(fila.Cells[0].Value);
			this.Close();
		}

		public void FILTRAR()
		{
			ClsConexion Conexion = new ClsConexion();
			string SSQL = null;

			SqlConnection Conn = new SqlConnection(MdlVariables.StrCon);
			try {
				Conn.Open();
				// The inner join keeps only movements whose proveedor, converted to INT, matches a
				// rutcte in conCtacte. A proveedor that does not convert raises an error, which
				// the catch below shows.
				SSQL = "SELECT M.id, M.idActivo, M.fechaMantenimiento, M.descripcion, M.costo, C.nomcte ";
				SSQL += "FROM afiMovimientos M JOIN conCtacte C ON c.rutcte = CONVERT(INT, M.proveedor) ";

				// A non-empty search adds a WHERE only for columns 0 and 1; other columns return
				// the whole list. @buscar always gets the trimmed text between % signs, so 15
				// becomes %15% and matches any value whose text contains 15, such as 115 or 152.
				if (Operators.CompareString(Strings.Trim(txtBuscar.Text), "", false) != 0) {
					if (Operators.CompareString(colum, Conversions.ToString(0), false) == 0) {
						SSQL += " WHERE id LIKE @buscar";
					}
					else if (Operators.CompareString(colum, Conversions.ToString(1), false) == 0) {
						SSQL += " WHERE idActivo LIKE @buscar";
					}
				}

				SSQL += " ORDER BY id";

				SqlCommand Comando = new SqlCommand(SSQL, Conn);
				Comando.Parameters.AddWithValue("@buscar", "%" + Strings.Trim(txtBuscar.Text) + "%");
				SqlDataAdapter Adap = new SqlDataAdapter();
				Adap.SelectCommand = Comando;
				DataSet Ds = new DataSet();
				Adap.Fill(Ds);
				dgvAyuda.DataSource = Ds.Tables[0];
				FormatGrid();
				// Hides the panel and focuses the grid so arrows and Enter act on the filtered
				// rows.
				Pn_Buscar.Visible = false;
				dgvAyuda.Focus();

				Conn.Close();
			}
			catch (Exception ex) {
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
			}
		}

		private void txtBuscar_KeyPress(object sender, KeyPressEventArgs e)
		{
			// Only Enter runs the search; other keys just edit the text.
			if ((e.KeyChar == '\r')) {
				FILTRAR();
				Pn_Buscar.Visible = false;
			}
		}

		private void dgvAyuda_KeyDown(object sender, KeyEventArgs e)
		{
			// Enter stores the current row's id and closes. Escape closes without writing
			// retornoInteger, so the caller keeps its previous value.
			if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape) {
				if (e.KeyCode == Keys.Return && dgvAyuda.CurrentRow != null) {
					var fila = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
					MdlVariables.retornoInteger = Conversions.ToLong(fila.Cells["id"].Value);
				}
				this.Close();
			}
		}
	}

}
