using System.Windows.Forms;

namespace Contabilidad
{
    // The forms MDIContabilidad's menu opens. The two sales-book entries open RangoLibroVentasNotaCredito
    // (Visual Basic), which does that job under another name. The other range forms and
    // Importador are Visual Basic forms of App.vbproj (RangoLibroMayor.vb, ..., Importador.vb). Vendedor and
    // OrdenCuentas have no code in the program: each exists with the members the menu uses (its buttons,
    // for the permission check) and does no work.

    /// <summary>
    /// Base de los formularios que el menu abre y que no existen: una ventana con los botones que el
    /// menu habilita o deshabilita segun los permisos del usuario.
    /// </summary>
    public class FormularioPendiente : Form
    {
        private int siguiente = 0;

        protected Button Boton(string nombre, string texto)
        {
            Button boton = new Button();
            boton.Name = nombre;
            boton.Text = texto;
            boton.Size = new System.Drawing.Size(90, 24);
            boton.Location = new System.Drawing.Point(12 + (siguiente % 4) * 96, 12 + (siguiente / 4) * 30);
            siguiente++;
            this.Controls.Add(boton);
            return boton;
        }

        protected FormularioPendiente(string titulo)
        {
            this.Text = titulo;
            this.ClientSize = new System.Drawing.Size(420, 140);
        }
    }

    public class Vendedor : FormularioPendiente
    {
        public Button cmdAnterior, cmdPrimero, cmdSiguiente, cmdUltimo, cmdEliminar, cmdbuscar, cmdNuevo, cmdModificar;

        public Vendedor() : base("Vendedor")
        {
            cmdNuevo = Boton("cmdNuevo", "&Nuevo");
            cmdModificar = Boton("cmdModificar", "&Modificar");
            cmdEliminar = Boton("cmdEliminar", "&Eliminar");
            cmdbuscar = Boton("cmdbuscar", "&Buscar");
            cmdPrimero = Boton("cmdPrimero", "&Primero");
            cmdAnterior = Boton("cmdAnterior", "&Anterior");
            cmdSiguiente = Boton("cmdSiguiente", "&Siguiente");
            cmdUltimo = Boton("cmdUltimo", "&Ultimo");
        }
    }

    public class OrdenCuentas : FormularioPendiente
    {
        public Button cmdEstablecer;

        public OrdenCuentas() : base("Orden de Cuentas")
        {
            cmdEstablecer = Boton("cmdEstablecer", "Establecer");
        }
    }
}
