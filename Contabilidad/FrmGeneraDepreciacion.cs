/*
 * Collects the inputs for a depreciation run (month, period, a range of asset ids and a business
 * unit) and hands them to a ClsBienes instance, whose GeneraDepreciacion does the work. Load
 * creates the ParametrosCon and unBien fields, reads the configured period, fills the
 * business-unit combo and sets the defaults. Every later handler uses those two fields, so they
 * depend on Load having run first. Clicking an asset box opens the ayuBienes lookup, which returns
 * its choice through MdlVariables.retornoInteger.
 */
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Windows.Forms;

namespace Contabilidad
{
	[DesignerGenerated()]
	public partial class FrmGeneraDepreciacion : Office2007RibbonForm
	{
		public FrmGeneraDepreciacion()
		{
			Load += FrmGeneraDepreciacion_Load;
			InitializeComponent();
		}

		ClsParametrosCon ParametrosCon;
		ClsBienes unBien;

		private void FrmGeneraDepreciacion_Load(object sender, EventArgs e)
		{

			lblnombrefantasia.Text = "<b>" + My.MyProject.Forms.FrmMenuPrincipal.unRegistro.nombrefantasia.ToUpper() + "</b>";
			ParametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
			unBien = new ClsBienes(MdlVariables.StrCon);
			ParametrosCon.Leer();
			TxtPeriodoDepreciacion.Value = ParametrosCon.Periodo;
			CmbMesDepreciacion.SelectedIndex = DateAndTime.Now.Month;
			CargaUNegocios();
			CmbUniNegocioDepreciacion.Text = "TODOS";
			txtBienDesdeDepreciacion.Text = Conversions.ToString(1);
			TxtBienHastaDepreciacion.Text = Conversions.ToString(99999);
		}

		private void CargaUNegocios()
		{
			string strsql = " SELECT 0 AS idunineg,'TODOS' AS descripcion";
			strsql = strsql + " UNION";
			strsql = strsql + " SELECT idUniNeg,convert(varchar,idUniNeg) + ' - ' + descripcion  as descripcion FROM conUnidadNegocio ORDER BY idUniNeg";
			try
			{
				using (var oCon = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon))
				{
					oCon.Open();
					var da = new System.Data.SqlClient.SqlDataAdapter(strsql, oCon);
					var t = new DataTable("Tabla");
					da.Fill(t);
					CmbUniNegocioDepreciacion.DataSource = t;
					CmbUniNegocioDepreciacion.DisplayMember = "descripcion";
					CmbUniNegocioDepreciacion.ValueMember = "idUniNeg";
				}
			}
			catch (Exception ex)
			{
				MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – ‘{0}’", ("al cargar combo" + ex.Message)), Name + " " + ex.StackTrace.ToString(), true, MessageBoxIcon.Warning, "Alerta", true);
			}
		}

		private void txtBienDesdeDepreciacion_Click(object sender, EventArgs e)
		{
			if (Operators.CompareString(txtBienDesdeDepreciacion.Text, "", false) != 0)
			{
				// Resetting to 0 first means that closing the lookup without choosing leaves 0,
				// and the box keeps its old value.
				MdlVariables.retornoInteger = 0L;
				My.MyProject.Forms.ayuBienes.ShowDialog();
				// Disposing the dialog makes the next access through My.MyProject.Forms create a
				// new instance.
				My.MyProject.Forms.ayuBienes.Dispose();
				if (MdlVariables.retornoInteger != 0L)
				{
					txtBienDesdeDepreciacion.Text = Conversions.ToString(MdlVariables.retornoInteger);
					ConsultaDesde();
				}
				else
				{
					return;
				}
			}

		}

		private void ConsultaDesde()
		{
			unBien.Id = Conversions.ToInteger(txtBienDesdeDepreciacion.Text);
			// Bien_Leer looks up the asset by Id. This is the same unBien that procesar later
			// fills with the run's parameters.
			if (Conversions.ToBoolean(unBien.Bien_Leer()))
				txtDescripcionBienD.Text = unBien.Descripcion;
			else
			{
				Interaction.MsgBox("Bien No Existe", MsgBoxStyle.OkOnly, null);
			}
		}

		private void TxtBienHastaDepreciacion_Click(object sender, EventArgs e)
		{
			if (Operators.CompareString(TxtBienHastaDepreciacion.Text, "", false) != 0)
			{
				MdlVariables.retornoInteger = 0L;
				My.MyProject.Forms.ayuBienes.ShowDialog();
				My.MyProject.Forms.ayuBienes.Dispose();
				if (MdlVariables.retornoInteger != 0L)
				{
					TxtBienHastaDepreciacion.Text = Conversions.ToString(MdlVariables.retornoInteger);
					ConsultaHasta();
				}
				else
				{
					return;
				}
			}
		}

		private void ConsultaHasta()
		{
			unBien.Id = Conversions.ToInteger(TxtBienHastaDepreciacion.Text);
			if (Conversions.ToBoolean(unBien.Bien_Leer()))
				TxtDescripcionH.Text = unBien.Descripcion;
			else
			{
				Interaction.MsgBox("Bien No Existe", MsgBoxStyle.OkOnly, null);
			}
		}

		private void ButtonX2_Click(object sender, EventArgs e)
		{
			procesar();
		}

		private void procesar()
		{
			unBien.Mes = CmbMesDepreciacion.SelectedIndex;
			unBien.Periodo = Conversions.ToInteger(TxtPeriodoDepreciacion.Value);
			unBien.BienDesde = Conversions.ToInteger(txtBienDesdeDepreciacion.Text);
			unBien.BienHasta = Conversions.ToInteger(TxtBienHastaDepreciacion.Text);
			unBien.UniNegocio = Conversions.ToInteger(CmbUniNegocioDepreciacion.SelectedValue);
			try
			{
				// Only a true result shows a confirmation, and false shows nothing. The
				// conversions above run before the try, so non-numeric asset text raises its
				// exception outside this handler's catch.
				if (unBien.GeneraDepreciacion())
					Interaction.MsgBox("Datos Guardados", MsgBoxStyle.OkOnly, null);
			}
			catch (Exception ex)
			{
				Interaction.MsgBox("Datos No generados correctamente", MsgBoxStyle.OkOnly, null);
			}
		}

		private void limpiar()
		{
			// Restores the Load defaults from the ParametrosCon read at Load, without reading it
			// again.
			TxtPeriodoDepreciacion.Value = ParametrosCon.Periodo;
			CmbMesDepreciacion.SelectedIndex = DateAndTime.Now.Month;
			CmbUniNegocioDepreciacion.Text = "TODOS";
			txtBienDesdeDepreciacion.Text = Conversions.ToString(1);
			TxtBienHastaDepreciacion.Text = Conversions.ToString(99999);
			txtDescripcionBienD.Text = "";
			TxtDescripcionH.Text = "";
		}

		private void ButtonItem14_Click(object sender, EventArgs e)
		{
			limpiar();
		}
	}
}
