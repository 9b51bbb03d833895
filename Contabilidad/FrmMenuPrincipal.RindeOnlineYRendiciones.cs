/*
 * Imports expense reports from `unRindeOnline` into local header and detail records and handles
 * clicks and painting in the rendition, expense, voucher and purchase/sales grids. The import
 * reads one DataSet with "Encabezado" and "Detalle" tables. It checks every header's email first,
 * then saves each header with its matching detail rows. After each fully saved header it writes
 * the local code back through `unRindeOnline`. The other handlers reuse an already open document
 * form when one shows the same record, and otherwise create a new one, passing keys through `Tag`.
 * The voucher delete handler removes the checked rows of `DgvListaComprobantes`, subject to period
 * locks and permissions.
 */
using System;
using System.Data;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public partial class FrmMenuPrincipal : DevComponents.DotNetBar.Office2007RibbonForm
    {
        /// <summary>
        /// Runs two passes over "Encabezado". The first pass only validates, so nothing is written
        /// unless every row's `correoUsuario` resolves through `unCliente.LeerPorCorreo`. The
        /// second pass saves rows and stops at the first header or detail that fails to save. This
        /// method does not undo headers already saved before that failure. With an empty
        /// "Encabezado" table neither pass runs and no message is shown.
        /// </summary>
        private void btnSincronizaRindeOnline_Click(object sender, EventArgs e)
        {
            var ds = new DataSet();
            int idLinea = 0;
            int cantidadSincronizado = 0;
            // The DataSet built above is replaced here. Both "Encabezado" and "Detalle" are looked
            // up by name below, so the returned set must contain both tables.
            ds = unRindeOnline.Ds_DatosRendiciones();
            // Decides the final message. It becomes true once a header saves and false on any save
            // failure. A header with no matching details still leaves it true.
            bool Sincroniza = false;
            // Verificar Si el Ingreso de Rendiciones tienen correo electronico asociado validando el correo de la cuenta de colaborador en el sistema.
            if (ds.Tables["Encabezado"].Rows.Count > 0)
            {
                foreach (var r in ds.Tables["Encabezado"].Rows)
                {
                    // Each row is read by column name at run time through `LateIndexGet`. The
                    // first email that fails to match a user aborts the whole import before any
                    // save.
                    unCliente.emacte = Conversions.ToString(NewLateBinding.LateIndexGet(r, new object[] { "correoUsuario" }, null));
                    if (!unCliente.LeerPorCorreo())
                    {
                        Interaction.MsgBox("Correos no asociados a Rut de Usuarios, verifique ", MsgBoxStyle.Information);
                        return;
                    }
                }
            }
            if (ds.Tables["Encabezado"].Rows.Count > 0)
            {
                foreach (var r in ds.Tables["Encabezado"].Rows)
                {
                    // When `ultimaRendicion` reports true, `codigo` is read as the latest header
                    // code. DBNull gives folio "1", and "41" gives 41 + 1 = "42". When it reports
                    // false, `folio` keeps the value it already held.
                    if (Conversions.ToBoolean(unEncabezadoRendicion.ultimaRendicion()))
                    {
                        if (Information.IsDBNull(unEncabezadoRendicion.codigo))
                        {
                            MdlVariables.folio = Conversions.ToString(1);
                        }
                        else
                        {
                            MdlVariables.folio = Conversions.ToString(Conversions.ToDouble(unEncabezadoRendicion.codigo) + 1d);
                        }
                    }

                    unEncabezadoRendicion.nuevo = 1;
                    // The header's code and every detail's `codigorendicion` use the same `folio`,
                    // which links detail rows to their header.
                    unEncabezadoRendicion.codigo = MdlVariables.folio;
                    unEncabezadoRendicion.fecha = Conversions.ToDate(NewLateBinding.LateIndexGet(r, new object[] { "fechaRendicion" }, null));
                    unEncabezadoRendicion.idRindeOnline = Conversions.ToString(NewLateBinding.LateIndexGet(r, new object[] { "idRendicion" }, null));
                    unEncabezadoRendicion.descripcion = Conversions.ToString(NewLateBinding.LateIndexGet(r, new object[] { "descripcionRendicion" }, null));
                    // Repeats the lookup from the first pass so that `rutcte` belongs to this
                    // row's email. The return value can be ignored because the first pass already
                    // confirmed every email.
                    unCliente.emacte = Conversions.ToString(NewLateBinding.LateIndexGet(r, new object[] { "correoUsuario" }, null));
                    unCliente.LeerPorCorreo();
                    unEncabezadoRendicion.rutcolaborador = unCliente.rutcte;
                    // Converting to a short date string and back drops the time of day, so both
                    // stamps hold today's date at midnight.
                    unEncabezadoRendicion.fecing = Conversions.ToDate(DateAndTime.Now.ToShortDateString());
                    unEncabezadoRendicion.fecmod = Conversions.ToDate(DateAndTime.Now.ToShortDateString());
                    unEncabezadoRendicion.logmod = MdlVariables.login_id;
                    unEncabezadoRendicion.estado = Conversions.ToString(NewLateBinding.LateIndexGet(r, new object[] { "estadoRendicion" }, null));

                    // Buscar Codigo de Fondo por Id
                    unFondo.rindeonline = Conversions.ToInteger(NewLateBinding.LateIndexGet(r, new object[] { "idFondo" }, null));
                    // Verificar SI el fondo existe con la la integración con el sistema
                    // Si el fondo existe se asocian el codigo en el sistema y el saldo por rendir se trae el valor del fondo dispobnible
                    if (unFondo.LeerFondo_CodRindeOnline())
                    {
                        // With a matching fund, the amount still to be accounted for comes from
                        // the fund. For example, a fund `monto` of 80000 and a `montoRendicion` of
                        // 50000 give a `diferencia` of 30000.
                        unEncabezadoRendicion.fondo = unFondo.codigoFondo;
                        unEncabezadoRendicion.saldoporrendir = unFondo.monto;
                        unEncabezadoRendicion.tipofondo = unFondo.codigoTipoFondo;
                    }
                    // Si el fondo no existe, los datos se ingresan de Propios del sistema sin fondos asociado y el total a rendir es el monto de la propia rendición
                    else
                    {
                        // Without a matching fund, the fund code is "0" and the type is "1".
                        // `saldoporrendir` equals the report amount, so `diferencia` comes out as
                        // 0, for example 50000 − 50000.
                        unEncabezadoRendicion.fondo = Conversions.ToString(0);
                        unEncabezadoRendicion.saldoporrendir = Conversions.ToDecimal(NewLateBinding.LateIndexGet(r, new object[] { "montoRendicion" }, null));
                        unEncabezadoRendicion.tipofondo = Conversions.ToString(1);
                    }
                    // En la guia de integración solo existe el campo montoRendicion.
                    unEncabezadoRendicion.totalrendicion = Conversions.ToDecimal(NewLateBinding.LateIndexGet(r, new object[] { "montoRendicion" }, null));
                    unEncabezadoRendicion.diferencia = decimal.Subtract(unEncabezadoRendicion.saldoporrendir, unEncabezadoRendicion.totalrendicion);
                    if (unEncabezadoRendicion.guardar())
                    {
                        // Line numbers restart at 1 for each header. They advance only after a
                        // detail saves, so saved lines run 1, 2, 3 and so on.
                        idLinea = 1;
                        Sincroniza = true;
                        // Por cada encabezado Buscar su cabezera
                        foreach (var d in ds.Tables["Detalle"].Rows)
                        {
                            // Every "Detail" row is scanned for every header, and only rows whose
                            // `idRendicion` equals the header's are imported.
                            if (Operators.ConditionalCompareObjectEqual(NewLateBinding.LateIndexGet(r, new object[] { "idRendicion" }, null), NewLateBinding.LateIndexGet(d, new object[] { "idRendicion" }, null), false))
                            {
                                unDetalleRendicion.codigorendicion = MdlVariables.folio;
                                // Codigo de Rendicio mas linea
                                unDetalleRendicion.linea = idLinea;
                                // Buscar tipo de Documento
                                if (Information.IsDBNull(NewLateBinding.LateIndexGet(d, new object[] { "tipoDoc" }, null)) | (NewLateBinding.LateIndexGet(d, new object[] { "tipoDoc" }, null).ToString() ?? "") == "")
                                {
                                    unDetalleRendicion.tipodoc = 0;
                                }
                                else
                                {
                                    unDetalleRendicion.tipodoc = Conversions.ToInteger(NewLateBinding.LateIndexGet(d, new object[] { "tipoDoc" }, null));
                                }

                                if (Information.IsDBNull(NewLateBinding.LateIndexGet(d, new object[] { "numDoc" }, null)) | (NewLateBinding.LateIndexGet(d, new object[] { "numDoc" }, null).ToString() ?? "") == "")
                                {
                                    unDetalleRendicion.numdoc = 0L;
                                }
                                else
                                {
                                    unDetalleRendicion.numdoc = Conversions.ToLong(NewLateBinding.LateIndexGet(d, new object[] { "numDoc" }, null));
                                }

                                if (Information.IsDBNull(NewLateBinding.LateIndexGet(d, new object[] { "ot" }, null)) | (NewLateBinding.LateIndexGet(d, new object[] { "ot" }, null).ToString() ?? "") == "")
                                {
                                    unDetalleRendicion.numot = 0;
                                }
                                else
                                {
                                    unDetalleRendicion.numot = Conversions.ToInteger(NewLateBinding.LateIndexGet(d, new object[] { "ot" }, null));
                                }

                                // `rutDoc` is also treated as absent when it is "0".
                                if (Information.IsDBNull(NewLateBinding.LateIndexGet(d, new object[] { "rutDoc" }, null)) | (NewLateBinding.LateIndexGet(d, new object[] { "rutDoc" }, null).ToString() ?? "") == "" | (NewLateBinding.LateIndexGet(d, new object[] { "rutDoc" }, null).ToString() ?? "") == "0")
                                {
                                    unDetalleRendicion.rutdoc=0;
                                }
                                else
                                {
                                    // Keeps only the part before the check digit and strips the
                                    // dots. "12.345.678-9" becomes "12.345.678", then 12345678.
                                    // `Split` always returns at least one element.
                                    var rs = NewLateBinding.LateIndexGet(d, new object[] { "rutDoc" }, null).ToString().Split('-');
                                    if (rs.Length >= 1)
                                    {
                                        unDetalleRendicion.rutdoc = Conversions.ToInteger(rs[0].Replace(".", ""));
                                    }
                                }

                                // Buscar Concepto de Rendicion Por id rinde
                                unConceptoRendicion.conceptoRindeonline = Conversions.ToString(NewLateBinding.LateIndexGet(d, new object[] { "idConcepto" }, null));
                                unConceptoRendicion.LeerRindeOnline();
                                unDetalleRendicion.concepto = Conversions.ToInteger(unConceptoRendicion.codigo);
                                unDetalleRendicion.uninegocio = unConceptoRendicion.uninegocio;
                                // VB string comparison treats null as equal to "", so both a null
                                // and an empty business unit become "0".
                                if (Operators.CompareString(unDetalleRendicion.uninegocio, (string)null, false) == 0)
                                    unDetalleRendicion.uninegocio = Conversions.ToString(0);
                                if (Information.IsDBNull(NewLateBinding.LateIndexGet(d, new object[] { "ot" }, null)) | (NewLateBinding.LateIndexGet(d, new object[] { "ot" }, null).ToString() ?? "") == "")
                                {
                                    // `item` repeats the `ot` value as text, or "0" when `ot` is
                                    // empty, which matches how `numot` is set above.
                                    unDetalleRendicion.item = Conversions.ToString(0);
                                }
                                else
                                {
                                    unDetalleRendicion.item = Conversions.ToString(NewLateBinding.LateIndexGet(d, new object[] { "ot" }, null));
                                }

                                unDetalleRendicion.monto = Conversions.ToDecimal(NewLateBinding.LateIndexGet(d, new object[] { "montoDetalle" }, null));
                                unDetalleRendicion.cuenta = unConceptoRendicion.cuenta;
                                unDetalleRendicion.nomcuenta = unConceptoRendicion.nomcuenta;
                                // Each detail gets a fresh 8-character identifier from
                                // `NuevoIdLinea`.
                                unDetalleRendicion.idlinea = NuevoIdLinea();
                                unDetalleRendicion.nuevo = 1;
                                unDetalleRendicion.fecing = Conversions.ToDate(DateAndTime.Now.ToShortDateString());
                                unDetalleRendicion.logmod = MdlVariables.login_id;
                                unDetalleRendicion.fecmod = Conversions.ToDate(DateAndTime.Now.ToShortDateString());
                                unDetalleRendicion.urlImagen = Conversions.ToString(NewLateBinding.LateIndexGet(d, new object[] { "imgUrl" }, null));
                                // Only a cell equal to true counts as refundable. `IIf` yields 1
                                // or 0, and `ToBoolean` turns that back into true or false.
                                unDetalleRendicion.reembolsable = Conversions.ToBoolean(Interaction.IIf(Operators.ConditionalCompareObjectEqual(NewLateBinding.LateIndexGet(d, new object[] { "reembolsable" }, null), true, false), 1, 0));
                                unDetalleRendicion.titulo = Conversions.ToString(NewLateBinding.LateIndexGet(d, new object[] { "descripcionDetalle" }, null));
                                // Guardar detalle
                                if (unDetalleRendicion.guardar())
                                {
                                    idLinea = checked(idLinea + 1);
                                    Sincroniza = true;
                                }
                                else
                                {
                                    // A failed detail ends the detail scan. The check below then
                                    // ends the header loop, so this already saved header is never
                                    // marked on the external side.
                                    Sincroniza = false;
                                    break;
                                }
                            }
                        }

                        if (!Sincroniza)
                        {
                            break;
                        }
                        // Actualiza Tabla Externa
                        cantidadSincronizado = checked(cantidadSincronizado + 1);
                        unRindeOnline.codRendicionPrixus = unEncabezadoRendicion.codigo;
                        unRindeOnline.idSurrender = Conversions.ToString(NewLateBinding.LateIndexGet(r, new object[] { "idRendicion" }, null));
                        unRindeOnline.actualizaIDPrixus();
                    }
                    else
                    {
                        // A header that fails to save stops the import, and no further rows are
                        // processed.
                        Sincroniza = false;
                        break;
                    }
                }

                // Sincronización Satisfactoria
                if (Sincroniza)
                {
                    // The count covers only headers that reached `actualizaIDPrixus`. The
                    // rendition list is refreshed only on success.
                    MessageBoxEx.Show("Sincronizado Correctamente, se importaron " + Conversions.ToString(cantidadSincronizado) + " Rendiciones ", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    filtrarRendicionesEmitidas();
                }
                else
                {
                    MessageBoxEx.Show("Problemas al sincronizar ", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
        }

        /// <summary>
        /// Takes the first dash-separated group of a new GUID in upper case, giving 8 hex
        /// characters such as "3F2504E0".
        /// </summary>
        private string NuevoIdLinea()
        {
            return Guid.NewGuid().ToString().Split('-')[0].ToString().ToUpper();
        }

        /// <summary>
        /// Acts only on clicks in the "BotonWeb" column of a data row. A header click, where
        /// `RowIndex` is -1, is ignored. The URL comes from `CurrentRow` rather than from
        /// `e.RowIndex`.
        /// </summary>
        private void dgvRendiciones_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex == -1)
                return;
            var dgvRendiciones = sender as DevComponents.DotNetBar.Controls.DataGridViewX;
            if (dgvRendiciones is object && dgvRendiciones?.Columns["BotonWeb"] is object && e.ColumnIndex == dgvRendiciones?.Columns["BotonWeb"]?.Index)
            {
                if (dgvRendiciones.Columns.Contains("imagenURL"))
                {
                    string url = Conversions.ToString(dgvRendiciones?.CurrentRow?.Cells["imagenURL"]?.Value);
                    // Validar si la URL es distinta de nulo y de espacio vacio
                    if (!(Information.IsNothing(url) || string.IsNullOrWhiteSpace(url)))
                    {
                        // Solo se abren direcciones web absolutas (http/https) en el navegador predeterminado
                        Uri uri;
                        if (Uri.TryCreate(url.Trim(), UriKind.Absolute, out uri) && (uri.Scheme == Uri.UriSchemeHttp || uri.Scheme == Uri.UriSchemeHttps))
                        {
                            // Starts `xdg-open` with the absolute URI wrapped in quotes, so it
                            // arrives as a single argument.
                            System.Diagnostics.Process.Start("xdg-open", "\"" + uri.AbsoluteUri + "\"");
                        }
                    }
                }
            }
        }

        /// <summary>
        /// `Enabled` belongs to the whole button column, so it is reset before each cell paints.
        /// The result is that each row's button shows as enabled only when that row's "imagenURL"
        /// is not empty. The column check uses `dgvRendiciones`, while the row comes from the
        /// sender's grid.
        /// </summary>
        private void BtnURl_BeforeCellPaint(object sender, DevComponents.DotNetBar.Controls.BeforeCellPaintEventArgs e)
        {
            var BtnURl = sender as DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn;
            if (dgvRendiciones.Columns.Contains("imagenURL") && (BtnURl.DataGridView.Rows[e.RowIndex].Cells["imagenURL"].Value.ToString() ?? "") != "")
            {
                BtnURl.Enabled = true;
            }
            else
            {
                BtnURl.Enabled = false;
            }
        }

        /// <summary>
        /// Same rule as `BtnURl_BeforeCellPaint`, except that the "imagenURL" column is checked on
        /// `DgvGastos`.
        /// </summary>
        private void BtnURl_BeforeCellPaintGastos(object sender, DevComponents.DotNetBar.Controls.BeforeCellPaintEventArgs e)
        {
            var BtnURl = sender as DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn;
            if (DgvGastos.Columns.Contains("imagenURL") && (BtnURl.DataGridView.Rows[e.RowIndex].Cells["imagenURL"].Value.ToString() ?? "") != "")
            {
                BtnURl.Enabled = true;
            }
            else
            {
                BtnURl.Enabled = false;
            }
        }

        /// <summary>
        /// The label text is kept in its `Tag` and restored in `finally`, so "Abriendo
        /// Documento..." shows only while the document opens. Only slots 0 to 7 of the 11-slot key
        /// array are filled.
        /// </summary>
        private void dgvCyV_DetallesCuentas_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            string[] DocAbrir = new string[11];
            DataGridViewRow OrigenReg;
            FrmDocumentoscyv FrmDocumentoTMP;
            try
            {
                LblInfoCompraVentas.Tag = LblInfoCompraVentas.Text;
                if (e.RowIndex < 0 | e.ColumnIndex < 0)
                    return;
                if (stiCyV_DetallesCuentas.Visible)
                {
                    DocAbrir = new string[11];
                    OrigenReg = dgvCyV_DetallesCuentas.Rows[e.RowIndex];
                    if (Information.IsNothing(OrigenReg))
                        return;
                    LblInfoCompraVentas.Text = "Abriendo Documento...";
                    // `DoEvents` lets the label repaint before the slower work that follows.
                    Application.DoEvents();
                    DocAbrir[0] = Conversions.ToString(OrigenReg.Cells[0].Value);
                    DocAbrir[1] = Conversions.ToString(OrigenReg.Cells[1].Value);
                    // The entry type is the combo position plus one, so index 0 gives "1".
                    DocAbrir[2] = Conversions.ToString(cmbCyV_DetCtaTipo.SelectedIndex + 1);
                    // The key slots come from fixed grid column positions: 0, 1, 18 for document
                    // type, 2, 4 for number and 5 for RUT. Reordering the columns would break this
                    // mapping.
                    DocAbrir[3] = Conversions.ToString(OrigenReg.Cells[18].Value);
                    DocAbrir[4] = Conversions.ToString(OrigenReg.Cells[2].Value);
                    DocAbrir[5] = Conversions.ToString(OrigenReg.Cells[4].Value);
                    DocAbrir[6] = Conversions.ToString(OrigenReg.Cells[5].Value);
                    DocAbrir[7] = Conversions.ToString(0);
                    // An open `FrmDocumentoscyv` is brought to the front only when its entry type,
                    // document type, RUT and number all match the keys. Otherwise a new form is
                    // opened below.
                    foreach (Form frmAbierto in My.MyProject.Application.OpenForms)
                    {
                        if (Operators.CompareString(frmAbierto.Name, My.MyProject.Forms.FrmDocumentoscyv.Name, false) == 0)
                        {
                            if (((FrmDocumentoscyv)frmAbierto).Cmb_TipoIngreso.SelectedIndex + 1 == Conversions.ToDouble(DocAbrir[2]))
                            {
                                if (Operators.ConditionalCompareObjectEqual(((FrmDocumentoscyv)frmAbierto).Cmb_TipoDocto.SelectedValue, DocAbrir[3].Trim(), false))
                                {
                                    if (Operators.CompareString(((FrmDocumentoscyv)frmAbierto).txtRutcte.Text.Trim(), DocAbrir[6].Trim(), false) == 0)
                                    {
                                        if (Operators.CompareString(((FrmDocumentoscyv)frmAbierto).txtNuminv.Text.Trim(), DocAbrir[5].Trim(), false) == 0)
                                        {
                                            frmAbierto.Show();
                                            frmAbierto.Activate();
                                            return;
                                        }
                                    }
                                }
                            }
                        }
                    }

                    // Both the global flag and `Tag` are set before `Show`, which is where the new
                    // form receives its keys.
                    MdlVariables.abrir_comprobante = true;
                    FrmDocumentoTMP = new FrmDocumentoscyv();
                    // Origin is 1 when `CheckBoxX1Pendientes` is checked and 0 otherwise, and the
                    // grid setting copies it.
                    FrmDocumentoTMP.origentemporal = Conversions.ToInteger(Interaction.IIf(CheckBoxX1Pendientes.Checked, 1, 0));
                    FrmDocumentoTMP.grillatemporal = FrmDocumentoTMP.origentemporal;
                    FrmDocumentoTMP.Tag = DocAbrir;
                    FrmDocumentoTMP.Show();
                }
            }
            catch (Exception ex)
            {
                // Any error is shown as an alert. The `finally` block still restores the label.
                MdlVariables.Alerta_Msgbox("Error al Abrir Documento" + Constants.vbCrLf + ex.Message, "Alerta");
            }
            finally
            {
                Application.DoEvents();
                LblInfoCompraVentas.Text = Conversions.ToString(LblInfoCompraVentas.Tag);
            }
        }

        private void btnIngresarBienes_Click(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmIngresarBienes.Show();
        }

        private void btnClientesProveedores_Click(object sender, EventArgs e)
        {
            // `Activate` after `Show` brings the form forward even when it is already open.
            My.MyProject.Forms.FrmInformeGestionDeCliente.Show();
            My.MyProject.Forms.FrmInformeGestionDeCliente.Activate();
        }

        private void chbDiferencia_CheckedChanged(object sender, EventArgs e)
        {
            // Toggling the checkbox reruns the purchase/sales filter by delegating to its button
            // handler.
            BtnFiltrarCompraVenta_Click(RuntimeHelpers.GetObjectValue(sender), e);
        }


        /// <summary>
        /// Opens the rendition whose "codigo" cell was double-clicked. An open `FrmRendicion` whose
        /// `txtCodigoRendicion` matches is reused; otherwise a new form receives the code in
        /// `Tag[0]`.
        /// </summary>
        private void dgvRendiciones_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            try
            {
                if (e.RowIndex < 0 | e.ColumnIndex < 0)
                    return;
                var DocAbrir = new string[2];
                DataGridViewRow OrigenReg;
                OrigenReg = dgvRendiciones.Rows[e.RowIndex];
                if (Information.IsNothing(OrigenReg))
                    return;

                DocAbrir[0] = Conversions.ToString(OrigenReg.Cells["codigo"].Value);

                FrmRendicion FrmDocumentoTMP;
                MdlVariables.abrirdoc = true;
                FrmDocumentoTMP = new FrmRendicion();
                var loopTo = checked(Application.OpenForms.Count - 1);
                for (int i = 0; i <= loopTo; i++)
                {
                    // Any open form whose `Name` is "FrmRendicion" is cast and compared by
                    // rendition code.
                    if (Operators.CompareString(Application.OpenForms[i].Name, "FrmRendicion", false) == 0)
                    {
                        FrmDocumentoTMP = (FrmRendicion)Application.OpenForms[i];
                        if (Operators.ConditionalCompareObjectEqual(FrmDocumentoTMP.txtCodigoRendicion.Text, OrigenReg.Cells["codigo"].Value, false))
                        {
                            FrmDocumentoTMP.Show();
                            FrmDocumentoTMP.Activate();
                            return;
                        }
                    }
                }

                FrmDocumentoTMP = new FrmRendicion();
                FrmDocumentoTMP.Tag = DocAbrir;
                FrmDocumentoTMP.Show();
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
            }
            finally
            {
                // `abrirdoc` is left true on every exit path, including errors and the early
                // returns.
                MdlVariables.abrirdoc = true;
            }
        }

        /// <summary>
        /// Counts the checked rows, requires at least one, and asks for confirmation before
        /// deleting. The list is refiltered after a confirmation or a refusal, but not after the
        /// early returns.
        /// </summary>
        private void btnEliminar_Click(object sender, EventArgs e)
        {
            int Registros = 0;
            int Eliminados = 0;
            foreach (DataGridViewRow Fila in DgvListaComprobantes.Rows)
            {
                if (Operators.ConditionalCompareObjectEqual(Fila.Cells["check"].Value, true, false))
                    Registros = checked(Registros + 1);
            }

            if (Registros == 0)
            {
                MdlVariables.Alerta_Msgbox("Debe seleccionar un registro", "Alerta");
                return;
            }

            // One `ClsComprobante` is reused for all rows, with `numero`, `tipo` and `fecha`
            // overwritten for each row before `Borrar`.
            var Compro = new ClsComprobante(MdlVariables.StrCon);
            if (Operators.ConditionalCompareObjectEqual(MdlVariables.Pregunta_Msgbox("¿Esta Seguro?", "Eliminar"), DialogResult.Yes, false))
            {
                foreach (DataGridViewRow Fila in DgvListaComprobantes.Rows)
                {
                    if (Operators.ConditionalCompareObjectEqual(Fila.Cells["check"].Value, true, false))
                    {
                        // Bloqueo de Eliminación de Comprobante
                        if (PeriodoBloqueado(Conversions.ToDate(Fila.Cells["fecha"].Value)))
                        {
                            // Rows in a locked period are skipped silently and are not counted as
                            // deleted.
                            continue;
                        }

                        if (!Conversions.ToBoolean(IngModulos.nodo010))
                        {
                            // A missing permission ends the whole method without a summary or
                            // refiltering. Rows deleted before this point stay deleted.
                            MdlVariables.Alerta_Msgbox("No tiene Permisos Para Eliminar Comprobante", "Alerta");
                            return;
                        }

                        Compro.numero = Conversions.ToString(Fila.Cells["numero"].Value);
                        Compro.tipo = Conversions.ToString(Fila.Cells["tipo"].Value);
                        Compro.fecha = Conversions.ToString(Fila.Cells["fecha"].Value);
                        if (Compro.Borrar())
                        {
                            // Al borrar Comprobante eliminar movimientos asociados
                            if (Conversions.ToDouble(Compro.tipo) == 3d)
                                if (Compro.ValidarExisteMovimiento())
                                {
                                    // Only type-3 vouchers that were actually deleted and have
                                    // existing movements get those movements removed.
                                    Compro.EliminarComprobanteMov();
                                }

                            Eliminados = checked(Eliminados + 1);
                        }
                    }
                }

                // The wording is singular only for exactly one deletion. For example, three
                // checked rows with one in a locked period give "2 Comprobantes Eliminados
                // correctamente".
                if (Conversions.ToDouble(Eliminados.ToString()) == 1d)
                {
                    MdlVariables.Info_Msgbox(Conversions.ToString(Eliminados) + " Comprobante Eliminado correctamente", "Información");
                }
                else
                {
                    MdlVariables.Info_Msgbox(Conversions.ToString(Eliminados) + " Comprobantes Eliminados correctamente", "Información");
                }
            }

            Filtrar_Comprobantes();
        }
    }
}
