// Stand-in for DevExpress.XtraEditors: each editor is the nearest Windows Forms control, with the DevExpress members the project calls.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public partial class XtraForm : Form { }

    public static partial class XtraMessageBox
    {
        /// <summary>
        /// This shows the standard Windows message box, so the dialog follows no skin as the
        /// DevExpress one does. The DialogResult comes back unchanged.
        /// </summary>
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons) { return MessageBox.Show(text, caption, buttons); }
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) { return MessageBox.Show(text, caption, buttons, icon); }
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) { return MessageBox.Show(text, caption, buttons, icon, defaultButton); }
    }

    /// <summary>Look-and-feel settings of one control (data only).</summary>
    public partial class ControlLookAndFeel
    {
        public LookAndFeelStyle Style { get; set; }
    }

    public partial class SimpleButton : Button
    {
        public SimpleButton() { Appearance = new AppearanceObject(); LookAndFeel = new ControlLookAndFeel(); }
        public AppearanceObject Appearance { get; private set; }
        public ControlLookAndFeel LookAndFeel { get; private set; }
        public SuperToolTip SuperTip { get; set; }
        public ToolTipIconType ToolTipIconType { get; set; }
    }

    public partial class CheckButton : CheckBox
    {
        public CheckButton() { Appearance = System.Windows.Forms.Appearance.Button; }
        public SuperToolTip SuperTip { get; set; }
    }

    public partial class TextEdit : TextBox
    {
        public TextEdit() { Properties = CreateProperties(); }
        protected virtual RepositoryItemTextEdit CreateProperties() { return new RepositoryItemTextEdit(this); }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public RepositoryItemTextEdit Properties { get; private set; }
        /// <summary>
        /// EditValue is always the text here: setting 5 reads back as the string "5", and null
        /// reads back as an empty string. DevExpress keeps the value object that was set.
        /// </summary>
        public virtual object EditValue { get { return Text; } set { Text = value == null ? "" : Convert.ToString(value); } }
        public SuperToolTip SuperTip { get; set; }
        public ToolTipIconType ToolTipIconType { get; set; }
        public void ResetSuperTip() { SuperTip = null; }
        public bool IsModified { get { return Modified; } set { Modified = value; } }
        private string accepted = "";
        // A RegEx mask refuses text that does not match it whole: the last accepted text comes back.
        protected override void OnTextChanged(EventArgs e)
        {
            var mask = Properties == null ? null : Properties.Mask;
            // Only RegEx masks are enforced, and only after the change. Text that does not match
            // the whole pattern is replaced by the last text that did, so with EditMask \d* typing
            // "12a" brings back "12". Empty text always passes. DevExpress rejects keystrokes
            // before they land and also enforces its other mask types.
            if (mask != null && mask.MaskType == Mask.MaskType.RegEx && Text.Length > 0
                && !System.Text.RegularExpressions.Regex.IsMatch(Text, "^(?:" + mask.EditMask + ")$"))
            {
                Text = accepted;
                return;
            }
            accepted = Text;
            base.OnTextChanged(e);
        }
    }

    public partial class MemoEdit : TextEdit
    {
        public MemoEdit() { Multiline = true; AcceptsReturn = true; }
        protected override RepositoryItemTextEdit CreateProperties() { return new RepositoryItemMemoEdit(this); }
        public new RepositoryItemMemoEdit Properties { get { return (RepositoryItemMemoEdit)base.Properties; } }
    }

    public partial class CalcEdit : TextEdit
    {
        public event ButtonPressedEventHandler ButtonPressed;
        protected override RepositoryItemTextEdit CreateProperties() { return new RepositoryItemCalcEdit(this); }
        public new RepositoryItemCalcEdit Properties { get { return (RepositoryItemCalcEdit)base.Properties; } }
        public virtual decimal Value
        {
            get { decimal d; return decimal.TryParse(Text, out d) ? d : 0m; }
            set { Text = value.ToString(); }
        }
        protected virtual object ExtractParsedValue(ConvertEditValueEventArgs e) { return e.Value; }
        public override object EditValue
        {
            get { return ExtractParsedValue(new ConvertEditValueEventArgs(Text)); }
            set { base.EditValue = value; }
        }
    }

    public partial class ComboBoxEdit : ComboBox
    {
        public ComboBoxEdit() { Properties = CreateProperties(); }
        protected virtual RepositoryItemComboBox CreateProperties() { return new RepositoryItemComboBox(this); }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public RepositoryItemComboBox Properties { get; private set; }
        public object EditValue
        {
            get { return SelectedItem ?? (object)Text; }
            set { if (value != null && Items.Contains(value)) SelectedItem = value; else Text = value == null ? "" : Convert.ToString(value); }
        }
        public SuperToolTip SuperTip { get; set; }
        public ToolTipIconType ToolTipIconType { get; set; }
    }

    public partial class FontEdit : ComboBoxEdit
    {
        public FontEdit()
        {
            foreach (FontFamily family in FontFamily.Families) Items.Add(family.Name);
        }
        protected override RepositoryItemComboBox CreateProperties() { return new RepositoryItemFontEdit(this); }
        public new RepositoryItemFontEdit Properties { get { return (RepositoryItemFontEdit)base.Properties; } }
    }

    public partial class ColorEdit : Button
    {
        Color _color;
        public ColorEdit() { Properties = new RepositoryItemColorEdit(this); }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public RepositoryItemColorEdit Properties { get; private set; }
        public event EventHandler EditValueChanged;
        public Color Color
        {
            get { return _color; }
            // EditValueChanged is raised on every assignment, even of the current colour, unlike
            // DevExpress, which raises it only when the value changes.
            set { _color = value; BackColor = value; if (EditValueChanged != null) EditValueChanged(this, EventArgs.Empty); }
        }
        public object EditValue { get { return Color; } set { Color = value is Color ? (Color)value : Color.Empty; } }
        public SuperToolTip SuperTip { get; set; }
        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            using (var dialog = new ColorDialog { Color = Color })
                if (dialog.ShowDialog(this) == DialogResult.OK) Color = dialog.Color;
        }
    }

    public partial class SpinEdit : NumericUpDown
    {
        public SpinEdit() { Properties = new RepositoryItemSpinEdit(this); }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public RepositoryItemSpinEdit Properties { get; private set; }
        public object EditValue { get { return Value; } set { Value = Convert.ToDecimal(value); } }
        public SuperToolTip SuperTip { get; set; }
        public ToolTipIconType ToolTipIconType { get; set; }
    }

    public partial class CheckEdit : CheckBox
    {
        public CheckEdit() { Properties = new RepositoryItemCheckEdit(this); }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public RepositoryItemCheckEdit Properties { get; private set; }
        public SuperToolTip SuperTip { get; set; }
        public ToolTipIconType ToolTipIconType { get; set; }
    }

    public partial class MarqueeProgressBarControl : ProgressBar
    {
        public MarqueeProgressBarControl() { Style = ProgressBarStyle.Marquee; Properties = new RepositoryItemMarqueeProgressBar(this); }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public RepositoryItemMarqueeProgressBar Properties { get; private set; }
        public object EditValue { get; set; }
    }

    public partial class ListBoxControl : ListBox, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { if (Appearance.Options.UseFont && Appearance.Font != null) Font = Appearance.Font; }
        BorderStyles _border;
        public ListBoxControl() { Appearance = new AppearanceObject(); }
        public AppearanceObject Appearance { get; private set; }
        public new BorderStyles BorderStyle
        {
            get { return _border; }
            set { _border = value; base.BorderStyle = EditorBorder.ToWinForms(value); }
        }
    }

    public partial class PanelControl : Panel, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        BorderStyles _border;
        public PanelControl() { base.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle; }
        public new BorderStyles BorderStyle
        {
            get { return _border; }
            set { _border = value; base.BorderStyle = EditorBorder.ToWinForms(value); }
        }
    }

    internal static class EditorBorder
    {
        public static BorderStyle ToWinForms(BorderStyles style)
        {
            // Every style except NoBorder and Style3D, Default included, draws as one plain line.
            // DevExpress draws Flat, HotFlat, UltraFlat and the others differently.
            return style == BorderStyles.NoBorder ? BorderStyle.None : style == BorderStyles.Style3D ? BorderStyle.Fixed3D : BorderStyle.FixedSingle;
        }
    }

    public partial class XtraScrollableControl : Panel
    {
        public XtraScrollableControl() { AutoScroll = true; Appearance = new AppearanceObject(); }
        public AppearanceObject Appearance { get; private set; }
    }

    public partial class GroupControl : GroupBox { }
}

namespace DevExpress.XtraEditors.ScrollHelpers
{
    /// <summary>Lets a control's own scroll bars serve; nothing to draw in the stand-in.</summary>
    public partial class ScrollBarAPIHelper
    {
        public Control Control { get; private set; }
        public Control Container { get; private set; }
        public void Init(Control control, Control container) { Control = control; Container = container; }
        public void UpdateScrollBars() { if (Control != null) Control.Invalidate(); }
    }
}
