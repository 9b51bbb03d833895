using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using DevComponents.DotNetBar.SuperGrid;
using DevComponents.DotNetBar.SuperGrid.Style;
using DevComponents.DotNetBar.Validator;
using DevComponents.Editors;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
	[DesignerGenerated()]
	public partial class FrmParametros : Office2007RibbonForm
	{

		//Form reemplaza a Dispose para limpiar la lista de componentes.
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if ((disposing && components != null))
				{
					components.Dispose();
				}
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		//Requerido por el Diseñador de Windows Forms
		private System.ComponentModel.IContainer components;

		internal virtual System.Windows.Forms.CheckBox ChkModfecha
		{
			get
			{
				return _ChkModfecha;
			}

			set
			{
				_ChkModfecha = value;
			}
		}
		private System.Windows.Forms.CheckBox _ChkModfecha;

		internal virtual System.Windows.Forms.CheckBox ChkCenxdetalle
		{
			get
			{
				return _ChkCenxdetalle;
			}

			set
			{
				_ChkCenxdetalle = value;
			}
		}
		private System.Windows.Forms.CheckBox _ChkCenxdetalle;

		internal virtual System.Windows.Forms.DateTimePicker DTPFecha
		{
			get
			{
				return _DTPFecha;
			}

			set
			{
				_DTPFecha = value;
			}
		}
		private System.Windows.Forms.DateTimePicker _DTPFecha;

		internal virtual System.Windows.Forms.Label Label5
		{
			get
			{
				return _Label5;
			}

			set
			{
				_Label5 = value;
			}
		}
		private System.Windows.Forms.Label _Label5;

		internal virtual System.Windows.Forms.Label Label4
		{
			get
			{
				return _Label4;
			}

			set
			{
				_Label4 = value;
			}
		}
		private System.Windows.Forms.Label _Label4;

		internal virtual System.Windows.Forms.Label Label6
		{
			get
			{
				return _Label6;
			}

			set
			{
				_Label6 = value;
			}
		}
		private System.Windows.Forms.Label _Label6;

		internal virtual RibbonControl RibbonControl1
		{
			get
			{
				return _RibbonControl1;
			}
			set
			{
				_RibbonControl1 = value;
			}
		}
		private RibbonControl _RibbonControl1;

		internal virtual Office2007StartButton Office2007StartButton1
		{
			get
			{
				return _Office2007StartButton1;
			}

			set
			{
				_Office2007StartButton1 = value;
			}
		}
		private Office2007StartButton _Office2007StartButton1;

		internal virtual System.Windows.Forms.Label Label12
		{
			get
			{
				return _Label12;
			}

			set
			{
				_Label12 = value;
			}
		}
		private System.Windows.Forms.Label _Label12;

		internal virtual System.Windows.Forms.Label Label11
		{
			get
			{
				return _Label11;
			}

			set
			{
				_Label11 = value;
			}
		}
		private System.Windows.Forms.Label _Label11;

		internal virtual DevComponents.Editors.IntegerInput TxtCtaiva
		{
			get
			{
				return _TxtCtaiva;
			}

			set
			{
				_TxtCtaiva = value;
			}
		}
		private DevComponents.Editors.IntegerInput _TxtCtaiva;

		internal virtual DevComponents.Editors.IntegerInput TxtCtaclientes
		{
			get
			{
				return _TxtCtaclientes;
			}

			set
			{
				_TxtCtaclientes = value;
			}
		}
		private DevComponents.Editors.IntegerInput _TxtCtaclientes;

		internal virtual DevComponents.Editors.IntegerInput TxtAño
		{
			get
			{
				return _TxtAño;
			}

			set
			{
				_TxtAño = value;
			}
		}
		private DevComponents.Editors.IntegerInput _TxtAño;

		internal virtual DevComponents.Editors.IntegerInput TxtCtaDescuentos
		{
			get
			{
				return _TxtCtaDescuentos;
			}

			set
			{
				_TxtCtaDescuentos = value;
			}
		}
		private DevComponents.Editors.IntegerInput _TxtCtaDescuentos;

		internal virtual System.Windows.Forms.Label Label13
		{
			get
			{
				return _Label13;
			}

			set
			{
				_Label13 = value;
			}
		}
		private System.Windows.Forms.Label _Label13;

		internal virtual System.Windows.Forms.ComboBox CmbDoctoElec
		{
			get
			{
				return _CmbDoctoElec;
			}

			set
			{
				_CmbDoctoElec = value;
			}
		}
		private System.Windows.Forms.ComboBox _CmbDoctoElec;

		internal virtual System.Windows.Forms.Label Label10
		{
			get
			{
				return _Label10;
			}

			set
			{
				_Label10 = value;
			}
		}
		private System.Windows.Forms.Label _Label10;

		internal virtual System.Windows.Forms.Label Label7
		{
			get
			{
				return _Label7;
			}

			set
			{
				_Label7 = value;
			}
		}
		private System.Windows.Forms.Label _Label7;

		internal virtual System.Windows.Forms.Label Label9
		{
			get
			{
				return _Label9;
			}

			set
			{
				_Label9 = value;
			}
		}
		private System.Windows.Forms.Label _Label9;

		internal virtual System.Windows.Forms.Label Label8
		{
			get
			{
				return _Label8;
			}

			set
			{
				_Label8 = value;
			}
		}
		private System.Windows.Forms.Label _Label8;

		internal virtual System.Windows.Forms.ComboBox CmbDocumento
		{
			get
			{
				return _CmbDocumento;
			}

			set
			{
				_CmbDocumento = value;
			}
		}
		private System.Windows.Forms.ComboBox _CmbDocumento;

		internal virtual System.Windows.Forms.Label Label14
		{
			get
			{
				return _Label14;
			}

			set
			{
				_Label14 = value;
			}
		}
		private System.Windows.Forms.Label _Label14;

		internal virtual System.Windows.Forms.TextBox TxtComent
		{
			get
			{
				return _TxtComent;
			}

			set
			{
				_TxtComent = value;
			}
		}
		private System.Windows.Forms.TextBox _TxtComent;

		internal virtual System.Windows.Forms.ComboBox CmbMes
		{
			get
			{
				return _CmbMes;
			}

			set
			{
				_CmbMes = value;
			}
		}
		private System.Windows.Forms.ComboBox _CmbMes;

		internal virtual System.Windows.Forms.Label Label15
		{
			get
			{
				return _Label15;
			}

			set
			{
				_Label15 = value;
			}
		}
		private System.Windows.Forms.Label _Label15;

		internal virtual Highlighter Highlighter1
		{
			get
			{
				return _Highlighter1;
			}
			set
			{
				_Highlighter1 = value;
			}
		}
		private Highlighter _Highlighter1;

		internal virtual System.Windows.Forms.Label Label20
		{
			get
			{
				return _Label20;
			}

			set
			{
				_Label20 = value;
			}
		}
		private System.Windows.Forms.Label _Label20;

		internal virtual System.Windows.Forms.Label Label19
		{
			get
			{
				return _Label19;
			}

			set
			{
				_Label19 = value;
			}
		}
		private System.Windows.Forms.Label _Label19;

		internal virtual System.Windows.Forms.ComboBox cmbReferencia3
		{
			get
			{
				return _cmbReferencia3;
			}

			set
			{
				_cmbReferencia3 = value;
			}
		}
		private System.Windows.Forms.ComboBox _cmbReferencia3;

		internal virtual System.Windows.Forms.TextBox txtetiq_ref3
		{
			get
			{
				return _txtetiq_ref3;
			}

			set
			{
				_txtetiq_ref3 = value;
			}
		}
		private System.Windows.Forms.TextBox _txtetiq_ref3;

		internal virtual System.Windows.Forms.Label Label18
		{
			get
			{
				return _Label18;
			}

			set
			{
				_Label18 = value;
			}
		}
		private System.Windows.Forms.Label _Label18;

		internal virtual System.Windows.Forms.ComboBox cmbReferencia2
		{
			get
			{
				return _cmbReferencia2;
			}

			set
			{
				_cmbReferencia2 = value;
			}
		}
		private System.Windows.Forms.ComboBox _cmbReferencia2;

		internal virtual System.Windows.Forms.TextBox txtetiq_ref2
		{
			get
			{
				return _txtetiq_ref2;
			}

			set
			{
				_txtetiq_ref2 = value;
			}
		}
		private System.Windows.Forms.TextBox _txtetiq_ref2;

		internal virtual System.Windows.Forms.Label Label17
		{
			get
			{
				return _Label17;
			}

			set
			{
				_Label17 = value;
			}
		}
		private System.Windows.Forms.Label _Label17;

		internal virtual System.Windows.Forms.ComboBox cmbReferencia1
		{
			get
			{
				return _cmbReferencia1;
			}

			set
			{
				_cmbReferencia1 = value;
			}
		}
		private System.Windows.Forms.ComboBox _cmbReferencia1;

		internal virtual System.Windows.Forms.TextBox txtetiq_ref1
		{
			get
			{
				return _txtetiq_ref1;
			}

			set
			{
				_txtetiq_ref1 = value;
			}
		}
		private System.Windows.Forms.TextBox _txtetiq_ref1;

		internal virtual System.Windows.Forms.Label Label16
		{
			get
			{
				return _Label16;
			}

			set
			{
				_Label16 = value;
			}
		}
		private System.Windows.Forms.Label _Label16;

		internal virtual System.Windows.Forms.ComboBox CmbCodloc
		{
			get
			{
				return _CmbCodloc;
			}

			set
			{
				_CmbCodloc = value;
			}
		}
		private System.Windows.Forms.ComboBox _CmbCodloc;

		internal virtual System.Windows.Forms.Label Lb_Local
		{
			get
			{
				return _Lb_Local;
			}

			set
			{
				_Lb_Local = value;
			}
		}
		private System.Windows.Forms.Label _Lb_Local;

		internal virtual System.Windows.Forms.Label Label21
		{
			get
			{
				return _Label21;
			}

			set
			{
				_Label21 = value;
			}
		}
		private System.Windows.Forms.Label _Label21;

		internal virtual System.Windows.Forms.ComboBox Cmb_Imp_Def
		{
			get
			{
				return _Cmb_Imp_Def;
			}

			set
			{
				_Cmb_Imp_Def = value;
			}
		}
		private System.Windows.Forms.ComboBox _Cmb_Imp_Def;

		internal virtual SuperTabControl SuperTabControl1
		{
			get
			{
				return _SuperTabControl1;
			}

			set
			{
				_SuperTabControl1 = value;
			}
		}
		private SuperTabControl _SuperTabControl1;

		internal virtual SuperTabControlPanel SuperTabControlPanel2
		{
			get
			{
				return _SuperTabControlPanel2;
			}

			set
			{
				_SuperTabControlPanel2 = value;
			}
		}
		private SuperTabControlPanel _SuperTabControlPanel2;

		internal virtual SuperTabItem SuperTabItem2
		{
			get
			{
				return _SuperTabItem2;
			}

			set
			{
				_SuperTabItem2 = value;
			}
		}
		private SuperTabItem _SuperTabItem2;

		internal virtual SuperTabControlPanel SuperTabControlPanel1
		{
			get
			{
				return _SuperTabControlPanel1;
			}

			set
			{
				_SuperTabControlPanel1 = value;
			}
		}
		private SuperTabControlPanel _SuperTabControlPanel1;

		internal virtual SuperTabItem SuperTabItem1
		{
			get
			{
				return _SuperTabItem1;
			}

			set
			{
				_SuperTabItem1 = value;
			}
		}
		private SuperTabItem _SuperTabItem1;

		internal virtual SuperTabControlPanel SuperTabControlPanel3
		{
			get
			{
				return _SuperTabControlPanel3;
			}

			set
			{
				_SuperTabControlPanel3 = value;
			}
		}
		private SuperTabControlPanel _SuperTabControlPanel3;

		internal virtual SuperTabItem SuperTabItem3
		{
			get
			{
				return _SuperTabItem3;
			}

			set
			{
				_SuperTabItem3 = value;
			}
		}
		private SuperTabItem _SuperTabItem3;

		internal virtual TabItem TabItem2
		{
			get
			{
				return _TabItem2;
			}

			set
			{
				_TabItem2 = value;
			}
		}
		private TabItem _TabItem2;

		internal virtual TabItem TabItem1
		{
			get
			{
				return _TabItem1;
			}

			set
			{
				_TabItem1 = value;
			}
		}
		private TabItem _TabItem1;

		internal virtual TabItem TabItem5
		{
			get
			{
				return _TabItem5;
			}

			set
			{
				_TabItem5 = value;
			}
		}
		private TabItem _TabItem5;

		internal virtual TabItem TabItem3
		{
			get
			{
				return _TabItem3;
			}

			set
			{
				_TabItem3 = value;
			}
		}
		private TabItem _TabItem3;

		internal virtual System.Windows.Forms.RadioButton RadioButton2
		{
			get
			{
				return _RadioButton2;
			}

			set
			{
				_RadioButton2 = value;
			}
		}
		private System.Windows.Forms.RadioButton _RadioButton2;

		internal virtual System.Windows.Forms.RadioButton RadioButton1
		{
			get
			{
				return _RadioButton1;
			}

			set
			{
				_RadioButton1 = value;
			}
		}
		private System.Windows.Forms.RadioButton _RadioButton1;

		internal virtual System.Windows.Forms.Label Label22
		{
			get
			{
				return _Label22;
			}

			set
			{
				_Label22 = value;
			}
		}
		private System.Windows.Forms.Label _Label22;

		internal virtual System.Windows.Forms.TextBox TxtAceptaServer
		{
			get
			{
				return _TxtAceptaServer;
			}

			set
			{
				_TxtAceptaServer = value;
			}
		}
		private System.Windows.Forms.TextBox _TxtAceptaServer;

		internal virtual System.Windows.Forms.Label Label1
		{
			get
			{
				return _Label1;
			}

			set
			{
				_Label1 = value;
			}
		}
		private System.Windows.Forms.Label _Label1;

		internal virtual System.Windows.Forms.Label Label26
		{
			get
			{
				return _Label26;
			}

			set
			{
				_Label26 = value;
			}
		}
		private System.Windows.Forms.Label _Label26;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtDirectorio3
		{
			get
			{
				return _TxtDirectorio3;
			}

			set
			{
				_TxtDirectorio3 = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtDirectorio3;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtDirectorio2
		{
			get
			{
				return _TxtDirectorio2;
			}

			set
			{
				_TxtDirectorio2 = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtDirectorio2;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtDirectorio1
		{
			get
			{
				return _TxtDirectorio1;
			}

			set
			{
				_TxtDirectorio1 = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtDirectorio1;

		internal virtual System.Windows.Forms.ComboBox Cmb_Imp_Bol
		{
			get
			{
				return _Cmb_Imp_Bol;
			}

			set
			{
				_Cmb_Imp_Bol = value;
			}
		}
		private System.Windows.Forms.ComboBox _Cmb_Imp_Bol;

		internal virtual System.Windows.Forms.Label Label28
		{
			get
			{
				return _Label28;
			}

			set
			{
				_Label28 = value;
			}
		}
		private System.Windows.Forms.Label _Label28;

		internal virtual System.Windows.Forms.ComboBox Cmb_Imp_Doc
		{
			get
			{
				return _Cmb_Imp_Doc;
			}

			set
			{
				_Cmb_Imp_Doc = value;
			}
		}
		private System.Windows.Forms.ComboBox _Cmb_Imp_Doc;

		internal virtual System.Windows.Forms.Label Label27
		{
			get
			{
				return _Label27;
			}

			set
			{
				_Label27 = value;
			}
		}
		private System.Windows.Forms.Label _Label27;

		internal virtual System.Windows.Forms.Label Label29
		{
			get
			{
				return _Label29;
			}

			set
			{
				_Label29 = value;
			}
		}
		private System.Windows.Forms.Label _Label29;

		internal virtual DevComponents.Editors.IntegerInput IntegerInput1
		{
			get
			{
				return _IntegerInput1;
			}

			set
			{
				_IntegerInput1 = value;
			}
		}
		private DevComponents.Editors.IntegerInput _IntegerInput1;

		internal virtual System.Windows.Forms.ContextMenuStrip ContextMenuStrip1
		{
			get
			{
				return _ContextMenuStrip1;
			}

			set
			{
				_ContextMenuStrip1 = value;
			}
		}
		private System.Windows.Forms.ContextMenuStrip _ContextMenuStrip1;

		internal virtual System.Windows.Forms.ToolStripMenuItem CódigoDescripciónCantidadUnidadDeMedidaPrecioUnitarioTotalToolStripMenuItem
		{
			get
			{
				return _CódigoDescripciónCantidadUnidadDeMedidaPrecioUnitarioTotalToolStripMenuItem;
			}

			set
			{
				_CódigoDescripciónCantidadUnidadDeMedidaPrecioUnitarioTotalToolStripMenuItem = value;
			}
		}
		private System.Windows.Forms.ToolStripMenuItem _CódigoDescripciónCantidadUnidadDeMedidaPrecioUnitarioTotalToolStripMenuItem;

		internal virtual System.Windows.Forms.ToolStripMenuItem CantidadDescripciónPrecioUnitarioTotalToolStripMenuItem
		{
			get
			{
				return _CantidadDescripciónPrecioUnitarioTotalToolStripMenuItem;
			}

			set
			{
				_CantidadDescripciónPrecioUnitarioTotalToolStripMenuItem = value;
			}
		}
		private System.Windows.Forms.ToolStripMenuItem _CantidadDescripciónPrecioUnitarioTotalToolStripMenuItem;

		internal virtual System.Windows.Forms.ToolStripMenuItem CódigoDescripciónCantidadUnidadDeMedidaPrecioUnitarioDescuentoTotalToolStripMenuItem
		{
			get
			{
				return _CódigoDescripciónCantidadUnidadDeMedidaPrecioUnitarioDescuentoTotalToolStripMenuItem;
			}

			set
			{
				_CódigoDescripciónCantidadUnidadDeMedidaPrecioUnitarioDescuentoTotalToolStripMenuItem = value;
			}
		}
		private System.Windows.Forms.ToolStripMenuItem _CódigoDescripciónCantidadUnidadDeMedidaPrecioUnitarioDescuentoTotalToolStripMenuItem;

		internal virtual System.Windows.Forms.Label Label24
		{
			get
			{
				return _Label24;
			}

			set
			{
				_Label24 = value;
			}
		}
		private System.Windows.Forms.Label _Label24;

		internal virtual System.ComponentModel.BackgroundWorker BackgroundWorker1
		{
			get
			{
				return _BackgroundWorker1;
			}

			set
			{
				_BackgroundWorker1 = value;
			}
		}
		private System.ComponentModel.BackgroundWorker _BackgroundWorker1;

		internal virtual ButtonX ButtonX1
		{
			get
			{
				return _ButtonX1;
			}

			set
			{
				_ButtonX1 = value;
			}
		}
		private ButtonX _ButtonX1;

		internal virtual System.Windows.Forms.Button Button1
		{
			get
			{
				return _Button1;
			}

			set
			{
				_Button1 = value;
			}
		}
		private System.Windows.Forms.Button _Button1;

		internal virtual System.Windows.Forms.Label Label25
		{
			get
			{
				return _Label25;
			}

			set
			{
				_Label25 = value;
			}
		}
		private System.Windows.Forms.Label _Label25;

		internal virtual System.Windows.Forms.Label Label32
		{
			get
			{
				return _Label32;
			}

			set
			{
				_Label32 = value;
			}
		}
		private System.Windows.Forms.Label _Label32;

		internal virtual System.Windows.Forms.Label Label31
		{
			get
			{
				return _Label31;
			}

			set
			{
				_Label31 = value;
			}
		}
		private System.Windows.Forms.Label _Label31;

		internal virtual System.Windows.Forms.Label Label33
		{
			get
			{
				return _Label33;
			}

			set
			{
				_Label33 = value;
			}
		}
		private System.Windows.Forms.Label _Label33;

		internal virtual System.Windows.Forms.Label Label34
		{
			get
			{
				return _Label34;
			}

			set
			{
				_Label34 = value;
			}
		}
		private System.Windows.Forms.Label _Label34;

		internal virtual DevComponents.Editors.DoubleInput TxtMaxDescGlobal
		{
			get
			{
				return _TxtMaxDescGlobal;
			}

			set
			{
				_TxtMaxDescGlobal = value;
			}
		}
		private DevComponents.Editors.DoubleInput _TxtMaxDescGlobal;

		internal virtual DevComponents.Editors.DoubleInput TxtMaxDescLineal
		{
			get
			{
				return _TxtMaxDescLineal;
			}

			set
			{
				_TxtMaxDescLineal = value;
			}
		}
		private DevComponents.Editors.DoubleInput _TxtMaxDescLineal;

		internal virtual DevComponents.Editors.DoubleInput TxtMoniva
		{
			get
			{
				return _TxtMoniva;
			}

			set
			{
				_TxtMoniva = value;
			}
		}
		private DevComponents.Editors.DoubleInput _TxtMoniva;

		internal virtual SuperTabControlPanel SuperTabControlPanel4
		{
			get
			{
				return _SuperTabControlPanel4;
			}

			set
			{
				_SuperTabControlPanel4 = value;
			}
		}
		private SuperTabControlPanel _SuperTabControlPanel4;

		internal virtual SuperTabItem SuperTabItem4
		{
			get
			{
				return _SuperTabItem4;
			}

			set
			{
				_SuperTabItem4 = value;
			}
		}
		private SuperTabItem _SuperTabItem4;

		internal virtual GroupPanel GroupPanel2
		{
			get
			{
				return _GroupPanel2;
			}

			set
			{
				_GroupPanel2 = value;
			}
		}
		private GroupPanel _GroupPanel2;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtUltAct
		{
			get
			{
				return _TxtUltAct;
			}

			set
			{
				_TxtUltAct = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtUltAct;

		internal virtual GroupPanel GroupPanel4
		{
			get
			{
				return _GroupPanel4;
			}

			set
			{
				_GroupPanel4 = value;
			}
		}
		private GroupPanel _GroupPanel4;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtObs
		{
			get
			{
				return _TxtObs;
			}

			set
			{
				_TxtObs = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtObs;

		internal virtual DevComponents.DotNetBar.Controls.CheckBoxX Check_Mod_Not
		{
			get
			{
				return _Check_Mod_Not;
			}

			set
			{
				_Check_Mod_Not = value;
			}
		}
		private DevComponents.DotNetBar.Controls.CheckBoxX _Check_Mod_Not;

		internal virtual System.Windows.Forms.Label Label36
		{
			get
			{
				return _Label36;
			}

			set
			{
				_Label36 = value;
			}
		}
		private System.Windows.Forms.Label _Label36;

		internal virtual DevComponents.DotNetBar.Controls.CheckBoxX ChkCambiaPrecio
		{
			get
			{
				return _ChkCambiaPrecio;
			}

			set
			{
				_ChkCambiaPrecio = value;
			}
		}
		private DevComponents.DotNetBar.Controls.CheckBoxX _ChkCambiaPrecio;

		internal virtual DevComponents.DotNetBar.Controls.CheckBoxX Check_Cot_Obl
		{
			get
			{
				return _Check_Cot_Obl;
			}

			set
			{
				_Check_Cot_Obl = value;
			}
		}
		private DevComponents.DotNetBar.Controls.CheckBoxX _Check_Cot_Obl;

		internal virtual DevComponents.DotNetBar.Controls.Slider Slider2
		{
			get
			{
				return _Slider2;
			}

			set
			{
				_Slider2 = value;
			}
		}
		private DevComponents.DotNetBar.Controls.Slider _Slider2;

		internal virtual GroupPanel GroupPanel5
		{
			get
			{
				return _GroupPanel5;
			}

			set
			{
				_GroupPanel5 = value;
			}
		}
		private GroupPanel _GroupPanel5;

		internal virtual ButtonX ButtonX2
		{
			get
			{
				return _ButtonX2;
			}

			set
			{
				_ButtonX2 = value;
			}
		}
		private ButtonX _ButtonX2;

		internal virtual PictureBox PicLogoDocumento
		{
			get
			{
				return _PicLogoDocumento;
			}

			set
			{
				_PicLogoDocumento = value;
			}
		}
		private PictureBox _PicLogoDocumento;

		internal virtual SuperTabControlPanel SuperTabControlPanel5
		{
			get
			{
				return _SuperTabControlPanel5;
			}

			set
			{
				_SuperTabControlPanel5 = value;
			}
		}
		private SuperTabControlPanel _SuperTabControlPanel5;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtRutaAddon5
		{
			get
			{
				return _TxtRutaAddon5;
			}

			set
			{
				_TxtRutaAddon5 = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtRutaAddon5;

		internal virtual System.Windows.Forms.Label Label37
		{
			get
			{
				return _Label37;
			}

			set
			{
				_Label37 = value;
			}
		}
		private System.Windows.Forms.Label _Label37;

		internal virtual System.Windows.Forms.TextBox TxtDesc2
		{
			get
			{
				return _TxtDesc2;
			}

			set
			{
				_TxtDesc2 = value;
			}
		}
		private System.Windows.Forms.TextBox _TxtDesc2;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtRutaAddon4
		{
			get
			{
				return _TxtRutaAddon4;
			}

			set
			{
				_TxtRutaAddon4 = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtRutaAddon4;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtRutaAddon1
		{
			get
			{
				return _TxtRutaAddon1;
			}

			set
			{
				_TxtRutaAddon1 = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtRutaAddon1;

		internal virtual System.Windows.Forms.TextBox TxtDesc5
		{
			get
			{
				return _TxtDesc5;
			}

			set
			{
				_TxtDesc5 = value;
			}
		}
		private System.Windows.Forms.TextBox _TxtDesc5;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtRutaAddon2
		{
			get
			{
				return _TxtRutaAddon2;
			}

			set
			{
				_TxtRutaAddon2 = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtRutaAddon2;

		internal virtual System.Windows.Forms.Label Label38
		{
			get
			{
				return _Label38;
			}

			set
			{
				_Label38 = value;
			}
		}
		private System.Windows.Forms.Label _Label38;

		internal virtual System.Windows.Forms.TextBox TxtDesc3
		{
			get
			{
				return _TxtDesc3;
			}

			set
			{
				_TxtDesc3 = value;
			}
		}
		private System.Windows.Forms.TextBox _TxtDesc3;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtRutaAddon3
		{
			get
			{
				return _TxtRutaAddon3;
			}

			set
			{
				_TxtRutaAddon3 = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtRutaAddon3;

		internal virtual System.Windows.Forms.TextBox TxtDesc1
		{
			get
			{
				return _TxtDesc1;
			}

			set
			{
				_TxtDesc1 = value;
			}
		}
		private System.Windows.Forms.TextBox _TxtDesc1;

		internal virtual System.Windows.Forms.TextBox TxtDesc4
		{
			get
			{
				return _TxtDesc4;
			}

			set
			{
				_TxtDesc4 = value;
			}
		}
		private System.Windows.Forms.TextBox _TxtDesc4;

		internal virtual SuperTabItem SuperTabItem5
		{
			get
			{
				return _SuperTabItem5;
			}

			set
			{
				_SuperTabItem5 = value;
			}
		}
		private SuperTabItem _SuperTabItem5;

		private DevComponents.DotNetBar.ToolTip _ToolTip;

		internal virtual System.Windows.Forms.Label Label35
		{
			get
			{
				return _Label35;
			}

			set
			{
				_Label35 = value;
			}
		}
		private System.Windows.Forms.Label _Label35;

		internal virtual System.Windows.Forms.Label Label30
		{
			get
			{
				return _Label30;
			}

			set
			{
				_Label30 = value;
			}
		}
		private System.Windows.Forms.Label _Label30;

		internal virtual System.Windows.Forms.Label Label23
		{
			get
			{
				return _Label23;
			}

			set
			{
				_Label23 = value;
			}
		}
		private System.Windows.Forms.Label _Label23;

		internal virtual System.Windows.Forms.Label Label3
		{
			get
			{
				return _Label3;
			}

			set
			{
				_Label3 = value;
			}
		}
		private System.Windows.Forms.Label _Label3;

		internal virtual System.Windows.Forms.Label Label2
		{
			get
			{
				return _Label2;
			}

			set
			{
				_Label2 = value;
			}
		}
		private System.Windows.Forms.Label _Label2;

		internal virtual DevComponents.DotNetBar.Controls.Slider Slider1
		{
			get
			{
				return _Slider1;
			}

			set
			{
				_Slider1 = value;
			}
		}
		private DevComponents.DotNetBar.Controls.Slider _Slider1;

		internal virtual System.Windows.Forms.CheckBox CheckBoxFolSuc
		{
			get
			{
				return _CheckBoxFolSuc;
			}

			set
			{
				_CheckBoxFolSuc = value;
			}
		}
		private System.Windows.Forms.CheckBox _CheckBoxFolSuc;

		internal virtual System.Windows.Forms.Label LblTamaño
		{
			get
			{
				return _LblTamaño;
			}

			set
			{
				_LblTamaño = value;
			}
		}
		private System.Windows.Forms.Label _LblTamaño;

		internal virtual DevComponents.Editors.IntegerInput txtLargoImputacion
		{
			get
			{
				return _txtLargoImputacion;
			}

			set
			{
				_txtLargoImputacion = value;
			}
		}
		private DevComponents.Editors.IntegerInput _txtLargoImputacion;

		internal virtual DevComponents.Editors.IntegerInput txtLargoSubClase
		{
			get
			{
				return _txtLargoSubClase;
			}

			set
			{
				_txtLargoSubClase = value;
			}
		}
		private DevComponents.Editors.IntegerInput _txtLargoSubClase;

		internal virtual DevComponents.Editors.IntegerInput txtLargoClase
		{
			get
			{
				return _txtLargoClase;
			}

			set
			{
				_txtLargoClase = value;
			}
		}
		private DevComponents.Editors.IntegerInput _txtLargoClase;

		internal virtual DevComponents.Editors.IntegerInput txtLargoImputacionIFRS
		{
			get
			{
				return _txtLargoImputacionIFRS;
			}

			set
			{
				_txtLargoImputacionIFRS = value;
			}
		}
		private DevComponents.Editors.IntegerInput _txtLargoImputacionIFRS;

		internal virtual DevComponents.Editors.IntegerInput txtLargoSubClaseIFRS
		{
			get
			{
				return _txtLargoSubClaseIFRS;
			}

			set
			{
				_txtLargoSubClaseIFRS = value;
			}
		}
		private DevComponents.Editors.IntegerInput _txtLargoSubClaseIFRS;

		internal virtual DevComponents.Editors.IntegerInput txtLargoClaseIFRS
		{
			get
			{
				return _txtLargoClaseIFRS;
			}

			set
			{
				_txtLargoClaseIFRS = value;
			}
		}
		private DevComponents.Editors.IntegerInput _txtLargoClaseIFRS;

		internal virtual System.Windows.Forms.Label Label41
		{
			get
			{
				return _Label41;
			}

			set
			{
				_Label41 = value;
			}
		}
		private System.Windows.Forms.Label _Label41;

		internal virtual SuperTabControlPanel SuperTabControlPanel10
		{
			get
			{
				return _SuperTabControlPanel10;
			}

			set
			{
				_SuperTabControlPanel10 = value;
			}
		}
		private SuperTabControlPanel _SuperTabControlPanel10;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtTotDefCompra
		{
			get
			{
				return _TxtTotDefCompra;
			}

			set
			{
				_TxtTotDefCompra = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtTotDefCompra;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtAfeDefCompra
		{
			get
			{
				return _TxtAfeDefCompra;
			}

			set
			{
				_TxtAfeDefCompra = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtAfeDefCompra;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtRecDefCompra
		{
			get
			{
				return _TxtRecDefCompra;
			}

			set
			{
				_TxtRecDefCompra = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtRecDefCompra;

		internal virtual System.Windows.Forms.Label Label62
		{
			get
			{
				return _Label62;
			}

			set
			{
				_Label62 = value;
			}
		}
		private System.Windows.Forms.Label _Label62;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtRetDefCompra
		{
			get
			{
				return _TxtRetDefCompra;
			}

			set
			{
				_TxtRetDefCompra = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtRetDefCompra;

		internal virtual System.Windows.Forms.Label Label61
		{
			get
			{
				return _Label61;
			}

			set
			{
				_Label61 = value;
			}
		}
		private System.Windows.Forms.Label _Label61;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtEspDefCompra
		{
			get
			{
				return _TxtEspDefCompra;
			}

			set
			{
				_TxtEspDefCompra = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtEspDefCompra;

		internal virtual System.Windows.Forms.Label Label60
		{
			get
			{
				return _Label60;
			}

			set
			{
				_Label60 = value;
			}
		}
		private System.Windows.Forms.Label _Label60;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtAdiDefCompra
		{
			get
			{
				return _TxtAdiDefCompra;
			}

			set
			{
				_TxtAdiDefCompra = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtAdiDefCompra;

		internal virtual System.Windows.Forms.Label Label59
		{
			get
			{
				return _Label59;
			}

			set
			{
				_Label59 = value;
			}
		}
		private System.Windows.Forms.Label _Label59;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtIvaDefCompra
		{
			get
			{
				return _TxtIvaDefCompra;
			}

			set
			{
				_TxtIvaDefCompra = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtIvaDefCompra;

		internal virtual System.Windows.Forms.Label Label58
		{
			get
			{
				return _Label58;
			}

			set
			{
				_Label58 = value;
			}
		}
		private System.Windows.Forms.Label _Label58;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtExeDefCompra
		{
			get
			{
				return _TxtExeDefCompra;
			}

			set
			{
				_TxtExeDefCompra = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtExeDefCompra;

		internal virtual System.Windows.Forms.Label Label57
		{
			get
			{
				return _Label57;
			}

			set
			{
				_Label57 = value;
			}
		}
		private System.Windows.Forms.Label _Label57;

		internal virtual System.Windows.Forms.Label Label56
		{
			get
			{
				return _Label56;
			}

			set
			{
				_Label56 = value;
			}
		}
		private System.Windows.Forms.Label _Label56;

		internal virtual System.Windows.Forms.Label Label53
		{
			get
			{
				return _Label53;
			}

			set
			{
				_Label53 = value;
			}
		}
		private System.Windows.Forms.Label _Label53;

		internal virtual System.Windows.Forms.Label Label55
		{
			get
			{
				return _Label55;
			}

			set
			{
				_Label55 = value;
			}
		}
		private System.Windows.Forms.Label _Label55;

		internal virtual System.Windows.Forms.Label Label54
		{
			get
			{
				return _Label54;
			}

			set
			{
				_Label54 = value;
			}
		}
		private System.Windows.Forms.Label _Label54;

		internal virtual SuperTabItem SuperTabItem8
		{
			get
			{
				return _SuperTabItem8;
			}

			set
			{
				_SuperTabItem8 = value;
			}
		}
		private SuperTabItem _SuperTabItem8;

		internal virtual SuperTooltip SuperTooltip1
		{
			get
			{
				return _SuperTooltip1;
			}

			set
			{
				_SuperTooltip1 = value;
			}
		}
		private SuperTooltip _SuperTooltip1;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtTotDefVenta
		{
			get
			{
				return _TxtTotDefVenta;
			}

			set
			{
				_TxtTotDefVenta = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtTotDefVenta;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtAfeDefVenta
		{
			get
			{
				return _TxtAfeDefVenta;
			}

			set
			{
				_TxtAfeDefVenta = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtAfeDefVenta;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtRecDefVenta
		{
			get
			{
				return _TxtRecDefVenta;
			}

			set
			{
				_TxtRecDefVenta = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtRecDefVenta;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtRetDefVenta
		{
			get
			{
				return _TxtRetDefVenta;
			}

			set
			{
				_TxtRetDefVenta = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtRetDefVenta;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtEspDefVenta
		{
			get
			{
				return _TxtEspDefVenta;
			}

			set
			{
				_TxtEspDefVenta = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtEspDefVenta;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtAdiDefVenta
		{
			get
			{
				return _TxtAdiDefVenta;
			}

			set
			{
				_TxtAdiDefVenta = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtAdiDefVenta;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtIvaDefVenta
		{
			get
			{
				return _TxtIvaDefVenta;
			}

			set
			{
				_TxtIvaDefVenta = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtIvaDefVenta;

		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtExeDefVenta
		{
			get
			{
				return _TxtExeDefVenta;
			}

			set
			{
				_TxtExeDefVenta = value;
			}
		}
		private DevComponents.DotNetBar.Controls.TextBoxX _TxtExeDefVenta;

		internal virtual ButtonX ButtonX3
		{
			get
			{
				return _ButtonX3;
			}

			set
			{
				System.EventHandler value_Click = new System.EventHandler(this.ButtonX3_Click);
				if (_ButtonX3 != null)
					_ButtonX3.Click -= value_Click;
				_ButtonX3 = value;
				if (_ButtonX3 != null)
					_ButtonX3.Click += value_Click;
			}
		}
		private ButtonX _ButtonX3;

		internal virtual SuperTabControlPanel SuperTabControlPanel6
		{
			get
			{
				return _SuperTabControlPanel6;
			}

			set
			{
				_SuperTabControlPanel6 = value;
			}
		}
		private SuperTabControlPanel _SuperTabControlPanel6;

		internal virtual System.Windows.Forms.Label Label43
		{
			get
			{
				return _Label43;
			}

			set
			{
				_Label43 = value;
			}
		}
		private System.Windows.Forms.Label _Label43;

		internal virtual System.Windows.Forms.RadioButton RadioButton3
		{
			get
			{
				return _RadioButton3;
			}

			set
			{
				_RadioButton3 = value;
			}
		}
		private System.Windows.Forms.RadioButton _RadioButton3;

		internal virtual System.Windows.Forms.RadioButton RbtncyvIvaConsolidado
		{
			get
			{
				return _RbtncyvIvaConsolidado;
			}

			set
			{
				_RbtncyvIvaConsolidado = value;
			}
		}
		private System.Windows.Forms.RadioButton _RbtncyvIvaConsolidado;

		internal virtual SuperTabItem SuperTabItem6
		{
			get
			{
				return _SuperTabItem6;
			}

			set
			{
				_SuperTabItem6 = value;
			}
		}
		private SuperTabItem _SuperTabItem6;

		private System.Windows.Forms.Label _Label44;

		private DevComponents.Editors.IntegerInput _IntegerInput3;

		private DevComponents.Editors.IntegerInput _IntegerInput2;

		private System.Windows.Forms.Label _Label39;

		private DevComponents.DotNetBar.Controls.TextBoxX _TxtAjusteCentralizacion;

		private GroupPanel _GroupPanel1;

		private System.Windows.Forms.RadioButton _RadioButton4;

		private System.Windows.Forms.RadioButton _RadioButton5;

		private System.Windows.Forms.Label _Label40;

		private GroupPanel _GroupPanel3;

		private System.Windows.Forms.CheckBox _CheckCredProp;

		private System.Windows.Forms.CheckBox _CheckSinDerechoCredito;

		private System.Windows.Forms.CheckBox _CheckCyvCentporDocumento;

		private SuperTabControlPanel _SuperTabControlPanel7;

		private DevComponents.DotNetBar.Controls.TextBoxX _Txthonctabruto;

		private System.Windows.Forms.Label _Label47;

		private DevComponents.DotNetBar.Controls.TextBoxX _Txthonctaliquido;

		private System.Windows.Forms.Label _Label49;

		private DevComponents.DotNetBar.Controls.TextBoxX _Txthonctaretencion;

		private System.Windows.Forms.Label _Label51;

		private SuperTabItem _SuperTabItem7;

		private ButtonX _ButtonX4;

		private System.Windows.Forms.Label _LblDescCtaLiqui;

		private System.Windows.Forms.Label _LblDescCuentaRente;

		private System.Windows.Forms.Label _LblDescCtaBruto;

		private ButtonX _ButtonX5;

		private ButtonX _ButtonX6;

		private System.Windows.Forms.CheckBox _CheckBox1;

		private ButtonX _ButtonX8;

		private ButtonX _ButtonX7;

		private SuperTabControlPanel _SuperTabControlPanel8;

		private SuperTabItem _SuperTabItem9;

		private ButtonX _ButtonX9;

		private ButtonItem _ButtonItem4;

		private ButtonItem _ButtonItem5;

		private ButtonX _ButtonX10;

		private System.Windows.Forms.CheckBox _CheckBoxPreGlosa;

		private System.Windows.Forms.CheckBox _Completa;

		private Bar _Bar2;

		private LabelItem _LabelItem2;

		private LabelItem _lblnombrefantasia;

		private System.Windows.Forms.CheckBox _chkCuentas;

		private System.Windows.Forms.CheckBox _chkCuentasHonorario;

		private ButtonX _btnDiseñoEstadoRes;

		private ButtonX _bntDiseñoBalanceClas;

		private System.Windows.Forms.CheckBox _chkAprobacionesCompras;

		private System.Windows.Forms.CheckBox _chPermitirDecimales;

		private DevComponents.DotNetBar.Controls.TextBoxX _TxtTotBolDefVenta;

		private System.Windows.Forms.Label _Label42;

		private System.Windows.Forms.TextBox _txtClaveSii;

		private System.Windows.Forms.Label _Label45;

		private System.Windows.Forms.CheckBox _ChkCentralizacionAuto;

		private DevComponents.Editors.IntegerInput _txtLargoImputacionResul;

		private DevComponents.Editors.IntegerInput _txtLargoImputacionClas;

		private DevComponents.Editors.IntegerInput _txtLargoSubClaseResul;

		private DevComponents.Editors.IntegerInput _txtLargoSubClaseClas;

		private DevComponents.Editors.IntegerInput _txtLargoClaseResul;

		private DevComponents.Editors.IntegerInput _txtLargoClaseClas;

		private DevComponents.Editors.IntegerInput _IntegerInput5;

		private DevComponents.Editors.IntegerInput _IntegerInput4;

		private System.Windows.Forms.Label _Label48;

		private System.Windows.Forms.Label _Label46;

		private System.Windows.Forms.CheckBox _chkBloqueoUnegocio;

		private System.Windows.Forms.Label _Label50;

		private DevComponents.DotNetBar.Controls.TextBoxX _TxtApiKeySBIF;

		private SuperTabControlPanel _SuperTabControlPanel9;

		private SuperTabItem _StiPanama;

		private GroupPanel _GroupPanel6;

		private DevComponents.DotNetBar.LabelX _LblIdentificadorUnicoEmp;

		private TextBoxX _TxbIdentificadorUnicoEmp;

		private DevComponents.DotNetBar.LabelX _LblNombreImpuesto;

		private DevComponents.DotNetBar.LabelX _LblIdentificadorUnicoPer;

		private DevComponents.DotNetBar.LabelX _LabelX1;

		private TextBoxX _TxbNombreImpuesto;

		private TextBoxX _TxbIdentificadorUnicoPer;

		private System.Windows.Forms.CheckBox _ChkBetaCtaCte;

		private System.Windows.Forms.CheckBox _chkNoValidaUniNeg;

		private ButtonX _BtnTestDatos;

		private System.Windows.Forms.Label _Label52;

		private System.Windows.Forms.ComboBox _CmbPeriodoTest;

		private SuperTabControlPanel _SuperTabControlPanel11;

		private SuperTabItem _SuperTabItem10;

		private System.Windows.Forms.Label _Label63;

		private System.Windows.Forms.ComboBox _CmbTipoAprob;

		private System.Windows.Forms.CheckBox _ChkManejaAprob;

		private System.Windows.Forms.Label _Label64;

		private System.Windows.Forms.ComboBox _CmbIdUsuarioPagador;

		private System.Windows.Forms.CheckBox _chkTokenRecapcha;

		private SuperTabControlPanel _SuperTabControlPanel12;

		private SuperTabItem _StiActivoFijo;

		private System.Windows.Forms.CheckBox _ChkMineduc;

		private GroupPanel _GroupPanel7;

		private System.Windows.Forms.CheckBox _ChkUbiAuto;

		private System.Windows.Forms.CheckBox _ChkGuardaDirectoImp;

		private System.Windows.Forms.ComboBox _CmbImpEtiqueta;

		private System.Windows.Forms.Label _Label65;

		private ClsConexion oConexion;
		private ClsParametrosCon ParametrosCon;
		private ClsParametrosRend ParametrosRend;
		private ClsPlandeCuentas unacuenta;
		private ClsPanama unPanama;
		private CIniClass Ini;
		private string i;
		public bool datosDescuadre;
		public bool datosCuenta;
		public bool datosCtaCte;
		public bool datosMarcas;
		public bool datosItem;
		public bool datosUnineg;
	}
}
