/*
 * Writes one month's sales book to a text file in one of three layouts, one layout per public
 * method. Each method first points the connection helper at the sales and registry databases and
 * reads a parameter row and a registry row. The parameter row gives the output folder and year,
 * and the registry row gives the company's tax identifiers. It then ensures the folder exists and
 * asks before replacing an existing file. Rows from stored procedures are filled into DataSets,
 * and each row becomes one delimited line, while progress controls on shared forms are updated.
 * Any exception is caught, the writer is closed in finally, and an error message naming the file
 * path is shown.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace Contabilidad
{
    /// <summary>
    /// Each public method reassigns unParametro, unEncabezado and unRegistro before reading them,
    /// so nothing read during an earlier export carries into the next one.
    /// </summary>
    public class ClsLibroVentaConta
    {
        /// <summary>
        /// Created once in the constructor and shared by all exports. Its BDD_ calls come before
        /// each group of objects built from MdlVariables.StrCon, so the order of those calls
        /// decides which connection string each object receives.
        /// </summary>
        private ClsConexion oConexión;
        private ClsEncabezado unEncabezado;
        private ClsMDocumentos Documentos;
        /// <summary>
        /// Supplies directorio3, the output folder, and año, the year used in the file names and
        /// periods of Archivo_DBNet and Archivo_Signature.
        /// </summary>
        private ParametrosVen unParametro;
        /// <summary>
        /// Supplies rutemp and digemp, joined with a hyphen as the sender identifier, and, in
        /// Archivo_Acepta, rutrep and digrep for the second identifier on the cover line.
        /// </summary>
        private Registro unRegistro;
        private Clientes unCliente;
        private ClsContactos unContacto;
        private ClsRegion unaRegion;
        private Articulos unArticulo;
        private Unidades unUniMed;

        /// <summary>
        /// Only the connection helper is created here; the data objects are built inside each
        /// export method.
        /// </summary>
        public ClsLibroVentaConta()
        {
            this.oConexión = new ClsConexion();
        }

        /// <summary>
        /// Declares a native function from imagehlp.dll; the path is marshaled as a VB by-reference
        /// string, so changes made on the native side come back in lpPath.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("imagehlp.dll", EntryPoint = "MakeSureDirectoryPathExists", ExactSpelling = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi, SetLastError = true)]
        private static extern long MakeSureDirectoryPathExists([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)] ref string lpPath);

        //Crear la carpeta PRIMERO si no está creada
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        private bool Create_Directory(string sDirPath)
        {
            // Starts true and stays true when the first lookup finds the folder; only the branch
            // that creates the folder recomputes it.
            bool flag = true;
            // Adds a trailing backslash when missing, so Dir with the Directory attribute looks up
            // the folder itself.
            if (Microsoft.VisualBasic.Strings.Right(sDirPath, 1) != @"\")
            {
                sDirPath = sDirPath + @"\";
            }
            // Dir returns an empty string when nothing matches, so a zero length means the folder
            // was not found.
            if (Microsoft.VisualBasic.Strings.Len(Microsoft.VisualBasic.FileSystem.Dir(sDirPath, Microsoft.VisualBasic.FileAttribute.Directory)) == 0)
            {
                // CreateDirectory creates every missing level of the path; backslashes are first
                // converted to the platform's separator.
                System.IO.Directory.CreateDirectory(sDirPath.Replace('\\', System.IO.Path.DirectorySeparatorChar));
                // After creating the folder, flag becomes true when the second lookup still finds
                // nothing and false when the folder is now present.
                flag = Microsoft.VisualBasic.Strings.Len(Microsoft.VisualBasic.FileSystem.Dir(sDirPath, Microsoft.VisualBasic.FileAttribute.Directory)) == 0;
            }
            return flag;
        }

        /// <summary>
        /// Genera el archivo del libro de ventas con resumen (B) y detalle (C)
        /// </summary>
        /// <param name="Mes"></param>
        public void Archivo_DBNet(int Mes)
        {
            // Becomes true only after both the summary and detail sections are written; the catch
            // sets it false so the error dialog at the end is shown.
            bool flag;
            string Str_Error = null;
            // ParametrosVen and ClsEncabezado receive MdlVariables.StrCon as it stands after
            // BDD_("ventas"), and Registro receives it after BDD_("soltecs"), so moving these
            // lines changes which connection each object uses.
            oConexión.BDD_("ventas");
            unParametro = new ParametrosVen(MdlVariables.StrCon);
            unEncabezado = new ClsEncabezado(MdlVariables.StrCon);

            oConexión.BDD_("soltecs");
            unRegistro = new Registro(MdlVariables.StrCon);
            // The results of both Leer calls are discarded, so a false return does not stop the
            // export and later code uses whatever the objects hold.
            if (unRegistro.Leer()) { }
            if (unParametro.Leer()) { }

            // Runs outside the try block, so an exception thrown while creating the folder
            // propagates to the caller instead of reaching the error dialog below.
            bool Create_Dir = Create_Directory(unParametro.directorio3);
            // Name is LVENTA, then the month padded to two digits, then the year, then .TXT. Mes 3
            // gives "03" and Mes 11 stays "11"; PadLeft never shortens, so a longer value keeps
            // all its digits.
            string csArch1 = unParametro.directorio3 + "\\LVENTA" + Mes.ToString().PadLeft(2, '0') + unParametro.año.ToString()+".TXT";

            if (System.IO.File.Exists(csArch1))
            {
                // Any answer other than Yes leaves the existing file untouched and ends the export
                // with no further message.
                if (Microsoft.VisualBasic.Interaction.MsgBox("Archivo Existente. ¿ Desea Sobreescribirlo ?", Microsoft.VisualBasic.MsgBoxStyle.YesNo, null) != Microsoft.VisualBasic.MsgBoxResult.Yes)
                {
                    return;
                }
            }

            // Declared outside the try so finally can close it even when CreateText or a later
            // write fails.
            System.IO.StreamWriter outFile = null;

            try
            {
                // CreateText replaces an existing file, so from here on a failure leaves a partial
                // file at csArch1.
                outFile = System.IO.File.CreateText(csArch1);
                string tipoEnvio = "VENTA";
                string tipDTE = "MENSUAL";
                string RUTENVIA = unRegistro.rutemp.ToString() + "-" + unRegistro.digemp.ToString();
                // Period is month first here, e.g. Mes 3 gives "03-" followed by the year.
                string periodo = Mes.ToString().PadLeft(2, '0') + "-" + unParametro.año;
                string tipOper = "TOTAL";

                //Cabecera de Archivo Electronico
                outFile.Write("A;");
                // The header is a single line: record type A, then VENTA, MENSUAL, the sender, the
                // period and TOTAL, each followed by a semicolon, plus three trailing semicolons
                // for empty columns. Fields are identified only by position, so adding or dropping
                // a semicolon shifts every later field.
                outFile.Write(tipoEnvio);
                outFile.Write(";");
                outFile.Write(tipDTE);
                outFile.Write(";");
                outFile.Write(RUTENVIA);
                outFile.Write(";");
                outFile.Write(periodo);
                outFile.Write(";");
                outFile.Write(tipOper);
                outFile.WriteLine(";;;");

                // Switches back to the sales connection before the summary query uses
                // MdlVariables.StrCon.
                oConexión.BDD_("ventas");

                // The procedure name and its two numeric arguments are joined into one command
                // text. For example, Mes 3 gives "sp_VenLibro_Electronico_Resumen 3, " followed by
                // the year; the month is not padded here.
                string strQuery = "sp_VenLibro_Electronico_Resumen " + Mes + ", " + unParametro.año;
                SqlConnection con1 = new SqlConnection(MdlVariables.StrCon);
                SqlDataAdapter ADapter1 = new SqlDataAdapter();
                DataSet DSet1 = new DataSet();
                DataTable DTable1 = new DataTable();
                con1.Open();
                SqlCommand command1 = new SqlCommand(strQuery, con1);
                ADapter1.SelectCommand = command1;
                // Fill adds every result set as a table, but only the first one is read.
                ADapter1.Fill(DSet1);
                DTable1 = DSet1.Tables[0];
                int UxRecRD = DSet1.Tables[0].Rows.Count;
                // Maximum equals the row count and Value runs from 1 up to it, so Value never
                // exceeds Maximum. With zero rows, the loop does not run and no B lines are
                // written.
                Contabilidad.My.MyProject.Forms.FrmConteo.CircularProgress1.Maximum = UxRecRD;
                int SecuenciaRD = 0;
                foreach (DataRow dRowID in DTable1.Rows)
                {
                    SecuenciaRD++;
                    Contabilidad.My.MyProject.Forms.FrmConteo.CircularProgress1.Value = SecuenciaRD;

                    string cod = dRowID["codsii"].ToString();//Código SII de documento B
                    string can = dRowID["cantidad"].ToString();//Cantidad B
                    string canexe = dRowID["cantidadexe"].ToString();//Cantidad exenta B
                    string exe = dRowID["exento"].ToString();//Exento B
                    string net = dRowID["neto"].ToString();//Neto B
                    string iva = dRowID["iva"].ToString();//Iva B
                    string tot = dRowID["total"].ToString();//Total B

                    // Each summary row becomes one B line. The double and long semicolon runs
                    // leave empty columns between the code, counts, amounts, VAT and total. Values
                    // are written exactly as ToString returns them, with no padding.
                    outFile.Write("B;");
                    outFile.Write(cod);
                    outFile.Write(";;");
                    outFile.Write(can);
                    outFile.Write(";");
                    outFile.Write(canexe);
                    outFile.Write(";");
                    outFile.Write(exe);
                    outFile.Write(";");
                    outFile.Write(net);
                    outFile.Write(";;");
                    outFile.Write(iva);
                    outFile.Write(";;;;;;;;;;;;;;;");
                    outFile.Write(tot);
                    outFile.WriteLine(";;;;;;;;;;;;;;;;");
                }

                //Imprimir detalle

                con1.Close();
                // Runs the detail procedure on the same connection after closing and reopening it.
                // The adapter and DataSet are recreated so the summary tables are not mixed into
                // the detail result.
                strQuery = "sp_VenLibro_Electronico " + Mes + ", " + unParametro.año;

                con1.Open();
                command1 = new SqlCommand(strQuery, con1);
                ADapter1 = new SqlDataAdapter();
                DSet1 = new DataSet();
                ADapter1.SelectCommand = command1;
                ADapter1.Fill(DSet1);
                DTable1 = DSet1.Tables[0];
                UxRecRD = DSet1.Tables[0].Rows.Count;
                SecuenciaRD = 0;
                Contabilidad.My.MyProject.Forms.FrmConteo.CircularProgress1.Maximum = UxRecRD;

                foreach (DataRow dRowID in DTable1.Rows)
                {
                    SecuenciaRD++;
                    Contabilidad.My.MyProject.Forms.FrmConteo.CircularProgress1.Value = SecuenciaRD;

                    string cod = dRowID["codsii"].ToString();//Código SII de documento
                    string nro = dRowID["numinv"].ToString();//Número del documento
                    // Removing ",0000" turns a rate text such as "12,0000" into "12". Text written
                    // with another decimal separator or other decimals passes through unchanged.
                    string alicuota = dRowID["poriva"].ToString().Replace(",0000", "");//Tasa Alicuota
                    // Builds year/month/day. The year and zero-padded month come from the parsed
                    // date, while the day is the first two characters of the value's text form, so
                    // it relies on that text beginning with a two-digit day.
                    string fdoc = Convert.ToString(DateAndTime.Year(Convert.ToDateTime(dRowID["fecdoc"]))) + "/" + DateAndTime.Month(Convert.ToDateTime(dRowID["fecdoc"])).ToString().PadLeft(2, '0') + "/" + Strings.Left(Convert.ToString(dRowID["fecdoc"]), 2);//Fecha del documento
                    // Customer number is zero-filled to eight digits, e.g. 1234567 becomes
                    // "01234567", followed by a hyphen and the check digit with spaces trimmed.
                    string rut = dRowID["rutcte"].ToString().PadLeft(8, '0') + "-" + dRowID["digcte"].ToString().Trim(' ');//RUT del cliente
                    // Padding to 45 and then cutting to 40 makes the name exactly 40 characters: a
                    // 4-character name gains 36 spaces, and a 50-character name loses its last 10.
                    string nom = dRowID["nomcte"].ToString().TrimEnd(' ').PadRight(45, ' ').Substring(0, 40);//Nombre del cliente
                    // Amounts are zero-filled to at least 10 characters, e.g. 1500 becomes
                    // "0000001500"; longer values are not cut.
                    string exe = dRowID["exento"].ToString().PadLeft(10, '0');//Exento
                    string net = dRowID["neto"].ToString().PadLeft(10, '0');//Neto
                    string iva = dRowID["iva"].ToString().PadLeft(10, '0');//IVA
                    string tot = dRowID["total"].ToString().PadLeft(10, '0');//Total

                    // C line order is code, number, rate, date, customer number, name, exempt,
                    // net, VAT and total, with runs of semicolons standing for empty columns
                    // between them.
                    outFile.Write("C;");
                    outFile.Write(cod);
                    outFile.Write(";");
                    outFile.Write(nro);
                    outFile.Write(";;;;");
                    outFile.Write(alicuota);
                    outFile.Write(";;;;");
                    outFile.Write(fdoc);
                    outFile.Write(";;");
                    outFile.Write(rut);
                    outFile.Write(";");
                    outFile.Write(nom);
                    outFile.Write(";;;");
                    outFile.Write(exe);
                    outFile.Write(";");
                    outFile.Write(net);
                    outFile.Write(";");
                    outFile.Write(iva);
                    outFile.Write(";;;;;;;;;;");
                    outFile.Write(tot);
                    outFile.WriteLine(";;;;;;;;;;;;;;");
                }

                flag = true;
            }
            catch (System.Exception exception1)
            {
                // SetProjectError and ClearProjectError record and then reset the Visual Basic
                // runtime error state around this handler.
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(exception1);
                System.Exception exp = exception1;
                // The message uses \r as line breaks and includes both the target path and the
                // exception text.
                Str_Error = "No fué posible crear el archivo o está incompleto.\rPor favor verifique que el nombre del archivo es correcto, \r(" + csArch1 + ")\ry que tiene los permisos necesarios para escribir en ese directorio.\r\rMensaje de Error: " + exp.Message;
                flag = false;
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            finally
            {
                // Closing flushes what was written, so after a failure the file keeps every line
                // written before the exception.
                if (outFile != null)
                    outFile.Close();
            }
            // The dialog appears only on failure; a successful run ends without any message.
            if (!flag)
                Microsoft.VisualBasic.Interaction.MsgBox(Str_Error, Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Mensaje");
        }

        /// <summary>
        /// Genera el archivo del libro de ventas con detalle, carátula y resumen
        /// </summary>
        /// <param name="Mes"></param>
        public bool Archivo_Acepta(int Periodo, int Mes)
        {
            // Returned as false when the user declines to overwrite; flag1 carries the result of
            // the export itself.
            bool flag = false;
            bool flag1;
            string Str_Error = null;

            oConexión.BDD_("ventas");
            unParametro = new ParametrosVen(MdlVariables.StrCon);
            unEncabezado = new ClsEncabezado(MdlVariables.StrCon);

            oConexión.BDD_("soltecs");
            unRegistro = new Registro(MdlVariables.StrCon);
            if (unRegistro.Leer()) { }
            if (unParametro.Leer()) { }

            bool Create_Dir = Create_Directory(unParametro.directorio3);
            // Unlike the other methods, the year in the name comes from the Periodo argument and
            // not from unParametro.año. The period written on the cover line below also uses
            // Periodo.
            string csArch1 = unParametro.directorio3 + "\\LVENTA" + Mes.ToString().PadLeft(2, '0') + Periodo.ToString() + ".TXT";

            if (System.IO.File.Exists(csArch1))
            {
                // PreguntaSimple_Msgbox returns an int compared against MsgBoxResult.Yes; any
                // other answer returns false without writing.
                if (MdlVariables.PreguntaSimple_Msgbox("Archivo Existente. ¿ Desea Sobreescribirlo ?", "Confirmación") != (int)Microsoft.VisualBasic.MsgBoxResult.Yes)
                {
                    return flag;
                }
            }

            System.IO.StreamWriter outFile = null;

            try
            {
                outFile = System.IO.File.CreateText(csArch1);
                // Each label change is followed by DoEvents, which processes pending window
                // messages so the form can repaint while this long loop runs.
                Contabilidad.My.MyProject.Forms.FrmLibrosElectronico.LblInfo.Text = "Cargando Datos...";
                Application.DoEvents();
                //Recupero Documentos
                string strQueryM2 = " [dbo].[sp_ConLibro_ElectronicoCompraVenta] " + Mes + ", " + Periodo.ToString() + ",2";
                SqlConnection con1 = new SqlConnection(MdlVariables.StrCon);
                SqlDataAdapter ADapter1 = new SqlDataAdapter();
                DataSet DSet1 = new DataSet();

                DataTable dt_Documentos = new DataTable();
                DataTable dt_Documentos_Resumen = new DataTable();
                DataTable dtImpOtros = new DataTable();
                DataTable dtImpOtrosRes = new DataTable();

                int Totaldoc = 0;
                con1.Open();
                SqlCommand command1 = new SqlCommand(strQueryM2, con1);
                ADapter1.SelectCommand = command1;
                ADapter1.Fill(DSet1);
                // Tables 0 to 3 must all exist; if the procedure returns fewer sets, indexing
                // throws and the catch reports it with the file error message.
                dt_Documentos = DSet1.Tables[0];
                dt_Documentos_Resumen = DSet1.Tables[1];
                dtImpOtros = DSet1.Tables[2];
                dtImpOtrosRes = DSet1.Tables[3];
                int xCant = DSet1.Tables[0].Rows.Count;
                Contabilidad.My.MyProject.Forms.FrmConteo.CircularProgress1.Maximum = xCant;
                int xCount = 0; int xPor;
                
                //Detalle de documentos
                foreach (DataRow xdoc in dt_Documentos.Rows)
                {
                    xCount += 1;
                    // Percent uses Math.Round's default round-half-to-even rule. Row 1 of 3 shows
                    // 33, row 2 of 3 shows 67, and row 1 of 8 (12.5) shows 12.
                    xPor = Convert.ToInt32(Math.Round((double)(xCount * 100) / dt_Documentos.Rows.Count));
                    Contabilidad.My.MyProject.Forms.FrmLibrosElectronico.LblInfo.Text = "Creando Detalle... " + Convert.ToString(xPor) + " %";
                    Application.DoEvents();

                    // Counts the detail lines; the total becomes the record count on the cover
                    // line.
                    Totaldoc = Totaldoc + 1;
                    // Every column starts empty for each row. Columns never assigned, such as
                    // Sttipref, Stfolref, Stcampo6, Stnumref and Stcampo16, are written as empty
                    // fields. Columns set only under a condition do not inherit the previous row's
                    // value.
                    string Stcoddoc = "";
                    string Stnumdoc = "";
                    string Sttipref = "";
                    string Stfolref = "";
                    string Strefpora = "";
                    string Stcampo6 = "";
                    string Stfecdoc = "";
                    string Stnumref = "";
                    string Strutper = "";
                    string Stdsrper = "";
                    string Stderpr1 = "";
                    string Stdrepr2 = "";
                    string Stexipro = "";
                    string Stnetpro = "";
                    string StIVApro = "";
                    string Stcampo16 = "";
                    string Sttotpro = "";
                    string Stotriv = "";
                    string SttgaIva = "";
                    string Stvalimp = "";
                    string Stivaret = "";

                    //Código SII de documento
                    Stcoddoc = xdoc["codsii"].ToString().PadLeft(2, '0');
                    //Numero del documento
                    Stnumdoc = xdoc["numinv"].ToString().PadLeft(4, '0');
                    //Tasa Alicuota
                    Strefpora = xdoc["poriva"].ToString().Replace(",0000", "").PadLeft(2, '0');
                    //Fecha del documento
                    Stfecdoc = Convert.ToString(DateAndTime.Year(Convert.ToDateTime(xdoc["fecdoc"]))) + "-" + DateAndTime.Month(Convert.ToDateTime(xdoc["fecdoc"])).ToString().PadLeft(2, '0') + "-" + Strings.Left(Convert.ToString(xdoc["fecdoc"]), 2);
                    //RUT del cliente
                    Strutper = xdoc["rutcte"].ToString().PadLeft(8, '0') + "-" + xdoc["digcte"];
                    //Nombre del cliente
                    Stdsrper = xdoc["nomcte"].ToString().TrimEnd(' ').PadRight(40, ' ');
                    //Remision o Codigo de merma o refencias
                    if ((xdoc["codsii"].ToString() == "56" | xdoc["codsii"].ToString() == "61") & xdoc["motivo"].ToString() == "1")
                    {
                        // Reference type and number are filled only when codsii is "56" or "61"
                        // and motivo is "1"; in all other cases both columns stay empty.
                        Stderpr1 = xdoc["tipref1"].ToString().PadLeft(3, '0');
                    }
                    //No de Remision
                    if ((xdoc["codsii"].ToString() == "56" | xdoc["codsii"].ToString() == "61") & xdoc["motivo"].ToString() == "1")
                    {
                        Stdrepr2 = xdoc["docref1"].ToString().PadLeft(10, '0');
                    }
                    //Exento
                    Stexipro = xdoc["exento"].ToString();
                    //NetoPro
                    Stnetpro = xdoc["neto"].ToString().PadLeft(10, '0');
                    //Iva
                    StIVApro = xdoc["iva"].ToString().PadLeft(10, '0');
                    //Total
                    Sttotpro = xdoc["total"].ToString().PadLeft(10, '0');
                    //ivaRetenido
                    double mon = Convert.ToDouble(xdoc["subtotal"].ToString());
                    double val = Convert.ToDouble(xdoc["ivaret"].ToString());
                    // res is subtotal times ivaret as a percentage, rounded half to even. For
                    // example, 1000 and 19 give 190, and a result of 12.5 would become 12.
                    double res = Math.Round(mon * (val/100));

                    //Otros impuestos
                    string sfind = "codsii=" + Stcoddoc + " AND numinv=" + Stnumdoc;
                    // The padded code and number go unquoted into the filter expression, so they
                    // are read as numeric literals and the leading zeros do not change their
                    // value.
                    DataRow[] filas1 = dtImpOtros.Select(sfind);
                    // Only the first matching row is used. Any further matches for the same
                    // document are ignored, and with no match the three tax columns stay empty.
                    if (filas1.Length > 0)
                    {
                        Stotriv = Convert.ToString(Convert.ToInt32(filas1[0]["codigo_impuesto"]));
                        SttgaIva = Convert.ToString(Convert.ToInt32(filas1[0]["tasa"]));
                        // The code and rate pass through Int32 and the amount through Int64, so
                        // any decimals are rounded away and a null value throws.
                        Stvalimp = Convert.ToString(Convert.ToInt64(filas1[0]["monto"]));
                    }

                    Stivaret = xdoc["ivaret"].ToString();

                    // Detail line has 20 fields joined by "|" and ended by "}", identified only by
                    // position. The name is padded to at least 40 characters but, unlike the other
                    // layouts, is not cut, and the date here uses hyphens.
                    outFile.Write(Stcoddoc);
                    outFile.Write("|");
                    outFile.Write(Stnumdoc);
                    outFile.Write("|");
                    outFile.Write(Sttipref);
                    outFile.Write("|");
                    outFile.Write(Stfolref);
                    outFile.Write("|");
                    outFile.Write(Strefpora);
                    outFile.Write("|");
                    outFile.Write(Stcampo6);
                    outFile.Write("|");
                    outFile.Write(Stfecdoc);
                    outFile.Write("|");
                    outFile.Write(Stnumref);
                    outFile.Write("|");
                    outFile.Write(Strutper);
                    outFile.Write("|");
                    outFile.Write(Stdsrper);
                    outFile.Write("|");
                    outFile.Write(Stderpr1);
                    outFile.Write("|");
                    outFile.Write(Stdrepr2);
                    outFile.Write("|");
                    outFile.Write(Stexipro);
                    outFile.Write("|");
                    outFile.Write(Stnetpro);
                    outFile.Write("|");
                    outFile.Write(StIVApro);
                    outFile.Write("|");
                    outFile.Write(Stcampo16);
                    outFile.Write("|");
                    outFile.Write(Sttotpro);
                    outFile.Write("|");
                    outFile.Write(Stotriv);
                    outFile.Write("|");
                    outFile.Write(SttgaIva);
                    outFile.Write("|");
                    outFile.Write(Stvalimp);
                    outFile.WriteLine("}");
                }

                // The connection is closed once all four tables are in memory; everything below
                // reads only the DataTables.
                con1.Close();

                string StRutreper = unRegistro.rutrep.ToString() + "-" + unRegistro.digrep.ToString();
                string StRutemisor = unRegistro.rutemp.ToString() + "-" + unRegistro.digemp.ToString();
                // Period here puts the year first, e.g. Periodo followed by "-03" for Mes 3,
                // unlike the month-first period of the other layouts.
                string Stpertri = Periodo.ToString()+"-"+Mes.ToString().PadLeft(2, '0');
                // A fixed text written as the fourth cover field; it does not depend on Mes or
                // Periodo.
                string Stplazoenvio = "2007-12-28";
                // Record count is the number of detail lines written above.
                string Strecpet = Convert.ToString(Totaldoc);
                string Sttipoenv = "VENTA";
                string StDTE = "MENSUAL";
                string StOperac = "TOTAL";

                // A line holding only "~" separates the detail, cover and summary sections, and
                // the file ends with a line holding a single backslash.
                outFile.WriteLine("~");

                outFile.Write(StRutemisor);
                outFile.Write("|");
                outFile.Write(StRutreper);
                outFile.Write("|");
                outFile.Write(Stpertri);
                outFile.Write("|");
                outFile.Write(Stplazoenvio);
                outFile.Write("|");
                outFile.Write(Strecpet);
                outFile.Write("|");
                outFile.Write(Sttipoenv);
                outFile.Write("|");
                outFile.Write(StDTE);
                outFile.Write("|");
                outFile.Write(StOperac);
                outFile.WriteLine("}");

                outFile.WriteLine("~");
                // Resumen
                string RC_Codigo_SII = "";
                // RC_Cantidad1 and RC_Tasa are never assigned, so their columns are always written
                // empty.
                string RC_Cantidad= "";
                string RC_Cantidad1 = "";
                string RC_Exento = "";
                string RC_Neto = "";
                string RC_Iva = "";
                string RC_Tasa = "";
                string RC_Total = "";

                string RC_CodimpDoc = "";
                string RC_TasaimpDoc = "";
                string RC_ValorimpDoc = "";
                string RC_IvaRet = "";

                xCount = 0;
                xCant = dt_Documentos_Resumen.Rows.Count;
                Contabilidad.My.MyProject.Forms.FrmConteo.CircularProgress1.Maximum = xCant;
                foreach (DataRow xdocRC in dt_Documentos_Resumen.Rows)
                {
                    xCount += 1;
                    xPor = Convert.ToInt32(Math.Round((double)(xCount * 100) / dt_Documentos_Resumen.Rows.Count));
                    Contabilidad.My.MyProject.Forms.FrmLibrosElectronico.LblInfo.Text = "Creando Resumen... " + Convert.ToString(xPor) + " %";
                    Application.DoEvents();

                    // The code is padded to two digits, and this same padded text is used in the
                    // filter below.
                    RC_Codigo_SII = xdocRC["codsii"].ToString().PadLeft(2, '0');
                    RC_Cantidad = xdocRC["cantidad"].ToString();
                    RC_Exento = xdocRC["exento"].ToString();
                    RC_Neto = xdocRC["neto"].ToString();
                    RC_Iva = xdocRC["iva"].ToString();
                    RC_Total = xdocRC["total"].ToString();

                    string Stotriv1 = "";
                    string SttgaIva1 = "";
                    string Stvalimp1 = "";

                    // Reset for each row so tax values found for the previous code do not leak
                    // into this line.
                    RC_CodimpDoc = "";
                    RC_TasaimpDoc = "";
                    RC_ValorimpDoc = "";

                    //ivaRetenido
                    RC_IvaRet = xdocRC["ivaret"].ToString();

                    // Up to three tax rows per code are used, in the order Select returns them; a
                    // fourth or later match is dropped.
                    string searchExpression = "codsii=" + RC_Codigo_SII;
                    DataRow[] filasSII = dtImpOtrosRes.Select(searchExpression);
                    if(filasSII.Length > 0)
                    {
                        RC_CodimpDoc = Convert.ToString(Convert.ToInt32(filasSII[0]["codigo_impuesto"]));
                        RC_ValorimpDoc = Convert.ToString(Convert.ToInt64(filasSII[0]["monto"]));
                    }
                    if (filasSII.Length > 1)
                    {
                        // The second match's code and amount are stored in RC_TasaimpDoc and
                        // Stotriv1, which are written as the 11th and 12th fields.
                        RC_TasaimpDoc = Convert.ToString(Convert.ToInt32(filasSII[1]["codigo_impuesto"]));
                        Stotriv1 = Convert.ToString(Convert.ToInt64(filasSII[1]["monto"]));
                    }
                    if (filasSII.Length > 2)
                    {
                        // The third match's code and amount go to SttgaIva1 and Stvalimp1, the
                        // last two fields of the line.
                        SttgaIva1 = Convert.ToString(Convert.ToInt32(filasSII[2]["codigo_impuesto"]));
                        Stvalimp1 = Convert.ToString(Convert.ToInt64(filasSII[2]["monto"]));
                    }

                    // Summary line has 14 fields joined by "|" and ended by "}", ending with three
                    // code/amount pairs in match order; unfilled pairs stay empty.
                    outFile.Write(RC_Codigo_SII);
                    outFile.Write("|");
                    outFile.Write(RC_Cantidad);
                    outFile.Write("|");
                    outFile.Write(RC_Cantidad1);
                    outFile.Write("|");
                    outFile.Write(RC_Exento);
                    outFile.Write("|");
                    outFile.Write(RC_Neto);
                    outFile.Write("|");
                    outFile.Write(RC_Iva);
                    outFile.Write("|");
                    outFile.Write(RC_Tasa);
                    outFile.Write("|");
                    outFile.Write(RC_Total);
                    outFile.Write("|");
                    outFile.Write(RC_CodimpDoc);
                    outFile.Write("|");
                    outFile.Write(RC_ValorimpDoc);
                    outFile.Write("|");
                    outFile.Write(RC_TasaimpDoc);
                    outFile.Write("|");
                    outFile.Write(Stotriv1);
                    outFile.Write("|");
                    outFile.Write(SttgaIva1);
                    outFile.Write("|");
                    outFile.Write(Stvalimp1);
                    outFile.WriteLine("}");
                }

                outFile.WriteLine("~");

                outFile.WriteLine(@"\");
                // Closing here flushes the file before the success dialog. The later Close in
                // finally acts on an already closed writer and has no further effect.
                outFile.Close();
                flag1 = true;
                // Shown only on this path, with the path of the generated file.
                MdlVariables.Info_Msgbox("Archivo Generado Correctamente\r\n" + csArch1, "Información");
            }
            catch (System.Exception exception1)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(exception1);
                System.Exception exp = exception1;
                Str_Error = "No fué posible crear el archivo o está incompleto.\rPor favor verifique que el nombre del archivo es correcto, \r(" + csArch1 + ")\ry que tiene los permisos necesarios para escribir en ese directorio.\r\rMensaje de Error: " + exp.Message;
                flag1 = false;
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            finally
            {
                if (outFile != null)
                    outFile.Close();
            }
            if (!flag1)
                Microsoft.VisualBasic.Interaction.MsgBox(Str_Error, Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Mensaje");
            // True only when every section was written without an exception.
            return flag1;
        }

        /// <summary>
        /// Genera el archivo del libro de ventas con cabecera (e:) y detalle (d:)
        /// </summary>
        /// <param name="Mes"></param>
        public void Archivo_Signature(int Mes)
        {
            bool flag;
            string Str_Error = null;

            oConexión.BDD_("ventas");
            unParametro = new ParametrosVen(MdlVariables.StrCon);
            unEncabezado = new ClsEncabezado(MdlVariables.StrCon);

            oConexión.BDD_("soltecs");
            unRegistro = new Registro(MdlVariables.StrCon);
            if (unRegistro.Leer()) { }
            if (unParametro.Leer()) { }

            bool Create_Dir = Create_Directory(unParametro.directorio3);
            // Name is LV_NPG_, then the month padded to two digits, then the year, then .SPF.
            string csArch1 = unParametro.directorio3 + "\\LV_NPG_" + Mes.ToString().PadLeft(2, '0') + unParametro.año.ToString() + ".SPF";

            if (System.IO.File.Exists(csArch1))
            {
                if (Microsoft.VisualBasic.Interaction.MsgBox("Archivo Existente. ¿ Desea Sobreescribirlo ?", Microsoft.VisualBasic.MsgBoxStyle.YesNo, null) != Microsoft.VisualBasic.MsgBoxResult.Yes)
                {
                    return;
                }
            }

            System.IO.StreamWriter outFile = null;

            try
            {
                outFile = System.IO.File.CreateText(csArch1);
                string RUTENVIA = unRegistro.rutemp.ToString() + "-" + unRegistro.digemp.ToString();
                // The receiver identifier is always written as the fixed text "0-0".
                string RUTRECEPTOR = "0-0";
                string PERIODO = Mes.ToString().PadLeft(2, '0') + "-" + unParametro.año;
                string TIPOENVIO = "VENTA";
                string TIPODTE = "MENSUAL";
                string TIPOOPERACION = "TOTAL";

                //Cabecera de Archivo Electronico
                outFile.Write("e:   ");
                // The header begins with "e:" and three spaces, then six fields joined by "|" and
                // ended by "}".
                outFile.Write(RUTENVIA);
                outFile.Write("|");
                outFile.Write(RUTRECEPTOR);
                outFile.Write("|");
                outFile.Write(PERIODO);
                outFile.Write("|");
                outFile.Write(TIPOENVIO);
                outFile.Write("|");
                outFile.Write(TIPODTE);
                outFile.Write("|");
                outFile.Write(TIPOOPERACION);
                outFile.WriteLine("}");

                //Buscar los documentos por mes y año

                oConexión.BDD_("ventas");

                // Uses the same procedure and arguments as the detail section of Archivo_DBNet, so
                // both layouts list the same documents.
                string strQuery = "sp_VenLibro_Electronico " + Mes + ", " + unParametro.año;
                SqlConnection con1 = new SqlConnection(MdlVariables.StrCon);
                SqlDataAdapter ADapter1 = new SqlDataAdapter();
                DataSet DSet1 = new DataSet();
                DataTable DTable1 = new DataTable();
                con1.Open();
                SqlCommand command1 = new SqlCommand(strQuery, con1);
                ADapter1.SelectCommand = command1;
                ADapter1.Fill(DSet1);
                DTable1 = DSet1.Tables[0];
                int UxRecRD = DSet1.Tables[0].Rows.Count;
                Contabilidad.My.MyProject.Forms.FrmConteo.CircularProgress1.Maximum = UxRecRD;
                int SecuenciaRD = 0;
                foreach (DataRow dRowID in DTable1.Rows)
                {
                    SecuenciaRD++;
                    Contabilidad.My.MyProject.Forms.FrmConteo.CircularProgress1.Value = SecuenciaRD;

                    //RECUPERA DATA DE CAMPOS
                    string doc1 = dRowID["codsii"].ToString().PadLeft(3, '0');//DoctoTipoOttgBD
                    string doc2 = dRowID["numinv"].ToString().PadLeft(10, '0');//DoctoNumeroOttgBD
                    string doc3 = dRowID["poriva"].ToString().Replace(",0000", "").PadLeft(10, '0');//TasaIVADoctoN
                    // The separators are char literals appended to strings, giving the same
                    // year/month/day slash form as Archivo_DBNet, with the day taken from the
                    // first two characters of the text.
                    string doc5 = Convert.ToString(DateAndTime.Year(Convert.ToDateTime(dRowID["fecdoc"]))) + '/' + DateAndTime.Month(Convert.ToDateTime(dRowID["fecdoc"])).ToString().PadLeft(2, '0') + '/' + Strings.Left(Convert.ToString(dRowID["fecdoc"]), 2);//FechaEmisionOttgBD
                    string doc6 = dRowID["rutcte"].ToString().PadLeft(8, '0') + "-" + dRowID["digcte"].ToString().Trim(' ');//ClienteCodigoOttgBD
                    string doc7 = dRowID["nomcte"].ToString().TrimEnd(' ').PadRight(45, ' ').Substring(0, 40);//ClienteNombreOttgBD
                    string doc8 = dRowID["exento"].ToString().PadLeft(10, '0');//MontoExentoOttgBD
                    string doc9 = dRowID["neto"].ToString().PadLeft(10, '0');//MontoNetoOttgBD
                    string doc11 = dRowID["iva"].ToString().PadLeft(10, '0');//MontoIVAOottgBD
                    string doc13 = dRowID["total"].ToString().PadLeft(10, '0');//MontoTotalOttgBD

                    // Each d line has the same prefix followed by ten fields joined by "|"; the
                    // total ends the line, with no closing brace.
                    outFile.Write("d:   ");
                    outFile.Write(doc1);
                    outFile.Write("|");
                    outFile.Write(doc2);
                    outFile.Write("|");
                    outFile.Write(doc3);
                    outFile.Write("|");
                    outFile.Write(doc5);
                    outFile.Write("|");
                    outFile.Write(doc6);
                    outFile.Write("|");
                    outFile.Write(doc7);
                    outFile.Write("|");
                    outFile.Write(doc8);
                    outFile.Write("|");
                    outFile.Write(doc9);
                    outFile.Write("|");
                    outFile.Write(doc11);
                    outFile.Write("|");
                    outFile.WriteLine(doc13);
                }
                // Reached only after every detail line is written; the catch sets flag to false
                // instead.
                flag = true;
            }
            catch (System.Exception exception1)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(exception1);
                System.Exception exp = exception1;
                Str_Error = "No fué posible crear el archivo o está incompleto.\rPor favor verifique que el nombre del archivo es correcto, \r(" + csArch1 + ")\ry que tiene los permisos necesarios para escribir en ese directorio.\r\rMensaje de Error: " + exp.Message;
                flag = false;
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            finally
            {
                if (outFile != null)
                    outFile.Close();
            }
            // The dialog appears only on failure; a successful run ends without any message.
            if (!flag)
                Microsoft.VisualBasic.Interaction.MsgBox(Str_Error, Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Mensaje");
        }
    }
}
