/*
 * Builds the shared SQL Server connection string from server, database, user and password values
 * held in MdlVariables.
 */
using System.Windows.Forms;
using System.Data.SqlClient;
using DevComponents.DotNetBar;
using System.Data.OleDb;
namespace Contabilidad{
    public class ClsConexion
    {
        public string SQL_SERVIDOR;
        public void BDD_(string BDD)
        {
            // Overwrites MdlVariables.StrCon, so later connections use it; pooling allows up to
            // 10024 connections and connecting waits 40 seconds.
            MdlVariables.StrCon = "Data Source=" + MdlVariables.mi_Servidor + ";Min Pool Size=0;Max Pool Size=10024;Pooling=true;Initial Catalog=" + MdlVariables.bdempresa + ";Persist Security Info=False;User ID=" + MdlVariables.usuario + ";Password=" + MdlVariables.pass + ";Connect Timeout=40";
        }
    }
}
