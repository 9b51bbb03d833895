/*
 * Saves the parameters form and handles its keyboard flow and its remote printer search.
 * btn_Grabar_Click reloads ParametrosCon and overwrites it from the controls. It then stores the
 * INI defaults, the Panama data when that tab is visible and the ParametrosRend settings, and
 * refreshes the main menu status line. It relies on FrmParametros_Load having created
 * ParametrosCon, ParametrosRend and Ini. Most KeyPress and PreviewKeyDown handlers turn Enter into
 * a move to another field. ButtonX1_Click starts BackgroundWorker1, whose DoWork lists the
 * server's printers over WMI into ds_print, and BackgroundWorker1_ProgressChanged turns its
 * progress codes into wait-form updates and messages.
 */
#pragma warning disable 1591

using System;
using System.Drawing.Printing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public partial class FrmParametros
    {
        /// <summary>
        /// Writes the form back, reversing FrmParametros_Load's mapping. The Leer() call first
        /// refreshes ParametrosCon from storage, so any property not assigned below keeps its
        /// stored value when Grabar runs.
        /// </summary>
        private void btn_Grabar_Click(object sender, global::System.EventArgs e)
        {
            ParametrosCon.Leer();
            ParametrosCon.Largo_cla = txtLargoClase.Value;
            ParametrosCon.Largo_sub = txtLargoSubClase.Value;
            ParametrosCon.Largo_cta = txtLargoImputacion.Value;
            ParametrosCon.Largo_cla_IFRS    = txtLargoClaseIFRS.Value;
            ParametrosCon.Largo_sub_IFRS    = txtLargoSubClaseIFRS.Value;
            ParametrosCon.Largo_cta_IFRS    = txtLargoImputacionIFRS.Value;
            ParametrosCon.Largo_Cla_Clas    = txtLargoClaseClas.Value;
            ParametrosCon.Largo_Sub_Clas    = txtLargoSubClaseClas.Value;
            ParametrosCon.Largo_Cta_Clas    = txtLargoImputacionClas.Value;
            ParametrosCon.Largo_Cla_Resul   = txtLargoClaseResul.Value;
            ParametrosCon.Largo_Sub_Resul   = txtLargoSubClaseResul.Value;
            ParametrosCon.Largo_Cta_Resul   = txtLargoImputacionResul.Value;
            // Periodo comes from the year input's Value. Mes is SelectedIndex + 1, the inverse of
            // the load, so index 2 saves month 3.
            ParametrosCon.Periodo = Conversions.ToInteger(TxtAño.Value.ToString());
            ParametrosCon.Mes = CmbMes.SelectedIndex + 1;
            // The round trip through ToShortDateString and ToDate drops the time of day and keeps
            // only the date.
            ParametrosCon.Fecha = Conversions.ToDate(DTPFecha.Value.ToShortDateString());
            // Flags are written as 1 or 0, as strings where the property is a string, which
            // matches the == 1 tests the load uses.
            ParametrosCon.FechaFija = Conversions.ToInteger(Interaction.IIf(DTPFecha.Checked, 1, 0));
            ParametrosCon.Foliacion = Conversions.ToInteger(Interaction.IIf(RadioButton4.Checked, 1, 0));
            ParametrosCon.Afedefcompra = TxtAfeDefCompra.Text;
            ParametrosCon.Exedefcompra = TxtExeDefCompra.Text;
            ParametrosCon.Ivadefcompra = TxtIvaDefCompra.Text;
            ParametrosCon.Adidefcompra = TxtAdiDefCompra.Text;
            ParametrosCon.Espdefcompra = TxtEspDefCompra.Text;
            ParametrosCon.Retdefcompra = TxtRetDefCompra.Text;
            ParametrosCon.Recdefcompra = TxtRecDefCompra.Text;
            ParametrosCon.TotDefcompra = TxtTotDefCompra.Text;
            ParametrosCon.Afedefventa = TxtAfeDefVenta.Text;
            ParametrosCon.Exedefventa = TxtExeDefVenta.Text;
            ParametrosCon.Ivadefventa = TxtIvaDefVenta.Text;
            ParametrosCon.Adidefventa = TxtAdiDefVenta.Text;
            ParametrosCon.Espdefventa = TxtEspDefVenta.Text;
            ParametrosCon.Retdefventa = TxtRetDefVenta.Text;
            ParametrosCon.Recdefventa = TxtRecDefVenta.Text;
            ParametrosCon.TotDefventa = TxtTotDefVenta.Text;
            ParametrosCon.TotBolDefventa = TxtTotBolDefVenta.Text;
            ParametrosCon.honctabruto = Txthonctabruto.Text;
            ParametrosCon.honctaretencion = Txthonctaretencion.Text;
            ParametrosCon.honctaliquido = Txthonctaliquido.Text;
            ParametrosCon.cyvconiva = Conversions.ToString(Interaction.IIf(RbtncyvIvaConsolidado.Checked, 1, 0));
            ParametrosCon.ctacentralizacion = TxtAjusteCentralizacion.Text;
            ParametrosCon.cred_proporcional = Conversions.ToString(Interaction.IIf(CheckCredProp.Checked, 1, 0));
            ParametrosCon.sinderechocreditocheck = Conversions.ToString(Interaction.IIf(CheckSinDerechoCredito.Checked, 1, 0));
            ParametrosCon.cyvCentporDocumento = Conversions.ToString(Interaction.IIf(CheckCyvCentporDocumento.Checked, 1, 0));
            ParametrosCon.completa = Conversions.ToString(Interaction.IIf(Completa.Checked, 1, 0));
            ParametrosCon.corrUsuario = Conversions.ToString(Interaction.IIf(CheckBox1.Checked, 1, 0));            
            ParametrosCon.aprobacionescompras = Conversions.ToString(Interaction.IIf(chkAprobacionesCompras.Checked, 1, 0));            
            ParametrosCon.noValidaUniNeg = Conversions.ToString(Interaction.IIf(chkNoValidaUniNeg.Checked, 1, 0));
            ParametrosCon.preglosa = Conversions.ToString(Interaction.IIf(CheckBoxPreGlosa.Checked, 1, 0));
            ParametrosCon.checkCuentasUnegocio = Conversions.ToString(Interaction.IIf(chkCuentas.Checked, 1, 0));
            ParametrosCon.checkImpHonorario = Conversions.ToString(Interaction.IIf(chkCuentasHonorario.Checked, 1, 0));
            ParametrosCon.PermitirDecimales = chPermitirDecimales.Checked;
            ParametrosCon.guardaDirectoImpCV = ChkGuardaDirectoImp.Checked;
            ParametrosCon.centralizarAuto  = Conversions.ToString(Interaction.IIf(ChkCentralizacionAuto.Checked, 1, 0));
            ParametrosCon.bloqueoUnegocio = Conversions.ToInteger(Interaction.IIf(chkBloqueoUnegocio.Checked, 1, 0));
            ParametrosCon.ApiKeySbif = TxtApiKeySBIF.Text.Trim();
            // IIf yields 1 or 0, and ToBoolean turns 1 into true and 0 into false, so betaCtaCte
            // ends up equal to the box state.
            ParametrosCon.betaCtaCte = Conversions.ToBoolean(Interaction.IIf(ChkBetaCtaCte.Checked, 1, 0));
            ParametrosCon.UbiAutomatico = Conversions.ToInteger(Interaction.IIf(ChkUbiAuto.Checked, 1, 0));
            ParametrosCon.ActivaMINEDUC = Conversions.ToInteger(Interaction.IIf(ChkMineduc.Checked, 1, 0));
            // A null SelectedValue skips the write, so the INI keeps its previous DOCUMENTO or
            // SUCURSAL value.
            if (!Information.IsNothing(RuntimeHelpers.GetObjectValue(CmbDocumento.SelectedValue)))
                Ini.GrabaIni("DEFAULT", "DOCUMENTO", CmbDocumento.SelectedValue.ToString());
            if (!Information.IsNothing(RuntimeHelpers.GetObjectValue(CmbCodloc.SelectedValue)))
                Ini.GrabaIni("DEFAULT", "SUCURSAL", CmbCodloc.SelectedValue.ToString());
            // Each printer choice is stored in the INI and also copied into MdlVariables, so the
            // running session uses it without rereading the file.
            Ini.GrabaIni("DEFAULT", "IMPRESORA", Cmb_Imp_Def.Text.Trim());
            MdlVariables.default_printer = Cmb_Imp_Def.Text.Trim();
            Ini.GrabaIni("ACTIVO FIJO", "IMPRESORA_ETIQUETA", CmbImpEtiqueta.Text.Trim());
            MdlVariables.activo_printer_Eti = CmbImpEtiqueta.Text.Trim();

            // StiPanama's visibility was set from MdlVariables.panama on load, so the Panama data
            // is saved only when that tab is shown.
            if (StiPanama.Visible == true)
            {
                unPanama.IdentificadorUnicoPer = TxbIdentificadorUnicoPer.Text;
                unPanama.IdentificadorUnicoEmp = TxbIdentificadorUnicoEmp.Text;
                unPanama.NombreImpuesto        = TxbNombreImpuesto.Text;
                unPanama.Grabar();
            }
            // A key beginning with "&&&" is refused with a message, and ClaveSii is set to an
            // empty string instead. Any other text is stored as typed.
            if (this.txtClaveSii.Text.StartsWith("&&&"))
            {
                Interaction.MsgBox("Error, no se pueden guardar claves que empiecen con '&&&'");
                ParametrosCon.ClaveSii = "";
            }
            else
            {
                ParametrosCon.ClaveSii = this.txtClaveSii.Text;
            }
            ParametrosRend.manejoAprobacion = ChkManejaAprob.Checked;
            ParametrosRend.tipoAprobacion = CmbTipoAprob.SelectedIndex;
            // Conversions.ToInteger turns a null SelectedValue into 0.
            ParametrosRend.idUsuarioPagador = Conversions.ToInteger(CmbIdUsuarioPagador.SelectedValue);

            // The non-short-circuit & runs both Grabar calls even when the first returns false.
            // The success message appears only when both return true.
            if (ParametrosCon.Grabar() & ParametrosRend.Grabar())
                MdlVariables.Info_Msgbox("Configuración Guardada Correctamente", "Información");

            // The main menu status line is rebuilt after every save attempt, successful or not. It
            // holds the version, then the name of month Mes in upper case, then the period. For
            // example, Mes 3 gives the current culture's name for month 3 in capitals after "MES:
            // ".
            My.MyProject.Forms.FrmMenuPrincipal.LabelItem3.Text = My.MyProject.Application.Info.Version.ToString() + "   MES: " + 
                DateAndTime.MonthName(ParametrosCon.Mes).ToUpper() + " - PERIODO: " + Conversions.ToString(ParametrosCon.Periodo);
            My.MyProject.Forms.FrmMenuPrincipal.RbMineduc.Visible= ChkMineduc.Checked;
        }

        /// <summary>
        /// Enter ('\r') is sent on as a Tab key so focus moves to the next control, and Handled
        /// keeps the Enter from reaching the box. The other KeyPress handlers below that call
        /// SendKeys follow the same pattern.
        /// </summary>
        private void TxtDirectorio2_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        private void TxtDirectorio3_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        private void TxtMoniva_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        /// <summary>
        /// Here Enter jumps straight to CmbDocumento instead of tabbing, and on CmbDocumento it
        /// jumps to TxtComent.
        /// </summary>
        private void cmbReferencia3_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                CmbDocumento.Focus();
                e.Handled = true;
            }
        }

        private void CmbDocumento_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                TxtComent.Focus();
                e.Handled = true;
            }
        }

        /// <summary>
        /// Focuses a field according to SuperTabControl1's selected index, whichever control raised
        /// the event. Its index-to-field mapping differs from SuperTabControl1_SelectedTabChanged
        /// for indexes 1 and 2, and indexes above 3 focus nothing.
        /// </summary>
        private void TabControl1_SelectedTabChanged(global::System.Object sender, DevComponents.DotNetBar.TabStripTabChangedEventArgs e)
        {
            switch (SuperTabControl1.SelectedTabIndex)
            {
                case 0:
                    {
                        TxtAño.Focus();
                        break;
                    }

                case 1:
                    {
                        CmbDoctoElec.Focus();
                        break;
                    }

                case 2:
                    {
                        CmbDocumento.Focus();
                        break;
                    }

                case 3:
                    {
                        TxtComent.Focus();
                        break;
                    }
            }
        }

        private void ComboBox1_SelectedIndexChanged(global::System.Object sender, global::System.EventArgs e)
        {
        }

        /// <summary>
        /// Adds every installed printer name to both the default and the label printer lists, in
        /// the same order. Any exception is swallowed, which leaves the lists with whatever was
        /// added so far; FrmParametros_Load then reads item 0 of each.
        /// </summary>
        private void Carga_Imp_Loc()
        {
            try
            {
                int i, loopTo;
                string impresor;
                loopTo = PrinterSettings.InstalledPrinters.Count - 1;
                for (i = 0; i <= loopTo; i++)
                {
                    impresor = PrinterSettings.InstalledPrinters[i];
                    Cmb_Imp_Def.Items.Add(impresor);
                    CmbImpEtiqueta.Items.Add(impresor);
                }
            }
            catch (Exception)
            {
            }
        }

        private bool Carga_Imp_Acepta()
        {
            bool retval;

            retval = default;
            return retval;
        }

        /// <summary>
        /// Moves focus to the first field of the newly selected tab. Indexes other than 0, 1 and 2
        /// leave focus where it is.
        /// </summary>
        private void SuperTabControl1_SelectedTabChanged(object sender, DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs e)
        {
            switch (SuperTabControl1.SelectedTabIndex)
            {
                case 0:
                    {
                        TxtAño.Focus();
                        break;
                    }

                case 1:
                    {
                        CmbDocumento.Focus();
                        break;
                    }

                case 2:
                    {
                        CmbDoctoElec.Focus();
                        break;
                    }
            }
        }

        /// <summary>
        /// Sets the tolerance label: 0 reads "Sin tolerancia", and any other value reads, for
        /// example, "3 Folios". The sender's value is fetched through VB late binding, by property
        /// name at run time.
        /// </summary>
        private void Slider1_ValueChanged(object sender, global::System.EventArgs e)
        {
            if (Slider1.Value == 0)
                Label23.Text = "Sin tolerancia";
            else
            {
                Label23.Text = Conversions.ToString(Operators.ConcatenateObject(RuntimeHelpers.GetObjectValue(NewLateBinding.LateGet(sender, null, "value", new object[] { }, null, null, null)), " Folios "));
            }
        }

        /// <summary>
        /// Only list index 4 enables the server box, its labels, both radio buttons, Cmb_Imp_Doc,
        /// Cmb_Imp_Bol and ButtonX1, and disables TxtDirectorio2. Every other index does the
        /// reverse.
        /// </summary>
        private void CmbDoctoElec_SelectedIndexChanged(object sender, global::System.EventArgs e)
        {
            Label22.Enabled = CmbDoctoElec.SelectedIndex == 4;
            Label24.Enabled = CmbDoctoElec.SelectedIndex == 4;
            TxtAceptaServer.Enabled = CmbDoctoElec.SelectedIndex == 4;
            RadioButton1.Enabled = CmbDoctoElec.SelectedIndex == 4;
            RadioButton2.Enabled = CmbDoctoElec.SelectedIndex == 4;
            Cmb_Imp_Doc.Enabled = CmbDoctoElec.SelectedIndex == 4;
            Cmb_Imp_Bol.Enabled = CmbDoctoElec.SelectedIndex == 4;
            ButtonX1.Enabled = CmbDoctoElec.SelectedIndex == 4;
            TxtDirectorio2.Enabled = ! (CmbDoctoElec.SelectedIndex == 4);
        }

        /// <summary>
        /// Enter on the slider switches SuperTabControl1 to tab index 1 instead of moving within
        /// the page.
        /// </summary>
        private void Slider1_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SuperTabControl1.SelectedTabIndex = 1;
                e.Handled = true;
            }
        }

        private void TxtAceptaServer_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        private void Slider2_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        private void RadioButton1_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        private void RadioButton2_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        private void TxtDirectorio1_KeyPress_1(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        private void Cmb_Imp_Doc_SelectedIndexChanged(global::System.Object sender, global::System.EventArgs e)
        {
        }

        private void Cmb_Imp_Bol_SelectedIndexChanged(global::System.Object sender, global::System.EventArgs e)
        {
        }

        /// <summary>
        /// Opens ContextMenuStrip1 relative to this form, at IntegerInput1's Location coordinates.
        /// </summary>
        private void IntegerInput1_ButtonCustomClick(global::System.Object sender, global::System.EventArgs e)
        {
            ContextMenuStrip1.Show(this, IntegerInput1.Location.X, IntegerInput1.Location.Y);
        }

        private void IntegerInput1_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
        {
        }

        /// <summary>
        /// Sets IntegerInput1 from the text before the first dot in the sender's ToString. "2.Algo"
        /// splits into "2" and "Algo", so the value becomes 2. Text without a dot, or with a prefix
        /// other than exactly 1, 2 or 3 (" 2" included), leaves the value unchanged.
        /// </summary>
        private void MenuItem_Click(global::System.Object sender, global::System.EventArgs e)
        {
            string[] a;
            a = Strings.Split(sender.ToString(), ".");

            if (a.Length > 1)
            {
                string op = a[0];
                bool retorno;
                retorno = 0 == Operators.CompareString(op, Conversions.ToString(1), false);

                if (retorno)
                    IntegerInput1.Value = 1;
                else
                {
                    retorno = 0 == Operators.CompareString(op, Conversions.ToString(2), false);

                    if (retorno)
                        IntegerInput1.Value = 2;
                    else
                    {
                        retorno = 0 == Operators.CompareString(op, Conversions.ToString(3), false);

                        if (retorno)
                            IntegerInput1.Value = 3;
                    }
                }
            }
        }

        /// <summary>
        /// The IsBusy guard stops a second click from calling RunWorkerAsync while a search is
        /// running, which would throw. An empty server box starts nothing. Otherwise the wait form
        /// is shown, and DoWork's first progress report relabels it with the server name.
        /// </summary>
        private void ButtonX1_Click(global::System.Object sender, global::System.EventArgs e)
        {
            if (BackgroundWorker1.IsBusy)
                return;
            if (0 != Operators.CompareString(TxtAceptaServer.Text, "", false))
            {
                BackgroundWorker1.RunWorkerAsync();
                My.MyProject.Forms.FrmWait3.Label1.Text = "Buscando Impresoras. Espere un Momento ....";
                My.MyProject.Forms.FrmWait3.Show();
            }
        }

        private void TxtAceptaServer_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
        }

        /// <summary>
        /// Enter goes to the server box when it is enabled, which happens only at list index 4, and
        /// to IntegerInput1 otherwise.
        /// </summary>
        private void CmbDoctoElec_PreviewKeyDown(object sender, System.Windows.Forms.PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                if (TxtAceptaServer.Enabled)
                    TxtAceptaServer.Focus();
                else
                    IntegerInput1.Focus();
            }
        }

        private void IntegerInput1_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        /// <summary>
        /// Enter walks from Cmb_Imp_Doc to Cmb_Imp_Bol, and from there to txtetiq_ref1.
        /// </summary>
        private void Cmb_Imp_Doc_PreviewKeyDown(object sender, System.Windows.Forms.PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
                Cmb_Imp_Bol.Focus();
        }

        private void Cmb_Imp_Bol_PreviewKeyDown(object sender, System.Windows.Forms.PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
                txtetiq_ref1.Focus();
        }

        private void CheckBoxFolSuc_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        private void txtetiq_ref1_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        private void txtetiq_ref2_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        private void txtetiq_ref3_KeyPress(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        /// <summary>
        /// Enter on the reference lists moves focus to the next label box: cmbReferencia1 to
        /// txtetiq_ref2, and cmbReferencia2 to txtetiq_ref3.
        /// </summary>
        private void cmbReferencia1_PreviewKeyDown(object sender, global::System.Windows.Forms.PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
                txtetiq_ref2.Focus();
        }

        private void cmbReferencia2_PreviewKeyDown(object sender, global::System.Windows.Forms.PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
                txtetiq_ref3.Focus();
        }

        private void TxtDirectorio2_KeyPress_1(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        private void TxtDirectorio3_KeyPress_1(object sender, global::System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        private void Cmb_Imp_Doc_TextChanged(global::System.Object sender, global::System.EventArgs e)
        {
        }

        private void Cmb_Imp_Bol_TextChanged(global::System.Object sender, global::System.EventArgs e)
        {
        }

        /// <summary>
        /// Returns at once when the trimmed server text is empty; otherwise it calls
        /// Carga_Imp_Acepta and ignores its result.
        /// </summary>
        private void ButtonX1_Click_1(global::System.Object sender, global::System.EventArgs e)
        {
            if (0 == Operators.CompareString(TxtAceptaServer.Text.Trim(), "", false))
                return;
            Carga_Imp_Acepta();
        }

        /// <summary>
        /// BackgroundWorker1_DoWork writes ds_print and ex_msg, and
        /// BackgroundWorker1_ProgressChanged reads them. ds_print's initial ten slots are replaced
        /// by an empty array once the WMI query has been issued.
        /// </summary>
        private string[] ds_print = new string[10];
        private string ex_msg = "";

        /// <summary>
        /// Runs on the worker thread. The first report, code 0, lets the UI thread update the wait
        /// form. Text that parses as an IP address is reverse-resolved to a host name through DNS,
        /// and any other text is used as the host name as typed. A failure stores the message,
        /// reports code 1 and ends the work.
        /// </summary>
        private void BackgroundWorker1_DoWork(object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            string nserver;

            nserver = "";
            try
            {
                BackgroundWorker1.ReportProgress(0);

                if (System.Net.IPAddress.TryParse(TxtAceptaServer.Text, out var myIP))
                {
                    Application.DoEvents();
                    var entry = System.Net.Dns.GetHostEntry(TxtAceptaServer.Text);
                    nserver = entry.HostName;
                }
                else
                {
                    nserver = TxtAceptaServer.Text;
                }
            }
            catch (Exception ex)
            {
                ex_msg = ex.Message;
                BackgroundWorker1.ReportProgress(1);
                return;
            }

            try
            {
                string ComputadorRemoto = nserver;
                // Builds the WMI moniker for the remote root\cimv2 namespace and binds to it
                // through late-bound COM. For example, host SRV gives winmgmts:\\SRV\root\cimv2.
                string ComputadorRemotoCWMI = @"winmgmts:\\" + ComputadorRemoto + @"\root\cimv2";
                dynamic ObjCWMI = Interaction.GetObject(ComputadorRemotoCWMI);

                dynamic ListOSs = ObjCWMI.ExecQuery("Select * From Win32_Printer");
                int i = 0;
                ds_print = new string[0];
                // ds_print grows by one slot for each Win32_Printer instance and takes its Name,
                // so after the loop its Length equals the printer count. Code 3 then reports the
                // result.
                foreach (dynamic OS in ListOSs)
                {
                    Array.Resize(ref ds_print, i + 1);
                    ds_print[i] = NewLateBinding.LateGet(OS, null, "Name", new object[] { }, null, null, null).ToString();
                    i += 1;
                }

                BackgroundWorker1.ReportProgress(3);
            }
            catch (Exception ee)
            {
                // ex_msg is set before ReportProgress(1) so the handler can show it. The error is
                // also written to the log at MdlVariables.dirdellog.
                ex_msg = ee.Message;
                BackgroundWorker1.ReportProgress(1);
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – ‘{0}’", " Problemas al Cargar Impresoras " + ee.Message), ee.StackTrace, false, MessageBoxIcon.Warning, "", true);
            }
        }

        /// <summary>
        /// Runs on the UI thread for each report. Code 0 shows the wait form with the server name,
        /// 1 closes it and alerts with ex_msg, 2 only closes it, and 3 closes it and reports how
        /// many names ds_print holds. For example, three printers give "Se han encontrado 3
        /// Impresoras en Servidor :" followed by the server text.
        /// </summary>
        private void BackgroundWorker1_ProgressChanged(object sender, System.ComponentModel.ProgressChangedEventArgs e)
        {
            if (e.ProgressPercentage == 0)
            {
                My.MyProject.Forms.FrmWait3.Label1.Text = "Buscando Impresoras en Servidor " + TxtAceptaServer.Text.Trim() + " Espere un Momento ....";
                My.MyProject.Forms.FrmWait3.Show();
            }

            if (e.ProgressPercentage == 1)
            {
                My.MyProject.Forms.FrmWait3.Close();
                MdlVariables.Alerta_Msgbox("Problemas al Cargar Impresoras " + ex_msg, "Alerta");
            }

            if (e.ProgressPercentage == 2)
                My.MyProject.Forms.FrmWait3.Close();
            if (e.ProgressPercentage == 3)
            {
                My.MyProject.Forms.FrmWait3.Close();
                if (ds_print.Length > 0)
                    MdlVariables.Info_Msgbox("Se han encontrado " + Conversions.ToString(ds_print.Length) + " Impresoras en Servidor :" + TxtAceptaServer.Text, "Información");
                else
                {
                    MdlVariables.Info_Msgbox("No se han Detectado Impresoras  en Servidor :" + TxtAceptaServer.Text, "Información");
                }
            }
        }

        /// <summary>
        /// Each delete button calls BORRAR_ADDON with its slot number, 1 to 5, only when the
        /// matching TxtRutaAddon box is not empty.
        /// </summary>
        private void BtnBorrar1_Click(object sender, global::System.EventArgs e)
        {
            if (0 != Operators.CompareString(TxtRutaAddon1.Text, "", false))
                BORRAR_ADDON(1);
        }

        private void BtnBorrar2_Click(object sender, global::System.EventArgs e)
        {
            if (0 != Operators.CompareString(TxtRutaAddon2.Text, "", false))
                BORRAR_ADDON(2);
        }

        private void BtnBorrar3_Click(object sender, global::System.EventArgs e)
        {
            if (0 != Operators.CompareString(TxtRutaAddon3.Text, "", false))
                BORRAR_ADDON(3);
        }

        private void BtnBorrar4_Click(object sender, global::System.EventArgs e)
        {
            if (0 != Operators.CompareString(TxtRutaAddon4.Text, "", false))
                BORRAR_ADDON(4);
        }

        private void BtnBorrar5_Click(object sender, global::System.EventArgs e)
        {
            if (0 != Operators.CompareString(TxtRutaAddon5.Text, "", false))
                BORRAR_ADDON(5);
        }
    }
}
