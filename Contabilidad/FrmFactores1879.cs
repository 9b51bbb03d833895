/*
 * Edits the twelve monthly factors stored in a single conFactores row of tipo 1 for each period.
 * Load takes the current period from the parameters, or the current year when none is set, and
 * fills the inputs through Leer. Changing the period reads again. Grabar checks whether the row
 * exists and then runs UPDATE or INSERT, stamping the login and the time. The Meses array links
 * index i to input TxtMes(i+1) and to column mes(i+1).
 */
using System;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Factores de actualización mensual del certificado 1879 (conFactores tipo 1, mes01..mes12 de
    /// un periodo), los que el informe CertificadoHonorarios1879 lee para actualizar las rentas y
    /// retenciones de cada mes. Un periodo sin fila muestra factor 1.
    /// </summary>
    public partial class FrmFactores1879 : DevComponents.DotNetBar.Office2007Form
    {
        private DevComponents.Editors.DoubleInput[] Meses;

        public FrmFactores1879()
        {
            Load += FrmFactores1879_Load;
            InitializeComponent();
            // Built after InitializeComponent, so any ValueChanged raised before this point finds
            // Meses null, and the handler skips the read.
            Meses = new DevComponents.Editors.DoubleInput[] { TxtMes01, TxtMes02, TxtMes03, TxtMes04, TxtMes05, TxtMes06,
                                                             TxtMes07, TxtMes08, TxtMes09, TxtMes10, TxtMes11, TxtMes12 };
        }

        private void FrmFactores1879_Load(object sender, EventArgs e)
        {
            ClsParametrosCon parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            // A period of zero or less falls back to the current year. Setting Value can itself
            // trigger Leer through ValueChanged.
            TxtPeriodo.Value = parametros.Periodo > 0 ? parametros.Periodo : DateTime.Today.Year;
            Leer();
        }

        /// <summary>Lee los doce factores del periodo.</summary>
        public bool Leer()
        {
            bool existe = false;
            using (SqlConnection cn = new SqlConnection(MdlVariables.StrCon))
            {
                cn.Open();
                SqlCommand cmd = new SqlCommand("SELECT mes01, mes02, mes03, mes04, mes05, mes06, mes07, mes08, mes09, mes10, mes11, mes12 FROM conFactores WHERE tipo = 1 AND periodo = @periodo", cn);
                cmd.Parameters.AddWithValue("@periodo", TxtPeriodo.Value);
                using (SqlDataReader dr = cmd.ExecuteReader())
                {
                    // With no row, all twelve months show 1. With a row, only the months whose
                    // column is NULL show 1. The return value tells whether a row was found.
                    existe = dr.Read();
                    for (int i = 0; i < 12; i++)
                        Meses[i].Value = existe && !Information.IsDBNull(dr[i]) ? Conversions.ToDouble(dr[i]) : 1d;
                }
            }
            return existe;
        }

        /// <summary>Graba los doce factores del periodo (la fila se crea la primera vez).</summary>
        public bool Grabar()
        {
            using (SqlConnection cn = new SqlConnection(MdlVariables.StrCon))
            {
                cn.Open();
                SqlCommand existe = new SqlCommand("SELECT COUNT(*) FROM conFactores WHERE tipo = 1 AND periodo = @periodo", cn);
                existe.Parameters.AddWithValue("@periodo", TxtPeriodo.Value);
                // Both statements take the same @login and @fecha. An update writes them to logmod
                // and fecmod, while an insert writes them to loging and fecing.
                string sql = Conversions.ToInteger(existe.ExecuteScalar()) > 0
                    ? "UPDATE conFactores SET mes01 = @mes01, mes02 = @mes02, mes03 = @mes03, mes04 = @mes04, mes05 = @mes05, mes06 = @mes06, " +
                      "mes07 = @mes07, mes08 = @mes08, mes09 = @mes09, mes10 = @mes10, mes11 = @mes11, mes12 = @mes12, logmod = @login, fecmod = @fecha " +
                      "WHERE tipo = 1 AND periodo = @periodo"
                    : "INSERT INTO conFactores (tipo, periodo, mes01, mes02, mes03, mes04, mes05, mes06, mes07, mes08, mes09, mes10, mes11, mes12, loging, fecing) " +
                      "VALUES (1, @periodo, @mes01, @mes02, @mes03, @mes04, @mes05, @mes06, @mes07, @mes08, @mes09, @mes10, @mes11, @mes12, @login, @fecha)";
                SqlCommand cmd = new SqlCommand(sql, cn);
                cmd.Parameters.AddWithValue("@periodo", TxtPeriodo.Value);
                for (int i = 0; i < 12; i++)
                    cmd.Parameters.AddWithValue("@mes" + (i + 1).ToString("00"), Convert.ToDecimal(Meses[i].Value));
                cmd.Parameters.AddWithValue("@login", MdlVariables.login_id);
                cmd.Parameters.AddWithValue("@fecha", DateTime.Now);
                cmd.ExecuteNonQuery();
            }
            // Returns true once the statement has run; database errors propagate as exceptions.
            return true;
        }

        private void TxtPeriodo_ValueChanged(object sender, EventArgs e)
        {
            // Meses is null while the constructor is still running.
            if (Meses != null)
                Leer();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            if (Grabar())
                MdlVariables.Info_Msgbox("Factores " + TxtPeriodo.Value.ToString() + " Grabados", "Información");
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
