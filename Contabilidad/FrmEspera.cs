using System;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>Aviso "espere" mientras se genera un archivo (frmCuentasCorrientes: GridAExcel).</summary>
    public partial class FrmWait2 : DevComponents.DotNetBar.Office2007Form
    {
        public FrmWait2()
        {
            InitializeComponent();
        }
    }

    /// <summary>Aviso con su texto en Label1 mientras se buscan impresoras (FrmParametros).</summary>
    public partial class FrmWait3 : DevComponents.DotNetBar.Office2007Form
    {
        public FrmWait3()
        {
            InitializeComponent();
        }
    }

    /// <summary>Avance de un proceso largo (libros de compras y ventas) en CircularProgress1.</summary>
    public partial class FrmConteo : DevComponents.DotNetBar.Office2007Form
    {
        public FrmConteo()
        {
            InitializeComponent();
        }
    }
}
