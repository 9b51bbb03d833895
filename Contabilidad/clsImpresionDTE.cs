/*
 * Loads Stimulsoft report layouts stored as binary rows in VenFormatos, binds them to the data of
 * one sales document, and then previews them, prints them or does nothing, depending on an INI
 * mode. The constructor fixes the document keys, the output mode and the copy count. Each public
 * entry point then reads a CONFIG_PRINTER entry keyed by codsii to pick a printer name and a
 * layout mode, loads the matching DocVen layouts, fills data through Ds_Plantilla and hands the
 * rendered reports to VistaPrevia or ImprimeManual. PrepararDatosDeImpresionAsync and
 * EjecutarImpresion split the work of ImprimirDocumento into two calls that share the impresora
 * field, so they must be called in that order on the same instance. VerDocumento only ever
 * previews.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Runtime.CompilerServices;
using System.Threading.Tasks;
using System.Windows.Forms;
using CifraSol;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Stimulsoft.Report;
using Conversions = Microsoft.VisualBasic.CompilerServices.Conversions;

namespace Contabilidad
{
    /// <summary>
    /// One instance serves one document: the four keys given at construction are reused by every
    /// query Ds_Plantilla runs.
    /// </summary>
    public class clsImpresionDTE
    {
        /// <summary>
        /// Selects which printer and mode pair of the CONFIG_PRINTER value is used: puntoVenta
        /// reads fields 2 and 3, and ingresoDocumentos reads fields 0 and 1. Its numeric value
        /// travels as Item6 of the prepared tuple, where 1 means ingresoDocumentos.
        /// </summary>
        public enum enumOrigen
        {
            puntoVenta = 0,
            ingresoDocumentos = 1
        }

        private CIniClass Ini = new CIniClass();

        /// <summary>
        /// Number of times ImprimeManual sends a report to the printer. It is filled by
        /// byte.TryParse, so a missing row, a null, a non-number or a value above 255 leaves it at
        /// 0, and then nothing is printed.
        /// </summary>
        private byte copias;

        private BD bd;

        private string grudoc;

        private string coddoc;

        private string codsii;

        private string numinv;

        /// <summary>
        /// Printer name chosen by PrepararDatosDeImpresionAsync and read by EjecutarImpresion; it
        /// stays null until the preparation step succeeds.
        /// </summary>
        private string impresora;

        /// <summary>
        /// Output mode: 0 opens a preview and 2 prints directly. 1 makes ImprimirDocumento return
        /// true, and PrepararDatosDeImpresionAsync return an empty tuple, without touching the
        /// database. Any other value loads and renders layouts but shows and prints nothing.
        /// VerDocumento ignores this field.
        /// </summary>
        private int modalidad = 0;

        /// <summary>
        /// Construction runs the copy-count query, so creating an instance needs a reachable
        /// database.
        /// </summary>
        public clsImpresionDTE(string grudoc, string coddoc, string codsii, string numinv)
        {
            this.bd = new BD(MdlVariables.StrCon);
            this.grudoc = grudoc;
            this.coddoc = coddoc;
            this.codsii = codsii;
            this.numinv = numinv;
            // The mode is read from the DTE_PELDAREX INI section, with a default of 0 (preview). A
            // non-numeric value makes ToInteger throw inside the constructor.
            this.modalidad = Conversions.ToInteger(this.Ini.LeeIni("DTE_PELDAREX", "MODALIDAD", "0"));
            byte.TryParse(ObtenerCopias(grudoc, coddoc), out this.copias);
        }

        /// <summary>
        /// Returns the copias column of the venDocumentos row for the document group and code, as
        /// text. Convert.ToString turns a missing row (null) or a DBNull into an empty string,
        /// which the constructor's TryParse then reads as 0.
        /// </summary>
        private static string ObtenerCopias(string grudoc, string coddoc)
        {
            using (SqlConnection sqlConnection = new SqlConnection(MdlVariables.StrCon))
            using (SqlCommand sqlCommand = new SqlCommand("SELECT copias FROM venDocumentos WHERE grudoc = @grudoc And coddoc= @coddoc", sqlConnection))
            {
                sqlCommand.Parameters.AddWithValue("@grudoc", grudoc);
                sqlCommand.Parameters.AddWithValue("@coddoc", coddoc);
                sqlConnection.Open();
                return Convert.ToString(sqlCommand.ExecuteScalar());
            }
        }

        /// <summary>
        /// Does in one call what PrepararDatosDeImpresionAsync and EjecutarImpresion do in two. It
        /// returns true when it reaches the end, even if the expected layout was not among the rows
        /// found and nothing was shown. It returns false when no layout row exists or when any step
        /// throws; in that case the error is logged.
        /// </summary>
        public bool ImprimirDocumento(enumOrigen origen)
        {
            bool result = false;
            bool flag = modalidad == 1;
            bool result2;
            if (flag)
            {
                result2 = true;
            }
            else
            {
                try
                {
                    // The CONFIG_PRINTER value has five @-separated fields: printer and layout
                    // mode for ingresoDocumentos, then printer and layout mode for puntoVenta,
                    // then a trailing empty field. When the key is absent, both printers default
                    // to imp_doc_elec and both modes to 1. A stored value with fewer than four
                    // fields makes the array index throw, which ends in the catch.
                    string file = Ini.LeeIni("CONFIG_PRINTER", codsii, Strings.Join(new string[5]
                    {
                        MdlVariables.imp_doc_elec,
                        "1",
                        MdlVariables.imp_doc_elec,
                        "1",
                        ""
                    }, "@"));
                    string[] array = Strings.Split(file, "@", -1, CompareMethod.Binary);
                    string impresoraSel;
                    int result3;
                    if (origen == enumOrigen.puntoVenta)
                    {
                        impresoraSel = array[2];
                        int.TryParse(array[3], out result3);
                    }
                    else
                    {
                        impresoraSel = array[0];
                        int.TryParse(array[1], out result3);
                    }
                    // Layout names are built from the SII code, so for codsii 33 they are
                    // DocVen33-1, DocVen33-2 and DocVen33-3.
                    string valor = "DocVen" + codsii + "-1";
                    string valor2 = "DocVen" + codsii + "-2";
                    string valor3 = "DocVen" + codsii + "-3";
                    StiReport stiReport = null;
                    StiReport stiReport2 = null;
                    StiReport stiReport3 = null;
                    // Fill opens and closes this connection itself.
                    SqlConnection selectConnection = new SqlConnection(MdlVariables.StrCon);
                    DataSet dataSet = new DataSet();
                    SqlDataAdapter sqlDataAdapter = null;
                    // Layout mode 1 loads only the -1 layout, and mode 2 loads -2 and -3 together.
                    // Any other mode, including 0 from a failed parse, leaves the adapter null, so
                    // Fill throws and the method logs the error and returns false.
                    switch (result3)
                    {
                        case 1:
                            {
                                string selectCommandText3 = "Select nombre_archivo as nombre,archivo FROM VenFormatos WHERE nombre_archivo= @nombrearchivo1";
                                sqlDataAdapter = new SqlDataAdapter(selectCommandText3, selectConnection);
                                sqlDataAdapter.SelectCommand.Parameters.Add(new SqlParameter("@nombrearchivo1", valor));
                                break;
                            }
                        case 2:
                            {
                                string selectCommandText3 = "Select nombre_archivo as nombre,archivo FROM VenFormatos WHERE nombre_archivo= @nombrearchivo2 OR nombre_archivo = @nombrearchivo3";
                                sqlDataAdapter = new SqlDataAdapter(selectCommandText3, selectConnection);
                                sqlDataAdapter.SelectCommand.Parameters.Add(new SqlParameter("@nombrearchivo2", valor2));
                                sqlDataAdapter.SelectCommand.Parameters.Add(new SqlParameter("@nombrearchivo3", valor3));
                                break;
                            }
                    }
                    sqlDataAdapter.Fill(dataSet, "Archivos");
                    flag = (dataSet.Tables[0].Rows.Count <= 0);
                    if (flag)
                    {
                        MdlVariables.Alerta_Msgbox("Sin formato definido", "Alerta");
                        result2 = false;
                    }
                    else
                    {
                        // Each row is compared against all three names case-sensitively. A
                        // matching row replaces any report already loaded for that name, so if a
                        // name appears twice, the last row wins.
                        foreach (DataRow row in dataSet.Tables[0].Rows)
                        {
                            flag = (Operators.CompareString(row["nombre"].ToString(), valor, TextCompare: false) == 0);
                            if (flag)
                            {
                                byte[] array2 = (byte[])row["archivo"];
                                MemoryStream input = new MemoryStream(array2);
                                stiReport = new StiReport();
                                stiReport.Load(array2);
                            }

                            flag = (Operators.CompareString(row["nombre"].ToString(), valor2, TextCompare: false) == 0);
                            if (flag)
                            {
                                byte[] array3 = (byte[])row["archivo"];
                                MemoryStream input = new MemoryStream(array3);
                                stiReport2 = new StiReport();
                                stiReport2.Load(array3);
                            }

                            flag = (Operators.CompareString(row["nombre"].ToString(), valor3, TextCompare: false) == 0);
                            if (flag)
                            {
                                byte[] array4 = (byte[])row["archivo"];
                                MemoryStream input = new MemoryStream(array4);
                                stiReport3 = new StiReport();
                                stiReport3.Load(array4);
                            }
                        }
                        dataSet = new DataSet();
                        // Data is fetched only after a layout row is found. validarPdf is true so
                        // that Ds_Plantilla waits for the pdf417 column before the reports bind to
                        // it.
                        dataSet = Ds_Plantilla(validarPdf: true);
                        // The first layout is used only in layout mode 1, and the second and third
                        // only in mode 2. If the matching layout was not loaded, nothing is output
                        // and the method still returns true.
                        flag = (!Information.IsNothing(stiReport) & (result3 == 1));
                        if (flag)
                        {
                            stiReport.RegData(dataSet);
                            stiReport.Render(origen == enumOrigen.ingresoDocumentos);
                            // The name is set on CompiledReport, which is where VistaPrevia reads
                            // the window title and ImprimeManual reads the print file name.
                            stiReport.CompiledReport.ReportName = "Facturación";
                            switch (modalidad)
                            {
                                case 0:
                                    VistaPrevia(stiReport);
                                    break;
                                case 2:
                                    ImprimeManual(stiReport, impresoraSel);
                                    break;
                            }
                        }

                        flag = (!Information.IsNothing(stiReport2) & (result3 == 2));
                        if (flag)
                        {
                            stiReport2.RegData(dataSet);
                            stiReport2.CacheAllData = true;
                            stiReport2.Render(false);
                            // With direct printing, the second and third layouts go to the same
                            // printer, each copias times: the second here and the third below.
                            flag = (modalidad == 2);
                            if (flag)
                            {
                                ImprimeManual(stiReport2, impresoraSel);
                            }

                            // The second layout is previewed alone only when there is no third
                            // layout; otherwise it appears with the third in one merged viewer
                            // below, so the user gets one window either way.
                            flag = (Information.IsNothing(stiReport3) & (modalidad == 0));
                            if (flag)
                            {
                                VistaPrevia(stiReport2);
                            }

                            List<StiReport> list = new List<StiReport>();
                            list.Add(stiReport2);
                            flag = !Information.IsNothing(stiReport3);
                            if (flag)
                            {
                                stiReport3.RegData(dataSet);
                                stiReport3.CacheAllData = true;
                                stiReport3.Render(false);
                                stiReport3.CompiledReport.ReportName = "Facturación";
                                list.Add(stiReport3);
                                switch (modalidad)
                                {
                                    case 0:
                                        VistaPrevia(list);
                                        break;
                                    case 2:
                                        ImprimeManual(stiReport3, impresoraSel);
                                        break;
                                }
                            }
                        }

                        result = true;
                        result2 = result;
                    }
                }
                catch (Exception ex3)
                {
                    ProjectData.SetProjectError(ex3);
                    Exception ex2 = ex3;
                    MdlVariables.Log(MdlVariables.dirdellog, string.Format("Error – ‘{0}’", "Al Imprimir Documentos") + ex2.Message, ex2.StackTrace.ToString(), brw: true, MessageBoxIcon.Exclamation, "Error", pg2: true);
                    ProjectData.ClearProjectError();
                    result2 = result;
                }
            }

            return result2;
        }

        /// <summary>
        /// Runs the loading half of ImprimirDocumento and returns a tuple: Item1 is the layout
        /// mode, Item2 to Item4 are the first, second and third layouts (or null), Item5 is the
        /// data, Item6 is the origin as an int, and Item7 is the output mode. The body has no
        /// await, so all work, including the retry sleeps in Ds_Plantilla, runs on the calling
        /// thread before the task completes. A tuple with Item1 equal to 0 means nothing to do, and
        /// EjecutarImpresion then skips both branches.
        /// </summary>
        public async Task<Tuple<int, StiReport, StiReport, StiReport, DataSet, int, int>> PrepararDatosDeImpresionAsync(enumOrigen origen)
        {
            if (modalidad == 1)
            {
                return new Tuple<int, StiReport, StiReport, StiReport, DataSet, int, int>(0, null, null, null, null, 0, 0);
            }

            try
            {
                string file = Ini.LeeIni("CONFIG_PRINTER", codsii, Strings.Join(new string[5]
                {
                    MdlVariables.imp_doc_elec,
                    "1",
                    MdlVariables.imp_doc_elec,
                    "1",
                    ""
                }, "@"));
                string[] array = Strings.Split(file, "@", -1, CompareMethod.Binary);
                string impresoraSel;
                int result2;
                if (origen == enumOrigen.puntoVenta)
                {
                    impresoraSel = array[2];
                    int.TryParse(array[3], out result2);
                }
                else
                {
                    impresoraSel = array[0];
                    int.TryParse(array[1], out result2);
                }

                string valor = "DocVen" + codsii + "-1";
                string valor2 = "DocVen" + codsii + "-2";
                string valor3 = "DocVen" + codsii + "-3";
                StiReport stiReport = null;
                StiReport stiReport2 = null;
                StiReport stiReport3 = null;
                SqlConnection selectConnection = new SqlConnection(MdlVariables.StrCon);
                DataSet dataSet = new DataSet();
                SqlDataAdapter sqlDataAdapter = null;
                switch (result2)
                {
                    case 1:
                        {
                            string selectCommandText3 = "Select nombre_archivo as nombre,archivo FROM VenFormatos WHERE nombre_archivo= @nombrearchivo1";
                            sqlDataAdapter = new SqlDataAdapter(selectCommandText3, selectConnection);
                            sqlDataAdapter.SelectCommand.Parameters.Add(new SqlParameter("@nombrearchivo1", valor));
                            break;
                        }
                    case 2:
                        {
                            string selectCommandText3 = "Select nombre_archivo as nombre,archivo FROM VenFormatos WHERE nombre_archivo= @nombrearchivo2 OR nombre_archivo = @nombrearchivo3";
                            sqlDataAdapter = new SqlDataAdapter(selectCommandText3, selectConnection);
                            sqlDataAdapter.SelectCommand.Parameters.Add(new SqlParameter("@nombrearchivo2", valor2));
                            sqlDataAdapter.SelectCommand.Parameters.Add(new SqlParameter("@nombrearchivo3", valor3));
                            break;
                        }
                }

                // An unrecognised layout mode leaves the adapter null here; the exception is
                // logged and the zero tuple at the end is returned.
                sqlDataAdapter.Fill(dataSet, "Archivos");
                bool flag = dataSet.Tables[0].Rows.Count <= 0;
                if (flag)
                {
                    MdlVariables.Alerta_Msgbox("Sin formato definido", "Alerta");
                    return new Tuple<int, StiReport, StiReport, StiReport, DataSet, int, int>(0, null, null, null, null, 0, 0);
                }

                foreach (DataRow row in dataSet.Tables[0].Rows)
                {
                    flag = (Operators.CompareString(row["nombre"].ToString(), valor, TextCompare: false) == 0);
                    if (flag)
                    {
                        byte[] array2 = (byte[])row["archivo"];
                        MemoryStream input = new MemoryStream(array2);
                        stiReport = new StiReport();
                        stiReport.Load(array2);
                    }

                    flag = (Operators.CompareString(row["nombre"].ToString(), valor2, TextCompare: false) == 0);
                    if (flag)
                    {
                        byte[] array3 = (byte[])row["archivo"];
                        MemoryStream input = new MemoryStream(array3);
                        stiReport2 = new StiReport();
                        stiReport2.Load(array3);
                    }

                    flag = (Operators.CompareString(row["nombre"].ToString(), valor3, TextCompare: false) == 0);
                    if (flag)
                    {
                        byte[] array4 = (byte[])row["archivo"];
                        MemoryStream input = new MemoryStream(array4);
                        stiReport3 = new StiReport();
                        stiReport3.Load(array4);
                    }
                }

                dataSet = new DataSet();
                dataSet = Ds_Plantilla(validarPdf: true);
                // Storing the printer in the field is what lets EjecutarImpresion print, because
                // the printer is not part of the tuple.
                impresora = impresoraSel;
                return new Tuple<int, StiReport, StiReport, StiReport, DataSet, int, int>(result2, stiReport, stiReport2, stiReport3, dataSet, (int)origen, modalidad);
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception ex3 = ex;
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("Error – ‘{0}’", "Al Imprimir Documentos") + ex3.Message, ex3.StackTrace.ToString(), brw: true, MessageBoxIcon.Exclamation, "Error", pg2: true);
                ProjectData.ClearProjectError();
            }

            return new Tuple<int, StiReport, StiReport, StiReport, DataSet, int, int>(0, null, null, null, null, 0, 0);
        }

        /// <summary>
        /// Binds and outputs the layouts prepared by PrepararDatosDeImpresionAsync, with the same
        /// branching as ImprimirDocumento but taking the printer from the impresora field. It is
        /// async void with no await and no try/catch, so it finishes synchronously and exceptions
        /// from rendering or preview are not caught here. Failures inside ImprimeManual are shown
        /// by that method itself.
        /// </summary>
        public async void EjecutarImpresion(Tuple<int, StiReport, StiReport, StiReport, DataSet, int, int> datosPreparados)
        {
            int item = datosPreparados.Item1;
            StiReport item2 = datosPreparados.Item2;
            StiReport item3 = datosPreparados.Item3;
            StiReport item4 = datosPreparados.Item4;
            DataSet item5 = datosPreparados.Item5;
            int item6 = datosPreparados.Item6;
            int item7 = datosPreparados.Item7;
            bool flag = !Information.IsNothing(item2) & (item == 1);
            if (flag)
            {
                item2.RegData(item5);
                // Item6 equals 1 for ingresoDocumentos, which matches the Render flag that
                // ImprimirDocumento passes.
                item2.Render(item6 == 1);
                item2.CompiledReport.ReportName = "Facturación";
                switch (item7)
                {
                    case 0:
                        VistaPrevia(item2);
                        break;
                    case 2:
                        ImprimeManual(item2, impresora);
                        break;
                }
            }

            flag = (!Information.IsNothing(item3) & (item == 2));
            if (flag)
            {
                item3.RegData(item5);
                item3.CacheAllData = true;
                item3.Render(false);
                flag = (item7 == 2);
                if (flag)
                {
                    ImprimeManual(item3, impresora);
                }

                flag = (Information.IsNothing(item4) & (item7 == 0));
                if (flag)
                {
                    VistaPrevia(item3);
                }

                List<StiReport> list = new List<StiReport>();
                list.Add(item3);
                flag = !Information.IsNothing(item4);
                if (flag)
                {
                    item4.RegData(item5);
                    item4.CacheAllData = true;
                    item4.Render(false);
                    item4.CompiledReport.ReportName = "Facturación";
                    list.Add(item4);
                    switch (item7)
                    {
                        case 0:
                            VistaPrevia(list);
                            break;
                        case 2:
                            ImprimeManual(item4, impresora);
                            break;
                    }
                }
            }
        }

        /// <summary>
        /// Previews the document and never prints, whatever modalidad holds. It reads the same
        /// CONFIG_PRINTER entry but shifts the layout mode up by one, so it can also show the first
        /// and second layouts together. Returns true when it reaches the end, and false when no
        /// layout row exists or an error is logged.
        /// </summary>
        public bool VerDocumento(enumOrigen origen)
        {
            bool result = false;
            try
            {
                string file = Ini.LeeIni("CONFIG_PRINTER", codsii, Strings.Join(new string[5]
                {
                    MdlVariables.imp_doc_elec,
                    "1",
                    MdlVariables.imp_doc_elec,
                    "1",
                    ""
                }, "@"));
                string[] array = Strings.Split(file, "@", -1, CompareMethod.Binary);
                string impresoraSel;
                int result2;
                if (origen == enumOrigen.puntoVenta)
                {
                    impresoraSel = array[2];
                    int.TryParse(array[3], out result2);
                    // Shifted the same way as the ingresoDocumentos mode in the other branch.
                    result2 += 1;
                }
                else
                {
                    impresoraSel = array[0];
                    int.TryParse(array[1], out result2);
                    // Both paths shift the layout mode up by one, so 1 becomes 2 (first layout
                    // only) and 2 becomes 3 (second and third layouts). A mode of 0 becomes 1,
                    // which previews both the first and second layouts. Any other
                    // value matches no case below, leaves the adapter null and ends in the logged
                    // error.
                    result2 += 1;
                }

                string valor = "DocVen" + codsii + "-1";
                string valor2 = "DocVen" + codsii + "-2";
                string valor3 = "DocVen" + codsii + "-3";
                StiReport stiReport = null;
                StiReport stiReport2 = null;
                StiReport stiReport3 = null;
                SqlConnection selectConnection = new SqlConnection(MdlVariables.StrCon);
                DataSet dataSet = new DataSet();
                SqlDataAdapter sqlDataAdapter = null;
                // Case 1 loads the first and second layouts, case 2 the first only, and case 3 the
                // second and third. The third layout is never loaded in case 1, so a configured
                // mode of 0 previews the second layout on its own.
                switch (result2)
                {
                    case 1:
                        {
                            string selectCommandText3 = "Select nombre_archivo as nombre,archivo FROM VenFormatos WHERE nombre_archivo= @nombrearchivo1 or nombre_archivo= @nombrearchivo2";
                            sqlDataAdapter = new SqlDataAdapter(selectCommandText3, selectConnection);
                            sqlDataAdapter.SelectCommand.Parameters.Add(new SqlParameter("@nombrearchivo1", valor));
                            sqlDataAdapter.SelectCommand.Parameters.Add(new SqlParameter("@nombrearchivo2", valor2));
                            break;
                        }
                    case 2:
                        {
                            string selectCommandText3 = "Select nombre_archivo as nombre,archivo FROM VenFormatos WHERE nombre_archivo= @nombrearchivo1";
                            sqlDataAdapter = new SqlDataAdapter(selectCommandText3, selectConnection);
                            sqlDataAdapter.SelectCommand.Parameters.Add(new SqlParameter("@nombrearchivo1", valor));
                            break;
                        }
                    case 3:
                        {
                            string selectCommandText3 = "Select nombre_archivo as nombre,archivo FROM VenFormatos WHERE nombre_archivo= @nombrearchivo2 OR nombre_archivo = @nombrearchivo3";
                            sqlDataAdapter = new SqlDataAdapter(selectCommandText3, selectConnection);
                            sqlDataAdapter.SelectCommand.Parameters.Add(new SqlParameter("@nombrearchivo2", valor2));
                            sqlDataAdapter.SelectCommand.Parameters.Add(new SqlParameter("@nombrearchivo3", valor3));
                            break;
                        }
                }

                sqlDataAdapter.Fill(dataSet, "Archivos");
                bool flag = dataSet.Tables[0].Rows.Count <= 0;
                if (flag)
                {
                    MdlVariables.Alerta_Msgbox("Sin formato definido", "Alerta");
                    return false;
                }

                foreach (DataRow row in dataSet.Tables[0].Rows)
                {
                    flag = (Operators.CompareString(row["nombre"].ToString(), valor, TextCompare: false) == 0);
                    if (flag)
                    {
                        byte[] array2 = (byte[])row["archivo"];
                        MemoryStream input = new MemoryStream(array2);
                        stiReport = new StiReport();
                        stiReport.Load(array2);
                    }

                    flag = (Operators.CompareString(row["nombre"].ToString(), valor2, TextCompare: false) == 0);
                    if (flag)
                    {
                        byte[] array3 = (byte[])row["archivo"];
                        MemoryStream input = new MemoryStream(array3);
                        stiReport2 = new StiReport();
                        stiReport2.Load(array3);
                    }

                    flag = (Operators.CompareString(row["nombre"].ToString(), valor3, TextCompare: false) == 0);
                    if (flag)
                    {
                        byte[] array4 = (byte[])row["archivo"];
                        MemoryStream input = new MemoryStream(array4);
                        stiReport3 = new StiReport();
                        stiReport3.Load(array4);
                    }
                }

                dataSet = new DataSet();
                // Without validarPdf, the data from the first query is used even if the pdf417
                // value is not yet filled.
                dataSet = Ds_Plantilla();
                // The first layout is shown for modes 1 and 2, and the second for modes 1 and 3.
                // So a configured layout mode of 0 can open two viewers.
                flag = (!Information.IsNothing(stiReport) & ((result2 == 1) | (result2 == 2)));
                if (flag)
                {
                    stiReport.RegData(dataSet);
                    stiReport.Render();
                    stiReport.CompiledReport.ReportName = "Facturación";
                    VistaPrevia(stiReport);
                }

                flag = (!Information.IsNothing(stiReport2) & ((result2 == 1) | (result2 == 3)));
                if (flag)
                {
                    stiReport2.RegData(dataSet);
                    stiReport2.Render();
                    stiReport2.CompiledReport.ReportName = "Facturación";
                    flag = Information.IsNothing(stiReport3);
                    if (flag)
                    {
                        VistaPrevia(stiReport2);
                    }

                    List<StiReport> list = new List<StiReport>();
                    list.Add(stiReport2);
                    flag = !Information.IsNothing(stiReport3);
                    if (flag)
                    {
                        stiReport3.RegData(dataSet);
                        stiReport3.CacheAllData = true;
                        stiReport3.Render(false);
                        stiReport3.CompiledReport.ReportName = "Facturación";
                        list.Add(stiReport3);
                        VistaPrevia(list);
                    }
                }

                result = true;
            }
            catch (Exception ex3)
            {
                ProjectData.SetProjectError(ex3);
                Exception ex2 = ex3;
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("Error – ‘{0}’", "Al Imprimir Documentos") + ex2.Message, ex2.StackTrace.ToString(), brw: true, MessageBoxIcon.Exclamation, "Error", pg2: true);
                ProjectData.ClearProjectError();
            }

            return result;
        }

        /// <summary>
        /// Opens a non-modal viewer with the editor and the Open command hidden, so this call
        /// returns while the window stays up. Every caller renders the report and sets
        /// CompiledReport.ReportName before calling, because the title is read from it.
        /// </summary>
        private void VistaPrevia(StiReport report)
        {
            FrmVisorStimulsoft frmVisorStimulsoft = new FrmVisorStimulsoft();
            frmVisorStimulsoft.Text = "VISTA PREVIA " + report.CompiledReport.ReportName;
            frmVisorStimulsoft.StiViewerControl1.Localize();
            frmVisorStimulsoft.StiViewerControl1.ShowEditor = false;
            frmVisorStimulsoft.StiViewerControl1.IsEditorActivated = false;
            frmVisorStimulsoft.StiViewerControl1.ShowOpen = false;
            frmVisorStimulsoft.StiViewerControl1.Show();
            frmVisorStimulsoft.StiViewerControl1.Zoom = 0.91;
            frmVisorStimulsoft.StiViewerControl1.Report = report;
            frmVisorStimulsoft.Show();
        }

        /// <summary>
        /// Merges the rendered pages of several reports, in list order, into one new report that is
        /// flagged as already rendered and needing no compile, so one viewer shows them as a single
        /// document.
        /// </summary>
        private void VistaPrevia(List<StiReport> listReport)
        {
            StiReport stiReport = new StiReport();
            stiReport.NeedsCompiling = false;
            stiReport.IsRendered = true;
            Stimulsoft.Report.Units.StiUnit unitFromReportUnit = Stimulsoft.Report.Units.StiUnit.GetUnitFromReportUnit(stiReport.ReportUnit);
            stiReport.RenderedPages.Clear();
            foreach (StiReport item in listReport)
            {
                foreach (object renderedPage in item.CompiledReport.RenderedPages)
                {
                    // Each page object is re-parented to the merged report and given a fresh GUID
                    // before it is added.
                    Stimulsoft.Report.Components.StiPage stiPage = (Stimulsoft.Report.Components.StiPage)renderedPage;
                    stiPage.Report = stiReport;
                    stiPage.NewGuid();
                    Stimulsoft.Report.Units.StiUnit unitFromReportUnit2 = Stimulsoft.Report.Units.StiUnit.GetUnitFromReportUnit(item.ReportUnit);
                    // Pages from a report measured in a different unit are converted to the merged
                    // report's unit, so their sizes stay right.
                    bool flag = stiReport.ReportUnit != item.ReportUnit;
                    if (flag)
                    {
                        stiPage.Convert(unitFromReportUnit2, unitFromReportUnit);
                    }

                    stiReport.RenderedPages.Add(stiPage);
                }
            }

            FrmVisorStimulsoft frmVisorStimulsoft = new FrmVisorStimulsoft();
            // The title comes from the first report, so the list must not be empty; both callers
            // pass the second and third layouts.
            frmVisorStimulsoft.Text = "VISTA PREVIA " + listReport[0].CompiledReport.ReportName;
            frmVisorStimulsoft.StiViewerControl1.Localize();
            frmVisorStimulsoft.StiViewerControl1.ShowEditor = false;
            frmVisorStimulsoft.StiViewerControl1.IsEditorActivated = false;
            frmVisorStimulsoft.StiViewerControl1.ShowOpen = false;
            frmVisorStimulsoft.StiViewerControl1.Show();
            frmVisorStimulsoft.StiViewerControl1.Zoom = 0.91;
            frmVisorStimulsoft.StiViewerControl1.Report = stiReport;
            frmVisorStimulsoft.Show();
        }

        /// <summary>
        /// Prints the report copias times to the given printer. While the printer name is not
        /// valid, it asks whether to pick another one, shows FrmImpresoras and reads the chosen
        /// name from its Tag. Answering anything but Yes, or closing the picker with no selection,
        /// returns without printing. Errors are shown in an alert and not rethrown, so callers
        /// carry on as if printing had worked.
        /// </summary>
        private void ImprimeManual(StiReport report, string impresora)
        {
            try
            {
                System.Drawing.Printing.PrinterSettings printerSettings = new System.Drawing.Printing.PrinterSettings();
                printerSettings.PrinterName = impresora;
                bool isValid = printerSettings.IsValid;
                while (!isValid)
                {
                    if (MdlVariables.PreguntaSimple_Msgbox("Impresora No disponible ¿Desea Seleccionar una?", "Confirmación") != (int)System.Windows.Forms.DialogResult.Yes)
                        return;

                    System.Windows.Forms.Form frm = My.MyProject.Forms.FrmImpresoras;
                    frm.Owner = My.MyProject.Forms.FrmMenuPrincipal;
                    frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
                    frm.ShowDialog();

                    // An empty Tag means the picker was closed without a choice, which ends the
                    // method below.
                    printerSettings.PrinterName = (frm == null || frm.Tag == null) ? "" : frm.Tag.ToString();
                    frm.Dispose();

                    if (printerSettings.PrinterName == "")
                        return;

                    isValid = printerSettings.IsValid;
                }

                printerSettings.PrintFileName = report.CompiledReport.ReportName;

                // With copias 0 the loop body never runs; with copias 2, Print is called twice
                // with the same settings.
                for (int i = 1; i <= copias; ++i)
                {
                    report.Print(false, printerSettings);
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception ex2 = ex;
                MdlVariables.Alerta_Msgbox(ex2.Message, "Alerta");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Builds the DataSet named Datos that all layouts bind to: company data from
        /// sp_Registro_Sel, plus the document's header, detail, customer and reference tables from
        /// sp_VenPlantillaDocumentos. With validarPdf, it reruns both queries until the header
        /// carries a pdf417 value longer than 100 bytes, blocking the calling thread between
        /// attempts. Database errors are not caught here and reach the caller's handler.
        /// </summary>
        public DataSet Ds_Plantilla(bool validarPdf = false)
        {
            DataSet result = default(DataSet);
            bool flag = false;
            int num = 0;
            while (!flag)
            {
                using (SqlConnection sqlConnection = new SqlConnection(MdlVariables.StrCon))
                {
                    sqlConnection.Open();
                    string selectCommandText = "";
                    SqlDataAdapter sqlDataAdapter = new SqlDataAdapter(selectCommandText, sqlConnection);
                    result = new DataSet();
                    result.DataSetName = "Datos";
                    new DataTable();
                    sqlDataAdapter.SelectCommand.CommandText = "sp_Registro_Sel 0" + MdlVariables.rutempresa;
                    sqlDataAdapter.Fill(result, "empresa");
                    selectCommandText = "EXEC sp_VenPlantillaDocumentos 0, @grudoc, @coddoc, @codsii, @numinv";
                    sqlDataAdapter.SelectCommand.CommandText = selectCommandText;
                    sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@grudoc", grudoc);
                    sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@coddoc", coddoc);
                    sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@codsii", codsii);
                    sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@numinv", numinv);
                    // Each result set of the procedure becomes another table after the company
                    // table, named Datos, Datos1 and so on by ADO.NET, and the renames below
                    // replace those names by position. The procedure must return at least four
                    // result sets, or indexing Tables[4] throws.
                    sqlDataAdapter.Fill(result, "Datos");
                    result.Tables[0].TableName = "Datos Empresa";
                    result.Tables[1].TableName = "Encabezado";
                    result.Tables[2].TableName = "Detalle";
                    result.Tables[3].TableName = "Datos Cliente";
                    result.Tables[4].TableName = "Documentos Referencia";
                    sqlConnection.Close();
                    byte[] array = null;
                    // A missing row or column, or a DBNull that cannot be cast to a byte array,
                    // counts as no barcode.
                    try
                    {
                        array = (byte[])result.Tables[1].Rows[0]["pdf417"];
                    }
                    catch (Exception ex)
                    {
                        ProjectData.SetProjectError(ex);
                        Exception ex2 = ex;
                        array = null;
                        ProjectData.ClearProjectError();
                    }

                    if (validarPdf)
                    {
                        // The attempt counter ends the wait even without a barcode. Attempts with
                        // num 0 to 19 fail and sleep, then the query run when num reaches 20 is
                        // accepted as it is: at most 21 queries and about 10 seconds of sleeping.
                        if (((!Information.IsNothing(array) && array.Length > 100) | (num == 20)))
                            flag = true;
                        else
                        {
                            checked { num++; };
                            System.Threading.Thread.Sleep(500);
                        }
                    }
                    else
                    {
                        flag = true;
                    }
                }
            }
            // Returns the DataSet from the last attempt, whether or not the barcode was found.
            return result;
        }
    }
}
