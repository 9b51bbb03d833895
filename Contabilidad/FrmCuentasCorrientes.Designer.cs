namespace Contabilidad
{
    partial class FrmCuentasCorrientes : DevComponents.DotNetBar.Office2007RibbonForm
    {
        public FrmCuentasCorrientes()
        {
            this.Load += new System.EventHandler(FrmProveedores_Load);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(FrmClientes_FormClosed);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(FrmClientes_FormClosing);
            oConexion = new ClsConexion();
            clsUtiles = new ClsUtiles();
            nuevo = true;
            tipo = 1;
            unPanama = new ClsPanama(MdlVariables.StrCon);
            tipoCliente = new System.Collections.Generic.Dictionary<int, string>();
            cultura = System.Globalization.CultureInfo.CurrentCulture;
            pais = cultura.EnglishName;
            txtrutCliente_L = MdlVariables.txtrutCliente_G;
            txtdircte_L = MdlVariables.txtdircte_G;
            txtfoncte_L = MdlVariables.txtfoncte_G;
            txtfaxcte_L = MdlVariables.txtfaxcte_G;
            txtciudad_L = MdlVariables.txtCiudad_G;
            cmbregcte_L = MdlVariables.cmbregcte_G;
            cmbciucte_L = MdlVariables.cmbciucte_G;
            cmbcomcte_L = MdlVariables.cmbcomcte_G;
            txtrutCliente_A = MdlVariables.txtrutCliente_G;
            InitializeComponent();
            EnlazarEventos();
        }

        /// Clean up any resources being used.
        [System.Diagnostics.DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            if( disposing && components != null)
            {
                components.Dispose();
            }

            base.Dispose( disposing );
        }
    }
}
