// Stand-in for DevExpress.XtraTab: XtraTabControl is a TabControl, XtraTabPage a TabPage.
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraTab
{
    public partial class XtraTabControl : TabControl, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public XtraTabPage SelectedTabPage { get { return SelectedTab as XtraTabPage; } set { SelectedTab = value; } }
        public DefaultBoolean HeaderAutoFill { get; set; }
        public DefaultBoolean ShowTabHeader { get; set; }
        public int TabPageWidth { get; set; }
    }

    public partial class PageAppearance
    {
        public PageAppearance() { Header = new AppearanceObject(); PageClient = new AppearanceObject(); }
        public AppearanceObject Header { get; private set; }
        public AppearanceObject PageClient { get; private set; }
    }

    public partial class XtraTabPage : TabPage
    {
        TabControl _owner;
        public XtraTabPage() { Appearance = new PageAppearance(); }
        public PageAppearance Appearance { get; private set; }
        /// <summary>Hiding a page takes it out of its tab control; showing it puts it back.</summary>
        public bool PageVisible
        {
            get { return _owner == null || Parent == _owner; }
            set
            {
                // Taking the page out shifts the indexes and count of TabPages, whereas in
                // DevExpress a page with PageVisible false stays in TabPages.
                if (!value && Parent is TabControl) { _owner = (TabControl)Parent; _owner.TabPages.Remove(this); }
                else if (value && _owner != null && Parent != _owner) _owner.TabPages.Add(this);
            }
        }
    }
}
