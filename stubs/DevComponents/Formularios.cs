// Stands in for the DevComponents DotNetBar control suite: its forms are plain WinForms forms.
// Glass and border settings only style the frame; they are kept and change nothing. A title may carry the
// suite's markup (<b>…</b>); the frame shows it without the tags, as the buttons do.
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class Office2007Form : Form
    {
        public bool EnableGlass { get; set; } = true;
        public bool FlattenMDIBorder { get; set; } = true;

        public override string Text
        {
            get => base.Text;
            set => base.Text = Marcado.Quitar(value);
        }
    }

    public class Office2007RibbonForm : Office2007Form
    {
    }

    public class OfficeForm : Office2007Form
    {
    }
}
