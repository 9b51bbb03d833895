namespace Contabilidad
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using DevComponents.DotNetBar;
    using DevComponents.Editors;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;

    public partial class FrmMenuPrincipal : Office2007RibbonForm
    {
        internal virtual GalleryContainer GalleryContainer2
        {
            get => this._GalleryContainer2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._GalleryContainer2 = value;
        }


        internal virtual LabelItem LabelItem1
        {
            get => this._LabelItem1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._LabelItem1 = value;
        }


        internal virtual RibbonControl RibbonControl1
        {
            get => this._RibbonControl1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._RibbonControl1 = value;
        }


        internal virtual RibbonPanel RibbonPanel1
        {
            get => this._RibbonPanel1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._RibbonPanel1 = value;
        }


        internal virtual RibbonTabItem Tablas5
        {
            get => this._Tablas5;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._Tablas5 = value;
        }


        internal virtual RibbonPanel RibbonPanel7
        {
            get => this._RibbonPanel7;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._RibbonPanel7 = value;
        }


        internal virtual RibbonPanel RibbonPanel4
        {
            get => this._RibbonPanel4;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._RibbonPanel4 = value;
        }


        internal virtual RibbonTabItem ItemMovimientos
        {
            get => this._ItemMovimientos;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._ItemMovimientos = value;
        }


        internal virtual RibbonTabItem Herramientas6
        {
            get => this._Herramientas6;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._Herramientas6 = value;
        }


        internal virtual Bar Bar1
        {
            get => this._Bar1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._Bar1 = value;
        }


        internal virtual LabelItem LabelItem2
        {
            get => this._LabelItem2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._LabelItem2 = value;
        }


        internal virtual LabelItem LabelItem3
        {
            get => this._LabelItem3;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._LabelItem3 = value;
        }


        internal virtual ContextMenuStrip ContextMenuStrip1
        {
            get => this._ContextMenuStrip1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._ContextMenuStrip1 = value;
        }


        internal virtual ToolStripMenuItem AbrirEnNuevaVentanaToolStripMenuItem
        {
            get => this._AbrirEnNuevaVentanaToolStripMenuItem;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = AbrirEnNuevaVentanaToolStripMenuItem_Click;
                ToolStripMenuItem abrirEnNuevaVentanaToolStripMenuItem = this._AbrirEnNuevaVentanaToolStripMenuItem;
                if (abrirEnNuevaVentanaToolStripMenuItem != null)
                    abrirEnNuevaVentanaToolStripMenuItem.Click -= value2;
                this._AbrirEnNuevaVentanaToolStripMenuItem = value;
                abrirEnNuevaVentanaToolStripMenuItem = this._AbrirEnNuevaVentanaToolStripMenuItem;
                if (abrirEnNuevaVentanaToolStripMenuItem != null)
                    abrirEnNuevaVentanaToolStripMenuItem.Click += value2;
            }
        }


        internal virtual LabelItem LabelItem4
        {
            get => this._LabelItem4;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._LabelItem4 = value;
        }


        internal virtual LabelItem LabelItem5
        {
            get => this._LabelItem5;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._LabelItem5 = value;
        }


        internal virtual LabelItem LabelItem6
        {
            get => this._LabelItem6;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._LabelItem6 = value;
        }


        internal virtual ButtonItem bd_OFF
        {
            get => this._bd_OFF;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._bd_OFF = value;
        }


        internal virtual ButtonItem bd_ON
        {
            get => this._bd_ON;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._bd_ON = value;
        }


        internal virtual ContextMenuStrip MenuNotificacion
        {
            get => this._MenuNotificacion;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._MenuNotificacion = value;
        }


        internal virtual ToolStripSeparator ToolStripSeparator1
        {
            get => this._ToolStripSeparator1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._ToolStripSeparator1 = value;
        }


        internal virtual ToolStripMenuItem MostrarSistemaToolStripMenuItem
        {
            get => this._MostrarSistemaToolStripMenuItem;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._MostrarSistemaToolStripMenuItem = value;
        }


        internal virtual ToolStripMenuItem CerrarSistemaToolStripMenuItem
        {
            get => this._CerrarSistemaToolStripMenuItem;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._CerrarSistemaToolStripMenuItem = value;
        }


        internal virtual ToolStripMenuItem SoporteToolStripMenuItem
        {
            get => this._SoporteToolStripMenuItem;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._SoporteToolStripMenuItem = value;
        }


        internal virtual ToolStripMenuItem AcercaDeToolStripMenuItem
        {
            get => this._AcercaDeToolStripMenuItem;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._AcercaDeToolStripMenuItem = value;
        }


        internal virtual ToolStripMenuItem ToolStripMenuItem1
        {
            get => this._ToolStripMenuItem1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._ToolStripMenuItem1 = value;
        }


        internal virtual System.ComponentModel.BackgroundWorker BackgroundWorkerInicio
        {
            get => this._BackgroundWorkerInicio;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.ComponentModel.DoWorkEventHandler value2 = BackgroundWorker_DoWork;
                System.ComponentModel.BackgroundWorker backgroundWorkerInicio = this._BackgroundWorkerInicio;
                if (backgroundWorkerInicio != null)
                {
                    backgroundWorkerInicio.DoWork -= value2;
                }

                this._BackgroundWorkerInicio = value;
                backgroundWorkerInicio = this._BackgroundWorkerInicio;
                if (backgroundWorkerInicio != null)
                {
                    backgroundWorkerInicio.DoWork += value2;
                }
            }
        }


        internal virtual System.ComponentModel.BackgroundWorker BackgroundWorkerSensor
        {
            get => this._BackgroundWorkerSensor;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.ComponentModel.DoWorkEventHandler value2 = BackgroundWorkerSensor_DoWork;
                System.ComponentModel.ProgressChangedEventHandler value3 = BackgroundWorkerSensor_ProgressChanged;
                System.ComponentModel.BackgroundWorker backgroundWorkerSensor = this._BackgroundWorkerSensor;
                if (backgroundWorkerSensor != null)
                {
                    backgroundWorkerSensor.DoWork -= value2;
                    backgroundWorkerSensor.ProgressChanged -= value3;
                }

                this._BackgroundWorkerSensor = value;
                backgroundWorkerSensor = this._BackgroundWorkerSensor;
                if (backgroundWorkerSensor != null)
                {
                    backgroundWorkerSensor.DoWork += value2;
                    backgroundWorkerSensor.ProgressChanged += value3;
                }
            }
        }


        internal virtual Office2007StartButton Office2007StartButton1
        {
            get => this._Office2007StartButton1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = Office2007StartButton1_Click;
                Office2007StartButton office2007StartButton = this._Office2007StartButton1;
                if (office2007StartButton != null)
                    office2007StartButton.Click -= value2;
                this._Office2007StartButton1 = value;
                office2007StartButton = this._Office2007StartButton1;
                if (office2007StartButton != null)
                    office2007StartButton.Click += value2;
            }
        }


        internal virtual SuperTabControl SuperTabControl1
        {
            get => this._SuperTabControl1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler<SuperTabStripSelectedTabChangedEventArgs> value2 = SuperTabControl1_SelectedTabChanged;
                SuperTabControl superTabControl = this._SuperTabControl1;
                if (superTabControl != null)
                    superTabControl.SelectedTabChanged -= value2;
                this._SuperTabControl1 = value;
                superTabControl = this._SuperTabControl1;
                if (superTabControl != null)
                    superTabControl.SelectedTabChanged += value2;
            }
        }


        internal virtual SuperTabItem SuperTabItem1
        {
            get => this._SuperTabItem1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._SuperTabItem1 = value;
        }


        internal virtual SuperTabItem SuperTabItem2
        {
            get => this._SuperTabItem2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._SuperTabItem2 = value;
        }


        internal virtual SuperTabItem SuperTabItemSol
        {
            get => this._SuperTabItemSol;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._SuperTabItemSol = value;
        }


        internal virtual RibbonPanel RibbonPanel2
        {
            get => this._RibbonPanel2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._RibbonPanel2 = value;
        }


        internal virtual RibbonTabItem ItemComprasyVenta
        {
            get => this._ItemComprasyVenta;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._ItemComprasyVenta = value;
        }


        internal virtual RibbonBar RibbonBar17
        {
            get => this._RibbonBar17;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._RibbonBar17 = value;
        }


        internal virtual ButtonItem BtnIngresoComprasVentas
        {
            get => this._BtnIngresoComprasVentas;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = ButtonItem26_Click_1;
                MouseEventHandler value3 = ButtonItem26_MouseDown;
                ButtonItem btnIngresoComprasVentas = this._BtnIngresoComprasVentas;
                if (btnIngresoComprasVentas != null)
                {
                    btnIngresoComprasVentas.Click -= value2;
                    btnIngresoComprasVentas.MouseDown -= value3;
                }

                this._BtnIngresoComprasVentas = value;
                btnIngresoComprasVentas = this._BtnIngresoComprasVentas;
                if (btnIngresoComprasVentas != null)
                {
                    btnIngresoComprasVentas.Click += value2;
                    btnIngresoComprasVentas.MouseDown += value3;
                }
            }
        }


        internal virtual ItemContainer ItemContainer4
        {
            get => this._ItemContainer4;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._ItemContainer4 = value;
        }


        internal virtual ButtonItem BtnCyV_DetallesCuentas
        {
            get => this._BtnCyV_DetallesCuentas;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = btnCyV_DetallesCuentas_Click;
                ButtonItem btnCyV_DetallesCuentas = this._BtnCyV_DetallesCuentas;
                if (btnCyV_DetallesCuentas != null)
                    btnCyV_DetallesCuentas.Click -= value2;
                this._BtnCyV_DetallesCuentas = value;
                btnCyV_DetallesCuentas = this._BtnCyV_DetallesCuentas;
                if (btnCyV_DetallesCuentas != null)
                    btnCyV_DetallesCuentas.Click += value2;
            }
        }


        internal virtual ButtonItem BtnGrillaCompras
        {
            get => this._BtnGrillaCompras;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = ButtonItem21_Click;
                ButtonItem btnGrillaCompras = this._BtnGrillaCompras;
                if (btnGrillaCompras != null)
                    btnGrillaCompras.Click -= value2;
                this._BtnGrillaCompras = value;
                btnGrillaCompras = this._BtnGrillaCompras;
                if (btnGrillaCompras != null)
                    btnGrillaCompras.Click += value2;
            }
        }


        internal virtual ButtonItem BtnGrillaVentas
        {
            get => this._BtnGrillaVentas;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = ButtonItem19_Click_1;
                ButtonItem btnGrillaVentas = this._BtnGrillaVentas;
                if (btnGrillaVentas != null)
                    btnGrillaVentas.Click -= value2;
                this._BtnGrillaVentas = value;
                btnGrillaVentas = this._BtnGrillaVentas;
                if (btnGrillaVentas != null)
                    btnGrillaVentas.Click += value2;
            }
        }


        internal virtual RibbonBar RibbonBar9
        {
            get => this._RibbonBar9;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._RibbonBar9 = value;
        }


        internal virtual ButtonItem ButtonItem36
        {
            get => this._ButtonItem36;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = ButtonItem36_Click;
                ButtonItem buttonItem = this._ButtonItem36;
                if (buttonItem != null)
                    buttonItem.Click -= value2;
                this._ButtonItem36 = value;
                buttonItem = this._ButtonItem36;
                if (buttonItem != null)
                    buttonItem.Click += value2;
            }
        }


        internal virtual ButtonItem BtnLibroVentas
        {
            get => this._BtnLibroVentas;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = ButtonItem31_Click_1;
                EventHandler value3 = BtnLibroVentas_MouseHover;
                ButtonItem btnLibroVentas = this._BtnLibroVentas;
                if (btnLibroVentas != null)
                {
                    btnLibroVentas.Click -= value2;
                    btnLibroVentas.MouseHover -= value3;
                }

                this._BtnLibroVentas = value;
                btnLibroVentas = this._BtnLibroVentas;
                if (btnLibroVentas != null)
                {
                    btnLibroVentas.Click += value2;
                    btnLibroVentas.MouseHover += value3;
                }
            }
        }


        internal virtual ButtonItem BtnGeneraInfoElectronica
        {
            get => this._BtnGeneraInfoElectronica;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = ButtonItem53_Click;
                ButtonItem btnGeneraInfoElectronica = this._BtnGeneraInfoElectronica;
                if (btnGeneraInfoElectronica != null)
                    btnGeneraInfoElectronica.Click -= value2;
                this._BtnGeneraInfoElectronica = value;
                btnGeneraInfoElectronica = this._BtnGeneraInfoElectronica;
                if (btnGeneraInfoElectronica != null)
                    btnGeneraInfoElectronica.Click += value2;
            }
        }


        internal virtual ComboItem ComboItem1
        {
            get => this._ComboItem1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._ComboItem1 = value;
        }


        internal virtual RibbonPanel RibbonPanel3
        {
            get => this._RibbonPanel3;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._RibbonPanel3 = value;
        }


        internal virtual RibbonTabItem RibbonTabItem2
        {
            get => this._RibbonTabItem2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._RibbonTabItem2 = value;
        }


        internal virtual RibbonBar RibbonBar10
        {
            get => this._RibbonBar10;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._RibbonBar10 = value;
        }


        internal virtual ButtonItem BtnIngresoPresupuesto
        {
            get => this._BtnIngresoPresupuesto;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = BtnIngresoPresupuesto_Click;
                ButtonItem btnIngresoPresupuesto = this._BtnIngresoPresupuesto;
                if (btnIngresoPresupuesto != null)
                    btnIngresoPresupuesto.Click -= value2;
                this._BtnIngresoPresupuesto = value;
                btnIngresoPresupuesto = this._BtnIngresoPresupuesto;
                if (btnIngresoPresupuesto != null)
                    btnIngresoPresupuesto.Click += value2;
            }
        }


        internal virtual ItemContainer ItemContainer6
        {
            get => this._ItemContainer6;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._ItemContainer6 = value;
        }


        internal virtual ButtonItem BtnCuentasPresupuestarias
        {
            get => this._BtnCuentasPresupuestarias;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = BtnCuentasPresupuestarias_Click;
                ButtonItem btnCuentasPresupuestarias = this._BtnCuentasPresupuestarias;
                if (btnCuentasPresupuestarias != null)
                    btnCuentasPresupuestarias.Click -= value2;
                this._BtnCuentasPresupuestarias = value;
                btnCuentasPresupuestarias = this._BtnCuentasPresupuestarias;
                if (btnCuentasPresupuestarias != null)
                    btnCuentasPresupuestarias.Click += value2;
            }
        }


        internal virtual ButtonItem BtnIngresoFactores
        {
            get => this._BtnIngresoFactores;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._BtnIngresoFactores = value;
        }


        internal virtual ButtonItem BtnInportarPresupuesto
        {
            get => this._BtnInportarPresupuesto;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._BtnInportarPresupuesto = value;
        }


        internal virtual RibbonBar RibbonBar16
        {
            get => this._RibbonBar16;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._RibbonBar16 = value;
        }


        internal virtual ButtonItem BtnInformePresupuestoAnual
        {
            get => this._BtnInformePresupuestoAnual;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value2 = BtnInformePresupuestoAnual_Click;
                ButtonItem btnInformePresupuestoAnual = this._BtnInformePresupuestoAnual;
                if (btnInformePresupuestoAnual != null)
                    btnInformePresupuestoAnual.Click -= value2;
                this._BtnInformePresupuestoAnual = value;
                btnInformePresupuestoAnual = this._BtnInformePresupuestoAnual;
                if (btnInformePresupuestoAnual != null)
                    btnInformePresupuestoAnual.Click += value2;
            }
        }


        internal virtual ButtonItem BtneGraficoAnual
        {
            get => this._BtneGraficoAnual;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => this._BtneGraficoAnual = value;
        }
    }
}
