/*
 * Part of the main menu form that works the purchase and sales listing and the vouchers listing.
 * The refresh click takes the ticked rows of the purchase and sales listing (or every row), asks
 * the document portal for each qualifying document's file location, writes it into the grid's url
 * cell and, when the stored url was empty, into the database. The button paint handler then
 * enables each row's link button from that url cell. The two formatting methods set which bound
 * columns show and how, so the grids must already be bound before they run. The filter click picks
 * a filter routine from the vouchers tab's Tag.
 */
using DevComponents.DotNetBar.Controls;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Newtonsoft.Json;
using PeldarexAyudantes;
using PeldarexUtiles;
using Servicio_de_integracion_con__TUHUELL;
using Stimulsoft.Report;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Linq;
using System.Net.Http;
using System.Web.Script.Serialization;
using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmMenuPrincipal : DevComponents.DotNetBar.Office2007RibbonForm
    {
        //---------------------------------------------------------------------- >>
        // ACTUALIZAR FOLIOS DOCUMENTO DESDE EL PORTAL TUHUELL
        //-------------------------------------------------------------------------
        private async void btnCompraVentaActualizarUrl_Click(object sender, System.EventArgs e)
        {

            // An expired or invalid token, that the portal does not renew, ends the click without any
            // message. This check runs before the grid is checked for emptiness.
            if (!MdlConsumoApi.AccessTokenEsValido())
            {
                return;
            }
            // Holds the result that decides the closing success message. It is set back to true
            // before every portal query, so only the last matched query decides it: a "no
            // documents" failure on one row followed by a good query on a later row still ends
            // with the success message.
            var consumoExitoso = true;
            //verificar si estan marcados
            if (DgvListadoCompraVentas.RowCount == 0)
            {
                // An empty grid stops here with an information message, before any token is
                // requested or any control is switched off.
                PeldarexMsgAlerta.Mensaje("Lista vacia", "No hay documentos que mostrar.", PeldarexMsgAlerta.EIconoMSG.Informacion, PeldarexMsgAlerta.EBotonesMSG.Ok);
                return;
            }
            // A fresh portal token is asked for only after the grid is known to have rows.
            if (!MdlConsumoApi.TuHuell__AddAccesToken())
            {
                //-- PARA PROBAR LA CONEXION --
                MdlNotify.ShowNotificationPrivate("Alerta", "No se puede crear el tocken para la conexion con TUHUELL", MdlNotify._TipoNotificacion.borrar);
                Imagenes.Sistema();
                // A failed token request ends the click before any row is read and before the
                // controls are disabled, so nothing needs restoring.
                return;
            }
            // Only the rows whose check column is 1 are processed. If the user has ticked nothing,
            // every current row of the purchase and sales listing is processed instead. The rows are a copy of
            // the listing the grid shows, so they keep the url read from the database while the grid gets the new one.
            var marcados = new DataView(((DataTable)DgvListadoCompraVentas.DataSource).Copy(), "check=1", "", DataViewRowState.CurrentRows);
            // Example: with 5 rows of which 2 have check = 1, only those 2 are processed; with 0
            // ticked, all 5 are. The filter needs the listing to carry a column named check.
            if (marcados.Count == 0)
                marcados = new DataView(marcados.Table, "", "", DataViewRowState.CurrentRows);
            // If even the fallback view is empty, the click ends with no message and the controls
            // are never touched.
            if (marcados.Count > 0)
            {
                // Controls are switched off through EnableControls before the first awaited query
                // and switched back on after the loop, with the same form and flag in both calls.
                MdlVariables.EnableControls(false, this, true);
                foreach (DataRowView marcado in marcados)
                {
                    // A row with no alias value gets no estado update and no portal query at all.
                    if (Information.IsDBNull(marcado["alias_doc"])) continue; // // OMITIR DOCUMENTOS SIN ALIAS
                    // Only these four alias values are processed; any other value, say 33, is
                    // passed over without a message. The non-short-circuit | evaluates all four
                    // comparisons every time.
                    if (Conversions.ToDouble(marcado["alias_doc"]) == 40 | Conversions.ToDouble(marcado["alias_doc"]) == 110
                        | Conversions.ToDouble(marcado["alias_doc"]) == 111 | Conversions.ToDouble(marcado["alias_doc"]) == 34)
                    {
                        // verResultado and the estado update below run for each qualifying row
                        // before its portal query, so they happen even when that query later
                        // fails.
                        verResultado(marcado);
                        // A view over the same copied table with all current rows; only its Table
                        // is used, to find the position of this row within the listing.
                        var dataView = new DataView(marcados.Table, "", "", DataViewRowState.CurrentRows);
                        // The grid row is located by the row's position in the listing. This only
                        // works while the grid rows stay in the same order as the table rows.
                        var indexCount = dataView.Table.Rows.IndexOf(marcado.Row);
                        DataGridViewRow row = DgvListadoCompraVentas.Rows[indexCount];
                        DataGridViewCell dataGridViewCell1 = row.Cells["estado"];
                        // The estado cell of the grid row at that position receives whatever
                        // RegistrarDocumentoNuevo(true) returns.
                        dataGridViewCell1.Value = RegistrarDocumentoNuevo(true);
                        // Every grid row is scanned for the one matching this document by number,
                        // voucher and rut. A match is queried and updated; each further match is
                        // queried too, unless an exception breaks the scan.
                        foreach (DataGridViewRow item in DgvListadoCompraVentas.Rows)
                        {
                            DataGridViewCell valorOc = item.Cells["comprobante"];
                            DataGridViewCell valorFolio = item.Cells["numero"];
                            DataGridViewCell valor_ = item.Cells["rut"];
                            // Number and voucher are compared after converting both sides to
                            // float, so a grid value 1523 and a row value "1523" match. The rut is
                            // compared as objects with binary text comparison, which makes case
                            // and exact characters count.
                            if ((float)Conversions.ToDouble(valorFolio.Value) == (float)Conversions.ToDouble(marcado["numero"]) && (float)Conversions.ToDouble(valorOc.Value) == (float)Conversions.ToDouble(marcado["comprobante"])
                                && Operators.ConditionalCompareObjectEqual(valor_.Value, marcado["rut"], false))
                            {
                                DataGridViewCell valorUrl = item.Cells["url"];
                                try
                                {
                                    // GET RESPONE
                                    consumoExitoso = true;
                                    // The (int) on the row value is an unboxing cast, so alias_doc
                                    // must be stored as Int32; any other stored type throws
                                    // InvalidCastException and ends up in the generic catch
                                    // branch. The folio is taken from the grid cell and truncated
                                    // to int.
                                    var invoice = await MdlConsumoApi.ConsultaPortal((int)marcado["alias_doc"],
                                                                                     (int)Conversions.ToDouble(valorFolio.Value));
                                    // A reply with no identification counts as a portal error: its
                                    // message and cause are shown, the url cell is left as it was,
                                    // consumoExitoso stays true, and the scan goes on to the next
                                    // grid row.
                                    if (invoice.identification == null)
                                    {
                                        PeldarexMsgAlerta.Mensaje("Error en Consulta", invoice.message + Environment.NewLine + invoice.cause, PeldarexMsgAlerta.EIconoMSG.Error, PeldarexMsgAlerta.EBotonesMSG.Ok);
                                        continue;
                                    }
                                    // Only the first document's location is used. An empty
                                    // document list throws here and is handled by the catch below.
                                    string url = invoice.document[0].generalFileLocation;
                                    valorUrl.Value = url; // actualizamos datagrid
                                    // actualiza en la b. datos cuando URL esta vacia
                                    if (string.IsNullOrEmpty(marcado["url"].ToString()))
                                        MdlGestion.ActualizarLink(url, marcado["numero"].ToString(),
                                        Conversions.ToDouble(marcado["comprobante"])); // CambiosFila
                                    // Example: alias 40 with comprobante 0 gets the extra sales
                                    // update; alias 40 with comprobante 57, or alias 110 with
                                    // comprobante 0, does not.
                                    if (Conversions.ToDouble(marcado["comprobante"]) == 0 && (float)Conversions.ToDouble(marcado["alias_doc"]) == 40)
                                    {
                                        var _with5 = marcado;
                                        // The same row view is passed for every row argument and
                                        // the out value is discarded.
                                        MdlGestion.ModificarDocumentoDteVentas(_with5, _with5, _with5, out _, _with5, _with5, _with5, _with5, _with5, _with5);
                                    }
                                }
                                catch (Exception ex)
                                {
                                    // This alert is shown only in the final branch, for exceptions
                                    // that match neither message test.
                                    alertForm alertForm2 = new alertForm("No docs. found", "Verificar.", alertForm.enumTipoVentana.Error);
                                    // The exception is told apart only by its message text,
                                    // including the trailing space. This case marks the run as
                                    // failed, clears the grid's url cell, and the break ends the
                                    // grid scan for this document; the outer loop goes on with the
                                    // next marked row.
                                    if (ex.Message.ToString().Contains("no documents are registered "))
                                    {
                                        consumoExitoso = false;
                                        alertForm alertForm = new alertForm("No docs. found", "Verificar.", alertForm.enumTipoVentana.Error);
                                        valorUrl.Value = "";
                                        break;
                                    }
                                    else
                                    {
                                        // A canceled task raises no message and leaves
                                        // consumoExitoso true, so the closing success message can
                                        // still appear after this branch.
                                        if (ex.Message.Contains("A task was canceled"))
                                        {
                                            // REACTIVAR EL SERVICIO DE CONSUMO API
                                            DataRow[] table = MdlVariables.DsMenu.Tables["ModGestion"].Select("ID = 'ApiNueva'"); // REACTIVAR ON
                                            table[0]["EDITADO"] = "1"; // REACTIVAR ON | -1 = OFF | 1 = ON
                                            string filter = "ID = 'ApiNueva'";
                                            // CORREGIR EN LA B. DATOS tabla ModGestion
                                            MdlGestion.ActualizarTabla(ref table, filter);
                                            break;
                                        }
                                        
                                        // Any other exception shows a modal error, puts the cursor
                                        // back to default and stops the scan for this document;
                                        // consumoExitoso is not changed here.
                                        alertForm2.ShowDialog();
                                        this.Cursor = Cursors.Default;
                                        break;
                                    }
                                }
                            }
                            else continue;
                        }
                    }
                }
                // ALERTA FINALIZADO
                if (consumoExitoso)
                    PeldarexMsgAlerta.Mensaje("Consulta Finalizada", "Se consulto portal TUHUELL correctamente", PeldarexMsgAlerta.EIconoMSG.Informacion, PeldarexMsgAlerta.EBotonesMSG.Ok);
                // Controls come back on after the loop in every path that reaches this point,
                // whether queries succeeded or not.
                MdlVariables.EnableControls(true, this, true);
            }
        }
        /// <summary>
        /// Sets the url button column's Enabled flag just before a cell of it paints, so each row's
        /// button is drawn from that row's own url value: a non-empty url turns it on, an empty one
        /// turns it off. The column test looks at DgvListadoCompraVentas while the cell value is
        /// read through the column's own grid, and the url value must not be null for ToString to
        /// work.
        /// </summary>
        private void BtnBeforeCellPaint(object sender, BeforeCellPaintEventArgs e)
        {
            var button = sender as DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn;
            if (DgvListadoCompraVentas.Columns.Contains("url") && button.DataGridView.Rows[e.RowIndex].Cells["url"].Value.ToString() != "") // PDF o URL         
    button.Enabled = true;
            else // DESHABILITAR BOTON
            {
                button.Enabled = false;
            }
        }
        
        private void CheckUltMesOC_CheckedChanged(object sender, System.EventArgs e)
        {
        }
        /// <summary>
        /// Shapes the vouchers grid: sets general look and selection behavior, hides the tipo
        /// column, then sets header, width, alignment, read-only state and display order for the
        /// fixed voucher columns, adding the deleted and recovered columns only when deleted
        /// vouchers are listed. Each named column must already exist in the bound data, because the
        /// column indexer returns null for an unknown name and the next property set then throws
        /// NullReferenceException.
        /// </summary>
        private void FormatGridIngresos()
        {
            // FormatGridCompraVentas sets this same grid's Tag to the same value.
            DgvListaComprobantes.Tag = 1; // PARA SABER EN QUE MODO ESTOY

            DevComponents.DotNetBar.Controls.DataGridViewX _DataGridView = DgvListaComprobantes;
            _DataGridView.ColumnHeadersVisible = true;
            _DataGridView.AllowUserToOrderColumns = true;
            _DataGridView.AllowUserToResizeRows = false;
            _DataGridView.AllowUserToResizeColumns = true;
            _DataGridView.ScrollBars = ScrollBars.Both;
            _DataGridView.BorderStyle = BorderStyle.FixedSingle;
            _DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            _DataGridView.DisplayedRowCount(true);
            _DataGridView.Font = new Font("Tahoma", 8.0f);
            _DataGridView.MultiSelect = false;
            _DataGridView.RowHeadersVisible = false;
            _DataGridView.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            _DataGridView.BackgroundColor = Color.White;
            _DataGridView.AllowUserToAddRows = false;
            // The tipo column stays in the grid with its values; it is only hidden.
            var _with2 = _DataGridView.Columns["tipo"];
            _with2.Visible = false;

            // Amount format: with decimals off, 1234.5 shows as 1,235 (N0); with them on, as
            // 1,234.50 (N2). The separators follow the current culture.
            string N = "N0";
            if (this.Parametros.PermitirDecimales == true)
                N = "N2";

            var _withload = _DataGridView;

            var _with3 = _withload.Columns["numero"];
            _with3.Width = 70;
            _with3.HeaderText = "Número";
            _with3.ReadOnly = true;
            _with3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            _with3.Visible = true;
            _with3.DisplayIndex = 1;
            var _with4 = _withload.Columns["fecha"];
            _with4.Width = 70;
            _with4.HeaderText = "Fecha";
            _with4.ReadOnly = true;
            _with4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            _with4.Visible = true;
            _with4.DisplayIndex = 2;
            // The quoted slashes make '/' a literal, so the date separator does not change with
            // the culture's own separator.
            _with4.DefaultCellStyle.Format = "dd'/'MM'/'yyyy";
            var _with5 = _withload.Columns["clasificacion"];
            _with5.Width = 70;
            _with5.HeaderText = "Clasificación ";
            _with5.ReadOnly = true;
            _with5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            _with5.Visible = true;
            _with5.DisplayIndex = 3;
            var _with6 = _withload.Columns["glosa"];
            _with6.Width = 200;
            _with6.HeaderText = "Glosa";
            _with6.ReadOnly = true;
            _with6.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            _with6.Visible = true;
            // Fill makes glosa take the width left after the other columns; the 200 set above is
            // only its starting width.
            _with6.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            _with6.DisplayIndex = 4;
            var _with7 = _withload.Columns["debe"];
            _with7.Width = 90;
            _with7.HeaderText = "Debe";
            _with7.ReadOnly = true;
            _with7.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with7.Visible = true;
            _with7.DefaultCellStyle.Format = N;
            _with7.DisplayIndex = 5;
            // AllCells sizes the column to its widest content, which overrides the 90 set above.
            _with7.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            var _with8 = _withload.Columns["haber"];
            _with8.Width = 90;
            _with8.HeaderText = "Haber";
            _with8.ReadOnly = true;
            _with8.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with8.Visible = true;
            _with8.DefaultCellStyle.Format = N;
            _with8.DisplayIndex = 6;
            _with8.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            var _with9 = _withload.Columns["origen"];
            _with9.Width = 100;
            _with9.HeaderText = "Origen";
            _with9.ReadOnly = true;
            _with9.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            _with9.Visible = true;
            _with9.DisplayIndex = 7;
            var _with10 = _withload.Columns["periodo"];
            _with10.Width = 50;
            _with10.HeaderText = "Periodo";
            _with10.ReadOnly = true;
            _with10.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with10.Visible = true;
            _with10.DisplayIndex = 8;
            // These two columns are shown only when deleted vouchers are being listed, and the
            // data must then include both.
            if (ChkCompEliminados.Checked)
            {
                var _with11 = _withload.Columns["Eliminado"];
                _with11.MinimumWidth = 100;
                _with11.HeaderText = "Eliminado";
                _with11.ReadOnly = true;
                _with11.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                _with11.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                _with11.Visible = true;
                _with11.DisplayIndex = 9;

                var _with12 = _withload.Columns["recuperado"];
                _with12.MinimumWidth = 100;
                _with12.HeaderText = "Recuperado";
                _with12.ReadOnly = true;
                _with12.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                _with12.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                _with12.Visible = true;
                _with12.DisplayIndex = 10;
            }
        }

        /// <summary>
        /// Shapes the purchase and sales grid: every column is hidden first, then only the columns
        /// configured below are shown, with headers, widths, formats and display order. Visibility
        /// of several columns depends on the purchase and sales tab's Tag ("1"), the pending check,
        /// the difference check, the approvals parameter and the panama flag. Columns such as url,
        /// comprobante and ORDENNUM stay hidden but keep their values for other handlers. Required
        /// columns must exist, as a missing name makes the indexer return null and the next
        /// property set throw.
        /// </summary>
        private void FormatGridCompraVentas()
        {
            // This sets the Tag of the vouchers grid DgvListaComprobantes, not of the grid
            // formatted below.
            DgvListaComprobantes.Tag = 1; // PARA SABER EN QUE MODO ESTOY

            DevComponents.DotNetBar.Controls.DataGridViewX _DataGridView = DgvListadoCompraVentas;
            _DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            _DataGridView.ColumnHeadersVisible = true;
            _DataGridView.AllowUserToOrderColumns = true;
            _DataGridView.AllowUserToResizeRows = false;
            _DataGridView.AllowUserToResizeColumns = true;
            _DataGridView.ScrollBars = ScrollBars.Both;
            _DataGridView.BorderStyle = BorderStyle.FixedSingle;
            _DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            _DataGridView.DisplayedRowCount(true);
            _DataGridView.Font = new Font("Tahoma", 8.0f);
            _DataGridView.MultiSelect = false;
            _DataGridView.RowHeadersVisible = false;
            _DataGridView.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            _DataGridView.BackgroundColor = Color.White;
            _DataGridView.AllowUserToAddRows = false;
            // Hiding everything first means any bound column not named below, url included, stays
            // out of view.
            foreach (DataGridViewColumn coltmp in _DataGridView.Columns)
                coltmp.Visible = false;
            _DataGridView.AutoResizeColumnHeadersHeight();

            // The panama parameters object is created on every call but read only when the panama
            // flag is set.
            var panama = new ClsPanama(MdlVariables.StrCon);

            string N = "N0";
            // N2 is used when decimals are allowed or the panama flag is set; otherwise N0.
            // Example: 980.75 shows as 981 with N0 and 980.75 with N2.
            if (Parametros.PermitirDecimales | MdlVariables.panama)
                N = "N2";
            var _withload = _DataGridView;
            var _with1 = _withload.Columns["mes"];
            _with1.Width = 40;
            _with1.HeaderText = "Mes";
            _with1.ReadOnly = true;
            _with1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with1.Visible = true;
            _with1.DisplayIndex = 1;
            var _with2 = _withload.Columns["periodo"];
            _with2.Width = 40;
            _with2.HeaderText = "Año";
            _with2.ReadOnly = true;
            _with2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with2.Visible = true;
            _with2.DisplayIndex = 2;
            var _with3 = _withload.Columns["correlativo"];
            _with3.Width = 50;
            _with3.HeaderText = "Correl.";
            _with3.ReadOnly = true;
            _with3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with3.Visible = true;
            _with3.DisplayIndex = 3;
            // The correlative column shows only when the tab Tag is "1" and the pending check is
            // off; in every other case it is hidden again.
            if (Conversions.ToString(SuperTabItemCompraVenta.Tag) == "1" & CheckBoxX1Pendientes.Checked == false)
                _with3.Visible = true;
            else
                _with3.Visible = false;
            var _with4 = _withload.Columns["alias_doc"];
            _with4.Width = 50;
            _with4.HeaderText = "T.Doc";
            _with4.ReadOnly = true;
            _with4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            _with4.Visible = true;
            _with4.DisplayIndex = 4;
            var _with5 = _withload.Columns["tipo_documento"];
            _with5.Width = 40;
            _with5.HeaderText = "Tipo.Doc";
            _with5.ReadOnly = true;
            _with5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            // tipo_documento is given a place in the order but stays hidden.
            _with5.Visible = false;
            _with5.DisplayIndex = 5;

            var _with6 = _withload.Columns["numero"];
            _with6.MinimumWidth = 65;
            _with6.HeaderText = "Nº Docto.";
            _with6.ReadOnly = true;
            _with6.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with6.Visible = true;
            _with6.DisplayIndex = 6;
            // Programmatic sort mode stops a header click from sorting the column by itself;
            // sorting on numero and ORDENNUM happens only through code.
            _with6.SortMode = DataGridViewColumnSortMode.Programmatic;

            var _withh = _withload.Columns["ORDENNUM"];
            _withh.SortMode = DataGridViewColumnSortMode.Programmatic;

            var _with7 = _withload.Columns["rut"];
            _with7.Width = 75;
            _with7.HeaderText = "Emisor";
            _with7.ReadOnly = true;
            _with7.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with7.Visible = true;
            // The N format changes the rut display only when the cell values are numeric; text
            // values show as they are.
            _with7.DefaultCellStyle.Format = N;
            _with7.DisplayIndex = 7;
            var _with8 = _withload.Columns["nomcte"];
            _with8.MinimumWidth = 100;
            _with8.HeaderText = "Razon Social";
            _with8.ReadOnly = true;
            _with8.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            _with8.AutoSizeMode = DataGridViewAutoSizeColumnMode.None;
            _with8.Width = 250;
            _with8.Visible = true;
            _with8.DisplayIndex = 8;
            var _with9 = _withload.Columns["fecha_ing"];
            _with9.Width = 70;
            // With the tab Tag "1" the header reads "Fecha Doc."; any other Tag gives "F.Emision".
            _with9.HeaderText = Conversions.ToString(Interaction.IIf(Conversions.ToString(SuperTabItemCompraVenta.Tag) == "1", "Fecha Doc.", "F.Emision"));
            _with9.ReadOnly = true;
            _with9.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            _with9.Visible = true;
            _with9.DefaultCellStyle.Format = "dd'/'MM'/'yyyy";
            _with9.DisplayIndex = 9;
            var _with10 = _withload.Columns["fecing"];
            _with10.Width = 70;
            _with10.HeaderText = "Fecha Importacion";
            _with10.ReadOnly = true;
            _with10.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            _with10.Visible = false;
            _with10.DisplayIndex = 10;
            // The import date column shows only while the pending check is on.
            if (CheckBoxX1Pendientes.Checked)
                _with10.Visible = true;
            else
                _with10.Visible = false;
            var _with11 = _withload.Columns["fecha_vto"];
            _with11.Width = 70;
            _with11.HeaderText = "Fecha Vcto.";
            _with11.ReadOnly = true;
            _with11.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            _with11.Visible = false;
            _with11.DefaultCellStyle.Format = "dd'/'MM'/'yyyy";
            // fecha_vto takes display slot 10 after fecing did; setting a display index moves the
            // other columns, so the later assignment keeps the slot.
            _with11.DisplayIndex = 10;
            // This ends with the due date column visible in every case, after the false set above.
            _with11.Visible = true;
            var _with12 = _withload.Columns["glosa"];
            _with12.MinimumWidth = 100;
            _with12.HeaderText = "Glosa";
            _with12.ReadOnly = true;
            _with12.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            _with12.AutoSizeMode = DataGridViewAutoSizeColumnMode.None;
            _with12.Width = 220;
            _with12.Visible = true;
            _with12.DisplayIndex = 11;
            var _withu = _withload.Columns["comprobante"];
            // comprobante stays hidden, but the url refresh still reads its cell values to match
            // rows.
            _withu.Visible = false;
            var _with13 = _withload.Columns["num_compro"];
            _with13.MinimumWidth = 60;
            _with13.HeaderText = "Compro.";
            _with13.ReadOnly = true;
            _with13.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            _with13.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            _with13.Visible = true;
            _with13.DisplayIndex = 12;
            // estadoPago is required in the data, unlike the payment columns below, and shows only
            // with the tab Tag "1".
            var _with14 = _withload.Columns["estadoPago"];
            _with14.MinimumWidth = 70;
            _with14.HeaderText = "Estado Pago";
            _with14.ReadOnly = true;
            _with14.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            _with14.Visible = false;
            _with14.DisplayIndex = 22;
            if (Conversions.ToString(SuperTabItemCompraVenta.Tag) == "1") // Compra Venta
                _with14.Visible = true;
            // Each payment column below is formatted only if the data carries it, and shown only
            // when the tab Tag is "1".
            if (_withload.Columns.Contains("pago") == true)
            {
                var _withp = _withload.Columns["pago"];
                _withp.MinimumWidth = 70;
                _withp.HeaderText = "Pago";
                _withp.ReadOnly = true;
                _withp.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                _withp.Visible = false;
                _withp.DisplayIndex = 23;
                if (Conversions.ToString(SuperTabItemCompraVenta.Tag) == "1") // Compra Venta
                    _withp.Visible = true;
            }

            if (_withload.Columns.Contains("fechaPago") == true)
            {
                var _withf = _withload.Columns["fechaPago"];
                _withf.MinimumWidth = 80;
                _withf.HeaderText = "Fecha Pago";
                _withf.ReadOnly = true;
                _withf.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                _withf.DefaultCellStyle.Format = "dd-MM-yyyy";
                _withf.Visible = false;
                _withf.DisplayIndex = 24;
                if (Conversions.ToString(SuperTabItemCompraVenta.Tag) == "1") // Compra Venta
                    _withf.Visible = true;
            }

            if (_withload.Columns.Contains("nomBanco") == true)
            {
                var _withb = _withload.Columns["nomBanco"];
                _withb.MinimumWidth = 80;
                _withb.HeaderText = "Banco";
                _withb.ReadOnly = true;
                _withb.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                _withb.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                _withb.Visible = false;
                _withb.DisplayIndex = 25;
                if (Conversions.ToString(SuperTabItemCompraVenta.Tag) == "1") // Compra Venta
                    _withb.Visible = true;
            }

            if (_withload.Columns.Contains("nomConcepto") == true)
            {
                var _withc = _withload.Columns["nomConcepto"];
                _withc.MinimumWidth = 90;
                _withc.HeaderText = "Concepto";
                _withc.ReadOnly = true;
                _withc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                _withc.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                _withc.Visible = false;
                _withc.DisplayIndex = 26;
                if (Conversions.ToString(SuperTabItemCompraVenta.Tag) == "1") // Compra Venta
                    _withc.Visible = true;
            }

            if (_withload.Columns.Contains("numCheque") == true)
            {
                var _withn = _withload.Columns["numCheque"];
                _withn.MinimumWidth = 70;
                _withn.HeaderText = "Cheque";
                _withn.ReadOnly = true;
                _withn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                _withn.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                _withn.Visible = false;
                _withn.DisplayIndex = 27;
                if (Conversions.ToString(SuperTabItemCompraVenta.Tag) == "1") // Compra Venta
                    _withn.Visible = true;
            }

            // Without the pending check, origen stays hidden from the loop that hid every column.
            if (CheckBoxX1Pendientes.Checked == true)
            {
                var _with15 = _withload.Columns["origen"];
                _with15.MinimumWidth = 50;
                _with15.HeaderText = "Origen";
                _with15.ReadOnly = true;
                _with15.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft;
                _with15.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                _with15.Visible = true;
                _with15.DisplayIndex = 13;
            }

            var _with16 = _withload.Columns["monto_afecto"];
            _with16.MinimumWidth = 70;
            _with16.HeaderText = "Afecto";
            _with16.ReadOnly = true;
            _with16.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with16.Visible = true;
            _with16.DefaultCellStyle.Format = N;
            // Slot 13 is also given to origen above; being set later, monto_afecto takes it and
            // origen moves.
            _with16.DisplayIndex = 13;
            var _with17 = _withload.Columns["monto_exento"];
            _with17.MinimumWidth = 70;
            _with17.HeaderText = "Exento";
            _with17.ReadOnly = true;
            _with17.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with17.Visible = true;
            _with17.DefaultCellStyle.Format = N;
            _with17.DisplayIndex = 14;

            DataGridViewColumn Textoiva;

            if (MdlVariables.panama) // PANAMA
            {
                 // Leer must run before NombreImpuesto is read, as the tax header comes from it.
                 panama.Leer(); // consultar parametros
                 Textoiva = _withload.Columns["monto_iva"];
                Textoiva.MinimumWidth = 60;
                Textoiva.HeaderText = panama.NombreImpuesto;
                Textoiva.ReadOnly = true;
                Textoiva.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                Textoiva.Visible = true;
                Textoiva.DefaultCellStyle.Format = N;
                Textoiva.DisplayIndex = 15;
            }
            else // NO ES PANAMA
            {
                Textoiva = _withload.Columns["monto_iva"];
                Textoiva.MinimumWidth = 60;
                Textoiva.HeaderText = "IVA";
                Textoiva.ReadOnly = true;
                Textoiva.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                Textoiva.Visible = true;
                Textoiva.DefaultCellStyle.Format = N;
                Textoiva.DisplayIndex = 15;
            }

            var _with18 = _withload.Columns["monto_adicional"];
            _with18.MinimumWidth = 75;
            _with18.HeaderText = "Adicional";
            _with18.ReadOnly = true;
            _with18.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with18.Visible = true;
            _with18.DefaultCellStyle.Format = N;
            _with18.DisplayIndex = 16;
            var _with19 = _withload.Columns["imp_especifico"];
            _with19.MinimumWidth = 75;
            _with19.HeaderText = "Especifico";
            _with19.ReadOnly = true;
            _with19.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with19.Visible = true;
            _with19.DefaultCellStyle.Format = N;
            _with19.DisplayIndex = 17;

            DataGridViewColumn if_rec;

            if (MdlVariables.panama) // PANAMA
            {
                // Leer runs again here before NombreImpuesto is used for the retained and
                // non-recoverable headers.
                panama.Leer(); // consultar parametros
                var _with20 = _withload.Columns["iva_ret"];
                _with20.MinimumWidth = 90;
                // The header is NombreImpuesto followed by " Retenido"; the next column uses " No
                // Recuperable".
                _with20.HeaderText = panama.NombreImpuesto + " Retenido";
                _with20.ReadOnly = true;
                _with20.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                _with20.Visible = true;
                _with20.DefaultCellStyle.Format = N;
                _with20.DisplayIndex = 18;

                if_rec = _withload.Columns["iva_rec"];
                if_rec.MinimumWidth = 120;
                if_rec.HeaderText = panama.NombreImpuesto + " No Recuperable";
                if_rec.ReadOnly = true;
                if_rec.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                if_rec.Visible = true;
                if_rec.DefaultCellStyle.Format = N;
                if_rec.DisplayIndex = 19;
            }
            else // NO ES PANAMA
            {
                var _with21 = _withload.Columns["iva_ret"];
                _with21.MinimumWidth = 90;
                _with21.HeaderText = "IVA Retenido";
                _with21.ReadOnly = true;
                _with21.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                _with21.Visible = true;
                _with21.DefaultCellStyle.Format = N;
                _with21.DisplayIndex = 18;

                if_rec = _withload.Columns["iva_rec"];
                if_rec.MinimumWidth = 120;
                if_rec.HeaderText = "Iva No Recuperable";
                if_rec.ReadOnly = true;
                if_rec.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                if_rec.Visible = true;
                if_rec.DefaultCellStyle.Format = N;
                if_rec.DisplayIndex = 19;
            }


            var _with22 = _withload.Columns["monto_total"];
            _with22.MinimumWidth = 70;
            _with22.HeaderText = "Total";
            _with22.ReadOnly = true;
            _with22.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            _with22.Visible = true;
            _with22.DefaultCellStyle.Format = N;
            _with22.DisplayIndex = 20;
            var _with23 = _withload.Columns["diferencia"];
            _with23.MinimumWidth = 75;
            _with23.HeaderText = "Diferencia";
            _with23.ReadOnly = true;
            _with23.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            // The difference column follows the difference check each time the grid is formatted.
            if (chbDiferencia.Checked)
                _with23.Visible = true;
            else
                _with23.Visible = false;
            _with23.DefaultCellStyle.Format = N;
            _with23.DisplayIndex = 21;

            // The approval status column is formatted only when the approvals parameter is 1, the
            // tab Tag is 1 and the pending check is off. Here the tab Tag is parsed as a number,
            // so it must hold numeric text when approvals are on.
            if (Conversions.ToDouble(Parametros.aprobacionescompras) == 1d) // SI ESTA HABILITADO EN PARAMETROS
                                                                           // APROVACIONES A COMPRAS
                if (Conversions.ToDouble(SuperTabItemCompraVenta.Tag.ToString()) == 1d) // COMPRAS
                    if (CheckBoxX1Pendientes.Checked == false)
                    {
                        DataGridViewColumn tipoestado = _withload.Columns["estadoapro"];
                        tipoestado.MinimumWidth = 100;
                        tipoestado.HeaderText = "Estado Aprobación";
                        tipoestado.ReadOnly = true;
                        tipoestado.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                        tipoestado.DisplayIndex = 28;
                        if (Conversions.ToDouble(Parametros.aprobacionescompras) == 1d)
                            tipoestado.Visible = true;
                        else
                            tipoestado.Visible = false;
                    }

            // Clears only the local reference; the grid and its settings are unchanged.
            _DataGridView = null;
        }

        /// <summary>
        /// Picks the filter routine from the vouchers tab's Tag through a loose numeric compare:
        /// Tag 14 or 16 is at least 4, so the purchase and sales filter runs; a Tag such as 1 runs
        /// the vouchers filter. A text Tag such as "14" is converted to a number for the compare.
        /// </summary>
        private void BtnFiltrarOC_Click(object sender, System.EventArgs e)
        {
            // Tag = 14 : DataGridViewX es compras
            // Tag = 16 : DataGridViewX es Ventas


            if (Conversions.ToBoolean(Operators.ConditionalCompareObjectGreaterEqual(SuperTabItemComprobantes.Tag, 4, false))) // compra venta (14 y 16)
                Filtrar_CompraVentas();
            else
                Filtrar_Comprobantes();
        }
    }
}
