/*
 * Lists afiResponsables rows in a read-only pick grid showing id and nombre, and returns the
 * picked row's first-column value through MdlVariables.retornoInteger before closing. Load clears
 * the search box and calls FILTRAR, which selects every column of the table, binds the result and
 * applies FormatGrid. A printable key in the grid opens the search panel with that character and
 * remembers the current column in colum. Enter in the panel reruns FILTRAR, filtering id or nombre
 * with LIKE for columns 0 and 1. Double-click and Enter return a value, while Escape only closes.
 */
using DevComponents.DotNetBar;
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
namespace Contabilidad {
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public class ayuAfiResponsables : DevComponents.DotNetBar.Office2007Form {

		private System.ComponentModel.IContainer components;
		/// <summary>
		/// Current grid column index as a string, set when search typing begins and read by
		/// FILTRAR's switch; only "0" and "1" produce a filter.
		/// </summary>
		private string colum;
	
		public ayuAfiResponsables()
		{
			// Attaching Load here drives the first data load once the controls built by
			// InitializeComponent exist.
			Load += ayuAfiBienes_Load;
			InitializeComponent();
		}
	
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try {
				// Components are released only when disposing is true, and base.Dispose in finally
				// runs regardless.
				if (disposing && components != null) {
					components.Dispose();
				}
			} finally {
				base.Dispose(disposing);
			}
		}
	
		// NOTE: The following procedure is required by the Windows Form Designer
		// It can be modified using the Windows Form Designer.  
		// Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.txtBuscar = new System.Windows.Forms.TextBox();
			this.Pn_Buscar = new System.Windows.Forms.Panel();
			this.dgvAyuda = new System.Windows.Forms.DataGridView();
			this.Pn_Buscar.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.dgvAyuda).BeginInit();
			this.SuspendLayout();
			//
			//txtBuscar
			//
			this.txtBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
			this.txtBuscar.Location = new System.Drawing.Point(7, 8);
			this.txtBuscar.Name = "txtBuscar";
			this.txtBuscar.Size = new System.Drawing.Size(200, 20);
			this.txtBuscar.TabIndex = 0;
			//
			//Pn_Buscar
			//
			this.Pn_Buscar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.Pn_Buscar.Controls.Add(this.txtBuscar);
			this.Pn_Buscar.Location = new System.Drawing.Point(66, 12);
			this.Pn_Buscar.Name = "Pn_Buscar";
			this.Pn_Buscar.Size = new System.Drawing.Size(214, 40);
			this.Pn_Buscar.TabIndex = 5;
			this.Pn_Buscar.Visible = false;
			//
			//dgvAyuda
			//
			this.dgvAyuda.AllowUserToAddRows = false;
			this.dgvAyuda.AllowUserToDeleteRows = false;
			this.dgvAyuda.AllowUserToOrderColumns = true;
			this.dgvAyuda.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.dgvAyuda.Dock = System.Windows.Forms.DockStyle.Fill;
			this.dgvAyuda.Location = new System.Drawing.Point(0, 0);
			this.dgvAyuda.Name = "dgvAyuda";
			this.dgvAyuda.ReadOnly = true;
			this.dgvAyuda.Size = new System.Drawing.Size(346, 177);
			this.dgvAyuda.TabIndex = 4;
			//
			//ayuAfiResponsables
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6, 13);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(346, 177);
			this.Controls.Add(this.Pn_Buscar);
			this.Controls.Add(this.dgvAyuda);
			this.DoubleBuffered = true;
			this.EnableGlass = false;
			this.FlattenMDIBorder = false;
			this.Name = "ayuAfiResponsables";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Listado Responsables";
			this.Pn_Buscar.ResumeLayout(false);
			this.Pn_Buscar.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.dgvAyuda).EndInit();
			this.ResumeLayout(false);
		}
		private System.Windows.Forms.TextBox _txtBuscar;

		/// <summary>
		/// Assigning the text box moves the KeyPress handler to the new instance, which is how
		/// txtBuscar_KeyPress gets connected.
		/// </summary>
		internal virtual System.Windows.Forms.TextBox txtBuscar {
			get { return _txtBuscar; }
			set {
				System.Windows.Forms.KeyPressEventHandler handler = this.txtBuscar_KeyPress;
				var oldtxtBuscar = _txtBuscar;
				if (oldtxtBuscar != null) {
					oldtxtBuscar.KeyPress -= handler;
				}
				_txtBuscar = value;
				oldtxtBuscar = _txtBuscar;
				if (oldtxtBuscar != null) {
					oldtxtBuscar.KeyPress += handler;
				}
			}
		}
		private System.Windows.Forms.Panel _Pn_Buscar;

		internal virtual System.Windows.Forms.Panel Pn_Buscar {
			get { return _Pn_Buscar; }
			set {
				_Pn_Buscar = value;
			}
		}
		private System.Windows.Forms.DataGridView _dgvAyuda;

		/// <summary>
		/// Assigning the grid moves its three input handlers to the new instance, so the grid
		/// responds to keys and double-clicks only through this setter.
		/// </summary>
		internal virtual System.Windows.Forms.DataGridView dgvAyuda {
			get { return _dgvAyuda; }
			set {
				System.Windows.Forms.KeyPressEventHandler handler2 = this.dgvAyuda_KeyPress;
				System.Windows.Forms.DataGridViewCellEventHandler handler3 = this.dgvAyuda_CellDoubleClick;
				System.Windows.Forms.KeyEventHandler handler4 = this.dgvAyuda_KeyDown;
				var olddgvAyuda = _dgvAyuda;
				if (olddgvAyuda != null) {
					olddgvAyuda.KeyPress -= handler2;
					olddgvAyuda.CellDoubleClick -= handler3;
					olddgvAyuda.KeyDown -= handler4;
				}
				_dgvAyuda = value;
				olddgvAyuda = _dgvAyuda;
				if (olddgvAyuda != null) {
					olddgvAyuda.KeyPress += handler2;
					olddgvAyuda.CellDoubleClick += handler3;
					olddgvAyuda.KeyDown += handler4;
				}
			}
		}
	
		/// <summary>
		/// Hides all columns of the bound SELECT * result, then shows only id and nombre, with
		/// nombre filling the remaining width. The grid must already be bound with both columns
		/// present, since a missing name yields null and throws.
		/// </summary>
		private void FormatGrid()
		{
			DataGridView wDgv = this.dgvAyuda;
			wDgv.AllowUserToAddRows = false;
			wDgv.AllowUserToDeleteRows = false;
			wDgv.AllowUserToOrderColumns = true;
			wDgv.AllowUserToResizeRows = false;
			wDgv.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige;
			wDgv.BackColor = Color.White;
			wDgv.BackgroundColor = Color.Lavender;
			wDgv.BorderStyle = BorderStyle.None;
			wDgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			wDgv.DisplayedRowCount(true);
			wDgv.Dock = DockStyle.Fill;
			wDgv.Font = new Font("Tahoma", 8f);
			wDgv.MultiSelect = false;
			wDgv.ReadOnly = true;
			wDgv.RowHeadersVisible = false;
			wDgv.RowsDefaultCellStyle.BackColor = Color.LightSteelBlue;
			wDgv.SelectionMode = DataGridViewSelectionMode.CellSelect;
			wDgv.ShowEditingIcon = false;
			foreach (DataGridViewColumn col in wDgv.Columns) {
				col.Visible = false;
			} 
			wDgv = null;
			DataGridViewColumn Col0 = this.dgvAyuda.Columns["id"];
			Col0.Width = 80;
			Col0.HeaderText = "ID Responsable";
			Col0.Visible = true;
			Col0 = null;
			DataGridViewColumn Col1 = this.dgvAyuda.Columns["nombre"];
			Col1.Width = 200;
			Col1.HeaderText = "Nombre";
			Col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
			Col1.Visible = true;
			Col1 = null;
		}
	
		//
		//FORM LOAD
		//
		private void ayuAfiBienes_Load(System.Object sender, System.EventArgs e)
		{
			Text = "Listado de Responsables";
			
			// An exception from loading or formatting is shown in a message box instead of
			// stopping the form.
			try {
				txtBuscar.Text = "";
				FILTRAR();
				FormatGrid();
			} catch (Exception ex) {
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
			}
		}
	
		//
		//GRID SELECT
		//
		private void dgvAyuda_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			DataGridViewRow R = dgvAyuda.CurrentRow;
			// With no current cell the key is ignored, so colum keeps its last value and the panel
			// stays hidden.
			if (dgvAyuda.CurrentCell == null) return;
			int C = dgvAyuda.CurrentCell.ColumnIndex;
			
            // For example, typing A in the nombre column (index 1) stores "1" and shows "A" in the
            // upper-casing box, with the caret placed after it.
            if ((int)e.KeyChar >= 32 & (int)e.KeyChar <= 126) {
				colum = Convert.ToString(C);
				Pn_Buscar.Visible = true;
				txtBuscar.Text = Convert.ToString(e.KeyChar);
				txtBuscar.Focus();
				txtBuscar.SelectionStart = 1;
            }
		}
	
		private void dgvAyuda_CellDoubleClick(System.Object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
		{
			// A RowIndex of -1 means the column header was double-clicked, which selects no row.
			if (e.RowIndex < 0) return;
			DataGridViewRow R = dgvAyuda.Rows[e.RowIndex];
			// Cells[0] is the first column of the SELECT * result.
			MdlVariables.retornoInteger = Convert.ToInt64(R.Cells[0].Value);
			Close();
		}
	
		//
		//REALIZA FILTRADO SEGUN COLUMNA SELECCIONADA
		//
		public void FILTRAR()
		{
			ClsConexion conexion = new ClsConexion();
			string sql;
			var cnBienes = new SqlConnection(MdlVariables.StrCon);
			
			try {
				cnBienes.Open();
				// SELECT * brings every table column; FormatGrid decides which ones are visible.
				sql = "SELECT * FROM afiResponsables";
				// For example, colum "1" and text ANA give WHERE nombre LIKE '%ANA%'. Any other
				// column, or blank text, lists all responsables ordered by id.
				if (Strings.Trim(txtBuscar.Text) != "") {
					switch (colum) {
                        case "0":
                            sql = sql + " WHERE id LIKE @buscar";
                            break;
                        case "1":
                            sql = sql + " WHERE nombre LIKE @buscar";
                            break;
					}
				}
				sql = sql + " ORDER BY id";
				var cmd = new SqlCommand(sql, cnBienes);
				// The trimmed search text is passed as a parameter wrapped in % on both sides,
				// even when no WHERE clause refers to it.
				cmd.Parameters.AddWithValue("@buscar", "%" + Strings.Trim(txtBuscar.Text) + "%");
				var dAdapter = new SqlDataAdapter();
				dAdapter.SelectCommand = cmd;
				var Ds = new DataSet();
				dAdapter.Fill(Ds);
				
				// Rebinding regenerates the grid's columns, so FormatGrid must follow to hide and
				// relabel them again.
				dgvAyuda.DataSource = Ds.Tables[0];
				FormatGrid();
				
				// Returning focus to the grid lets the next printable key start a new search.
				Pn_Buscar.Visible = false;
				dgvAyuda.Focus();
				
				cnBienes.Close();
			} catch (Exception ex) {
				// Connection, query and layout errors surface only as a message box.
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
			}
		}
	
		private void txtBuscar_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
            // 13 is the carriage return produced by Enter; other keys only edit the search text.
            if (e.KeyChar == 13) {
				FILTRAR();
				Pn_Buscar.Visible = false;
			}
		}
	
		private void dgvAyuda_KeyDown(System.Object sender, System.Windows.Forms.KeyEventArgs e)
		{
			// Enter returns the current row's id and closes the window; Escape closes it returning nothing.
			if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape) {
				// Escape, or Enter with no current row, skips the assignment, so retornoInteger
				// keeps whatever value it already held.
				if (e.KeyCode == Keys.Return && dgvAyuda.CurrentRow != null) {
					DataGridViewRow R = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
					MdlVariables.retornoInteger = Convert.ToInt64(R.Cells[0].Value);
				}
                Close();
			}
		}
	}
}
