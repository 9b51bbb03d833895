namespace Contabilidad
{
    // The designer part of MDIContabilidad, which was lost: the main window of the older program, an MDI
    // container with the menu whose items open the Rango* report forms and the master tables.
    public partial class MDIContabilidad
    {
        private System.ComponentModel.IContainer components = null;
        /// <summary>Permisos de menu: acceso a cada opcion y botones habilitados.</summary>
        private global::Funcion.Funcion sentFuncion = new global::Funcion.Funcion();
        private System.Windows.Forms.MenuStrip MenuStrip1;
        private System.Windows.Forms.ToolStripMenuItem TablasToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem LibrosToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem LibroDeComprasToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem LibroDeVentasToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem VendedorToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem OrdenDeCuentasToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem ImportarPlanComoModeloToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem LibroMayorToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem LibroDiarioToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem ControlDeAsientosToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem LibroDeComprasToolStripMenuItem3;
        private System.Windows.Forms.ToolStripMenuItem LibroComprasMultiIVAToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem LibroComprasTipoDeGastoToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem LibroDeComprasTipoDeGastoToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem SubDiarioLibroDeComprasToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem ControlDeCargaLibroDeComprasToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem LibroCompraMayorCompendioToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem LibroDeVentasToolStripMenuItem3;
        private System.Windows.Forms.ToolStripMenuItem LibroVentasMultiIVAToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem SubDiarioLibroVentasToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem LibroInventarioToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem BalancesToolStripMenuItem;

        public MDIContabilidad()
        {
            InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.MenuStrip1 = new System.Windows.Forms.MenuStrip();
            this.TablasToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.LibrosToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.LibroDeComprasToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.LibroDeVentasToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.VendedorToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.OrdenDeCuentasToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.ImportarPlanComoModeloToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.LibroMayorToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.LibroDiarioToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.ControlDeAsientosToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.LibroDeComprasToolStripMenuItem3 = new System.Windows.Forms.ToolStripMenuItem();
            this.LibroComprasMultiIVAToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.LibroComprasTipoDeGastoToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.LibroDeComprasTipoDeGastoToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.SubDiarioLibroDeComprasToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.ControlDeCargaLibroDeComprasToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.LibroCompraMayorCompendioToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.LibroDeVentasToolStripMenuItem3 = new System.Windows.Forms.ToolStripMenuItem();
            this.LibroVentasMultiIVAToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.SubDiarioLibroVentasToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.LibroInventarioToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.BalancesToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.MenuStrip1.SuspendLayout();
            this.SuspendLayout();
            //
            // MenuStrip1
            //
            this.MenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.TablasToolStripMenuItem, this.LibrosToolStripMenuItem });
            this.MenuStrip1.Location = new System.Drawing.Point(0, 0);
            this.MenuStrip1.Name = "MenuStrip1";
            this.MenuStrip1.Size = new System.Drawing.Size(800, 24);
            this.MenuStrip1.TabIndex = 0;
            //
            // TablasToolStripMenuItem
            //
            this.TablasToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] { this.VendedorToolStripMenuItem, this.OrdenDeCuentasToolStripMenuItem, this.ImportarPlanComoModeloToolStripMenuItem });
            this.TablasToolStripMenuItem.Name = "TablasToolStripMenuItem";
            this.TablasToolStripMenuItem.Text = "&Tablas";
            //
            // LibrosToolStripMenuItem
            //
            this.LibrosToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] { this.LibroMayorToolStripMenuItem, this.LibroDiarioToolStripMenuItem, this.ControlDeAsientosToolStripMenuItem, this.LibroDeComprasToolStripMenuItem, this.LibroDeVentasToolStripMenuItem, this.LibroInventarioToolStripMenuItem, this.BalancesToolStripMenuItem });
            this.LibrosToolStripMenuItem.Name = "LibrosToolStripMenuItem";
            this.LibrosToolStripMenuItem.Text = "&Libros";
            //
            // LibroDeComprasToolStripMenuItem
            //
            this.LibroDeComprasToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] { this.LibroDeComprasToolStripMenuItem3, this.LibroComprasMultiIVAToolStripMenuItem, this.LibroComprasTipoDeGastoToolStripMenuItem, this.LibroDeComprasTipoDeGastoToolStripMenuItem, this.SubDiarioLibroDeComprasToolStripMenuItem, this.ControlDeCargaLibroDeComprasToolStripMenuItem, this.LibroCompraMayorCompendioToolStripMenuItem });
            this.LibroDeComprasToolStripMenuItem.Name = "LibroDeComprasToolStripMenuItem";
            this.LibroDeComprasToolStripMenuItem.Text = "Libro de Compras";
            //
            // LibroDeVentasToolStripMenuItem
            //
            this.LibroDeVentasToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] { this.LibroDeVentasToolStripMenuItem3, this.LibroVentasMultiIVAToolStripMenuItem, this.SubDiarioLibroVentasToolStripMenuItem });
            this.LibroDeVentasToolStripMenuItem.Name = "LibroDeVentasToolStripMenuItem";
            this.LibroDeVentasToolStripMenuItem.Text = "Libro de Ventas";
            //
            // VendedorToolStripMenuItem
            //
            this.VendedorToolStripMenuItem.Name = "VendedorToolStripMenuItem";
            this.VendedorToolStripMenuItem.Text = "Vendedor";
            this.VendedorToolStripMenuItem.Click += new System.EventHandler(this.VendedorToolStripMenuItem_Click);
            //
            // OrdenDeCuentasToolStripMenuItem
            //
            this.OrdenDeCuentasToolStripMenuItem.Name = "OrdenDeCuentasToolStripMenuItem";
            this.OrdenDeCuentasToolStripMenuItem.Text = "Orden de Cuentas";
            this.OrdenDeCuentasToolStripMenuItem.Click += new System.EventHandler(this.OrdenDeCuentasToolStripMenuItem_Click);
            //
            // ImportarPlanComoModeloToolStripMenuItem
            //
            this.ImportarPlanComoModeloToolStripMenuItem.Name = "ImportarPlanComoModeloToolStripMenuItem";
            this.ImportarPlanComoModeloToolStripMenuItem.Text = "Importar Plan como Modelo";
            this.ImportarPlanComoModeloToolStripMenuItem.Click += new System.EventHandler(this.ImportarPlanComoModeloToolStripMenuItem_Click);
            //
            // LibroMayorToolStripMenuItem
            //
            this.LibroMayorToolStripMenuItem.Name = "LibroMayorToolStripMenuItem";
            this.LibroMayorToolStripMenuItem.Text = "Libro Mayor";
            this.LibroMayorToolStripMenuItem.Click += new System.EventHandler(this.LibroMayorToolStripMenuItem_Click);
            //
            // LibroDiarioToolStripMenuItem
            //
            this.LibroDiarioToolStripMenuItem.Name = "LibroDiarioToolStripMenuItem";
            this.LibroDiarioToolStripMenuItem.Text = "Libro Diario";
            this.LibroDiarioToolStripMenuItem.Click += new System.EventHandler(this.LibroDiarioToolStripMenuItem_Click);
            //
            // ControlDeAsientosToolStripMenuItem
            //
            this.ControlDeAsientosToolStripMenuItem.Name = "ControlDeAsientosToolStripMenuItem";
            this.ControlDeAsientosToolStripMenuItem.Text = "Control de Asientos";
            this.ControlDeAsientosToolStripMenuItem.Click += new System.EventHandler(this.ControlDeAsientosToolStripMenuItem_Click);
            //
            // LibroDeComprasToolStripMenuItem3
            //
            this.LibroDeComprasToolStripMenuItem3.Name = "LibroDeComprasToolStripMenuItem3";
            this.LibroDeComprasToolStripMenuItem3.Text = "Libro de Compras";
            this.LibroDeComprasToolStripMenuItem3.Click += new System.EventHandler(this.LibroDeComprasToolStripMenuItem3_Click);
            //
            // LibroComprasMultiIVAToolStripMenuItem
            //
            this.LibroComprasMultiIVAToolStripMenuItem.Name = "LibroComprasMultiIVAToolStripMenuItem";
            this.LibroComprasMultiIVAToolStripMenuItem.Text = "Libro Compras Multi IVA";
            this.LibroComprasMultiIVAToolStripMenuItem.Click += new System.EventHandler(this.LibroComprasMultiIVAToolStripMenuItem_Click);
            //
            // LibroComprasTipoDeGastoToolStripMenuItem
            //
            this.LibroComprasTipoDeGastoToolStripMenuItem.Name = "LibroComprasTipoDeGastoToolStripMenuItem";
            this.LibroComprasTipoDeGastoToolStripMenuItem.Text = "Libro Compras Tipo de Gasto";
            this.LibroComprasTipoDeGastoToolStripMenuItem.Click += new System.EventHandler(this.LibroComprasTipoDeGastoToolStripMenuItem_Click);
            //
            // LibroDeComprasTipoDeGastoToolStripMenuItem
            //
            this.LibroDeComprasTipoDeGastoToolStripMenuItem.Name = "LibroDeComprasTipoDeGastoToolStripMenuItem";
            this.LibroDeComprasTipoDeGastoToolStripMenuItem.Text = "Libro de Compras Tipo de Gasto";
            this.LibroDeComprasTipoDeGastoToolStripMenuItem.Click += new System.EventHandler(this.LibroDeComprasTipoDeGastoToolStripMenuItem_Click);
            //
            // SubDiarioLibroDeComprasToolStripMenuItem
            //
            this.SubDiarioLibroDeComprasToolStripMenuItem.Name = "SubDiarioLibroDeComprasToolStripMenuItem";
            this.SubDiarioLibroDeComprasToolStripMenuItem.Text = "SubDiario Libro de Compras";
            this.SubDiarioLibroDeComprasToolStripMenuItem.Click += new System.EventHandler(this.SubDiarioLibroDeComprasToolStripMenuItem_Click);
            //
            // ControlDeCargaLibroDeComprasToolStripMenuItem
            //
            this.ControlDeCargaLibroDeComprasToolStripMenuItem.Name = "ControlDeCargaLibroDeComprasToolStripMenuItem";
            this.ControlDeCargaLibroDeComprasToolStripMenuItem.Text = "Control de Carga Libro de Compras";
            this.ControlDeCargaLibroDeComprasToolStripMenuItem.Click += new System.EventHandler(this.ControlDeCargaLibroDeComprasToolStripMenuItem_Click);
            //
            // LibroCompraMayorCompendioToolStripMenuItem
            //
            this.LibroCompraMayorCompendioToolStripMenuItem.Name = "LibroCompraMayorCompendioToolStripMenuItem";
            this.LibroCompraMayorCompendioToolStripMenuItem.Text = "Libro Compra Mayor Compendio";
            this.LibroCompraMayorCompendioToolStripMenuItem.Click += new System.EventHandler(this.LibroCompraMayorCompendioToolStripMenuItem_Click);
            //
            // LibroDeVentasToolStripMenuItem3
            //
            this.LibroDeVentasToolStripMenuItem3.Name = "LibroDeVentasToolStripMenuItem3";
            this.LibroDeVentasToolStripMenuItem3.Text = "Libro de Ventas";
            this.LibroDeVentasToolStripMenuItem3.Click += new System.EventHandler(this.LibroDeVentasToolStripMenuItem3_Click);
            //
            // LibroVentasMultiIVAToolStripMenuItem
            //
            this.LibroVentasMultiIVAToolStripMenuItem.Name = "LibroVentasMultiIVAToolStripMenuItem";
            this.LibroVentasMultiIVAToolStripMenuItem.Text = "Libro Ventas Multi IVA";
            this.LibroVentasMultiIVAToolStripMenuItem.Click += new System.EventHandler(this.LibroVentasMultiIVAToolStripMenuItem_Click);
            //
            // SubDiarioLibroVentasToolStripMenuItem
            //
            this.SubDiarioLibroVentasToolStripMenuItem.Name = "SubDiarioLibroVentasToolStripMenuItem";
            this.SubDiarioLibroVentasToolStripMenuItem.Text = "SubDiario Libro Ventas";
            this.SubDiarioLibroVentasToolStripMenuItem.Click += new System.EventHandler(this.SubDiarioLibroVentasToolStripMenuItem_Click);
            //
            // LibroInventarioToolStripMenuItem
            //
            this.LibroInventarioToolStripMenuItem.Name = "LibroInventarioToolStripMenuItem";
            this.LibroInventarioToolStripMenuItem.Text = "Libro Inventario";
            this.LibroInventarioToolStripMenuItem.Click += new System.EventHandler(this.LibroInventarioToolStripMenuItem_Click);
            //
            // BalancesToolStripMenuItem
            //
            this.BalancesToolStripMenuItem.Name = "BalancesToolStripMenuItem";
            this.BalancesToolStripMenuItem.Text = "Balances";
            this.BalancesToolStripMenuItem.Click += new System.EventHandler(this.BalancesToolStripMenuItem_Click);
            //
            // MDIContabilidad
            //
            this.ClientSize = new System.Drawing.Size(800, 600);
            this.Controls.Add(this.MenuStrip1);
            this.IsMdiContainer = true;
            this.MainMenuStrip = this.MenuStrip1;
            this.Name = "MDIContabilidad";
            this.Text = "Contabilidad";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.MenuStrip1.ResumeLayout(false);
            this.MenuStrip1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
