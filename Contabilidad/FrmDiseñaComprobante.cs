/*
 * Edits the print template for accounting vouchers inside a Stimulsoft designer filled with sample
 * data. Load reads the accounting parameters and, only for tipo 1, loads the template bytes stored
 * under 'plantillacomprobante' in VenFormatos. It then registers the sample dataset for the
 * parameter period and month. The constructor subscribes to a process-wide static save event, and
 * FormClosed unsubscribes from it. When this form's designer saves, the handler writes the
 * template back to VenFormatos, updating the row or inserting it if it is missing.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>
    /// Diseñador de la plantilla de impresion de comprobantes (VenFormatos 'plantillacomprobante', la
    /// que imprime FrmMenuPrincipal) con los datos de ClsComprobante.Ds_Plantilla, como
    /// FrmDiseñadorDocumentos. tipo 1 comprobante; 2 balance clasificado y 3 estado de resultado no
    /// tienen plantilla ni datos en el sistema.
    /// </summary>
    public partial class FrmDiseñaComprobante : DevComponents.DotNetBar.Office2007Form
    {
        public int tipo;
        /// <summary>
        /// Read in Load and used by CargarReporte for the period and month of the sample data, so
        /// CargarReporte must run after Load has filled it.
        /// </summary>
        private ClsParametrosCon Parametros;

        public FrmDiseñaComprobante()
        {
            Load += FrmDiseñaComprobante_Load;
            FormClosed += FrmDiseñaComprobante_FormClosed;
            InitializeComponent();
            // The event is static, so it fires for every Stimulsoft designer in the process. The
            // handler filters by sender, and FormClosed removes it so a closed form is not called
            // again.
            Stimulsoft.Report.StiOptions.Engine.GlobalEvents.SavingReportInDesigner += GlobalEvents_SavingReportInDesigner;
        }

        private void FrmDiseñaComprobante_Load(object sender, EventArgs e)
        {
            Parametros = new ClsParametrosCon(MdlVariables.StrCon);
            Parametros.Leer();
            if (tipo != 1)
            {
                MdlVariables.Alerta_Msgbox("Diseño no disponible", "Alerta");
                // Queues Close to run after the Load handler returns, instead of closing the form
                // from inside Load.
                BeginInvoke(new MethodInvoker(Close));
                return;
            }
            CargarReporte();
        }

        /// <summary>La plantilla guardada (o una nueva) con los datos de ejemplo del periodo.</summary>
        private void CargarReporte()
        {
            Stimulsoft.Report.StiReport repdis = new Stimulsoft.Report.StiReport();
            using (SqlConnection cnn = new SqlConnection(MdlVariables.StrCon))
            {
                SqlDataAdapter da = new SqlDataAdapter("SELECT archivo FROM VenFormatos WHERE nombre_archivo = @nombre", cnn);
                da.SelectCommand.Parameters.AddWithValue("@nombre", "plantillacomprobante");
                DataTable archivos = new DataTable();
                da.Fill(archivos);
                // If there is no row or archivo is NULL, repdis stays a new blank report, so the
                // designer still opens with the sample data.
                if (archivos.Rows.Count > 0 && !Convert.IsDBNull(archivos.Rows[0]["archivo"]))
                    repdis.Load((byte[])archivos.Rows[0]["archivo"]);
            }
            ClsComprobante comprobante = new ClsComprobante(MdlVariables.StrCon);
            repdis.RegData(comprobante.Ds_Plantilla(true, Parametros.Periodo, 0, "0", Parametros.Mes, 0, 0, 0, 1));
            repdis.ReportName = Text;
            designerControl1.Report = repdis;
        }

        /// <summary>Guarda la plantilla del diseñador en VenFormatos (la crea si no estaba).</summary>
        private bool GuardarReporte()
        {
            MemoryStream stream = new MemoryStream();
            designerControl1.Report.Save(stream);
            using (SqlConnection cnn = new SqlConnection(MdlVariables.StrCon))
            {
                cnn.Open();
                SqlCommand cmd = new SqlCommand("UPDATE VenFormatos SET archivo = @archivo WHERE nombre_archivo = @nombre", cnn);
                cmd.Parameters.AddWithValue("@nombre", "plantillacomprobante");
                // stream.ToArray() copies all bytes written by Save regardless of the stream
                // position, so the stream does not need rewinding.
                cmd.Parameters.AddWithValue("@archivo", stream.ToArray());
                // No row was updated, so the template is inserted instead. The same @nombre and
                // @archivo parameters are reused with the new command text.
                if (cmd.ExecuteNonQuery() == 0)
                {
                    cmd.CommandText = "INSERT INTO VenFormatos (nombre_archivo, archivo) VALUES (@nombre, @archivo)";
                    cmd.ExecuteNonQuery();
                }
            }
            // Every path that does not throw returns true. Failures reach the caller as
            // exceptions, and the save handler shows them in an alert.
            return true;
        }

        private void GlobalEvents_SavingReportInDesigner(object sender, Stimulsoft.Report.Design.StiSavingObjectEventArgs e)
        {
            // Ignores saves from other designers and saves with no report loaded.
            if (!ReferenceEquals(sender, designerControl1) || designerControl1.Report == null)
                return;
            // Marks the save as processed by this handler before writing. It stays marked even if
            // GuardarReporte throws, in which case the error is only shown as an alert.
            e.Processed = true;
            try
            {
                GuardarReporte();
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
            }
        }

        private void FrmDiseñaComprobante_FormClosed(object sender, FormClosedEventArgs e)
        {
            Stimulsoft.Report.StiOptions.Engine.GlobalEvents.SavingReportInDesigner -= GlobalEvents_SavingReportInDesigner;
        }
    }
}
