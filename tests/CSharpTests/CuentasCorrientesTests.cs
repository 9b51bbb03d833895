using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Windows.Forms;
using Contabilidad;
using Microsoft.VisualBasic.CompilerServices;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// Las opciones del sistema (FrmParametros: ClsParametrosCon y ClsParametrosRend) y las cuentas
    /// corrientes (FrmCuentasCorrientes: Clientes), por las clases que los formularios llaman, como
    /// btn_Grabar_Click y Grabar las llenan. La fila de conParametros se deja como estaba.
    /// </summary>
    [Collection("SentBaseDatos")]
    public class CuentasCorrientesTests
    {
        private const int Rut = 77200300;

        private static string Conexion()
        {
            string puerto = Environment.GetEnvironmentVariable("SQLSERVER_PORT");
            return "Data Source=127.0.0.1," + (string.IsNullOrEmpty(puerto) ? "14330" : puerto) + ";Initial Catalog=PELDAREX_760000000;User ID=sa;Password=peldarex";
        }

        private static DataTable Leer(string sql)
        {
            var tabla = new DataTable();
            using (var cnn = new SqlConnection(Conexion()))
                new SqlDataAdapter(sql, cnn).Fill(tabla);
            return tabla;
        }

        /// <summary>Vuelve a escribir las filas guardadas de la tabla.</summary>
        private static void Reponer(string tabla, DataTable filas)
        {
            using (var cnn = new SqlConnection(Conexion()))
            {
                cnn.Open();
                new SqlCommand("DELETE FROM " + tabla, cnn).ExecuteNonQuery();
                string[] cols = filas.Columns.Cast<DataColumn>().Select(c => c.ColumnName).ToArray();
                foreach (DataRow fila in filas.Rows)
                {
                    var cmd = new SqlCommand("INSERT INTO " + tabla + " (" + string.Join(", ", cols) + ") VALUES (" +
                                             string.Join(", ", cols.Select((c, i) => "@p" + i)) + ")", cnn);
                    for (int i = 0; i < cols.Length; i++) cmd.Parameters.AddWithValue("@p" + i, fila[i]);
                    cmd.ExecuteNonQuery();
                }
            }
        }

        [Fact]
        public void OpcionesSeGrabanYSeLeen()
        {
            MdlVariables.StrCon = Conexion();
            DataTable parametros = Leer("SELECT * FROM conParametros"), rendicion = Leer("SELECT * FROM rendParametros");
            try
            {
                var con = new ClsParametrosCon(MdlVariables.StrCon);
                Assert.True(con.Leer());
                con.Mes = 7;
                con.Fecha = new DateTime(2026, 3, 15);
                con.FechaFija = 1;
                con.preglosa = "1";
                con.PermitirDecimales = true;
                Assert.True(con.Grabar());
                var rend = new ClsParametrosRend(MdlVariables.StrCon) { manejoAprobacion = true, tipoAprobacion = 1, idUsuarioPagador = 1 };
                Assert.True(rend.Grabar());

                var leido = new ClsParametrosCon(MdlVariables.StrCon);
                Assert.True(leido.Leer());
                Assert.Equal(new object[] { 7, new DateTime(2026, 3, 15), 1, "1", true },
                             new object[] { leido.Mes, leido.Fecha, leido.FechaFija, leido.preglosa, leido.PermitirDecimales });
                // El tipo de aprobacion se guarda como texto ('POR USUARIO') y se lee otra vez como su indice.
                var rendLeido = new ClsParametrosRend(MdlVariables.StrCon);
                Assert.True(rendLeido.Leer());
                Assert.Equal(new object[] { true, 1, 1 }, new object[] { rendLeido.manejoAprobacion, rendLeido.tipoAprobacion, rendLeido.idUsuarioPagador });
            }
            finally
            {
                Reponer("conParametros", parametros);
                Reponer("rendParametros", rendicion);
            }
        }

        [Fact]
        public void FechaDeLasOpcionesSeMuestraEnSuSelector()
        {
            // FrmParametros_Load: DTPFecha.Text = Conversions.ToString(ParametrosCon.Fecha)
            Exception error = null;
            var hilo = new System.Threading.Thread(() =>
            {
                try
                {
                    using (var frm = new FrmParametros())
                    {
                        var selector = (DateTimePicker)frm.GetType().GetProperty("DTPFecha", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).GetValue(frm);
                        selector.Text = Conversions.ToString(new DateTime(2026, 3, 15));
                        Assert.Equal(new DateTime(2026, 3, 15), selector.Value.Date);
                    }
                }
                catch (Exception ex) { error = ex; }
            });
            hilo.SetApartmentState(System.Threading.ApartmentState.STA);
            hilo.Start();
            hilo.Join();
            if (error != null) throw new Exception(error.Message, error);
        }

        [Fact]
        public void CuentaCorrienteSeCreaLeeYModifica()
        {
            MdlVariables.StrCon = Conexion();
            MdlVariables.login_id = "admin";
            Leer("DELETE FROM conCtacte WHERE rutcte = " + Rut);
            // Como FrmCuentasCorrientes.Grabar: la cuenta nueva (Leer no la encuentra) se inserta.
            var nueva = new Clientes(MdlVariables.StrCon) { rutcte = Rut.ToString() };
            Assert.False(nueva.Leer());
            nueva.tipo = "2";
            nueva.nomcte = "PROVEEDOR DE PRUEBA";
            nueva.fantasia = "";
            nueva.codcte = Rut.ToString();
            nueva.digcte = "5";
            nueva.dircte = "CALLE UNO 123";
            nueva.gircte = "COMERCIO";
            nueva.ingcte = new DateTime(2026, 3, 15);
            nueva.ciudad = "SANTIAGO";
            nueva.comcte = 1;
            nueva.pais = 56;
            nueva.plapag = "30";
            nueva.plapagProv = "0";
            nueva.responsablepostventa = "";
            Assert.True(nueva.Grabar());

            var leida = new Clientes(MdlVariables.StrCon) { rutcte = Rut.ToString() };
            Assert.True(leida.Leer());
            Assert.Equal(new object[] { "2", "PROVEEDOR DE PRUEBA", "COMERCIO", 1, 56, "30", new DateTime(2026, 3, 15) },
                         new object[] { leida.tipo, leida.nomcte, leida.gircte, leida.comcte, leida.pais, leida.plapag, leida.ingcte });

            // Leida, la siguiente grabacion la modifica.
            leida.gircte = "SERVICIOS";
            Assert.True(leida.Grabar());
            Assert.Equal("SERVICIOS", Leer("SELECT gircte FROM conCtacte WHERE rutcte = " + Rut).Rows[0][0]);
            Assert.Equal(1, Leer("SELECT rutcte FROM conCtacte WHERE rutcte = " + Rut).Rows.Count);
        }
    }
}
