using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmAfiInformeMINEDUC : DevComponents.DotNetBar.Office2007Form
    {
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        private System.ComponentModel.IContainer components;

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.SuspendLayout();
            this.LabelX1 = new DevComponents.DotNetBar.LabelX();
            this.LabelX1.Text = "Periodo";
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX1);
            this.TxtPeriodo = new DevComponents.Editors.IntegerInput();
            this.TxtPeriodo.Name = "TxtPeriodo";
            this.TxtPeriodo.Location = new System.Drawing.Point(122, 12);
            this.TxtPeriodo.Size = new System.Drawing.Size(70, 20);
            this.Controls.Add(this.TxtPeriodo);
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.LabelX2.Text = "Grupo";
            this.LabelX2.Location = new System.Drawing.Point(12, 42);
            this.LabelX2.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX2);
            this.CmbGrupo = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbGrupo.Name = "CmbGrupo";
            this.CmbGrupo.Location = new System.Drawing.Point(122, 42);
            this.CmbGrupo.Size = new System.Drawing.Size(200, 20);
            this.CmbGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.Controls.Add(this.CmbGrupo);
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.LabelX3.Text = "Unidad Negocio";
            this.LabelX3.Location = new System.Drawing.Point(12, 72);
            this.LabelX3.Size = new System.Drawing.Size(104, 20);
            this.Controls.Add(this.LabelX3);
            this.CmbUninegActivo = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.CmbUninegActivo.Name = "CmbUninegActivo";
            this.CmbUninegActivo.Location = new System.Drawing.Point(122, 72);
            this.CmbUninegActivo.Size = new System.Drawing.Size(200, 20);
            this.CmbUninegActivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.Controls.Add(this.CmbUninegActivo);
            this.BtnImprimir = new DevComponents.DotNetBar.ButtonX();
            this.BtnImprimir.Name = "BtnImprimir";
            this.BtnImprimir.Text = "Imprimir";
            this.BtnImprimir.Location = new System.Drawing.Point(12, 102);
            this.BtnImprimir.Size = new System.Drawing.Size(90, 26);
            this.BtnImprimir.Click += new EventHandler(this.BtnImprimir_Click);
            this.Controls.Add(this.BtnImprimir);
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Location = new System.Drawing.Point(108, 102);
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.Click += new EventHandler(this.BtnSalir_Click);
            this.Controls.Add(this.BtnSalir);
            this.ClientSize = new System.Drawing.Size(400, 140);
            this.Name = "FrmAfiInformeMINEDUC";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Planilla Inventario MINEDUC";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.Editors.IntegerInput TxtPeriodo;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbGrupo;
        internal DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.DotNetBar.Controls.ComboBoxEx CmbUninegActivo;
        internal DevComponents.DotNetBar.ButtonX BtnImprimir;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
