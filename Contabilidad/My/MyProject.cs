// El espacio My del proyecto (lo que el compilador de Visual Basic generaba para Contabilidad):
// Forms con las instancias por defecto de los formularios, Application y Computer.
using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;

namespace Contabilidad.My
{
    [GeneratedCode("MyTemplate", "11.0.0.0")]
    [EditorBrowsable(EditorBrowsableState.Never)]
    internal class MyApplication : Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
    {
        public MyApplication() : base(Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        {
        }
    }

    [GeneratedCode("MyTemplate", "11.0.0.0")]
    [EditorBrowsable(EditorBrowsableState.Never)]
    internal class MyComputer : Microsoft.VisualBasic.Devices.Computer
    {
        [DebuggerHidden]
        public MyComputer() : base()
        {
        }
    }

    [GeneratedCode("MyTemplate", "11.0.0.0")]
    internal static class MyProject
    {
        private static MyApplication _application;
        private static MyComputer _computer;
        private static MyForms _forms;

        internal static MyApplication Application
        {
            [DebuggerHidden]
            get { return _application ?? (_application = new MyApplication()); }
        }

        internal static MyComputer Computer
        {
            [DebuggerHidden]
            get { return _computer ?? (_computer = new MyComputer()); }
        }

        internal static MyForms Forms
        {
            [DebuggerHidden]
            get { return _forms ?? (_forms = new MyForms()); }
        }

        /// <summary>Instancias por defecto: una por formulario, se crea de nuevo si fue cerrada.</summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        internal sealed class MyForms
        {
            private static T Crear<T>(ref T instancia) where T : System.Windows.Forms.Form, new()
            {
                if (instancia == null || instancia.IsDisposed)
                    instancia = new T();
                return instancia;
            }

            private static void Fijar<T>(ref T instancia, T valor) where T : System.Windows.Forms.Form
            {
                if (valor != null && !ReferenceEquals(valor, instancia))
                    throw new ArgumentException("Property can only be set to Nothing");
                if (valor == null && instancia != null)
                    instancia.Dispose();
                instancia = null;
            }

            private AyuConsultaArticulos _AyuConsultaArticulos;
            public AyuConsultaArticulos AyuConsultaArticulos { get { return Crear(ref _AyuConsultaArticulos); } set { Fijar(ref _AyuConsultaArticulos, value); } }
            private BalloonAlert _BalloonAlert;
            public BalloonAlert BalloonAlert { get { return Crear(ref _BalloonAlert); } set { Fijar(ref _BalloonAlert, value); } }
            private BalloonCierre _BalloonCierre;
            public BalloonCierre BalloonCierre { get { return Crear(ref _BalloonCierre); } set { Fijar(ref _BalloonCierre, value); } }
            private BalloonError _BalloonError;
            public BalloonError BalloonError { get { return Crear(ref _BalloonError); } set { Fijar(ref _BalloonError, value); } }
            private BalloonInfo _BalloonInfo;
            public BalloonInfo BalloonInfo { get { return Crear(ref _BalloonInfo); } set { Fijar(ref _BalloonInfo, value); } }
            private FrmAbreCierraMes _FrmAbreCierraMes;
            public FrmAbreCierraMes FrmAbreCierraMes { get { return Crear(ref _FrmAbreCierraMes); } set { Fijar(ref _FrmAbreCierraMes, value); } }
            private FrmActualizaSaldosDoc _FrmActualizaSaldosDoc;
            public FrmActualizaSaldosDoc FrmActualizaSaldosDoc { get { return Crear(ref _FrmActualizaSaldosDoc); } set { Fijar(ref _FrmActualizaSaldosDoc, value); } }
            private FrmAfiCierreAnio _FrmAfiCierreAnio;
            public FrmAfiCierreAnio FrmAfiCierreAnio { get { return Crear(ref _FrmAfiCierreAnio); } set { Fijar(ref _FrmAfiCierreAnio, value); } }
            private FrmAfiEstados _FrmAfiEstados;
            public FrmAfiEstados FrmAfiEstados { get { return Crear(ref _FrmAfiEstados); } set { Fijar(ref _FrmAfiEstados, value); } }
            private FrmAfiGrupos _FrmAfiGrupos;
            public FrmAfiGrupos FrmAfiGrupos { get { return Crear(ref _FrmAfiGrupos); } set { Fijar(ref _FrmAfiGrupos, value); } }
            private FrmAfiInformeMINEDUC _FrmAfiInformeMINEDUC;
            public FrmAfiInformeMINEDUC FrmAfiInformeMINEDUC { get { return Crear(ref _FrmAfiInformeMINEDUC); } set { Fijar(ref _FrmAfiInformeMINEDUC, value); } }
            private FrmAfiIngresoActivo _FrmAfiIngresoActivo;
            public FrmAfiIngresoActivo FrmAfiIngresoActivo { get { return Crear(ref _FrmAfiIngresoActivo); } set { Fijar(ref _FrmAfiIngresoActivo, value); } }
            private FrmAfiMovimientos _FrmAfiMovimientos;
            public FrmAfiMovimientos FrmAfiMovimientos { get { return Crear(ref _FrmAfiMovimientos); } set { Fijar(ref _FrmAfiMovimientos, value); } }
            private FrmAfiResponsables _FrmAfiResponsables;
            public FrmAfiResponsables FrmAfiResponsables { get { return Crear(ref _FrmAfiResponsables); } set { Fijar(ref _FrmAfiResponsables, value); } }
            private FrmAfiSubGrupos _FrmAfiSubGrupos;
            public FrmAfiSubGrupos FrmAfiSubGrupos { get { return Crear(ref _FrmAfiSubGrupos); } set { Fijar(ref _FrmAfiSubGrupos, value); } }
            private FrmAfiUbicaciones _FrmAfiUbicaciones;
            public FrmAfiUbicaciones FrmAfiUbicaciones { get { return Crear(ref _FrmAfiUbicaciones); } set { Fijar(ref _FrmAfiUbicaciones, value); } }
            private FrmAnalisis _FrmAnalisis;
            public FrmAnalisis FrmAnalisis { get { return Crear(ref _FrmAnalisis); } set { Fijar(ref _FrmAnalisis, value); } }
            private FrmArchivo1879 _FrmArchivo1879;
            public FrmArchivo1879 FrmArchivo1879 { get { return Crear(ref _FrmArchivo1879); } set { Fijar(ref _FrmArchivo1879, value); } }
            private FrmBalanceGeneral _FrmBalanceGeneral;
            public FrmBalanceGeneral FrmBalanceGeneral { get { return Crear(ref _FrmBalanceGeneral); } set { Fijar(ref _FrmBalanceGeneral, value); } }
            private FrmBancos _FrmBancos;
            public FrmBancos FrmBancos { get { return Crear(ref _FrmBancos); } set { Fijar(ref _FrmBancos, value); } }
            private FrmCentralizacion _FrmCentralizacion;
            public FrmCentralizacion FrmCentralizacion { get { return Crear(ref _FrmCentralizacion); } set { Fijar(ref _FrmCentralizacion, value); } }
            private FrmCentralizacionHonorarios _FrmCentralizacionHonorarios;
            public FrmCentralizacionHonorarios FrmCentralizacionHonorarios { get { return Crear(ref _FrmCentralizacionHonorarios); } set { Fijar(ref _FrmCentralizacionHonorarios, value); } }
            private FrmCentralizacionPagos _FrmCentralizacionPagos;
            public FrmCentralizacionPagos FrmCentralizacionPagos { get { return Crear(ref _FrmCentralizacionPagos); } set { Fijar(ref _FrmCentralizacionPagos, value); } }
            private FrmCertificado1879 _FrmCertificado1879;
            public FrmCertificado1879 FrmCertificado1879 { get { return Crear(ref _FrmCertificado1879); } set { Fijar(ref _FrmCertificado1879, value); } }
            private FrmComprobanteApertura _FrmComprobanteApertura;
            public FrmComprobanteApertura FrmComprobanteApertura { get { return Crear(ref _FrmComprobanteApertura); } set { Fijar(ref _FrmComprobanteApertura, value); } }
            private FrmConteo _FrmConteo;
            public FrmConteo FrmConteo { get { return Crear(ref _FrmConteo); } set { Fijar(ref _FrmConteo, value); } }
            private FrmCuentasCorrientes _FrmCuentasCorrientes;
            public FrmCuentasCorrientes FrmCuentasCorrientes { get { return Crear(ref _FrmCuentasCorrientes); } set { Fijar(ref _FrmCuentasCorrientes, value); } }
            private FrmDirDespacho _FrmDirDespacho;
            public FrmDirDespacho FrmDirDespacho { get { return Crear(ref _FrmDirDespacho); } set { Fijar(ref _FrmDirDespacho, value); } }
            private FrmDiseñaComprobante _FrmDiseñaComprobante;
            public FrmDiseñaComprobante FrmDiseñaComprobante { get { return Crear(ref _FrmDiseñaComprobante); } set { Fijar(ref _FrmDiseñaComprobante, value); } }
            private FrmDiseñadorDocumentos _FrmDiseñadorDocumentos;
            public FrmDiseñadorDocumentos FrmDiseñadorDocumentos { get { return Crear(ref _FrmDiseñadorDocumentos); } set { Fijar(ref _FrmDiseñadorDocumentos, value); } }
            private FrmDocumentoscyv _FrmDocumentoscyv;
            public FrmDocumentoscyv FrmDocumentoscyv { get { return Crear(ref _FrmDocumentoscyv); } set { Fijar(ref _FrmDocumentoscyv, value); } }
            private FrmExportar _FrmExportar;
            public FrmExportar FrmExportar { get { return Crear(ref _FrmExportar); } set { Fijar(ref _FrmExportar, value); } }
            private FrmFactores1879 _FrmFactores1879;
            public FrmFactores1879 FrmFactores1879 { get { return Crear(ref _FrmFactores1879); } set { Fijar(ref _FrmFactores1879, value); } }
            private FrmFoliador _FrmFoliador;
            public FrmFoliador FrmFoliador { get { return Crear(ref _FrmFoliador); } set { Fijar(ref _FrmFoliador, value); } }
            private FrmFoliosUsuario _FrmFoliosUsuario;
            public FrmFoliosUsuario FrmFoliosUsuario { get { return Crear(ref _FrmFoliosUsuario); } set { Fijar(ref _FrmFoliosUsuario, value); } }
            private FrmFormaPago _FrmFormaPago;
            public FrmFormaPago FrmFormaPago { get { return Crear(ref _FrmFormaPago); } set { Fijar(ref _FrmFormaPago, value); } }
            private FrmFormulario43 _FrmFormulario43;
            public FrmFormulario43 FrmFormulario43 { get { return Crear(ref _FrmFormulario43); } set { Fijar(ref _FrmFormulario43, value); } }
            private FrmGeneraDepreciacion _FrmGeneraDepreciacion;
            public FrmGeneraDepreciacion FrmGeneraDepreciacion { get { return Crear(ref _FrmGeneraDepreciacion); } set { Fijar(ref _FrmGeneraDepreciacion, value); } }
            private FrmGruposIfrs _FrmGruposIfrs;
            public FrmGruposIfrs FrmGruposIfrs { get { return Crear(ref _FrmGruposIfrs); } set { Fijar(ref _FrmGruposIfrs, value); } }
            private FrmHonorarios _FrmHonorarios;
            public FrmHonorarios FrmHonorarios { get { return Crear(ref _FrmHonorarios); } set { Fijar(ref _FrmHonorarios, value); } }
            private FrmIfrsInformeResultado _FrmIfrsInformeResultado;
            public FrmIfrsInformeResultado FrmIfrsInformeResultado { get { return Crear(ref _FrmIfrsInformeResultado); } set { Fijar(ref _FrmIfrsInformeResultado, value); } }
            private FrmImpAcepta _FrmImpAcepta;
            public FrmImpAcepta FrmImpAcepta { get { return Crear(ref _FrmImpAcepta); } set { Fijar(ref _FrmImpAcepta, value); } }
            private FrmImpBSOFTSQL _FrmImpBSOFTSQL;
            public FrmImpBSOFTSQL FrmImpBSOFTSQL { get { return Crear(ref _FrmImpBSOFTSQL); } set { Fijar(ref _FrmImpBSOFTSQL, value); } }
            private FrmImpComprobante _FrmImpComprobante;
            public FrmImpComprobante FrmImpComprobante { get { return Crear(ref _FrmImpComprobante); } set { Fijar(ref _FrmImpComprobante, value); } }
            private FrmImpHonorarios _FrmImpHonorarios;
            public FrmImpHonorarios FrmImpHonorarios { get { return Crear(ref _FrmImpHonorarios); } set { Fijar(ref _FrmImpHonorarios, value); } }
            private FrmImpSIINuevo _FrmImpSIINuevo;
            public FrmImpSIINuevo FrmImpSIINuevo { get { return Crear(ref _FrmImpSIINuevo); } set { Fijar(ref _FrmImpSIINuevo, value); } }
            private FrmImpresoras _FrmImpresoras;
            public FrmImpresoras FrmImpresoras { get { return Crear(ref _FrmImpresoras); } set { Fijar(ref _FrmImpresoras, value); } }
            private FrmInfDoctosVencto _FrmInfDoctosVencto;
            public FrmInfDoctosVencto FrmInfDoctosVencto { get { return Crear(ref _FrmInfDoctosVencto); } set { Fijar(ref _FrmInfDoctosVencto, value); } }
            private FrmInfFlujoVencto _FrmInfFlujoVencto;
            public FrmInfFlujoVencto FrmInfFlujoVencto { get { return Crear(ref _FrmInfFlujoVencto); } set { Fijar(ref _FrmInfFlujoVencto, value); } }
            private FrmInformeCtaCtes _FrmInformeCtaCtes;
            public FrmInformeCtaCtes FrmInformeCtaCtes { get { return Crear(ref _FrmInformeCtaCtes); } set { Fijar(ref _FrmInformeCtaCtes, value); } }
            private FrmInformeGestionDeCliente _FrmInformeGestionDeCliente;
            public FrmInformeGestionDeCliente FrmInformeGestionDeCliente { get { return Crear(ref _FrmInformeGestionDeCliente); } set { Fijar(ref _FrmInformeGestionDeCliente, value); } }
            private FrmInformeItem _FrmInformeItem;
            public FrmInformeItem FrmInformeItem { get { return Crear(ref _FrmInformeItem); } set { Fijar(ref _FrmInformeItem, value); } }
            private FrmInformePresupuesto _FrmInformePresupuesto;
            public FrmInformePresupuesto FrmInformePresupuesto { get { return Crear(ref _FrmInformePresupuesto); } set { Fijar(ref _FrmInformePresupuesto, value); } }
            private FrmInformeResultadoAnual _FrmInformeResultadoAnual;
            public FrmInformeResultadoAnual FrmInformeResultadoAnual { get { return Crear(ref _FrmInformeResultadoAnual); } set { Fijar(ref _FrmInformeResultadoAnual, value); } }
            private FrmInformeUnidadItem _FrmInformeUnidadItem;
            public FrmInformeUnidadItem FrmInformeUnidadItem { get { return Crear(ref _FrmInformeUnidadItem); } set { Fijar(ref _FrmInformeUnidadItem, value); } }
            private FrmInformeUnidadNegocio _FrmInformeUnidadNegocio;
            public FrmInformeUnidadNegocio FrmInformeUnidadNegocio { get { return Crear(ref _FrmInformeUnidadNegocio); } set { Fijar(ref _FrmInformeUnidadNegocio, value); } }
            private FrmIngresarBienes _FrmIngresarBienes;
            public FrmIngresarBienes FrmIngresarBienes { get { return Crear(ref _FrmIngresarBienes); } set { Fijar(ref _FrmIngresarBienes, value); } }
            private FrmItem _FrmItem;
            public FrmItem FrmItem { get { return Crear(ref _FrmItem); } set { Fijar(ref _FrmItem, value); } }
            private FrmLibroDiario _FrmLibroDiario;
            public FrmLibroDiario FrmLibroDiario { get { return Crear(ref _FrmLibroDiario); } set { Fijar(ref _FrmLibroDiario, value); } }
            private FrmLibroInventario _FrmLibroInventario;
            public FrmLibroInventario FrmLibroInventario { get { return Crear(ref _FrmLibroInventario); } set { Fijar(ref _FrmLibroInventario, value); } }
            private FrmLibroMayor _FrmLibroMayor;
            public FrmLibroMayor FrmLibroMayor { get { return Crear(ref _FrmLibroMayor); } set { Fijar(ref _FrmLibroMayor, value); } }
            private FrmLibrosElectronico _FrmLibrosElectronico;
            public FrmLibrosElectronico FrmLibrosElectronico { get { return Crear(ref _FrmLibrosElectronico); } set { Fijar(ref _FrmLibrosElectronico, value); } }
            private FrmLibrosMiPyme _FrmLibrosMiPyme;
            public FrmLibrosMiPyme FrmLibrosMiPyme { get { return Crear(ref _FrmLibrosMiPyme); } set { Fijar(ref _FrmLibrosMiPyme, value); } }
            private FrmMenuPrincipal _FrmMenuPrincipal;
            public FrmMenuPrincipal FrmMenuPrincipal { get { return Crear(ref _FrmMenuPrincipal); } set { Fijar(ref _FrmMenuPrincipal, value); } }
            private FrmMonedas _FrmMonedas;
            public FrmMonedas FrmMonedas { get { return Crear(ref _FrmMonedas); } set { Fijar(ref _FrmMonedas, value); } }
            private FrmNotasIfrs _FrmNotasIfrs;
            public FrmNotasIfrs FrmNotasIfrs { get { return Crear(ref _FrmNotasIfrs); } set { Fijar(ref _FrmNotasIfrs, value); } }
            private FrmParametros _FrmParametros;
            public FrmParametros FrmParametros { get { return Crear(ref _FrmParametros); } set { Fijar(ref _FrmParametros, value); } }
            private FrmPerfiles _FrmPerfiles;
            public FrmPerfiles FrmPerfiles { get { return Crear(ref _FrmPerfiles); } set { Fijar(ref _FrmPerfiles, value); } }
            private FrmPlandeCuentas _FrmPlandeCuentas;
            public FrmPlandeCuentas FrmPlandeCuentas { get { return Crear(ref _FrmPlandeCuentas); } set { Fijar(ref _FrmPlandeCuentas, value); } }
            private FrmPresupuestoGrupo _FrmPresupuestoGrupo;
            public FrmPresupuestoGrupo FrmPresupuestoGrupo { get { return Crear(ref _FrmPresupuestoGrupo); } set { Fijar(ref _FrmPresupuestoGrupo, value); } }
            private FrmPresupuestoValores _FrmPresupuestoValores;
            public FrmPresupuestoValores FrmPresupuestoValores { get { return Crear(ref _FrmPresupuestoValores); } set { Fijar(ref _FrmPresupuestoValores, value); } }
            private FrmProveedores _FrmProveedores;
            public FrmProveedores FrmProveedores { get { return Crear(ref _FrmProveedores); } set { Fijar(ref _FrmProveedores, value); } }
            private FrmFormulario29 _FrmFormulario29;
            public FrmFormulario29 FrmFormulario29 { get { return Crear(ref _FrmFormulario29); } set { Fijar(ref _FrmFormulario29, value); } }
            private FrmSucursalesCliente _FrmSucursalesCliente;
            public FrmSucursalesCliente FrmSucursalesCliente { get { return Crear(ref _FrmSucursalesCliente); } set { Fijar(ref _FrmSucursalesCliente, value); } }
            private FrmTipoComprobante _FrmTipoComprobante;
            public FrmTipoComprobante FrmTipoComprobante { get { return Crear(ref _FrmTipoComprobante); } set { Fijar(ref _FrmTipoComprobante, value); } }
            private FrmUnidadNegocio _FrmUnidadNegocio;
            public FrmUnidadNegocio FrmUnidadNegocio { get { return Crear(ref _FrmUnidadNegocio); } set { Fijar(ref _FrmUnidadNegocio, value); } }
            private FrmWait2 _FrmWait2;
            public FrmWait2 FrmWait2 { get { return Crear(ref _FrmWait2); } set { Fijar(ref _FrmWait2, value); } }
            private FrmWait3 _FrmWait3;
            public FrmWait3 FrmWait3 { get { return Crear(ref _FrmWait3); } set { Fijar(ref _FrmWait3, value); } }
            private ayuBienes _ayuBienes;
            public ayuBienes ayuBienes { get { return Crear(ref _ayuBienes); } set { Fijar(ref _ayuBienes, value); } }
            private ayuCentroCosto _ayuCentroCosto;
            public ayuCentroCosto ayuCentroCosto { get { return Crear(ref _ayuCentroCosto); } set { Fijar(ref _ayuCentroCosto, value); } }
            private ayuComprobantes _ayuComprobantes;
            public ayuComprobantes ayuComprobantes { get { return Crear(ref _ayuComprobantes); } set { Fijar(ref _ayuComprobantes, value); } }
            private ayuDocDoctos _ayuDocDoctos;
            public ayuDocDoctos ayuDocDoctos { get { return Crear(ref _ayuDocDoctos); } set { Fijar(ref _ayuDocDoctos, value); } }
            private ayuFondos _ayuFondos;
            public ayuFondos ayuFondos { get { return Crear(ref _ayuFondos); } set { Fijar(ref _ayuFondos, value); } }
            private ayuPlandeCuenta _ayuPlandeCuenta;
            public ayuPlandeCuenta ayuPlandeCuenta { get { return Crear(ref _ayuPlandeCuenta); } set { Fijar(ref _ayuPlandeCuenta, value); } }
            private frmComprobante _frmComprobante;
            public frmComprobante frmComprobante { get { return Crear(ref _frmComprobante); } set { Fijar(ref _frmComprobante, value); } }
            private frmLibroCaja _frmLibroCaja;
            public frmLibroCaja frmLibroCaja { get { return Crear(ref _frmLibroCaja); } set { Fijar(ref _frmLibroCaja, value); } }
        }
    }
}
