/*
 * A lookup dialog that lists the id and descripcion columns of acfBienes in a read-only grid and
 * hands the chosen id back through MdlVariables.retornoInteger. On load it clears the search box,
 * queries every row and then formats the grid. Typing a printable key in the grid opens a search
 * panel seeded with that key and records the current column. Enter in the panel re-queries with a
 * LIKE filter on that column. Double-click or Enter on a row stores its first cell and closes,
 * while Escape closes without storing.
 */
using System;
using System.Data;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;
using System.Drawing;
using DevComponents.DotNetBar;
using System.Data.SqlClient;

namespace Contabilidad
{
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public class ayuBienes : DevComponents.DotNetBar.Office2007Form
	{
		public ayuBienes() : base()
		{
			// The Load handler runs when the form is first shown, after InitializeComponent has
			// built the controls.
			Load += ayuAnalisis_Load;
			InitializeComponent();
		}

		//Form overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing && components != null)
				{
					components.Dispose();
				}
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.TextBox _txtBuscar;

		/// <summary>
		/// The setter moves the KeyPress handler from the old TextBox to the new one, so replacing
		/// the control leaves no handler attached to the old instance.
		/// </summary>
		internal virtual System.Windows.Forms.TextBox txtBuscar
		{
			get
			{
				return _txtBuscar;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				KeyPressEventHandler _txtBuscar_KeyPress = txtBuscar_KeyPress;
				if (_txtBuscar != null)
				{
					_txtBuscar.KeyPress -= _txtBuscar_KeyPress;
				}

				_txtBuscar = value;
				if (_txtBuscar != null)
				{
					_txtBuscar.KeyPress += _txtBuscar_KeyPress;
				}
			}
		}

		private System.Windows.Forms.Panel _Pn_Buscar;

		internal virtual System.Windows.Forms.Panel Pn_Buscar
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
		private System.Windows.Forms.DataGridView _dgvAyuda;

		internal virtual System.Windows.Forms.DataGridView dgvAyuda
		{
			get
			{
				return _dgvAyuda;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// The three grid handlers are detached from the old grid and attached to the new
				// one in the same way as for txtBuscar.
				KeyPressEventHandler _dgvAyuda_KeyPress = dgvAyuda_KeyPress;
				DataGridViewCellEventHandler _dgvAyuda_CellDoubleClick = dgvAyuda_CellDoubleClick;
				KeyEventHandler _dgvAyuda_KeyDown = dgvAyuda_KeyDown;
				if (_dgvAyuda != null)
				{
					_dgvAyuda.KeyPress -= _dgvAyuda_KeyPress;
					_dgvAyuda.CellDoubleClick -= _dgvAyuda_CellDoubleClick;
					_dgvAyuda.KeyDown -= _dgvAyuda_KeyDown;
				}

				_dgvAyuda = value;
				if (_dgvAyuda != null)
				{
					_dgvAyuda.KeyPress += _dgvAyuda_KeyPress;
					_dgvAyuda.CellDoubleClick += _dgvAyuda_CellDoubleClick;
					_dgvAyuda.KeyDown += _dgvAyuda_KeyDown;
				}
			}
		}

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.txtBuscar = new System.Windows.Forms.TextBox();
			this.Pn_Buscar = new System.Windows.Forms.Panel();
			this.dgvAyuda = new System.Windows.Forms.DataGridView();
			this.Pn_Buscar.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.dgvAyuda).BeginInit();
			this.SuspendLayout();
			this.txtBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
			this.txtBuscar.Location = new System.Drawing.Point(7, 8);
			this.txtBuscar.Name = "txtBuscar";
			this.txtBuscar.Size = new System.Drawing.Size(200, 20);
			this.txtBuscar.TabIndex = 0;
			this.Pn_Buscar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.Pn_Buscar.Controls.Add(this.txtBuscar);
			this.Pn_Buscar.Location = new System.Drawing.Point(66, 12);
			this.Pn_Buscar.Name = "Pn_Buscar";
			this.Pn_Buscar.Size = new System.Drawing.Size(214, 40);
			this.Pn_Buscar.TabIndex = 5;
			this.Pn_Buscar.Visible = false;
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
			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(346, 177);
			this.Controls.Add(this.Pn_Buscar);
			this.Controls.Add(this.dgvAyuda);
			this.DoubleBuffered = true;
			this.EnableGlass = false;
			this.FlattenMDIBorder = false;
			this.Name = "ayuBienes";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "ayuBienes";
			this.Pn_Buscar.ResumeLayout(false);
			this.Pn_Buscar.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.dgvAyuda).EndInit();
			this.ResumeLayout(false);
		}

		private void FormatGrid()
		{
			DataGridView Args = dgvAyuda;
			Args.AllowUserToAddRows = false;
			Args.AllowUserToDeleteRows = false;
			Args.AllowUserToOrderColumns = true;
			Args.AllowUserToResizeRows = false;
			Args.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige;
			Args.BackColor = Color.White;
			Args.BackgroundColor = Color.Lavender;
			Args.BorderStyle = BorderStyle.None;
			Args.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			Args.DisplayedRowCount(true);
			Args.Dock = DockStyle.Fill;
			Args.Font = new Font("Tahoma", 8.0f);
			Args.MultiSelect = false;
			Args.ReadOnly = true;
			Args.RowHeadersVisible = false;
			Args.RowsDefaultCellStyle.BackColor = Color.LightSteelBlue;
			Args.SelectionMode = DataGridViewSelectionMode.CellSelect;
			Args.ShowEditingIcon = false;
			// The id and descripcion columns exist only once FILTRAR has bound data, so FormatGrid
			// must run after it; otherwise the name lookup gives no column and setting Width
			// throws inside the Load try block.
			var _with1 = dgvAyuda.Columns["id"];
			_with1.Width = 70;
			_with1.HeaderText = "ID Bien";
			var _with2 = dgvAyuda.Columns["descripcion"];
			_with2.Width = 200;
			_with2.HeaderText = "Descripción";
			_with2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
		}

		private void ayuAnalisis_Load(object sender, EventArgs e)
		{
			this.Text = "Listado de bienes";
			try
			{
				// Empty text makes FILTRAR skip the WHERE clause, so the first load shows every
				// row.
				txtBuscar.Text = "";
				FILTRAR();
				FormatGrid();
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly, null);
			}
		}

		/// <summary>
		/// Holds the grid column index, as a string, that was current when a search started;
		/// FILTRAR uses it to pick the filtered column.
		/// </summary>
		private string colum;
		private void dgvAyuda_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int ColumnaActual = 0;
			if (dgvAyuda.CurrentCell != null) ColumnaActual = dgvAyuda.CurrentCell.ColumnIndex;

			char chrCharCode = e.KeyChar;
			// Only printable ASCII characters (codes 32 to 126) start a search; Enter and Escape
			// are handled in dgvAyuda_KeyDown.
			if (chrCharCode >= 32 & chrCharCode <= 126)
			{
				colum = Conversions.ToString(ColumnaActual);
				Pn_Buscar.Visible = true;
				txtBuscar.Text = Conversions.ToString(e.KeyChar);
				txtBuscar.Focus();
				// The caret is placed after the seeded character so further typing appends to it.
				// For example, typing "M" in column 1 sets colum to "1" and the box to "M".
				txtBuscar.SelectionStart = 1;
			}
		}

		private void dgvAyuda_CellDoubleClick(object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
		{
			DataGridViewRow dgvFila = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];

			// The first cell is the id column as bound by FILTRAR, and it is converted to long.
			MdlVariables.retornoInteger = Conversions.ToLong(dgvFila.Cells[0].Value);
            Close();
		}

		public void FILTRAR()
		{
			ClsConexion clsConexion = new ClsConexion();

			string SQL;

			SqlConnection Cn = new SqlConnection(MdlVariables.StrCon);

			try
			{
				Cn.Open();

				SQL = "SELECT id, descripcion FROM acfBienes";
				if (Strings.Trim(txtBuscar.Text) != "")
				{
					// Any column other than "0" or "1" adds no WHERE, so all rows return. For
					// example, colum "1" with text "MESA" becomes WHERE descripcion LIKE '%MESA%'.
					switch (colum ?? "")
					{
						case "0":
                            SQL = SQL + " WHERE id LIKE @buscar";
							break;
						case "1":
                            SQL = SQL + " WHERE descripcion LIKE @buscar";
							break;
					}
				}

				var Cm = new SqlCommand(SQL, Cn);
				// The parameter is always added, even when the SQL has no WHERE. The surrounding %
				// signs make the match find the text anywhere in the value.
				Cm.Parameters.AddWithValue("@buscar", "%" + Strings.Trim(txtBuscar.Text) + "%");
				SqlDataAdapter SqlAdp = new SqlDataAdapter();
				SqlAdp.SelectCommand = Cm;

                DataSet ds = new DataSet();
				SqlAdp.Fill(ds);

				// The query returns one result set, so Tables[0] holds all fetched rows.
				dgvAyuda.DataSource = ds.Tables[0];
				Pn_Buscar.Visible = false;
				dgvAyuda.Focus();

				Cn.Close();
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly, null);
			}
		}

		private void txtBuscar_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (e.KeyChar == '\r')
			{
				FILTRAR();
				Pn_Buscar.Visible = false;
			}
		}

		private void dgvAyuda_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape)
			{
				// Enter stores the current row only when one exists; Escape closes and leaves
				// retornoInteger as it was.
				if (e.KeyCode == Keys.Return && dgvAyuda.CurrentRow != null)
				{
					DataGridViewRow dgvFila = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];

					MdlVariables.retornoInteger = Conversions.ToLong(dgvFila.Cells[0].Value);
				}
				Close();
			}
		}
	}
}
