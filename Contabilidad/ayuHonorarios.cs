/*
 * A lookup window that lists documents from a stored procedure and returns the number of the one
 * chosen. On load it reads its filter values from the dictionary in Tag, queries the database,
 * binds the first result table to the grid and formats it. Typing a printable character on the
 * grid opens a small search box seeded with that character, and Enter there reruns the query.
 * Double-click or Enter on a row stores the row's numero in MdlVariables.retornoInteger and closes
 * the window, so the caller reads the choice after the form is gone. Escape closes it with 0 and
 * an empty retornoString, and F5 clears the search and reloads.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using System.Data.SqlClient;
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace Contabilidad
{
	[DesignerGenerated()]
	public class ayuHonorarios : DevComponents.DotNetBar.Office2007Form
	{
		
		//Form overrides dispose to clean up the component list.
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			// The designer container may be null when no components were registered, so it is only
			// disposed when present.
			if (disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		
		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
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
			this.dgvAyuda.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.dgvAyuda.Dock = System.Windows.Forms.DockStyle.Fill;
			this.dgvAyuda.Location = new System.Drawing.Point(0, 0);
			this.dgvAyuda.Name = "dgvAyuda";
			this.dgvAyuda.ReadOnly = true;
			this.dgvAyuda.Size = new System.Drawing.Size(790, 166);
			this.dgvAyuda.TabIndex = 1;
			//
			//Pn_Buscar
			//
			this.Pn_Buscar.BorderStyle = BorderStyle.Fixed3D;
			this.Pn_Buscar.Controls.Add(this.txtBuscar);
			this.Pn_Buscar.Location = new System.Drawing.Point(105, 12);
			this.Pn_Buscar.Name = "Pn_Buscar";
			this.Pn_Buscar.Size = new System.Drawing.Size(214, 40);
			this.Pn_Buscar.TabIndex = 4;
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
			//ayuDoctos
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(790, 166);
			this.Controls.Add(this.Pn_Buscar);
			this.Controls.Add(this.dgvAyuda);
			this.DoubleBuffered = true;
			this.EnableGlass = false;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.Name = "ayuDoctos";
			this.ShowIcon = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Documentos";
			((System.ComponentModel.ISupportInitialize)this.dgvAyuda).EndInit();
			this.Pn_Buscar.ResumeLayout(false);
			this.Pn_Buscar.PerformLayout();
			this.ResumeLayout(false);
			
		}
		/// <summary>
		/// Backing field for the grid; the property below moves the grid's event handlers whenever
		/// the designer assigns a control.
		/// </summary>
		private DataGridView _dgvAyuda;
		
		internal virtual DataGridView dgvAyuda {
			get
			{
				return _dgvAyuda;
			}
			// Synchronized locks on the form instance while the control is swapped and its
			// handlers rewired.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Handlers are detached from the old grid before the new one is stored and
				// attached afterwards, so each event reaches these methods once and only from the
				// current grid.
				KeyPressEventHandler value1 = new KeyPressEventHandler(dgvAyuda_KeyPress);
				DataGridViewCellEventHandler value2 = new DataGridViewCellEventHandler(dgvAyuda_CellDoubleClick);
				KeyEventHandler value3 = new KeyEventHandler(dgvAyuda_KeyDown);
				if (_dgvAyuda != null) {
					_dgvAyuda.KeyPress -= value1;
					_dgvAyuda.CellDoubleClick -= value2;
					_dgvAyuda.KeyDown -= value3;
				}
				_dgvAyuda = value;
				if (_dgvAyuda != null) {
					_dgvAyuda.KeyPress += value1;
					_dgvAyuda.CellDoubleClick += value2;
					_dgvAyuda.KeyDown += value3;
				}
			}
		}
		
		private Panel _Pn_Buscar;

		internal virtual Panel Pn_Buscar {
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
		
		private TextBox _txtBuscar;
		
		internal virtual TextBox txtBuscar {
			get
			{
				return _txtBuscar;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Same rewiring as the grid: the Enter handling of the search box follows
				// whichever TextBox is assigned.
				KeyPressEventHandler value0 = new KeyPressEventHandler(txtBuscar_KeyPress);
				if (_txtBuscar != null) {
					_txtBuscar.KeyPress -= value0;
				}
				_txtBuscar = value;
				if (_txtBuscar != null) {
					_txtBuscar.KeyPress += value0;
				}
			}
		}
		
		/// <summary>
		/// Name of the grid column that was current when the user started typing; Filtrar only uses
		/// the search text when this is "numero".
		/// </summary>
		string columna;
		Dictionary<string, string> filtro;
		/// <summary>
		/// Read by FormatGrid to choose the rut header; a value that converts to 1 shows
		/// "Proveedor", any other "Cliente".
		/// </summary>
		string tipo_ingreso;
		string periodo;
		string mes;
		string tipo_documento;
		string desde;
		int tipo;
		string rut;
		int origen;
		public ayuHonorarios()
		{
			// Load is hooked before the controls exist, but it fires only when the form is shown,
			// so the caller must set Tag before showing it.
			Load += ayuDoctos_Load;
			InitializeComponent();
		}
		
		
		private void ayuDoctos_Load(System.Object sender, System.EventArgs e)
		{
			this.Text = "LISTADO ";
			txtBuscar.Text = "";
			filtro = new Dictionary<string, string>();
			
			// Tag must hold a Dictionary<string, string> with the keys origen, Tipo_Documento,
			// Periodo, Mes and Rut; a missing key or a non-numeric origen throws here, before any
			// query runs.
			filtro = (Dictionary<string, string>)Tag;
			origen = Conversions.ToInteger(filtro["origen"].ToString());
			tipo_documento = filtro["Tipo_Documento"].ToString();
			periodo = filtro["Periodo"].ToString();
			mes = filtro["Mes"].ToString();
			rut = filtro["Rut"].ToString();
			
			// An empty rut is sent to the procedure as "0" rather than as an empty string.
			if (Operators.CompareString(rut, "", false) == 0)
				rut = Conversions.ToString(0);
			
			Filtrar();
		}
		
		private void FormatGrid()
		{
			try {
				//dejo las configuraciones visuales por default
				DataGridView grdConfigGrilla = dgvAyuda;
				grdConfigGrilla.AllowUserToAddRows = false;
				grdConfigGrilla.AllowUserToDeleteRows = false;
				grdConfigGrilla.AllowUserToOrderColumns = true;
				grdConfigGrilla.AllowUserToResizeRows = false;
				grdConfigGrilla.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige;
				grdConfigGrilla.BackColor = Color.White;
				grdConfigGrilla.BackgroundColor = Color.Lavender;
				grdConfigGrilla.BorderStyle = BorderStyle.None;
				//el borde exterior de la grilla
				grdConfigGrilla.DisplayedRowCount(true);
				grdConfigGrilla.Dock = DockStyle.Fill;
				grdConfigGrilla.Font = new Font("Tahoma", 8f);
				grdConfigGrilla.MultiSelect = false;
				//deja seleccionar una sola celda
				
				grdConfigGrilla.ReadOnly = true;
				grdConfigGrilla.RowHeadersVisible = false;
				//los encabezados de las filas no son visibles
				grdConfigGrilla.RowsDefaultCellStyle.BackColor = Color.LightSteelBlue;
				grdConfigGrilla.SelectionMode = DataGridViewSelectionMode.CellSelect;
				//esto me determina el objeto que se mueve al usar teclas de flecha,  en este caso una celda
				grdConfigGrilla.ShowEditingIcon = false;
				//no carga en las celdas la imagen de lapiz de edicion, si true
				
				grdConfigGrilla = null;
				
				// Every column returned by the query starts hidden, so only the eight columns
				// named below are shown, in display order 1 to 8.
				foreach (DataGridViewColumn Col in dgvAyuda.Columns) {
					//bloquea la columna, nunca ser visible
					Col.Visible = false;
				}
				
				
				// If a named column is absent from the result, the null access throws and the
				// empty catch ends formatting there, leaving later columns hidden.
				DataGridViewColumn column = dgvAyuda.Columns["numero"];
				column.Width = 100;
				column.HeaderText = "N° Documento";
				column.ReadOnly = true;
				column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
				column.DisplayIndex = 1;
				column.Visible = true;
				column = null;
				
				column = dgvAyuda.Columns["fecha_ing"];
				column.Width = 80;
				column.HeaderText = "Fecha Ingreso";
				column.ReadOnly = true;
				column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
				column.DisplayIndex = 2;
				column.Visible = true;
				column.DefaultCellStyle.Format = "dd/MM/yyyy";
				column = null;
				
				column = dgvAyuda.Columns["rut"];
				column.Width = 80;
				if (Conversions.ToDouble(tipo_ingreso) == 1) {
					column.HeaderText = "Proveedor";
				} else {
					column.HeaderText = "Cliente";
				}
				
				column.Visible = true;
				column.DisplayIndex = 3;
				column = null;
				
				column = dgvAyuda.Columns["nomcte"];
				column.Width = 80;
				column.HeaderText = "Nombre";
				column.Visible = true;
				column.DisplayIndex = 4;
				column = null;
				
				column = dgvAyuda.Columns["glosa"];
				column.Width = 200;
				column.HeaderText = "Glosa";
				
				column.Visible = true;
				column.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
				column.DisplayIndex = 5;
				column = null;
				
				column = dgvAyuda.Columns["monto_total"];
				column.Width = 100;
				column.HeaderText = "Bruto";
				column.Visible = true;
				// Shows whole numbers with grouping and no decimals; zero prints as "0" because of
				// the final 0 in the pattern.
				column.DefaultCellStyle.Format = "###,###,###,###,##0";
				column.DisplayIndex = 6;
				column = null;
				
				column = dgvAyuda.Columns["monto_retencion"];
				column.Width = 100;
				column.HeaderText = "Retención";
				column.Visible = true;
				column.DefaultCellStyle.Format = "###,###,###,###,##0";
				column.DisplayIndex = 7;
				column = null;
				
				column = dgvAyuda.Columns["monto_liquido"];
				column.Width = 100;
				column.HeaderText = "Liquido";
				column.Visible = true;
				column.DefaultCellStyle.Format = "###,###,###,###,##0";
				
				column.DisplayIndex = 8;
				column = null;
			} catch (Exception) {
			}
		}
		
		private void dgvAyuda_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (!Information.IsNothing(dgvAyuda.CurrentCell)) {
				// Only printable ASCII (space through '~') opens the search box; Enter, Escape and
				// control keys fall through to KeyDown.
				if (e.KeyChar >= 32 && e.KeyChar <= 126) {
					columna = dgvAyuda.CurrentCell.OwningColumn.Name;
					Pn_Buscar.Visible = true;
					txtBuscar.Text = Conversions.ToString(e.KeyChar);
					txtBuscar.Focus();
					// Putting the caret after the seeded character lets the next keystrokes append
					// to it instead of replacing it.
					txtBuscar.SelectionStart = 1;
				}
			}
		}
		
		private void dgvAyuda_CellDoubleClick(object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
		{
			//retornar en la variable el numero del documento seleccionado
			
			if (e.RowIndex < 0 || e.RowIndex >= dgvAyuda.Rows.Count)
				return;
			DataGridViewRow fi = dgvAyuda.Rows[e.RowIndex];
			//no requiere el Return, Close cierra el fromulario actual
			//la siguiente variable queda lista para recuperar su valor una vez cerrada la ventana actual
			MdlVariables.retornoInteger = Conversions.ToLong(fi.Cells["numero"].Value);
			this.Close();
		}

		public void Filtrar()
		{
			//filtar y mostrar documentos
			
			ClsConexion clsDatos = new ClsConexion();
			
			string strSql;
			SqlConnection Coneccion = new SqlConnection(MdlVariables.StrCon);

			strSql = "";
			
			try {
				//siempre conecta
				Coneccion.Open();
				
				// Stays 0 unless the remembered column is numero, in which case the trimmed search
				// text is sent as @texto.
				object Texto = 0;
				switch (columna) {
					case "numero":
						Texto = txtBuscar.Text.Trim();
						break;
				}
				
				
				// The procedure is called with its six arguments by position, so this order must
				// match the procedure's parameter order.
				strSql = "sp_HonDocumento_Sel_All @origen";
				strSql = strSql + ",@tipo_documento";
				strSql = strSql + ",@mes";
				strSql = strSql + ",@periodo";
				strSql = strSql + ",@rut";
				strSql = strSql + ",@texto";
				
				var da = new SqlDataAdapter(strSql, Coneccion);
				da.SelectCommand.Parameters.AddWithValue("@origen", origen);
				da.SelectCommand.Parameters.AddWithValue("@tipo_documento", tipo_documento);
				da.SelectCommand.Parameters.AddWithValue("@mes", mes);
				da.SelectCommand.Parameters.AddWithValue("@periodo", periodo);
				da.SelectCommand.Parameters.AddWithValue("@rut", rut);
				da.SelectCommand.Parameters.AddWithValue("@texto", Texto);
				
				var ds = new DataSet();
				da.Fill(ds);

				// Only the first result set of the procedure is shown.
				dgvAyuda.DataSource = ds.Tables[0];
				
				//ahora cierro la conexion, ya que la informacion esta cargada en el grid
				Coneccion.Close();

				Pn_Buscar.Visible = false;
				
				//formato a la grilla
				dgvAyuda.Focus();
				// Formatting runs after binding because it looks up columns that exist only once
				// DataSource is set.
				FormatGrid();
				
				
				//SELECCIONA UNA COLUMNA ESPECIFICA al entrar a la grilla
				
				if (dgvAyuda.RowCount >= 1) {
					// Positions the current cell on the first row when the remembered column
					// matches one of these keys.
					switch (columna) {
						case "0":
							dgvAyuda.CurrentCell = dgvAyuda.Rows[0].Cells["numinv"];
							break;
						case "1":
							dgvAyuda.CurrentCell = dgvAyuda.Rows[0].Cells["rutcte"];
							break;
						case "2":
							dgvAyuda.CurrentCell = dgvAyuda.Rows[0].Cells["nomcte"];
							break;
					}
				}
				
	
			} catch (Exception ex) {
				// Any failure while connecting, querying or binding is logged with its stack trace
				// and the window closes.
				MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – ‘{0}’", "Error al Cargar Datos " + ex.Message, Name), ex.StackTrace, true, MessageBoxIcon.Exclamation, "Error Conexión ", true);
				
				this.Close();
			}
		}
		
		private void txtBuscar_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			// Enter in the search box reruns the query with the typed text, then hides the box
			// again.
			if (e.KeyChar == '\r') {
				Filtrar();
				
				Pn_Buscar.Visible = false;
			}
		}

		private void dgvAyuda_KeyDown(System.Object sender, System.Windows.Forms.KeyEventArgs e)
		{
			// For Escape fi is null, so reading its cells throws and the catch below sets the
			// return values to 0 and an empty string, which the caller sees as no selection.
			DataGridViewRow fi = e.KeyCode == Keys.Return ? dgvAyuda.CurrentRow : null;
			if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape) {
				//retornar en la variable el numero del documento
				try {
					//no requiere el Return, Close cierra el fromulario actual
					//la siguiente variable queda lista para recuperar su valor una vez cerrada la ventana actual
					MdlVariables.retornoInteger = Conversions.ToLong(fi.Cells["numero"].Value);
				} catch (Exception) {
					MdlVariables.retornoInteger = 0;
					MdlVariables.retornoString = "";
				}
				
				this.Close();
			}
			if (e.KeyCode == Keys.F5) {
				// Clearing the text before reloading makes a search on numero send an empty @texto
				// instead of the previous search.
				txtBuscar.Text = "";
				Filtrar();
			}
		}
	}
	
}
