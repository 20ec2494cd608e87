// Stand-in for DevExpress.Utils (tooltips, appearance objects): plain data, written from the project's calls.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum DefaultBoolean { True, False, Default }
    public enum HorzAlignment { Default, Near, Center, Far }
    public enum WordWrap { Default, Wrap, NoWrap }
    public enum ToolTipIconType { None, Application, Asterisk, Error, Exclamation, Hand, Information, Question, Warning, WindLogo }

    public partial class AppearanceOptions
    {
        public bool UseFont { get; set; }
        public bool UseForeColor { get; set; }
        public bool UseBackColor { get; set; }
        public bool UseImage { get; set; }
        public bool UseTextOptions { get; set; }
    }

    public partial class TextOptions
    {
        public HorzAlignment HAlignment { get; set; }
        public WordWrap WordWrap { get; set; }
    }

    public partial class AppearanceObject
    {
        public AppearanceObject() { Options = new AppearanceOptions(); TextOptions = new TextOptions(); }
        /// <summary>
        /// Setting Font, ForeColor or BackColor leaves the matching Options flag off, unlike
        /// DevExpress, which turns it on. RepositoryItem.EndInit applies only flagged values.
        /// </summary>
        public Font Font { get; set; }
        public Color ForeColor { get; set; }
        public Color BackColor { get; set; }
        public Image Image { get; set; }
        public AppearanceOptions Options { get; private set; }
        public TextOptions TextOptions { get; private set; }
    }

    public partial class SerializableAppearanceObject : AppearanceObject { }

    public partial class KeyShortcut
    {
        public KeyShortcut(Keys key) { Key = key; }
        public Keys Key { get; private set; }
    }

    public abstract partial class BaseToolTipItem { }

    public partial class ToolTipItem : BaseToolTipItem
    {
        public ToolTipItem() { Appearance = new AppearanceObject(); }
        public string Text { get; set; }
        public Image Image { get; set; }
        public int LeftIndent { get; set; }
        public AppearanceObject Appearance { get; private set; }
    }

    public partial class ToolTipTitleItem : ToolTipItem { }
    public partial class ToolTipSeparatorItem : BaseToolTipItem { }

    public partial class SuperToolTip
    {
        public SuperToolTip() { Items = new List<BaseToolTipItem>(); }
        public List<BaseToolTipItem> Items { get; private set; }
        public DefaultBoolean AllowHtmlText { get; set; }
    }
}
