// Lo que le falta a FrmCuentasCorrientes en el repositorio: los controles que InitializeComponent crea
// y nadie declara, los campos de respaldo que faltan y el enlace de los eventos que ninguna propiedad enlaza.
using System;
using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmCuentasCorrientes
    {
        internal DevComponents.DotNetBar.ButtonItem Btn_Agrega_Region;
        internal DevComponents.DotNetBar.ButtonItem ButtonItem1;
        internal DevComponents.DotNetBar.ButtonItem ButtonItem11;
        internal DevComponents.DotNetBar.ButtonItem ButtonItem12;
        internal DevComponents.DotNetBar.ButtonItem ButtonItem18;
        internal DevComponents.DotNetBar.ButtonItem ButtonItem2;
        internal DevComponents.DotNetBar.ButtonItem ButtonItem3;
        internal DevComponents.DotNetBar.ButtonItem ButtonItem4;
        internal DevComponents.DotNetBar.ButtonItem ButtonItem5;
        internal DevComponents.DotNetBar.ButtonItem ButtonItem6;
        internal DevComponents.DotNetBar.ButtonItem ButtonItem7;
        internal DevComponents.DotNetBar.ButtonItem ButtonItem8;
        internal DevComponents.DotNetBar.ButtonItem ButtonItem9;
        internal DevComponents.DotNetBar.ButtonX ButtonX1;
        internal DevComponents.DotNetBar.ButtonX ButtonX2;
        internal System.Windows.Forms.ComboBox CmbCodcen;
        internal System.Windows.Forms.ComboBox CmbComcte;
        internal DevComponents.DotNetBar.ElementStyle ElementStyle1;
        internal DevComponents.DotNetBar.ElementStyle ElementStyle2;
        internal DevComponents.DotNetBar.ElementStyle ElementStyle3;
        internal DevComponents.DotNetBar.ElementStyle ElementStyle4;
        internal DevComponents.DotNetBar.Controls.GroupPanel GroupPanel;
        internal DevComponents.DotNetBar.Controls.GroupPanel GroupPanel1;
        internal DevComponents.DotNetBar.Validator.Highlighter Highlighter1;
        internal DevComponents.DotNetBar.ItemContainer ItemContainer5;
        internal DevComponents.DotNetBar.ItemContainer ItemContainer6;
        internal DevComponents.DotNetBar.ItemContainer ItemContainer7;
        internal DevComponents.DotNetBar.ItemContainer ItemContainer8;
        internal DevComponents.DotNetBar.LabelX LabelX14;
        internal DevComponents.DotNetBar.LabelX LabelX15;
        internal DevComponents.DotNetBar.LabelX LabelX16;
        internal DevComponents.DotNetBar.LabelX LabelX17;
        internal DevComponents.DotNetBar.LabelX LabelX20;
        internal DevComponents.DotNetBar.LabelX LabelX22;
        internal DevComponents.DotNetBar.LabelX LabelX4;
        internal DevComponents.DotNetBar.LabelX LabelX5;
        internal DevComponents.DotNetBar.LabelX LabelX6;
        internal DevComponents.DotNetBar.LabelX LabelX8;
        internal DevComponents.DotNetBar.LabelX LabelX9;
        internal DevComponents.DotNetBar.LabelX LblDescCuenta;
        internal DevComponents.DotNetBar.Office2007StartButton Office2007StartButton2;
        internal DevComponents.DotNetBar.RibbonControl RibbonControl2;
        internal DevComponents.DotNetBar.TabControl TabControl2;
        internal DevComponents.DotNetBar.TabControlPanel TabControlPanel1;
        internal DevComponents.DotNetBar.TabItem TabItem1;
        internal System.Windows.Forms.TextBox TxtCiudad;
        internal DevComponents.DotNetBar.Controls.TextBoxX TxtCtaContable;
        internal System.Windows.Forms.TextBox TxtGircte;
        internal System.Windows.Forms.TextBox TxtRegion;
        internal System.Windows.Forms.DataGridView dgvdetalle;
        internal System.Windows.Forms.TextBox txtComent;
        internal System.Windows.Forms.TextBox txtDircte;
        internal System.Windows.Forms.TextBox txtEmacte;
        internal System.Windows.Forms.TextBox txtFaxcte1;
        internal System.Windows.Forms.TextBox txtFoncte1;
        internal System.Windows.Forms.TextBox txtFoncte2;
        internal System.Windows.Forms.TextBox txtNomcte;

        /// <summary>Enlaza los eventos sin enlace en las propiedades (lo llama el constructor).</summary>
        private void EnlazarEventos()
        {
            this.CmbComcte.KeyPress += this.CmbComcte_KeyPress;
            this.txtDigcte.KeyDown += this.txtDigcte_KeyDown;
            this.ButtonItem2.Click += this.ButtonItem2_Click;
            this.ButtonItem5.Click += this.ButtonItem5_Click;
            this.ButtonItem4.Click += this.ButtonItem4_Click;
            this.ButtonItem13.Click += this.ButtonItem13_Click;
            this.ButtonX1.Click += this.ButtonX1_Click;
            this.ButtonX2.Click += this.ButtonX2_Click;
            this.txtFoncte1.KeyPress += this.txtFoncte1_KeyPress;
            this.CmbComcte.PreviewKeyDown += this.CmbComcte_PreviewKeyDown;
            this.TxtCiudad.PreviewKeyDown += this.TxtCiudad_PreviewKeyDown;
            this.ButtonItem11.Click += this.ButtonItem11_Click_1;
            this.ButtonItem12.Click += this.ButtonItem12_Click;
            this.TxtCtaContable.ButtonCustomClick += this.TxtCtaContable_ButtonCustomClick;
            // El menu File: Nuevo, Guardar, Eliminar y Salir.
            this.ButtonItem3.Click += this.btn_Nuevo_Click;
            this.ButtonItem8.Click += this.btn_Grabar_Click;
            this.ButtonItem9.Click += this.btn_Elimina_Click;
            this.ButtonItem18.Click += this.btn_Cancelar_Click;
        }
    }
}
