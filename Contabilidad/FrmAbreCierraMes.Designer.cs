using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmAbreCierraMes : DevComponents.DotNetBar.Office2007Form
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
            this.LabelX1 = new DevComponents.DotNetBar.LabelX();
            this.TxtAño = new DevComponents.Editors.IntegerInput();
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.ChkMes01 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkMes02 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkMes03 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkMes04 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkMes05 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkMes06 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkMes07 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkMes08 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkMes09 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkMes10 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkMes11 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkMes12 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.SuspendLayout();
            this.LabelX1.Text = "Año";
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(40, 20);
            this.TxtAño.Name = "TxtAño";
            this.TxtAño.MinValue = 1900;
            this.TxtAño.MaxValue = 2100;
            this.TxtAño.Location = new System.Drawing.Point(60, 12);
            this.TxtAño.Size = new System.Drawing.Size(80, 20);
            this.TxtAño.ValueChanged += new EventHandler(this.TxtAño_ValueChanged);
            this.Controls.Add(this.LabelX1);
            this.Controls.Add(this.TxtAño);
            this.ChkMes01.Name = "ChkMes01";
            this.ChkMes01.Text = "Enero";
            this.ChkMes01.Location = new System.Drawing.Point(12, 48);
            this.ChkMes01.Size = new System.Drawing.Size(140, 22);
            this.Controls.Add(this.ChkMes01);
            this.ChkMes02.Name = "ChkMes02";
            this.ChkMes02.Text = "Febrero";
            this.ChkMes02.Location = new System.Drawing.Point(12, 74);
            this.ChkMes02.Size = new System.Drawing.Size(140, 22);
            this.Controls.Add(this.ChkMes02);
            this.ChkMes03.Name = "ChkMes03";
            this.ChkMes03.Text = "Marzo";
            this.ChkMes03.Location = new System.Drawing.Point(12, 100);
            this.ChkMes03.Size = new System.Drawing.Size(140, 22);
            this.Controls.Add(this.ChkMes03);
            this.ChkMes04.Name = "ChkMes04";
            this.ChkMes04.Text = "Abril";
            this.ChkMes04.Location = new System.Drawing.Point(12, 126);
            this.ChkMes04.Size = new System.Drawing.Size(140, 22);
            this.Controls.Add(this.ChkMes04);
            this.ChkMes05.Name = "ChkMes05";
            this.ChkMes05.Text = "Mayo";
            this.ChkMes05.Location = new System.Drawing.Point(12, 152);
            this.ChkMes05.Size = new System.Drawing.Size(140, 22);
            this.Controls.Add(this.ChkMes05);
            this.ChkMes06.Name = "ChkMes06";
            this.ChkMes06.Text = "Junio";
            this.ChkMes06.Location = new System.Drawing.Point(12, 178);
            this.ChkMes06.Size = new System.Drawing.Size(140, 22);
            this.Controls.Add(this.ChkMes06);
            this.ChkMes07.Name = "ChkMes07";
            this.ChkMes07.Text = "Julio";
            this.ChkMes07.Location = new System.Drawing.Point(162, 48);
            this.ChkMes07.Size = new System.Drawing.Size(140, 22);
            this.Controls.Add(this.ChkMes07);
            this.ChkMes08.Name = "ChkMes08";
            this.ChkMes08.Text = "Agosto";
            this.ChkMes08.Location = new System.Drawing.Point(162, 74);
            this.ChkMes08.Size = new System.Drawing.Size(140, 22);
            this.Controls.Add(this.ChkMes08);
            this.ChkMes09.Name = "ChkMes09";
            this.ChkMes09.Text = "Septiembre";
            this.ChkMes09.Location = new System.Drawing.Point(162, 100);
            this.ChkMes09.Size = new System.Drawing.Size(140, 22);
            this.Controls.Add(this.ChkMes09);
            this.ChkMes10.Name = "ChkMes10";
            this.ChkMes10.Text = "Octubre";
            this.ChkMes10.Location = new System.Drawing.Point(162, 126);
            this.ChkMes10.Size = new System.Drawing.Size(140, 22);
            this.Controls.Add(this.ChkMes10);
            this.ChkMes11.Name = "ChkMes11";
            this.ChkMes11.Text = "Noviembre";
            this.ChkMes11.Location = new System.Drawing.Point(162, 152);
            this.ChkMes11.Size = new System.Drawing.Size(140, 22);
            this.Controls.Add(this.ChkMes11);
            this.ChkMes12.Name = "ChkMes12";
            this.ChkMes12.Text = "Diciembre";
            this.ChkMes12.Location = new System.Drawing.Point(162, 178);
            this.ChkMes12.Size = new System.Drawing.Size(140, 22);
            this.Controls.Add(this.ChkMes12);
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Location = new System.Drawing.Point(12, 212);
            this.BtnGrabar.Size = new System.Drawing.Size(90, 26);
            this.BtnGrabar.Click += new EventHandler(this.BtnGrabar_Click);
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Location = new System.Drawing.Point(210, 212);
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.Click += new EventHandler(this.BtnSalir_Click);
            this.Controls.Add(this.BtnGrabar);
            this.Controls.Add(this.BtnSalir);
            this.ClientSize = new System.Drawing.Size(320, 250);
            this.Name = "FrmAbreCierraMes";
            this.Text = "Abre / Cierra Mes";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.Editors.IntegerInput TxtAño;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMes01;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMes02;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMes03;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMes04;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMes05;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMes06;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMes07;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMes08;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMes09;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMes10;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMes11;
        internal DevComponents.DotNetBar.Controls.CheckBoxX ChkMes12;
    }
}
