using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Runtime.CompilerServices;

using System.Windows.Forms;
using System.Data.SqlClient;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;
using Contabilidad.My;

namespace Contabilidad
{
	public partial class FrmMenuPrincipal : Office2007RibbonForm
	{
		private void FrmMenuPrincipal_FormClosing(object sender, FormClosingEventArgs e)
		{
			if (Conversions.ToDouble(MdlVariables.modoexit) == 1d)
			{
				MdlVariables.modoexit = Conversions.ToString(0);
				e.Cancel = false;
				return;
			}
			if (RibbonControl1.QatLayoutChanged)
			{
				RegistryKey vrs = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\DevComponents\\Ribbon");
				try
				{
					vrs.SetValue(ProductName + "_" + Name, (object)RibbonControl1.QatLayout);
				}
				finally
				{
					vrs.Close();
				}
			}
			if (Application.OpenForms.Count > 1)
			{
				string alerta1 = "";
				int loopTo = Application.OpenForms.Count - 1;
				for (int i = 0; i <= loopTo; i++)
				{
					string nombre = Application.OpenForms[i].Name;
					if (((Operators.CompareString(nombre, Name, false) != 0) & (Operators.CompareString(nombre, MyProject.Forms.BalloonAlert.Name, false) != 0) & (Operators.CompareString(nombre, MyProject.Forms.BalloonInfo.Name, false) != 0)) & (Operators.CompareString(nombre, MyProject.Forms.BalloonError.Name, false) != 0))
					{
						alerta1 = alerta1 + "*" + Application.OpenForms[i].Text + Constants.vbCrLf;
						Application.OpenForms[i].Activate();
					}
				}
				if (Operators.CompareString(alerta1, "", false) != 0)
				{
					string resp = Conversions.ToString(MdlVariables.PreguntaSimple_Msgbox("Existen Ventanas Abiertas: " + Constants.vbCrLf + alerta1 + "¿Desea Cerrar de Todos Modos?", "Confirmar Cierre"));
					if (Conversions.ToDouble(resp) == 6d)
						e.Cancel = false;
					else
					{
						e.Cancel = true;
					}
					return;
				}
			}
			object resp2;
			resp2 = DevComponents.DotNetBar.MessageBoxEx.Show("¿Desea Salir del Sistema de Contabilidad?", "Confirmación", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question);

			if (Conversions.ToDouble(resp2) == 7d)
			{
				e.Cancel = true;
			}
			else
			{
				BackgroundWorkerSensor.Dispose();
				MdlVariables.Log(MdlVariables.dirdellog, string.Format("CIERRE – «{0}»", "Cierre de la Aplicación " + MdlVariables.mi_Servidor + " - " + MdlVariables.server_version), e.CloseReason.ToString(), false, System.Windows.Forms.MessageBoxIcon.Exclamation, "", false);
			}
		}

		private void ButtonItem51_Click(object sender, EventArgs e)
		{
			MyProject.Forms.FrmFoliador.Show();
			MyProject.Forms.FrmFoliador.Activate();
		}

		private void ButtonItem52_Click(object sender, EventArgs e)
		{
			MyProject.Forms.FrmInformeUnidadItem.Show();
			MyProject.Forms.FrmInformeUnidadItem.Activate();
		}

		private void ButtonItem24_Click(object sender, EventArgs e)
		{
			MyProject.Forms.FrmComprobanteApertura.Show();
			MyProject.Forms.FrmComprobanteApertura.Activate();
		}

		private void ButtonItem34_Click(object sender, EventArgs e)
		{
			MyProject.Forms.FrmCentralizacion.Show();
			MyProject.Forms.FrmCentralizacion.Activate();
		}
		private void BtnGeneraComprobante_Click(object sender, EventArgs e)
		{
			MyProject.Forms.FrmCentralizacion.Show();
			MyProject.Forms.FrmCentralizacion.Activate();
		}
		private void Filtrar_Comprobantes()
		{
			BtnImprimir.Visible = false;
			Dictionary<string, string> parametros = new Dictionary<string, string>();
			DateTime FecIni = default, FecFin = default;
			if (CheckFecha.Checked)
			{
				FecIni = dtpFecIniOC.Value;
				FecFin = dtpFecFinOC.Value;
			}
			else if (true == CheckUltMes.Checked)
			{
				FecIni = Microsoft.VisualBasic.DateAndTime.DateSerial(Microsoft.VisualBasic.DateAndTime.Year(DateTime.Now), Microsoft.VisualBasic.DateAndTime.Month(DateTime.Now) + 0, 1);
				FecFin = Microsoft.VisualBasic.DateAndTime.DateSerial(Microsoft.VisualBasic.DateAndTime.Year(DateTime.Now), Microsoft.VisualBasic.DateAndTime.Month(DateTime.Now) + 1, 0);
			}
			else if (true == ChecMesAnterior.Checked)
			{
				FecIni = DateTime.Now;
				FecIni = Microsoft.VisualBasic.DateAndTime.DateAdd(DateInterval.Month, -1, FecIni);
				FecIni = Microsoft.VisualBasic.DateAndTime.DateSerial(Microsoft.VisualBasic.DateAndTime.Year(FecIni), Microsoft.VisualBasic.DateAndTime.Month(FecIni) + 0, 1);
				FecFin = Microsoft.VisualBasic.DateAndTime.DateSerial(Microsoft.VisualBasic.DateAndTime.Year(FecIni), Microsoft.VisualBasic.DateAndTime.Month(FecIni) + 1, 0);
			}
			else if (true == CheckPeriodoAnteriorOC.Checked)
			{
				FecIni = new DateTime(Microsoft.VisualBasic.DateAndTime.Now.Year - 1, 1, 1, 0, 0, 0);
				FecFin = new DateTime(Microsoft.VisualBasic.DateAndTime.Now.Year - 1, 12, 31, 23, 59, 59);
			}
			else if (true == CheckPeriodoActualOC.Checked)
			{
				FecIni = new DateTime(Microsoft.VisualBasic.DateAndTime.Now.Year, 1, 1, 0, 0, 0);
				FecFin = new DateTime(Microsoft.VisualBasic.DateAndTime.Now.Year, 12, 31, 23, 59, 59);
			}
			parametros["num"] = Conversions.ToString(Interaction.IIf(Operators.CompareString(txtNumComprobante.Text, "", false) == 0, "0", txtNumComprobante.Text));
			parametros["FecIni"] = FecIni.ToShortDateString();
			parametros["FecFin"] = FecFin.ToShortDateString();
			parametros["tipo"] = SuperTabItemComprobantes.Tag.ToString();
			parametros["Estado"] = SuperTabItemComprobantes.Tag.ToString();
			if (CmbClasificacion.SelectedIndex == -1)
				CmbClasificacion.SelectedIndex = 0;
			parametros["Clasificacion"] = Conversions.ToString(CmbClasificacion.SelectedIndex);
			parametros["Origen"] = cmbOrigenOC.SelectedValue.ToString();
			parametros["usuario"] = Conversions.ToString(CmbUsuarios.SelectedValue);
			if (ChkCompEliminados.Checked)
			{
				var withBlock = SuperTabItemComprobantes.Tag;
				if (Operators.ConditionalCompareObjectEqual(withBlock, 1, false))
					SuperTabItemComprobantes.Text = "Ingresos Eliminados";
				else if (Operators.ConditionalCompareObjectEqual(withBlock, 2, false))
					SuperTabItemComprobantes.Text = "Egresos Eliminados";
				else if (Operators.ConditionalCompareObjectEqual(withBlock, 3, false))
					SuperTabItemComprobantes.Text = "Traspasos Eliminados";
				parametros["eliminados"] = Conversions.ToString(1);
			}
			else
			{
				var withBlock1 = SuperTabItemComprobantes.Tag;
				if (Operators.ConditionalCompareObjectEqual(withBlock1, 1, false))
					SuperTabItemComprobantes.Text = "Ingresos";
				else if (Operators.ConditionalCompareObjectEqual(withBlock1, 2, false))
					SuperTabItemComprobantes.Text = "Egresos";
				else if (Operators.ConditionalCompareObjectEqual(withBlock1, 3, false))
					SuperTabItemComprobantes.Text = "Traspasos";
				parametros["eliminados"] = Conversions.ToString(0);
			}
			DgvListaComprobantes.BackgroundColor = System.Drawing.Color.White;
			LblInfListado.Text = "Cargando Datos Espere un Momento ... ";
			DgvListaComprobantes.DataSource = null;
			DgvListaComprobantes.Columns.Clear();
			Application.DoEvents();
			var dscomprobantes = Comprobantes.ListadoComprobantes(parametros);
			if (dscomprobantes.Tables.Count > 0)
			{
				DgvListaComprobantes.DataSource = dscomprobantes.Tables[0];
				SuperTabItemComprobantes.Visible = true;
				SuperTabControl1.SelectedTab = SuperTabItemComprobantes;
				FormatGridIngresos();
				if (!ChkCompEliminados.Checked)
				{
					DataGridViewCheckBoxColumn fCheckBox = new DataGridViewCheckBoxColumn();
					fCheckBox.HeaderText = "Selección";
					fCheckBox.Name = "check";
					fCheckBox.Width = 80;
					fCheckBox.DisplayIndex = 0;
					DgvListaComprobantes.Columns.Add(fCheckBox);
					BtnImprimir.Visible = true;
				}
			}
			LblInfListado.Text = Strings.Format(DgvListaComprobantes.RowCount, "###,###,###,##0") + " Resultados";
			decimal saldo = default;
			if (DgvListaComprobantes.RowCount > 0)
			{
				DataTable tot = (DataTable)DgvListaComprobantes.DataSource;
				if (!Information.IsNothing(tot))
					saldo = Conversions.ToDecimal(tot.Compute("Sum(debe)", "1=1").ToString());
			}
			if (Parametros.PermitirDecimales)
				TxtTotal_tot.Text = string.Format("{0:N2}", saldo);
			else
			{
				TxtTotal_tot.Text = string.Format("{0:N0}", saldo);
			}
			decimal saldo1 = default;
			if (DgvListaComprobantes.RowCount > 0)
			{
				DataTable tot1 = (DataTable)DgvListaComprobantes.DataSource;
				if (!Information.IsNothing(tot1))
					saldo1 = Conversions.ToDecimal(tot1.Compute("Sum(haber)", "1=1").ToString());
			}
			if (Parametros.PermitirDecimales)
				TxtTotal_Haber.Text = string.Format("{0:N2}", saldo1);
			else
			{
				TxtTotal_Haber.Text = string.Format("{0:N0}", saldo1);
			}
			decimal saldo3 = default;
			if (DgvListaComprobantes.RowCount > 0)
			{
				DataTable tot2 = (DataTable)DgvListaComprobantes.DataSource;
				if (!Information.IsNothing(tot2))
					saldo3 = decimal.Subtract(saldo, saldo1);
			}
			if (Parametros.PermitirDecimales)
				TxtTotal_dif.Text = string.Format("{0:N2}", saldo3);
			else
			{
				TxtTotal_dif.Text = string.Format("{0:N0}", saldo3);
			}
		}
		private void Filtrar_CompraVentas()
		{
			Parametros.Leer();
			if (Conversions.ToDouble(Parametros.aprobacionescompras) == 1d)
			{
				if (Conversions.ToDouble(SuperTabItemCompraVenta.Tag.ToString()) == 1d)
				{
					cmbEstadoAprobacionOrden.Visible = true;
					lblEstadoAprobacionOrden.Visible = true;
					CmbEstadoPagoCyV.Visible = true;
					LabelX86.Visible = true;
				}
				else
				{
					cmbEstadoAprobacionOrden.SelectedIndex = 0;
					cmbEstadoAprobacionOrden.Visible = false;
					lblEstadoAprobacionOrden.Visible = false;
					CmbEstadoPagoCyV.Visible = false;
					LabelX86.Visible = false;
				}
			}
			BtnImprimir.Visible = false;
			Dictionary<string, string> parametros = new Dictionary<string, string>();
			parametros["tipo"] = SuperTabItemCompraVenta.Tag.ToString();
			parametros["periodo"] = Conversions.ToString(TxtAño.Value);
			parametros["mes"] = Conversions.ToString(CmbMes.SelectedIndex + 1);
			parametros["FecIni"] = DtpFecIniCompraVenta.Value.ToShortDateString();
			parametros["FecFin"] = DtpFecFinCompraVenta.Value.ToShortDateString();
			parametros["Estado"] = Conversions.ToString(1);
			parametros["unineg"] = Conversions.ToString(Conversions.ToInteger(CmbUnidadIni.SelectedValue));
			parametros["rut"] = Conversions.ToString(txtRutcteCot.Value);
			parametros["codsii"] = Conversions.ToString(Conversions.ToInteger(CmbCodDoc.SelectedValue));
			parametros["numdoc"] = Conversions.ToString(TxtNDoctoCyV.Value);
			if (CmbUsuario.Visible & !Information.IsNothing(RuntimeHelpers.GetObjectValue(CmbUsuario.SelectedValue)))
				parametros["usuario"] = Conversions.ToString(CmbUsuario.SelectedValue);
			else
			{
				parametros["usuario"] = "0";
			}
			if (true == CheckTodos.Checked)
				parametros["Contabilizado"] = Conversions.ToString(0);
			else if (true == CheckContab.Checked)
				parametros["Contabilizado"] = Conversions.ToString(1);
			else if (true == CheckNoContab.Checked)
				parametros["Contabilizado"] = Conversions.ToString(2);
			else
				parametros["Contabilizado"] = Conversions.ToString(0);
			if (CheckBoxX1Pendientes.Checked)
			{
				parametros["Contabilizado"] = Conversions.ToString(0);
				parametros["pendientes"] = Conversions.ToString(1);
			}
			else
			{
				parametros["pendientes"] = Conversions.ToString(0);
			}
			parametros["porfecdoc"] = Conversions.ToString(Interaction.IIf(CheckporFechaIngreso.Checked, 1, 0));
			if (Conversions.ToDouble(Parametros.aprobacionescompras) == 1d)
			{
				if (Conversions.ToDouble(SuperTabItemCompraVenta.Tag.ToString()) == 1d)
				{
					parametros["ParametroAprobacion"] = Conversions.ToString(1);
					parametros["EstadoAprobacion"] = Conversions.ToString(cmbEstadoAprobacionOrden.SelectedIndex - 1);
				}
				else
				{
					parametros["ParametroAprobacion"] = Conversions.ToString(0);
					parametros["EstadoAprobacion"] = Conversions.ToString(-1);
				}
			}
			else
			{
				parametros["ParametroAprobacion"] = Conversions.ToString(0);
				parametros["EstadoAprobacion"] = Conversions.ToString(-1);
			}
			parametros["diferencia"] = Conversions.ToString(Interaction.IIf(chbDiferencia.Checked, 1, 0));
			DgvListadoCompraVentas.BackgroundColor = System.Drawing.Color.White;
			LblInfoCompraVentas.Text = "Cargando Datos Espere un Momento ... ";
			DgvListadoCompraVentas.DataSource = null;
			DgvListadoCompraVentas.Columns.Clear();
			Application.DoEvents();
			var dsCompraVentas = Comprobantes.ListadoCompraVentas(parametros);
			DataGridViewButtonXColumn btnWeb = new DataGridViewButtonXColumn();
			btnWeb.UseColumnTextForButtonValue = false;
			btnWeb.ImageFixedSize = new Size(19, 19);
			btnWeb.Image = My.Resources.Resources.Invoice24;
			btnWeb.DisplayIndex = 0;
			btnWeb.ColorTable = eButtonColor.Orange;
			btnWeb.Width = 30;
			btnWeb.Name = "BotonWeb";
			btnWeb.HeaderText = "DTE";
			btnWeb.BeforeCellPaint += BtnBeforeCellPaint;

			if (dsCompraVentas.Tables.Count > 0)
			{
				DgvListadoCompraVentas.DataSource = dsCompraVentas.Tables[0];
				SuperTabItemCompraVenta.Visible = true;
				SuperTabControl1.SelectedTab = SuperTabItemCompraVenta;
				FormatGridCompraVentas();
				DgvListadoCompraVentas.Columns.Add(btnWeb);
				if (Conversions.ToInteger(parametros["tipo"]) == 1)
				{
					if (DgvListadoCompraVentas.DataSource is DataTable dt)
					{
						if (dt.Columns.Contains("estadoPago") && dt.Columns.Contains("tipo_documento"))
						{
							foreach (DataRow row in dt.Rows)
							{
								if (!Information.IsDBNull(RuntimeHelpers.GetObjectValue(row["tipo_documento"])))
								{
									int tipoDoc = 0;
									int.TryParse(Conversions.ToString(row["tipo_documento"]), out tipoDoc);
									if (tipoDoc == 60 || tipoDoc == 61)
										row["estadoPago"] = "PAGADO";
								}
							}
						}
						switch (CmbEstadoPagoCyV.SelectedIndex)
						{
							case 0:
								dt.DefaultView.RowFilter = "";
								break;
							case 1:
								dt.DefaultView.RowFilter = "estadoPago = 'NO PAGADO'";
								break;
							case 2:
								dt.DefaultView.RowFilter = "estadoPago = 'PAGADO'";
								break;
						}
					}
				}
			}
			if (CheckBoxX1Pendientes.Checked)
			{
				parametros["Contabilizado"] = Conversions.ToString(0);
				parametros["pendientes"] = Conversions.ToString(1);
				var col = DgvListadoCompraVentas.Columns["num_compro"];
				if (col != null) col.Visible = false;
			}
			else
			{
				parametros["pendientes"] = Conversions.ToString(0);
				var col = DgvListadoCompraVentas.Columns["num_compro"];
				if (col != null) col.Visible = true;
			}

			object monto_afecto, monto_exento, monto_iva, monto_adicional, monto_total, imp_especifico, iva_ret, iva_rec;
			monto_afecto = 0;
			monto_exento = 0;
			monto_iva = 0;
			monto_adicional = 0;
			monto_total = 0;
			imp_especifico = 0;
			iva_ret = 0;
			iva_rec = 0;
			LblInfoCompraVentas.Text = "Calculando Totales ...";
			Application.DoEvents();
			foreach (DataGridViewRow fila in DgvListadoCompraVentas.Rows)
			{
				if (Information.IsDBNull(RuntimeHelpers.GetObjectValue(fila.Cells["libro"].Value)) || Operators.ConditionalCompareObjectEqual(fila.Cells["libro"].Value, "+", false))
				{
					monto_afecto = Operators.AddObject(monto_afecto, fila.Cells["monto_afecto"].Value);
					monto_exento = Operators.AddObject(monto_exento, fila.Cells["monto_exento"].Value);
					monto_iva = Operators.AddObject(monto_iva, fila.Cells["monto_iva"].Value);
					monto_adicional = Operators.AddObject(monto_adicional, fila.Cells["monto_adicional"].Value);
					monto_total = Operators.AddObject(monto_total, fila.Cells["monto_total"].Value);
					imp_especifico = Operators.AddObject(imp_especifico, fila.Cells["imp_especifico"].Value);
					iva_ret = Operators.AddObject(iva_ret, fila.Cells["iva_ret"].Value);
					iva_rec = Operators.AddObject(iva_rec, fila.Cells["iva_rec"].Value);
				}
				else
				{
					monto_afecto = Operators.SubtractObject(monto_afecto, fila.Cells["monto_afecto"].Value);
					monto_exento = Operators.SubtractObject(monto_exento, fila.Cells["monto_exento"].Value);
					monto_iva = Operators.SubtractObject(monto_iva, fila.Cells["monto_iva"].Value);
					monto_adicional = Operators.SubtractObject(monto_adicional, fila.Cells["monto_adicional"].Value);
					monto_total = Operators.SubtractObject(monto_total, fila.Cells["monto_total"].Value);
					imp_especifico = Operators.SubtractObject(imp_especifico, fila.Cells["imp_especifico"].Value);
					iva_ret = Operators.SubtractObject(iva_ret, fila.Cells["iva_ret"].Value);
					iva_rec = Operators.SubtractObject(iva_rec, fila.Cells["iva_rec"].Value);
				}
			}
			int decimales = 0;
			if (Parametros.PermitirDecimales | MdlVariables.panama)
				decimales = 2;
			TxtAfectoCompraVenta.Text = Strings.FormatNumber(RuntimeHelpers.GetObjectValue(monto_afecto),decimales);
			TxtExentoCompraVenta.Text = Strings.FormatNumber(RuntimeHelpers.GetObjectValue(monto_exento), decimales);
			TxtIvaCompraVenta.Text = Strings.FormatNumber(RuntimeHelpers.GetObjectValue(monto_iva), decimales);
			TxtAdicionalCompraVenta.Text = Strings.FormatNumber(RuntimeHelpers.GetObjectValue(monto_adicional), decimales);
			TxtEspecifico.Text = Strings.FormatNumber(RuntimeHelpers.GetObjectValue(imp_especifico), decimales);
			TotalRetenido.Text = Strings.FormatNumber(RuntimeHelpers.GetObjectValue(iva_ret), decimales);
			TotalNorecuperable.Text = Strings.FormatNumber(RuntimeHelpers.GetObjectValue(iva_rec), decimales);
			TxtTotalCompraVenta.Text = Strings.FormatNumber(RuntimeHelpers.GetObjectValue(monto_total), decimales);

			DgvListadoCompraVentas.Tag = 1;

			LblInfoCompraVentas.Text = Strings.Format(DgvListadoCompraVentas.RowCount, "###,###,###,##0") + " Resultados";
			if (MdlVariables.panama == true)
			{
				ClsPanama panama = new ClsPanama(MdlVariables.StrCon);
				panama.Leer();
				LabelX65.Text = panama.IdentificadorUnicoEmp;
				LabelX4.Text = panama.NombreImpuesto;
			}
		}
	}
}
