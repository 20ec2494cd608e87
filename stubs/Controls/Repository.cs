// Stand-in for DevExpress.XtraEditors.Repository/Controls/Mask: editor settings, applied to the Windows Forms control that hosts them.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors
{
    public enum ImageLocation { Default, TopCenter, TopLeft, TopRight, MiddleCenter, MiddleLeft, MiddleRight, BottomCenter, BottomLeft, BottomRight }
}

namespace DevExpress.XtraEditors.Mask
{
    public enum MaskType { None, DateTime, DateTimeAdvancingCaret, Numeric, RegEx, Regular, Simple, Custom }

    public partial class MaskProperties
    {
        public MaskType MaskType { get; set; }
        public string EditMask { get; set; }
        public bool BeepOnError { get; set; }
    }
}

namespace DevExpress.XtraEditors.Controls
{
    public enum ButtonPredefines { Glyph, Close, Right, Left, Up, Down, Ellipsis, Undo, Redo, Delete, Combo, SpinUp, SpinDown, SpinRight, SpinLeft, Minus, Plus, OK, DropDown, Search, Clear }
    public enum TextEditStyles { Standard, DisableTextEditor, HideTextEditor }
    public enum BorderStyles { Default, NoBorder, Simple, Flat, HotFlat, UltraFlat, Style3D, Office2003 }
    public enum ShowDropDown { SingleClick, DoubleClick, Never }

    public partial class EditorButton
    {
        public EditorButton() : this(ButtonPredefines.Combo) { }
        public EditorButton(ButtonPredefines kind) { Kind = kind; Enabled = true; Visible = true; Width = -1; }
        public EditorButton(ButtonPredefines kind, string caption, int width, bool enabled, bool visible, bool isLeft,
            ImageLocation imageLocation, Image image, KeyShortcut shortcut, AppearanceObject appearance,
            string toolTip, object tag, SuperToolTip superTip, bool enableImageTransparency)
        {
            Kind = kind; Caption = caption; Width = width; Enabled = enabled; Visible = visible; IsLeft = isLeft;
            ImageLocation = imageLocation; Image = image; Shortcut = shortcut; Appearance = appearance;
            ToolTip = toolTip; Tag = tag; SuperTip = superTip;
        }
        public ButtonPredefines Kind { get; set; }
        public string Caption { get; set; }
        public int Width { get; set; }
        public bool Enabled { get; set; }
        public bool Visible { get; set; }
        public bool IsLeft { get; set; }
        public ImageLocation ImageLocation { get; set; }
        public Image Image { get; set; }
        public KeyShortcut Shortcut { get; set; }
        public AppearanceObject Appearance { get; set; }
        public string ToolTip { get; set; }
        public object Tag { get; set; }
        public SuperToolTip SuperTip { get; set; }
    }

    public partial class EditorButtonCollection : List<EditorButton>
    {
        public new EditorButton this[int index] { get { return base[index]; } }
    }

    /// <summary>The items of a combo box editor: the hosting ComboBox's own item list.</summary>
    public partial class ComboBoxItemCollection : IEnumerable
    {
        readonly ComboBox.ObjectCollection _items;
        public ComboBoxItemCollection(ComboBox.ObjectCollection items) { _items = items; }
        public object this[int index] { get { return _items[index]; } set { _items[index] = value; } }
        public int Count { get { return _items.Count; } }
        public int Add(object item) { return _items.Add(item); }
        public void AddRange(ICollection items) { foreach (object item in items) _items.Add(item); }
        public void Clear() { _items.Clear(); }
        public bool Contains(object item) { return _items.Contains(item); }
        public IEnumerator GetEnumerator() { return _items.GetEnumerator(); }
    }

    public partial class ButtonPressedEventArgs : EventArgs
    {
        public ButtonPressedEventArgs(EditorButton button) { Button = button; }
        public EditorButton Button { get; private set; }
    }
    public delegate void ButtonPressedEventHandler(object sender, ButtonPressedEventArgs e);

    public partial class ConvertEditValueEventArgs : EventArgs
    {
        public ConvertEditValueEventArgs(object value) { Value = value; }
        public object Value { get; set; }
        public bool Handled { get; set; }
    }
}

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Settings of one editor; Owner is the control they apply to.</summary>
    public partial class RepositoryItem : ISupportInitialize
    {
        public RepositoryItem(Control owner)
        {
            Owner = owner; Appearance = new AppearanceObject(); AppearanceDropDown = new AppearanceObject();
        }
        protected Control Owner { get; private set; }
        public AppearanceObject Appearance { get; private set; }
        public AppearanceObject AppearanceDropDown { get; private set; }
        public BorderStyles BorderStyle { get; set; }
        public virtual bool ReadOnly { get; set; }
        public virtual void BeginInit() { }
        /// <summary>
        /// Appearance reaches the hosting control only here, and only the font and colours whose
        /// Options flag is set. A change made after EndInit is not applied, unlike DevExpress,
        /// where appearance changes show at once.
        /// </summary>
        public virtual void EndInit()
        {
            if (Appearance.Options.UseFont && Appearance.Font != null) Owner.Font = Appearance.Font;
            if (Appearance.Options.UseForeColor) Owner.ForeColor = Appearance.ForeColor;
            if (Appearance.Options.UseBackColor) Owner.BackColor = Appearance.BackColor;
            var box = Owner as TextBoxBase;
            // Border style is copied only to text-box owners, and Default leaves the control's own
            // border as it was, while DevExpress applies the border style to every editor.
            if (box != null && BorderStyle != BorderStyles.Default) box.BorderStyle = EditorBorder.ToWinForms(BorderStyle);
        }
    }

    public partial class RepositoryItemTextEdit : RepositoryItem
    {
        public RepositoryItemTextEdit(Control owner) : base(owner) { Mask = new Mask.MaskProperties(); }
        public Mask.MaskProperties Mask { get; private set; }
        public override bool ReadOnly
        {
            get { var box = Owner as TextBoxBase; return box != null ? box.ReadOnly : base.ReadOnly; }
            set { var box = Owner as TextBoxBase; if (box != null) box.ReadOnly = value; else base.ReadOnly = value; }
        }
    }

    public partial class RepositoryItemMemoEdit : RepositoryItemTextEdit
    {
        public RepositoryItemMemoEdit(TextBox owner) : base(owner) { }
        public bool HideSelection { get { return ((TextBox)Owner).HideSelection; } set { ((TextBox)Owner).HideSelection = value; } }
        public ScrollBars ScrollBars { get { return ((TextBox)Owner).ScrollBars; } set { ((TextBox)Owner).ScrollBars = value; } }
    }

    public partial class RepositoryItemButtonEdit : RepositoryItemTextEdit
    {
        public RepositoryItemButtonEdit(Control owner) : base(owner) { Buttons = new EditorButtonCollection(); }
        public EditorButtonCollection Buttons { get; private set; }
        public virtual TextEditStyles TextEditStyle { get; set; }
    }

    public partial class RepositoryItemComboBox : RepositoryItemButtonEdit
    {
        public RepositoryItemComboBox(ComboBox owner) : base(owner) { }
        ComboBox Combo { get { return (ComboBox)Owner; } }
        public ComboBoxItemCollection Items { get { return _items ?? (_items = new ComboBoxItemCollection(Combo.Items)); } }
        ComboBoxItemCollection _items;
        public bool Sorted { get { return Combo.Sorted; } set { Combo.Sorted = value; } }
        public int DropDownRows { get { return Combo.MaxDropDownItems; } set { Combo.MaxDropDownItems = value; } }
        public override TextEditStyles TextEditStyle
        {
            get { return base.TextEditStyle; }
            // DisableTextEditor and HideTextEditor both give a list-only combo, where the user can
            // pick but not type. DevExpress hides the text area altogether for HideTextEditor.
            set { base.TextEditStyle = value; Combo.DropDownStyle = value == TextEditStyles.Standard ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList; }
        }
        public override void EndInit()
        {
            base.EndInit();
            // The drop-down font becomes the font of the whole combo, edit box included, when no
            // main font is set. In DevExpress, AppearanceDropDown styles only the drop-down list.
            if (AppearanceDropDown.Options.UseFont && AppearanceDropDown.Font != null && !Appearance.Options.UseFont) Combo.Font = AppearanceDropDown.Font;
        }
    }

    public partial class RepositoryItemFontEdit : RepositoryItemComboBox
    {
        public RepositoryItemFontEdit(ComboBox owner) : base(owner) { }
        public bool ShowSymbolFontPreview { get; set; }
    }

    public partial class RepositoryItemColorEdit : RepositoryItemButtonEdit
    {
        public RepositoryItemColorEdit(Control owner) : base(owner) { }
        public HorzAlignment ColorAlignment { get; set; }
        /// <summary>
        /// ShowSystemColors and ShowWebColors are only stored here. In DevExpress they decide
        /// whether the colour popup shows its System and Web tabs.
        /// </summary>
        public bool ShowSystemColors { get; set; }
        public bool ShowWebColors { get; set; }
    }

    /// <summary>MinValue and MaxValue both 0 leave the value unlimited.</summary>
    public partial class RepositoryItemSpinEdit : RepositoryItemButtonEdit
    {
        decimal _min, _max;
        public RepositoryItemSpinEdit(NumericUpDown owner) : base(owner) { ApplyLimits(); }
        NumericUpDown Spin { get { return (NumericUpDown)Owner; } }
        public decimal MinValue { get { return _min; } set { _min = value; ApplyLimits(); } }
        public decimal MaxValue { get { return _max; } set { _max = value; ApplyLimits(); } }
        void ApplyLimits()
        {
            bool unlimited = _min == 0 && _max == 0;
            Spin.Maximum = unlimited ? decimal.MaxValue : Math.Max(_min, _max);
            Spin.Minimum = unlimited ? decimal.MinValue : _min;
        }
        public override void BeginInit() { ((ISupportInitialize)Spin).BeginInit(); }
        public override void EndInit() { base.EndInit(); ((ISupportInitialize)Spin).EndInit(); }
    }

    public partial class RepositoryItemCalcEdit : RepositoryItemButtonEdit
    {
        public RepositoryItemCalcEdit(Control owner) : base(owner) { }
        public int Precision { get; set; }
        public ShowDropDown ShowDropDown { get; set; }
    }

    public partial class RepositoryItemCheckEdit : RepositoryItem
    {
        public RepositoryItemCheckEdit(CheckBox owner) : base(owner) { }
        public string Caption { get { return Owner.Text; } set { Owner.Text = value; } }
    }

    public partial class RepositoryItemMarqueeProgressBar : RepositoryItem
    {
        public RepositoryItemMarqueeProgressBar(ProgressBar owner) : base(owner) { }
        ProgressBar Bar { get { return (ProgressBar)Owner; } }
        public bool Stopped
        {
            get { return Bar.Style != ProgressBarStyle.Marquee; }
            set { Bar.Style = value ? ProgressBarStyle.Blocks : ProgressBarStyle.Marquee; }
        }
    }
}
