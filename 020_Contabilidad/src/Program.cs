using System;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>El inicio del programa: la ventana principal (FrmMenuPrincipal).</summary>
    internal static class Program
    {
        [STAThread]
        private static void Main()
        {
            Application.EnableVisualStyles();
            Application.Run(My.MyProject.Forms.FrmMenuPrincipal);
        }
    }
}
