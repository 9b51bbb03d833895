namespace Contabilidad
{
    public partial class FrmDiseñadorDocumentos : DevComponents.DotNetBar.Office2007Form
    {
        //Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        //Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmDiseñadorDocumentos));
            this.designerControl1 = new Stimulsoft.Report.Design.StiDesignerControl();
            this.SuspendLayout();
            // 
            // designerControl1
            // 
            this.designerControl1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(207)))), ((int)(((byte)(221)))), ((int)(((byte)(238)))));
            this.designerControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.designerControl1.Location = new System.Drawing.Point(0, 0);
            this.designerControl1.Name = "designerControl1";
            this.designerControl1.ShowToolbarDockStyle = true;
            this.designerControl1.ShowToolbarTools = true;
            this.designerControl1.Size = new System.Drawing.Size(990, 562);
            this.designerControl1.TabIndex = 0;
            // 
            // FrmDiseñadorDocumentos
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(990, 562);
            this.Controls.Add(this.designerControl1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FrmDiseñadorDocumentos";
            this.Text = "Diseñador Cotización";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.ResumeLayout(false);

        }

        #region "Eventos_Controles"
        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        [System.Runtime.CompilerServices.AccessedThroughProperty("designerControl1")]
        private Stimulsoft.Report.Design.StiDesignerControl _designerControl1;

        internal virtual Stimulsoft.Report.Design.StiDesignerControl designerControl1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _designerControl1;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler eventHandler = designerControl1_Load;
                if (_designerControl1 != null)
                {
                    _designerControl1.Load -= eventHandler;
                }

                _designerControl1 = value;
                if (_designerControl1 != null)
                {
                    _designerControl1.Load += eventHandler;
                }
            }
        }
        #endregion
    }
}
