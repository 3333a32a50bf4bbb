// Stand-in for the SCide sample editor that comes with ScintillaNET 2.x, written from the callers
// (LORVATROUI's LORVATROSourceControl) on a plain Windows Forms control: the document panel holding the editor
// (see ScintillaNET.Scintilla, itself a stand-in on a RichTextBox), its INI lexer and option helper.
using System.Windows.Forms;
using ScintillaNET;

namespace SCide
{
    /// <summary>A document: a panel placed in a form, holding the editor filling it.</summary>
    public class DocumentForm : UserControl
    {
        private readonly Scintilla scintilla;

        public DocumentForm()
        {
            scintilla = new Scintilla();
            scintilla.Dock = DockStyle.Fill;
            Controls.Add(scintilla);
        }

        public Scintilla Scintilla { get { return scintilla; } }

        /// <summary>True while the document is coloured by the INI lexer (IniLexer.Init).</summary>
        public bool IniLexer { get; set; }

        /// <summary>False keeps the document on one line (Enter adds no line, pasted breaks become spaces).</summary>
        public bool Multiline
        {
            get { return !scintilla.SingleLine; }
            set { scintilla.SingleLine = !value; }
        }
    }

    /// <summary>
    /// The editor view options are kept in Var.Utils (set from the program's View menu); this class
    /// reaches them under its own name and applies them to new documents.
    /// </summary>
    public class Utils : global::Var.Utils
    {
        public static DocumentForm SetScintillaToCurrentOptions(DocumentForm document)
        {
            Scintilla s = document.Scintilla;
            s.Whitespace.Mode = (WhitespaceMode)enmWhitespaceMode;
            s.LineWrapping.Mode = (LineWrappingMode)enmLineWrappingMode;
            s.EndOfLine.IsVisible = enmendOfLineToolStripMenuItem;
            s.Zoom = zoom;
            s.Margins.Margin0.Width = LINE_NUMBERS_MARGIN_WIDTH;
            return document;
        }
    }

    public static class IniLexer
    {
        /// <summary>Sets the editor to colour INI text ([sections], keys, ; comments).</summary>
        public static void Init(Scintilla scintilla)
        {
            scintilla.ConfigurationManager.Language = "ini";
        }
    }
}
