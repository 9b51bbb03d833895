using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Contabilidad;
using Stimulsoft.Report;
using Stimulsoft.Report.Components;
using static CSharpTests.SentBaseDatos;

namespace CSharpTests
{
    /// <summary>
    /// Base de las pruebas de los informes contables (balances y estados de resultados): escribe el plan de cuentas,
    /// los planes de clasificacion y los comprobantes de un periodo de prueba, carga el informe desde su DLL como lo
    /// hace FrmMenuPrincipal.Informe y devuelve los textos que quedaron impresos.
    /// </summary>
    public static class InformesContables
    {
        /// <summary>Deja el periodo sin plan ni comprobantes.</summary>
        public static void Limpiar(int periodo)
        {
            foreach (string t in new[] { "conComprobantes", "conPlanCuentas", "ConPlanBalanceClasificado", "ConPlanEstadoResultados" })
                Ejecutar("DELETE FROM " + t + " WHERE periodo = @p0", periodo);
        }

        public static void Cuenta(int periodo, string cuenta, string descripcion, string balanceClas, string estadoResul)
        {
            Ejecutar("INSERT INTO conPlanCuentas (periodo, cuenta, descripcion, Naturaleza, Clase, Subclase, Imputacion, balanceClas, estadoResul) " +
                     "VALUES (@p0, @p1, @p2, @p3, 1, 1, 1, @p4, @p5)", periodo, cuenta, descripcion, int.Parse(cuenta.Substring(0, 1)), balanceClas, estadoResul);
        }

        public static void Clasificacion(string tabla, int periodo, string cuenta, string descripcion, int naturaleza, int clase, int subclase)
        {
            Ejecutar("INSERT INTO " + tabla + " (periodo, cuenta, descripcion, Naturaleza, Clase, Subclase, Imputacion) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, 0)",
                     periodo, cuenta, descripcion, naturaleza, clase, subclase);
        }

        /// <summary>Un comprobante de dos lineas: cargo a una cuenta, abono a la otra.</summary>
        public static void Comprobante(int periodo, int numero, int mes, string cuentaDebe, string cuentaHaber, decimal monto)
        {
            string sql = "INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, fecha, cuenta, debe, haber, glosa_linea, uni_negocio) " +
                         "VALUES (@p0, 1, @p1, @p2, @p3, @p4, @p5, @p6, @p7, 'Prueba', 1)";
            var fecha = new DateTime(periodo, Math.Max(1, mes), 1);
            Ejecutar(sql, periodo, numero, 1, mes, fecha, cuentaDebe, monto, 0m);
            Ejecutar(sql, periodo, numero, 2, mes, fecha, cuentaHaber, 0m, monto);
        }

        /// <summary>
        /// Un periodo de prueba: caja 1.250 (1.000 de capital en enero, 250 de ventas en marzo) y una maquina de 400
        /// comprada a credito en marzo; los activos (1.650) igualan a pasivos, capital y resultado.
        /// </summary>
        public static void PeriodoDePrueba(int periodo)
        {
            Limpiar(periodo);
            Clasificacion("ConPlanBalanceClasificado", periodo, "110100", "DISPONIBLE", 1, 1, 1);
            Clasificacion("ConPlanBalanceClasificado", periodo, "120100", "MAQUINARIAS", 1, 2, 1);
            Clasificacion("ConPlanBalanceClasificado", periodo, "210100", "PROVEEDORES", 2, 1, 1);
            Clasificacion("ConPlanBalanceClasificado", periodo, "230100", "CAPITAL", 2, 3, 1);
            Clasificacion("ConPlanEstadoResultados", periodo, "410000", "INGRESOS DE EXPLOTACION", 4, 1, 0);
            Clasificacion("ConPlanEstadoResultados", periodo, "410100", "VENTAS", 4, 1, 1);
            Clasificacion("ConPlanEstadoResultados", periodo, "420000", "COSTOS DE EXPLOTACION", 4, 2, 0);
            Clasificacion("ConPlanEstadoResultados", periodo, "420100", "COSTO DE VENTAS", 4, 2, 1);
            Cuenta(periodo, "1101001", "CAJA", "110100", "");
            Cuenta(periodo, "1201001", "MAQUINA", "120100", "");
            Cuenta(periodo, "2101001", "PROVEEDOR", "210100", "");
            Cuenta(periodo, "2301001", "CAPITAL PAGADO", "230100", "");
            Cuenta(periodo, "4101001", "VENTAS", "", "410100");
            Cuenta(periodo, "4201001", "COSTO DE VENTAS", "", "420100");
            Comprobante(periodo, 1, 1, "1101001", "2301001", 1000m);
            Comprobante(periodo, 2, 3, "1201001", "2101001", 400m);
            Comprobante(periodo, 3, 3, "1101001", "4101001", 300m);
            Comprobante(periodo, 4, 3, "4201001", "1101001", 50m);
        }

        /// <summary>Carga el informe de Informes/&lt;dll&gt; como FrmMenuPrincipal.Informe: conexion, empresa y campos por nombre.</summary>
        public static StiReport Cargar(string dll)
        {
            string ruta = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, dll);
            var wreport = StiReport.GetReportFromAssembly(ruta, true);
            ((Stimulsoft.Report.Dictionary.StiSqlDatabase)wreport.Dictionary.Databases[0]).ConnectionString = Conexion;
            wreport["RutEmpresa"] = "760000000";
            return wreport;
        }

        private static object Miembro(object objeto, string nombre)
        {
            const BindingFlags flags = BindingFlags.Instance | BindingFlags.Static | BindingFlags.Public | BindingFlags.NonPublic;
            var tipo = objeto as Type ?? objeto.GetType();
            var campo = tipo.GetField(nombre, flags);
            return campo != null ? campo.GetValue(objeto is Type ? null : objeto) : tipo.GetProperty(nombre, flags).GetValue(objeto is Type ? null : objeto);
        }

        /// <summary>
        /// Corre en un hilo STA, con la sesion de la empresa de prueba, lo que hace el usuario en la ventana principal o en la
        /// pantalla del informe (su boton llama a FrmMenuPrincipal.Informe, que muestra el informe en un FrmVisorStimulsoft)
        /// y devuelve el informe que el visor muestra. La accion recibe la ventana principal y sus parametros de la empresa.
        /// </summary>
        public static StiReport DesdeElVisor(Action<FrmMenuPrincipal, ClsParametrosCon> imprimir)
        {
            StiReport informe = null;
            Exception error = null;
            var hilo = new Thread(() =>
            {
                try
                {
                    string puerto = Environment.GetEnvironmentVariable("SQLSERVER_PORT");
                    MdlVariables.mi_Servidor = "127.0.0.1," + (string.IsNullOrEmpty(puerto) ? "14330" : puerto);
                    MdlVariables.bdempresa = "PELDAREX_760000000";
                    MdlVariables.usuario = "sa";
                    MdlVariables.pass = "peldarex";
                    MdlVariables.rutempresa = "760000000";
                    MdlVariables.login_id = "admin";
                    MdlVariables.StrCon = Conexion;
                    // Lo que el inicio del programa deja en la ventana principal: los parametros de la empresa.
                    var formularios = Miembro(typeof(MdlVariables).Assembly.GetType("Contabilidad.My.MyProject"), "Forms");
                    var menu = (FrmMenuPrincipal)Miembro(formularios, "FrmMenuPrincipal");
                    var parametros = new ClsParametrosCon(MdlVariables.StrCon);
                    parametros.Leer();
                    menu.GetType().GetField("Parametros", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(menu, parametros);
                    var abiertas = Application.OpenForms.Cast<Form>().ToList();
                    imprimir(menu, parametros);
                    var visor = Application.OpenForms.OfType<FrmVisorStimulsoft>().Last();
                    informe = (StiReport)Miembro(Miembro(visor, "StiViewerControl1"), "Report");
                    // El visor y la pantalla del informe se cierran, como al terminar el usuario.
                    foreach (Form abierta in Application.OpenForms.Cast<Form>().Except(abiertas).ToList())
                        abierta.Close();
                }
                catch (Exception ex)
                {
                    error = ex;
                }
            });
            hilo.SetApartmentState(ApartmentState.STA);
            hilo.Start();
            hilo.Join();
            if (error != null)
                throw new Exception(error.ToString());
            return informe;
        }

        /// <summary>El control de la pantalla por su nombre (los de las pantallas son internos).</summary>
        public static T Control<T>(Control pantalla, string nombre) where T : Control
        {
            return (T)pantalla.Controls.Find(nombre, true)[0];
        }

        /// <summary>Llama al manejador de un control de la pantalla (un Click, un Leave) como lo hace la pantalla.</summary>
        public static void Llamar(object pantalla, string manejador)
        {
            pantalla.GetType().GetMethod(manejador, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).Invoke(pantalla, new object[] { pantalla, EventArgs.Empty });
        }

        /// <summary>Donde empieza, en la pagina, el primer texto impreso con ese nombre.</summary>
        public static double Izquierda(StiReport informe, string nombre)
        {
            return informe.RenderedPages.SelectMany(p => p.Components.OfType<StiSimpleText>()).First(t => t.Name == nombre).Left;
        }

        /// <summary>Los textos impresos por nombre de componente, en el orden de impresion.</summary>
        public static Dictionary<string, List<string>> Textos(StiReport informe)
        {
            return informe.RenderedPages.SelectMany(p => p.Components.OfType<StiSimpleText>())
                          .GroupBy(t => t.Name).ToDictionary(g => g.Key, g => g.Select(t => t.Text).ToList());
        }
    }
}
