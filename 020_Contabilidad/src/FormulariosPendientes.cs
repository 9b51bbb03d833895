// Formularios que FrmMenuPrincipal y los demas abren y que el repositorio no trae: existen como
// clases con los miembros que los archivos usan (README, "Aun sin funcionar"); otra tarea les da su trabajo.
using System.Data;
using System.Windows.Forms;

namespace Contabilidad
{
    public partial class AyuConsultaArticulos : Form
    {
        public System.Windows.Forms.Form frmorigen;
        public bool lookup;
        public int masivo;

        public AyuConsultaArticulos()
        {
            Name = "AyuConsultaArticulos";
            Text = "Ayuda Consulta Articulos";
        }
    }

    public partial class FrmAbreCierraMes : Form
    {

        public FrmAbreCierraMes()
        {
            Name = "FrmAbreCierraMes";
            Text = "Abre Cierra Mes";
        }
    }

    public partial class FrmActualizaSaldosDoc : Form
    {

        public FrmActualizaSaldosDoc()
        {
            Name = "FrmActualizaSaldosDoc";
            Text = "Actualiza Saldos Doc";
        }
    }

    public partial class FrmAfiCierreAnio : Form
    {

        public FrmAfiCierreAnio()
        {
            Name = "FrmAfiCierreAnio";
            Text = "Afi Cierre Anio";
        }
    }

    public partial class FrmAfiEstados : Form
    {

        public FrmAfiEstados()
        {
            Name = "FrmAfiEstados";
            Text = "Afi Estados";
        }
    }

    public partial class FrmAfiGrupos : Form
    {

        public FrmAfiGrupos()
        {
            Name = "FrmAfiGrupos";
            Text = "Afi Grupos";
        }
    }

    public partial class FrmAfiInformeMINEDUC : Form
    {
        public ComboBox CmbUninegActivo = new ComboBox();

        public FrmAfiInformeMINEDUC()
        {
            Name = "FrmAfiInformeMINEDUC";
            Text = "Afi Informe MINEDUC";
        }
    }

    public partial class FrmAfiResponsables : Form
    {

        public FrmAfiResponsables()
        {
            Name = "FrmAfiResponsables";
            Text = "Afi Responsables";
        }
    }

    public partial class FrmAfiSubGrupos : Form
    {

        public FrmAfiSubGrupos()
        {
            Name = "FrmAfiSubGrupos";
            Text = "Afi Sub Grupos";
        }
    }

    public partial class FrmAfiUbicaciones : Form
    {

        public FrmAfiUbicaciones()
        {
            Name = "FrmAfiUbicaciones";
            Text = "Afi Ubicaciones";
        }
    }

    public partial class FrmAnalisis : Form
    {

        public FrmAnalisis()
        {
            Name = "FrmAnalisis";
            Text = "Analisis";
        }
    }

    public partial class FrmArchivo1879 : Form
    {

        public FrmArchivo1879()
        {
            Name = "FrmArchivo1879";
            Text = "Archivo1879";
        }
    }

    public partial class FrmBalanceGeneral : Form
    {

        public FrmBalanceGeneral()
        {
            Name = "FrmBalanceGeneral";
            Text = "Balance General";
        }
    }

    public partial class FrmBancos : Form
    {

        public FrmBancos()
        {
            Name = "FrmBancos";
            Text = "Bancos";
        }
    }

    public partial class FrmCentralizacion : Form
    {

        public FrmCentralizacion()
        {
            Name = "FrmCentralizacion";
            Text = "Centralizacion";
        }
    }

    public partial class FrmCentralizacionHonorarios : Form
    {

        public FrmCentralizacionHonorarios()
        {
            Name = "FrmCentralizacionHonorarios";
            Text = "Centralizacion Honorarios";
        }
    }

    public partial class FrmCentralizacionPagos : Form
    {

        public FrmCentralizacionPagos()
        {
            Name = "FrmCentralizacionPagos";
            Text = "Centralizacion Pagos";
        }
    }

    public partial class FrmCertificado1879 : Form
    {

        public FrmCertificado1879()
        {
            Name = "FrmCertificado1879";
            Text = "Certificado1879";
        }
    }

    public partial class FrmComprobanteApertura : Form
    {

        public FrmComprobanteApertura()
        {
            Name = "FrmComprobanteApertura";
            Text = "Comprobante Apertura";
        }
    }

    public partial class FrmConteo : Form
    {
        public DevComponents.DotNetBar.Controls.CircularProgress CircularProgress1 = new DevComponents.DotNetBar.Controls.CircularProgress();

        public FrmConteo()
        {
            Name = "FrmConteo";
            Text = "Conteo";
        }
    }

    public partial class FrmDirDespacho : Form
    {

        public FrmDirDespacho()
        {
            Name = "FrmDirDespacho";
            Text = "Dir Despacho";
        }
    }

    public partial class FrmDiseñaComprobante : Form
    {
        public int tipo;

        public FrmDiseñaComprobante()
        {
            Name = "FrmDiseñaComprobante";
            Text = "Diseña Comprobante";
        }
    }

    public partial class FrmDocumentoscyv : Form
    {
        public ComboBox Cmb_TipoIngreso = new ComboBox();
        public ComboBox Cmb_TipoDocto = new ComboBox();
        public bool ImprimiendoDTE;
        public TextBox txtNuminv = new TextBox();
        public TextBox txtRutcte = new TextBox();
        public int grillatemporal;
        public int origentemporal;
        public NumericUpDown TxtPeriodo = new NumericUpDown();
        public ComboBox CmbMes = new ComboBox();
        public void ConsultaRecargaDatos()
        {
        }

        public FrmDocumentoscyv()
        {
            Name = "FrmDocumentoscyv";
            Text = "Documentoscyv";
        }
    }

    public partial class FrmExportar : Form
    {
        public string archivo = "";
        public DataGridView dgv;

        public FrmExportar()
        {
            Name = "FrmExportar";
            Text = "Exportar";
        }
    }

    public partial class FrmFactores1879 : Form
    {

        public FrmFactores1879()
        {
            Name = "FrmFactores1879";
            Text = "Factores1879";
        }
    }

    public partial class FrmFoliador : Form
    {

        public FrmFoliador()
        {
            Name = "FrmFoliador";
            Text = "Foliador";
        }
    }

    public partial class FrmFormaPago : Form
    {

        public FrmFormaPago()
        {
            Name = "FrmFormaPago";
            Text = "Forma Pago";
        }
    }

    public partial class FrmFormulario43 : Form
    {

        public FrmFormulario43()
        {
            Name = "FrmFormulario43";
            Text = "Formulario43";
        }
    }

    public partial class FrmFondos : Form
    {

        public FrmFondos()
        {
            Name = "FrmFondos";
            Text = "Fondos";
        }
    }

    public partial class FrmConceptosRendicion : Form
    {

        public FrmConceptosRendicion()
        {
            Name = "FrmConceptosRendicion";
            Text = "Conceptos Rendicion";
        }
    }

    public partial class FrmTipoFondos : Form
    {

        public FrmTipoFondos()
        {
            Name = "FrmTipoFondos";
            Text = "Tipo Fondos";
        }
    }

    public partial class FrmGruposIfrs : Form
    {
        public decimal TotalGrupo(int tipo, int periodo, int mes, int clasificacion)
        {
            return 0;
        }

        public FrmGruposIfrs()
        {
            Name = "FrmGruposIfrs";
            Text = "Grupos Ifrs";
        }
    }

    public partial class FrmHonorarios : Form
    {
        public ComboBox Cmb_TipoIngreso = new ComboBox();
        public TextBox txtRutcte = new TextBox();
        public TextBox txtNuminv = new TextBox();

        public FrmHonorarios()
        {
            Name = "FrmHonorarios";
            Text = "Honorarios";
        }
    }

    public partial class FrmIfrsInformeResultado : Form
    {

        public FrmIfrsInformeResultado()
        {
            Name = "FrmIfrsInformeResultado";
            Text = "Ifrs Informe Resultado";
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

    public partial class FrmImpComprobante : Form
    {

        public FrmImpComprobante()
        {
            Name = "FrmImpComprobante";
            Text = "Imp Comprobante";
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

    public partial class FrmImpresoras : Form
    {

        public FrmImpresoras()
        {
            Name = "FrmImpresoras";
            Text = "Impresoras";
        }
    }

    public partial class FrmInfDoctosVencto : Form
    {

        public FrmInfDoctosVencto()
        {
            Name = "FrmInfDoctosVencto";
            Text = "Inf Doctos Vencto";
        }
    }

    public partial class FrmInfFlujoVencto : Form
    {

        public FrmInfFlujoVencto()
        {
            Name = "FrmInfFlujoVencto";
            Text = "Inf Flujo Vencto";
        }
    }

    public partial class FrmInformeCtaCtes : Form
    {

        public FrmInformeCtaCtes()
        {
            Name = "FrmInformeCtaCtes";
            Text = "Informe Cta Ctes";
        }
    }

    public partial class FrmInformeGestionDeCliente : Form
    {

        public FrmInformeGestionDeCliente()
        {
            Name = "FrmInformeGestionDeCliente";
            Text = "Informe Gestion De Cliente";
        }
    }

    public partial class FrmInformeItem : Form
    {

        public FrmInformeItem()
        {
            Name = "FrmInformeItem";
            Text = "Informe Item";
        }
    }

    public partial class FrmInformePresupuesto : Form
    {
        public ComboBox CmbCodUniNeg = new ComboBox();
        public ComboBox CmbItem = new ComboBox();
        public ComboBox CmbMes = new ComboBox();
        public NumericUpDown TxtPeriodo = new NumericUpDown();
        public TextBox txtNumero = new TextBox();
        public TextBox txtNumero2 = new TextBox();
        public TextBox txtdescripcion = new TextBox();
        public TextBox txtdescripcion2 = new TextBox();

        public FrmInformePresupuesto()
        {
            Name = "FrmInformePresupuesto";
            Text = "Informe Presupuesto";
        }
    }

    public partial class FrmInformeResultadoAnual : Form
    {

        public FrmInformeResultadoAnual()
        {
            Name = "FrmInformeResultadoAnual";
            Text = "Informe Resultado Anual";
        }
    }

    public partial class FrmInformeUnidadItem : Form
    {

        public FrmInformeUnidadItem()
        {
            Name = "FrmInformeUnidadItem";
            Text = "Informe Unidad Item";
        }
    }

    public partial class FrmInformeUnidadNegocio : Form
    {

        public FrmInformeUnidadNegocio()
        {
            Name = "FrmInformeUnidadNegocio";
            Text = "Informe Unidad Negocio";
        }
    }

    public partial class FrmIngresarBienes : Form
    {

        public FrmIngresarBienes()
        {
            Name = "FrmIngresarBienes";
            Text = "Ingresar Bienes";
        }
    }

    public partial class FrmItem : Form
    {

        public FrmItem()
        {
            Name = "FrmItem";
            Text = "Item";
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

    public partial class FrmLibroMayor : Form
    {
        public void Imprimir(string[] datos)
        {
        }

        public FrmLibroMayor()
        {
            Name = "FrmLibroMayor";
            Text = "Libro Mayor";
        }
    }

    public partial class FrmLibrosElectronico : Form
    {
        public DevComponents.DotNetBar.LabelX LblInfo = new DevComponents.DotNetBar.LabelX();

        public FrmLibrosElectronico()
        {
            Name = "FrmLibrosElectronico";
            Text = "Libros Electronico";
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

    public partial class FrmMaestroAnalisis : Form
    {

        public FrmMaestroAnalisis()
        {
            Name = "FrmMaestroAnalisis";
            Text = "Maestro Analisis";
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

    public partial class FrmNotasIfrs : Form
    {
        public DevComponents.Editors.IntegerInput TxtCodigo = new DevComponents.Editors.IntegerInput();
        public DevComponents.Editors.IntegerInput TxtPeriodo = new DevComponents.Editors.IntegerInput();
        public ComboBox CmbMes = new ComboBox();
        public void Leer_Archivo(bool ver, bool editar, int codigo)
        {
        }

        public FrmNotasIfrs()
        {
            Name = "FrmNotasIfrs";
            Text = "Notas Ifrs";
        }
    }

    public partial class FrmPerfiles : Form
    {

        public FrmPerfiles()
        {
            Name = "FrmPerfiles";
            Text = "Perfiles";
        }
    }

    public partial class FrmPlandeCuentas : Form
    {

        public FrmPlandeCuentas()
        {
            Name = "FrmPlandeCuentas";
            Text = "Plande Cuentas";
        }
    }

    public partial class FrmPresupuestoGrupo : Form
    {

        public FrmPresupuestoGrupo()
        {
            Name = "FrmPresupuestoGrupo";
            Text = "Presupuesto Grupo";
        }
    }

    public partial class FrmPresupuestoValores : Form
    {

        public FrmPresupuestoValores()
        {
            Name = "FrmPresupuestoValores";
            Text = "Presupuesto Valores";
        }
    }

    public partial class FrmProveedores : Form
    {

        public FrmProveedores()
        {
            Name = "FrmProveedores";
            Text = "Proveedores";
        }
    }

    public partial class FrmRendicion : Form
    {
        public TextBox txtCodigoRendicion = new TextBox();
        public int grillatemporal;
        public int origentemporal;

        public FrmRendicion()
        {
            Name = "FrmRendicion";
            Text = "Rendicion";
        }
    }

    public partial class FrmReporteIVA : Form
    {

        public FrmReporteIVA()
        {
            Name = "FrmReporteIVA";
            Text = "Reporte IVA";
        }
    }

    public partial class FrmSucursalesCliente : Form
    {

        public FrmSucursalesCliente()
        {
            Name = "FrmSucursalesCliente";
            Text = "Sucursales Cliente";
        }
    }

    public partial class FrmTipoComprobante : Form
    {

        public FrmTipoComprobante()
        {
            Name = "FrmTipoComprobante";
            Text = "Tipo Comprobante";
        }
    }

    public partial class FrmUnidadNegocio : Form
    {

        public FrmUnidadNegocio()
        {
            Name = "FrmUnidadNegocio";
            Text = "Unidad Negocio";
        }
    }

    public partial class FrmWait2 : Form
    {

        public FrmWait2()
        {
            Name = "FrmWait2";
            Text = "Wait2";
        }
    }

    public partial class FrmWait3 : Form
    {
        public Label Label1 = new Label();

        public FrmWait3()
        {
            Name = "FrmWait3";
            Text = "Wait3";
        }
    }

    public partial class ayuAfiBienes : Form
    {

        public ayuAfiBienes()
        {
            Name = "ayuAfiBienes";
            Text = "Ayuda Afi Bienes";
        }
    }

    public partial class ayuAfiBienesMov : Form
    {
        public int activo;
        public bool movimiento;
        public bool movimientoBaja;

        public ayuAfiBienesMov()
        {
            Name = "ayuAfiBienesMov";
            Text = "Ayuda Afi Bienes Mov";
        }
    }

    public partial class ayuCentroCosto : Form
    {

        public ayuCentroCosto()
        {
            Name = "ayuCentroCosto";
            Text = "Ayuda Centro Costo";
        }
    }

    public partial class ayuDocDoctos : Form
    {
        public string rutCte = "";

        public ayuDocDoctos()
        {
            Name = "ayuDocDoctos";
            Text = "Ayuda Doc Doctos";
        }
    }

    public partial class ayuFondos : Form
    {

        public ayuFondos()
        {
            Name = "ayuFondos";
            Text = "Ayuda Fondos";
        }
    }

    public partial class ayuPlandeCuenta : Form
    {

        public ayuPlandeCuenta()
        {
            Name = "ayuPlandeCuenta";
            Text = "Ayuda Plande Cuenta";
        }
    }

    public partial class frmComprobante : Form
    {
        public bool eliminado;
        public bool generacentralizacion;
        public string tipocentralizacion = "";

        public frmComprobante()
        {
            Name = "frmComprobante";
            Text = "Comprobante";
        }
    }

    public partial class frmLibroCaja : Form
    {

        public frmLibroCaja()
        {
            Name = "frmLibroCaja";
            Text = "Libro Caja";
        }
    }
}
