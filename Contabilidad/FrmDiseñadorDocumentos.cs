/*
 * Lets the user edit report templates in a Stimulsoft designer, where each template is stored as a
 * binary column in a SQL table and chosen by the public field tipo, which must be set before the
 * form loads. On load the form reads accounting parameters, fetches the template, binds a data set
 * and period variables to it, and shows it in the designer. The designer's global save, open and
 * close events are hooked in the constructor and unhooked on FormClosed, and each handler ignores
 * events whose sender is another designer. fecha_cambio keeps the report's change stamp from the
 * last load or save, so closing can tell whether there are unsaved edits.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Windows.Forms;

namespace Contabilidad
{
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class FrmDiseñadorDocumentos : DevComponents.DotNetBar.Office2007Form
	{
		private bool preguntar = false;
		/// <summary>
		/// ReportChanged value taken when the report was last loaded or saved; the close handler
		/// compares it with the current value to decide whether to ask about saving.
		/// </summary>
		DateTime fecha_cambio;
        private ClsComprobante comprobante;
		private ClsAfiBienes bienes;
		/// <summary>
		/// Selects template and data: 1 to 3 use VenFormatos and the result-statement data set,
		/// while 4 and 5 use conFormatos and the asset data sets.
		/// </summary>
		public int tipo = 0;
		/// <summary>
		/// Filled in Form1_Load before cargar_reporte runs, because cargar_reporte reads Periodo
		/// and Mes from it.
		/// </summary>
		private ClsParametrosCon Parametros;

		public FrmDiseñadorDocumentos()
		{
			this.Load += Form1_Load;
			InitializeComponent();
			//Registramos evento
			Stimulsoft.Report.StiOptions.Engine.GlobalEvents.SavingReportInDesigner += this.GlobalEvents_SavingReportInDesigner;
			Stimulsoft.Report.StiOptions.Engine.GlobalEvents.LoadingReportInDesigner += this.GlobalEvents_LoadingReportInDesigner;
			Stimulsoft.Report.StiOptions.Engine.GlobalEvents.ClosingDesigner += this.GlobalEvents_ClosingReportInDesigner;
			this.FormClosed += this.FrmDiseñadorDocumentos_FormClosed;
		}

		/// <summary>
		/// Without removing the handlers, the static event lists would keep this closed form alive
		/// and keep calling its handlers.
		/// </summary>
		private void FrmDiseñadorDocumentos_FormClosed(object sender, FormClosedEventArgs e)
		{
			Stimulsoft.Report.StiOptions.Engine.GlobalEvents.SavingReportInDesigner -= this.GlobalEvents_SavingReportInDesigner;
			Stimulsoft.Report.StiOptions.Engine.GlobalEvents.LoadingReportInDesigner -= this.GlobalEvents_LoadingReportInDesigner;
			Stimulsoft.Report.StiOptions.Engine.GlobalEvents.ClosingDesigner -= this.GlobalEvents_ClosingReportInDesigner;
		}

		/// <summary>
		/// Picks the table and file name from tipo, fills a DataSet and loads the first row's
		/// archivo bytes into a new report. Any failure returns null, including a database error,
		/// no matching row (Rows[0] throws) or a blob that cannot be loaded, and cargar_reporte
		/// treats null as "no file yet".
		/// </summary>
		private Stimulsoft.Report.StiReport Obtener_Reporte()
		{
            try
            {
                int consulta = 1;

                var repdis = new Stimulsoft.Report.StiReport();
                var Conexion = new SqlConnection(MdlVariables.StrCon);
                SqlDataAdapter adaptador;
                // Example: tipo 2 queries VenFormatos for plantillaifrspatrimonio, and tipo 5
                // takes the else branch and queries ConFormatos.
                if (tipo <= 3)
                {
                    adaptador = new SqlDataAdapter("Select nombre_archivo,archivo FROM VenFormatos WHERE nombre_archivo= @nomfile", Conexion);
                    switch (tipo)
                    {
                        case 1:
                            adaptador.SelectCommand.Parameters.AddWithValue("@nomfile", "plantillaifrsresultado");
                            break;
                        case 2:
                            adaptador.SelectCommand.Parameters.AddWithValue("@nomfile", "plantillaifrspatrimonio");
                            break;
                        case 3:
                            adaptador.SelectCommand.Parameters.AddWithValue("@nomfile", "plantillaifrsactivofijo");
                            break;
                        case 4:
                            adaptador.SelectCommand.Parameters.AddWithValue("@nomfile", "plantillavalebien");
                            break;
                        case 5:
                            adaptador.SelectCommand.Parameters.AddWithValue("@nomfile", "planillaInventarioMineduc");
                            break;

                    }
                }
                else
                {
                    adaptador = new SqlDataAdapter("Select nombre_archivo,archivo FROM ConFormatos WHERE nombre_archivo= @nomfile", Conexion);
                    switch (tipo)
                    {
                        case 4:
                            adaptador.SelectCommand.Parameters.AddWithValue("@nomfile", "plantillavalebien");
                            break;
                        case 5:
                            adaptador.SelectCommand.Parameters.AddWithValue("@nomfile", "planillaInventarioMineduc");
                            break;

                    }
                }
                var ds = new DataSet();
                adaptador.Fill(ds, "Archivos");

                // When several rows share the name, the first row returned is used.
                var blob = (byte[])ds.Tables["Archivos"].Rows[0]["archivo"];
                repdis.Load(blob);

                return repdis;
            }
            catch (Exception e)
            {
                return null;
            }
		}

        /// <summary>
        /// Takes over the designer's open command: setting Processed keeps the designer from
        /// running its own loading, and a dialog lets the user pick a .mrt file that is loaded into
        /// the current report. A cancelled dialog leaves the report unchanged, and fecha_cambio is
        /// not reset, so the close prompt can appear afterwards.
        /// </summary>
        private void GlobalEvents_LoadingReportInDesigner(object sender, Stimulsoft.Report.Design.StiLoadingObjectEventArgs e)
        {
            if (!ReferenceEquals(sender, designerControl1)) return;
            var report = new Stimulsoft.Report.StiReport();
            e.Processed = true;
            Stream stream = null;

            var openFileDialog1 = new OpenFileDialog();
            openFileDialog1.InitialDirectory = "c:\\";
            openFileDialog1.Filter = "txt files (*.mrt)|*.mrt";
            openFileDialog1.FilterIndex = 1;
            openFileDialog1.RestoreDirectory = true;
            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    stream = openFileDialog1.OpenFile();
                    if (stream != null)
                        designerControl1.Report.Load(stream);
                }
                catch (Exception ex)
                {
                    // Read errors are shown to the user and not rethrown, and the finally block
                    // closes the stream either way.
                    MessageBox.Show("Cannot read file from disk. Original error: " + ex.Message);
                }
                finally
                {
                    if (stream != null)
                        stream.Close();
                }
            }
        }

		/// <summary>
		/// Setting Processed replaces the designer's own save with a database UPDATE by template
		/// name, so the row must already exist.
		/// </summary>
		private void GlobalEvents_SavingReportInDesigner(object sender, Stimulsoft.Report.Design.StiSavingObjectEventArgs e)
		{
            if (designerControl1.Report == null || !ReferenceEquals(sender, designerControl1)) return;

			e.Processed = true;
			Guardar_reporte(false);
		}
		
		/// <summary>
		/// Saves a new empty report and inserts it into VenFormatos under plantillacomprobante.
		/// Returns true once the command completes, or false after showing the exception.
		/// </summary>
		private bool Restaurar_reporte()
		{
			try
			{
				var repdis = new Stimulsoft.Report.StiReport();
				var stream = new MemoryStream();
			    repdis.Save(stream);

				// Builds its own connection string from the server, database and credential parts
				// in MdlVariables, not from StrCon.
				string strCon = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=" + MdlVariables.bdempresa + ";Persist Security Info=True;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=40";
				byte[] bytReporte = new byte[Convert.ToInt32(stream.Length - 1) + 1];
				bytReporte = stream.ToArray();
				byte[] data = stream.ToArray();
				
				SqlConnection cnn = new SqlConnection(strCon);

				string strQuery = "insert into VenFormatos (nombre_archivo,archivo) values(@nombre, @FileData)";
				SqlCommand cmd = new SqlCommand(strQuery, cnn);
				cmd.Parameters.Add(new SqlParameter("@nombre", "plantillacomprobante"));
				cmd.Parameters.Add(new SqlParameter("@FileData", data));
				cnn.Open();

				int filasAfectadas = 0;
				IAsyncResult resultado = cmd.BeginExecuteNonQuery();
				// Spins on the calling thread until the asynchronous command reports that it has
				// completed.
				while (resultado.IsCompleted == false) {}

				cnn.Close();

				return true;
			}
			catch (Exception e)
			{
				MessageBox.Show(e.ToString());
				return false;
			}

		}

		/// <summary>
		/// Serializes the designer's report to memory and writes it with INSERT when Insertar is
		/// true (first creation from cargar_reporte), or otherwise with UPDATE by name. tipo 1 to 3
		/// writes to VenFormatos and 4 or 5 to conFormatos. On success fecha_cambio is moved to the
		/// current stamp, so closing sees no pending changes. Errors are shown in a message box,
		/// and the return value is null in every case.
		/// </summary>
		private object Guardar_reporte(bool Insertar)
		{
			try
			{
				var stream = new MemoryStream();
				designerControl1.Report.Save(stream);

				string strCon = "Data Source=" + MdlVariables.mi_Servidor + ";Initial Catalog=" + MdlVariables.bdempresa + ";Persist Security Info=True;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=40";
				byte[] bytReporte = new byte[Convert.ToInt32(stream.Length - 1) + 1];
				bytReporte = stream.ToArray();
				byte[] data = stream.ToArray();

				SqlConnection cnn = new SqlConnection(strCon);
				string strQuery;
				if (tipo <= 3)
				{
					if (Insertar)
					{
						strQuery = "INSERT INTO VenFormatos (nombre_archivo,archivo,loging,logmod) values(@nombre, @FileData,@login,@login)";
					}
					else
					{
						// If no row has this name, the UPDATE affects zero rows and raises no
						// error.
						strQuery = "UPDATE VenFormatos  SET nombre_archivo = @nombre, archivo  = @FileData,fecmod=GETDATE(),logmod=@login  WHERE nombre_archivo= @nombre";
					}
					SqlCommand cmd = new SqlCommand(strQuery, cnn);
					switch (tipo)
					{
						case 1:
							cmd.Parameters.Add(new SqlParameter("@nombre", "plantillaifrsresultado"));
							break;
						case 2:
							cmd.Parameters.Add(new SqlParameter("@nombre", "plantillaifrspatrimonio"));
							break;
						case 3:
							cmd.Parameters.Add(new SqlParameter("@nombre", "plantillaifrsactivofijo"));
							break;
					}
					cmd.Parameters.Add(new SqlParameter("@FileData", data));
					// The login is stored as both creator and modifier on insert, and as modifier
					// on update.
					cmd.Parameters.Add(new SqlParameter("@login", MdlVariables.login_id));
					cnn.Open();
						int filasAfectadas = 0;
					IAsyncResult resultado = cmd.BeginExecuteNonQuery();
					while (resultado.IsCompleted == false) {}
					filasAfectadas = cmd.EndExecuteNonQuery(resultado);

					cnn.Close();
					//Actualizo Fecha de Cambio
					fecha_cambio = designerControl1.Report.ReportChanged;
				}
				else if (tipo >= 4)
				{
                    if (Insertar)
                    {
                        // This insert fills fecing and fecmod with getdate() itself, while the
                        // VenFormatos insert does not set those columns.
                        strQuery = "INSERT INTO conFormatos (nombre_archivo,archivo,loging, fecing, logmod, fecmod) values(@nombre, @FileData,@login, getdate(),@login, getdate())";
                    }
                    else
                    {
                        strQuery = "UPDATE conFormatos  SET nombre_archivo = @nombre, archivo  = @FileData,fecmod=GETDATE(),logmod=@login  WHERE nombre_archivo = @nombre";
                    }

                    SqlCommand cmd = new SqlCommand(strQuery, cnn);
                    switch (tipo)
                    {
                        case 4:
                            cmd.Parameters.Add(new SqlParameter("@nombre", "plantillavalebien"));
                            break;
                        case 5:
                            cmd.Parameters.Add(new SqlParameter("@nombre", "planillaInventarioMineduc"));
                            break;
                    }
                    cmd.Parameters.Add(new SqlParameter("@FileData", data));
                    cmd.Parameters.Add(new SqlParameter("@login", MdlVariables.login_id));
                    cnn.Open();

                    var filasAfectadas = 0;
                    var resultado = cmd.ExecuteNonQueryAsync();
                    while (resultado.IsCompleted == false) { } 
                    // GetResult rethrows any SQL error from the task, so it reaches the catch
                    // below.
                    filasAfectadas = resultado.GetAwaiter().GetResult();
                    cnn.Close();

                    fecha_cambio = designerControl1.Report.ReportChanged;
				}
				return null;
			}
			catch (Exception e)
			{
				MessageBox.Show(e.ToString());
				return null;
			}
		}

		private void designerControl1_Load(object sender, EventArgs e)
		{
			
		}

		/// <summary>
		/// Loads the template for tipo. When none can be read, it asks whether to create one: yes
		/// stores an empty report with Guardar_reporte(true) and calls itself again to read it
		/// back, and no closes the form.
		/// </summary>
		public void cargar_reporte()
		{
			//Cargo Reporte
			comprobante = new ClsComprobante(MdlVariables.StrCon);
            bienes = new ClsAfiBienes();
			Stimulsoft.Report.StiReport repdis = new Stimulsoft.Report.StiReport();
			repdis = Obtener_Reporte();
			if (Information.IsNothing(repdis))
			{
				int res = MdlVariables.PreguntaSimple_Msgbox("¿No Archivo desea Crear Uno?", "Confirmación");
				if (res == (int)MsgBoxResult.Yes)
				{
					repdis = new Stimulsoft.Report.StiReport();
					designerControl1.Report = repdis;
					Guardar_reporte(true);
					// If the stored template still cannot be read (for example because the insert
					// failed), this recursive call asks the same question again.
					cargar_reporte();
				}
				else
				{
					// Runs inside the Load handler, so the form closes right after it was shown.
					this.Close();
				}
			}
			else
			{
                repdis.PreviewMode = Stimulsoft.Report.StiPreviewMode.StandardAndDotMatrix;

                var label = "";
                DataSet ds = new DataSet();
                // The result-statement data set gets tipo along with the period and month read at
                // load.
                if (tipo <= 3)
				{
                    // Orden por Grupo 0: Niif, 1: Chile
                    ds = comprobante.Ds_PlantillaEstadoResultado(tipo, true, Parametros.Periodo, Parametros.Mes, 1);
				}
				else if (tipo == 4)
				{
					bienes.Id = 0;
					ds = bienes.DS_PlanillaBienes();
				}
				else if (tipo == 5)
				{
					bienes.Id = 0;
					// tipo 5 reads a fresh set of parameters instead of using Parametros, and sets
					// the module-level grupoInforme, which stays set after this form closes.
					ClsParametrosCon parametros = new ClsParametrosCon(MdlVariables.StrCon);
					parametros.Leer();
					MdlVariables.grupoInforme = 1;
					ds = bienes.DS_PlanillaInventarioMINEDUC(parametros.Periodo, 0);
				}
				// Registers the data set as the report's data source; for a tipo above 5 it is
				// still the empty DataSet created above.
				repdis.RegData(ds);

                ////Variables Financieras
                repdis.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("Variables", "Periodo", typeof(Int16), Conversions.ToString(Parametros.Periodo), false));
                repdis.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("Variables", "Mes", typeof(Int16), Conversions.ToString(Parametros.Mes), false));
                // Example: with Mes 3, NombreMes is the full name of the third month in the
                // current culture, in upper case, such as "MARZO" under a Spanish culture.
                repdis.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("Variables", "NombreMes", typeof(string), DateAndTime.MonthName(Parametros.Mes, false).ToUpper(), false));

                // Baseline stamp taken before the designer gets the report, so only edits made
                // afterwards count as changes.
                fecha_cambio = repdis.ReportChanged;
                repdis.ReportName = "Diseñador Documentos";
				designerControl1.Report = repdis;
				designerControl1.Show();
			}
        }

		private void Form1_Load(object sender, EventArgs e)
		{
			// Showing the form first keeps it visible while the database is read and while the
			// create-template prompt is open.
			this.Show();
			this.Parametros = new ClsParametrosCon(MdlVariables.StrCon);
			// Must run before cargar_reporte, which reads Periodo and Mes from these parameters.
			this.Parametros.Leer();
			cargar_reporte();
        }

		/// <summary>
		/// Equal stamps let the designer close without asking. Otherwise Yes saves and then closes,
		/// Cancel keeps the designer open, and No discards the edits; any other answer leaves
		/// e.Cancel unchanged.
		/// </summary>
		private void GlobalEvents_ClosingReportInDesigner(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if (designerControl1.Report == null || !ReferenceEquals(sender, designerControl1))
				return;
			if (DateTime.Compare(fecha_cambio, designerControl1.Report.ReportChanged) == 0)
			{
				e.Cancel = false;
			}
			else
			{
				int valido;
				valido = MdlVariables.Pregunta_Msgbox("¿Desea Guardar los Cambios?", "Confirmación");

				switch ((DialogResult)valido)
				{
					case DialogResult.Yes:
						Guardar_reporte(false);
						break;
					case DialogResult.Cancel:
						e.Cancel = true;
						break;
					case DialogResult.No:
						e.Cancel = false;
						break;
				}
			}
		}

		/// <summary>
		/// Saves the report to a user-chosen file; a cancelled dialog leaves FileName empty, so
		/// nothing is written.
		/// </summary>
		private void ButtonItem16_Click(object sender, EventArgs e)
		{
			SaveFileDialog guardar_archivo = new SaveFileDialog();
			DialogResult dialogo = guardar_archivo.ShowDialog();

			if (guardar_archivo.FileName.ToString() != "")
			{
				designerControl1.Report.Save(guardar_archivo.FileName);
			}
		}
	}
}
