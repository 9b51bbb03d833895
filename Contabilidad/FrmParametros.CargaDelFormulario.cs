/*
 * Fills the parameters form when it loads. It creates ParametrosCon, unacuenta and ParametrosRend
 * on the shared connection string and copies each stored setting into its control. It then fills
 * the user, document, branch and printer lists from the database and the local printers. With the
 * lists in place it applies the ParametrosRend choices and the INI defaults, adds account tooltips
 * to the text boxes of two tab panels, and locks the code-length inputs when accounts already
 * exist. It shows the Panama tab only when that module flag is set. The objects and Ini created
 * here are the same ones the save handler later writes back.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace Contabilidad
{
    public partial class FrmParametros : DevComponents.DotNetBar.Office2007RibbonForm
    {
        /// <summary>
        /// Runs on Load, wired in the constructor. Everything inside the ParametrosCon.Leer() block
        /// is skipped when Leer returns false, which leaves those controls at their designer
        /// values. The lists, tooltips and INI defaults further down still load in that case.
        /// </summary>
        private void FrmParametros_Load(object sender, System.EventArgs e)
        {
            // The company name is upper-cased and wrapped in <b> tags, which DotNetBar text markup
            // renders as bold.
            lblnombrefantasia.Text = "<b>" + Contabilidad.My.MyProject.Forms.FrmMenuPrincipal.unRegistro.nombrefantasia.ToUpper() + "</b>";
            SuperTabControl1.SelectedTabIndex = 0;
            // These three objects live in form fields and btn_Grabar_Click reuses them, so saving
            // depends on this handler having run first.
            ParametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
            unacuenta = new ClsPlandeCuentas(MdlVariables.StrCon);
            ParametrosRend = new ClsParametrosRend(MdlVariables.StrCon);
            if (ParametrosCon.Leer())
            {
                TxtAño.Text = Conversions.ToString(ParametrosCon.Periodo);
                // Mes is 1-based and the month list is 0-based, so Mes 3 selects index 2, and
                // btn_Grabar_Click adds the 1 back. The checked context makes an overflowing
                // subtraction throw instead of wrapping.
                CmbMes.SelectedIndex = checked(ParametrosCon.Mes - 1);
                DTPFecha.Text = Conversions.ToString(ParametrosCon.Fecha);
                // Only a FechaFija equal to 1 ticks the date picker's check box; any other value
                // leaves it unticked.
                DTPFecha.Checked = Conversions.ToBoolean(Interaction.IIf(ParametrosCon.FechaFija == (Conversions.ToDouble("1")), true, 0));
                txtLargoClase.Text = Conversions.ToString(ParametrosCon.Largo_cla);
                txtLargoSubClase.Text = Conversions.ToString(ParametrosCon.Largo_sub);
                txtLargoImputacion.Text = Conversions.ToString(ParametrosCon.Largo_cta);
                txtLargoClaseIFRS.Text = Conversions.ToString(ParametrosCon.Largo_cla_IFRS);
                txtLargoSubClaseIFRS.Text = Conversions.ToString(ParametrosCon.Largo_sub_IFRS);
                txtLargoImputacionIFRS.Text = Conversions.ToString(ParametrosCon.Largo_cta_IFRS);
                // These six length inputs take the integer directly through Value, unlike the six
                // boxes above, which receive string conversions.
                txtLargoClaseClas.Value = ParametrosCon.Largo_Cla_Clas;
                txtLargoSubClaseClas.Value = ParametrosCon.Largo_Sub_Clas;
                txtLargoImputacionClas.Value = ParametrosCon.Largo_Cta_Clas;
                txtLargoClaseResul.Value = ParametrosCon.Largo_Cla_Resul;
                txtLargoSubClaseResul.Value = ParametrosCon.Largo_Sub_Resul;
                txtLargoImputacionResul.Value = ParametrosCon.Largo_Cta_Resul;

                this.TxtAfeDefCompra.Text = ParametrosCon.Afedefcompra;
                this.TxtExeDefCompra.Text = ParametrosCon.Exedefcompra;
                this.TxtIvaDefCompra.Text = ParametrosCon.Ivadefcompra;
                this.TxtAdiDefCompra.Text = ParametrosCon.Adidefcompra;
                this.TxtEspDefCompra.Text = ParametrosCon.Espdefcompra;
                this.TxtRetDefCompra.Text = ParametrosCon.Retdefcompra;
                this.TxtRecDefCompra.Text = ParametrosCon.Recdefcompra;
                this.TxtTotDefCompra.Text = ParametrosCon.TotDefcompra;

                TxtAfeDefVenta.Text = ParametrosCon.Afedefventa;
                TxtExeDefVenta.Text = ParametrosCon.Exedefventa;
                TxtIvaDefVenta.Text = ParametrosCon.Ivadefventa;
                TxtAdiDefVenta.Text = ParametrosCon.Adidefventa;
                TxtEspDefVenta.Text = ParametrosCon.Espdefventa;
                TxtRetDefVenta.Text = ParametrosCon.Retdefventa;
                TxtRecDefVenta.Text = ParametrosCon.Recdefventa;
                TxtTotDefVenta.Text = ParametrosCon.TotDefventa;
                TxtTotBolDefVenta.Text = ParametrosCon.TotBolDefventa;

                Txthonctabruto.Text = ParametrosCon.honctabruto;
                Txthonctaretencion.Text = ParametrosCon.honctaretencion;
                Txthonctaliquido.Text = ParametrosCon.honctaliquido;

                // Each account box also keeps its loaded code in Tag, so the user can edit Text
                // while Tag still holds the value read from storage.
                TxtAfeDefCompra.Tag = ParametrosCon.Afedefcompra;
                TxtExeDefCompra.Tag = ParametrosCon.Exedefcompra;
                TxtIvaDefCompra.Tag = ParametrosCon.Ivadefcompra;
                TxtAdiDefCompra.Tag = ParametrosCon.Adidefcompra;
                TxtEspDefCompra.Tag = ParametrosCon.Espdefcompra;
                TxtRetDefCompra.Tag = ParametrosCon.Retdefcompra;
                TxtRecDefCompra.Tag = ParametrosCon.Recdefcompra;
                TxtTotDefCompra.Tag = ParametrosCon.TotDefcompra;
                TxtAfeDefVenta.Tag = ParametrosCon.Afedefventa;
                TxtExeDefVenta.Tag = ParametrosCon.Exedefventa;
                TxtIvaDefVenta.Tag = ParametrosCon.Ivadefventa;
                TxtAdiDefVenta.Tag = ParametrosCon.Adidefventa;
                TxtEspDefVenta.Tag = ParametrosCon.Espdefventa;
                TxtRetDefVenta.Tag = ParametrosCon.Retdefventa;
                TxtRecDefVenta.Tag = ParametrosCon.Recdefventa;
                TxtTotDefVenta.Tag = ParametrosCon.TotDefventa;
                TxtTotBolDefVenta.Tag = ParametrosCon.TotBolDefventa;

                Txthonctabruto.Tag = ParametrosCon.honctabruto;
                Txthonctaretencion.Tag = ParametrosCon.honctaretencion;
                Txthonctaliquido.Tag = ParametrosCon.honctaliquido;

                RbtncyvIvaConsolidado.Checked = Conversions.ToDouble(ParametrosCon.cyvconiva) == 1;
                RadioButton3.Checked = !(Conversions.ToDouble(ParametrosCon.cyvconiva) == 1);

                // The same pairing applies to Foliacion, which is already numeric: 1 checks
                // RadioButton4 and anything else checks RadioButton5.
                RadioButton4.Checked = ParametrosCon.Foliacion == 1;
                RadioButton5.Checked = !(ParametrosCon.Foliacion == 1);

                TxtAjusteCentralizacion.Text = ParametrosCon.ctacentralizacion;

                // Each flag is stored as a numeric string, and only a value equal to 1 ticks its
                // box; 0 or any other number leaves it clear. btn_Grabar_Click writes these flags
                // back as "1" or "0".
                CheckCredProp.Checked = Conversions.ToBoolean(Interaction.IIf(Conversions.ToDouble(ParametrosCon.cred_proporcional) == 1, true, false));
                CheckSinDerechoCredito.Checked = Conversions.ToBoolean(Interaction.IIf(Conversions.ToDouble(ParametrosCon.sinderechocreditocheck) == 1, true, false));
                CheckCyvCentporDocumento.Checked = Conversions.ToBoolean(Interaction.IIf(Conversions.ToDouble(ParametrosCon.cyvCentporDocumento) == 1, true, false));
                chkCuentas.Checked = Conversions.ToBoolean(Interaction.IIf(Conversions.ToDouble(ParametrosCon.checkCuentasUnegocio) == 1, true, false));
                chkCuentasHonorario.Checked = Conversions.ToBoolean(Interaction.IIf(Conversions.ToDouble(ParametrosCon.checkImpHonorario) == 1, true, false));
                chkAprobacionesCompras.Checked = Conversions.ToBoolean(Interaction.IIf(Conversions.ToDouble(ParametrosCon.aprobacionescompras) == 1, true, false));
                chkNoValidaUniNeg.Checked = Conversions.ToBoolean(Interaction.IIf(Conversions.ToDouble(ParametrosCon.noValidaUniNeg) == 1, true, false));
                // This box mirrors the module-level MdlVariables.recapcha rather than a
                // ParametrosCon field, and btn_Grabar_Click does not write it back.
                chkTokenRecapcha.Checked = Conversions.ToBoolean(Interaction.IIf(MdlVariables.recapcha, true, false));
                // Unlike the flags around it, guardaDirectoImpCV is a bool and is assigned without
                // conversion, as are PermitirDecimales and betaCtaCte below.
                ChkGuardaDirectoImp.Checked = ParametrosCon.guardaDirectoImpCV;
                Completa.Checked = Conversions.ToBoolean(Interaction.IIf(Conversions.ToDouble(ParametrosCon.completa) == 1, true, false));
                CheckBox1.Checked = Conversions.ToBoolean(Interaction.IIf(Conversions.ToDouble(ParametrosCon.corrUsuario) == 1, true, false));
                CheckBoxPreGlosa.Checked = Conversions.ToDouble(ParametrosCon.preglosa) == 1;
                ChkCentralizacionAuto.Checked = Conversions.ToBoolean(Interaction.IIf(Conversions.ToDouble(ParametrosCon.centralizarAuto) == 1, true, false));

                chkBloqueoUnegocio.Checked = Conversions.ToBoolean(Interaction.IIf(ParametrosCon.bloqueoUnegocio == 1, true, false));
                chPermitirDecimales.Checked = ParametrosCon.PermitirDecimales;
                ChkBetaCtaCte.Checked = ParametrosCon.betaCtaCte;
                ChkUbiAuto.Checked = Conversions.ToBoolean(Interaction.IIf(ParametrosCon.UbiAutomatico == 1, true, false));
                ChkMineduc.Checked = Conversions.ToBoolean(Interaction.IIf(ParametrosCon.ActivaMINEDUC == 1, true, false));
                TxtApiKeySBIF.Text = ParametrosCon.ApiKeySbif;

                // Reading ClaveSiiDescifrada may throw. The VB ProjectData calls record and clear
                // the exception, the box keeps whatever text it had, and the rest of the load
                // continues.
                try
                {
                    txtClaveSii.Text = ParametrosCon.ClaveSiiDescifrada;
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                }
            }

            // These fills must run before the code below that selects by value or item.
            // ParametrosRend sets CmbIdUsuarioPagador, and the INI defaults pick a document, a
            // branch and two printers from these lists.
            CargaUsuarios();
            CargarDocumentos();
            CargaLocales();
            Carga_Imp_Loc();

            if (ParametrosRend.Leer())
            {
                ChkManejaAprob.Checked = ParametrosRend.manejoAprobacion;
                // tipoAprobacion is used as a list index, which matches btn_Grabar_Click storing
                // SelectedIndex.
                CmbTipoAprob.SelectedIndex = ParametrosRend.tipoAprobacion;
                CmbIdUsuarioPagador.SelectedValue = ParametrosRend.idUsuarioPagador;
            }

            // The enumerator loop with a Dispose check in finally works like a foreach over the
            // panel's direct child controls; controls nested deeper are not visited.
            IEnumerator enumerator = null;
            try
            {
                enumerator = this.SuperTabControlPanel10.Controls.GetEnumerator();
                while (enumerator.MoveNext())
                {
                    Control current = (Control)enumerator.Current;
                    // Only TextBoxX children are treated as account boxes. Each box's text is
                    // looked up as an account of the current ParametrosCon.Periodo. When
                    // unacuenta.Leer(4) succeeds, the box gets a tooltip with the code and the
                    // account description, and Tag is reset to the text. A box whose lookup fails
                    // gets neither.
                    if (current is DevComponents.DotNetBar.Controls.TextBoxX)
                    {
                        unacuenta.Cuenta = current.Text;
                        unacuenta.Periodo = ParametrosCon.Periodo;
                        if (unacuenta.Leer(4))
                        {
                            DevComponents.DotNetBar.SuperTooltipInfo tooltip = new DevComponents.DotNetBar.SuperTooltipInfo();
                            tooltip.HeaderText = unacuenta.Cuenta;
                            tooltip.BodyText = unacuenta.Descripcion;
                            tooltip.FooterText = "";
                            this.SuperTooltip1.SetSuperTooltip(current, tooltip);
                            current.Tag = current.Text;
                        }
                    }
                }
            }
            finally
            {
                if (enumerator is IDisposable)
                    (enumerator as IDisposable).Dispose();
            }

            // This repeats the tooltip lookup above for the text boxes of SuperTabControlPanel7.
            IEnumerator enumerator2 = null;
            try
            {
                enumerator2 = this.SuperTabControlPanel7.Controls.GetEnumerator();
                while (enumerator2.MoveNext())
                {
                    Control current = (Control)enumerator2.Current;
                    if (current is DevComponents.DotNetBar.Controls.TextBoxX)
                    {
                        unacuenta.Cuenta = current.Text;
                        unacuenta.Periodo = ParametrosCon.Periodo;
                        if (unacuenta.Leer(4))
                        {
                            DevComponents.DotNetBar.SuperTooltipInfo tooltip = new DevComponents.DotNetBar.SuperTooltipInfo();
                            tooltip.HeaderText = unacuenta.Cuenta;
                            tooltip.BodyText = unacuenta.Descripcion;
                            tooltip.FooterText = "";
                            this.SuperTooltip1.SetSuperTooltip(current, tooltip);
                            current.Tag = current.Text;
                        }
                    }
                }
            }
            finally
            {
                if (enumerator2 is IDisposable)
                    (enumerator2 as IDisposable).Dispose();
            }

            // Ini points at the INI file named by MdlVariables.dirini. It must exist before the
            // defaults are read below and before btn_Grabar_Click writes them.
            Ini = new CIniClass();
            Ini.Archivo = MdlVariables.dirini;

            // When unacuenta.Existen(0, 1) is true, the three code-length inputs are disabled, so
            // the lengths loaded above can no longer be changed from this form. The (0, 2) check
            // does the same for the IFRS set.
            if (unacuenta.Existen(0, 1))
            {
                txtLargoClase.Enabled = false;
                txtLargoSubClase.Enabled = false;
                txtLargoImputacion.Enabled = false;
            }

            if (unacuenta.Existen(0, 2))
            {
                txtLargoClaseIFRS.Enabled = false;
                txtLargoSubClaseIFRS.Enabled = false;
                txtLargoImputacionIFRS.Enabled = false;
            }

            ConsultaCuentaContable(Txthonctaretencion);
            ConsultaCuentaContable(Txthonctabruto);
            ConsultaCuentaContable(Txthonctaliquido);

            // MdlVariables.panama sets StiPanama's visibility, and that visibility later decides
            // whether btn_Grabar_Click saves the Panama data. When unPanama.Leer() succeeds, the
            // stored tax name also relabels Label58, and Label43 with " Consolidado" appended.
            if (MdlVariables.panama == true)
            {
                StiPanama.Visible = true;
                if (unPanama.Leer() == true)
                {
                    TxbIdentificadorUnicoPer.Text = unPanama.IdentificadorUnicoPer;
                    TxbIdentificadorUnicoEmp.Text = unPanama.IdentificadorUnicoEmp;
                    TxbNombreImpuesto.Text = unPanama.NombreImpuesto;
                    Label58.Text = unPanama.NombreImpuesto;
                    Label43.Text = unPanama.NombreImpuesto + " Consolidado";
                }
            }
            else
                StiPanama.Visible = false;

            var source = new System.Data.DataTable();
            source.Columns.Add("Display");
            source.Columns.Add("Value");
            source.Rows.Add("TODOS", 0);
            int currentYear = DateAndTime.Now.Year;
            int testYear;
            for (testYear = currentYear; testYear >= 2000; testYear = checked(testYear + -1))
                source.Rows.Add(testYear.ToString(), testYear);
            CmbPeriodoTest.DataSource = source;
            CmbPeriodoTest.DisplayMember = "Display";
            CmbPeriodoTest.ValueMember = "Value";
            CmbPeriodoTest.SelectedValue = 0;

            // LeeIni's third argument is the fallback, so a missing DOCUMENTO key selects value 33
            // and a missing SUCURSAL key selects value 1.
            CmbDocumento.SelectedValue = Conversions.ToInteger(Ini.LeeIni("DEFAULT", "DOCUMENTO", "33"));
            CmbCodloc.SelectedValue = Conversions.ToInteger(Ini.LeeIni("DEFAULT", "SUCURSAL", "1"));
            // The printer fallbacks are the first item of each printer list. These lines therefore
            // need Carga_Imp_Loc to have added at least one printer; with an empty list, Items[0]
            // throws.
            Cmb_Imp_Def.SelectedItem = Ini.LeeIni("DEFAULT", "IMPRESORA", Cmb_Imp_Def.Items[0].ToString().Trim());
            CmbImpEtiqueta.SelectedItem = Ini.LeeIni("ACTIVO FIJO", "IMPRESORA_ETIQUETA", CmbImpEtiqueta.Items[0].ToString().Trim());


        }
        /// <summary>
        /// Fills CmbIdUsuarioPagador with the logins of users whose rutcliente equals
        /// MdlVariables.rutempresa, ordered by idUsuario. The combo shows the login and uses
        /// idUsuario as the value. The company id goes in as a query parameter rather than being
        /// concatenated into the SQL text.
        /// </summary>
        private void CargaUsuarios()
        {
            string SQL;
            var SqlConection = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon);
            // Open sits outside the try, so a connection failure propagates to FrmParametros_Load
            // instead of reaching the message box below.
            SqlConection.Open();

            SQL = " SELECT login,idUsuario FROM [PELDAREX].[dbo].[Usuarios]";
            SQL = SQL + " where rutcliente=@rutcliente";
            SQL += " order by  idUsuario asc";
            try
            {
                {
                    var withBlock = new System.Data.SqlClient.SqlDataAdapter(SQL, SqlConection);
                    withBlock.SelectCommand.Parameters.AddWithValue("@rutcliente", MdlVariables.rutempresa);
                    var Tabla = new System.Data.DataTable("usuarios");
                    withBlock.Fill(Tabla);

                    var withBlock1 = CmbIdUsuarioPagador;
                    withBlock1.DataSource = Tabla;
                    withBlock1.DisplayMember = "login";
                    withBlock1.ValueMember = "idUsuario";
                }
            }
            catch (Exception excepcion)
            {
                // A query or binding error shows its message and leaves the combo unbound. The
                // finally closes the connection either way.
                ProjectData.SetProjectError(excepcion);
                MessageBox.Show(excepcion.Message);
                ProjectData.ClearProjectError();
            }
            finally
            {
                if (SqlConection.State == System.Data.ConnectionState.Open)
                    SqlConection.Close();
            }
        }
        /// <summary>
        /// Fills CmbCodloc with branches sorted by nomsuc, showing nomsuc and using codsuc as the
        /// value. This is the value the SUCURSAL INI default selects.
        /// </summary>
        private void CargaLocales()
        {
            string SQL;
            var SqlConection = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon);
            SqlConection.Open();
            SQL = "SELECT nomsuc,codsuc FROM priSucursales ORDER BY nomsuc";
            try
            {
                {
                    var withBlock = new System.Data.SqlClient.SqlDataAdapter(SQL, SqlConection);
                    var Tabla = new System.Data.DataTable("Sucursales");
                    withBlock.Fill(Tabla);

                    var withBlock1 = CmbCodloc;
                    withBlock1.DataSource = Tabla;
                    withBlock1.DisplayMember = "nomsuc";
                    withBlock1.ValueMember = "codsuc";
                }
            }
            catch (Exception excepcion)
            {
                ProjectData.SetProjectError(excepcion);
                MessageBox.Show(excepcion.Message);
                ProjectData.ClearProjectError();
            }
            finally
            {
                if (SqlConection.State == System.Data.ConnectionState.Open)
                    SqlConection.Close();
            }
        }
        /// <summary>
        /// Fills CmbDocumento from VenDocumentos, excluding rows whose grudoc is 1 or 50. It shows
        /// nomdoc with coddoc as the value, then selects the first entry.
        /// </summary>
        private void CargarDocumentos()
        {
            string SQL;
            var SqlConection = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon);
            SqlConection.Open();
            SQL = "SELECT coddoc,nomdoc FROM VenDocumentos WHERE grudoc <> 1 AND grudoc <> 50";

            try
            {
                {
                    var withBlock = new System.Data.SqlClient.SqlDataAdapter(SQL, SqlConection);
                    var Tabla = new System.Data.DataTable("nomdoc");
                    withBlock.Fill(Tabla);

                    var withBlock1 = CmbDocumento;
                    withBlock1.DataSource = Tabla;
                    withBlock1.DisplayMember = "nomdoc";
                    withBlock1.ValueMember = "coddoc";
                    // With an empty result, index 0 does not exist, so this assignment throws into
                    // the catch below, which shows the message.
                    CmbDocumento.SelectedIndex = 0;
                }
            }
            catch (Exception excepcion)
            {
                ProjectData.SetProjectError(excepcion);
                MessageBox.Show(excepcion.Message);
                ProjectData.ClearProjectError();
            }
        }
        /// <summary>
        /// Closes the form without saving; only btn_Grabar_Click writes the settings.
        /// </summary>
        private void btn_Cancelar_Click(object sender, System.EventArgs e)
        {
            Close();
        }
    }
}
