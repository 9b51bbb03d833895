/*
 * Saves, validates, deletes and prints labels for a fixed asset, and holds the Leave handlers that
 * check each lookup code as the user tabs through the entry form. Grabar treats "*" in TxbID as a
 * new asset: it saves the ClsAfiBienes row, then an opening ClsAfiStock row and, when movements
 * are allowed, an entry ClsAfiMovimientos row. For an existing asset, a changed quantity is pushed
 * to movements and stock as a difference. Each Leave handler reads its code through the matching
 * class, shows the description and moves focus to the next field, forming a fixed tab chain.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public partial class FrmAfiIngresoActivo : DevComponents.DotNetBar.Office2007RibbonForm
    {

        /// <summary>
        /// Builds a ClsAfiBienes from the form and saves it. It returns true only when every write
        /// on the chosen path succeeds. Each failure shows its own alert, and any exception, such
        /// as text in a number box, is caught and reported as a failed save.
        /// </summary>
        private bool Grabar()
        {
            bool grabar = default;
            try
            {
                ClsAfiBienes clsAfiBienes = new ClsAfiBienes();
                int ordencompra, vidautil, ubicacion, responsable, numdoccyv;
                decimal costoCompra, valorResidual;
                bool flagGrabar = false;
                double rptMensaje;


                // The ordinal comparison treats exactly "*" as a request for a new asset.
                // flagGrabar then selects the insert path for the rest of the method.
                if (Operators.CompareString(TxbID.Text, "*", false) == 0)
                {

                    // The new id is shown in TxbID only after all writes on the insert path
                    // succeed.
                    clsAfiBienes.Id = clsAfiBienes.ObtenerUltimoId();
                    flagGrabar = true;
                }
                else if (!string.IsNullOrEmpty(TxbID.Text))
                {

                    clsAfiBienes.Id = Conversions.ToInteger(TxbID.Text);
                    // Leer runs before the form values are copied in, so every property set below
                    // overrides what it loaded. Its result is not checked.
                    clsAfiBienes.Leer();
                }
                else
                {
                    // An empty ID stops the method before any database call.
                    MdlVariables.Alerta_Msgbox("El campo ID está vacío.", "Alerta");
                    return false;
                }
                clsAfiBienes.FechaIngreso = DtpFechaIngreso.Value;
                clsAfiBienes.Nombre = TxbNombre.Text;
                clsAfiBienes.Descripcion = TxbDescripcion.Text;
                clsAfiBienes.NumeroSerie = TxbNumeroSerie.Text;

                if (string.IsNullOrEmpty(TxbCodBarra.Text))
                {
                     // The MessageBox result goes through int, string and double. DialogResult.Yes
                     // and MsgBoxResult.Yes both have the value 6, so the comparison below matches
                     // a Yes click.
                     rptMensaje = Conversions.ToDouble(Conversions.ToString((int)MessageBox.Show("¿Desea crear el Codigo de barra de forma automatica?", "Codigo Barra Automatico", MessageBoxButtons.YesNo, MessageBoxIcon.Question)));
                    if (rptMensaje == (double)MsgBoxResult.Yes)
                    {
                        // The id is zero-padded to 13 characters and echoed to the form; id 57
                        // gives 0000000000057. A positive int has at most 10 digits, so the
                        // padding always applies.
                        clsAfiBienes.CodigoBarra = clsAfiBienes.Id.ToString().PadLeft(13, '0') ;
                        TxbCodBarra.Text = clsAfiBienes.CodigoBarra;
                    }
                    else
                    {
                        // Answering No saves the asset with an empty barcode.
                        clsAfiBienes.CodigoBarra = "";
                    }
                }
                else
                {
                    clsAfiBienes.CodigoBarra = TxbCodBarra.Text;
                }
                
                // Grupo and Subgrupo have no blank check. An empty or non-numeric box throws here,
                // and the catch below reports the save as failed.
                clsAfiBienes.Grupo = Conversions.ToInteger(TxbGrupo.Text);
                clsAfiBienes.Subgrupo = Conversions.ToInteger(TxbSubGrupo.Text);
                clsAfiBienes.CodigoInterno = TxbCodigoInterno.Text;

                // Each optional numeric box follows the same pattern from here on: blank means 0,
                // otherwise the text is converted, and non-numeric text throws into the catch.
                if (string.IsNullOrEmpty(TxbUnineg.Text))
                    clsAfiBienes.UniNeg = 0;
                else
                {
                    clsAfiBienes.UniNeg = Conversions.ToInteger(TxbUnineg.Text);
                }
                if (string.IsNullOrEmpty(TxbOrdenCompra.Text))
                    ordencompra = 0;
                else
                {
                    ordencompra = Conversions.ToInteger(TxbOrdenCompra.Text);
                }
                clsAfiBienes.OrderCompra = ordencompra;
                clsAfiBienes.FechaCompra = DtpFechaCompra.Value;

                if (string.IsNullOrEmpty(TxbCostoCompra.Text))
                    costoCompra = 0;
                else
                {
                    // Conversions.ToDecimal parses with the current culture, so the decimal
                    // separator typed must match the machine's regional settings.
                    costoCompra = Conversions.ToDecimal(TxbCostoCompra.Text);
                }
                clsAfiBienes.CostoCompra = costoCompra;
                clsAfiBienes.Codbus = TxbCodbus.Text;

                if (string.IsNullOrEmpty(TxbValorResidual.Text))
                    valorResidual = 0;
                else
                {
                    valorResidual = Conversions.ToDecimal(TxbValorResidual.Text);
                }
                clsAfiBienes.ValorResidual = valorResidual;
                // A combo with no selection gives a null SelectedValue, which
                // Conversions.ToInteger turns into 0.
                clsAfiBienes.MetodoDepreciacion = Conversions.ToInteger(CmbMetodoDepre.SelectedValue);
                clsAfiBienes.FechaUltimaDepreciacion = DtpFecUltimaDepre.Value;

                if(string.IsNullOrEmpty(TxbVidaUtil.Text))
                    vidautil = 0;
                else
                {
                    vidautil = Conversions.ToInteger(TxbVidaUtil.Text);
                }
                clsAfiBienes.VidaUtil = vidautil;

                if (string.IsNullOrEmpty(TxbUbicacion.Text))
                    ubicacion = 0;
                else
                {
                    ubicacion = Conversions.ToInteger(TxbUbicacion.Text);
                }
                clsAfiBienes.Ubicacion = ubicacion;

                if (string.IsNullOrEmpty(TxbDepartamento.Text))
                    clsAfiBienes.Departamento = 0;
                else
                {
                    clsAfiBienes.Departamento = Conversions.ToInteger(TxbDepartamento.Text);
                }

                if (string.IsNullOrEmpty(TxbResponsable.Text))
                    responsable = 0;
                else
                {
                    responsable = Conversions.ToInteger(TxbResponsable.Text);
                }
                clsAfiBienes.Responsable = responsable;

                // The account is stored as typed, with no lookup here. TxbCuenta_Leave is where it
                // is checked against the chart of accounts.
                clsAfiBienes.CuentaContable = TxbCuenta.Text;

                clsAfiBienes.Estado = Conversions.ToInteger(CmbEstado.SelectedValue);


                if (string.IsNullOrEmpty(TxbDocumentocyv.Text))
                    numdoccyv = 0;
                else
                {
                    numdoccyv = Conversions.ToInteger(TxbDocumentocyv.Text);
                }
                clsAfiBienes.NumDocCyV = numdoccyv;


                if (string.IsNullOrEmpty(TxbRutcyv.Text))
                    clsAfiBienes.RutCyV = 0;
                else
                {
                    clsAfiBienes.RutCyV = Conversions.ToInteger(TxbRutcyv.Text);
                }

                clsAfiBienes.TipoDocCyV = Conversions.ToInteger(CmbTipoDocumentocyv.SelectedValue);
                clsAfiBienes.ManejaMantencion = ChkManejaMantencion.Checked;
                clsAfiBienes.PermiteMovimiento = ChkPermiteMovimientos.Checked;
                clsAfiBienes.DeBaja = ChkDeBaja.Checked;
                // Only a new asset starts with EnMantenimiento 0. An existing one keeps whatever
                // Leer left in that property.
                if (flagGrabar == true)
                    clsAfiBienes.EnMantenimiento = 0;

                clsAfiBienes.Loging = MdlVariables.login_id;
                if (clsAfiBienes.Grabar())
                {
                    if (flagGrabar == true)
                    {
                        DateTime fechaHora = DateAndTime.Now;
                        int cantidad;

                        if(!string.IsNullOrEmpty(TxbCantidad.Text))
                        {
                            if (string.IsNullOrEmpty(TxbCantidad.Text))
                            {
                                cantidad = 1;
                                TxbCantidad.Text = "1";
                            }
                            else
                            {
                                // The typed quantity is used as is, with no range check.
                                // Non-numeric text throws into the catch.
                                cantidad = Conversions.ToInteger(TxbCantidad.Text);
                            }

                            ClsAfiStock clsAfiStock = new ClsAfiStock();
                            // The opening stock row places the whole quantity at the asset's own
                            // location under a new stock id.
                            clsAfiStock.Id = clsAfiStock.ObtenerUltimoId();
                            clsAfiStock.IdActivo = clsAfiBienes.Id;
                            clsAfiStock.Ubicacion = clsAfiBienes.Ubicacion;
                            clsAfiStock.CantidadDisponible = cantidad;
                            // Uses fechaHora, so the stock row and the entry movement below carry
                            // the same timestamp.
                            clsAfiStock.FechaUltimaActualizacion = fechaHora;
                            if (clsAfiStock.Grabar())
                            {
                                ClsAfiMovimientos clsAfiMovimientos = new ClsAfiMovimientos();
                                // The entry movement goes from location 0 to the asset's location
                                // for the typed quantity, with Stock 0 and Motivo -1, under a new
                                // movement id.
                                clsAfiMovimientos.Id = clsAfiMovimientos.ObtenerUltimoId();
                                clsAfiMovimientos.IdActivo = clsAfiBienes.Id;
                                clsAfiMovimientos.UbicacionOrigen = 0;
                                clsAfiMovimientos.UbicacionDestino = clsAfiBienes.Ubicacion;
                                clsAfiMovimientos.FechaMovimiento = fechaHora;
                                clsAfiMovimientos.Cantidad = Conversions.ToInteger(TxbCantidad.Text);
                                clsAfiMovimientos.Responsable = clsAfiBienes.Responsable;
                                clsAfiMovimientos.Notas = "Entrada Activo";
                                clsAfiMovimientos.Stock = 0;

                                clsAfiMovimientos.Motivo = -1;
                                // When ChkPermiteMovimientos is unchecked, the condition is
                                // already true before Grabar runs. No movement row is written, and
                                // the save still counts as successful.
                                if (ChkPermiteMovimientos.Checked != true || clsAfiMovimientos.Grabar())
                                {
                                    MdlVariables.Info_Msgbox("Grabado con éxito", "Información");
                                    // TxbID changes from "*" to the real id, so saving again takes
                                    // the update path instead of inserting a second asset.
                                    TxbID.Text = Conversions.ToString(clsAfiBienes.Id);
                                    grabar = true;
                                }
                                else
                                {
                                    MdlVariables.Alerta_Msgbox("Error al grabar Movimiento", "Alerta");
                                    grabar = false;
                                }
                            }
                            else
                            {
                                // A failed stock write ends the insert path with false, and no
                                // movement is attempted.
                                MdlVariables.Alerta_Msgbox("Error al grabar Stock", "Alerta");
                                grabar = false;
                            }

                        }
                        else
                        {
                            // A blank quantity defaults to 1 and is written back to the box. The
                            // stock row and the movement below use 1 directly.
                            TxbCantidad.Text = "1";
                            ClsAfiStock clsAfiStock = new ClsAfiStock();
                            clsAfiStock.Id = clsAfiStock.ObtenerUltimoId();
                            clsAfiStock.IdActivo = clsAfiBienes.Id;
                            clsAfiStock.Ubicacion = clsAfiBienes.Ubicacion;
                            clsAfiStock.CantidadDisponible = 1;
                            clsAfiStock.FechaUltimaActualizacion = DateAndTime.Now;
                            if (clsAfiStock.Grabar())
                            {
                                ClsAfiMovimientos clsAfiMovimientos = new ClsAfiMovimientos();
                                clsAfiMovimientos.Id = clsAfiMovimientos.ObtenerUltimoId();
                                clsAfiMovimientos.IdActivo = clsAfiBienes.Id;
                                clsAfiMovimientos.UbicacionOrigen = 0;
                                clsAfiMovimientos.UbicacionDestino = clsAfiBienes.Ubicacion;
                                clsAfiMovimientos.FechaMovimiento = fechaHora;
                                clsAfiMovimientos.Cantidad = 1;
                                clsAfiMovimientos.Responsable = clsAfiBienes.Responsable;
                                clsAfiMovimientos.Notas = "Entrada Activo";
                                clsAfiMovimientos.Stock = 0;
                                clsAfiMovimientos.Motivo = -1;

                                if (ChkPermiteMovimientos.Checked != true || clsAfiMovimientos.Grabar())
                                {
                                    MdlVariables.Info_Msgbox("Grabado con éxito", "Información");
                                    TxbID.Text = Conversions.ToString(clsAfiBienes.Id);
                                    grabar = true;
                                }
                                else
                                {
                                    MdlVariables.Alerta_Msgbox("Error al grabar Movimiento", "Alerta");
                                    grabar = false;
                                }
                            }
                            else
                            {
                                MdlVariables.Alerta_Msgbox("Error al grabar Stock", "Alerta");
                                grabar = false;
                            }
                        }
                    }
                    else
                    {
                        // The quantity is compared and applied only when ValidarMovimientosActivo
                        // returns false. When it returns true, the asset is saved with stock and
                        // movements untouched and the save is reported as successful.
                        if (clsAfiBienes.ValidarMovimientosActivo() == false)
                        {
                            // el activo no posee movimentos y se actualizan la cantidad del stock y los movimientos
                            int cantidad;
                            // A blank box counts as 1, the same default used for a new asset.
                            if (string.IsNullOrEmpty(TxbCantidad.Text))
                                cantidad = 1;
                            else
                            {
                                cantidad = Conversions.ToInteger(TxbCantidad.Text);
                            }

                            // The stored quantity is kept in the form's cantidadActivo field for
                            // the comparison and difference below.
                            cantidadActivo = clsAfiBienes.CantidadActivo();

                            if (cantidad != cantidadActivo)
                            {
                                 // la cantidad ingresada es deferente a la cantidad original
                                if (clsAfiBienes.ActualizarMovimiento(cantidad))
                                {
                                    int cantTemp;
                                    // se actualizaron los movimientos
                                    cantTemp = checked(cantidad - cantidadActivo); 
                                    if (cantTemp > 0)
                                    {
                                        if (clsAfiBienes.ActualizarStock(cantTemp, true))
                                        {
                                            MdlVariables.Info_Msgbox("Grabado con éxito", "Información");
                                            grabar = true;

                                        }
                                        else
                                        {
                                            MdlVariables.Alerta_Msgbox("Error al grabar Stock", "Alerta");
                                            grabar = false;
                                        }
                                    }
                                    else
                                    {
                                        if (clsAfiBienes.ActualizarStock(cantTemp, false))
                                        {
                                            MdlVariables.Info_Msgbox("Grabado con éxito", "Información");
                                            grabar = true;

                                        }
                                        else
                                        {
                                            MdlVariables.Alerta_Msgbox("Error al grabar Stock", "Alerta");
                                            grabar = false;
                                        }
                                    }

                                   
                                }
                                else
                                {
                                    MdlVariables.Alerta_Msgbox("Error al grabar Movimiento", "Alerta");
                                    grabar = false;
                                }
                            }
                            else
                            {
                                // The quantity is unchanged, so only the asset record was written.
                                MdlVariables.Info_Msgbox("Grabado con éxito", "Información");
                                grabar = true;
                            }
                        }
                        else
                        {
                            MdlVariables.Info_Msgbox("Grabado con éxito", "Información");
                            grabar = true;
                        }
                    }
                }
                else
                {
                    // Reached when the asset write itself fails; no stock or movement write was
                    // attempted.
                    MdlVariables.Alerta_Msgbox("Error al grabar Bien", "Alerta");
                    grabar = false;
                }
            }
            catch (Exception ex)
            {
                // SetProjectError and ClearProjectError keep the Visual Basic Err object in step
                // with the caught exception. The method then returns false.
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al grabar Bien: " + ex.Message, "Error al grabar Bien");
                grabar = false;
                ProjectData.ClearProjectError();
            }

            return grabar;
        }
        /// <summary>
        /// Checks that the required boxes are non-empty in this order: Nombre, Descripcion, Grupo,
        /// SubGrupo, CodigoInterno, Ubicacion, Responsable. It stops at the first empty one, so the
        /// user sees a single alert. Only emptiness is tested; a space passes, and numeric form is
        /// tested only when Grabar converts the value.
        /// </summary>
        private bool Validar()
        {
            bool validar;
            try
            {
                if (Operators.CompareString(TxbNombre.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar un Nombre", "Alerta");
                    validar = false;
                }
                else if (Operators.CompareString(TxbDescripcion.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar una Descripción", "Alerta");
                    validar = false;
                }
                else if (Operators.CompareString(TxbGrupo.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar un Grupo", "Alerta");
                    validar = false;
                }
                else if (Operators.CompareString(TxbSubGrupo.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar un Sub-Grupo", "Alerta");
                    validar = false;
                }
                else if (Operators.CompareString(TxbCodigoInterno.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar un Codigo Interno", "Alerta");
                    validar = false;
                }
                else if (Operators.CompareString(TxbUbicacion.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar una Ubicacion", "Alerta");
                    validar = false;
                }
                else if (Operators.CompareString(TxbResponsable.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar un Responsable", "Alerta");
                    validar = false;
                }
                else
                    validar = true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al validar datos: " + ex.Message, "Alerta");
                validar = false;
                ProjectData.ClearProjectError();
            }

            return validar;
        }
        /// <summary>
        /// Deletes an asset in the order asset row, movement rows, stock rows. Each step runs only
        /// when the previous one succeeded, and each failure has its own alert.
        /// </summary>
        private bool Eliminar()
        {
            bool eliminar = default;
            try
            {
                // A TxbID holding "*" or nothing is skipped without any message.
                if (Operators.CompareString(TxbID.Text, "*", false) != 0 && Operators.CompareString(TxbID.Text, "", false) != 0)
                {
                    ClsAfiBienes clsAfiBienes = new ClsAfiBienes();
                    clsAfiBienes.Id = Conversions.ToInteger(TxbID.Text);
                    clsAfiBienes.Leer();
                    // An asset for which ValidarMovimientosActivo returns true is refused. Grabar
                    // uses the same test before changing quantities.
                    if (clsAfiBienes.ValidarMovimientosActivo() == false)
                    {
                        if (clsAfiBienes.Eliminar())
                        {
                            if (clsAfiBienes.EliminarMovimiento())
                            {
                                if (clsAfiBienes.EliminarStock())
                                {
                                    MdlVariables.Info_Msgbox("Bien Eliminado correctamente", "Información");
                                    // After all three deletes succeed, the form is reset through
                                    // Limpiar.
                                    Limpiar();
                                }
                                else
                                {
                                    MdlVariables.Alerta_Msgbox("Error al eliminar Stock", "Alerta");
                                    eliminar = false;
                                }
                            }
                            else
                            {
                                MdlVariables.Alerta_Msgbox("Error al eliminar Movimiento", "Alerta");
                                eliminar = false;
                            }
                        }
                        else
                        {
                            MdlVariables.Alerta_Msgbox("Bien no se pudo eliminar", "Alerta");
                            eliminar = false;
                        }
                    }
                    else
                    {
                        MdlVariables.Alerta_Msgbox("El Activo posee movimientos", "Alerta");
                        eliminar = false;
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al Elimiar Bien: " + ex.Message, "Error al Eliminar");
                eliminar = false;
                ProjectData.ClearProjectError();
            }

            return eliminar;
        }
        /// <summary>
        /// Prints the label for the asset in TxbID on the printer named in
        /// MdlVariables.activo_printer_Eti. It uses the 'plantillavalebien' template stored as
        /// bytes in ConFormatos and data from ClsAfiBienes.DS_PlanillaBienes. It returns false with
        /// an alert when no printer or no template is set.
        /// </summary>
        private bool ImprimirValeBien()
        {

            bool rptImprimir;

            try
            {
                // An empty printer name stops the method before the template is queried.
                if (Operators.CompareString(MdlVariables.activo_printer_Eti, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Sin Impresora Definida.", "Alerta");
                    return false;
                }
                rptImprimir = false;
                Stimulsoft.Report.StiReport rptStimulsoft = new Stimulsoft.Report.StiReport();
                System.Data.SqlClient.SqlConnection sqlConexion = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon);
                System.Data.SqlClient.SqlDataAdapter sqlComandoAdapter = new System.Data.SqlClient.SqlDataAdapter("Select nombre_archivo,archivo FROM ConFormatos WHERE nombre_archivo= 'plantillavalebien'", sqlConexion);
                System.Data.DataSet sqlDataSet = new System.Data.DataSet();
                sqlComandoAdapter.Fill(sqlDataSet, "Archivos");

                // Without a template row the method stops before any asset data is read.
                if (sqlDataSet.Tables["Archivos"].Rows.Count == 0)
                {
                    MdlVariables.Alerta_Msgbox("Sin Formato de Impresión Definido.", "Alerta");
                    return false;
                }
                // Only the first matching template row is used.
                byte[] rptCadena = (byte[])sqlDataSet.Tables["Archivos"].Rows[0]["archivo"];
                System.IO.Stream ms = new System.IO.MemoryStream(rptCadena);
                rptStimulsoft.Load(rptCadena);
                string rptSql = "";

                sqlDataSet = new System.Data.DataSet();
                ClsAfiBienes clsAfiBienes = new ClsAfiBienes();
                // A non-numeric TxbID, including "*", throws at this conversion and goes to the
                // log in the catch.
                clsAfiBienes.Id = Conversions.ToInteger(TxbID.Text); //N° Activo
                sqlDataSet = clsAfiBienes.DS_PlanillaBienes();
                // The dataset is registered before Render so the template binds to this asset's
                // data.
                rptStimulsoft.RegData(sqlDataSet);
                rptStimulsoft.Render();
                rptStimulsoft.ReportName = "BIEN N° " + TxbID.Text;
                // ps is the form's printer settings object. Its printer and job name are set here,
                // and its page range is set per template page below.
                ps.PrinterName = MdlVariables.activo_printer_Eti;
                ps.PrintFileName = rptStimulsoft.ReportName;
                rptStimulsoft.CompiledReport.ReportName = "BIEN N° " + TxbID.Text;
       
                // Maps each template page name to its range of rendered pages. rptToPage
                // accumulates across template pages: if page A renders 2 pages and page B renders
                // 1, A gets 1 to 2 and B gets 3 to 3.
                System.Collections.Generic.Dictionary<string, int[]> rptPageNumbers = new System.Collections.Generic.Dictionary<string, int[]>();
                int rptFromPage;
                int rptToPage = 0;
                rptFromPage = 1;

                foreach (Stimulsoft.Report.Components.StiPage rptPage in rptStimulsoft.Pages)
                {
                    foreach (Stimulsoft.Report.Components.StiPage rptRenderedPage in rptStimulsoft.RenderedPages)
                    {
                        if (Operators.CompareString(rptRenderedPage.Name, rptPage.Name, false) == 0)
                            rptToPage = checked(rptToPage + 1);
                    }
                    int[] rptTemp = new int[3];
                    rptTemp[0] = rptFromPage;
                    rptTemp[1] = rptToPage;
                    rptFromPage = checked(rptToPage + 1);
                    rptPageNumbers[rptPage.Name] = rptTemp;
                }

                foreach (System.Collections.Generic.KeyValuePair<string, int[]> item in rptPageNumbers)
                {
                    int[] pageNumbers = item.Value;
                    rptFromPage = pageNumbers[0];
                    rptToPage = pageNumbers[1];
                    ps.FromPage = rptFromPage;
                    ps.ToPage = rptToPage;
                    // Each range is sent as its own print job, and the false argument skips the
                    // print dialog.
                    rptStimulsoft.Print(false, ps);
                }

                rptImprimir = true;
            }
            catch (Exception er)
            {
                ProjectData.SetProjectError(er);
                Exception ex = er;

                // Failures go to MdlVariables.Log with the stack trace instead of a plain alert.
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("Error – ‘{0}’", (object)"Error en Impresión de Formato") + ex.Message, ex.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Error", true);
                rptImprimir = false;
                ProjectData.ClearProjectError();
            }

            return rptImprimir;
        }
        /// <summary>
        /// Checks a typed account against the chart of accounts for the current period and shows
        /// its description. An empty box is skipped.
        /// </summary>
        private void TxbCuenta_Leave(object sender, EventArgs e)
        {
            try
            {
                if (Operators.CompareString(TxbCuenta.Text, "", false) != 0)
                {
                    ClsPlandeCuentas clsPlandeCuentas = new ClsPlandeCuentas(MdlVariables.StrCon);
                    // Parameters are re-read on every leave, so the lookup uses the period stored
                    // at that moment, not one cached when the form opened.
                    parametrosCon.Leer();
                    clsPlandeCuentas.Cuenta = TxbCuenta.Text;
                    clsPlandeCuentas.Periodo = parametrosCon.Periodo;
                    if (!clsPlandeCuentas.Leer(4))
                    {
                        MdlVariables.Alerta_Msgbox("Cuenta no Existe", "Alerta");
                        // An unknown account puts focus back in the box. A found one fills the
                        // description and moves on to CmbEstado.
                        TxbCuenta.Focus();
                    }
                    else
                    {
                        TxbCuentaDescripcion.Text = clsPlandeCuentas.Descripcion;
                        CmbEstado.Select();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Cuenta:" + ex.Message, "Error al leer Cuenta");
                ProjectData.ClearProjectError();
            }
        }
        private void TxbID_Leave(object sender, EventArgs e)
        {
            Consulta();
        }

        /// <summary>
        /// Validates the group code with ClsAfiGrupo.Leer, shows the group name and moves to
        /// TxbSubGrupo. An unknown code keeps focus in the group box.
        /// </summary>
        private void TxbGrupo_Leave(object sender, EventArgs e)
        {
            try
            {
                if (Operators.CompareString(TxbGrupo.Text, "", false) != 0)
                {
                    ClsAfiGrupo afiGrupo = new ClsAfiGrupo();
                    afiGrupo.Id = Conversions.ToInteger(TxbGrupo.Text);
                    if (!afiGrupo.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Grupo no Existe", "Alerta");
                        TxbGrupo.Focus();
                    }
                    else
                    {
                        TxbGrupoDesc.Text = afiGrupo.Nombre;
                        TxbSubGrupo.Select();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Grupo: " + ex.Message, "Error al leer Grupo");
                ProjectData.ClearProjectError();
            }
        }

        private void TxbSubGrupo_Leave(object sender, EventArgs e)
        {
            try
            {
                if (Operators.CompareString(TxbSubGrupo.Text, "", false) != 0)
                {
                    // A subgroup is looked up by both its own id and the group id, so a group must
                    // be entered first. The alert returns without moving focus.
                    if (Operators.CompareString(TxbGrupo.Text, "", false) == 0)
                    {
                        MdlVariables.Alerta_Msgbox("Debes Inresar un Grupo", "Alerta");
                        return;
                    }
                    ClsAfiSubGrupo clsAfiSubGrupo = new ClsAfiSubGrupo();
                    clsAfiSubGrupo.Id = Conversions.ToInteger(TxbSubGrupo.Text);
                    clsAfiSubGrupo.IdGrupo = Conversions.ToInteger(TxbGrupo.Text);
                    if (!clsAfiSubGrupo.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Sub-Grupo no Existe", "Alerta");
                        TxbSubGrupo.Focus();
                    }
                    else
                    {
                        TxbSubGrupoDesc.Text = clsAfiSubGrupo.Nombre;
                        TxbUnineg.Select();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Sub-Grupo: " + ex.Message, "Error al leer Sub-Grupo");
                ProjectData.ClearProjectError();
            }
        }

        private void TxbCodbus_Leave(object sender, EventArgs e)
        {
            try
            {
                if (Operators.CompareString(TxbCodbus.Text, "", false) != 0)
                {
                    Articulos articulos = new Articulos(MdlVariables.StrCon);
                    // The code travels through the shared MdlVariables.codigobus, and no property
                    // of articulos is set before Leer, so this assignment must come first.
                    MdlVariables.codigobus = TxbCodbus.Text;

                    if (!articulos.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Artículo no Existe", "Alerta");
                        TxbCodbus.Focus();
                    }
                    else
                    {
                        TxbCodbusDesc.Text = articulos.nomart;
                        
                        // When the article is found, its name is shown and focus jumps to the
                        // depreciation method combo.
                        CmbMetodoDepre.Select();
                    }

                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Artículo: " + ex.Message, "Error al leer Código Busqueda");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Validates the location with ClsAfiUbicaciones.Leer. When LeerSucursal also succeeds, the
        /// branch code and name are shown too; otherwise those boxes keep their previous text.
        /// Focus then moves to TxbDepartamento.
        /// </summary>
        private void TxbUbicacion_Leave(object sender, EventArgs e)
        {
            try
            {
                if (Operators.CompareString(TxbUbicacion.Text, "", false) != 0)
                {
                    ClsAfiUbicaciones clsAfiUbicaciones = new ClsAfiUbicaciones();

                    clsAfiUbicaciones.Id = Conversions.ToInteger(TxbUbicacion.Text);
                    if (!clsAfiUbicaciones.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Ubicación no Existe", "Alerta");
                        TxbUbicacion.Focus();
                    }
                    else
                    {
                        TxbUbiDescripcion.Text = clsAfiUbicaciones.Nombre;
                        if (clsAfiUbicaciones.LeerSucursal())
                        {
                            TxbSucursal.Text = Conversions.ToString(clsAfiUbicaciones.Sucursal);
                            TxbSucDesc.Text = clsAfiUbicaciones.SucursalDesc;
                        }
                        TxbDepartamento.Focus();
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Ubicacón: " + ex.Message, "Error al leer Ubicación");
                ProjectData.ClearProjectError();
            }
        }

        private void TxbDepartamento_Leave(object sender, EventArgs e)
        {
            try
            {
                if (Operators.CompareString(TxbDepartamento.Text, "", false) != 0)
                {
                    ClsAfiBienes clsAfiBienes = new ClsAfiBienes();

                    clsAfiBienes.Departamento = Conversions.ToInteger(TxbDepartamento.Text);
                    // LeerDepartamento returns the department name, and null or empty is taken as
                    // not found.
                    var rptDepartamento = clsAfiBienes.LeerDepartamento();

                    if (string.IsNullOrEmpty(rptDepartamento))
                    {
                        MdlVariables.Alerta_Msgbox("Departamento no Existe", "Alerta");
                        // Unlike the other lookups, a missing department still moves focus on to
                        // TxbResponsable instead of holding it in the box.
                        TxbResponsable.Focus();
                    }
                    else
                    {
                        TxbDepDesc.Text = rptDepartamento;
                        TxbResponsable.Focus();
                    }

                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Responsable: " + ex.Message, "Error al leer Responsable");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Validates the responsible person with ClsAfiResponsables.Leer, shows the name and
        /// continues to TxbCuenta. An unknown code keeps focus here.
        /// </summary>
        private void TxbReponsable_Leave(object sender, EventArgs e)
        {
            try
            {
                if (Operators.CompareString(TxbResponsable.Text, "", false) != 0)
                {
                    ClsAfiResponsables clsAfiResponsable = new ClsAfiResponsables();

                    clsAfiResponsable.Id = Conversions.ToInteger(TxbResponsable.Text);
                    if (!clsAfiResponsable.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Responsable no Existe", "Alerta");
                        TxbResponsable.Focus();
                    }
                    else
                    {
                        TxbRespDescripcion.Text = clsAfiResponsable.Nombre;
                        TxbCuenta.Focus();
                    }

                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Responsable: " + ex.Message, "Error al leer Responsable");
                ProjectData.ClearProjectError();
            }
        }

        private void CmbEstado_Leave(object sender, EventArgs e)
        {
            // Continues the tab chain from the status combo to TxbRutcyv.
            TxbRutcyv.Select();
        }

    }
}
