// Stands in for the DevComponents DotNetBar control suite: the enumerations the forms set.
// Most of them only choose a look; the stand-in keeps the value and draws plain WinForms.
using System;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public enum eCornerType { Inherit, Square, Rounded, Diagonal }
    public enum eStyleBorderType { None, Solid, Dash, Dot, DashDot, DashDotDot, Double, Etched }
    public enum eStyleTextAlignment { Near, Center, Far }
    public enum eColorSchemePart
    {
        None, BarBackground, BarBackground2, BarDockedBorder, ItemBackground, ItemBackground2, ItemText,
        PanelBackground, PanelBackground2, PanelBorder, PanelText
    }
    public enum eDotNetBarStyle { OfficeXP, Office2003, VS2005, Office2007, StyleManagerControlled }
    public enum eButtonStyle { Default, TextOnlyAlways, ImageAndText }
    public enum eCheckBoxStyle { CheckBox, RadioButton }
    public enum eButtonColor { Blue, BlueOrb, BlueWithBackground, Magenta, MagentaWithBackground, Orange, OrangeWithBackground, Office2007WithBackground }
    public enum eButtonImageListSelection { NotSet, Default, Small, Medium, Large }
    public enum eButtonTextAlignment { Center, Left, Right }
    public enum eImagePosition { Left, Right, Top, Bottom }
    public enum eHotTrackingStyle { None, Default, Color, Image, Glow }
    public enum eItemAlignment { Near, Center, Far }
    public enum eHorizontalItemsAlignment { Left, Center, Right }
    public enum eOrientation { Horizontal, Vertical }
    public enum eProgressItemType { Standard, Marquee }
    public enum eBorderType { None, SingleLine, Etched, Raised, Sunken }
    [Flags]
    public enum eBorderSide { None = 0, Left = 1, Right = 2, Top = 4, Bottom = 8, All = 15 }
    public enum eTabCloseButtonPosition { Left, Right }
    public enum eTabLayoutType { FitContainer, FixedWithNavigationBox, MultilineNoNavigationBox, MultilineWithNavigationBox }
    public enum eTabStripStyle { Flat, Office2003, OneNote, VS2005, SimulatedTheme, Office2007Document, Office2007Dock, Office2010Backstage }

    /// <summary>Keyboard shortcut of a button: the value is the key combination it answers to.</summary>
    public enum eShortcut
    {
        /// <summary>
        /// DotNetBar's eShortcut lists many more key combinations. This stub holds only these four,
        /// so code naming any other member will not compile against it.
        /// </summary>
        None = 0,
        F2 = Keys.F2,
        F4 = Keys.F4,
        AltDown = Keys.Alt | Keys.Down,
        AltDownArrow = Keys.Alt | Keys.Down
    }
}

namespace DevComponents.Editors
{
    public enum eHorizontalAlignment { Left, Center, Right }
}
