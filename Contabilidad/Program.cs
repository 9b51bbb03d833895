using System;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>El inicio del programa: la ventana principal (FrmMenuPrincipal).</summary>
    internal static class Program
    {
        [STAThread]
        private static void Main(string[] args)
        {
            // "/mdi": la ventana principal anterior, MDIContabilidad, con la misma sesion (primer argumento).
            if (Array.IndexOf(args, "/mdi") >= 0)
            {
                InicioMDI.Iniciar(null);
                return;
            }
            Application.EnableVisualStyles();
            Application.Run(My.MyProject.Forms.FrmMenuPrincipal);
        }
    }
}
