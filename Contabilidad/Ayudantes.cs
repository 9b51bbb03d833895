// Las ayudas de busqueda de clientes que los formularios llaman por los espacios PeldarexAyudantes
// y PrixusAyudantes: muestran la ayuda de clientes del sistema (Contabilidad.ayuClientes) y
// entregan la cuenta elegida.
using System;
using System.Windows.Forms;

namespace PeldarexAyudantes
{
    public class AyuClientes
    {
        public enum enumTipoBusqueda
        {
            RUT,
            ambos
        }

        public string ConnectionString;
        public string Codigo = "";
        private readonly string _titulo;

        public AyuClientes(string strCon, string titulo, enumTipoBusqueda tipoBusqueda = enumTipoBusqueda.ambos)
        {
            ConnectionString = strCon;
            _titulo = titulo;
        }

        public DialogResult ShowDialog()
        {
            Contabilidad.MdlVariables.codigocte = "";
            using (Contabilidad.ayuClientes ayuda = new Contabilidad.ayuClientes())
            {
                ayuda.Text = _titulo;
                ayuda.ShowDialog();
            }
            Codigo = Contabilidad.MdlVariables.codigocte;
            return Codigo == "" ? DialogResult.Cancel : DialogResult.OK;
        }
    }
}

namespace PrixusAyudantes
{
    public class AyuClientes
    {
        public enum enumTipoBusqueda
        {
            Todos,
            Nombre
        }

        public string ConnectionString;
        public string Codigo = "";
        public string NumeroLegal = "";
        private readonly string _titulo;

        public AyuClientes(string strCon, string titulo, enumTipoBusqueda tipoBusqueda = enumTipoBusqueda.Todos, string tipoCuenta = "", Action alCerrar = null)
        {
            ConnectionString = strCon;
            _titulo = titulo;
        }

        /// <summary>Muestra la ayuda y devuelve el codigo (rut) elegido, "" si no se eligio.</summary>
        public string ShowDialog()
        {
            Contabilidad.MdlVariables.codigocte = "";
            using (Contabilidad.ayuClientes ayuda = new Contabilidad.ayuClientes())
            {
                ayuda.Text = _titulo;
                ayuda.ShowDialog();
            }
            Codigo = Contabilidad.MdlVariables.codigocte;
            NumeroLegal = Codigo;
            return Codigo;
        }
    }
}
