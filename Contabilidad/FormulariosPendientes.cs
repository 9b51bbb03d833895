// Formularios que FrmMenuPrincipal y los demas abren y que el repositorio no trae: existen como
// clases con los miembros que los archivos usan (README, "Aun sin funcionar"); otra tarea les da su trabajo.
using System.Data;
using System.Windows.Forms;

namespace Contabilidad
{
    public partial class AyuConsultaArticulos : Form
    {
        /// <summary>
        /// Public fields set by the caller before the form is shown; their values are kept as
        /// given, with no checks here.
        /// </summary>
        public System.Windows.Forms.Form frmorigen;
        public bool lookup;
        public int masivo;

        /// <summary>
        /// Sets only the control name and the caption shown in the title bar; with no controls
        /// added, the window opens empty at the default Form size.
        /// </summary>
        public AyuConsultaArticulos()
        {
            Name = "AyuConsultaArticulos";
            Text = "Ayuda Consulta Articulos";
        }
    }

    public partial class FrmAfiCierreAnio : Form
    {

        /// <summary>
        /// Name is the identifier WinForms uses for this form, for example in Application.OpenForms
        /// lookups by name; Text is the visible caption.
        /// </summary>
        public FrmAfiCierreAnio()
        {
            Name = "FrmAfiCierreAnio";
            Text = "Afi Cierre Anio";
        }
    }

    public partial class FrmArchivo1879 : Form
    {

        /// <summary>
        /// There is no InitializeComponent call, so layout and size come from the Form defaults.
        /// </summary>
        public FrmArchivo1879()
        {
            Name = "FrmArchivo1879";
            Text = "Archivo1879";
        }
    }

    public partial class FrmFoliador : Form
    {

        /// <summary>
        /// Name and Text are set after the base Form constructor has run, so they replace the
        /// defaults it leaves.
        /// </summary>
        public FrmFoliador()
        {
            Name = "FrmFoliador";
            Text = "Foliador";
        }
    }

    public partial class FrmFormulario43 : Form
    {

        /// <summary>
        /// Creating the form does not show it; the caller still has to call Show or ShowDialog.
        /// </summary>
        public FrmFormulario43()
        {
            Name = "FrmFormulario43";
            Text = "Formulario43";
        }
    }

    public partial class FrmImpAcepta : Form
    {

        public FrmImpAcepta()
        {
            Name = "FrmImpAcepta";
            Text = "Imp Acepta";
        }
    }

    public partial class FrmImpBSOFTSQL : Form
    {

        public FrmImpBSOFTSQL()
        {
            Name = "FrmImpBSOFTSQL";
            Text = "Imp BSOFTSQL";
        }
    }

    public partial class FrmImpHonorarios : Form
    {

        public FrmImpHonorarios()
        {
            Name = "FrmImpHonorarios";
            Text = "Imp Honorarios";
        }
    }

    public partial class FrmImpSIINuevo : Form
    {

        public FrmImpSIINuevo()
        {
            Name = "FrmImpSIINuevo";
            Text = "Imp SIINuevo";
        }
    }

    public partial class FrmInformeGestionDeCliente : Form
    {

        public FrmInformeGestionDeCliente()
        {
            // The caption carries spaces, while Name keeps the class name unchanged, so name-based
            // lookups use the class name.
            Name = "FrmInformeGestionDeCliente";
            Text = "Informe Gestion De Cliente";
        }
    }

    public partial class FrmLibroDiario : Form
    {

        public FrmLibroDiario()
        {
            Name = "FrmLibroDiario";
            Text = "Libro Diario";
        }
    }

    public partial class FrmLibroInventario : Form
    {

        public FrmLibroInventario()
        {
            Name = "FrmLibroInventario";
            Text = "Libro Inventario";
        }
    }

    public partial class FrmLibrosMiPyme : Form
    {

        public FrmLibrosMiPyme()
        {
            Name = "FrmLibrosMiPyme";
            Text = "Libros Mi Pyme";
        }
    }

    public partial class FrmMonedas : Form
    {

        public FrmMonedas()
        {
            Name = "FrmMonedas";
            Text = "Monedas";
        }
    }

    public partial class FrmPerfiles : Form
    {

        /// <summary>
        /// Caption and name are the only state set here; a form shown with Show is disposed when it
        /// is closed.
        /// </summary>
        public FrmPerfiles()
        {
            Name = "FrmPerfiles";
            Text = "Perfiles";
        }
    }

}
