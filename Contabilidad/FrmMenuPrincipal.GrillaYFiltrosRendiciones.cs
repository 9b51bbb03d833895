/*
 * Formats the rendiciones grid, opens lookup dialogs for the filter text boxes, switches which
 * filter controls are enabled, and opens the pending-rendiciones tab. The lookup dialogs return
 * their choice through static fields on MdlVariables (codigocte, retornoInteger, retornoString),
 * which each handler reads after ShowDialog returns. btnRendPendientes_Click resets the shared
 * filtro dictionary and then calls filtrarRendicionesEmitidas, the same method the filter button
 * calls. formatGridRendDetalle looks up columns by name, so it must run after the grid has been
 * given columns with those keys.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using DevComponents.DotNetBar.Controls;

namespace Contabilidad
{
	public partial class FrmMenuPrincipal : global::DevComponents.DotNetBar.Office2007RibbonForm
	{

		/// <summary>
		/// Hides every column and then shows only the named ones, placing them with explicit
		/// DisplayIndex values 1 to 20. A name that is not in the grid returns null from the
		/// Columns indexer, and the next property set throws.
		/// </summary>
		private void formatGridRendDetalle()
		{
			dgvRendiciones.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			dgvRendiciones.ColumnHeadersVisible = true;
			dgvRendiciones.AllowUserToOrderColumns = true;
			dgvRendiciones.AllowUserToResizeRows = false;
			dgvRendiciones.AllowUserToResizeColumns = true;
			dgvRendiciones.ScrollBars = ScrollBars.Both;
			dgvRendiciones.BorderStyle = BorderStyle.FixedSingle;
			dgvRendiciones.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			dgvRendiciones.DisplayedRowCount(true);
			dgvRendiciones.Font = new Font("Tahoma", 8.0f);
			dgvRendiciones.MultiSelect = false;
			dgvRendiciones.RowHeadersVisible = false;
			dgvRendiciones.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
			dgvRendiciones.BackgroundColor = Color.White;
			dgvRendiciones.AllowUserToAddRows = false;
			// Hiding everything first means any column from the data source that is not named
			// below stays hidden.
			foreach (DataGridViewColumn c in dgvRendiciones.Columns)
				c.Visible = false;
			dgvRendiciones.AutoResizeColumnHeadersHeight();
			// Replaces the shared Parametros field with freshly read values on every call.
			// txtCuentaRend_ButtonCustomClick later reads Periodo from this field.
			Parametros = new ClsParametrosCon(MdlVariables.StrCon);
			Parametros.Leer();
			// Sets the Monto format: with decimals disallowed, 1234.5 shows as 1,235 under N0;
			// otherwise it shows as 1,234.50 under N2. Separators follow the current culture.
			string decimales = "N0";
			if (Parametros.PermitirDecimales)
				decimales = "N2";
			DataGridViewColumn with_1 = dgvRendiciones.Columns["codigo"];
			with_1.Width = 50;
			with_1.HeaderText = "NºRend.";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = true;
			with_1.DisplayIndex = 1;
			with_1 = dgvRendiciones.Columns["linea"];
			with_1.Width = 20;
			with_1.HeaderText = "#";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = true;
			with_1.DisplayIndex = 2;
			with_1 = dgvRendiciones.Columns["nomTipoDoc"];
			with_1.Width = 150;
			with_1.HeaderText = "Tipo Doc.";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = true;
			with_1.DisplayIndex = 3;
			with_1 = dgvRendiciones.Columns["fecha"];
			with_1.Width = 70;
			with_1.HeaderText = "Fecha";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
			with_1.Visible = false;
			// The quoted slashes are printed literally, so dates show as dd/MM/yyyy even where the
			// culture's date separator differs.
			with_1.DefaultCellStyle.Format = "dd'/'MM'/'yyyy";
			with_1.DisplayIndex = 4;
			with_1.Visible = true;
			with_1 = dgvRendiciones.Columns["numdoc"];
			with_1.Width = 75;
			with_1.HeaderText = "NºDoc.";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
			with_1.Visible = true;
			with_1.DisplayIndex = 5;
			with_1 = dgvRendiciones.Columns["rutdoc"];
			with_1.Width = 70;
			with_1.HeaderText = "Rut Doc.";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = true;
			with_1.DisplayIndex = 6;
			with_1 = dgvRendiciones.Columns["nomcte"];
			// Nom. Cte. and Concepto both use Fill, so they share the width left over by the fixed
			// columns and never drop below 80 pixels.
			with_1.MinimumWidth = 80;
			with_1.HeaderText = "Nom. Cte.";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
			with_1.Visible = true;
			with_1.DisplayIndex = 7;
			with_1 = dgvRendiciones.Columns["nomConcepto"];
			with_1.MinimumWidth = 80;
			with_1.HeaderText = "Concepto";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
			with_1.Visible = true;
			with_1.DisplayIndex = 8;
			with_1 = dgvRendiciones.Columns["nomUninegocio"];
			with_1.Width = 150;
			with_1.HeaderText = "Uni. Negocio";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = true;
			with_1.DisplayIndex = 9;
			with_1 = dgvRendiciones.Columns["nomItem"];
			with_1.Width = 150;
			with_1.HeaderText = "Item";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = true;
			with_1.DisplayIndex = 10;
			with_1 = dgvRendiciones.Columns["monto"];
			with_1.Width = 80;
			with_1.HeaderText = "Monto";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
			with_1.Visible = true;
			with_1.DefaultCellStyle.Format = decimales;
			with_1.DisplayIndex = 11;
			with_1 = dgvRendiciones.Columns["cuenta"];
			with_1.Width = 90;
			with_1.HeaderText = "Cuenta";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
			with_1.Visible = true;
			with_1.DisplayIndex = 12;
			with_1 = dgvRendiciones.Columns["descripcioncuenta"];
			with_1.Width = 200;
			with_1.HeaderText = "Nom. Cuenta";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = true;
			with_1.DisplayIndex = 13;
			with_1 = dgvRendiciones.Columns["tipoestado"];
			with_1.Width = 75;
			with_1.HeaderText = "Estado";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = true;
			with_1.DisplayIndex = 14;
			// This and the columns after it stay hidden except loging. Their values remain in each
			// row beside the visible name columns.
			with_1 = dgvRendiciones.Columns["estado"];
			with_1.Width = 90;
			with_1.HeaderText = "Estado";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = false;
			with_1.DisplayIndex = 15;
			with_1 = dgvRendiciones.Columns["tipodoc"];
			with_1.Width = 100;
			with_1.HeaderText = "TipoDoc";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = false;
			with_1.DisplayIndex = 16;
			with_1 = dgvRendiciones.Columns["concepto"];
			with_1.Width = 100;
			with_1.HeaderText = "CodConcepto";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = false;
			with_1.DisplayIndex = 17;
			with_1 = dgvRendiciones.Columns["uninegocio"];
			with_1.Width = 100;
			with_1.HeaderText = "uninegocio";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = false;
			with_1.DisplayIndex = 18;
			with_1 = dgvRendiciones.Columns["item"];
			with_1.Width = 100;
			with_1.HeaderText = "item";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = false;
			with_1.DisplayIndex = 19;
			with_1 = dgvRendiciones.Columns["loging"];
			with_1.Width = 100;
			with_1.HeaderText = "Usuario";
			with_1.ReadOnly = true;
			with_1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			with_1.Visible = true;
			with_1.DisplayIndex = 20;
		}

		private void btnFiltrarRend_Click(object sender, EventArgs e)
		{
			filtrarRendicionesEmitidas();
		}

		private void txtRutRend_ButtonCustomClick(object sender, EventArgs e)
		{
			// Cleared first so a code left by an earlier lookup is not applied again if this
			// dialog returns nothing. In the first branch, ayuClientes is expected to set
			// codigocte itself. In the other branch, the code is copied from the dialog's Codigo.
			MdlVariables.codigocte = null;
			if (MdlVariables.panama)
			{
				var x = new ayuClientes();
				x.ShowDialog();
			}
			else
			{
				PeldarexAyudantes.AyuClientes x = new PeldarexAyudantes.AyuClientes(MdlVariables.StrCon, unRegistro.nombrefantasia.ToUpper(), PeldarexAyudantes.AyuClientes.enumTipoBusqueda.ambos);
				x.ShowDialog();
				MdlVariables.codigocte = x.Codigo;
			}
			// Processes pending window messages left by the closed dialog before the text box is
			// updated.
			Application.DoEvents();
			// && binds tighter than ||, so the text box is left unchanged for an empty code or a
			// numeric code equal to zero, such as "0" or "000". A non-numeric code such as "ABC"
			// is accepted.
			if (string.IsNullOrEmpty(MdlVariables.codigocte) || Versioned.IsNumeric(MdlVariables.codigocte) && Conversion.Val(MdlVariables.codigocte) == 0)
				return;
			txtRutRend.Text = MdlVariables.codigocte;
			txtRutRend.Focus();
		}

		private void txtFondoRend_ButtonCustomClick(object sender, EventArgs e)
		{
			Contabilidad.My.MyProject.Forms.ayuFondos.ShowDialog();
			// The fondo dialog reports through retornoInteger, and only positive values reach the
			// text box.
			if (MdlVariables.retornoInteger > 0L)
				txtFondoRend.Text = Conversions.ToString(MdlVariables.retornoInteger);
		}

		private void txtCuentaRend_ButtonCustomClick(object sender, EventArgs e)
		{
			TextBoxX varTextBoxX = (TextBoxX)sender;
			MdlVariables.retornoString = "";
			// Passes the period and a zero to the account dialog through its Tag. Only the first
			// two of the five slots are filled.
			var argTag1 = new string[5];
			argTag1[0] = Conversions.ToString(Parametros.Periodo);
			argTag1[1] = Conversions.ToString(0);
			Contabilidad.My.MyProject.Forms.ayuPlandeCuenta.Tag = argTag1;
			Contabilidad.My.MyProject.Forms.ayuPlandeCuenta.ShowDialog();
			Contabilidad.My.MyProject.Forms.ayuPlandeCuenta.Dispose();
			Application.DoEvents();
			// Any non-empty retornoString, compared case-sensitively with "", becomes the account
			// filter. It was blanked before the dialog, so an empty value means nothing was
			// chosen.
			if (Operators.CompareString(MdlVariables.retornoString, "", false) != 0)
				txtCuentaRend.Text = MdlVariables.retornoString;
		}

		private void ButtonX12_Click(object sender, EventArgs e)
		{
			SuperTabItemRendiciones.Visible = false;
		}

		private void cmbFiltroRendicion_SelectedIndexChanged(object sender, EventArgs e)
		{
			// Index 0 filters by fondo, so the account, business-unit and item controls are
			// disabled. Any other index reverses this. The two groups are never enabled together.
			if (cmbFiltroRendicion.SelectedIndex == 0)
			{
				txtCuentaRend.Enabled = false;
				cmbUniNegocioRend.Enabled = false;
				cmbItemRend.Enabled = false;
				cmbTipoFondoRend.Enabled = true;
				txtFondoRend.Enabled = true;
			}
			else
			{
				cmbTipoFondoRend.Enabled = false;
				txtFondoRend.Enabled = false;
				txtCuentaRend.Enabled = true;
				cmbUniNegocioRend.Enabled = true;
				cmbItemRend.Enabled = true;
			}
		}

		private void btnRendPendientes_Click(object sender, EventArgs e)
		{
			// Both dates stay at DateTime.MinValue. They are passed to the filter as the
			// culture-formatted text of that value, not the dates set in the pickers below.
			DateTime desde = default, hasta = default;
			// When the tab is already showing with tag "2", the user is only switched to it, which
			// keeps its current filters and rows. Because & evaluates both sides, Tag must be
			// non-null even when the tab is hidden.
			if (SuperTabItemRendiciones.Visible & SuperTabItemRendiciones.Tag.ToString() == "2")
				SuperTabControl1.SelectedTab = SuperTabItemRendiciones;
			else
			{
				cargaComboTipoFondoRendiciones();
				cargaComboUniNegocioRend();
				CargaItem();
				dtpFecIniFondo.Value = DateAndTime.Now.Date;
				dtpFecFinFondo.Value = DateAndTime.Now.Date;
				chkFecRangoFondo.Checked = false;
				// Stores the int 2, whose ToString gives "2" and matches the check above on the
				// next click.
				SuperTabItemRendiciones.Tag = 2;
				SuperTabItemRendiciones.Text = "Rendiciones Pendientes";
				chkHoyFondos.Checked = true;
				SuperTabItemRendiciones.Visible = true;
				// Rebuilds every filter key from scratch, so no value from an earlier search
				// carries over. Every key is "0" except estado, which is "-1".
				filtro.Clear();
				filtro["fecIni"] = Conversions.ToString(desde);
				filtro["fecFin"] = Conversions.ToString(hasta);
				filtro["rut"] = Conversions.ToString(0);
				filtro["fondo"] = Conversions.ToString(0);
				filtro["tipofondo"] = Conversions.ToString(0);
				filtro["estadoConta"] = Conversions.ToString(0);
				filtro["estado"] = Conversions.ToString(-1);
				filtro["cuenta"] = Conversions.ToString(0);
				filtro["uninegocio"] = Conversions.ToString(0);
				filtro["item"] = Conversions.ToString(0);
				// Setting index 0 raises cmbFiltroRendicion_SelectedIndexChanged only if the index
				// actually changes. Either way, the fondo controls end up enabled.
				cmbFiltroRendicion.SelectedIndex = 0;
				cmbContaRend.SelectedIndex = 0;
				// Runs the same filter as the Filtrar button, using the freshly reset dictionary.
				filtrarRendicionesEmitidas();
			}
		}
	}
}
