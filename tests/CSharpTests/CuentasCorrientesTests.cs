using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Reflection;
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

        private static T Control<T>(object frm, string nombre)
        {
            return (T)frm.GetType().GetProperty(nombre, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(frm);
        }

        /// <summary>Ejecuta la prueba en un hilo STA, como el del programa.</summary>
        private static void EnPantalla(Action prueba)
        {
            Exception error = null;
            var hilo = new System.Threading.Thread(() =>
            {
                try { prueba(); }
                catch (Exception ex) { error = ex; }
            });
            hilo.SetApartmentState(System.Threading.ApartmentState.STA);
            hilo.Start();
            hilo.Join();
            if (error != null) throw new Exception(error.Message, error);
        }

        /// <summary>
        /// Herramientas > Opciones: FrmParametros con su Load, en una maquina con una impresora (la que Carga_Imp_Loc
        /// pondria en las listas). La ventana principal ya tiene la empresa (unRegistro).
        /// </summary>
        private static FrmParametros AbrirOpciones()
        {
            object formularios = typeof(FrmParametros).Assembly.GetType("Contabilidad.My.MyProject").GetProperty("Forms", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);
            var menu = (FrmMenuPrincipal)formularios.GetType().GetProperty("FrmMenuPrincipal").GetValue(formularios);
            menu.unRegistro = new Registro(MdlVariables.StrCon) { nombrefantasia = "Empresa de prueba" };
            var frm = new FrmParametros();
            Control<ComboBox>(frm, "Cmb_Imp_Def").Items.Add("PDF");
            Control<ComboBox>(frm, "CmbImpEtiqueta").Items.Add("PDF");
            frm.GetType().GetMethod("FrmParametros_Load", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(frm, new object[] { null, EventArgs.Empty });
            return frm;
        }

        [Fact]
        public void OpcionesDeDosPestañasSeGrabanConElBotonDeLaBarraConMensajeYSeVenAlReabrir()
        {
            MdlVariables.StrCon = Conexion();
            MdlVariables.dirini = System.IO.Path.GetTempFileName();
            DataTable parametros = Leer("SELECT * FROM conParametros"), rendicion = Leer("SELECT * FROM rendParametros");
            try
            {
                EnPantalla(() =>
                {
                    using (var frm = AbrirOpciones())
                    {
                        // Pestaña "Mes y Documentos": el mes; pestaña "Centralización": IVA consolidado; la fecha fija.
                        Control<ComboBox>(frm, "CmbMes").SelectedIndex = 6;
                        Control<RadioButton>(frm, "RbtncyvIvaConsolidado").Checked = true;
                        Control<DateTimePicker>(frm, "DTPFecha").Value = new DateTime(2026, 3, 15);
                        Control<DateTimePicker>(frm, "DTPFecha").Checked = true;
                        var grabar = Control<DevComponents.DotNetBar.ButtonItem>(frm, "ButtonItem4");
                        Assert.Equal("Grabar", grabar.Text);
                        typeof(DevComponents.DotNetBar.BaseItem).GetMethod("RaiseClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(grabar, null);
                    }
                    using (var frm = AbrirOpciones())
                    {
                        Assert.Equal("Julio", Control<ComboBox>(frm, "CmbMes").Text);
                        Assert.True(Control<RadioButton>(frm, "RbtncyvIvaConsolidado").Checked);
                        Assert.Equal(new DateTime(2026, 3, 15), Control<DateTimePicker>(frm, "DTPFecha").Value.Date);
                    }
                });
                Assert.Equal(new[] { 7, 1, 1 }, Leer("SELECT mes, cyvconiva, fechaFija FROM conParametros").Rows[0].ItemArray.Select(Convert.ToInt32).ToArray());
            }
            finally
            {
                Reponer("conParametros", parametros);
                Reponer("rendParametros", rendicion);
            }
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
