/*
 * Declares state for part of the partial ribbon form FrmCuentasCorrientes: its DotNetBar and
 * WinForms control fields (text boxes, combo boxes, numeric spinners, check boxes, labels, tabs,
 * ribbon buttons, a detail grid and a highlighter), plus plain fields for a connection object,
 * entity objects, a culture, a country string and saved copies of several values. No methods
 * appear in this part, so each field keeps its default (null, 0 or false) until another part of
 * the class assigns it.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using DevComponents.DotNetBar;
using PeldarexUtiles;
using Newtonsoft.Json;
using System.Net.Http;
using PeldarexUtilesCSharp;
using System.Web.Script.Serialization;
using MiviLor;
using System.Net.Mail;

namespace Contabilidad
{
    [DesignerGenerated()]
    public partial class FrmCuentasCorrientes : Office2007RibbonForm
    {
        /// <summary>
        /// Stays null here; Dispose code that checks it for null before disposing would skip it
        /// until it is created.
        /// </summary>
        private System.ComponentModel.IContainer components;

        private TextBox _txtFoncte2;

        private TextBox _txtFaxcte1;

        private TextBox _txtFoncte1;

        private TextBox _txtEmacte;

        private TextBox _txtDircte;

        private TextBox _txtNomcte;

        private ComboBox _CmbComcte;

        private TextBox _TxtGircte;

        private DevComponents.DotNetBar.Controls.GroupPanel _GroupPanel1;

        private DevComponents.DotNetBar.TabControl _TabControl2;

        private TabControlPanel _TabControlPanel1;

        private TabItem _TabItem1;

        private LabelX _LabelX4;

        private LabelX _LabelX5;

        private LabelX _LabelX15;

        private LabelX _LabelX16;

        private LabelX _LabelX17;

        private LabelX _LabelX14;

        private LabelX _LabelX9;

        private LabelX _LabelX8;

        private LabelX _LabelX6;

        private RibbonControl _RibbonControl2;

        private Office2007StartButton _Office2007StartButton2;

        private ItemContainer _ItemContainer5;

        private ItemContainer _ItemContainer6;

        private ItemContainer _ItemContainer7;

        private ButtonItem _ButtonItem3;

        private ButtonItem _ButtonItem8;

        private ButtonItem _ButtonItem9;

        private ItemContainer _ItemContainer8;

        private ButtonItem _ButtonItem18;

        private DevComponents.DotNetBar.Controls.GroupPanel _GroupPanel;

        private ButtonX _ButtonX2;

        private ButtonX _ButtonX1;

        private TextBox _TxtCiudad;

        private ElementStyle _ElementStyle1;

        private ElementStyle _ElementStyle3;

        private ElementStyle _ElementStyle2;

        private LabelX _LabelX22;

        private TextBox _TxtRegion;

        private ElementStyle _ElementStyle4;

        private DevComponents.DotNetBar.Validator.Highlighter _Highlighter1;

        private ButtonItem _ButtonItem2;

        private ButtonItem _ButtonItem11;

        private ButtonItem _ButtonItem12;

        private ButtonItem _ButtonItem1;

        private ButtonItem _Btn_Agrega_Region;

        private ButtonItem _ButtonItem4;

        private ButtonItem _ButtonItem5;

        private ButtonItem _ButtonItem6;

        private ButtonItem _ButtonItem7;

        private DataGridView _dgvdetalle;

        private LabelX _LblDescCuenta;

        private DevComponents.DotNetBar.Controls.TextBoxX _TxtCtaContable;

        private LabelX _LabelX20;

        private TextBox _txtComent;

        private ComboBox _CmbCodcen;

        private LabelX _LabelX12;

        private LabelX _LabelX10;


        private LabelX _LabelX19;

        /// <summary>
        /// NumericUpDown.Value is a decimal and stays within the control's Minimum and Maximum, so
        /// code that reads it as an int must convert it.
        /// </summary>
        private NumericUpDown _TxtPlapagProv;

        private LabelX _LabelX23;

        private NumericUpDown _TxtPlapag;

        private LabelX _LabelX24;

        private LabelX _LabelX25;

        private LabelX _LabelX11;

        private DevComponents.DotNetBar.Bar _Bar2;

        private LabelItem _LabelItem2;

        private LabelItem _lblnombrefantasia;

        /// <summary>
        /// A CheckBox's Checked property is false until it is set, so an unset box reads as
        /// unchecked.
        /// </summary>
        private CheckBox _chkNoAprobacion;

        private LabelX _LabelX7;


        private CheckBox _chxExento;

        private ComboBox _cmbResponsablePostVenta;

        private LabelX _LabelX13;


        private ButtonItem _ButtonItem10;


        private TabControlPanel _TabControlPanel2;


        private TabControlPanel _TabControlPanel3;




        private LabelX _LabelX18;

        private LabelX _LabelX28;

        private LabelX _LabelX21;


        private TextBox _TxtRegionSuc;

        private LabelX _LabelX27;

        private LabelX _LabelX29;

        private LabelX _LabelX30;

        private LabelX _LabelX31;




        private LabelX _LabelX32;




        private LabelX _LabelX36;




        private LabelX _LabelX35;

        private LabelX _LabelX33;

        private LabelX _LabelX34;

        private TextBox _TxtCiudadDespacho;


        private TextBox _TxtCiudadSuc;








        private TabControlPanel _TabControlPanel6;

        private DevComponents.DotNetBar.Controls.GroupPanel _GroupPanel7;

        private DevComponents.DotNetBar.Controls.GroupPanel _GroupPanel2;

        private TabControlPanel _TabControlPanel7;

        private LabelX _LabelX38;

        private ComboBox _CmbTipoPersona;


        private ComboBox _CmbPais;

        private LabelX _LabelX37;

        private LabelX _LabelX1;


        private LabelX _LabelX2;



        private LabelX _LabelX3;









        /// <summary>
        /// The connection, utility and entity objects below are all null until assigned, so calling
        /// into any of them first needs that assignment.
        /// </summary>
        private ClsConexion oConexion;

        private ClsUtiles clsUtiles;

        private Clientes unCliente;

        private ClsContactos unContacto;

        /// <summary>
        /// Typed as System.Drawing.Region, a GDI+ region, not an application type, so the full name
        /// keeps it from being read as a region record.
        /// </summary>
        private System.Drawing.Region unaRegion;

        private UniNeg uncentro;

        /// <summary>
        /// Defaults to false, so code that branches on it treats the form as not in the new-record
        /// state until it is set.
        /// </summary>
        private bool nuevo;

        private int tipo;

        private ClsPlandeCuentas unacuenta;

        private ClsParametrosCon ParametrosCon;

        private ClsPanama unPanama;

        /// <summary>
        /// Null until created; once created, its indexer throws KeyNotFoundException for a missing
        /// int key, while TryGetValue does not.
        /// </summary>
        private Dictionary<int, string> tipoCliente;

        /// <summary>
        /// Null until assigned; any formatting or parsing that passes it must run after that
        /// assignment.
        /// </summary>
        private System.Globalization.CultureInfo cultura;

        private string pais;

        /// <summary>
        /// These saved values are separate from the controls: strings start null and ints start at
        /// 0 until assigned.
        /// </summary>
        private string txtfoncte;

        private string txtfaxcte;

        private int cmbredcte;

        private int cmbciucte;

        private int cmcomcte;

        /// <summary>
        /// This group with the _L suffix repeats the rut, address, phone, fax, city and three int
        /// fields, each still null or 0 until assigned.
        /// </summary>
        private string txtrutCliente_L;

        private string txtdircte_L;

        private string txtfoncte_L;

        private string txtfaxcte_L;

        private string txtciudad_L;

        private int cmbregcte_L;

        private int cmbciucte_L;

        private int cmbcomcte_L;

        /// <summary>
        /// A single string with the _A suffix, null until assigned.
        /// </summary>
        private string txtrutCliente_A;
    }
}
