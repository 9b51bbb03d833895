using System;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>Maestro de documentos de venta (VenDocumentos): el grupo y codigo de un codigo SII.</summary>
    public class Cls_MDocumentos
    {
        private readonly string _strCon;
        public string coddoc = "";
        public string CodSII = "";
        public string Grupo = "";

        public Cls_MDocumentos(string strCon)
        {
            _strCon = strCon;
        }

        /// <summary>Busca el documento por CodSII y deja su coddoc y Grupo.</summary>
        public bool BuscaCodSII()
        {
            try
            {
                using (SqlConnection cn = new SqlConnection(_strCon))
                {
                    cn.Open();
                    SqlCommand cmd = new SqlCommand("SELECT TOP 1 coddoc, grudoc FROM VenDocumentos WHERE codsii = @codsii", cn);
                    cmd.Parameters.AddWithValue("@codsii", CodSII ?? "");
                    using (SqlDataReader dr = cmd.ExecuteReader())
                    {
                        if (!dr.Read())
                            return false;
                        coddoc = Conversions.ToString(dr["coddoc"]);
                        Grupo = Conversions.ToString(dr["grudoc"]);
                        return true;
                    }
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "Cls_MDocumentos.BuscaCodSII: " + ex.Message);
                return false;
            }
        }
    }

    /// <summary>Nombre con que los libros electronicos declaran el maestro de documentos.</summary>
    public class ClsMDocumentos : Cls_MDocumentos
    {
        public ClsMDocumentos(string strCon) : base(strCon)
        {
        }
    }
}
