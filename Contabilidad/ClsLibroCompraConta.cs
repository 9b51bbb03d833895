/*
 * Exports a period's purchase book to text files in the folder given by
 * unParametroVen.directorio3. Each public method first loads the company registry and parameter
 * objects. It then asks before replacing an existing file and runs the stored procedure
 * sp_ConLibro_ElectronicoCompraVenta for the month and period. Finally it writes one record per
 * result row, each ended by '}'. Archivo_Acepta writes a pipe-delimited file with a detail block,
 * one header record and a summary block, separated by '~' lines. Archivo_Signature writes a
 * fixed-width file of one 'e:' header and 'd:' detail records. Both update the label on
 * FrmLibrosElectronico while they work, report the outcome in a message box and return true only
 * when the file is finished.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;


namespace Contabilidad
{
    //COMPRA CONTABILIDAD    
    public class ClsLibroCompraConta
    {
        /// <summary>
        /// Created by the constructor; only Archivo_Signature uses it, calling BDD_ before building
        /// its parameter objects.
        /// </summary>
        private ClsConexion oConexión;
        private ClsEncabezado unEncabezado;
        private ClsMDocumentos Documentos;
        /// <summary>
        /// unParametro, unParametroVen, unEncabezado and unRegistro are rebuilt from
        /// MdlVariables.StrCon on every export call and loaded with Leer.
        /// unParametroVen.directorio3 gives the output folder, and unRegistro supplies the company
        /// and resolution data for the header records.
        /// </summary>
        private ClsParametrosCon unParametro;
        private ParametrosVen unParametroVen;
        private Registro unRegistro;
        private Clientes unCliente;
        private ClsContactos unContacto;
        private ClsRegion unaRegion;
        private Articulos unArticulo;
        private Unidades unUniMed;
        /// <summary>
        /// Full path of the file being written; it is set before the overwrite check and reused in
        /// the success message.
        /// </summary>
        private string el_file;

        public ClsLibroCompraConta()
        {
            this.oConexión = new ClsConexion();
        }

        [DllImport("imagehlp.dll", CharSet = CharSet.Ansi, ExactSpelling = true, PreserveSig = true, SetLastError = true)]
        extern static long MakeSureDirectoryPathExists([MarshalAs(UnmanagedType.VBByRefStr)] ref string lpPath);

        /// <summary>
        /// Makes sure a folder exists, creating it with Directory.CreateDirectory when VB's Dir
        /// returns an empty string for it. The result starts true and stays true when the folder is
        /// already found. Otherwise it takes the outcome of a second Dir check made after the
        /// creation attempt, which is true when that check still returns an empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private bool Create_Directory(string sDirPath)
        {
            bool Create_Directory = true;
            // Make sure we have a '\' at the end of our directory path
            if (Operators.CompareString(Strings.Right(sDirPath, 1), @"\", false) != 0)
            {
                sDirPath = sDirPath + @"\";
            }

            // If our directory is not there, try to create it
            if (Strings.Len(FileSystem.Dir(sDirPath, FileAttribute.Directory)) == 0)
            {
                // Backslashes are turned into the platform separator only for the creation call;
                // CreateDirectory also builds any missing parent folders.
                System.IO.Directory.CreateDirectory(sDirPath.Replace('\\', System.IO.Path.DirectorySeparatorChar));
                Create_Directory = Strings.Len(FileSystem.Dir(sDirPath, FileAttribute.Directory)) == 0;
            }

            return Create_Directory;
        }


        /// <summary>
        /// Writes the pipe-delimited purchase book for the given month and period. It returns false
        /// when the user declines the overwrite, when the procedure returns no detail rows, or when
        /// any step throws; errors are shown in an alert, not raised. Both arguments are used
        /// through ToString, so neither may be null.
        /// </summary>
        public bool Archivo_Acepta(object periodo, object mes)
        {
            bool functionReturnValue = false;
            string existe;  

            // Leer loads each object before its values are read further down: directorio3 for the
            // folder, and rutemp, rutrep, fecha_resol and numero_resol for the header record.
            this.unParametro = new ClsParametrosCon(MdlVariables.StrCon);
            this.unParametroVen = new ParametrosVen(MdlVariables.StrCon);
            this.unEncabezado = new ClsEncabezado(MdlVariables.StrCon);
            this.unRegistro = new Registro(MdlVariables.StrCon);

            if (this.unRegistro.Leer())
            {
                ;
            }

            if (this.unParametroVen.Leer())
            {
                ;
            }

            if (this.unParametro.Leer())
            {
            }

            // Row buffers whose names mostly do not match what they carry (numinv holds codsii,
            // codpro holds numinv, iva holds the RUT). The summary loop reuses them with yet other
            // meanings, so follow the assignments, not the names.
            string numinv;
            string codpro;
            string rutpro;
            string dv;
            string tpoliq;
            string exento;
            string biva;
            string fecdoc;
            string iva;
            string tasa;
            string Valor_Neto;
            string monto;
            string descto;
            string total;
            string codemsa;
            string preproe;
            string movso;
            string giro;
            string cod_pago;
            string ref_int;
            string tpodcto_orig;
            string numinv_orig;
            string fecdocum_orig;
            string tpolinea;
            string cuenta;
            string debe;
            string haber;
            string purofec_mov;
            string centro_costo;
            string cencli;
            string codimpto;
            string valor_imp;
            string tasamin;
            string tasamax;
            string tasaesp;
            string imptoespec;
            string subtotal;
            bool creapath;

            creapath = Create_Directory(this.unParametroVen.directorio3);  // ruta de archivo Cont.
            // The name is LCOMPRA, the month padded to two digits, the period text and .TXT; mes 3
            // gives LCOMPRA03 followed by the period.
            this.el_file = ("" + (this.unParametroVen.directorio3 + ("\\LCOMPRA" + (mes.ToString().PadLeft(2, '0') + (periodo.ToString() + ".TXT")))));
            // Declining the prompt returns false before any file is opened; the answer from
            // PreguntaSimple_Msgbox is compared with MsgBoxResult.Yes cast to short.
            if (File.Exists(this.el_file))
            {
                if (MdlVariables.PreguntaSimple_Msgbox("Archivo Existente. ¿ Desea Sobreescribirlo ?", "Confirmación") != (short)MsgBoxResult.Yes)
                {
                    return functionReturnValue;
                }
            }

            StreamWriter oFile = null;
            bool Registrado;
            try
            {
                // CreateText truncates an existing file, so its old content is gone from here on
                // even if a later step fails.
                oFile = File.CreateText(this.el_file);

                //' Totales
                string cade_mes = "EXEC sp_ConLibro_ElectronicoCompraVenta @mes, @periodo, 1";
                // DoEvents lets the label repaint before the blocking query runs.
                My.MyProject.Forms.FrmLibrosElectronico.LblInfo.Text = "Cargando Datos...";
                Application.DoEvents();
                SqlConnection cnn = new SqlConnection(MdlVariables.StrCon);
                SqlDataAdapter da = new SqlDataAdapter();
                DataSet DS = new DataSet();
                DataTable delet_table, report_table, table_impuestos, table_impuestos_esp;
                delet_table = new DataTable();
                report_table = new DataTable();
                table_impuestos = new DataTable();
                table_impuestos_esp = new DataTable();
                cnn.Open();
                SqlCommand cmd = new SqlCommand(cade_mes, cnn);
                cmd.Parameters.AddWithValue("@mes", mes.ToString());
                cmd.Parameters.AddWithValue("@periodo", periodo.ToString());
                da.SelectCommand = cmd;
                // The procedure must return at least four result sets: 0 detail documents, 1
                // summary rows keyed by codsii, 2 tax rows per document, 3 tax rows per codsii.
                // With fewer tables the indexing below throws, and the catch reports it.
                da.Fill(DS);
                delet_table = DS.Tables[0];
                report_table = DS.Tables[1];
                table_impuestos = DS.Tables[2];
                table_impuestos_esp = DS.Tables[3];
                int d_total = DS.Tables[0].Rows.Count;
                // With no detail rows nothing is written; the file created above stays empty and
                // finally closes it.
                if (d_total == 0)
                {
                    Interaction.MsgBox("Sin Documentos en periodo", MsgBoxStyle.Information, "Información");
                    return functionReturnValue;
                }
                int contador = 0;
                int contador_res = 0;
                string cade_impuesto;
                DataRow[] foundRows;
                foreach (DataRow Row_det in delet_table.Rows)
                {
                    int porcenta;
                    contador = checked(contador + 1);
                    // Rounded share of detail rows done: row 3 of 8 gives 300/8 = 37.5, which
                    // Math.Round's round-half-to-even rule turns into 38. Checked arithmetic
                    // throws on overflow instead of wrapping.
                    porcenta = (int)Math.Round((double)(checked(contador * 100)) / delet_table.Rows.Count);
                    My.MyProject.Forms.FrmLibrosElectronico.LblInfo.Text = "Creando Detalle... " + Conversions.ToString(porcenta) + " %";
                    Application.DoEvents();
                    contador_res = checked(contador_res + 1);
                    // Every buffer is cleared for each row, so a document with fewer tax rows than
                    // the previous one does not inherit its tax fields.
                    numinv = "";
                    codpro = "";
                    rutpro = "";
                    dv = "";
                    tpoliq = "";
                    exento = "";
                    biva = "";
                    fecdoc = "";
                    iva = "";
                    tasa = "";
                    Valor_Neto = "";
                    monto = "";
                    descto = "";
                    total = "";
                    codemsa = "";
                    preproe = "";
                    movso = "";
                    giro = "";
                    cod_pago = "";
                    ref_int = "";
                    tpodcto_orig = "";
                    numinv_orig = "";
                    fecdocum_orig = "";
                    tpolinea = "";
                    cuenta = "";
                    debe = "";
                    haber = "";
                    purofec_mov = "";
                    centro_costo = "";
                    cencli = "";
                    codimpto = "";
                    valor_imp = "";
                    tasamin = "";
                    tasamax = "";
                    tasaesp = "";
                    imptoespec = "";
                    subtotal = "";

                    //* carga variables dt ********************************
                    My.MyProject.Forms.FrmConteo.CircularProgress1.ProgressText = Conversions.ToString(100d / d_total * contador_res);
                    // The circular progress text is the unrounded percentage (3 of 8 shows 37.5),
                    // while its Value is the raw row count.
                    My.MyProject.Forms.FrmConteo.CircularProgress1.Value = contador_res;
                    numinv = Row_det["codsii"].ToString();
                    codpro = Row_det["numinv"].ToString();
                    // poriva arrives as decimal text with a comma separator; removing ',0000'
                    // turns '5,0000' into '5', while a value with other decimals keeps them.
                    exento = Row_det["poriva"].ToString().Replace(",0000", "");
                    // Builds yyyy-MM-dd. Year and month come from parsing fecdoc, but the day is
                    // the first two characters of its text, so that text must begin with a
                    // two-digit day.
                    fecdoc = Conversions.ToString(DateAndTime.Year(Conversions.ToDate(Row_det["fecdoc"]))) + "-" 
                        + DateAndTime.Month(Conversions.ToDate(Row_det["fecdoc"])).ToString().PadLeft(2, '0') + "-" 
                        + Strings.Left(Conversions.ToString(Row_det["fecdoc"]), 2);
                    // RUT left-padded to eight digits plus the check digit: rutcte 1234567 with
                    // digcte K gives 01234567-K.
                    iva = Conversions.ToString(Operators.ConcatenateObject(Row_det["rutcte"].ToString().PadLeft(8, '0') + "-", Row_det["digcte"]));
                    tasa = Row_det["nomcte"].ToString().TrimEnd(' ');
                    Valor_Neto = Row_det["exento"].ToString();
                    monto = Row_det["neto"].ToString();
                    descto = Row_det["iva"].ToString();
                    preproe = Row_det["total"].ToString();

                    //' impuestos del documento
                    cade_impuesto = "codsii=" + numinv + " AND numinv=" + codpro;
                    foundRows = table_impuestos.Select(cade_impuesto);

                    // Up to five matching tax rows fill code, rate and amount triplets in match
                    // order; a sixth or later match is not written. ToInteger and ToLong both
                    // round fractional values to whole numbers.
                    if ((foundRows.Length >= 1))
                    {
                        movso = Conversions.ToString(Conversions.ToInteger(foundRows[0]["codigo_impuesto"]));
                        giro = Conversions.ToString(Conversions.ToInteger(foundRows[0]["tasa"]));
                        cod_pago = Conversions.ToString(Conversions.ToLong(foundRows[0]["monto"]));
                    }

                    if ((foundRows.Length >= 2))
                    {
                        debe = Conversions.ToString(Conversions.ToInteger(foundRows[1]["codigo_impuesto"]));
                        haber = Conversions.ToString(Conversions.ToInteger(foundRows[1]["tasa"]));
                        purofec_mov = Conversions.ToString(Conversions.ToLong(foundRows[1]["monto"]));
                    }

                    if ((foundRows.Length >= 3))
                    {
                        centro_costo = Conversions.ToString(Conversions.ToInteger(foundRows[2]["codigo_impuesto"]));
                        cencli = Conversions.ToString(Conversions.ToInteger(foundRows[2]["tasa"]));
                        codimpto = Conversions.ToString(Conversions.ToLong(foundRows[2]["monto"]));
                    }

                    if ((foundRows.Length >= 4))
                    {
                        valor_imp = Conversions.ToString(Conversions.ToInteger(foundRows[3]["codigo_impuesto"]));
                        tasamin = Conversions.ToString(Conversions.ToInteger(foundRows[3]["tasa"]));
                        tasamax = Conversions.ToString(Conversions.ToLong(foundRows[3]["monto"]));
                    }

                    if ((foundRows.Length >= 5))
                    {
                        tasaesp = Conversions.ToString(Conversions.ToInteger(foundRows[4]["codigo_impuesto"]));
                        imptoespec = Conversions.ToString(Conversions.ToInteger(foundRows[4]["tasa"]));
                        subtotal = Conversions.ToString(Conversions.ToLong(foundRows[4]["monto"]));
                    }

                    //------------------------------------------------
                    // orden csv                               
                    //------------------------------------------------
                    oFile.Write(numinv + "|");
                    // Together with the line above, this writes a detail record of 37
                    // '|'-separated fields: 1 codsii, 2 numinv, 6 poriva, 8 date, 9 RUT, 10 name,
                    // 11 exento, 12 neto, 13 iva, 16 total, 17-19 and 26-37 the tax triplets;
                    // every other field is written empty.
                    oFile.Write(codpro + "|");
                    oFile.Write(rutpro + "|");
                    oFile.Write(dv + "|");
                    oFile.Write(tpoliq + "|");
                    oFile.Write(exento + "|");
                    oFile.Write(biva + "|");
                    oFile.Write(fecdoc + "|");
                    oFile.Write(iva + "|");
                    oFile.Write(tasa + "|");
                    oFile.Write(Valor_Neto + "|");
                    oFile.Write(monto + "|");
                    oFile.Write(descto + "|");
                    oFile.Write(total + "|");
                    oFile.Write(codemsa + "|");
                    oFile.Write(preproe + "|");
                    oFile.Write(movso + "|");
                    oFile.Write(giro + "|");
                    oFile.Write(cod_pago + "|");
                    oFile.Write(ref_int + "|");
                    oFile.Write(tpodcto_orig + "|");
                    oFile.Write(numinv_orig + "|");
                    oFile.Write(fecdocum_orig + "|");
                    oFile.Write(tpolinea + "|");
                    oFile.Write(cuenta + "|");
                    oFile.Write(debe + "|");
                    oFile.Write(haber + "|");
                    oFile.Write(purofec_mov + "|");
                    oFile.Write(centro_costo + "|");
                    oFile.Write(cencli + "|"); 
                    oFile.Write(codimpto + "|");
                    oFile.Write(valor_imp + "|");
                    oFile.Write(tasamin + "|");
                    oFile.Write(tasamax + "|");
                    oFile.Write(tasaesp + "|");
                    oFile.Write(imptoespec + "|");
                    oFile.Write(subtotal);
                    // Each record ends with '}' before the newline, and the header and summary
                    // records use the same terminator.
                    oFile.WriteLine("}");
                }

                // All four tables are already loaded into the DataSet, so the summary loop below
                // needs no open connection.
                cnn.Close();

                //' Resumenes
                oFile.WriteLine("~");
                // A '~' line separates the detail block from the single header record, and another
                // follows the header before the summary block.
                string r2_rut, r2_fiscal_mandate, r2_period, r2_approval_date,
                       r2_resolution, r2_journal, r2_book_type, r2_send_type;

                r2_rut = "";
                r2_fiscal_mandate = "";
                r2_period = "";
                r2_approval_date = "";
                r2_resolution = "";
                r2_journal = "";
                r2_book_type = "";
                r2_send_type = "";

                //' reg fijos
                r2_rut = unRegistro.rutemp.ToString().PadLeft(8, '0') + "-" + unRegistro.digemp.ToString();
                // Company and representative RUTs are padded to eight digits like the detail RUTs.
                // The period is written as periodo-mm, so mes 3 gives the period text, a dash and
                // 03.
                r2_fiscal_mandate = unRegistro.rutrep.ToString().PadLeft(8, '0') + "-" + unRegistro.digrep.ToString();
                r2_period = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(periodo, "-"), mes.ToString().PadLeft(2, '0')));
                // fecha_resol follows the same rule as fecdoc: year and month are parsed, and the
                // day is its first two characters.
                r2_approval_date = Conversions.ToString(DateAndTime.Year(Conversions.ToDate(unRegistro.fecha_resol))) 
                    + "-" + DateAndTime.Month(Conversions.ToDate(unRegistro.fecha_resol)).ToString().PadLeft(2, '0') 
                    + "-" + Strings.Left(unRegistro.fecha_resol, 2);
                r2_resolution = unRegistro.numero_resol;
                // Fixed header values; the last field, the send type, has no trailing '|'.
                r2_journal = "COMPRA";
                r2_book_type = "MENSUAL";
                r2_send_type = "TOTAL";

                // orden csv
                oFile.Write(r2_rut + "|");
                oFile.Write(r2_fiscal_mandate + "|");
                oFile.Write(r2_period + "|");
                oFile.Write(r2_approval_date + "|");
                oFile.Write(r2_resolution + "|");
                oFile.Write(r2_journal + "|");
                oFile.Write(r2_book_type + "|");
                oFile.Write(r2_send_type);
                oFile.WriteLine("}");

                oFile.WriteLine("~");

                contador = 0;
                foreach (DataRow Row_det in report_table.Rows)
                {
                    int porcenta;
                    contador = checked(contador + 1);
                    // The summary loop reuses the counter for its own percentage, computed the
                    // same way as for the detail rows.
                    porcenta = (int)Math.Round((double)(checked(contador * 100)) / report_table.Rows.Count);
                    My.MyProject.Forms.FrmLibrosElectronico.LblInfo.Text = "Creando Resumen... " + Conversions.ToString(porcenta) + " %";
                    // Only the first 19 buffers are cleared, which covers every field this loop
                    // writes.
                    numinv = "";
                    codpro = "";
                    rutpro = "";
                    dv = "";
                    tpoliq = "";
                    exento = "";
                    biva = "";
                    fecdoc = "";
                    iva = "";
                    tasa = "";
                    Valor_Neto = "";
                    monto = "";
                    descto = "";
                    total = "";
                    codemsa = "";
                    preproe = "";
                    movso = "";
                    giro = "";
                    cod_pago = "";
                    Application.DoEvents();
                    //' Document Type-Nro
                    numinv = Row_det["codsii"].ToString();
                    // Summary record fields: 1 codsii, 3 cantidad, 5 exento, 6 neto, 7 iva, 11
                    // total, 12-17 up to three tax code and amount pairs. The rest stay empty,
                    // giving 19 fields per line.
                    rutpro = Row_det["cantidad"].ToString();

                    //' Document Date-Document Total 
                    tpoliq = Row_det["exento"].ToString();
                    exento = Row_det["neto"].ToString();
                    biva = Row_det["iva"].ToString();
                    Valor_Neto = Row_det["total"].ToString();


                    //' impuestos
                    cade_impuesto = "codsii=" + numinv;
                    // Summary taxes come from the fourth table, filtered by codsii alone and with
                    // no rate field; only the first three matches are written.
                    foundRows = table_impuestos_esp.Select(cade_impuesto);

                    if ((foundRows.Length >= 1))
                    {
                        monto = Conversions.ToString(Conversions.ToInteger(foundRows[0]["codigo_impuesto"]));
                        descto = Conversions.ToString(Conversions.ToLong(foundRows[0]["monto"]));
                    }

                    if ((foundRows.Length >= 2))
                    {
                        total = Conversions.ToString(Conversions.ToInteger(foundRows[1]["codigo_impuesto"]));
                        codemsa = Conversions.ToString(Conversions.ToLong(foundRows[1]["monto"]));
                    }

                    if ((foundRows.Length >= 3))
                    {
                        preproe = Conversions.ToString(Conversions.ToInteger(foundRows[2]["codigo_impuesto"]));
                        movso = Conversions.ToString(Conversions.ToLong(foundRows[2]["monto"]));
                    }

                    oFile.Write(numinv + "|");
                    oFile.Write(codpro + "|");
                    oFile.Write(rutpro + "|");
                    oFile.Write(dv + "|");
                    oFile.Write(tpoliq + "|");
                    oFile.Write(exento + "|");
                    oFile.Write(biva + "|");
                    oFile.Write(fecdoc + "|");
                    oFile.Write(iva + "|");
                    oFile.Write(tasa + "|");
                    oFile.Write(Valor_Neto + "|");
                    oFile.Write(monto + "|");
                    oFile.Write(descto + "|");
                    oFile.Write(total + "|");
                    oFile.Write(codemsa + "|");
                    oFile.Write(preproe + "|");
                    oFile.Write(movso + "|");
                    oFile.Write(giro + "|");
                    oFile.Write(cod_pago + "|");
                    oFile.WriteLine("}");

                }

                // Closing markers: a '~' after the summary block, then a line holding a single
                // backslash.
                oFile.WriteLine("~");
                oFile.WriteLine("\\");

                //' cerrar file y fin de archivo
                oFile.Close();
                // The explicit Close flushes the file before the success message; the second Close
                // in finally has no further effect.
                Registrado = true;
                MdlVariables.Info_Msgbox("Archivo Creado Correctamente " + this.el_file, "Información");
                functionReturnValue = true;
            }
            catch (Exception exc)
            {
                // Any failure (a missing result set, an unparsable date, a bad filter) lands here.
                // The message is shown, the method returns false and whatever part of the file was
                // already written stays. SetProjectError and ClearProjectError keep VB's Err
                // object in step with the handled exception.
                ProjectData.SetProjectError(exc);
                Exception ex = exc;
                existe = ex.Message;
                MdlVariables.Alerta_Msgbox("Problemas al Generar Archivo " + existe, "Alerta");
                Registrado = false;
                ProjectData.ClearProjectError();
            }
            finally
            {
                // Closes the writer on every exit path, including the early return for an empty
                // period.
                if (oFile != null)
                {
                    oFile.Close();
                }
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Writes the fixed-width .SPF variant of the purchase book: one 'e:' header record, then
        /// one 'd:' record per detail document, each field padded to a set width. It returns true
        /// after the last record. On error it shows the message twice, in an alert and again in a
        /// message box, and returns false.
        /// </summary>
        public bool Archivo_Signature(object periodo, object mes)
        {
            bool functionReturnValue = false;
            string scmdSQL = null;

            // BDD_ is called with 'ventas' before the three parameter objects are built and with
            // 'alremex' before Registro. Each constructor receives MdlVariables.StrCon at its own
            // point in this sequence, so keep the order.
            oConexión.BDD_("ventas");
            this.unParametro = new ClsParametrosCon(MdlVariables.StrCon);
            this.unParametroVen = new ParametrosVen(MdlVariables.StrCon);
            this.unEncabezado = new ClsEncabezado(MdlVariables.StrCon);
            this.oConexión.BDD_("alremex");
            this.unRegistro = new Registro(MdlVariables.StrCon);

            if (this.unRegistro.Leer())
            {
                ;
            }

            if (this.unParametro.Leer())
            {
            }
            if (unParametroVen.Leer())
            {
            }

            string lcformulario;
            string lcEmpresa;
            string lcperiodo;
            string lctipolibro;
            string lcnrolibromen;
            string lctipoenvio;
            string codpro;
            string rutpro;
            string dv;
            string tpoliq;
            string exento;
            string biva;
            string cuenta;
            string cencli;
            bool creapath;


            //' file si existe, destruir ?
            creapath = this.Create_Directory(this.unParametroVen.directorio3);              // ruta de archivo Cont.
            // The name is LC_NPG_, the two-digit month, the period text and .SPF. The prompt here
            // uses Interaction.MsgBox directly and returns false on any answer other than Yes.
            this.el_file = ("" + (this.unParametroVen.directorio3 + ("\\LC_NPG_" + (mes.ToString().PadLeft(2, '0') + (periodo.ToString() + ".SPF")))));
            if (File.Exists(this.el_file))
            {
                if (!(Interaction.MsgBox("Archivo Existente. ¿ Desea Sobreescribirlo ?", MsgBoxStyle.YesNo, null) == MsgBoxResult.Yes))
                {
                    functionReturnValue = false;
                    return functionReturnValue;
                }
            }

            StreamWriter oFile = null;
            bool Registrado;
            try
            {
                // CreateText truncates an existing file at once.
                oFile = File.CreateText(this.el_file);
                //------------------------------------------------
                //' cabecera 1
                //------------------------------------------------                
                lcformulario = unRegistro.rutemp.ToString() + "-" + unRegistro.digemp.ToString();
                lcEmpresa = ("0" + ("-" + "0")); // RUT Usuario Mantenedor
                lcperiodo = (mes.ToString().PadLeft(2, '0') + ("-" + periodo.ToString())); // mes + "-" + periodo;
                lctipolibro = "COMPRA";
                lcnrolibromen = "MENSUAL";
                lctipoenvio = "TOTAL";
                oFile.Write("e:   ");
                oFile.Write(lcformulario);
                oFile.Write("|");
                oFile.Write(lcEmpresa);
                oFile.Write("|");
                oFile.Write(lcperiodo);
                oFile.Write("|");
                oFile.Write(lctipolibro);
                oFile.Write("|");
                oFile.Write(lcnrolibromen);
                oFile.Write("|");
                oFile.Write(lctipoenvio);
                oFile.WriteLine("}");

                DataTable delet_table, report_table, table_impuestos;
                delet_table = new DataTable();
                report_table = new DataTable();
                table_impuestos = new DataTable();
                // Same procedure with a fourth argument 2, and only result sets 0 (detail) and 2
                // (taxes per document) are read. The header is already written, so a failure from
                // here leaves a file holding just that line.
                string cade_mes = "EXEC sp_ConLibro_ElectronicoCompraVenta @mes, @periodo, 1, 2";
                SqlConnection cnn = new SqlConnection(MdlVariables.StrCon);
                SqlDataAdapter da = new SqlDataAdapter();
                DataSet DS = new DataSet();
                cnn.Open();
                SqlCommand cmd = new SqlCommand(cade_mes, cnn);
                cmd.Parameters.AddWithValue("@mes", mes.ToString());
                cmd.Parameters.AddWithValue("@periodo", periodo.ToString());
                da.SelectCommand = cmd;
                da.Fill(DS);
                delet_table = DS.Tables[0];
                table_impuestos = DS.Tables[2];

                string cade_impuesto;
                DataRow[] foundRows;
                int contador = 0;

                foreach (DataRow Row_det in delet_table.Rows)
                {
                    int porcenta;
                    contador = checked(contador + 1);
                    porcenta = (int)Math.Round((double)(checked(contador * 100)) / delet_table.Rows.Count);
                    My.MyProject.Forms.FrmLibrosElectronico.LblInfo.Text = "Creando Archivo... " + Conversions.ToString(porcenta) + " %";
                    Application.DoEvents();
                    // Fixed widths by PadLeft: codsii to 2; numinv, poriva and the four amounts to
                    // 10. PadLeft widens but never truncates, so a longer value makes the line
                    // longer.
                    lctipolibro = Row_det["codsii"].ToString().PadLeft(2, '0');
                    lcnrolibromen = Row_det["numinv"].ToString().PadLeft(10, '0');
                    lcperiodo = Row_det["poriva"].ToString().Replace(",0000", "").PadLeft(10, '0');
                    // Date as yyyy/MM/dd, with slashes instead of Archivo_Acepta's dashes, and the
                    // day again taken from the first two characters of fecdoc's text.
                    lcEmpresa = Conversions.ToString(DateAndTime.Year(Conversions.ToDate(Row_det["fecdoc"]))) 
                        + "/" + DateAndTime.Month(Conversions.ToDate(Row_det["fecdoc"])).ToString().PadLeft(2, '0') 
                        + "/" + Strings.Left(Conversions.ToString(Row_det["fecdoc"]), 2);
                    lcformulario = Row_det["rutcte"].ToString().PadLeft(8, '0') + "-" + Row_det["digcte"].ToString().Trim(' ');
                    // The name is forced to exactly 40 characters: trailing spaces are removed, it
                    // is padded to 45, then cut. So 'ABC' becomes ABC plus 37 spaces, and a
                    // 50-character name loses its last 10.
                    cencli = Row_det["nomcte"].ToString().TrimEnd(' ').PadRight(45, ' ').Substring(0, 40);
                    codpro = Row_det["exento"].ToString().PadLeft(10, '0');
                    rutpro = Row_det["neto"].ToString().PadLeft(10, '0');
                    dv = Row_det["iva"].ToString().PadLeft(10, '0');
                    cuenta = Row_det["total"].ToString().PadLeft(10, '0');

                    //' impuestos
                    cade_impuesto = "codsii=" + lctipolibro + " AND numinv=" + lcnrolibromen;
                    // The filter uses the already padded codsii and numinv text.
                    foundRows = table_impuestos.Select(cade_impuesto);
                    // The defaults of 0 keep the tax fields filled when a document has no tax
                    // rows; after padding they read 000, 0000 and 0000000000. Only the first
                    // matching tax row is written.
                    tpoliq = Conversions.ToString(0);
                    exento = Conversions.ToString(0);
                    biva = Conversions.ToString(0);

                    if ((foundRows.Length >= 1))
                    {
                        tpoliq = Conversions.ToString(Conversions.ToInteger(foundRows[0]["codigo_impuesto"]));
                        exento = Conversions.ToString(Conversions.ToInteger(foundRows[0]["tasa"]));
                        biva = Conversions.ToString(Conversions.ToLong(foundRows[0]["monto"]));
                    }

                    // Tax code padded to 3, rate to 4, amount to 10: code 28 with rate 5 gives 028
                    // and 0005.
                    tpoliq = tpoliq.PadLeft(3, '0');
                    exento = exento.PadLeft(4, '0');
                    biva = biva.PadLeft(10, '0');

                    oFile.Write("d:   ");
                    oFile.Write(lctipolibro);
                    oFile.Write("|");
                    oFile.Write(lcnrolibromen);
                    oFile.Write("|");
                    oFile.Write(lcperiodo);
                    oFile.Write("|");
                    oFile.Write(lcEmpresa);
                    oFile.Write("|");
                    oFile.Write(lcformulario);
                    oFile.Write("|");
                    oFile.Write(cencli);
                    oFile.Write("|");
                    oFile.Write(codpro);
                    oFile.Write("|");
                    oFile.Write(rutpro);
                    oFile.Write("|");
                    oFile.Write(dv);
                    oFile.Write("|");
                    oFile.Write(cuenta);
                    oFile.Write("|");
                    oFile.Write(tpoliq);
                    oFile.Write("|");
                    oFile.Write(exento);
                    oFile.Write("|");
                    oFile.Write(biva);
                    oFile.WriteLine("}");
                }

                // Success returns from inside try. The buffered records reach the file when
                // finally closes the writer, which happens before control gets back to the caller.
                Registrado = true;
                MdlVariables.Info_Msgbox("Archivo Creado Correctamente " + this.el_file, "Información");
                functionReturnValue = true;
                return functionReturnValue;
            }
            catch (Exception exc)
            {
                ProjectData.SetProjectError(exc);
                Exception ex = exc;
                scmdSQL = ex.Message;
                MdlVariables.Alerta_Msgbox("Problemas al Generar Archivo " + scmdSQL, "Alerta");
                Registrado = false;
                ProjectData.ClearProjectError();
            }
            finally
            {
                if (oFile != null)
                {
                    oFile.Close();
                }
            }

            // Reached only after the catch, since the success path returns inside try; the error
            // text is shown a second time here.
            if (!Registrado)
            {
                Interaction.MsgBox(scmdSQL, MsgBoxStyle.Exclamation, "Mensaje");
            }

            return functionReturnValue;
        }
    }
}
