// Stands in for the DevComponents DotNetBar control suite: shows items as ToolStrip items.
// Buttons become ToolStrip buttons (menu items inside a menu), a button with sub-items opens them as a
// drop-down menu, labels become ToolStrip labels and containers show their items in line.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    internal static class MostradorElementos
    {
        /// <summary>Adds to <paramref name="destino"/> the ToolStrip items that show <paramref name="items"/>.</summary>
        public static void Llenar(ToolStripItemCollection destino, IEnumerable<BaseItem> items, bool enMenu, bool grande)
        {
            foreach (var item in items)
            {
                if (item is QatCustomizeItem) continue;
                if (item.BeginGroup && destino.Count > 0) destino.Add(new ToolStripSeparator());
                if (item is ItemContainer)
                {
                    if (item.Visible) Llenar(destino, item.SubItems, enMenu, grande);
                    continue;
                }
                var vista = Crear(item, enMenu, grande);
                item.Vista = vista;
                vista.Tag = item;
                vista.MouseDown += (s, e) => item.OnMouseDown(e);
                vista.MouseHover += (s, e) => item.OnMouseHover(e);
                destino.Add(vista);
                item.Refrescar();
            }
        }

        private static ToolStripItem Crear(BaseItem item, bool enMenu, bool grande)
        {
            if (item is LabelItem etiqueta)
            {
                var lbl = new ToolStripLabel();
                if (!etiqueta.ForeColor.IsEmpty) lbl.ForeColor = etiqueta.ForeColor;
                return lbl;
            }
            bool conSubItems = item.SubItems.Count > 0;
            if (enMenu)
            {
                var mi = new ToolStripMenuItem();
                if (conSubItems) Llenar(mi.DropDownItems, item.SubItems, true, false);
                else mi.Click += (s, e) => item.RaiseClick();
                return mi;
            }
            ToolStripItem boton;
            if (conSubItems)
            {
                var dd = new ToolStripDropDownButton { ShowDropDownArrow = (item as ButtonItem)?.ShowSubItems ?? true };
                Llenar(dd.DropDownItems, item.SubItems, true, false);
                boton = dd;
            }
            else
            {
                boton = new ToolStripButton();
            }
            boton.Click += (s, e) => item.RaiseClick();
            boton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText;
            if (grande)
            {
                boton.TextImageRelation = TextImageRelation.ImageAboveText;
                boton.ImageScaling = ToolStripItemImageScaling.None;
            }
            return boton;
        }

        /// <summary>A ToolStrip that fills the control holding it.</summary>
        public static ToolStrip NuevaBarra(bool grande)
        {
            return new ToolStrip
            {
                GripStyle = ToolStripGripStyle.Hidden,
                RenderMode = ToolStripRenderMode.System,
                AutoSize = false,
                Dock = DockStyle.Fill,
                ImageScalingSize = grande ? new Size(32, 32) : new Size(16, 16),
                BackColor = SystemColors.Control
            };
        }
    }
}
