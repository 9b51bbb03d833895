using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Contabilidad
{
    [DesignerGenerated()]
    public partial class FrmMenuPrincipal : DevComponents.DotNetBar.Office2007RibbonForm
    {
        internal virtual LabelX LabelX8 { get; set; }

        internal virtual CheckBox CheckBox1 { get; set; }

        internal virtual PrintDialog PrintDialog1 { get; set; }

        internal virtual DevComponents.DotNetBar.RibbonPanel RibbonPanel6 { get; set; }

        internal virtual DevComponents.DotNetBar.RibbonBar RibbonBarHonorarios { get; set; }

        internal virtual ButtonItem BtnIngresoHonorarios
        {
            get
            {
                return _BtnIngresoHonorarios;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.ButtonItem3_Click_2);
                if (this._BtnIngresoHonorarios != null)
                {
                    this._BtnIngresoHonorarios.Click -= value1;
                }

                this._BtnIngresoHonorarios = value;
                if (this._BtnIngresoHonorarios != null)
                {
                    this._BtnIngresoHonorarios.Click += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.RibbonTabItem RibbonTabItemHonorarios { get; set; }

        internal virtual ButtonItem BtnInformeDoctosporVencimiento
        {
            get
            {
                return _BtnInformeDoctosporVencimiento;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.ButtonItem4_Click_2);
                if (this._BtnInformeDoctosporVencimiento != null)
                {
                    this._BtnInformeDoctosporVencimiento.Click -= value1;
                }

                this._BtnInformeDoctosporVencimiento = value;
                if (this._BtnInformeDoctosporVencimiento != null)
                {
                    this._BtnInformeDoctosporVencimiento.Click += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.SuperTabControlPanel SuperTabControlPanel2 { get; set; }

        internal virtual DevComponents.DotNetBar.Controls.DataGridViewX DgvListadoHonorarios
        {
            get
            {
                return _DgvListadoHonorarios;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                DataGridViewCellEventHandler value1 = new DataGridViewCellEventHandler(this.DgvListadoHonorarios_CellDoubleClick);
                if (this._DgvListadoHonorarios != null)
                {
                    this._DgvListadoHonorarios.CellDoubleClick -= value1;
                }

                this._DgvListadoHonorarios = value;
                if (this._DgvListadoHonorarios != null)
                {
                    this._DgvListadoHonorarios.CellDoubleClick += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel5 { get; set; }

        internal virtual LabelX LabelX9 { get; set; }

        internal virtual System.Windows.Forms.TextBox TxtRetencion { get; set; }

        internal virtual LabelX LabelX10 { get; set; }

        internal virtual System.Windows.Forms.TextBox TxtBruto { get; set; }

        internal virtual LabelX LabelX14 { get; set; }

        internal virtual System.Windows.Forms.TextBox TxtLiquido { get; set; }

        internal virtual LabelX LblnfoHonorarios { get; set; }

        internal virtual ButtonX ButtonX2 { get; set; }

        public virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel6 { get; set; }

        internal virtual System.Windows.Forms.ComboBox CmbUnidadHon
        {
            get
            {
                return _CmbUnidadHon;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.CmbUnidadHon_SelectedIndexChanged);
                KeyEventHandler value2 = new KeyEventHandler(this.CmbUnidadHon_KeyDown);
                if (this._CmbUnidadHon != null)
                {
                    this._CmbUnidadHon.SelectedIndexChanged -= value1;
                    this._CmbUnidadHon.KeyDown -= value2;
                }

                this._CmbUnidadHon = value;
                if (this._CmbUnidadHon != null)
                {
                    this._CmbUnidadHon.SelectedIndexChanged += value1;
                    this._CmbUnidadHon.KeyDown += value2;
                }
            }
        }

        internal virtual LabelX LabelX16 { get; set; }

        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX CheckTodosHon
        {
            get
            {
                return _CheckTodosHon;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.CheckConHon_CheckedChanged);
                if (this._CheckTodosHon != null)
                {
                    this._CheckTodosHon.CheckedChanged -= value1;
                }

                this._CheckTodosHon = value;
                if (this._CheckTodosHon != null)
                {
                    this._CheckTodosHon.CheckedChanged += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX CheckNoConHon
        {
            get
            {
                return _CheckNoConHon;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.CheckNoConHon_CheckedChanged);
                if (this._CheckNoConHon != null)
                {
                    this._CheckNoConHon.CheckedChanged -= value1;
                }

                this._CheckNoConHon = value;
                if (this._CheckNoConHon != null)
                {
                    this._CheckNoConHon.CheckedChanged += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX CheckFechaHon
        {
            get
            {
                return _CheckFechaHon;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.CheckFechaHon_CheckedChanged);
                if (this._CheckFechaHon != null)
                {
                    this._CheckFechaHon.CheckedChanged -= value1;
                }

                this._CheckFechaHon = value;
                if (this._CheckFechaHon != null)
                {
                    this._CheckFechaHon.CheckedChanged += value1;
                }
            }
        }

        internal virtual DateTimePicker dtpFecfinHon { get; set; }

        internal virtual DateTimePicker dtpFecIniHon { get; set; }

        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX CheckConHon
        {
            get
            {
                return _CheckConHon;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.CheckTodosCon_CheckedChanged);
                if (this._CheckConHon != null)
                {
                    this._CheckConHon.CheckedChanged -= value1;
                }

                this._CheckConHon = value;
                if (this._CheckConHon != null)
                {
                    this._CheckConHon.CheckedChanged += value1;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label1 { get; set; }

        internal virtual DevComponents.Editors.IntegerInput TxtPeriodoHon
        {
            get
            {
                return _TxtPeriodoHon;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.TxtPeriodoHon_ValueChanged);
                if (this._TxtPeriodoHon != null)
                {
                    this._TxtPeriodoHon.ValueChanged -= value1;
                }

                this._TxtPeriodoHon = value;
                if (this._TxtPeriodoHon != null)
                {
                    this._TxtPeriodoHon.ValueChanged += value1;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label3 { get; set; }

        internal virtual System.Windows.Forms.ComboBox CmbMesHon
        {
            get
            {
                return _CmbMesHon;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.CmbMesHon_SelectedIndexChanged);
                if (this._CmbMesHon != null)
                {
                    this._CmbMesHon.SelectedIndexChanged -= value1;
                }

                this._CmbMesHon = value;
                if (this._CmbMesHon != null)
                {
                    this._CmbMesHon.SelectedIndexChanged += value1;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label5 { get; set; }

        internal virtual ButtonX ButtonX6
        {
            get
            {
                return _ButtonX6;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.ButtonX6_Click);
                if (this._ButtonX6 != null)
                {
                    this._ButtonX6.Click -= value1;
                }

                this._ButtonX6 = value;
                if (this._ButtonX6 != null)
                {
                    this._ButtonX6.Click += value1;
                }
            }
        }

        internal virtual ButtonX ButtonX7
        {
            get
            {
                return _ButtonX7;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.ButtonX7_Click);
                if (this._ButtonX7 != null)
                {
                    this._ButtonX7.Click -= value1;
                }

                this._ButtonX7 = value;
                if (this._ButtonX7 != null)
                {
                    this._ButtonX7.Click += value1;
                }
            }
        }

        internal virtual ButtonX ButtonX8
        {
            get
            {
                return _ButtonX8;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.ButtonX8_Click);
                if (this._ButtonX8 != null)
                {
                    this._ButtonX8.Click -= value1;
                }

                this._ButtonX8 = value;
                if (this._ButtonX8 != null)
                {
                    this._ButtonX8.Click += value1;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.SuperTabItem SuperTabItemHonorarios { get; set; }

        internal virtual ButtonItem BtnListadoHonorarios
        {
            get
            {
                return _BtnListadoHonorarios;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.ButtonItem7_Click_1);
                if (this._BtnListadoHonorarios != null)
                {
                    this._BtnListadoHonorarios.Click -= value1;
                }

                this._BtnListadoHonorarios = value;
                if (this._BtnListadoHonorarios != null)
                {
                    this._BtnListadoHonorarios.Click += value1;
                }
            }
        }

        internal virtual ButtonItem BtnResultadoAnual
        {
            get
            {
                return _BtnResultadoAnual;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.BtnResultadoAnual_Click);
                if (this._BtnResultadoAnual != null)
                {
                    this._BtnResultadoAnual.Click -= value1;
                }

                this._BtnResultadoAnual = value;
                if (this._BtnResultadoAnual != null)
                {
                    this._BtnResultadoAnual.Click += value1;
                }
            }
        }

        internal virtual ButtonItem BtnFlujoVencimiento
        {
            get
            {
                return _BtnFlujoVencimiento;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.ButtonItem1_Click_2);
                if (this._BtnFlujoVencimiento != null)
                {
                    this._BtnFlujoVencimiento.Click -= value1;
                }

                this._BtnFlujoVencimiento = value;
                if (this._BtnFlujoVencimiento != null)
                {
                    this._BtnFlujoVencimiento.Click += value1;
                }
            }
        }

        internal virtual ButtonItem BtnLibroCompraMiPyme
        {
            get
            {
                return _BtnLibroCompraMiPyme;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.ButtonItem1_Click_3);
                if (this._BtnLibroCompraMiPyme != null)
                {
                    this._BtnLibroCompraMiPyme.Click -= value1;
                }

                this._BtnLibroCompraMiPyme = value;
                if (this._BtnLibroCompraMiPyme != null)
                {
                    this._BtnLibroCompraMiPyme.Click += value1;
                }
            }
        }

        internal virtual LabelX LabelX12 { get; set; }

        internal virtual System.Windows.Forms.TextBox TotalRetenido { get; set; }

        internal virtual LabelX LabelX11 { get; set; }

        internal virtual System.Windows.Forms.TextBox TotalNorecuperable { get; set; }

        internal virtual LabelX Sucursal { get; set; }

        internal virtual System.Windows.Forms.ComboBox CmbCodSuc { get; set; }

        internal virtual System.Windows.Forms.ComboBox CmbClasificacion
        {
            get
            {
                return _CmbClasificacion;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.CmbClasificacion_SelectedIndexChanged);
                KeyEventHandler value2 = new KeyEventHandler(this.CmbClasificacion_KeyDown);
                if (this._CmbClasificacion != null)
                {
                    this._CmbClasificacion.SelectedIndexChanged -= value1;
                    this._CmbClasificacion.KeyDown -= value2;
                }

                this._CmbClasificacion = value;
                if (this._CmbClasificacion != null)
                {
                    this._CmbClasificacion.SelectedIndexChanged += value1;
                    this._CmbClasificacion.KeyDown += value2;
                }
            }
        }

        internal virtual LabelX LabelX13 { get; set; }

        internal virtual DevComponents.DotNetBar.RibbonBar RibbonBar3 { get; set; }

        internal virtual DevComponents.DotNetBar.RibbonBar RibbonBar8 { get; set; }

        internal virtual ButtonItem BtnContabilizacionHonorarios
        {
            get
            {
                return _BtnContabilizacionHonorarios;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.BtnContabilizaciónHonorarios_Click);
                if (this._BtnContabilizacionHonorarios != null)
                {
                    this._BtnContabilizacionHonorarios.Click -= value1;
                }

                this._BtnContabilizacionHonorarios = value;
                if (this._BtnContabilizacionHonorarios != null)
                {
                    this._BtnContabilizacionHonorarios.Click += value1;
                }
            }
        }

        internal virtual ButtonItem BtnLibroHonorarios
        {
            get
            {
                return _BtnLibroHonorarios;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.BtnLibroHonorarios_Click);
                if (this._BtnLibroHonorarios != null)
                {
                    this._BtnLibroHonorarios.Click -= value1;
                }

                this._BtnLibroHonorarios = value;
                if (this._BtnLibroHonorarios != null)
                {
                    this._BtnLibroHonorarios.Click += value1;
                }
            }
        }

        internal virtual LabelX lblUsuario { get; set; }

        internal virtual System.Windows.Forms.ComboBox CmbUsuario
        {
            get
            {
                return _CmbUsuario;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(this.CmbUsuario_SelectedIndexChanged);
                if (this._CmbUsuario != null)
                {
                    this._CmbUsuario.SelectedIndexChanged -= value1;
                }

                this._CmbUsuario = value;
                if (this._CmbUsuario != null)
                {
                    this._CmbUsuario.SelectedIndexChanged += value1;
                }
            }
        }

        internal virtual LabelX LabelX50 { get; set; }
    }
}
