/*
 * Prints an IFRS statement, with the kind chosen by the form's Tag. Tipo picks both the window
 * title and which stored report layout to load. On print, the stored layout is loaded from
 * VenFormatos, given the dataset built for the chosen period, month and classification, plus the
 * period and month parameters, and then rendered in a viewer window. A missing layout stops
 * printing with a message, and any exception is shown as an alert.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Estados IFRS por Tag: 1 resultado, 2 patrimonio, 3 flujo de efectivo. Pide periodo, mes y clasificacion,
    /// calcula los grupos (ClsComprobante.Ds_PlantillaEstadoResultado, que llama a FrmGruposIfrs.TotalGrupo) y los
    /// muestra con la plantilla del estado que FrmDiseñadorDocumentos guarda en VenFormatos.
    /// </summary>
    public partial class FrmIfrsInformeResultado : DevComponents.DotNetBar.Office2007Form
    {
        public FrmIfrsInformeResultado()
        {
            Load += FrmIfrsInformeResultado_Load;
            InitializeComponent();
        }

        private int Tipo()
        {
            // A null Tag means the results statement; otherwise Tag "3" gives 3.
            return Tag == null ? 1 : Conversions.ToInteger(Tag);
        }

        private void FrmIfrsInformeResultado_Load(object sender, EventArgs e)
        {
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            TxtPeriodo.Value = parametros.Periodo;
            ListasInforme.Meses(CmbMes, parametros.Mes);
            CmbClasificacion.Items.AddRange(new object[] { "TODAS", "TRIBUTARIA", "IFRS" });
            // The list index is passed on unchanged as the classification code, so the item order
            // fixes the codes: 0 all, 1 tax, 2 IFRS, which is the default.
            CmbClasificacion.SelectedIndex = 2;
            switch (Tipo())
            {
                case 2:
                    Text = "Estado de Cambios en el Patrimonio";
                    break;
                case 3:
                    Text = "Estado de Flujo de Efectivo";
                    break;
                default:
                    Text = "Estado de Resultados IFRS";
                    break;
            }
        }

        /// <summary>La plantilla del estado (VenFormatos), null si no se ha diseñado.</summary>
        private Stimulsoft.Report.StiReport Plantilla(int tipo)
        {
            // Indexed by tipo - 1, so a tipo outside 1 to 3 throws; the caller's catch shows that
            // exception as an alert.
            string[] nombres = { "plantillaifrsresultado", "plantillaifrspatrimonio", "plantillaifrsactivofijo" };
            using (var cnn = new SqlConnection(MdlVariables.StrCon))
            {
                var da = new SqlDataAdapter("SELECT nombre_archivo, archivo FROM VenFormatos WHERE nombre_archivo = @nomfile", cnn);
                da.SelectCommand.Parameters.AddWithValue("@nomfile", nombres[tipo - 1]);
                var ds = new DataSet();
                da.Fill(ds, "Archivos");
                // Returns null when there is no row or the layout bytes are null, so the caller
                // can show its own message.
                if (ds.Tables["Archivos"].Rows.Count == 0 || Convert.IsDBNull(ds.Tables["Archivos"].Rows[0]["archivo"]))
                    return null;
                var reporte = new Stimulsoft.Report.StiReport();
                reporte.Load((byte[])ds.Tables["Archivos"].Rows[0]["archivo"]);
                return reporte;
            }
        }

        /// <summary>Los datos del estado: empresa, totales y grupos con sus valores del periodo y del anterior.</summary>
        public DataSet Datos()
        {
            var comprobante = new ClsComprobante(MdlVariables.StrCon);
            // The month is 1-based, so the first list item is month 1.
            return comprobante.Ds_PlantillaEstadoResultado(Tipo(), false, TxtPeriodo.Value, CmbMes.SelectedIndex + 1, CmbClasificacion.SelectedIndex);
        }

        private void BtnImprimir_Click(object sender, EventArgs e)
        {
            try
            {
                var reporte = Plantilla(Tipo());
                if (reporte is null)
                {
                    MdlVariables.Alerta_Msgbox("No existe la plantilla de este estado, debe diseñarla en Parámetros", "Alerta");
                    return;
                }

                // Data has to be registered before rendering; Render runs before the viewer opens,
                // so it shows the finished report.
                reporte.RegData(Datos());
                reporte["Periodo"] = TxtPeriodo.Value;
                reporte["Mes"] = CmbMes.SelectedIndex + 1;
                // Index 2 gives month 3 and its full name in the current culture, in upper case.
                reporte["NombreMes"] = DateAndTime.MonthName(CmbMes.SelectedIndex + 1, false).ToUpper();
                reporte.ReportName = Text;
                reporte.Render();
                var fv = new FrmVisorStimulsoft();
                fv.Text = Text;
                fv.StiViewerControl1.ShowEditor = false;
                fv.StiViewerControl1.ShowOpen = false;
                fv.StiViewerControl1.Report = reporte;
                fv.Show();
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
            }
        }
    }
}
