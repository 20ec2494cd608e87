// Stand-in for RichTextExtensions.AdvancedRichTextBox: a RichTextBox whose extra selection members work through RichTextBox's own.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace RichTextExtensions
{
    public partial class AdvancedRichTextBox : RichTextBox
    {
        public enum RichTextAlign { Left, Right, Center, Justify }

        public partial class CharStyle
        {
            public bool Bold { get; set; }
            public bool Italic { get; set; }
            public bool Underline { get; set; }
            public bool Strikeout { get; set; }
            public bool Link { get; set; }
        }

        public partial class ParaLineSpacing
        {
            public enum LineSpacingStyle { Unknown, SingleSpacing, OneAndHalf, Double, AtLeast, Exactly, Multiple }
            public LineSpacingStyle SpacingStyle { get; set; }
            public int ExactSpacing { get; set; }
        }

        public partial class ParaListStyle
        {
            public enum ListType { None = 0, NoList = 0, LT_NONE = 0, Bullet = 1, LT_BULLET = 1, Number = 2, CustomBullet = 3 }
            public enum ListStyle { Decimal = 0, ARABIC = 0, LS_NOLIST = 0, ROMAN_UCASE, CustomBull, AlignLeft1 }
            public ListType Type { get; set; }
            public ListStyle Style { get; set; }
            public short BulletCharCode { get; set; }
            public short NumberingStart { get; set; }
        }

        PrintDocument _printDocument;
        RichTextAlign _alignment;
        int _printPosition;

        public AdvancedRichTextBox()
        {
            SelectionLineSpacing = new ParaLineSpacing { SpacingStyle = ParaLineSpacing.LineSpacingStyle.SingleSpacing };
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CharStyle SelectionCharStyle
        {
            get
            {
                Font f = SelectionFont ?? Font;
                return new CharStyle { Bold = f.Bold, Italic = f.Italic, Underline = f.Underline, Strikeout = f.Strikeout };
            }
            set
            {
                if (value == null) return;
                Font f = SelectionFont ?? Font;
                FontStyle style = (value.Bold ? FontStyle.Bold : 0) | (value.Italic ? FontStyle.Italic : 0)
                    | (value.Underline ? FontStyle.Underline : 0) | (value.Strikeout ? FontStyle.Strikeout : 0);
                SelectionFont = new Font(f, style);
            }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Font SelectionFont2 { get { return SelectionFont; } set { if (value != null) SelectionFont = value; } }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public new RichTextAlign SelectionAlignment
        {
            get { return _alignment; }
            set
            {
                _alignment = value;
                // Justify has no HorizontalAlignment counterpart, so text set to Justify is shown
                // left-aligned, while the getter still returns Justify because it reads the stored
                // field rather than the box.
                base.SelectionAlignment = value == RichTextAlign.Right ? HorizontalAlignment.Right
                    : value == RichTextAlign.Center ? HorizontalAlignment.Center : HorizontalAlignment.Left;
            }
        }

        /// <summary>
        /// Line spacing, like SelectionSpaceBefore and SelectionSpaceAfter, is only stored here and
        /// never applied to the text.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ParaLineSpacing SelectionLineSpacing { get; set; }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ParaListStyle SelectionListType
        {
            // Only Bullet or None comes back: a Number or CustomBullet list set earlier reads as
            // Bullet, and style, bullet code and numbering start are not kept.
            get { return new ParaListStyle { Type = SelectionBullet ? ParaListStyle.ListType.Bullet : ParaListStyle.ListType.None }; }
            set { SelectionBullet = value != null && value.Type != ParaListStyle.ListType.None; }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Color SelectionColor2 { get { return SelectionColor; } set { SelectionColor = value; } }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Color SelectionBackColor2 { get { return SelectionBackColor; } set { SelectionBackColor = value; } }

        public int SelectionSpaceBefore { get; set; }
        public int SelectionSpaceAfter { get; set; }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool SelectionSuperScript
        {
            get { return SelectionCharOffset > 0; }
            set { if (value) SelectionCharOffset = 4; else if (SelectionCharOffset > 0) SelectionCharOffset = 0; }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool SelectionSubScript
        {
            get { return SelectionCharOffset < 0; }
            set { if (value) SelectionCharOffset = -4; else if (SelectionCharOffset < 0) SelectionCharOffset = 0; }
        }

        /// <summary>Line of the caret, counted from 1.</summary>
        public int GetLinePosition() { return GetLineFromCharIndex(SelectionStart) + 1; }

        /// <summary>Column of the caret, counted from 1.</summary>
        public int GetColumnPosition() { return SelectionStart - GetFirstCharIndexOfCurrentLine() + 1; }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public PrinterSettings PrinterSettings { get { return PrintDocument.PrinterSettings; } set { if (value != null) PrintDocument.PrinterSettings = value; } }

        /// <summary>Prints the box's text, page by page, in the box's font.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public PrintDocument PrintDocument
        {
            get
            {
                if (_printDocument == null)
                {
                    _printDocument = new PrintDocument();
                    _printDocument.BeginPrint += (s, e) => _printPosition = 0;
                    _printDocument.PrintPage += PrintPage;
                }
                return _printDocument;
            }
        }

        /// <summary>
        /// Pages get the plain Text in the box's Font and in black, so selection fonts, colours and
        /// alignment do not reach the printout.
        /// </summary>
        void PrintPage(object sender, PrintPageEventArgs e)
        {
            string rest = Text.Substring(_printPosition);
            int chars, lines;
            e.Graphics.MeasureString(rest, Font, e.MarginBounds.Size, StringFormat.GenericTypographic, out chars, out lines);
            e.Graphics.DrawString(rest.Substring(0, chars), Font, Brushes.Black, e.MarginBounds, StringFormat.GenericTypographic);
            _printPosition += chars;
            e.HasMorePages = chars > 0 && _printPosition < Text.Length;
        }
    }
}
