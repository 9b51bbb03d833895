using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Metro;
namespace Contabilidad
{
	public partial class FrmParametros : Office2007RibbonForm
	{
		private void ConsultaCuentaContable(DevComponents.DotNetBar.Controls.TextBoxX TEXTBOX)
		{
			if (Operators.CompareString(TEXTBOX.Text.Trim(), "", false) == 0)
				TEXTBOX.Text = "";
			else
			{
				unacuenta.Descripcion = "";
				unacuenta.Cuenta = TEXTBOX.Text;
				unacuenta.Periodo = ParametrosCon.Periodo;
				DevComponents.DotNetBar.SuperTooltipInfo Tooltip;
				if (unacuenta.Leer(4))
				{
					Tooltip = new DevComponents.DotNetBar.SuperTooltipInfo();
					Tooltip.HeaderText = unacuenta.Cuenta;
					Tooltip.BodyText = unacuenta.Descripcion;
					Tooltip.FooterText = "";
					SuperTooltip1.SetSuperTooltip(TEXTBOX, Tooltip);
					TEXTBOX.Tag = TEXTBOX.Text;
				}
				else
				{
					if (Information.IsNothing(TEXTBOX.Tag))
						TEXTBOX.Text = "";
					else
					{
						TEXTBOX.Text = Convert.ToString(TEXTBOX.Tag);
					}
				}
				if (Operators.CompareString(unacuenta.Descripcion, "", false) == 0)
					unacuenta.Descripcion = "No Definida";
				string x = TEXTBOX.Name;
				if (Operators.CompareString(x, Txthonctabruto.Name, false) == 0)
					LblDescCtaBruto.Text = unacuenta.Descripcion;
				else if (Operators.CompareString(x, Txthonctaliquido.Name, false) == 0)
					LblDescCtaLiqui.Text = unacuenta.Descripcion;
				else if (Operators.CompareString(x, Txthonctaretencion.Name, false) == 0)
					LblDescCuentaRente.Text = unacuenta.Descripcion;
			}
		}

		private void Txthonctabruto_Leave(object sender, EventArgs e)
		{
			ConsultaCuentaContable((DevComponents.DotNetBar.Controls.TextBoxX)sender);
		}

		private void Txthonctaretencion_Leave(object sender, EventArgs e)
		{
			ConsultaCuentaContable((DevComponents.DotNetBar.Controls.TextBoxX)sender);
		}

		private void Txthonctaliquido_Leave(object sender, EventArgs e)
		{
			ConsultaCuentaContable((DevComponents.DotNetBar.Controls.TextBoxX)sender);
		}

		private void ButtonX5_Click(object sender, EventArgs e)
		{
			My.MyProject.Forms.FrmImpBSOFTSQL.Show();
			My.MyProject.Forms.FrmImpBSOFTSQL.Activate();
		}

		private void ButtonX6_Click(object sender, EventArgs e)
		{
			My.MyProject.Forms.FrmFoliosUsuario.Show();
			My.MyProject.Forms.FrmFoliosUsuario.Activate();
		}

		private void ButtonX4_Click(object sender, EventArgs e)
		{
			Abrirdiseño(1);
		}

		private void ButtonX7_Click(object sender, EventArgs e)
		{
			Abrirdiseño(2);
		}

		private void ButtonX8_Click(object sender, EventArgs e)
		{
			Abrirdiseño(3);
		}

		private void SuperTabControlPanel8_Click(object sender, EventArgs e)
		{
		}

		private void ButtonX9_Click(object sender, EventArgs e)
		{
			My.MyProject.Forms.FrmGruposIfrs.Show();
			My.MyProject.Forms.FrmGruposIfrs.Activate();
		}

		private void ButtonX10_Click(object sender, EventArgs e)
		{
			My.MyProject.Forms.FrmNotasIfrs.Show();
			My.MyProject.Forms.FrmNotasIfrs.Activate();
		}

		private void bntDiseñoBalanceClas_Click(object sender, EventArgs e)
		{
			abrirDiseñosContabilidad(2);
		}


		private void btnDiseñoEstadoRes_Click(object sender, EventArgs e)
		{
			abrirDiseñosContabilidad(3);
		}

		private void BtnTestDatos_Click(object sender, EventArgs e)
		{
			object per = CmbPeriodoTest.SelectedValue;
			datosDescuadre = ParametrosCon.ValidarDatosTest("Descuadre", Conversions.ToInteger(per));
			datosCuenta = ParametrosCon.ValidarDatosTest("Cuenta", Conversions.ToInteger(per));
			datosCtaCte = ParametrosCon.ValidarDatosTest("CtaCte", Conversions.ToInteger(per));
			datosMarcas = ParametrosCon.ValidarDatosTest("Marcas", Conversions.ToInteger(per));
			datosItem = ParametrosCon.ValidarDatosTest("Item", Conversions.ToInteger(per));
			datosUnineg = ParametrosCon.ValidarDatosTest("Unineg", Conversions.ToInteger(per));
			My.MyProject.Forms.FrmMenuPrincipal.Informe(21, this, null);
		}

		private void CheckCyvCentporDocumento_CheckedChanged(object sender, EventArgs e)
		{
			if (CheckCyvCentporDocumento.Checked) {
				Completa.Enabled = false;

			} else {
				Completa.Enabled = true;
			}
		}

		private void Completa_CheckedChanged(object sender, EventArgs e)
		{
			if (Completa.Checked) {
				CheckCyvCentporDocumento.Enabled = false;

			} else {
				CheckCyvCentporDocumento.Enabled = true;
			}
		}
	}
}
