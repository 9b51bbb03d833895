// Stands in for the DevComponents DotNetBar control suite: message box, tooltips and the focus
// highlighter.
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>The suite's message box: the WinForms one.</summary>
    public static class MessageBoxEx
    {
        public static DialogResult Show(string text) => MessageBox.Show(text);

        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) =>
            MessageBox.Show(text, caption, buttons, icon);
    }

    /// <summary>Texts of a tooltip: a header, a body and a footer.</summary>
    public class SuperTooltipInfo
    {
        public string HeaderText { get; set; } = "";
        public string BodyText { get; set; } = "";
        public string FooterText { get; set; } = "";

        internal string Texto()
        {
            var partes = new List<string>();
            foreach (var p in new[] { HeaderText, BodyText, FooterText })
                if (!string.IsNullOrEmpty(p)) partes.Add(p);
            return string.Join("\n", partes);
        }
    }

    /// <summary>Shows a tooltip on the controls and items given to it.</summary>
    public class SuperTooltip : Component
    {
        private readonly System.Windows.Forms.ToolTip ayuda = new System.Windows.Forms.ToolTip();

        public void SetSuperTooltip(Component component, SuperTooltipInfo info)
        {
            string texto = info?.Texto();
            if (component is Control control) ayuda.SetToolTip(control, texto);
            else if (component is BaseItem item) { item.TextoAyuda = texto; item.Refrescar(); }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) ayuda.Dispose();
            base.Dispose(disposing);
        }
    }

    /// <summary>The suite's tooltip component; the forms only create it.</summary>
    public class ToolTip : Component
    {
    }
}

namespace DevComponents.DotNetBar.Validator
{
    /// <summary>Marks the focused control of a form with a coloured frame; the stand-in keeps the settings only.</summary>
    public class Highlighter : Component
    {
        private readonly Dictionary<Control, bool> resaltar = new Dictionary<Control, bool>();

        public Control ContainerControl { get; set; }
        public string LicenseKey { get; set; }

        public void SetHighlightOnFocus(Control control, bool value) => resaltar[control] = value;
    }
}
