// Stands in for the DevComponents DotNetBar control suite: the items (buttons, labels, containers)
// that ribbons, bars and menus hold. An item is no control itself; the control that holds it shows it
// as a ToolStrip item (see MostradorElementos) and a click on it raises the item's Click.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>Something that shows items and is told when they change.</summary>
    internal interface IMostradorElementos
    {
        void Reconstruir();
    }

    public class BaseItem : Component
    {
        private string texto = "";
        private bool visible = true;
        private bool habilitado = true;
        private bool grupo;
        private eItemAlignment alineacion;

        public BaseItem()
        {
            SubItems = new SubItemsCollection(this);
        }

        public string Name { get; set; } = "";
        public object Tag { get; set; }
        public bool CanCustomize { get; set; } = true;

        /// <summary>A separator goes before the item.</summary>
        public bool BeginGroup
        {
            get => grupo;
            set { grupo = value; if (Vista != null) ReconstruirMostrador(); }
        }

        /// <summary>Far puts the item at the right end of its bar.</summary>
        public eItemAlignment ItemAlignment
        {
            get => alineacion;
            set { alineacion = value; Refrescar(); }
        }
        public bool Stretch { get; set; }

        public virtual string Text
        {
            get => texto;
            set { texto = value ?? ""; Refrescar(); }
        }

        public virtual bool Visible
        {
            get => visible;
            set { visible = value; Refrescar(); }
        }

        public virtual bool Enabled
        {
            get => habilitado;
            set { habilitado = value; Refrescar(); }
        }

        public SubItemsCollection SubItems { get; }

        /// <summary>The item that holds this one.</summary>
        internal BaseItem Parent { get; set; }

        public event EventHandler Click;
        public event MouseEventHandler MouseDown;
        public event EventHandler MouseHover;

        /// <summary>The ToolStrip item that shows this item, while a control shows it.</summary>
        internal ToolStripItem Vista;
        /// <summary>The control that shows this item when it is a top item of that control.</summary>
        internal IMostradorElementos Mostrador;
        /// <summary>Text of a SuperTooltip set on the item.</summary>
        internal string TextoAyuda;

        internal void RaiseClick()
        {
            if (Enabled) OnClick(EventArgs.Empty);
        }

        protected virtual void OnClick(EventArgs e) => Click?.Invoke(this, e);

        internal void OnMouseDown(MouseEventArgs e) => MouseDown?.Invoke(this, e);
        internal void OnMouseHover(EventArgs e) => MouseHover?.Invoke(this, e);

        /// <summary>Shows a changed text, state or image on the item's ToolStrip item.</summary>
        protected internal virtual void Refrescar()
        {
            if (Vista == null) return;
            Vista.Text = Marcado.Quitar(Text);
            if (Marcado.EsNegrita(Text) != Vista.Font.Bold)
                Vista.Font = new Font(Vista.Font, Marcado.EsNegrita(Text) ? FontStyle.Bold : FontStyle.Regular);
            Vista.Enabled = Enabled;
            // Visible, not Available: Mono lays the bar out again only for Visible, so an item shown later shows.
            Vista.Visible = Visible;
            Vista.ToolTipText = TextoAyuda;
            if (!(Vista.Owner is ToolStripDropDown))
                Vista.Alignment = ItemAlignment == eItemAlignment.Far ? ToolStripItemAlignment.Right : ToolStripItemAlignment.Left;
        }

        /// <summary>The control showing the top item above this one rebuilds its items.</summary>
        internal void ReconstruirMostrador()
        {
            BaseItem it = this;
            while (it != null)
            {
                if (it.Mostrador != null) { it.Mostrador.Reconstruir(); return; }
                it = it.Parent;
            }
        }

        public override string ToString() => Text;
    }

    /// <summary>The sub-items of an item, or the items of a control.</summary>
    public class SubItemsCollection : Collection<BaseItem>
    {
        private readonly BaseItem duenoItem;
        internal IMostradorElementos Mostrador;

        internal SubItemsCollection(BaseItem dueno) { duenoItem = dueno; }
        internal SubItemsCollection(IMostradorElementos mostrador) { Mostrador = mostrador; }

        public void AddRange(BaseItem[] items)
        {
            foreach (var it in items) Items.Add(Adoptar(it));
            Cambio();
        }

        private BaseItem Adoptar(BaseItem it)
        {
            it.Parent = duenoItem;
            if (Mostrador != null) it.Mostrador = Mostrador;
            return it;
        }

        private void Cambio()
        {
            if (Mostrador != null) Mostrador.Reconstruir();
            else duenoItem?.ReconstruirMostrador();
        }

        protected override void InsertItem(int index, BaseItem item) { base.InsertItem(index, Adoptar(item)); Cambio(); }
        protected override void SetItem(int index, BaseItem item) { base.SetItem(index, Adoptar(item)); Cambio(); }
        protected override void RemoveItem(int index)
        {
            var it = this[index];
            it.Parent = null;
            if (it.Mostrador == Mostrador) it.Mostrador = null;
            base.RemoveItem(index);
            Cambio();
        }
        protected override void ClearItems() { foreach (var it in this) { it.Parent = null; it.Mostrador = null; } base.ClearItems(); Cambio(); }
    }

    public class ButtonItem : BaseItem
    {
        private Image imagen;

        public Image Image
        {
            get => imagen;
            set { imagen = value; Refrescar(); }
        }

        public eButtonStyle ButtonStyle { get; set; }
        public eButtonColor ColorTable { get; set; }
        public Size ImageFixedSize { get; set; }
        public int SubItemsExpandWidth { get; set; }
        public bool AutoExpandOnClick { get; set; }
        public bool Expanded { get; set; }
        public eHotTrackingStyle HotTrackingStyle { get; set; }
        public eButtonImageListSelection ImageListSizeSelection { get; set; }
        public int ImagePaddingHorizontal { get; set; }
        public int ImagePaddingVertical { get; set; }
        public bool ShowSubItems { get; set; } = true;

        protected internal override void Refrescar()
        {
            base.Refrescar();
            if (Vista != null) Vista.Image = Image;
        }
    }

    /// <summary>The round application button of a ribbon; its sub-items are the file menu.</summary>
    public class Office2007StartButton : ButtonItem { }

    public class LabelItem : BaseItem
    {
        private Color colorTexto = Color.Empty;

        public Color ForeColor
        {
            get => colorTexto;
            set { colorTexto = value; if (Vista != null) Vista.ForeColor = value; }
        }

        public eBorderType BorderType { get; set; }
        public eBorderSide BorderSide { get; set; }
        public int PaddingTop { get; set; }
        public int PaddingBottom { get; set; }
    }

    /// <summary>Groups items; shown as its items one after the other.</summary>
    public class ItemContainer : BaseItem
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle TitleStyle { get; } = new ElementStyle();
        public eOrientation LayoutOrientation { get; set; }
        public eHorizontalItemsAlignment HorizontalItemAlignment { get; set; }
        public int ItemSpacing { get; set; }
        public Size MinimumSize { get; set; }

        // A container has no ToolStrip item of its own: the control showing it shows its items again.
        protected internal override void Refrescar() => ReconstruirMostrador();
    }

    public class GalleryContainer : ItemContainer
    {
        public bool EnableGalleryPopup { get; set; }
        public bool MultiLine { get; set; }
        public bool PopupUsesStandardScrollbars { get; set; }
    }

    /// <summary>The menu to customise the quick access toolbar: the stand-in offers none.</summary>
    public class QatCustomizeItem : BaseItem
    {
        public QatCustomizeItem() { Visible = false; }
    }
}
