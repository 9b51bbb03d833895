/*
 * Shows the afiMovimientos records in a read-only pick-list grid and hands the chosen id back
 * through MdlVariables.retornoInteger before closing. The grid shows origin, destination and
 * responsible names looked up from their ids. Loading runs FILTRAR with an empty search box, which
 * binds the full list and lays out the columns through FormatGrid. Typing a printable character in
 * the grid opens the hidden search panel seeded with that character and records the current column
 * in colum. Enter in that box reruns FILTRAR, which filters only when colum is 0 or 1.
 * Double-click or Enter in the grid returns the row's id, while Escape closes without returning
 * one.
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
	public class ayuAfiMovimientos : DevComponents.DotNetBar.Office2007Form {

		private System.ComponentModel.IContainer components;
		/// <summary>
		/// Index of the grid column the user was in when search typing began, kept as a string;
		/// dgvAyuda_KeyPress writes it and FILTRAR's switch reads it, where only "0" and "1" add a
		/// filter.
		/// </summary>
		private string colum;
	
		public ayuAfiMovimientos()
		{
			// Attaching Load here is what triggers the first data load; it fires after
			// construction, once InitializeComponent has built the controls.
			Load += ayuAfiBienes_Load;
			InitializeComponent();
		}
	
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try {
				// Components are released only when disposing is true; base.Dispose sits in
				// finally so the form's own cleanup still runs if that throws.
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
			this.dgvAyuda.Size = new System.Drawing.Size(690, 231);
			this.dgvAyuda.TabIndex = 4;
			//
			//ayuAfiMovimientos
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6, 13);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(690, 231);
			this.Controls.Add(this.Pn_Buscar);
			this.Controls.Add(this.dgvAyuda);
			this.DoubleBuffered = true;
			this.EnableGlass = false;
			this.FlattenMDIBorder = false;
			this.MaximumSize = new System.Drawing.Size(706, 270);
			this.MinimumSize = new System.Drawing.Size(706, 270);
			this.Name = "ayuAfiMovimientos";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Listado de Movimientos";
			this.Pn_Buscar.ResumeLayout(false);
			this.Pn_Buscar.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.dgvAyuda).EndInit();
			this.ResumeLayout(false);
		}
		private System.Windows.Forms.TextBox _txtBuscar;

		/// <summary>
		/// Assigning the text box moves the KeyPress handler from the previous instance to the new
		/// one, so the assignment in InitializeComponent is what connects txtBuscar_KeyPress.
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
		/// Assigning the grid moves its KeyPress, CellDoubleClick and KeyDown handlers to the new
		/// instance; without this assignment path the grid would react to no keys or clicks.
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
		/// Requires dgvAyuda to be bound already: it hides every column, then reveals and labels
		/// the seven named ones. Columns[name] yields null for a missing column, so the following
		/// line throws. Only fechaMovimiento fills leftover width.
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
			Col0.Width = 70;
			Col0.HeaderText = "ID Movimientos";
			Col0.Visible = true;
			Col0 = null;
			DataGridViewColumn Col1 = this.dgvAyuda.Columns["idActivo"];
			Col1.Width = 70;
			Col1.HeaderText = "ID Activo";
			Col1.Visible = true;
			Col1 = null;
			DataGridViewColumn Col2 = this.dgvAyuda.Columns["fechaMovimiento"];
			Col2.Width = 100;
			Col2.HeaderText = "Fecha Movimientos";
			Col2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
			Col2.Visible = true;
			Col2 = null;
			DataGridViewColumn Col3 = this.dgvAyuda.Columns["ubiOrigenDesc"];
			Col3.Width = 70;
			Col3.HeaderText = "Ubicacion Origen";
			Col3.Visible = true;
			Col3 = null;
			DataGridViewColumn Col4 = this.dgvAyuda.Columns["ubiDestinoDesc"];
			Col4.Width = 70;
			Col4.HeaderText = "Ubicacion Destino";
			Col4.Visible = true;
			Col4 = null;

			DataGridViewColumn Col5 = this.dgvAyuda.Columns["cantidadMovida"];
			Col5.Width = 80;
			Col5.HeaderText = "Cantidad Movida";
			Col5.Visible = true;
			Col5 = null;
			DataGridViewColumn Col6 = this.dgvAyuda.Columns["respDesc"];
			Col6.Width = 80;
			Col6.HeaderText = "Responsable";
			Col6.Visible = true;
			Col6 = null;
		}
	
		//
		//FORM LOAD
		//
		private void ayuAfiBienes_Load(System.Object sender, System.EventArgs e)
		{
            Text = "Listado de Movimientos";
            
			// FILTRAR already formats the grid, and FormatGrid then runs once more; an exception
			// from either is shown in a message box instead of stopping the form.
			try {
				// Clearing the box guarantees the unfiltered query, since FILTRAR adds a WHERE
				// clause only for non-blank search text.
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
			// C is -1 when no cell is current; that value is still stored in colum, and FILTRAR
			// then finds no filter case for it.
			int C = dgvAyuda.CurrentCell == null ? -1 : dgvAyuda.CurrentCell.ColumnIndex;
			
            // Only printable ASCII (32 to 126) starts a search. For example, typing 7 in the
            // idActivo column stores "1", shows the panel with "7", and puts the caret after it so
            // further keys append.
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
			// Uses the current row rather than e.RowIndex; Cells[0] is the first column of the
			// bound table, which is M.id in the query's column order.
			if (dgvAyuda.CurrentRow == null) {
				return;
			}
			DataGridViewRow R = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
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
				// The three ISNULL subqueries turn location and responsible ids into names, giving
				// an empty string when no matching row exists.
				sql = "SELECT M.id, M.idActivo, M.fechaMovimiento, ";
				sql = sql + "ISNULL((SELECT nombre FROM afiUbicaciones WHERE id = M.ubicacionOrigen), '') AS ubiOrigenDesc,  ";
				sql = sql + "ISNULL((SELECT nombre FROM afiUbicaciones WHERE id = M.ubicacionDestino), '') AS ubiDestinoDesc, ";
				sql = sql + "ISNULL((SELECT nombre FROM afiResponsables WHERE id = M.responsable), '') AS respDesc, ";
				sql = sql + "cantidadMovida ";
				sql = sql + "FROM afiMovimientos M ";
				// Blank or whitespace-only text, or a colum other than "0" or "1", leaves the
				// query unfiltered. For example, text 12 with colum "0" gives WHERE id LIKE
				// '%12%', matching 12, 112 and 1203.
				if (Strings.Trim(txtBuscar.Text) != "") {
					switch (colum) {
                        case "0":
                            sql = sql + " WHERE id LIKE @buscar";
                            break;
                        case "1":
                            sql = sql + " WHERE idActivo LIKE @buscar";
                            break;
					}
				}
				sql = sql + " ORDER BY id";
				var cmd = new SqlCommand(sql, cnBienes);
				// The search text goes in as a parameter wrapped in % on both sides, and it is
				// added whether or not a WHERE clause uses it.
				cmd.Parameters.AddWithValue("@buscar", "%" + Strings.Trim(txtBuscar.Text) + "%");
				var dAdapter = new SqlDataAdapter();
				dAdapter.SelectCommand = cmd;
				var Ds = new DataSet();
				dAdapter.Fill(Ds);
				
				// Binding Tables[0] replaces the previous result, and the grid regenerates its
				// columns, so FormatGrid must run after it to hide and relabel them again.
				dgvAyuda.DataSource = Ds.Tables[0];
				FormatGrid();
				
				// Hiding the panel and focusing the grid returns keyboard input to the grid, where
				// the next printable key starts a new search.
				Pn_Buscar.Visible = false;
				dgvAyuda.Focus();
				
				cnBienes.Close();
			} catch (Exception ex) {
				// Connection, query and layout errors are reported in a message box rather than
				// thrown to the caller.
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
			// Enter picks the current row and closes; Escape closes leaving the return value untouched.
			if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape) {
				// Enter with no current row behaves like Escape.
				if (e.KeyCode == Keys.Escape || dgvAyuda.CurrentRow == null) {
					Close();
					return;
				}
				DataGridViewRow R = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
                // Reads the id cell by column name.
                MdlVariables.retornoInteger = Convert.ToInt64(R.Cells["id"].Value);
                Close();
			}
		}
	}
}
