using System;
using System.Data;
using System.Data.SqlClient;

namespace Contabilidad
{
    /// <summary>
    /// Filtros del informe Análisis de Cuentas Corrientes (ConAnalisisCtaCte.dll, Informe 5): fechas, rango de cuentas y de ruts, unidad de negocio,
    /// clasificacion, solo documentos con saldo, resumen y orden (Condicion); FrmMenuPrincipal.Informe los lee.
    /// </summary>
    public partial class FrmInformeCtaCtes
    {
        public FrmInformeCtaCtes()
        {
            Load += FrmInformeCtaCtes_Load;
            InitializeComponent();
        }

        private void FrmInformeCtaCtes_Load(object sender, EventArgs e)
        {
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            DtpFecIni.Value = new DateTime(parametros.Periodo, 1, 1);
            DtpFecFin.Value = DateTime.Today;
            var cn = new SqlConnection(MdlVariables.StrCon);
            cn.Open();
            var da = new SqlDataAdapter("SELECT -1 AS idUniNeg, 'TODAS' AS descripcion UNION ALL SELECT idUniNeg, descripcion FROM conUnidadNegocio ORDER BY idUniNeg", cn);
            var dtUnidades = new DataTable();
            da.Fill(dtUnidades);
            cn.Close();
            CmbUniNeg.DataSource = dtUnidades;
            CmbUniNeg.DisplayMember = "descripcion";
            CmbUniNeg.ValueMember = "idUniNeg";
            CmbClasificacion.SelectedIndex = 0;
            CmbCondicion.SelectedIndex = 0;
        }

        private void BtnInforme_Click(object sender, EventArgs e)
        {
            My.MyProject.Forms.FrmMenuPrincipal.Informe(5, this);
        }
    }
}
