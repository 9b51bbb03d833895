using System;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>Grabaciones de la grilla de compras y ventas tras consultar el portal de documentos.</summary>
    public static class MdlGestion
    {
        /// <summary>Guarda el enlace del documento (url) en el documento de compra/venta con ese numero y comprobante (0: sin comprobante).</summary>
        public static bool ActualizarLink(string url, string numero, double comprobante)
        {
            try
            {
                using (SqlConnection cn = new SqlConnection(MdlVariables.StrCon))
                {
                    cn.Open();
                    SqlCommand cmd = new SqlCommand("UPDATE cyvEncabezado SET url = @url WHERE num_documento = @numero AND ISNULL(num_compro, 0) = @comprobante", cn);
                    cmd.Parameters.AddWithValue("@url", url ?? "");
                    cmd.Parameters.AddWithValue("@numero", numero ?? "");
                    cmd.Parameters.AddWithValue("@comprobante", comprobante);
                    return cmd.ExecuteNonQuery() > 0;
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "MdlGestion.ActualizarLink: " + ex.Message);
                return false;
            }
        }

        /// <summary>Graba en ModGestion el estado (EDITADO) de las filas dadas, por su ID.</summary>
        public static bool ActualizarTabla(ref DataRow[] filas, string filtro)
        {
            try
            {
                using (SqlConnection cn = new SqlConnection(MdlVariables.StrCon))
                {
                    cn.Open();
                    foreach (DataRow fila in filas)
                    {
                        SqlCommand cmd = new SqlCommand("UPDATE ModGestion SET EDITADO = @editado WHERE ID = @id", cn);
                        cmd.Parameters.AddWithValue("@editado", Conversions.ToString(fila["EDITADO"]));
                        cmd.Parameters.AddWithValue("@id", Conversions.ToString(fila["ID"]));
                        cmd.ExecuteNonQuery();
                    }
                    return true;
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "MdlGestion.ActualizarTabla " + filtro + ": " + ex.Message);
                return false;
            }
        }

        /// <summary>
        /// Lleva el enlace del portal al documento de venta (DTE) de la fila: venEncabezado por rut
        /// y numero. resultado: true si se grabo.
        /// </summary>
        public static void ModificarDocumentoDteVentas(DataRowView documento, DataRowView enlace, DataRowView cliente, out object resultado, DataRowView a5, DataRowView a6, DataRowView a7, DataRowView a8, DataRowView a9, DataRowView a10)
        {
            resultado = false;
            try
            {
                using (SqlConnection cn = new SqlConnection(MdlVariables.StrCon))
                {
                    cn.Open();
                    SqlCommand cmd = new SqlCommand("UPDATE venEncabezado SET url = @url WHERE rutcte = @rut AND numinv = @numero", cn);
                    cmd.Parameters.AddWithValue("@url", Conversions.ToString(enlace["url"]));
                    cmd.Parameters.AddWithValue("@rut", Conversions.ToString(cliente["rut"]));
                    cmd.Parameters.AddWithValue("@numero", Conversions.ToString(documento["numero"]));
                    resultado = cmd.ExecuteNonQuery() > 0;
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Log(MdlVariables.dirdellog, "MdlGestion.ModificarDocumentoDteVentas: " + ex.Message);
            }
        }
    }
}
