/*
 * Handles the main account fields: loading an account from the client help, validating the RUT,
 * and filling new Chilean accounts from a remote company-lookup service. The service is called
 * with a bearer token, and its JSON is parsed with Newtonsoft.Json. Enter-key handlers fix the
 * field order. Comuna changes drive the region and, in Panama, the corregimiento list. The
 * sucursales and despachos windows receive the account's data through MdlVariables globals set
 * before they open. Listing grids are filled from stored procedures and passed to FrmExportar, and
 * the close handlers use the edicion_rapida and nuevo_registro flags to decide whether to save,
 * what to return in codigocte, and whether to dispose.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Net;
using System.Runtime.CompilerServices;
using System.Text;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Newtonsoft.Json.Linq;
using PrixusAyudantes;

namespace Contabilidad;

public partial class FrmCuentasCorrientes : DevComponents.DotNetBar.Office2007RibbonForm
{
	private void F4CredencialesCliente_KeyDown(object sender, KeyEventArgs e)
	{
		// Only F4 opens the client help. All other keys are ignored.
		if (e.KeyCode != Keys.F4)
		{
			return;
		}
		AyuClientes ayuClientes = new AyuClientes(MdlVariables.StrCon, "", default(AyuClientes.enumTipoBusqueda), "0", null);
		MdlVariables.codigocte = ayuClientes.ShowDialog();
		try
		{
			// The picked code and legal number overwrite MdlVariables and are copied into the
			// fields only when non-empty.
			MdlVariables.codigocte = ayuClientes.Codigo;
			MdlVariables.rutCliente = ayuClientes.NumeroLegal;
			// A fresh Clientes object is created, so the rutcte comparison below is made against a
			// new object.
			unCliente = new Clientes(MdlVariables.StrCon);
			if (pais.Contains("Panama"))
			{
				if (Operators.CompareString(MdlVariables.codigocte, "", TextCompare: false) != 0)
				{
					txtCodigoCte.Text = MdlVariables.codigocte;
				}
				if (Operators.CompareString(MdlVariables.rutCliente, "", TextCompare: false) != 0)
				{
					txtNumLegalCte.Text = MdlVariables.rutCliente;
				}
			}
			else
			{
				if (Operators.CompareString(MdlVariables.codigocte, "", TextCompare: false) != 0)
				{
					txtCodigoCte.Text = MdlVariables.codigocte;
				}
				if (Operators.CompareString(MdlVariables.rutCliente, "", TextCompare: false) != 0)
				{
					txtNumLegalCte.Text = MdlVariables.rutCliente;
				}
			}
			// Consulta runs only when a legal number is present and differs from unCliente.rutcte.
			if (Operators.CompareString(txtNumLegalCte.Text, "", TextCompare: false) != 0 && Operators.CompareString(unCliente.rutcte, txtNumLegalCte.Text, TextCompare: false) != 0)
			{
				Consulta();
			}
		}
		catch (Exception ex)
		{
			// Any error is cleared without a message, so the form keeps whatever was filled before
			// the failure.
			ProjectData.SetProjectError(ex);
			ProjectData.ClearProjectError();
		}
	}

	private void txtRutcte_Leave(object sender, EventArgs e)
	{
	}

	private void txtDigcte_Leave(object sender, EventArgs e)
	{
		// An empty digit sends focus back to the code only when the code is empty as well.
		if (Operators.CompareString(txtDigcte.Text.Trim(), "", TextCompare: false) == 0)
		{
			if (Operators.CompareString(txtCodigoCte.Text.Trim(), "", TextCompare: false) == 0)
			{
				txtCodigoCte.Focus();
			}
		}
		else if (Operators.CompareString(MdlVariables.empresaPais, "56", TextCompare: false) == 0 && !clsUtiles.ValidarRut(txtNumLegalCte.Text, txtDigcte.Text))
		{
			// On an invalid RUT the code is cleared and focused, and no autocompletion runs.
			Interaction.MsgBox("Rut Err\u00f3neo o D\u00edgito Verficador Incorrecto", MsgBoxStyle.Critical, "Error");
			txtCodigoCte.Text = null;
			txtCodigoCte.Focus();
		}
		else
		{
			// Reached when the RUT is valid, or when the company country is not "56".
			AutocompletarDesdeChilePymes();
		}
	}

	private void AutocompletarDesdeChilePymes()
	{
		try
		{
			// Runs only for a non-Panama company whose country is "56", and only when both the
			// number and the digit are present.
			if (MdlVariables.panama || Operators.CompareString(MdlVariables.empresaPais, "56", TextCompare: false) != 0)
			{
				return;
			}
			string text = txtNumLegalCte.Text.Trim();
			string text2 = txtDigcte.Text.Trim();
			if (Operators.CompareString(text, "", TextCompare: false) == 0 || Operators.CompareString(text2, "", TextCompare: false) == 0)
			{
				return;
			}
			Clientes clientes = new Clientes(MdlVariables.StrCon);
			clientes.rutcte = text;
			// Stops when the account already exists locally, or when no token is obtained. Only
			// new accounts are filled, so stored data is never overwritten by the service.
			if (clientes.Leer() || !ParametrosCon.ObtenerToken())
			{
				return;
			}
			string token = MdlVariables.token;
			// Sets TLS 1.2 on ServicePointManager, a process-wide setting that applies to every
			// later request.
			ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
			// The key is the number, a dash and the digit, escaped for the URL path; for example
			// "12345678" and "5" give "12345678-5".
			string text3 = text + "-" + text2;
			System.Net.HttpWebRequest obj = (System.Net.HttpWebRequest)System.Net.WebRequest.Create("https://api2.consultas-empresas.example/chilepymes/consultar/" + Uri.EscapeDataString(text3));
			obj.Headers.Add("Authorization", "Bearer " + token);
			// Times out after 30 seconds. The resulting exception is caught below and logged.
			obj.Timeout = 30000;
			string json;
			using (System.Net.HttpWebResponse httpWebResponse = (System.Net.HttpWebResponse)obj.GetResponse())
			{
				using System.IO.StreamReader streamReader = new System.IO.StreamReader(httpWebResponse.GetResponseStream());
				json = streamReader.ReadToEnd();
			}
			JObject jObject = JObject.Parse(json);
			// Continues only when resultados is a non-empty array, and uses only its first entry.
			if (jObject["resultados"] is not JArray { Count: > 0 } jArray)
			{
				return;
			}
			JObject jObject2 = (JObject)jArray[0];
			// Each field is copied only when its key is present, so missing keys leave the user's
			// text.
			if (jObject2["razon_social"] != null)
			{
				txtNomcte.Text = jObject2["razon_social"].ToString();
			}
			if (jObject2["nombre_fantasia"] != null)
			{
				txtNomFantasia.Text = jObject2["nombre_fantasia"].ToString();
			}
			if (jObject2["giro"] is JObject jObject3)
			{
				// Uses the first activity's description for the giro, and falls back to rubro only
				// when there is no such description.
				if (jObject3["actividades"] is JArray { Count: > 0 } jArray2 && jArray2[0][(object)"descripcion"] != null)
				{
					TxtGircte.Text = jArray2[0][(object)"descripcion"].ToString();
				}
				else if (jObject3["rubro"] != null)
				{
					TxtGircte.Text = jObject3["rubro"].ToString();
				}
			}
			if (jObject2["direccion"] is JObject jObject4)
			{
				if (jObject4["calle"] != null)
				{
					txtDircte.Text = jObject4["calle"].ToString();
				}
				if (jObject4["ciudad"] != null)
				{
					TxtCiudad.Text = jObject4["ciudad"].ToString();
				}
				if (jObject4["region"] != null)
				{
					TxtRegion.Text = jObject4["region"].ToString();
				}
				if (jObject4["comuna"] != null)
				{
					// Matches the comuna by normalized name. A result of -1 leaves the combo's
					// selection as it was.
					int num = BuscarComunaEnCombo(jObject4["comuna"].ToString());
					if (num >= 0)
					{
						CmbComcte.SelectedIndex = num;
					}
				}
			}
			if (jObject2["contacto"] is JObject jObject5)
			{
				if (jObject5["email"] != null)
				{
					txtEmacte.Text = jObject5["email"].ToString();
				}
				if (jObject5["telefono"] != null)
				{
					txtFoncte1.Text = jObject5["telefono"].ToString();
				}
			}
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			Exception ex2 = ex;
			// The failure is written to the log, and the fields filled before it stay as they are.
			MdlVariables.Log(MdlVariables.dirdellog, "Autocompletar ChilePymes: " + ex2.Message, Name + " " + ex2.StackTrace, flagmsg: false, MessageBoxIcon.Asterisk, "Info");
			ProjectData.ClearProjectError();
		}
	}

	private int BuscarComunaEnCombo(string nombreComuna)
	{
		// An empty or null name gives -1 straight away.
		string text = NormalizarNombreComuna(nombreComuna);
		if (Operators.CompareString(text, "", TextCompare: false) == 0)
		{
			return -1;
		}
		// With an empty combo, num is -1 and the loop never runs, so the result is -1.
		int num = checked(CmbComcte.Items.Count - 1);
		for (int i = 0; i <= num; i = checked(i + 1))
		{
			// Compares each item's display text after the same normalization. The first match
			// wins.
			if (Operators.CompareString(NormalizarNombreComuna(CmbComcte.GetItemText(RuntimeHelpers.GetObjectValue(CmbComcte.Items[i]))), text, TextCompare: false) == 0)
			{
				return i;
			}
		}
		return -1;
	}

	private string NormalizarNombreComuna(string texto)
	{
		if (string.IsNullOrEmpty(texto))
		{
			return "";
		}
		// Trims, upper-cases and decomposes the text, then drops the combining marks: " Peñalolén"
		// becomes "PEÑALOLÉN", then N and E with separate marks, then "PENALOLEN". Accents and
		// spacing therefore do not affect the comuna match.
		string text = texto.Trim().ToUpperInvariant().Normalize(NormalizationForm.FormD);
		System.Text.StringBuilder stringBuilder = new System.Text.StringBuilder(text.Length);
		string text2 = text;
		for (int i = 0; i < text2.Length; i = checked(i + 1))
		{
			char c = text2[i];
			if (CharUnicodeInfo.GetUnicodeCategory(c) != UnicodeCategory.NonSpacingMark)
			{
				stringBuilder.Append(c);
			}
		}
		return stringBuilder.ToString();
	}

	private void txtDigcte_KeyDown(object sender, KeyEventArgs e)
	{
		// KeyValue 13 is Enter. The move to the next control is left to clsUtiles.tab.
		if (e.KeyValue == 13)
		{
			clsUtiles.tab(e);
		}
	}

	private void txtDigcte_KeyPress(object sender, KeyPressEventArgs e)
	{
		if (e.KeyChar == '\r')
		{
			// Panama moves on in tab order, while other countries jump to the entry date. Both
			// paths mark the key handled.
			if (pais.Contains("Panama"))
			{
				SendKeys.Send("{TAB}");
				e.Handled = true;
			}
			else
			{
				DTPFecing.Focus();
				e.Handled = true;
			}
		}
	}

	private void txtNumLegal_KeyPress(object sender, KeyPressEventArgs e)
	{
		if (e.KeyChar == '\r')
		{
			// Unlike the Leave handler, which copies only into an empty code, Enter here
			// overwrites the code with the legal number (outside Panama).
			if (!pais.Contains("Panama") && Operators.CompareString(txtNumLegalCte.Text.Trim(), "", TextCompare: false) != 0)
			{
				txtCodigoCte.Text = txtNumLegalCte.Text;
			}
			txtDigcte.Focus();
			e.Handled = true;
		}
	}

	private void btnAyuda_Click(object sender, EventArgs e)
	{
		// Opens the help filtered by the text of lblnombrefantasia.
		AyuClientes ayuClientes = new AyuClientes(MdlVariables.StrCon, lblnombrefantasia.Text, default(AyuClientes.enumTipoBusqueda), "", null);
		ayuClientes.ShowDialog();
		// In Panama, MdlVariables ends up holding the legal number in codigocte and the code in
		// rutCliente. The fields below cross them back, so txtCodigoCte receives the dialog's
		// Codigo.
		if (MdlVariables.panama)
		{
			MdlVariables.codigocte = ayuClientes.NumeroLegal;
			MdlVariables.rutCliente = ayuClientes.Codigo;
		}
		else
		{
			MdlVariables.codigocte = ayuClientes.Codigo;
			MdlVariables.rutCliente = ayuClientes.NumeroLegal;
		}
		// Resets dvPanama to 0 before the account is loaded.
		MdlVariables.dvPanama = 0;
		unCliente = new Clientes(MdlVariables.StrCon);
		if (MdlVariables.panama)
		{
			if (Operators.CompareString(MdlVariables.codigocte, "", TextCompare: false) != 0)
			{
				txtCodigoCte.Text = MdlVariables.rutCliente;
			}
			if (Operators.CompareString(MdlVariables.rutCliente, "", TextCompare: false) != 0)
			{
				txtNumLegalCte.Text = MdlVariables.codigocte;
			}
		}
		else
		{
			if (Operators.CompareString(MdlVariables.codigocte, "", TextCompare: false) != 0)
			{
				txtCodigoCte.Text = MdlVariables.codigocte;
			}
			if (Operators.CompareString(MdlVariables.rutCliente, "", TextCompare: false) != 0)
			{
				txtNumLegalCte.Text = MdlVariables.rutCliente;
			}
		}
		// Consulta runs only for a non-empty code that differs from the fresh unCliente's rutcte.
		if (Operators.CompareString(txtCodigoCte.Text, "", TextCompare: false) != 0 && Operators.CompareString(unCliente.rutcte, txtCodigoCte.Text, TextCompare: false) != 0)
		{
			Consulta();
		}
		if (pais.Contains("Panama"))
		{
			// After a lookup in Panama, the legal number and digit fields are enabled for editing.
			txtNumLegalCte.Enabled = true;
			txtDigcte.Enabled = true;
		}
	}

	private void TxtMaxcred_KeyPress(object sender, KeyPressEventArgs e)
	{
		// When clsUtiles.SoloNumeros returns true the key is dropped. Enter then also queues a
		// Tab.
		if (clsUtiles.SoloNumeros(e.KeyChar))
		{
			e.Handled = true;
		}
		if (e.KeyChar == '\r')
		{
			SendKeys.Send("{TAB}");
			e.Handled = true;
		}
	}

	private void TxtUticred_KeyPress(object sender, KeyPressEventArgs e)
	{
		if (clsUtiles.SoloNumeros(e.KeyChar))
		{
			e.Handled = true;
		}
		if (e.KeyChar == '\r')
		{
			SendKeys.Send("{TAB}");
			e.Handled = true;
		}
	}

	private void TxtDiscred_KeyPress(object sender, KeyPressEventArgs e)
	{
		if (clsUtiles.SoloNumeros(e.KeyChar))
		{
			e.Handled = true;
		}
		if (e.KeyChar == '\r')
		{
			SendKeys.Send("{TAB}");
			e.Handled = true;
		}
	}

	private void CmbStatus_KeyPress(object sender, KeyPressEventArgs e)
	{
		if (e.KeyChar == '\r')
		{
			// Unlike the other handlers, Enter is not marked handled here, so the combo still
			// receives it.
			SendKeys.Send("{TAB}");
		}
	}

	private void DTPFecsta_KeyPress(object sender, KeyPressEventArgs e)
	{
		if (e.KeyChar == '\r')
		{
			SendKeys.Send("{TAB}");
			e.Handled = true;
		}
	}

	private void DTPFecing_KeyPress(object sender, KeyPressEventArgs e)
	{
		if (e.KeyChar == '\r')
		{
			// Enter in the entry date jumps straight to the name field.
			txtNomcte.Focus();
			e.Handled = true;
		}
	}

	private void Evento_KeyPress_Tab_Enter(object sender, KeyPressEventArgs e)
	{
		if (e.KeyChar == '\r')
		{
			SendKeys.Send("{TAB}");
			e.Handled = true;
		}
	}

	private void ButtonItem2_Click(object sender, EventArgs e)
	{
		LimpiarPrincipal();
	}

	private void ButtonItem5_Click(object sender, EventArgs e)
	{
		// The answer is converted to text and then to a number. 6 is the value of
		// MsgBoxResult.Yes, so Borrar runs only on Yes, and the form is cleared only when Borrar
		// returns true.
		string a = Conversions.ToString(Interaction.MsgBox("Está Seguro ?", MsgBoxStyle.YesNo | MsgBoxStyle.Critical | MsgBoxStyle.Question, "Elimina Cliente"));
		if (Conversions.ToDouble(a) == 6.0 && unCliente.Borrar())
		{
			LimpiarPrincipal();
			Interaction.MsgBox("Registro borrado", MsgBoxStyle.Information);
		}
	}

	private void ButtonItem4_Click(object sender, EventArgs e)
	{
		Grabar(mostrar_mensaje: true);
	}

	private void ButtonItem13_Click(object sender, EventArgs e)
	{
		Close();
	}

	private void CmbGrupo1_SelectedIndexChanged(object sender, EventArgs e)
	{
	}

	private void CmbGrupo2_SelectedIndexChanged(object sender, EventArgs e)
	{
	}

	private void ComboBox1_KeyPress(object sender, KeyPressEventArgs e)
	{
		if (e.KeyChar == '\r')
		{
			// Enter selects the second tab (index 1) of TabControl2.
			TabControl2.SelectedTabIndex = 1;
		}
	}

	private void ButtonX1_Click(object sender, EventArgs e)
	{
		// Operators.CompareString treats null as an empty string, so the window opens only when a
		// name has been typed.
		if (Operators.CompareString(txtNomcte.Text, null, TextCompare: false) != 0)
		{
			MdlVariables.txtdircte_G = txtDircte.Text;
			MdlVariables.txtfoncte_G = txtFoncte1.Text;
			MdlVariables.txtfaxcte_G = txtFaxcte1.Text;
			MdlVariables.txtCiudad_G = TxtCiudad.Text;
			MdlVariables.txtrutCliente_G = txtCodigoCte.Text;
			// Conversions.ToInteger turns a null SelectedValue into 0.
			MdlVariables.cmbcomcte_G = Conversions.ToInteger(CmbComcte.SelectedValue);
			// The globals above and these properties must be set before ShowDialog. The title is
			// reset after the window closes.
			My.MyProject.Forms.FrmSucursalesCliente.Owner = this;
			My.MyProject.Forms.FrmSucursalesCliente.StartPosition = FormStartPosition.CenterParent;
			My.MyProject.Forms.FrmSucursalesCliente.Text = "SUCURSALES CLIENTE:" + txtCodigoCte.Text + "-" + txtDigcte.Text + " ( " + txtNomcte.Text + " )";
			My.MyProject.Forms.FrmSucursalesCliente.ShowDialog();
			My.MyProject.Forms.FrmSucursalesCliente.Text = "SUCURSALES";
		}
	}

	private void ButtonX2_Click(object sender, EventArgs e)
	{
		if (Operators.CompareString(txtNomcte.Text, null, TextCompare: false) != 0)
		{
			// Only the account code is passed to the dispatch window, through txtrutCliente_G.
			MdlVariables.txtrutCliente_G = txtCodigoCte.Text;
			My.MyProject.Forms.FrmDirDespacho.Owner = this;
			My.MyProject.Forms.FrmDirDespacho.StartPosition = FormStartPosition.CenterParent;
			My.MyProject.Forms.FrmDirDespacho.Text = "DESPACHOS CLIENTE:" + txtCodigoCte.Text + "-" + txtDigcte.Text + " ( " + txtNomcte.Text + " )";
			My.MyProject.Forms.FrmDirDespacho.ShowDialog();
			My.MyProject.Forms.FrmDirDespacho.Text = "DESPACHOS CLIENTE";
		}
	}

	private void ContextMenuBar1_Enter(object sender, EventArgs e)
	{
	}

	private void ContextMenuBar1_BarDock(object sender, EventArgs e)
	{
	}

	private void ContextMenuBar1_PopupShowing(object sender, EventArgs e)
	{
	}

	private bool CargaRegionComuna(int tipo = 1)
	{
		return false;
	}

	private void CheckBoxX1_CheckedChanged(object sender, EventArgs e)
	{
	}

	private void cmbRegCom_PopupOpen(object sender, EventArgs e)
	{
	}

	private void cmbRegCom_SelectedValueChanged(object sender, EventArgs e)
	{
	}

	private void txtFoncte1_KeyPress(object sender, KeyPressEventArgs e)
	{
		if (e.KeyChar == '\r')
		{
			// Enter in the first phone field moves to the second phone field.
			txtFoncte2.Focus();
			e.Handled = true;
		}
	}

	private void cmbRegCom_KeyPress(object sender, KeyPressEventArgs e)
	{
		if (e.KeyChar == '\r')
		{
			TxtCiudad.Focus();
			e.Handled = true;
		}
	}

	private void cmbRegCom_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
	{
		if (e.KeyCode == Keys.Return)
		{
			TxtCiudad.Focus();
		}
	}

	private void CmbComcte_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
	{
		if (e.KeyCode == Keys.Return)
		{
			// In Panama, Enter moves to the corregimiento list; elsewhere it moves to the city.
			if (MdlVariables.panama)
			{
				CmbCorregimiento.Focus();
			}
			else
			{
				TxtCiudad.Focus();
			}
		}
	}

	private void CmbComcte_SelectedValueChanged(object sender, EventArgs e)
	{
		// Skips the events raised while the combo is bound and before ValueMember is set, when
		// SelectedValue is not yet an Id.
		if (Operators.CompareString(CmbComcte.ValueMember, "", TextCompare: false) != 0)
		{
			unCliente.idcomuna = Conversions.ToString(CmbComcte.SelectedValue);
			if (MdlVariables.panama)
			{
				// The region is looked up from unCliente.idcomuna. In Panama, corregimientos are
				// loaded only when a region is found.
				TxtRegion.Text = unCliente.Region_PorComuna();
				if (Operators.CompareString(TxtRegion.Text, "", TextCompare: false) != 0)
				{
					CargarCorregimiento();
				}
			}
			else
			{
				TxtRegion.Text = unCliente.Region_PorComuna();
			}
		}
	}

	private void CargarCorregimiento()
	{
		string selectCommand = "";
		// Reads from the admin master database, not the company database in StrCon.
		SqlConnection sqlConnection = new SqlConnection(MdlVariables.stringConnectionAdminMaster);
		sqlConnection.Open();
		selectCommand = "SELECT codCiudad, UPPER(ciudad) as Descripcion FROM PriUbicacionesPanama WHERE Region = @region AND Comuna = @comuna ORDER BY ciudad";
		SqlDataAdapter dataAdapter = new SqlDataAdapter(selectCommand, sqlConnection);
		dataAdapter.SelectCommand.Parameters.AddWithValue("@region", TxtRegion.Text);
		// The filter uses the comuna's display text and the region text, not their Ids.
		dataAdapter.SelectCommand.Parameters.AddWithValue("@comuna", CmbComcte.Text);
		DataSet dataSet = new DataSet();
		dataAdapter.Fill(dataSet);
		if (dataSet.Tables[0].Rows.Count > 0)
		{
			// DataSource is set before DisplayMember and ValueMember. When there are no rows, the
			// list is unbound instead.
			CmbCorregimiento.DataSource = dataSet.Tables[0];
			try
			{
				ComboBox cmbCorregimiento = CmbCorregimiento;
				cmbCorregimiento.DisplayMember = "Descripcion";
				cmbCorregimiento.ValueMember = "codCiudad";
				CmbCorregimiento.AutoCompleteMode = AutoCompleteMode.Append;
				CmbCorregimiento.DropDownStyle = ComboBoxStyle.DropDownList;
				CmbCorregimiento.AutoCompleteSource = AutoCompleteSource.ListItems;
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				MessageBox.Show(ex.Message);
				ProjectData.ClearProjectError();
			}
		}
		else
		{
			CmbCorregimiento.DataSource = null;
		}
		sqlConnection.Close();
	}

	private void FrmClientes_FormClosed(object sender, FormClosedEventArgs e)
	{
		// The form is disposed unless it was opened for quick editing. Both flags are then reset,
		// so the next opening starts in normal mode.
		if (!MdlVariables.edicion_rapida)
		{
			Dispose();
		}
		MdlVariables.edicion_rapida = false;
		MdlVariables.nuevo_registro = false;
	}

	private void FrmClientes_FormClosing(object sender, FormClosingEventArgs e)
	{
		if (MdlVariables.edicion_rapida)
		{
			// In quick-edit mode the record is saved without a message before the form closes.
			Grabar(mostrar_mensaje: false);
		}
		else
		{
			MdlVariables.codigocte = "";
		}
		// The net result is that codigocte holds the account code only for a new record, and is
		// empty in every other case.
		if (MdlVariables.nuevo_registro)
		{
			MdlVariables.codigocte = txtCodigoCte.Text;
		}
		else
		{
			MdlVariables.codigocte = "";
		}
	}

	private void TxtCiudad_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
	{
		if (e.KeyCode == Keys.Return)
		{
			// Enter in the city moves to the first phone field.
			txtFoncte1.Focus();
		}
	}

	private void ButtonItem11_Click_1(object sender, EventArgs e)
	{
		// Fills dgvdetalle first. The wait form stays open while the modal export runs and closes
		// after it returns.
		Genera_Grid_Despachos();
		My.MyProject.Forms.FrmWait2.Show();
		GridAExcel("Direcciones de Despacho");
		My.MyProject.Forms.FrmWait2.Close();
	}

	private void ButtonItem12_Click(object sender, EventArgs e)
	{
		Genera_Grid_Contactos();
		My.MyProject.Forms.FrmWait2.Show();
		GridAExcel("Contactos");
		My.MyProject.Forms.FrmWait2.Close();
	}

	private void Genera_Grid_Extendido(int tipo, string rut = "")
	{
		string selectCommand = "";
		SqlConnection sqlConnection = new SqlConnection(MdlVariables.StrCon);
		try
		{
			sqlConnection.Open();
			// With no RUT, the literal range 0 to 999999999 is passed. With a RUT, the same @rut
			// is passed as both bounds. tipo is appended as text.
			selectCommand = ((Operators.CompareString(rut, "", TextCompare: false) == 0) ? ("sp_ConCuentaCorriente_Extendido 0, 999999999, " + Conversions.ToString(tipo)) : ("sp_ConCuentaCorriente_Extendido @rut, @rut, " + Conversions.ToString(tipo)));
			SqlDataAdapter dataAdapter = new SqlDataAdapter(selectCommand, sqlConnection);
			if (Operators.CompareString(rut, "", TextCompare: false) != 0)
			{
				dataAdapter.SelectCommand.Parameters.AddWithValue("@rut", rut);
			}
			DataSet dataSet = new DataSet();
			dataAdapter.Fill(dataSet);
			dgvdetalle.DataSource = dataSet.Tables[0];
			dgvdetalle.Focus();
			DataGridView dataGridView = dgvdetalle;
			int num2 = checked(dataGridView.ColumnCount - 1);
			for (int i = 0; i <= num2; i = checked(i + 1))
			{
				// Headers are column names in upper case with underscores turned into spaces, so
				// "fecha_ingreso" becomes "FECHA INGRESO".
				dataGridView.Columns[i].HeaderText = dataGridView.Columns[i].Name.ToString().ToUpper();
				dataGridView.Columns[i].HeaderText = dataGridView.Columns[i].HeaderText.Replace("_", " ");
			}
			sqlConnection.Close();
			// A tipo outside 1, 2, 3, 4 and 9 keeps whatever file name and title FrmExportar
			// already had.
			switch (tipo)
			{
			case 1:
				My.MyProject.Forms.FrmExportar.archivo = "Archivo_Clientes";
				My.MyProject.Forms.FrmExportar.Text = "Generando Archivo Clientes ...";
				break;
			case 2:
				My.MyProject.Forms.FrmExportar.archivo = "Archivo_Proveedores";
				My.MyProject.Forms.FrmExportar.Text = "Generando Archivo Proveedores ...";
				break;
			case 3:
				My.MyProject.Forms.FrmExportar.archivo = "Archivo_Empleados";
				My.MyProject.Forms.FrmExportar.Text = "Generando Archivo Empleados ...";
				break;
			case 4:
				My.MyProject.Forms.FrmExportar.archivo = "Archivo_Honorarios";
				My.MyProject.Forms.FrmExportar.Text = "Generando Archivo Honorarios ...";
				break;
			case 9:
				My.MyProject.Forms.FrmExportar.archivo = "Archivo_Universales";
				My.MyProject.Forms.FrmExportar.Text = "Generando Archivo Universales ...";
				break;
			}
			My.MyProject.Forms.FrmExportar.dgv = dgvdetalle;
			My.MyProject.Forms.FrmExportar.ShowDialog();
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			Interaction.MsgBox(ex.Message);
			ProjectData.ClearProjectError();
		}
	}

	private void Genera_Grid_Contactos()
	{
		string selectCommand = "";
		oConexion.BDD_("Contabilidad");
		SqlConnection sqlConnection = new SqlConnection(MdlVariables.StrCon);
		try
		{
			sqlConnection.Open();
			// Takes no account filter: fixed arguments list every contact. The export is done
			// afterwards by the caller through GridAExcel.
			selectCommand = "sp_ConCuentaCorriente_Contactos 0, 99999999, 1";
			DataSet dataSet = new DataSet();
			new SqlDataAdapter(selectCommand, sqlConnection).Fill(dataSet);
			dgvdetalle.DataSource = dataSet.Tables[0];
			dgvdetalle.Focus();
			DataGridView dataGridView = dgvdetalle;
			int num2 = checked(dataGridView.ColumnCount - 1);
			for (int i = 0; i <= num2; i = checked(i + 1))
			{
				dataGridView.Columns[i].HeaderText = dataGridView.Columns[i].Name.ToString().ToUpper();
				dataGridView.Columns[i].HeaderText = dataGridView.Columns[i].HeaderText.Replace("_", " ");
			}
			sqlConnection.Close();
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			Interaction.MsgBox(ex.Message);
			ProjectData.ClearProjectError();
		}
	}
}
