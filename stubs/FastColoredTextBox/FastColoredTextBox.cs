// Stands in for the FastColoredTextBox code editor control (namespace FastColoredTextBoxNS), which no package
// source here serves. Written from its users in the desktop program (001): the designers of the Aukro item,
// Aukro template, item description and document template forms, which edit HTML in it, bind its Text, set the
// properties below and handle TextChanged with TextChangedEventArgs; TemplateForm treats it as a TextBox.
// A multi-line TextBox; the editor's display settings are kept as set, without syntax colouring.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace FastColoredTextBoxNS
{
    /// <summary>The syntax the editor shows.</summary>
    public enum Language
    {
        HTML
    }

    /// <summary>Colours of the editor's service marks.</summary>
    [Serializable]
    public class ServiceColors
    {
    }

    /// <summary>Data of the editor's TextChanged event.</summary>
    public class TextChangedEventArgs : EventArgs
    {
    }

    public class FastColoredTextBox : TextBox, ISupportInitialize
    {
        public FastColoredTextBox()
        {
            Multiline = true;
            AcceptsReturn = true;
            AcceptsTab = true;
            WordWrap = false;
            ScrollBars = ScrollBars.Both;
        }

        /// <summary>Raised on every change of Text, as the control's own TextChanged.</summary>
        public new event EventHandler<TextChangedEventArgs> TextChanged;

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            TextChanged?.Invoke(this, new TextChangedEventArgs());
        }

        public char[] AutoCompleteBracketsList { get; set; }
        public string AutoIndentCharsPatterns { get; set; }
        public Size AutoScrollMinSize { get; set; }
        public Brush BackBrush { get; set; }
        public int CharHeight { get; set; }
        public int CharWidth { get; set; }
        public string CommentPrefix { get; set; }
        public Color DisabledColor { get; set; }
        public bool IsReplaceMode { get; set; }
        public Language Language { get; set; }
        public char LeftBracket { get; set; }
        public char LeftBracket2 { get; set; }
        public Padding Paddings { get; set; }
        public char RightBracket { get; set; }
        public char RightBracket2 { get; set; }
        public Color SelectionColor { get; set; }
        public ServiceColors ServiceColors { get; set; }
        public int Zoom { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
