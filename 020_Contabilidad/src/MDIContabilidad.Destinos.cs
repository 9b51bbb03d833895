using System.Windows.Forms;

namespace Contabilidad
{
    // The forms MDIContabilidad's menu opens. The two sales-book entries open the sales-book range form
    // (RangoLibroVentasNotaCredito, Visual Basic), which does that job under another name; it reads the
    // caption the menu gives it ("Libro de Ventas" hides the voucher ranges). The other targets have no
    // form anywhere in the program: each exists with the members the menu uses (its buttons, for the
    // permission check) and does no work yet.

    /// <summary>Libro de ventas ("Libro de Ventas MIMC"): el formulario de rango del libro de ventas.</summary>
    public class RangoLibroVentas : RangoLibroVentasNotaCredito
    {
    }

    /// <summary>Libro de ventas IVA ("Libro de Ventas"): el formulario de rango del libro de ventas.</summary>
    public class RangoLibroVentasIva : RangoLibroVentasNotaCredito
    {
    }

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

    public class Importador : FormularioPendiente
    {
        public Button cmdImportar;

        public Importador() : base("Importar Plan como Modelo")
        {
            cmdImportar = Boton("cmdImportar", "Importar");
        }
    }

    public class RangoLibroMayor : FormularioPendiente
    {
        public Button cmdMostrar;

        public RangoLibroMayor() : base("Libro Mayor")
        {
            cmdMostrar = Boton("cmdMostrar", "&Mostrar");
        }
    }

    /// <summary>Base de los formularios de rango pendientes que solo tienen el boton cmdRango.</summary>
    public class RangoPendiente : FormularioPendiente
    {
        public Button cmdRango;

        protected RangoPendiente(string titulo) : base(titulo)
        {
            cmdRango = Boton("cmdRango", "&Mostrar");
        }
    }

    public class RangoLibroDiario : RangoPendiente
    {
        public RangoLibroDiario() : base("Libro Diario") { }
    }

    public class RangoControlDeAsientos : RangoPendiente
    {
        public CheckedListBox CheckedListBox1;
        public TextBox TextBox1, TextBox2;

        public RangoControlDeAsientos() : base("Control de Asientos")
        {
            CheckedListBox1 = new CheckedListBox();
            CheckedListBox1.Name = "CheckedListBox1";
            CheckedListBox1.Items.AddRange(new object[] { "Nro. de Asiento", "Fecha de Asiento", "Fecha de Grabación" });
            CheckedListBox1.Location = new System.Drawing.Point(12, 44);
            CheckedListBox1.Size = new System.Drawing.Size(180, 52);
            TextBox1 = new TextBox();
            TextBox1.Name = "TextBox1";
            TextBox1.Location = new System.Drawing.Point(204, 44);
            TextBox2 = new TextBox();
            TextBox2.Name = "TextBox2";
            TextBox2.Location = new System.Drawing.Point(204, 72);
            this.Controls.Add(CheckedListBox1);
            this.Controls.Add(TextBox1);
            this.Controls.Add(TextBox2);
        }
    }

    public class RangoLibroComprasIva : RangoPendiente
    {
        public RangoLibroComprasIva() : base("Libro de Compras") { }
    }

    public class RangoLibroCompras : RangoPendiente
    {
        public RangoLibroCompras() : base("Libro de Compras") { }
    }

    public class RangoSubDiarioCompra : RangoPendiente
    {
        public RangoSubDiarioCompra() : base("SubDiario de Compras") { }
    }

    public class RangoSubDiarioVenta : RangoPendiente
    {
        public RangoSubDiarioVenta() : base("SubDiario de Ventas") { }
    }

    public class RangoConInventario : RangoPendiente
    {
        public RangoConInventario() : base("Libro Inventario") { }
    }

    public class RangoBalances : RangoPendiente
    {
        public RangoBalances() : base("Balances") { }
    }
}
